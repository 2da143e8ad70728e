' Extends the DataGrid with a vertical scrollbar that is always shown and repositioned, whole-row
' selection on left clicks into cells, and helpers that style a table style. The constructor
' forces the scrollbar visible and hooks its VisibleChanged, so ShowScrollBars lays it out again
' whenever the grid hides or shows it. Stilo or Stilo10 set colours and fonts on a table style.
' Once the real columns are in the style, relleno appends a filler column so the columns span the
' grid's width. OnLeave skips the base handling while there is no list or the list is empty.
Option Strict Off
Public Class nuevoDG
    Inherits DataGrid

    'DECLARACION DE CONSTANTES
    'altura de la barra
    Private Const CAPTIONHEIGHT As Integer = 1
    'Anchura del borde
    Private Const BORDERWIDTH As Integer = 1

    Public Sub New()
        MyBase.New()

        'Hacer siempre el scroll vertical visible
        VertScrollBar.Visible = True
        ' Optiene control cuando el visible esta en true
        AddHandler VertScrollBar.VisibleChanged, AddressOf Me.ShowScrollBars
    End Sub

    ''' <summary>
    ''' Docks the bar inside the right border, below the 1-pixel caption strip: with a 400×200
    ''' client area and a 17-pixel bar it goes to (382, 2) with size 17×198. Show() makes it visible
    ''' again when the grid has hidden it, which raises VisibleChanged once more; that second run
    ''' finds it already visible and ends there.
    ''' </summary>
    Private Sub ShowScrollBars(ByVal sender As Object, ByVal e As EventArgs)
        'obtener el tamaño del objeto scrollbar
        Dim sbWidth As Integer = VertScrollBar.Width
        With VertScrollBar
            'Volver a situar el positon del scroll y el tamaño del color
            .Location = New Point(Me.ClientRectangle.Width _
             - sbWidth - BORDERWIDTH, CAPTIONHEIGHT + BORDERWIDTH)
            .Size = New Size(sbWidth, Me.ClientRectangle.Height _
             - CAPTIONHEIGHT - BORDERWIDTH)
            .BackColor = Color.FromArgb(156, 180, 175)
            .ForeColor = Color.FromArgb(0, 89, 175)
            .Show()
        End With

    End Sub

    'Selecciona el Datagrid
    Private Sub miMouseUp(ByVal sender As Object, ByVal e As _
     MouseEventArgs) Handles MyBase.MouseUp, MyBase.MouseDown
        Dim eClick As MouseEventArgs = CType(e, MouseEventArgs)

        ' Runs on both press and release; a left click inside a cell moves the current cell there
        ' and selects the whole row, while clicks on headers or empty space are left to the base
        ' grid.
        If eClick.Button = MouseButtons.Left Then
            Dim ClickPoint As New Point(e.X, e.Y)

            Dim hti As DataGrid.HitTestInfo = Me.HitTest(ClickPoint)

            If hti.Type = DataGrid.HitTestType.Cell Then
                Me.CurrentCell = New DataGridCell(hti.Row, hti.Column)
                Me.Select(hti.Row)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sums each column's width plus one border pixel, starting from 1, and compares the total with
    ''' the grid width. A grid 300 wide with columns of 100 and 80 gives 183, leaving 117, so a
    ''' 107-wide filler is added. If the columns overflow by more than 4 pixels, for example a total
    ''' of 310, a filler as wide as the overflow (10) is added instead; between -4 and 0 nothing is
    ''' added. Each call appends another filler, so call it once per table style.
    ''' </summary>
    Public Sub relleno(ByRef xData As DataGridTableStyle)
        Dim anchocolum As Integer = 1
        Dim collocal As DataGridColumnStyle
        For Each collocal In xData.GridColumnStyles
            anchocolum = anchocolum + (collocal.Width + BORDERWIDTH)
        Next
        anchocolum = Me.Width - anchocolum
        '//Rellena
        If anchocolum > 0 Then
            Dim rellena As New DataGridTextBoxColumn
            rellena.MappingName = "Relleno"
            rellena.NullText = ""
            rellena.Width = anchocolum - 10
            xData.GridColumnStyles.Add(rellena)
        End If
        '//Descoloca
        If anchocolum < -4 Then
            Dim rellena As New DataGridTextBoxColumn
            rellena.MappingName = "Relleno"
            rellena.NullText = ""
            rellena.Width = 0 - anchocolum
            xData.GridColumnStyles.Add(rellena)
        End If
    End Sub
    ''' <summary>
    ''' Makes the grid flat, borderless and captionless, and makes the table style read-only without
    ''' row headers; letra picks Verdana 8.25 over Microsoft Sans Serif 6.75, and suave picks the
    ''' grey-green header palette over the green one.
    ''' </summary>
    Public Sub Stilo(ByRef xData As DataGridTableStyle, Optional ByVal suave As Boolean = False, Optional ByVal letra As Boolean = False)

        Me.BackgroundColor = Color.White
        Me.FlatMode = True
        Me.CaptionVisible = False
        Me.BorderStyle = BorderStyle.None

        If letra = True Then
            Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Else
            Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If

        With xData
            .ReadOnly = True
            .RowHeadersVisible = False

            If suave = True Then
                .HeaderBackColor = Color.FromArgb(156, 180, 175)
                .HeaderForeColor = Color.White

                .BackColor = Color.White
                .AlternatingBackColor = Color.FromArgb(255, 255, 225)

                .GridLineStyle = DataGridLineStyle.Solid
                .GridLineColor = Color.FromArgb(204, 204, 204)

                .SelectionBackColor = Color.FromArgb(210, 210, 210)
            Else
                .HeaderBackColor = Color.FromArgb(0, 159, 89)
                .HeaderForeColor = Color.White

                .BackColor = Color.White
                .AlternatingBackColor = Color.FromArgb(238, 238, 238)

                .GridLineStyle = DataGridLineStyle.Solid
                .GridLineColor = Color.FromArgb(204, 204, 204)

                .SelectionBackColor = Color.FromArgb(156, 156, 156)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same result as Stilo with letra set to True.
    ''' </summary>
    Public Sub Stilo10(ByRef xData As DataGridTableStyle, Optional ByVal suave As Boolean = False)
        Me.BackgroundColor = Color.White
        Me.FlatMode = True
        Me.CaptionVisible = False
        Me.BorderStyle = BorderStyle.None
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        With xData
            .ReadOnly = True
            .RowHeadersVisible = False

            If suave = True Then
                .HeaderBackColor = Color.FromArgb(156, 180, 175)
                .HeaderForeColor = Color.White

                .BackColor = Color.White
                .AlternatingBackColor = Color.FromArgb(255, 255, 225)

                .GridLineStyle = DataGridLineStyle.Solid
                .GridLineColor = Color.FromArgb(204, 204, 204)

                .SelectionBackColor = Color.FromArgb(210, 210, 210)
            Else
                .HeaderBackColor = Color.FromArgb(0, 159, 89)
                .HeaderForeColor = Color.White

                .BackColor = Color.White
                .AlternatingBackColor = Color.FromArgb(238, 238, 238)

                .GridLineStyle = DataGridLineStyle.Solid
                .GridLineColor = Color.FromArgb(204, 204, 204)

                .SelectionBackColor = Color.FromArgb(156, 156, 156)
            End If
        End With
    End Sub

    ''' <summary>
    ''' A grid left before it has a data source, or while its list is empty, has no current row
    ''' whose edit could end (Mono's DataGrid ends it without looking).
    ''' </summary>
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        If ListManager IsNot Nothing AndAlso ListManager.Count > 0 Then MyBase.OnLeave(e)
    End Sub

    Private Sub InitializeComponent()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nuevoDG
        '
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlatMode = True
        Me.SelectionBackColor = System.Drawing.Color.LightGray
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
