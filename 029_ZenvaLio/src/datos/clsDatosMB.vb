' Reads the MB models, flow-noise and radiated-noise datasets from paired XML and XSD resources
' through gen.clsXml.leeXML and returns copies. It also builds a language-filtered text table from
' the shared ReguladoresTextos resource.
Imports BelvoviaIS.Extensions
Namespace datos
    Public Class clsDatosMB

        Protected miXml As New gen.clsXml

        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosMB.xml", "ZenvaLio.ReguladoresModelosMB.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaRuidoFlujo() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresRuidoFlujoMB.xml", "ZenvaLio.ReguladoresRuidoFlujoMB.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaRuidoRadiado() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresRuidoRadiadoMB.xml", "ZenvaLio.ReguladoresRuidoRadiadoMB.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' Clone copies only the columns of the second table (index 1), giving an empty
                ' table with the same schema to import matches into.
                Dim tabla As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextos.xml", "ZenvaLio.ReguladoresTextos.xsd").Tables(1).Clone()
                ' The resource is read a second time for the rows, and Select keeps rows whose
                ' idioma equals the argument; for example, "en" builds idioma = 'en'. When nothing
                ' matches, the empty schema-only table is returned.
                For Each fila As DataRow In miXml.leeXML("ZenvaLio.ReguladoresTextos.xml", "ZenvaLio.ReguladoresTextos.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                    tabla.ImportRow(fila)
                Next
                Return tabla
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class

End Namespace
