' The constructor loads the CUADRO/FUNCION pairs for one Id from the second table of
' ZenlaToC.CampoFuncionMinos.xml into the cuadros list.
Imports ZenlaToC.gen
Imports ZenlaToC.comun.DTOs

Namespace datos
Public Class clsCamposFuncionMinos
    Public cuadros As New List(Of objCuadroFn)
    Protected miXml As New clsXml

    Public Sub New(ByVal id As String)
        Try
            Dim dtCampos As DataTable = miXml.leeXML("ZenlaToC.CampoFuncionMinos.xml", "ZenlaToC.CampoFuncionMinos.xsd").Tables(1)
            ' With no matching Id, cuadros stays empty and no error is raised.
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
