Imports QuaviLia.Clapetas.CuadroFN.DTOs
Imports QuaviLia.gen

Namespace Clapetas.CuadroFN.Services
  ''' <summary>
  ''' Loads the rows of the second table in the embedded file whose Id matches.
  ''' </summary>
  Public Class CamposFuncion
    ''' <summary>
    ''' Replaced in the constructor by an empty copy of the source table's schema.
    ''' </summary>
    Public datos As DataTable = New DataTable
    Public cuadros As List(Of ObjCuadroFn) = New List(Of ObjCuadroFn)
    Protected miXml As Xml = New Xml

    Public Sub New(ByVal id As String)
      datos = miXml.leeXML("QuaviLia.campofuncion.xml", "QuaviLia.campofuncion.xsd").Tables.Item(1).Clone()
      ' The file is read a second time for the rows; the id has its quotes doubled and Nothing
      ' becomes "", so the filter is always well formed.
      For Each fila As DataRow In miXml.leeXML("QuaviLia.campofuncion.xml", "QuaviLia.campofuncion.xsd").Tables.Item(1).Select(String.Format("Id = '{0}'", If(id, "").Replace("'", "''")))
        datos.ImportRow(fila)
        ' datos and cuadros receive the same rows in the same order.
        cuadros.Add(New ObjCuadroFn With {.CUADRO = fila("CUADRO"), .FUNCION = fila("FUNCION")})
      Next
    End Sub

  End Class
End Namespace
