Namespace datos
''' <summary>
''' Family with one noise table and a minimum-pressure table; each call rereads its XML.
''' </summary>
Public Class clsDatosVPEX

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

			' Copy returns schema and rows in a new DataSet, so changes by the caller stay out of
			' the one leeXML returned.
			Return miXml.leeXML("ZenvaLio.ReguladoresModelosVPEX.xml", _
													"ZenvaLio.ReguladoresModelosVPEX.xsd").Copy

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

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoVPEX.xml", _
													"ZenvaLio.ReguladoresRuidoVPEX.xsd").Copy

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

			Return miXml.leeXML("ZenvaLio.ReguladoresPresionminimaVPEX.xml", _
													"ZenvaLio.ReguladoresPresionminimaVPEX.xsd").Copy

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
			' Clone keeps only the columns of the second table, so an idioma with no rows returns
			' an empty table with the same schema.
			Dim dt As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVPEX.xml", _
																			 "ZenvaLio.ReguladoresTextosVPEX.xsd").Tables(1).Clone

			Dim dr As DataRow
			' idioma sits between single quotes in the Select filter; the file is read again.
			For Each dr In miXml.leeXML("ZenvaLio.ReguladoresTextosVPEX.xml", _
																	"ZenvaLio.ReguladoresTextosVPEX.xsd").Tables(1).Select( _
																								 String.Format("idioma = '{0}'", idioma))

				' ImportRow copies values and row state, since the row belongs to another table.
				dt.ImportRow(dr)

			Next

			Return dt

		Catch ex As Exception

			Throw ex

		End Try
	End Function

End Class
End Namespace
