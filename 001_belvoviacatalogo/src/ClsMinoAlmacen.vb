' Keeps an in-memory table of catalogue rows whose columns all hold text, built by the constructor
' and exposed read-only through getAlmacen. Derived classes add rows through cargaUno, which
' copies matching fields, numbers the row and passes it to the dictionary object before storing
' it.
Imports belvovia.datos.Excepcion
Imports belvovia.catalogo.clases

Public MustInherit Class ClsMinoAlmacen
    Public ReadOnly Property getAlmacen() As Data.DataTable
        Get
            getAlmacen = dtModelos
        End Get
    End Property
    Protected objError As New clsError
    Protected dtModelos As New Data.DataTable
    Protected miDic As clsDicio
    ''' <summary>
    ''' The table name comes from the caller, and the dictionary is created with the language and an
    ''' empty second argument.
    ''' </summary>
    Public Sub New(ByVal idioma As String, ByVal nombreTabla As String)
        miDic = New clsDicio(idioma, "")
        dtModelos.TableName = nombreTabla

        dtModelos.Columns.Add("ID", GetType(String))

        dtModelos.Columns.Add("ORD", GetType(String))
        dtModelos.Columns.Add("TIPO", GetType(String))
        dtModelos.Columns.Add("NW", GetType(String))
        dtModelos.Columns.Add("VENA", GetType(String))
        dtModelos.Columns.Add("VZU", GetType(String))
        dtModelos.Columns.Add("LWA", GetType(String))
        dtModelos.Columns.Add("APT", GetType(String))
        dtModelos.Columns.Add("X", GetType(String))
        dtModelos.Columns.Add("Y", GetType(String))
        dtModelos.Columns.Add("VMAX", GetType(String))
        dtModelos.Columns.Add("ATH", GetType(String))
        dtModelos.Columns.Add("ATK", GetType(String))
        dtModelos.Columns.Add("XKR", GetType(String))
        dtModelos.Columns.Add("YH", GetType(String))
        dtModelos.Columns.Add("I", GetType(String))
        dtModelos.Columns.Add("TV", GetType(String))
        dtModelos.Columns.Add("DLLVERSION", GetType(String))
        dtModelos.Columns.Add("CODIGO", GetType(String))
        dtModelos.Columns.Add("TEXTO", GetType(String))
        dtModelos.Columns.Add("Conexion", GetType(String))
        dtModelos.Columns.Add("Accesorios", GetType(String))
        dtModelos.Columns.Add("PRECIO", GetType(String))
        dtModelos.Columns.Add("PG", GetType(String))
        dtModelos.Columns.Add("UNIDADES", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
    Public Overridable Sub cargaUno(ByVal miCalculo As Data.DataRow)

        Try
            Dim drNew As Data.DataRow = dtModelos.NewRow()
            ' Only source columns whose names exist in this table are copied, as text; other
            ' columns stay null in the new row.
            For Each miColumna As Data.DataColumn In miCalculo.Table.Columns
                If drNew.Table.Columns.Contains(miColumna.ColumnName) Then
                    drNew(miColumna.ColumnName) = miCalculo(miColumna.ColumnName).ToString
                End If
            Next
            ' ID is one more than the current row count: with 11 rows stored, the new row gets ID
            ' 12 and ORD 0012. PadLeft never truncates, so ID 12345 keeps ORD 12345.
            drNew("ID") = (dtModelos.Rows.Count + 1)
            drNew("ORD") = drNew("ID").ToString.PadLeft(4, "0"c)
            ' The row that gets added is the one returned by miDic.trDifusoresLin.
            dtModelos.Rows.Add(miDic.trDifusoresLin(drNew))

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
End Class
