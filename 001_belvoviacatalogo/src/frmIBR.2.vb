' Drives the IB-R grille form: on load it builds the REJILLAS.IBR model with the form's language,
' loads the language table, shows the IB-R image and help page, lays out the tagged layer panels,
' then resets the form and replays any pending initial data once. Combo builders fill fixed code
' lists through IniCombo. Changing the slat or air combo cascades into rebuilding dependent combos
' and calling controlAire with whether air is "Z". Option Compare Text makes string comparisons
' such as that "Z" test case-insensitive, and Option Strict Off allows the late-bound sender
' members used in painting.
Option Compare Text
Option Strict Off
Imports belvovia.datos.Aplicacion
Imports GalvaVia

Partial Public Class frmIBR
    Inherits belvovia.controles.frmBaseA

#Region "Load"
    Private Sub frmIBR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence: with both flags set, "Linear" is passed, and with neither
            ' set, an empty string is passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))

            ' The name must be set before clsIdiomas is built, because that constructor receives
            ' Me.Name.
            Me.Name = "frmIBR"

            chargeTxtList()

            iModel = New REJILLAS.IBR With {
                    .Idioma = _idioma
                }

            Cuadros = iModel.cuadroFN("GITx")

            spcGrande.Panel2MinSize = 240

            ' idiomaForm must exist before CargarIdiomas, IniCmbAire and IniCmbTecho run, since
            ' all of them read its getListadoDT listing.
            Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)

            CargarIdiomas()

            picIBR.Image = CType(rm.GetObject("IB-R"), Bitmap)

            ' The path is rutaGaleria followed directly by HELP\IB-R.mht, with no separator
            ' inserted between them.
            Navegar($"{rutaGaleria}HELP\{"IB-R"}.mht")

            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()

            Tabulame(kTabControles)

            resetForm()

            ' The initial data is applied and then deleted, so reloading the form does not replay
            ' it.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IBR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            revisaTT(Me, Me.idiomaForm.getListadoDT)

            ' The caption is copied after translation, so the window shows miTitulo's translated
            ' text.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub iniciaCapas(ByVal pnl As System.Windows.Forms.Control)
        For Each ctrl As Windows.Forms.Control In pnl.Controls
            ' Only direct children of pnl are checked, and a panel with no Tag compares equal to
            ' "" here, so untagged panels keep their layout. Tagged panels stack at (4,22): spnImg
            ' is 729x550, and every other tagged panel is 729x290.
            If TypeOf ctrl Is Windows.Forms.Panel AndAlso CType(ctrl, Windows.Forms.Panel).Tag <> "" Then
                CType(ctrl, Windows.Forms.Panel).Location = New Point(4, 22)
                If CType(ctrl, Windows.Forms.Panel).Name = "spnImg" Then
                    CType(ctrl, Windows.Forms.Panel).Size = New System.Drawing.Size(729, 550)
                Else
                    CType(ctrl, Windows.Forms.Panel).Size = New System.Drawing.Size(729, 290)
                End If
            End If
        Next
    End Sub
#End Region

#Region "Form"
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        ' The minimum is cleared before the splitter moves to 572, so Panel2 may shrink below the
        ' 240 restored on hide.
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' When the image is hidden, the splitter moves first, and then Panel2's minimum goes
            ' back to the 240 set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub
#End Region

#Region "Functions"
    Private Sub frm_Paint(sender As Object, e As Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picIBR.Paint, spnImg.Paint
        Using borderPen As New Pen(Drawing.Color.DarkGray, 2)
            ' Width and Height are read late-bound from sender. For a 100x50 control the rectangle
            ' is 98x48 starting at (1,1), which keeps the 2-pixel border inside the control.
            e.Graphics.DrawRectangle(borderPen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    ''' <summary>
    ''' Only the Enter key triggers Calcula; every other key is ignored.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
#Region "Inicializacion"
    ''' <summary>
    ''' Each zero uses the display format of its field, so "#0.00" gives "0.00" and "#0.0#" gives
    ''' "0.0". Input fields (txt) and result fields (r) are both cleared.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")

            txtX.Text = 0.ToString("#0.0")
            txtY.Text = 0.ToString("#0.0")

            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")

            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")

            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")

            rX.Text = 0.ToString("#0.0#")
            rY.Text = 0.ToString("#0.0#")

            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")

            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")

            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

        Catch ex As Exception
            objError.MsgAnexo = "IBR"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' The combo gets a single fixed code with empty display text.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim litems As New List(Of controles.comun.cmbItems)
            litems.Add(New controles.comun.cmbItems("IB", ""))

            IniCombo(cmbTipo, litems, "")
        Catch ex As Exception
            objError.MsgAnexo = "IBR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbEjecucion()
        Try
            Dim litems As New List(Of controles.comun.cmbItems)
            litems.Add(New controles.comun.cmbItems("R", ""))

            IniCombo(cmbEjecucion, litems, "")
        Catch ex As Exception
            objError.MsgAnexo = "IBR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Codes are strings so the leading zeros and "8c" are kept, and "01" is selected by default.
    ''' </summary>
    Public Sub IniCmbLamas()
        Try
            Dim litems As New List(Of controles.comun.cmbItems)
            litems.Add(New controles.comun.cmbItems("01", ""))
            litems.Add(New controles.comun.cmbItems("08", ""))
            litems.Add(New controles.comun.cmbItems("8c", ""))
            litems.Add(New controles.comun.cmbItems("10", ""))
            litems.Add(New controles.comun.cmbItems("15", ""))
            litems.Add(New controles.comun.cmbItems("16", ""))

            IniCombo(cmbLamas, litems, "01")
        Catch ex As Exception
            objError.MsgAnexo = "IBR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Any exception from this cascade is discarded silently, unlike the other handlers, which
    ''' report through msgError.
    ''' </summary>
    Private Sub cmbLamas_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLamas.SelectedValueChanged
        Try
            IniCmbVena()
            IniCmbCompuerta()
            controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Display texts come from the language table, so this needs idiomaForm loaded; "Z" is the
    ''' default.
    ''' </summary>
    Public Sub IniCmbAire()
        Try
            Dim litems As New List(Of controles.comun.cmbItems)
            litems.Add(New controles.comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            litems.Add(New controles.comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            IniCombo(cmbAire, litems, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "IBR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' There is no Try here, so exceptions in this chain escape the handler. Compuerta is rebuilt
    ''' before controlAire, checkVar, checkPic and limitesForm run.
    ''' </summary>
    Private Sub cmbAire_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAire.SelectedValueChanged
        IniCmbCompuerta()
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub

    ''' <summary>
    ''' Both display texts come from the language table, and an empty default is passed to IniCombo.
    ''' </summary>
    Public Sub IniCmbTecho()
        Try
            Dim litems As New List(Of controles.comun.cmbItems)
            litems.Add(New controles.comun.cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            litems.Add(New controles.comun.cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            IniCombo(cmbTecho, litems, "")
        Catch ex As Exception
            objError.MsgAnexo = "IBR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#End Region

#Region "Propiedades"
#End Region

End Class
