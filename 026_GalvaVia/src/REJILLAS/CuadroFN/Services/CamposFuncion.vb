Imports GalvaVia.REJILLAS.CuadroFN.DTOs

Namespace REJILLAS.CuadroFN.Services
''' <summary>
''' The boxes of a form (CUADRO) and the boxes (FUNCION) that fix their value, for one id.
''' </summary>
Public Class CamposFuncion
    Public cuadros As New List(Of ObjCuadroFn)
    Protected miXml As New GalvaVia.gen.Xml

    Public Sub New(id As String)
        Try
            Dim lasFilas As DataRow() = miXml.leeXML("GalvaVia.campofuncion.xml", "GalvaVia.campofuncion.xsd").Tables(1).Select(String.Format("Id = '{0}'", If(id, "").Replace("'", "''")))
            For Each laFila As DataRow In lasFilas
                cuadros.Add(New ObjCuadroFn With {.CUADRO = laFila("CUADRO"), .FUNCION = laFila("FUNCION")})
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
End Namespace
