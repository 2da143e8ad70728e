' Returns text rows filtered by language code from the second table of a texts DataSet. The rows
' go into an empty clone of that table, so the schema is kept when nothing matches. The
' two-argument overload reads a per-file variant and falls back to other languages when the
' requested one has no rows.
Imports ZenlaTo.gen

Namespace datos
    Public Class clsSacaTextos
        Protected miXml As New clsXml

        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Try
                Dim tx_temp As DataTable = miXml.leeXML("ZenlaTo.DifusoresTextos.xml", "ZenlaTo.DifusoresTextos.xsd").Tables(1).Clone
                Dim aFilas() As DataRow = miXml.leeXML("ZenlaTo.DifusoresTextos.xml", "ZenlaTo.DifusoresTextos.xsd").Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                For Each fila As DataRow In aFilas
                    tx_temp.ImportRow(fila)
                Next
                Return tx_temp
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function sacaTextos(ByVal file As String, ByVal idioma As String) As DataTable
            Try
                Dim tx_temp As DataTable = TablaTextos(file, idioma)
                ' The fallback order is the requested language, then EN, then DE; if all three are
                ' empty, the empty table is returned.
                If tx_temp.Rows.Count = 0 Then tx_temp = TablaTextos(file, "EN")
                If tx_temp.Rows.Count = 0 Then tx_temp = TablaTextos(file, "DE")
                Return tx_temp
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function TablaTextos(ByVal file As String, ByVal idioma As String) As DataTable
            Try
                ' file is appended to the base name, so file "X" reads
                ' ZenlaTo.DifusoresTextosX.xml with its matching xsd. The DataSet is read twice,
                ' once for the schema and once for the rows.
                Dim tx_temp As DataTable = miXml.leeXML(String.Format("ZenlaTo.DifusoresTextos{0}.xml", file), String.Format("ZenlaTo.DifusoresTextos{0}.xsd", file)).Tables(1).Clone
                Dim aFilas() As DataRow = miXml.leeXML(String.Format("ZenlaTo.DifusoresTextos{0}.xml", file), String.Format("ZenlaTo.DifusoresTextos{0}.xsd", file)).Tables(1).Select(String.Format("idioma = '{0}'", idioma))
                For Each fila As DataRow In aFilas
                    tx_temp.ImportRow(fila)
                Next
                Return tx_temp
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class
End Namespace
