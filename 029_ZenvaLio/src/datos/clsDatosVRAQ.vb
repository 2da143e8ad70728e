' Reads the VRAQ models and exceptions datasets as copies through gen.clsXml.leeXML, and returns
' the VRAQ texts for one language. clsDatos.sacaModelos deserializes the same models and
' exceptions XML resources into typed lists, so a change to either file affects both readers.
Imports BelvoviaIS.Extensions
Imports ZenvaLio.datos
Imports ZenvaLio.Reguladores.Core

Namespace datos
    Public Class clsDatosVRAQ

        Protected miXml As New gen.clsXml
        Protected _XMLService As IXMLService = New XMLService

        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresModelosVRAQ.xml", "ZenvaLio.ReguladoresModelosVRAQ.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaExcepciones() As DataSet
            Try
                Return miXml.leeXML("ZenvaLio.ReguladoresExcepcionesVRAQ.xml", "ZenvaLio.ReguladoresExcepcionesVRAQ.xsd").Copy()
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                ' Tables(1) is cloned for its schema only, and the rows come from a second read
                ' filtered on idioma, so an unknown language returns an empty table.
                Dim tabla As DataTable = miXml.leeXML("ZenvaLio.ReguladoresTextosVRAQ.xml", "ZenvaLio.ReguladoresTextosVRAQ.xsd").Tables(1).Clone()
                For Each fila As DataRow In miXml.leeXML("ZenvaLio.ReguladoresTextosVRAQ.xml", "ZenvaLio.ReguladoresTextosVRAQ.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                    tabla.ImportRow(fila)
                Next
                Return tabla
            Catch ex As Exception
                Throw ex
            End Try
        End Function


    End Class

End Namespace
