Namespace datos
''' <summary>
''' Family whose noise comes from a single table instead of separate flow and radiated noise.
''' </summary>
Public Class clsDatosVLV

	Protected miXml As gen.clsXml

	''' <summary>
	''' inicia la instancia de la clase de XML
	''' </summary>
	Public Sub New()

		miXml = New gen.clsXml

	End Sub


	''' <summary>
	''' lee el xml de modelos de reguladores
	''' </summary>
	''' <returns>dataset con los datos del XML</returns>
	Public Function sacaModelos() As DataSet
		Try

			' Copy hands back schema and rows in a new DataSet, so caller edits do not reach the
			' one leeXML returned.
			Return miXml.leeXML("ZenvaLio.ReguladoresModelosVLV.xml", _
													"ZenvaLio.ReguladoresModelosVLV.xsd").Copy

		Catch ex As Exception

			Throw ex

		End Try
	End Function


	''' <summary>
	''' lee el xml de presiones ruidos
	''' </summary>
	''' <returns>dataset con los datos del XML</returns>
	Public Function sacaRuidos() As DataSet
		Try

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoVLV.xml", _
													"ZenvaLio.ReguladoresRuidoVLV.xsd").Copy

		Catch ex As Exception

			Throw ex

		End Try
	End Function


	''' <summary>
	''' lee el xml de presiones minimas
	''' </summary>
	''' <returns>dataset con los datos del XML</returns>
	Public Function sacaAPTmin() As DataSet
		Try

			Return miXml.leeXML("ZenvaLio.ReguladoresPresionminimaVLV.xml", _
													"ZenvaLio.ReguladoresPresionminimaVLV.xsd").Copy

		Catch ex As Exception

			Throw ex

		End Try
	End Function


	''' <summary>
	''' recupera los textos internacionalizables
	''' </summary>
	''' <param name="idioma">idioma de los textos a recuperar</param>
	''' <returns>datatable con los textos en el idioma deseado</returns>
	Public Function sacaTextos(ByVal idioma As String) As DataTable
		Try
			' Clone copies the columns of the second table only, so no matching idioma still gives
			' an empty table with that schema.
			Dim dt As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVLV.xml", _
																			 "ZenvaLio.ReguladoresTextosVLV.xsd").Tables(1).Clone

			Dim dr As DataRow
			' The texts XML is read again; idioma is placed between single quotes in the filter.
			For Each dr In miXml.leeXML("ZenvaLio.ReguladoresTextosVLV.xml", _
																	"ZenvaLio.ReguladoresTextosVLV.xsd").Tables(1).Select( _
																								 String.Format("idioma = '{0}'", idioma))

				' ImportRow copies values and row state, because a row from another table cannot
				' be added directly.
				dt.ImportRow(dr)

			Next

			Return dt

		Catch ex As Exception

			Throw ex

		End Try
	End Function

End Class
End Namespace
