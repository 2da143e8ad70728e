' Code-behind for the DQJF calculation form, driven through combo boxes and numeric text boxes. On
' load it builds the model and language table, lays out the image panels and help page, and
' applies any preset model code or initial data. Changing the air combo rebuilds the vane list.
' That list, with the ceiling combo, decides through checkVar which input and result rows are
' shown. Hidden inputs are reset to zero, and visible ones are re-run through their TextChanged
' handler. Typed errors from the data layer are shown directly; any other exception is wrapped
' with the "DQJF" tag before it is shown.
Option Compare Text
Option Explicit On

Imports System.Threading.Thread
Imports SLCalculators.ImgLuft
Imports ZenlaTo.Difusores

Partial Public Class frmDQJF
    Inherits controles.frmBaseA

    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents rY As System.Windows.Forms.Label
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents rXkr As System.Windows.Forms.Label
    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents txtYH As controles.mCaja
    Friend WithEvents txtATH As controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents lblAire As Label
    Friend WithEvents lblLamasDis As Label
    Friend WithEvents cmbLamasDis As controles.FlatComboBox
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As controles.FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label

#Region "Carga Inicial"
    Private Sub frmDQJF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The BIM menu gets "Linear" when both flags are set, "Trimble" only when the Linear
            ' flag is off, and an empty string when neither is set.
            tsMenuBIMCheck(If(controles.superFrm.withBIMLinear, "Linear", If(controles.superFrm.withBIMTrimble, "Trimble", "")))
            Me.chargeTxtList()
            ' The model is created and given the language before cuadroFn is asked for the "DQJ"
            ' tables, so the language is in place when they are read.
            iModel = New clsDQJF()
            iModel.Idioma = _idioma 'Idioma
            cuadros = iModel.cuadroFn("DQJ")
            spcGrande.Panel2MinSize = 240
            ' idiomaForm must exist before CargarIdiomas and before any combo filler that calls
            ' IdiomaObj, because those read its listing.
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)

            'cargo idiomas desde la tabla de Idiomas
            CargarIdiomas()
            '    ' image panels
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Me.Tabulame(kTabControles)
            Me.resetForm()
            Me.Navegar(rutaGaleria & "HELP\" & "DQJF.mht")
            ' A preset model code is cut by fixed positions: characters 1–3 select the type,
            ' character 5 selects the execution and characters 7–8 select the blade layout. A code
            ' shorter than eight characters throws and ends in the generic error handler.
            If Me.miModelo <> "" Then

                cmbTipo.SelectedValue = miModelo.Substring(0, 3)
                cmbEjecucion.SelectedValue = miModelo.Substring(4, 1)
                cmbLamasDis.SelectedValue = miModelo.Substring(6, 2)
                ' Clearing the preset stops it from being applied again the next time the form
                ' loads.
                miModelo = ""
                txtVZU.Focus()
            End If
            If datosIni IsNot Nothing Then
                ' The initial data is used once and then deleted right away, so reopening the form
                ' does not replay it.
                Me.lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DQJF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


#Region "Idiomas"

    Private Sub CargarIdiomas()
        Try


            'controles
            revisaIdioma(CType(Me, Control), idiomaForm.getListadoDT)
            ' Tooltips are translated from the same language listing as the control texts.
            revisaTT(CType(Me, Control), idiomaForm.getListadoDT)
            'marco
            Me.Text = miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "DQJF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Posiciona y dimensiona las imagenes para que salgan tal cual
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        ' Only panels that sit directly inside pnl are visited; panels nested deeper keep their
        ' designer layout.
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                ' Only panels with a non-empty Tag are treated as image layers. Each one is pinned
                ' to (4,22), and spnImg gets the tall 729×550 size while every other layer is
                ' 729×290.
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    Select Case CType(ctrl, Panel).Name
                        Case "spnImg"
                            CType(ctrl, Panel).Size = New Size(729, 550)
                        Case Else
                            CType(ctrl, Panel).Size = New Size(729, 290)
                    End Select
                End If

            End If
        Next
    End Sub
#End Region

#Region "Control Spcgrande PNL2 SI/no"

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        ' While the large image panel is visible, the panel-2 minimum is dropped to 0 first, so
        ' the splitter can move out to 572 without clashing with the 240 minimum.
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' 274 + 40 = 314 leaves panel 2 wide enough to satisfy the 240 minimum that is set
            ' again on the next line.
            spcGrande.SplitterDistance = 274 + 40
            ' After the distance is set, the minimum goes back to the 240 set on load.
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' One handler draws a 2-pixel dark-gray frame for every listed panel and picture box. It is
    ''' inset by 1 pixel so the full pen width stays inside the control. Width and Height are read
    ''' late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles picDQJF.Paint, picF.Paint, picD.Paint, spnInicio.Paint, picI.Paint, spnImg.Paint
        Using p As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub


#End Region

    ''' <summary>
    ''' Overrides the base key handler so that pressing Enter in an input runs the calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        'Si pulsamos CR llamamos al botonCalcula
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            calcula()
        End If
    End Sub

    ''' <summary>
    ''' Every input and its matching result label are reset to zero, using the same decimal format
    ''' each one shows elsewhere. The text boxes are then unlocked.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")

            txtX.Text = 0.ToString("#0.0")
            txtY.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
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
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")
            'desbloqueando los controles
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "DQJF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Region "Combos"
    Public Sub IniCmbTipo()
        Try

            'cargo el combo con los datos
            Dim items As New List(Of controles.comun.cmbItems)
            ' Each of these single-item combos offers only one fixed code, so the user cannot
            ' change that part of the model.
            items.Add(New controles.comun.cmbItems("DQJF", ""))
            Call IniCombo(CType(cmbTipo, ComboBox), items, "")
        Catch ex As Exception
            objError.MsgAnexo = "DQJF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbEjecucion()
        Try

            'cargo el combo con los datos
            Dim items As New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("R", ""))
            Call IniCombo(CType(cmbEjecucion, ComboBox), items, "")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbLamasDis()
        Try

            'cargo el combo con los datos
            Dim items As New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("SR", ""))
            Call IniCombo(CType(cmbLamasDis, ComboBox), items, "")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbAire()
        Try
            'cargo el combo con los datos
            Dim items As New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            items.Add(New controles.comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            ' "Z" and "A" are the air codes that IniCmbLamasVena and checkVar test. "Z" is
            ' selected by default, so the supply-side layout is shown first.
            Call IniCombo(CType(cmbAire, ComboBox), items, "Z")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            'cargo el combo con los datos
            Dim items As New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            items.Add(New controles.comun.cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))
            ' The value strings "100" and "0" go with the open and closed captions, and the open
            ' position is the default.
            Call IniCombo(CType(cmbCompuerta, ComboBox), items, "100")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbLamasVena(aire As String)
        Try
            'cargo el combo con los datos
            Dim items As New List(Of controles.comun.cmbItems)
            ' For "A" air the only vane option is "C". For any other value the options are "A" and
            ' "V", with "A" preselected. Because of that, checkVar shows no lower rows for "A"
            ' air.
            If aire = "A" Then
                items.Add(New controles.comun.cmbItems("C", ""))
            Else
                items.Add(New controles.comun.cmbItems("A", ""))
                items.Add(New controles.comun.cmbItems("V", ""))
            End If

            Call IniCombo(CType(cmbVena, ComboBox), items, If(aire = "A", "C", "A"))
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbTecho()
        Try
            'cargo el combo con los datos
            Dim items As New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            Call IniCombo(CType(cmbTecho, ComboBox), items, "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' The vane list is rebuilt before checkVar runs, so checkVar reads the vane value that
        ' matches the new air type.
        IniCmbLamasVena(cmbAire.SelectedValue)
        ' controlAire receives True only for the "Z" air code.
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub
    Private Sub cmbVena_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVena.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub
    Private Sub cmbTecho_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTecho.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub
    Sub checkVar()
        'armo las lblas
        Dim x() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim y() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim vMax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim ath() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim yh() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim i() As String = {"lblI", "txtI", "rI"}
        Dim tv() As String = {"lblTv", "txtTv", "rTv"}

        'oculto
        saCam(y, 0)
        ' The first pass hides every group, so only the groups switched on below stay visible.
        saCam(x, 0)
        saCam(vMax, 0)
        saCam(ath, 0)
        saCam(yh, 0)
        saCam(i, 0)
        saCam(tv, 0)


        'muestro zona inferior
        If cmbAire.SelectedValue = "Z" Then
            If cmbVena.SelectedValue = "V" Then
                saCam(ath, True)
                saCam(yh, True)
            ElseIf cmbVena.SelectedValue = "A" Then
                saCam(x, True)
                saCam(y, True)
                saCam(vMax, True)
                saCam(i, True)
                saCam(tv, True)
            End If
        End If


        ' A hidden input is forced to zero so that a stale value cannot reach the calculation. A
        ' visible input goes through txt_TextChanged again so it is checked under the new layout.
        If Not txtX.Visible Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtX, EventArgs.Empty)
        End If

        If Not txtY.Visible Then
            txtY.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtY, EventArgs.Empty)
        End If

        If Not txtVMAX.Visible Then
            txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(Me.txtVMAX, EventArgs.Empty)
        End If

        If Not txtATH.Visible Then
            txtATH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtATH, EventArgs.Empty)
        End If

        If Not txtYH.Visible Then
            txtYH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtYH, EventArgs.Empty)
        End If

        If Not txtI.Visible Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtI, EventArgs.Empty)
        End If

        If Not txtTV.Visible Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(Me.txtTV, EventArgs.Empty)
        End If
    End Sub

#End Region

End Class
