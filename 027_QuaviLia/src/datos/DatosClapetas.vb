Imports QuaviLia.gen

Namespace datos
    ''' <summary>
    ''' Reads the embedded clapeta data of one product (HK, JK): models (MOD) and texts (TXT).
    ''' </summary>
    Public Class DatosClapetas

        Protected miXml As Xml
        Dim mfXml, mfXsd As String

        Public Sub New(file As String)
            miXml = New Xml
            mfXml = file.Trim & ".xml"
            mfXsd = file.Trim & ".xsd"
        End Sub

        ''' <summary>
        ''' MOD and TXT select the models or texts, and any other value is used as the prefix itself.
        ''' </summary>
        Public Function sacaDatos(que As String) As DataSet
            Dim el As String = que
            If que = "MOD" Then el = "QuaviLia.ClapetasModelos"
            If que = "TXT" Then el = "QuaviLia.ClapetasTextos"
            Return miXml.leeXML(el & mfXml, el & mfXsd).Copy
        End Function

    End Class
End Namespace
