' Reads three EB datasets (models, flow noise and radiated noise), each from a paired XML and XSD
' resource through gen.clsXml.leeXML, and rethrows any failure to the caller.
Imports BelvoviaIS.Extensions
Namespace datos
    Public Class clsDatosEB

        Protected miXml As New gen.clsXml

        Public Function sacaModelos() As DataSet
            Try
                ' Copy duplicates schema and rows, so the caller's DataSet is independent of the
                ' one leeXML returned.
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosEB.xml", "ZenvaLio.ReguladoresModelosEB.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaRuidoFlujo() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresRuidoFlujoEB.xml", "ZenvaLio.ReguladoresRuidoFlujoEB.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaRuidoRadiado() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresRuidoRadiadoEB.xml", "ZenvaLio.ReguladoresRuidoRadiadoEB.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class

End Namespace
