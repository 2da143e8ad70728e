' Builds a table that holds only those rows of the second campofuncionXXX table whose Id equals
' the constructor's id, keeping that table's columns even when no row matches.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml
Imports System.Data.DataSet

Namespace Datos
Public Class CamposFuncionXXX
    Public datos As New DataTable

    Protected miXml As New Gen.Xml
    Sub New(ByVal id As String)
        Try
            datos = miXml.leeXML("BELVOVIA.Calculators.SoldeVo.campofuncionXXX.xml", "BELVOVIA.Calculators.SoldeVo.campofuncionXXX.xsd").Tables(1).Clone
            ' Doubling quotes keeps id inside the filter literal, so O'Neil becomes Id =
            ' 'O''Neil'.
            For Each fila As DataRow In miXml.leeXML("BELVOVIA.Calculators.SoldeVo.campofuncionXXX.xml", "BELVOVIA.Calculators.SoldeVo.campofuncionXXX.xsd").Tables(1).Select("Id = '" & Replace(id, "'", "''") & "'")
                datos.ImportRow(fila)
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
End Namespace
