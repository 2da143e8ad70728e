' Text column that adds itself to a table style on construction and colours the text, not the
' background, of rows other than the current one: one fixed colour when its color flag is nonzero,
' another when it is zero. The current row uses the table style's selection colours, and rows past
' the end of the list are skipped.
Option Strict Off
Public Class miDisaColor
    Inherits DataGridTextBoxColumn

    Dim color As Integer

    Dim folor As Integer

    Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByRef ts As DataGridTableStyle, ByVal campo As String,
            ByVal titulo As String, ByVal ancho As Integer, Optional ByVal alinea As String = "I",
            Optional ByVal nulo As String = "", Optional ByVal formato As String = "", Optional ByVal color As Integer = 0)
        MyBase.New()
        Me.color = color

        MappingName = campo
        HeaderText = titulo & If(alinea = "D", " |", "")
        Width = ancho
        NullText = nulo
        Format = formato


        Select Case alinea
            Case "D"
                Alignment = HorizontalAlignment.Right
            Case "I"
                Alignment = HorizontalAlignment.Left
            Case "C"
                Alignment = HorizontalAlignment.Center
        End Select

        Dim xItem As DataGridTextBoxColumn = Me
        ts.GridColumnStyles.Add(xItem)

    End Sub

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' A row the list no longer holds (Mono paints it after the list is cleared) is not painted.
        If rowNum >= source.Count Then Exit Sub
        Dim valor = Me.GetColumnValueAtRow(source, rowNum)

        ' A DBNull value paints as its empty ToString text; any other value goes through
        ' Strings.Format with the column's Format.
        Dim dato As String = Strings.Format(IIf(IsDBNull(valor), valor.ToString, valor), Me.Format)
        'PINTAR COLUMNA DEL DATOGRID
        '/* Si la fila esta seleccionada */


        If source.Position = rowNum Then
            Using selBack As New SolidBrush(Me.DataGridTableStyle.SelectionBackColor), selFore As New SolidBrush(Me.DataGridTableStyle.SelectionForeColor)
                PaintText(g, bounds, dato, selBack, selFore, alignToRight)
            End Using
        Else
            ' The text brush is created for each cell and disposed after painting, while the
            ' background keeps the grid's own brush.
            Using textBrush As New SolidBrush(If(color <> 0, System.Drawing.Color.FromArgb(CType(20, Byte), CType(143, Byte), CType(204, Byte)), System.Drawing.Color.FromArgb(CType(204, Byte), CType(20, Byte), CType(92, Byte))))
                PaintText(g, bounds, dato, backBrush, textBrush, alignToRight)
            End Using
        End If


    End Sub
End Class
