''' <summary>
''' Base of the project windows, stock lists and limit panels: one white panel (pnTotal) filling
''' the window, with the hidden miTitulo label that carries the translated window title.
''' </summary>
Public Class frmBase

    Public Sub New()
        Me.New(False)
    End Sub

    ''' <summary>
    ''' A dialog has a fixed frame without minimize and maximize boxes and opens centred on its
    ''' owner.
    ''' </summary>
    Public Sub New(ByVal dialogo As Boolean)
        InitializeComponent()
        If dialogo Then
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.StartPosition = FormStartPosition.CenterParent
        End If
    End Sub

    ''' <summary>
    ''' KeyPress filter for number boxes, with the rules of mCaja.numeros: digits and backspace
    ''' always; one comma when conDecimal, a dot typed as the comma; one minus when conNegativo;
    ''' Enter and every other key are dropped.
    ''' </summary>
    Public Sub Deci(ByVal sender As Object, ByVal e As KeyPressEventArgs, ByVal conDecimal As Boolean, ByVal conNegativo As Boolean)
        Dim texto As String = sender.Text
        e.Handled = True
        If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ChrW(8) Then
            e.Handled = False
        ElseIf e.KeyChar = "-"c Then
            If conNegativo AndAlso Not texto.Contains("-") Then e.Handled = False
        ElseIf e.KeyChar = ","c OrElse e.KeyChar = "."c Then
            If conDecimal AndAlso Not texto.Contains(",") Then
                e.KeyChar = ","c
                e.Handled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' GotFocus of a filter box: the box is highlighted and its text selected, so typing replaces
    ''' it.
    ''' </summary>
    Public Sub txtIn(ByVal sender As Object, ByVal e As EventArgs)
        sender.BackColor = Color.FromArgb(250, 250, 225)
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' Leave of a filter box: the highlight set by txtIn is taken off.
    ''' </summary>
    Public Sub txtOut(ByVal sender As Object, ByVal e As EventArgs)
        sender.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Same rule as frmBaseA.rFiltro: an empty filter returns False and leaves the view as it
    ''' is; a filter that matches nothing is cleared and returns False.
    ''' </summary>
    Public Function rFiltro(filtro As String, ByRef dt As DataTable) As Boolean
        If filtro = "" Then
            Return False
        Else
            dt.DefaultView.RowFilter = filtro
            If dt.DefaultView.Count < 1 Then
                dt.DefaultView.RowFilter = ""
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Limits of the window's input boxes, one row per box: VAR (the box name), MIN, MAX and TEXTO
    ''' (the text LimTex shows). Names match without regard to case, so "txtVS" finds "txtVs".
    ''' </summary>
    Private dtLimitesFrm As DataTable = NuevaTablaLimites()

    Private Shared Function NuevaTablaLimites() As DataTable
        Dim dt As New DataTable("LIMITES")
        dt.Columns.Add("VAR", GetType(String))
        dt.Columns.Add("MIN", GetType(Double))
        dt.Columns.Add("MAX", GetType(Double))
        dt.Columns.Add("TEXTO", GetType(String))
        dt.PrimaryKey = New DataColumn() {dt.Columns("VAR")}
        Return dt
    End Function

    ''' <summary>
    ''' Sets the limits of one box; a second call for the same box replaces them.
    ''' </summary>
    Public Sub LimitesAdd(ByVal var As String, ByVal min As Double, ByVal max As Double, ByVal texto As String)
        Dim fila As DataRow = dtLimitesFrm.Rows.Find(var)
        If fila Is Nothing Then
            dtLimitesFrm.Rows.Add(var, min, max, texto)
        Else
            fila("MIN") = min
            fila("MAX") = max
            fila("TEXTO") = texto
        End If
    End Sub

    ''' <summary>
    ''' True when valor lies within the limits of box var. As in mCaja.LimitesMira, minC and maxC
    ''' set to 0 include the limit, set to 1 exclude it, and any other value skips that limit. A
    ''' box without limits is never valid.
    ''' </summary>
    Public Function LimitesMira(ByVal var As String, ByVal valor As Double, Optional ByVal minC As Integer = 0, Optional ByVal maxC As Integer = 0) As Boolean
        Dim fila As DataRow = dtLimitesFrm.Rows.Find(var)
        If fila Is Nothing Then Return False
        Dim dMin As Double = fila("MIN")
        Dim dMax As Double = fila("MAX")
        If minC = 0 AndAlso dMin > valor Then Return False
        If minC = 1 AndAlso dMin >= valor Then Return False
        If maxC = 0 AndAlso dMax < valor Then Return False
        If maxC = 1 AndAlso dMax <= valor Then Return False
        Return True
    End Function

    ''' <summary>
    ''' One limit of box var: index 0 is its minimum, 1 its maximum; 0 when the box has none.
    ''' </summary>
    Public Function LimVar(ByVal var As String, ByVal i As Integer) As Double
        Dim fila As DataRow = dtLimitesFrm.Rows.Find(var)
        If fila Is Nothing Then Return 0
        Return fila(If(i = 0, "MIN", "MAX"))
    End Function

    ''' <summary>
    ''' The limit text stored for box var, or "" when it has none.
    ''' </summary>
    Public Function LimTex(ByVal var As String) As String
        Dim fila As DataRow = dtLimitesFrm.Rows.Find(var)
        If fila Is Nothing Then Return ""
        Return fila("TEXTO").ToString()
    End Function

    ''' <summary>
    ''' Limit text in the form the windows write it, e.g. ttLim("1", "5") gives ">=1;<=5".
    ''' </summary>
    Public Function ttLim(ByVal min As String, ByVal max As String) As String
        Return ">=" & min & ";<=" & max
    End Function

    ''' <summary>
    ''' The limits table, as the limits windows (frmLimitesREJ, frmLimitesDif) read it.
    ''' </summary>
    Public Function sacaLimites() As DataTable
        Return dtLimitesFrm
    End Function

    ''' <summary>
    ''' Prints a picture of sender (a panel of the window), in landscape when apasiado.
    ''' </summary>
    Public Sub Print_Cuadro(ByVal sender As Object, Optional ByVal apasiado As Boolean = False)
        cuadroImage = CaptureCuadro(sender)
        Dim dg As New PrintDialog
        dg.Document = miPrinter
        Dim ps As DialogResult = dg.ShowDialog
        miPrinter.DefaultPageSettings.Landscape = apasiado
        If ps = Windows.Forms.DialogResult.OK Then
            miPrinter.Print()
        End If
    End Sub
    Protected cuadroImage As Bitmap

    Private Sub me_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles miPrinter.PrintPage
        e.Graphics.DrawImage(cuadroImage, 0, 0)
    End Sub

End Class
