Imports System.IO
Imports System.Data
Namespace gen
	Public Class clsXml
		''' <summary>
		''' La función del métdo leeXML es leer los ficheros XML
		''' sin la necesidad de incluirlos en el PATH
		''' Ojo: las referencia jerárquicas deven coincidir(son sensibles)
		''' </summary>
		''' <param term fichero ="fichero">fichero XML a leer</param>
		''' <param term esquema ="esquema">fichero XSD a leer, cada familia de aparatos debe tener uno</param>
		''' <returns>DataSet</returns>
		''' <remarks>Salvo ligeros cambios, la función es muy reutilizable. Desde una perspectiva general
		''' cualquier programador debería crearse su propia plantilla y usarla cuando tenga que tratar
		''' con ficheros XML</remarks>
		Public Function leeXML(ByVal fichero As String, _
						   ByVal esquema As String) As DataSet
			Try
				Dim DS As DataSet
				Dim ASM = System.Reflection.Assembly.GetExecutingAssembly()
				'leemos el fichero y el esquema
				Using sr As New StreamReader(ASM.GetManifestResourceStream(fichero))
				' The schema is read first so that ReadXml fills the tables the XSD defines
				' instead of inferring them.
				Using srSchema As New StreamReader(ASM.GetManifestResourceStream(esquema))

				'Creamos un DataSet
				DS = New DataSet()
				'leemos su esquema
				DS.ReadXmlSchema(srSchema)
				'leemos el DataSet a partir del fichero 
				DS.ReadXml(sr)
				Return DS
				End Using
				End Using
			Catch expAHU As Exception
				Throw expAHU
			End Try
		End Function
	End Class
End Namespace
