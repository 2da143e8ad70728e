' Reads a DataSet whose resource name joins a prefix chosen by sacaDatos with the trimmed file
' suffix from the constructor, and returns a copy.
Imports ZenlaTo.gen

Namespace datos
    Public Class clsSacaDatosRejillas
        Protected miXml As New clsXml
        Private mfXml As String
        Private mfXsd As String

        Public Sub New(ByVal file As String)
            mfXml = file.Trim & ".xml"
            mfXsd = file.Trim & ".xsd"
        End Sub

        Public Function sacaDatos(ByVal que As String) As DataSet
            Try
                Dim fichero As String = que
                ' Other que values are used unchanged as the prefix; with file "A", MOD reads
                ' ZenlaTo.RejillasModelosA.xml and its xsd.
                If que = "MOD" Then
                    fichero = "ZenlaTo.RejillasModelos"
                ElseIf que = "COE" Then
                    fichero = "ZenlaTo.RejillasCoe"
                End If
                Return miXml.leeXML(fichero & mfXml, fichero & mfXsd).Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class
End Namespace
