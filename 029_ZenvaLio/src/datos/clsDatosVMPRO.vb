Namespace datos
''' <summary>
''' Same pattern as the other families, with an extra table of minimum pressures.
''' </summary>
Public Class clsDatosVMPRO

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

			' The returned copy holds schema and rows, so callers can edit it freely without
			' touching the DataSet leeXML gave back.
			Return miXml.leeXML("ZenvaLio.ReguladoresModelosVMP.xml", _
													"ZenvaLio.ReguladoresModelosVMP.xsd").Copy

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

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoFlujoVMP.xml", _
													"ZenvaLio.ReguladoresRuidoFlujoVMP.xsd").Copy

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

			Return miXml.leeXML("ZenvaLio.ReguladoresRuidoRadiadoVMP.xml", _
													"ZenvaLio.ReguladoresRuidoRadiadoVMP.xsd").Copy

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

			' Copy keeps the caller's changes away from the DataSet leeXML returned.
			Return miXml.leeXML("ZenvaLio.ReguladoresPresionminimaVMP.xml", _
													"ZenvaLio.ReguladoresPresionminimaVMP.xsd").Copy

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
			' Clone copies only the structure of the second table, so the result keeps its columns
			' even when the filter matches nothing.
			Dim dt As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVMP.xml", _
																			 "ZenvaLio.ReguladoresTextosVMP.xsd").Tables(1).Clone

			Dim dr As DataRow
			' The texts file is read again; idioma is inserted between single quotes into the
			' Select filter expression.
			For Each dr In miXml.leeXML("ZenvaLio.ReguladoresTextosVMP.xml", _
																	"ZenvaLio.ReguladoresTextosVMP.xsd").Tables(1).Select( _
																								 String.Format("idioma = '{0}'", idioma))

				' ImportRow is needed because a row from another table cannot be added directly;
				' it copies values and row state.
				dt.ImportRow(dr)

			Next

			Return dt

		Catch ex As Exception

			Throw ex

		End Try
	End Function

End Class
End Namespace
