' Loads the campofuncion rows whose Id equals the given id, keeping them both as a DataTable and
' as a list of CUADRO and FUNCION pairs in the same order.
Imports ZenlaTo.gen
Imports ZenlaTo.DifusoresComun

Namespace datos
    Public Class clsCamposFuncion
        Public datos As New DataTable
        Public cuadros As New List(Of objCuadroFn)
        Protected miXml As New clsXml

        Sub New(ByVal id As String)
            Try
                ' Clone copies only the columns, giving an empty table that the matching rows are
                ' imported into.
                datos = miXml.leeXML("ZenlaTo.campofuncion.xml", "ZenlaTo.campofuncion.xsd").Tables(1).Clone
                Dim aFilas() As DataRow = miXml.leeXML("ZenlaTo.campofuncion.xml", "ZenlaTo.campofuncion.xsd").Tables(1).Select(String.Format("Id = '{0}'", id))
                For Each fila As DataRow In aFilas
                    datos.ImportRow(fila)
                    cuadros.Add(New objCuadroFn With {.CUADRO = CStr(fila.Item("CUADRO")), .FUNCION = CStr(fila.Item("FUNCION"))})
                Next
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
    End Class
End Namespace
