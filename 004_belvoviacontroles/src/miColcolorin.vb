' Text column whose cells can be recoloured by the code using it. Before each cell is painted it
' raises SetCellFormat with the row, the column number given at construction, the grid font and
' the default brushes. Handlers may replace BackBrush or ForeBrush on DataGridFormatCellEventArgs,
' and the cell text is then painted with whatever brushes the arguments hold.
Option Strict Off
Public Class miColcolorin
    Inherits DataGridTextBoxColumn
    Private _col As Integer

    Public Sub New(ByVal col As Integer, ByRef ts As DataGridTableStyle, ByVal campo As String, ByVal titulo As String, ByVal ancho As Integer, Optional ByVal alinea As String = "I", Optional ByVal nulo As String = "", Optional ByVal formato As String = "")
        MyBase.New()
        _col = col
        MappingName = campo
        HeaderText = titulo

        Width = ancho
        NullText = nulo
        Format = formato


        Select Case alinea
            Case "I"
                Alignment = HorizontalAlignment.Left
            Case "C"
                Alignment = HorizontalAlignment.Center
            Case Else
                Alignment = HorizontalAlignment.Right
        End Select

        Dim xItem As DataGridTextBoxColumn = Me
        ts.GridColumnStyles.Add(xItem)
    End Sub

    'Declara evento GridFormat
    Public Event SetCellFormat As FormatCellEventHandler

    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        'Crea los argumentos del evento
        Dim e As New DataGridFormatCellEventArgs(rowNum, _col, Me.DataGridTableStyle.DataGrid.Font, backBrush, foreBrush)
        ' Handlers run synchronously before the value is read; with none attached, the default
        ' brushes stay in the arguments.
        RaiseEvent SetCellFormat(Me, e)
        Dim valor As Object = Me.GetColumnValueAtRow(source, rowNum)
        Dim texto As String
        If IsDBNull(valor) Then
            texto = NullText
        ElseIf Format <> "" AndAlso TypeOf valor Is IFormattable Then
            texto = CType(valor, IFormattable).ToString(Format, FormatInfo)
        Else
            texto = valor.ToString
        End If
        ' Text is always laid out left-to-right here, because alignToRight is passed as False,
        ' using the brushes a handler may have swapped.
        PaintText(g, bounds, texto, e.BackBrush, e.ForeBrush, False)
    End Sub

End Class

''' <summary>
''' Mutable argument holder for SetCellFormat; Row is the index of the row being painted, and Column
''' is the value fixed for the column at construction.
''' </summary>
Public Class DataGridFormatCellEventArgs
    Inherits EventArgs

    Private _column As Integer
    Private _row As Integer
    Private _font As Font
    Private _backBrush As Brush
    Private _foreBrush As Brush

    Sub New(ByVal row As Integer, ByVal col As Integer, ByVal font1 As Font, ByVal backBrush As Brush, ByVal foreBrush As Brush)
        _row = row
        _column = col
        _font = font1
        _backBrush = backBrush
        _foreBrush = foreBrush
    End Sub

    Public Property Column() As Integer
        Get
            Return _column
        End Get
        Set(ByVal Value As Integer)
            _column = Value
        End Set
    End Property

    Public Property Row() As Integer
        Get
            Return _row
        End Get
        Set(ByVal Value As Integer)
            _row = Value
        End Set
    End Property

    Public Property TextFont() As Font
        Get
            Return _font
        End Get
        Set(ByVal Value As Font)
            _font = Value
        End Set
    End Property

    Public Property BackBrush() As Brush
        Get
            Return _backBrush
        End Get
        Set(ByVal Value As Brush)
            _backBrush = Value
        End Set
    End Property

    Public Property ForeBrush() As Brush
        Get
            Return _foreBrush
        End Get
        Set(ByVal Value As Brush)
            _foreBrush = Value
        End Set
    End Property
End Class
