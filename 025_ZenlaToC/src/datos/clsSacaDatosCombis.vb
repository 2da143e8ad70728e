' Builds an XML and XSD name pair from a keyword-chosen prefix plus a suffix fixed at
' construction, then returns a copy of the DataSet read from them.
Imports ZenlaToC.gen

Namespace datos
Public Class clsSacaDatosCombis
    Protected miXml As clsXml

    Private mfXml As String
    Private mfXsd As String

    Public Sub New(ByVal file As String)
        miXml = New clsXml
        mfXml = file.Trim & ".xml"
        mfXsd = file.Trim & ".xsd"
    End Sub

    ''' <summary>
    ''' For example, file " B " with que "MOD" reads ZenlaToC.CombiModelosB.xml and its .xsd. Any
    ''' other que is itself used as the prefix, so que "X" reads XB.xml.
    ''' </summary>
    Public Function sacaDatos(ByVal que As String) As DataSet
        Try
            Dim archivo As String = que
            If que = "MOD" Then
                archivo = "ZenlaToC.CombiModelos"
            ElseIf que = "COE" Then
                archivo = "ZenlaToC.CombiCoe"
            End If

            ' Copy gives the caller a separate DataSet with schema and data, so changes to it do
            ' not alter the set returned by leeXML.
            Return miXml.leeXML(archivo & mfXml, archivo & mfXsd).Copy
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
End Namespace
