' Reads the VRAPPS models and noise datasets as copies through gen.clsXml.leeXML, returns the
' VRAPPS texts for one language, and rethrows any read failure.
Imports BelvoviaIS.Extensions
Namespace datos
    Public Class clsDatosVRAPPS

        Protected miXml As New gen.clsXml

        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosVRAPPS.xml", "ZenvaLio.ReguladoresModelosVRAPPS.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaRuidos() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresRuidoVRAPPS.xml", "ZenvaLio.ReguladoresRuidoVRAPPS.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function


        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' An empty table with the schema of Tables(1) receives the imported rows.
                Dim tabla As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVRAPPS.xml", "ZenvaLio.ReguladoresTextosVRAPPS.xsd").Tables(1).Clone()
                ' Select keeps rows whose idioma matches exactly; for example, "it" keeps idioma
                ' 'it'. When none match, the empty table is returned.
                For Each fila As DataRow In miXml.leeXML("ZenvaLio.ReguladoresTextosVRAPPS.xml", "ZenvaLio.ReguladoresTextosVRAPPS.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                    tabla.ImportRow(fila)
                Next
                Return tabla
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class
End Namespace
