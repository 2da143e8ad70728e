''' <summary>
''' Grid column that paints "JA" when the formatted value is "SI" and "NEIN" otherwise, always in
''' the selection colours.
''' </summary>
Public Class miColSiNo
    Inherits DataGridTextBoxColumn

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' The column registers itself in ts, so callers must not add it to GridColumnStyles again.
    ''' </summary>
    Public Sub New(ByRef ts As DataGridTableStyle, ByVal campo As String, ByVal titulo As String, ByVal ancho As Integer)
        ' Texto predeterminado.
        Me.MappingName = campo
        Me.HeaderText = titulo
        Me.Width = ancho

        ' Se agrega a la colección GridColumnStyles del estilo de la tabla.
        ts.GridColumnStyles.Add(Me)
    End Sub

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' Consigue el valor de una fila.
        Dim valor As Object = Me.GetColumnValueAtRow(source, rowNum)

        Using selBack As New SolidBrush(Me.DataGridTableStyle.SelectionBackColor), selFore As New SolidBrush(Me.DataGridTableStyle.SelectionForeColor)
        ' ToUpper makes the match case-insensitive, so "si" and "Si" also paint "JA".
        If Strings.Format(IIf(IsDBNull(valor), valor.ToString(), valor), Me.Format).ToUpper = "SI" Then
            'El texto tiene color
            Me.PaintText(g, bounds, "JA", selBack, selFore, alignToRight)

        Else
            Me.PaintText(g, bounds, "NEIN", selBack, selFore, alignToRight)
        End If
        End Using

    End Sub


End Class

''' <summary>
''' Grid column that paints values above 150 in OrangeRed and all others with the grid's own
''' brushes.
''' </summary>
Public Class miPaColor
    Inherits DataGridTextBoxColumn
    Private color As Integer, folor As Integer

    Public Sub New()
        MyBase.New()

    End Sub

    Public Sub New(ByRef ts As DataGridTableStyle, ByVal campo As String, ByVal titulo As String, ByVal ancho As Integer, Optional ByVal alinea As String = "I", Optional ByVal nulo As String = "", Optional ByVal formato As String = "")
        ' Texto predeterminado.
        Me.MappingName = campo
        ' Right-aligned columns get " |" appended to the header, so "Total" becomes "Total |".
        Me.HeaderText = titulo & IIf(alinea = "D", " |", "")
        Me.Width = ancho
        Me.NullText = nulo
        Me.Format = formato
        ' Only "I", "D" and "C" are recognised, and any other code keeps the base alignment.
        Select Case alinea
            Case "I"
                Me.Alignment = HorizontalAlignment.Left
            Case "D"
                Me.Alignment = HorizontalAlignment.Right
            Case "C"
                Me.Alignment = HorizontalAlignment.Center
        End Select

        ' Se agrega a la colección GridColumnStyles del estilo de la tabla.
        ts.GridColumnStyles.Add(Me)
    End Sub

    Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' A row the list no longer holds (Mono paints it after the list is cleared) is not painted.
        If rowNum >= source.Count Then Exit Sub
        ' Consigue el valor de una fila.
        Dim valor As Object = Me.GetColumnValueAtRow(source, rowNum)
        Dim texto As String = Strings.Format(IIf(IsDBNull(valor), valor.ToString, valor), Me.Format)
        Dim Fila As Integer = If(IsDBNull(valor), 0, CInt(valor))

        ' Non-null formatted text must convert to Double, and the test is strict: 150.5 paints red
        ' while 150 does not.
        If Not IsDBNull(valor) AndAlso CDbl(texto) > 150 Then
            'El texto tiene color
            Using rojo As New SolidBrush(System.Drawing.Color.OrangeRed)
                Me.PaintText(g, bounds, texto, backBrush, rojo, alignToRight)
            End Using

        Else
            Me.PaintText(g, bounds, texto, backBrush, foreBrush, alignToRight)
        End If

    End Sub


End Class
