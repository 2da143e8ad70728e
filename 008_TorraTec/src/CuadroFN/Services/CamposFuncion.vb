' Loads the second table of the embedded campofuncion.xml and keeps the rows whose Id matches the
' constructor argument, as DataRows in datos and as CUADRO/FUNCION pairs in cuadros.
Imports TorraTec.CuadroFN.DTOs
Imports TorraTec.gen

Namespace CuadroFN.Services
  Public Class CamposFuncion
    Public datos As DataTable = New DataTable
    Public cuadros As List(Of ObjCuadroFn) = New List(Of ObjCuadroFn)
    Protected miXml As Xml = New Xml

    Public Sub New(ByVal id As String)
      Try
        datos = miXml.leeXML("TorraTec.campofuncion.xml", "TorraTec.campofuncion.xsd").Tables.Item(1).Clone()
        ' Nothing is treated as empty and single quotes are doubled, so the id stays one literal
        ' in the Select filter.
        For Each fila As DataRow In miXml.leeXML("TorraTec.campofuncion.xml", "TorraTec.campofuncion.xsd").Tables.Item(1).Select(String.Format("Id = '{0}'", If(id, "").Replace("'", "''")))
          datos.ImportRow(fila)
          cuadros.Add(New ObjCuadroFn With {.CUADRO = fila("CUADRO"), .FUNCION = fila("FUNCION")})
        Next
      Catch ex As Exception
        Throw ex
      End Try
    End Sub

  End Class
End Namespace
