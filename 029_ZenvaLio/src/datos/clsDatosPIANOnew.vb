' Reads the newer PIANO datasets (models, batteries and pressures) as copies through
' gen.clsXml.leeXML, and filters its own PIANOnew texts resource by language. Its models resource
' is also the one clsDatos.sacaModelos deserializes for ModelosPIANODTO.
Imports BelvoviaIS.Extensions
Namespace datos
    Public Class clsDatosPIANOnew

        Protected miXml As New gen.clsXml

        Public Function sacaModelos() As DataSet
            Try
                ' Copy gives the caller a separate DataSet with the same schema and rows.
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosPIANOnew.xml", "ZenvaLio.ReguladoresModelosPIANOnew.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function


        Public Function sacaBaterias() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresBateriasPIANOnew.xml", "ZenvaLio.ReguladoresBateriasPIANOnew.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaPresiones() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresPresionesPIANOnew.xml", "ZenvaLio.ReguladoresPresionesPIANOnew.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' Tables(1) is the second table of the texts DataSet. Its cloned schema receives
                ' only the rows whose idioma matches; for example, "fr" keeps rows with idioma
                ' 'fr'.
                Dim tabla As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosPIANOnew.xml", "ZenvaLio.ReguladoresTextosPIANOnew.xsd").Tables(1).Clone()
                For Each fila As DataRow In miXml.leeXML("ZenvaLio.ReguladoresTextosPIANOnew.xml", "ZenvaLio.ReguladoresTextosPIANOnew.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                    tabla.ImportRow(fila)
                Next
                Return tabla
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class


End Namespace
