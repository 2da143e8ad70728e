' Builds a DataSet from an XML resource and its schema, both embedded in the executing assembly.
' The schema is read first so the data fills the tables it defines.
Imports System.Xml
Namespace gen
'' Clase para la Lectura del XML
''
Public Class Xml

    Public Function leeXML(fichero As String, esquema As String) As DataSet

        Try

            Dim ensamblado As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
            Using Xml As New IO.StreamReader(ensamblado.GetManifestResourceStream(fichero))
            Using Xsd As New IO.StreamReader(ensamblado.GetManifestResourceStream(esquema))

            Dim Ds As New DataSet

            Ds.ReadXmlSchema(Xsd)
            Ds.ReadXml(Xml)

            Return Ds
            End Using
            End Using

        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class
End Namespace
