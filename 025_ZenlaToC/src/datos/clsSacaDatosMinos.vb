Imports ZenlaToC.gen

Namespace datos
Public Class clsSacaDatosMinos
    Protected miXml As clsXml

    Private mfXml As String
    Private mfXsd As String

    ''' <summary>
    ''' file is trimmed and added after the prefix. For example, file "A" with que "MOD" reads
    ''' "ZenlaToC.DifusoresModelosA.xml".
    ''' </summary>
    Public Sub New(ByVal file As String)
        miXml = New clsXml
        mfXml = file.Trim & ".xml"
        mfXsd = file.Trim & ".xsd"
    End Sub

    Public Function sacaDatos(ByVal que As String) As DataSet
        Try
            Dim archivo As String = que
            ' Any que other than "MOD" or "COE" is used as the prefix itself.
            If que = "MOD" Then
                archivo = "ZenlaToC.DifusoresModelos"
            ElseIf que = "COE" Then
                archivo = "ZenlaToC.DifusoresCoe"
            End If

            Return miXml.leeXML(String.Format("{0}{1}", archivo, mfXml), String.Format("{0}{1}", archivo, mfXsd)).Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
End Namespace
