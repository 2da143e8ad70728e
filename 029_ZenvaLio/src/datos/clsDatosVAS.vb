Namespace datos
''' <summary>
''' Family with battery and pressure tables besides models and noise; each method reads its XML on
''' every call.
''' </summary>
Public Class clsDatosVAS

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

			' Copy returns a separate DataSet with schema and rows, so caller edits stay out of
			' the one leeXML returned.
			Return miXml.leeXML("ZenvaLio.ReguladoresModelosVAS.xml", _
													"ZenvaLio.ReguladoresModelosVAS.xsd").Copy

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

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoFlujoVAS.xml", _
													"ZenvaLio.ReguladoresRuidoFlujoVAS.xsd").Copy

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

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoRadiadoVAS.xml", _
													"ZenvaLio.ReguladoresRuidoRadiadoVAS.xsd").Copy

		Catch ex As Exception

			Throw ex

		End Try
	End Function


	''' <summary>
	''' lee el xml de baterias de valvulas
	''' </summary>
	''' <returns>dataset con los datos del XML</returns>
	Public Function sacaBaterias() As DataSet
		Try

			' Battery tables come back as a copy, like every other read in this class.
			Return miXml.leeXML("ZenvaLio.ReguladoresBateriasVAS.xml", _
													"ZenvaLio.ReguladoresBateriasVAS.xsd").Copy

		Catch ex As Exception

			Throw ex

		End Try
	End Function


	''' <summary>
	''' lee el xml de presiones
	''' </summary>
	''' <returns>dataset con los datos del XML</returns>
	Public Function sacaPresiones() As DataSet
		Try

			' The pressure table is copied too, so caller changes stay local.
			Return miXml.leeXML("ZenvaLio.ReguladoresPresionesVAS.xml", _
													"ZenvaLio.ReguladoresPresionesVAS.xsd").Copy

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
			' Clone keeps only the columns of the second table; an idioma with no matching rows
			' returns an empty table with the same schema.
			Dim dt As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVAS.xml", _
																			 "ZenvaLio.ReguladoresTextosVAS.xsd").Tables(1).Clone

			Dim dr As DataRow
			' idioma goes inside single quotes in the filter expression given to Select.
			For Each dr In miXml.leeXML("ZenvaLio.ReguladoresTextosVAS.xml", _
																	"ZenvaLio.ReguladoresTextosVAS.xsd").Tables(1).Select( _
																								 String.Format("idioma = '{0}'", idioma))

				' ImportRow copies each row's values and state into the cloned table, since a row
				' cannot be added to a table it does not belong to.
				dt.ImportRow(dr)

			Next

			Return dt

		Catch ex As Exception

			Throw ex

		End Try
	End Function

End Class
End Namespace
