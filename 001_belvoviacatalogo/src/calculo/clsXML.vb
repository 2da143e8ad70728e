' Builds a DataSet from two XML resources embedded in the executing assembly. The schema is read
' before the data, so rows load into the schema's tables and column types. Any failure that is not
' already a clsError is stored in the shared objError, which is then thrown.
Imports belvovia.datos.Excepcion
Namespace calculo
Public Class clsXml
    Protected objError As New clsError
    Public Sub New()

    End Sub
    Public Function leeXML(ByVal fichero As String, ByVal esquema As String) As DataSet
        Try
            Dim assembly As System.Reflection.Assembly
            Dim lector As IO.StreamReader
            Dim lectorEsquema As IO.StreamReader
            assembly = System.Reflection.Assembly.GetExecutingAssembly
            ' A resource name not found in the manifest yields Nothing, so the StreamReader
            ' constructor throws.
            lector = New IO.StreamReader(assembly.GetManifestResourceStream(fichero))
            Using lector

                lectorEsquema = New IO.StreamReader(assembly.GetManifestResourceStream(esquema))
                Using lectorEsquema

                    Dim miDs As DataSet = New DataSet


                    miDs.ReadXmlSchema(lectorEsquema)
                    miDs.ReadXml(lector)
                    Return miDs
                End Using
            End Using

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

End Class
End Namespace
