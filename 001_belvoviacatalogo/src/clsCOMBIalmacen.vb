' Collects combination rows into one in-memory table named COMBI whose columns all hold strings.
' The constructor defines the schema and creates a dictionary object for the chosen language. Each
' cargaUno call copies one calculation row into the table, numbers it and passes it through the
' dictionary before appending. getAlmacen returns the accumulated table.
Imports belvovia.catalogo.clases
Imports belvovia.datos
Public Class clsCOMBIalmacen
	''' <summary>
	''' One error object is reused for every wrapped exception, so its Excepcion is overwritten on
	''' each failure.
	''' </summary>
	Protected objError As New belvovia.datos.Excepcion.clsError
	Protected dtModelos As New DataTable
	Protected miDic As clases.clsDicio
	Public ReadOnly Property getAlmacen() As DataTable
		Get
			Return dtModelos
		End Get
	End Property
	Public Sub New(idioma As String)
		miDic = New clases.clsDicio(idioma,"")
		dtModelos.TableName = "COMBI"
		dtModelos.Columns.Add("ID", GetType(String))
		dtModelos.Columns.Add("ORD", GetType(String))
		dtModelos.Columns.Add("MODELO", GetType(String))
		dtModelos.Columns.Add("NW", GetType(String))
		dtModelos.Columns.Add("AIRE", GetType(String))
		dtModelos.Columns.Add("VZU", GetType(String))
		dtModelos.Columns.Add("VAB", GetType(String))
		dtModelos.Columns.Add("LWA", GetType(String))
		dtModelos.Columns.Add("LWAzu", GetType(String))
		dtModelos.Columns.Add("LWAab", GetType(String))
		dtModelos.Columns.Add("APTzu", GetType(String))
		dtModelos.Columns.Add("APTab", GetType(String))
		dtModelos.Columns.Add("X", GetType(String))
		dtModelos.Columns.Add("Y", GetType(String))
		dtModelos.Columns.Add("VMAX", GetType(String))
		dtModelos.Columns.Add("ATH", GetType(String))
		dtModelos.Columns.Add("ATK", GetType(String))
		dtModelos.Columns.Add("XKR", GetType(String))
		dtModelos.Columns.Add("YH", GetType(String))
		dtModelos.Columns.Add("I", GetType(String))
		dtModelos.Columns.Add("TV", GetType(String))
		dtModelos.Columns.Add("LAMAS", GetType(String))
		dtModelos.Columns.Add("PLACA", GetType(String))
		dtModelos.Columns.Add("SAKCOMPUERTA", GetType(String))
		dtModelos.Columns.Add("SAKJUNTA", GetType(String))
		dtModelos.Columns.Add("DLLVERSION", GetType(String))
		dtModelos.Columns.Add("CODIGO", GetType(String))
		dtModelos.Columns.Add("TEXTO", GetType(String))
		dtModelos.Columns.Add("SK_CODIGO", GetType(String))
		dtModelos.Columns.Add("SK_TEXTO", GetType(String))
		dtModelos.Columns.Add("PRECIO", GetType(String))
		dtModelos.Columns.Add("PG", GetType(String))
		dtModelos.Columns.Add("UNIDADES", GetType(String))
		dtModelos.AcceptChanges()
	End Sub
	Public Sub cargaUno(miCalculo As DataRow)
		Try
			Dim rowN = dtModelos.NewRow()
			' Only columns present in both tables are copied, each converted with ToString; source
			' columns unknown to COMBI are ignored, and COMBI columns absent from the source stay
			' DBNull.
			For Each col As DataColumn In miCalculo.Table.Columns
				If rowN.Table.Columns.Contains(col.ColumnName) = True Then
					rowN(col.ColumnName) = miCalculo(col.ColumnName).ToString
				End If
			Next
			' Numbering follows the current row count: with two rows already stored, the new row
			' gets ID 3 and ORD "0003", both stored as text.
			rowN("ID") = dtModelos.Rows.Count + 1
			rowN("ORD") = rowN("ID").ToString().PadLeft(4, "0")
			dtModelos.Rows.Add(miDic.trDifusoresCombiLin(rowN))
		Catch ex As belvovia.datos.Excepcion.clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub
End Class
