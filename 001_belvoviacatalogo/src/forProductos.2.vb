Option Compare Text

Imports belvovia.catalogo.clases

Partial Friend Module forProductos

    ''' <summary>
    ''' The technical text of a project line: its tecnico XML (one DATOS row, as varios.filaXML
    ''' writes it) as one "name: value" line per filled column; names with a text in the
    ''' dictionary are translated. grupo is the line's product group.
    ''' </summary>
    Public Function leeXMl(ByVal tecnico As String, ByVal grupo As String, ByVal dic As clsDicio) As String
        If tecnico.Trim = "" Then Return ""
        Dim ds As DataSet = varios.strXml(tecnico)
        If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return ""
        Dim fila As DataRow = ds.Tables(0).Rows(0)
        Dim texto As String = grupo
        For Each col As DataColumn In fila.Table.Columns
            If fila(col).ToString.Trim = "" Then Continue For
            Dim nombre As String = dic.trTex(col.ColumnName)
            If nombre = "" Then nombre = col.ColumnName
            texto &= vbCrLf & nombre & ": " & fila(col).ToString
        Next
        Return texto
    End Function
End Module
