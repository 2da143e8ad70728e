' Reads the VAQS models dataset as a copy and a language-filtered texts table, both from paired
' XML and XSD resources through gen.clsXml.leeXML. clsDatos.sacaModelos reads the same models XML
' as DTOs.
Imports BelvoviaIS.Extensions
Namespace datos
    Public Class clsDatosVAQS

        Protected miXml As New gen.clsXml

        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosVAQS.xml", "ZenvaLio.ReguladoresModelosVAQS.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' An empty clone of Tables(1) is filled with the rows whose idioma equals the
                ' argument, so no match gives an empty table.
                Dim tabla As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVAQS.xml", "ZenvaLio.ReguladoresTextosVAQS.xsd").Tables(1).Clone()
                For Each fila As DataRow In miXml.leeXML("ZenvaLio.ReguladoresTextosVAQS.xml", "ZenvaLio.ReguladoresTextosVAQS.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                    tabla.ImportRow(fila)
                Next
                Return tabla
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class
End Namespace
