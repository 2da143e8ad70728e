' Loads valve data sets from paired XML and XSD files through the Xml helper, building each file
' name from a prefix plus the base name given to the constructor.
Imports BELVOVIA.Calculators.SoldeVo.gen

Namespace Valvulas.Datos
    Public Class DatosValvulas

        Protected miXml As Xml
        Dim mfXml, mfXsd As String

        Public Sub New(file As String)
            miXml = New Xml
            mfXml = file.Trim & ".xml"
            mfXsd = file.Trim & ".xsd"
        End Sub

        Public Function sacaDatos(que As String) As DataSet
            Dim aux As DataSet
            Try
                Dim el As String = que
                If que = "MOD" Then el = "BELVOVIA.Calculators.SoldeVo.CompuertasModelos"
                If que = "COE" Then el = "BELVOVIA.Calculators.SoldeVo.CompuertasCoe"
                ' With file "SVA" and que "COE" this reads
                ' BELVOVIA.Calculators.SoldeVo.CompuertasCoeSVA.xml with its .xsd; any other que
                ' is used as the prefix unchanged.
                aux = miXml.leeXML(el & mfXml, el & mfXsd).Copy
            Catch ex As Exception
                Throw ex
            End Try
            Return aux
        End Function

    End Class
End Namespace
