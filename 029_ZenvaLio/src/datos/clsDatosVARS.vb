' Reads the VARS models and minimum-pressure datasets as copies through gen.clsXml.leeXML, and
' returns the VARS texts for one language. sacaAPTmin reads the Presionminima resource pair.
Imports BelvoviaIS.Extensions
Namespace datos
    Public Class clsDatosVARS

        Protected miXml As New gen.clsXml

        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosVARS.xml", "ZenvaLio.ReguladoresModelosVARS.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaAPTmin() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresPresionminimaVARS.xml", "ZenvaLio.ReguladoresPresionminimaVARS.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' The texts resource is loaded once for the empty schema copy of Tables(1) and
                ' again for the rows to import.
                Dim tabla As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVARS.xml", "ZenvaLio.ReguladoresTextosVARS.xsd").Tables(1).Clone()
                ' Select builds idioma = '<idioma>', for example idioma = 'es', and ImportRow
                ' keeps each match's values.
                For Each fila As DataRow In miXml.leeXML("ZenvaLio.ReguladoresTextosVARS.xml", "ZenvaLio.ReguladoresTextosVARS.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                    tabla.ImportRow(fila)
                Next
                Return tabla
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class


End Namespace
