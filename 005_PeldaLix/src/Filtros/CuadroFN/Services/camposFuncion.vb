' Loads an embedded XML resource, validated against its schema, and keeps the rows of its second
' table whose Id matches the constructor argument. It keeps them twice: as DataRows in datos,
' which is a clone of that table's structure, and as ObjCuadroFn pairs in cuadros.
Imports PeldaLix.Filtros.CuadroFN.DTOs
Imports PeldaLix.gen

Namespace Filtros.CuadroFN.Services
Public Class CamposFuncion
    Public datos As New DataTable
    Public cuadros As New List(Of ObjCuadroFn)
    Protected miXml As New Xml

    Public Sub New(id As String)
        Try
            datos = miXml.leeXML("PeldaLix.campofuncion.xml", "PeldaLix.campofuncion.xsd").Tables(1).Clone
            ' A null id is treated as empty, and single quotes are doubled so that an apostrophe
            ' in id stays inside the filter's string literal.
            Dim lasFilas As DataRow() = miXml.leeXML("PeldaLix.campofuncion.xml", "PeldaLix.campofuncion.xsd").Tables(1).Select(String.Format("Id = '{0}'", If(id, "").Replace("'", "''")))
            For Each laFila As DataRow In lasFilas
                datos.ImportRow(laFila)
                cuadros.Add(New ObjCuadroFn With {.CUADRO = laFila("CUADRO"), .FUNCION = laFila("FUNCION")})
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
End Namespace
