' Builds XML and XSD resource names from a trimmed suffix given to the constructor and returns a
' copy of the DataSet read from them.
Imports ZenlaTo.gen

Namespace datos
    Public Class clsSacaDatosObturadores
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
                ' MOD and COE choose fixed prefixes; any other que is itself the prefix. Example:
                ' file "A" with que "COE" reads ZenlaTo.ObturadoresCoeA.xml.
                If que = "MOD" Then
                    fichero = "ZenlaTo.ObturadoresModelos"
                ElseIf que = "COE" Then
                    fichero = "ZenlaTo.ObturadoresCoe"
                End If
                Return miXml.leeXML(fichero & mfXml, fichero & mfXsd).Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class
End Namespace
