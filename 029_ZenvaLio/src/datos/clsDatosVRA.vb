Namespace datos
''' <summary>
''' Reads the tables of one regulator family from embedded XML; every call goes back to leeXML and
''' keeps no result.
''' </summary>
Public Class clsDatosVRA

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

			' Copy returns both schema and rows in a new DataSet, so changes by the caller do not
			' reach the one leeXML returned.
			Return miXml.leeXML("ZenvaLio.ReguladoresModelosVRA.xml", _
													"ZenvaLio.ReguladoresModelosVRA.xsd").Copy

		Catch ex As Exception

			Throw ex

		End Try
	End Function


	''' <summary>
	''' lee el xml de ruidos de flujo
	''' </summary>
	''' <returns>dataset con los datos del XML</returns>
	Public Function sacaRuidoFlujo() As DataSet
		Try

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoFlujoVRA.xml", _
													"ZenvaLio.ReguladoresRuidoFlujoVRA.xsd").Copy

		Catch ex As Exception

			Throw ex

		End Try
	End Function


	''' <summary>
	''' lee el xml de ruidos radiados
	''' </summary>
	''' <returns>dataset con los datos del XML</returns>
	Public Function sacaRuidoRadiado() As DataSet
		Try

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoRadiadoVRA.xml", _
													"ZenvaLio.ReguladoresRuidoRadiadoVRA.xsd").Copy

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
			' Clone takes only the columns of the second table, so an idioma with no rows still
			' yields an empty table with the right schema.
			Dim dt As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextos.xml", _
																			 "ZenvaLio.ReguladoresTextos.xsd").Tables(1).Clone

			Dim dr As DataRow
			' idioma is placed between single quotes in the filter expression; the XML is read a
			' second time here.
			For Each dr In miXml.leeXML("ZenvaLio.ReguladoresTextos.xml", _
																	"ZenvaLio.ReguladoresTextos.xsd").Tables(1).Select( _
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
