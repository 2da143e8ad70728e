' Reads the filter data through the Xml helper, passing the FiltrosDatos XML and XSD names, and
' returns a copy of the resulting DataSet.
Imports PeldaLix.gen

Namespace datos
    Public Class DatosFiltros
        Protected miXml As New Xml
        Function sacaDatos() As DataSet
            Try
                Return miXml.leeXML("PeldaLix.FiltrosDatos.xml", "PeldaLix.FiltrosDatos.xsd").Copy
            Catch ex As Exception
                Throw ex

            End Try
        End Function
    End Class

End Namespace
