' Grid control with a fixed look and per-column cell formatting. miStilo sets fonts, the header
' colour taken from colorBelvovia, striped rows and the list of highlighted columns.
' CellFormatting then recolours or relabels values by column name, with some rules applying only
' to grids with particular Name values. reCol scales every column so they fill a given width, and
' Resize calls it whenever autoajuste is on. buscame wraps the current data source in a
' BindingSource, looks up a value through Buscar and scrolls to the match.
Imports System.ComponentModel

Public Class miDGW
    Private ancho As Integer
    Private styCelda As New DataGridViewCellStyle
    Private styCabecera As New DataGridViewCellStyle
    ''' <summary>
    ''' When True, each Resize rescales the columns to the grid's width.
    ''' </summary>
    Protected _autoajuste As Boolean = False
    Protected _colorBelvovia As Boolean = True
    ''' <summary>
    ''' Header background colour; miStilo reads it, and the colorBelvovia setter replaces it.
    ''' </summary>
    Protected colorin As Color = Color.FromArgb(0, 153, 89)
    ''' <summary>
    ''' Column names that CellFormatting paints pale yellow; Nothing means none are highlighted.
    ''' </summary>
    Protected _filtro() As String
    Protected _fRegular As New Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
    Protected _fBold As New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
    ''' <summary>
    ''' Cached bold font for TL2_H cells, rebuilt only when the cell font size changes.
    ''' </summary>
    Private negrita As Font

    <Browsable(True)>
    <DefaultValue(False)>
    Public Property autoajuste As Boolean
        Get
            Return _autoajuste
        End Get
        Set(value As Boolean)
            _autoajuste = value
        End Set
    End Property

    <Browsable(True)>
    <DefaultValue(True)>
    Public Property colorBelvovia As Boolean
        Get
            Return _colorBelvovia
        End Get
        Set(value As Boolean)
            _colorBelvovia = value
            ' colorin starts with the colour for True and changes when this setter runs. miStilo copies it into the header
            ' style, so set colorBelvovia before calling miStilo.
            colorin = If(_colorBelvovia, Color.FromArgb(0, 153, 89), Color.FromArgb(153, 153, 153))
        End Set
    End Property

    Public Sub New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' mini picks 7-point text instead of 9, and fVerdana picks Verdana over Tahoma. pijama
    ''' alternates white and WhiteSmoke rows. filtros replaces any earlier highlight list, including
    ''' clearing it when omitted.
    ''' </summary>
    Sub miStilo(Optional ByVal mini As Boolean = False, Optional ByVal pijama As Boolean = True, Optional ByVal filtros() As String = Nothing, Optional ByVal fVerdana As Boolean = False)
        Dim fSize As Single
        Dim fName As String
        _filtro = filtros
        fSize = If(mini, 7, 9)
        fName = If(fVerdana, "Verdana", "Tahoma")
        _fRegular = New Font(fName, fSize, FontStyle.Regular, GraphicsUnit.Point, 0)
        _fBold = New Font(fName, fSize, FontStyle.Bold, GraphicsUnit.Point, 0)
        styCabecera.BackColor = colorin
        styCabecera.ForeColor = Color.White
        styCabecera.Font = _fBold
        ' Headers always get the bold font and white text on colorin.
        ColumnHeadersDefaultCellStyle = styCabecera
        If pijama Then
            RowsDefaultCellStyle.BackColor = Color.White
            AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        Else
            RowsDefaultCellStyle.BackColor = Nothing
            AlternatingRowsDefaultCellStyle.BackColor = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Scales all columns by one factor so their total fits aju. Four pixels are added to the width
    ''' sum and eight are taken from the target. With widths 100 and 96 and aju 408, the factor is
    ''' (408-8)/(4+196) = 2, giving 200 and 192. With no columns, nothing changes.
    ''' </summary>
    Sub reCol(ByVal aju As Double)
        Dim tColumnas As Double
        Dim cotaDere As Integer
        If Columns.Count > 0 Then
            tColumnas = 4
            For Each col As DataGridViewColumn In Columns
                tColumnas = tColumnas + col.Width
            Next
            cotaDere = 8
            Dim factor As Double = (aju - cotaDere) / tColumnas
            For Each col As DataGridViewColumn In Columns
                ' Each width is rounded separately, so the total can be off by a pixel per column.
                col.Width = CInt(Math.Round(col.Width * factor, 0))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Header cells (row -1) are skipped; cell text grows by 2 points while the pointer is over it.
    ''' </summary>
    Sub mi_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Me.CellMouseEnter
        If e.RowIndex >= 0 Then
            Try
                Dim fuente As Font = Rows(e.RowIndex).Cells(e.ColumnIndex).InheritedStyle.Font
                Dim anterior As Font = Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font
                Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font = New Font(fuente.FontFamily, fuente.Size + 2, fuente.Style, GraphicsUnit.Point)
                ' The cell's previous own font is disposed once replaced, so repeated hovering
                ' doesn't pile up fonts.
                If anterior IsNot Nothing Then anterior.Dispose()
            Catch ex As Exception

            End Try

        End If
    End Sub
    Sub mi_CellMouseLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Me.CellMouseLeave
        If e.RowIndex >= 0 Then
            Try
                Dim fuente As Font = Rows(e.RowIndex).Cells(e.ColumnIndex).InheritedStyle.Font
                Dim anterior As Font = Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font
                ' On leave, the inherited font is the enlarged one set on enter, so subtracting 2
                ' gives back the original size.
                Rows(e.RowIndex).Cells(e.ColumnIndex).Style.Font = New Font(fuente.FontFamily, fuente.Size - 2, fuente.Style, GraphicsUnit.Point)
                If anterior IsNot Nothing Then anterior.Dispose()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs for every painted cell. Column names are upper-cased, so all name checks ignore case,
    ''' while the grid-specific rules match Name exactly.
    ''' </summary>
    Private Sub dGV_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles Me.CellFormatting
        Dim sColumn As String = Columns(e.ColumnIndex).Name.ToUpper
        ' Highlight list entries match the column name in any letter case.
        If Not IsNothing(_filtro) AndAlso Array.Exists(_filtro, Function(f) f.ToUpper = sColumn.ToUpper) Then
            e.CellStyle.BackColor = Color.FromArgb(250, 250, 225)
        End If
        ' PS values above 150 are drawn in orange-red, only in the grid named dgD601.
        If Me.Name.Equals("dgD601") AndAlso sColumn.ToUpper = "PS".ToUpper Then
            If e.Value > 150 Then
                e.CellStyle.ForeColor = Color.OrangeRed
            End If
        End If

        If Me.Name.Equals("dgD601") AndAlso sColumn.ToUpper = "AJUSTETOBERA".ToUpper Then
            ' A zero nozzle adjustment is shown as "--" rather than 0.
            If e.Value.Equals(0) Then
                e.Value = "--"
            End If

        End If
        If Me.Name.Equals("dgRuidosAudix") AndAlso sColumn.ToUpper = "F63".ToUpper Then
            If e.Value.Equals("0") Then e.Value = "--"

        End If

        If Me.Name.Equals("dgModelsNBS") AndAlso sColumn.ToUpper = "TL2_H".ToUpper Then
            ' From 40 up, TL2_H cells turn white bold text on red.
            If e.Value >= 40 Then
                e.CellStyle.BackColor = Color.Red
                e.CellStyle.ForeColor = Color.White
                ' One bold font serves every paint of these cells while their size stays the same.
                If negrita Is Nothing OrElse negrita.Size <> e.CellStyle.Font.Size Then negrita = New Font(e.CellStyle.Font, FontStyle.Bold)
                e.CellStyle.Font = negrita
            End If
        End If

        If sColumn = "VSI".ToUpper Or sColumn = "VSR".ToUpper Then
            ' Values below 1 or above 2.5 turn red; DBNull is left as it is.
            If Not IsDBNull(e.Value) AndAlso (e.Value < 1 Or e.Value > 2.5) Then

                e.CellStyle.ForeColor = Color.Red
            End If
        End If

        If Me.Name.Equals("dgModelsAUDIX") AndAlso sColumn.ToUpper = "Vstutzen".ToUpper Then
            ' Vstutzen shows only a marker: "*" when above 5, blank otherwise.
            If e.Value > 5 Then
                e.Value = "*"
            Else
                e.Value = ""
            End If
        End If
        If sColumn = "equmov_resultado".ToUpper Then
            ' DBNull and False both show "--"; True shows "Ok".
            If Not IsDBNull(e.Value) AndAlso e.Value Then
                e.Value = "Ok"
            Else
                e.Value = "--"
            End If
        End If

        ' These boolean data columns show "Si" when true and "__" when false.
        Dim newColumns As String() = {"maqdat_manualI".ToUpper, "maqdat_manualS".ToUpper, "maqdat_planos".ToUpper, "maqdat_planosE".ToUpper, "maqdat_marcadoCE".ToUpper, "maqdat_cuartadirectriz".ToUpper, "maqdat_1215".ToUpper}
        If Array.IndexOf(newColumns, sColumn) <> -1 Then
            If e.Value Then
                e.Value = "Si"
            Else
                e.Value = "__"
            End If
        End If
    End Sub


    Private Sub miDGW_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If Me.autoajuste Then sender.reCol(sender.Width)
    End Sub


    ''' <summary>
    ''' The grid is rebound to a fresh BindingSource over its current data, so Find and Position act
    ''' on what is shown.
    ''' </summary>
    Public Sub buscame(ByVal donde As String, ByVal que As String)
        Dim myBS As New BindingSource With {
            .DataSource = DataSource
        }

        Dim busq As Integer = Buscar(donde, que, myBS)
        DataSource = myBS
        ' A failed search (-1) scrolls back to the first row; an empty grid is not scrolled.
        If RowCount > 0 Then FirstDisplayedScrollingRowIndex = IIf(busq = -1, 0, busq)
    End Sub
    ''' <summary>
    ''' Same as the text overload, for numeric search values.
    ''' </summary>
    Public Sub buscame(ByVal donde As String, ByVal que As Double)
        Dim myBS As New BindingSource With {
            .DataSource = DataSource
        }

        Dim busq As Integer = Buscar(donde, que, myBS)
        DataSource = myBS
        If RowCount > 0 Then FirstDisplayedScrollingRowIndex = IIf(busq = -1, 0, busq)
    End Sub
    ''' <summary>
    ''' Returns the index of the first row whose Columna property equals valor and moves the current
    ''' position there. With no data source it returns -1.
    ''' </summary>
    Function Buscar(ByVal Columna As String, ByVal valor As String, ByVal BindingSource As BindingSource) As Integer
        Try
            If BindingSource.DataSource Is Nothing Then Return -1

            ' Trim lets padded column names still match the property.
            Dim POS As Integer = BindingSource.Find(Columna.Trim, valor)
            BindingSource.Position = POS
            Return POS

        Catch ex As Exception
            ' Any lookup error, such as an unknown property or a source that can't search, shows a
            ' message box and gives -1.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return -1
    End Function
    ''' <summary>
    ''' Numeric twin of the text Buscar, with the same results and error handling.
    ''' </summary>
    Function Buscar(ByVal Columna As String, ByVal valor As Double, ByVal BindingSource As BindingSource) As Integer
        Try
            If BindingSource.DataSource Is Nothing Then Return -1

            Dim POS As Integer = BindingSource.Find(Columna.Trim, valor)
            BindingSource.Position = POS
            Return POS

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return -1
    End Function

End Class
