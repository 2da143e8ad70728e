' Text column that adds itself to a table style on construction. It paints the current row in the
' style's selection colours and other rows over the grid background or, when its color flag is
' nonzero, a pale tint.
Option Strict Off
Public Class miColColor
    Inherits DataGridTextBoxColumn

    Dim color As Integer

    Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByRef ts As DataGridTableStyle, ByVal campo As String,
            ByVal titulo As String, ByVal ancho As Integer, Optional ByVal alinea As String = "I",
            Optional ByVal nulo As String = "", Optional ByVal formato As String = "", Optional ByVal color As Integer = 0)
        MyBase.New()
        Me.color = color

        MappingName = campo
        HeaderText = titulo & IIf(alinea = "D", " |", "")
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
        Dim valor = Me.GetColumnValueAtRow(source, rowNum)
        ' IIf evaluates both branches; a DBNull value becomes its empty ToString text, so a null
        ' cell paints empty text rather than NullText, and other values go through Strings.Format
        ' with the column's Format.
        Dim dato As String = Strings.Format(IIf(IsDBNull(valor), valor.ToString, valor), Me.Format)
        'PINTAR COLUMNA DEL DATOGRID
        '/* Si la fila esta seleccionada */

        If source.Position = rowNum Then
            Using selBack As New SolidBrush(Me.DataGridTableStyle.SelectionBackColor), selFore As New SolidBrush(Me.DataGridTableStyle.SelectionForeColor)
                PaintText(g, bounds, dato, selBack, selFore, alignToRight)
            End Using
        Else
            ' A nonzero flag paints an RGB 255,255,210 background, zero keeps the grid's back
            ' brush; brushes created here are disposed after each paint.
            Using tint As New SolidBrush(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer)))
                PaintText(g, bounds, dato, IIf(color, tint, backBrush), foreBrush, alignToRight)
            End Using
        End If

    End Sub

End Class
