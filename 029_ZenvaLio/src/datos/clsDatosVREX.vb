Namespace datos
''' <summary>
''' Family with a single noise table and a minimum-pressure table; nothing is kept between calls.
''' </summary>
Public Class clsDatosVREX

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

			' Copy returns a new DataSet with schema and rows, so caller changes do not reach the
			' one leeXML returned.
			Return miXml.leeXML("ZenvaLio.ReguladoresModelosVREX.xml", _
													"ZenvaLio.ReguladoresModelosVREX.xsd").Copy

		Catch ex As Exception

			Throw ex

		End Try
	End Function


	''' <summary>
	''' lee el xml de presiones ruidos
	''' </summary>
	''' <returns>dataset con los datos del XML</returns>
	Public Function sacaRuido() As DataSet
		Try

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoVREX.xml", _
													"ZenvaLio.ReguladoresRuidoVREX.xsd").Copy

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

			Return miXml.leeXML("ZenvaLio.ReguladoresPresionminimaVREX.xml", _
													"ZenvaLio.ReguladoresPresionminimaVREX.xsd").Copy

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
			' Clone copies only the columns of the second table, so an idioma with no rows still
			' gives an empty table with that schema.
			Dim dt As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVREX.xml", _
																			 "ZenvaLio.ReguladoresTextosVREX.xsd").Tables(1).Clone

			Dim dr As DataRow
			' The texts XML is read again; idioma is put between single quotes in the Select
			' filter.
			For Each dr In miXml.leeXML("ZenvaLio.ReguladoresTextosVREX.xml", _
																	"ZenvaLio.ReguladoresTextosVREX.xsd").Tables(1).Select( _
																								 String.Format("idioma = '{0}'", idioma))

				' ImportRow copies values and row state, since a row cannot be added to a table it
				' does not belong to.
				dt.ImportRow(dr)

			Next

			Return dt

		Catch ex As Exception

			Throw ex

		End Try
	End Function

End Class
End Namespace
