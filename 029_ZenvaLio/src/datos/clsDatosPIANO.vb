' Reads the PIANO models, flow-noise and radiated-noise datasets through gen.clsXml.leeXML, each
' as a copy. It also extracts one language's rows from ReguladoresTextos, the same texts resource
' clsDatosMB uses.
Imports BelvoviaIS.Extensions
Namespace datos
    Public Class clsDatosPIANO

        Protected miXml As New gen.clsXml

        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosPIANO.xml", "ZenvaLio.ReguladoresModelosPIANO.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaRuidoFlujo() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresRuidoFlujoPIANO.xml", "ZenvaLio.ReguladoresRuidoFlujoPIANO.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaRuidoRadiado() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresRuidoRadiadoPIANO.xml", "ZenvaLio.ReguladoresRuidoRadiadoPIANO.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' Clone takes only the schema of Tables(1), so the result starts empty and
                ' receives just the imported rows.
                Dim tabla As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextos.xml", "ZenvaLio.ReguladoresTextos.xsd").Tables(1).Clone()
                ' Select filters on idioma = '<idioma>', and ImportRow copies each match with its
                ' values, leaving the loaded table untouched. A language with no rows yields an
                ' empty table, not Nothing.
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
