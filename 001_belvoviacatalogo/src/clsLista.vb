''' <summary>
''' Fills a combo with the rows of a table: the value and the text shown come from the named
''' columns.
''' </summary>
Public Class clsLista

    Public Sub DatosLista(ByVal tabla As DataTable, ByVal combo As ComboBox, ByVal campoValor As String, ByVal campoTexto As String)
        combo.DataSource = Nothing
        combo.DisplayMember = campoTexto
        combo.ValueMember = campoValor
        combo.DataSource = tabla
    End Sub

End Class
