' Reads the VQEX models, noise and minimum-pressure datasets through gen.clsXml.leeXML, each
' returned as an independent copy, and returns the VQEX text rows for a single language. Any
' exception from leeXML reaches the caller.
Imports BelvoviaIS.Extensions
Namespace datos
    Public Class clsDatosVQEX

        Protected miXml As New gen.clsXml

        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosVQEX.xml", "ZenvaLio.ReguladoresModelosVQEX.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaRuido() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresRuidoVQEX.xml", "ZenvaLio.ReguladoresRuidoVQEX.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaAPTmin() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresPresionminimaVQEX.xml", "ZenvaLio.ReguladoresPresionminimaVQEX.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' Clone keeps the columns of Tables(1) but no rows, so the result holds only what
                ' the loop imports.
                Dim tabla As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVQEX.xml", "ZenvaLio.ReguladoresTextosVQEX.xsd").Tables(1).Clone()
                ' Rows are taken from a second read of the same resource and filtered by idioma.
                ' With idioma "de", only rows whose idioma is 'de' are kept.
                For Each fila As DataRow In miXml.leeXML("ZenvaLio.ReguladoresTextosVQEX.xml", "ZenvaLio.ReguladoresTextosVQEX.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                    tabla.ImportRow(fila)
                Next
                Return tabla
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class
End Namespace
