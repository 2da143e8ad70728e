' The constructor reads the second table of ZenlaToC.CampoFuncionCombis.xml and adds one
' CUADRO/FUNCION pair to the public cuadros list for each row whose Id equals the given id.
Imports ZenlaToC.gen
Imports ZenlaToC.comun.DTOs

Namespace datos
Public Class clsCamposFuncionCombis
    Public cuadros As New List(Of objCuadroFn)
    Protected miXml As New clsXml

    Public Sub New(ByVal id As String)
        Try
            Dim dtCampos As DataTable = miXml.leeXML("ZenlaToC.CampoFuncionCombis.xml", "ZenlaToC.CampoFuncionCombis.xsd").Tables(1)
            ' An id with no matching rows leaves cuadros empty and does not fail.
            Dim filas() As DataRow = dtCampos.Select(String.Format("Id = '{0}'", id))
            For Each fila As DataRow In filas
                cuadros.Add(New ZenlaToC.comun.DTOs.objCuadroFn With {.CUADRO = fila("CUADRO"), .FUNCION = fila("FUNCION")})
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
End Namespace
