Namespace datos
''' <summary>
''' Family with only model, minimum-pressure and text tables.
''' </summary>
Public Class clsDatosVRAR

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

			' Copy gives the caller its own DataSet with schema and rows, apart from the one
			' leeXML returned.
			Return miXml.leeXML("ZenvaLio.ReguladoresModelosVRAR.xml", _
													"ZenvaLio.ReguladoresModelosVRAR.xsd").Copy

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

			Return miXml.leeXML("ZenvaLio.ReguladoresPresionminimaVRAR.xml", _
													"ZenvaLio.ReguladoresPresionminimaVRAR.xsd").Copy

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
			' Clone takes only the columns of the second table, so an unmatched idioma yields an
			' empty table with that schema.
			Dim dt As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVRAR.xml", _
																			 "ZenvaLio.ReguladoresTextosVRAR.xsd").Tables(1).Clone

			Dim dr As DataRow
			' idioma is placed between single quotes in the filter; the XML is read again.
			For Each dr In miXml.leeXML("ZenvaLio.ReguladoresTextosVRAR.xml", _
																	"ZenvaLio.ReguladoresTextosVRAR.xsd").Tables(1).Select( _
																								 String.Format("idioma = '{0}'", idioma))

				' ImportRow copies values and row state into the cloned table.
				dt.ImportRow(dr)

			Next

			Return dt

		Catch ex As Exception

			Throw ex

		End Try
	End Function

End Class
End Namespace
