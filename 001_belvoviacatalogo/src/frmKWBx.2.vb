' Windows Forms screen for sizing a KWB unit. On load it prepares the toolbar, model object,
' translations, panel layout and default inputs, and can also run a preloaded request. The air,
' louvre-position and temperature combos drive checkVar, which decides which inputs are visible
' and zeroes the hidden ones; limitesForm then runs. Toolbar items and the Enter key dispatch to
' calculation, reset, filtering, data sheets and other forms. Option Compare Text makes `=`, `<>`
' and Select Case string tests case-insensitive, but not String.Contains or Equals.
Option Compare Text

Partial Public Class frmKWBx
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' The order matters: idiomaForm is built before resetForm because the combo setup it triggers
    ''' looks up translated labels through idiomaForm.
    ''' </summary>
    Private Sub frmKWBx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The nested If gives Linear priority when both flags are set; with neither flag the
            ' empty string falls to Case Else and hides the BIM items.
            tsMenuBIMCheck(If(controles.superFrm.withBIMLinear, "Linear", If(controles.superFrm.withBIMTrimble, "Trimble", "")))
            chargeTxtList()
            ' OBJETOS
            iModel = New ZenlaToC.KWB.clsKWB
            CType(iModel, ZenlaToC.Combi.ICombi).Idioma = _idioma
            ' The "*" filter is the same default that the louvre and temperature handlers restore
            ' later.
            CuadrosNew = IModelFN.sacaCuadroFn("KWB", "*")
            ' This 240 is the minimum that siFoco puts back whenever spnImg is hidden.
            spcGrande.Panel2MinSize = 240
            'idioma y Traducciones
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(Me.spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            picKWB.Image = rm.GetObject("KWB")
            picAire.Image = rm.GetObject("KWBZA")
            ' ABRE AYUDAS
            Navegar(controles.superFrm.rutaGaleria + "HELP\KWB.mht")
            ' lanzame runs only when startup data was supplied, and the data is deleted after use.
            If (Not datosIni Is Nothing) Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Controls and tooltips are translated first, so the title copied from miTitulo is already in
    ''' the current language.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl are visited. Each tagged Panel is placed at (2,22): spnImg gets
    ''' 720x550 and the others 720x290, so they overlay one another as layers.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        Dim ctrl As Control
        For Each ctrl In pnl.Controls
            If TypeOf ctrl Is Panel Then
                ' In VB a Nothing Tag compares equal to "", so panels without a Tag keep their
                ' designer position and size.
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(2, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New System.Drawing.Size(720, 550)
                    Else
                        CType(ctrl, Panel).Size = New System.Drawing.Size(720, 290)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged

        If spnImg.Visible Then
            ' SplitContainer rejects a SplitterDistance that would leave Panel2 smaller than
            ' Panel2MinSize, so the minimum is dropped to 0 before moving to 572; the hide branch
            ' moves to 314 first for the same reason.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The order is reversed here. The splitter is placed at 314 first, and then Panel2's
            ' minimum goes back to the 240 set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' A shared border painter for several controls; Width and Height are read late-bound from
    ''' sender. With width 100, the rectangle spans x=1..99 and the 2-pixel pen covers 0..2 and
    ''' 98..100, so the border stays inside the control.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picKWB.Paint, spnResultado.Paint, spnImg.Paint, picIR.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        ' Only Enter triggers a calculation; other keys are ignored here.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub


    ''' <summary>
    ''' Defaults are L=1000 and 0 everywhere else, each shown with its field's format: "#0" shows 0,
    ''' "#0.0" shows 0.0, "#0.00" shows 0.00, and rX's "#0.0#" shows 0.0 because the second decimal
    ''' is optional.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtL.Text = 1000.ToString("#0")
            txtVZU.Text = 0.ToString("#0")
            txtVAB.Text = 0.ToString("#0")
            txtLWAZU.Text = 0.ToString("#0")
            txtLWAAB.Text = 0.ToString("#0")
            txtAPTZU.Text = 0.ToString("#0")
            txtAPTAB.Text = 0.ToString("#0")
            txtY.Text = 0.ToString("#0.0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")
            rVzu.Text = 0.ToString("#0")
            rVab.Text = 0.ToString("#0")
            rLwazu.Text = 0.ToString("#0")
            rLwaab.Text = 0.ToString("#0")
            rAptzu.Text = 0.ToString("#0")
            rAptab.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")
            unlockAll(allTxt)
        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "KWB"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim k As New List(Of controles.comun.cmbItems)
            ' A single entry, "KWB", with empty display text.
            k.Add(New controles.comun.cmbItems("KWB", ""))
            controles.frmBaseA.IniCombo(cmbTipo, k, "")
        Catch ee As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In BIM mode the user picks "Z" or "A" separately; otherwise the only entry is "ZA". Because
    ''' checkVar tests with Contains, "ZA" shows both the Z and the A inputs and also enables the
    ''' louvre block.
    ''' </summary>
    Public Sub IniCmbAire()
        Try
            Dim k As New List(Of controles.comun.cmbItems)
            If controles.superFrm.withBIM Then
                k.Add(New controles.comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
                k.Add(New controles.comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            Else
                k.Add(New controles.comun.cmbItems("ZA", ""))
            End If
            controles.frmBaseA.IniCombo(cmbAire, k, "")
        Catch ee As Exception

        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        Try
            ' Errors in this handler are swallowed silently.
            checkVar()
            limitesForm()
        Catch ee As Exception

        End Try
    End Sub

    Public Sub IniCmbLamasPos()
        Try
            Dim k As New List(Of controles.comun.cmbItems)
            k.Add(New controles.comun.cmbItems("V", "V"))
            k.Add(New controles.comun.cmbItems("S", "S"))
            ' "S" is preselected.
            controles.frmBaseA.IniCombo(cmbLamasPos, k, "S")
        Catch ee As Exception

        End Try
    End Sub

    Private Sub cmbLamasPos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbLamasPos.SelectedValueChanged
        Try
            ' The temperature combo is hidden by default and shown only for "V".
            lblTemperatura.Visible = False
            cmbTemperatura.Visible = False
            If cmbLamasPos.SelectedValue = "V" Then
                picIR.Image = rm.GetObject("DD")
                lblTemperatura.Visible = True
                cmbTemperatura.Visible = True
                ' The temperature list is rebuilt whenever "V" is chosen, so its selection returns
                ' to "F".
                IniCmbTemperatura()
            Else
                picIR.Image = rm.GetObject("EE")
                ' Leaving "V" restores the "*" filter, because the "I" filter is set only from the
                ' temperature combo.
                CuadrosNew = IModelFN.sacaCuadroFn("KWB", "*")
            End If
            checkVar()
            limitesForm()
        Catch ee As Exception

        End Try
    End Sub


    Public Sub IniCmbTemperatura()
        Try
            Dim k As New List(Of controles.comun.cmbItems)
            k.Add(New controles.comun.cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            k.Add(New controles.comun.cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            ' "I" is offered only while the louvre position is "V".
            If cmbLamasPos.SelectedValue.Equals("V") Then k.Add(New controles.comun.cmbItems("I", IdiomaObj("btnIsotermo", idiomaForm.getListadoDT)))

            controles.frmBaseA.IniCombo(cmbTemperatura, k, "F")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub cmbTemperatura_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTemperatura.SelectedValueChanged
        Try
            ' Selecting "I" narrows CuadrosNew to the "I" filter; any other choice uses "*".
            CuadrosNew = IModelFN.sacaCuadroFn("KWB", If(cmbTemperatura.SelectedValue = "I", "I", "*"))
            checkVar()
            limitesForm()
        Catch ee As Exception

        End Try
    End Sub

    Public Sub IniCmbBocaPos()
        Try
            Dim k As New List(Of controles.comun.cmbItems)
            k.Add(New controles.comun.cmbItems("S0", ""))
            k.Add(New controles.comun.cmbItems("S1", ""))
            k.Add(New controles.comun.cmbItems("S2", ""))
            ' Three positions, with "S1" preselected.
            controles.frmBaseA.IniCombo(cmbBocaPosicion, k, "S1")
        Catch ee As Exception

        End Try
    End Sub

    Private Sub txtL_Leave(sender As Object, e As EventArgs) Handles txtL.Leave
        ' Empty text becomes 0 through implicit conversion; limitesForm runs only when the text is
        ' numeric, so invalid entries leave the limits unchanged.
        If String.IsNullOrEmpty(txtL.Text) Then txtL.Text = 0
        If IsNumeric(txtL.Text) Then
            limitesForm()
        End If
    End Sub

    Public Sub checkVar()
        Dim VzU() As String = {"lblVzu", "lblVzu_U", "txtVzu"}
        Dim VaB() As String = {"lblVab", "lblVab_U", "txtVab"}
        Dim APTZU() As String = {"lblAptzu", "lblAptzu_U", "txtAptzu"}
        Dim APTAB() As String = {"lblAptab", "lblAptab_U", "txtAptab"}
        Dim LWAZU() As String = {"lblLwazu", "lblLwazu_U", "txtLwazu"}
        Dim LWAAB() As String = {"lblLwaab", "lblLwaab_U", "txtLwaab"}
        Dim W() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim Y() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim Vmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim ATK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtk"}
        Dim XKR() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim ATH() As String = {"lblAth", "lblAth_U", "txtAth", "rAt"}
        Dim I() As String = {"lblI", "txtI", "rI"}
        Dim TV() As String = {"lblTv", "txtTv", "rTv"}

        saCam(VzU, False)
        saCam(VaB, False)
        saCam(LWAzu, False)
        saCam(LWAaB, False)
        saCam(APTZU, False)
        saCam(APTAB, False)
        saCam(W, False)
        saCam(Y, False)
        saCam(Vmax, False)
        saCam(ATK, False)
        saCam(XKR, False)
        saCam(ATH, False)
        saCam(I, False)
        saCam(TV, False)

        If cmbAire.SelectedValue.Contains("Z") Then
            saCam(VzU, True)
            saCam(APTZU, True)
        End If
        If cmbAire.SelectedValue.Contains("A") Then
            saCam(VaB, True)
            saCam(APTab, True)
        End If

        ' Lwazu is visible in every mode, and its label is forced to "LwaG", overriding the
        ' translated text.
        saCam(LWAzu, True)
        lblLWAzu.Text = "LwaG"

        ' With the values IniCmbAire supplies, only the non-BIM "ZA" entry enters this block.
        If cmbAire.SelectedValue.Contains("ZA") Then
            If (cmbLamasPos.SelectedValue = "V") = True Then
                saCam(Y, True)
                saCam(Vmax, True)
                ' Equals is case-sensitive regardless of Option Compare Text; the combo's own "I"
                ' value matches it.
                If Not cmbTemperatura.SelectedValue.Equals("I") Then
                    saCam(ATH, True)
                End If
                saCam(I, True)
                saCam(TV, True)
            Else
                saCam(W, True)
                saCam(Y, True)
                saCam(Vmax, True)
                saCam(ATK, True)
                saCam(XKR, True)
                saCam(TV, True)
            End If
        End If
        ' A hidden input is reset to zero in its iniValues format, so a value typed before it was
        ' hidden does not remain. A visible input is re-validated by calling txt_TextChanged
        ' directly.
        If txtVZU.Visible = False Then
            txtVZU.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtVZU, EventArgs.Empty)
        End If
        If txtVAB.Visible = False Then
            txtVAB.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtVAB, EventArgs.Empty)
        End If
        If txtAPTZU.Visible = False Then
            txtAPTZU.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtAPTZU, EventArgs.Empty)
        End If
        If txtAPTAB.Visible = False Then
            txtAPTAB.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtAPTAB, EventArgs.Empty)
        End If
        If txtLWAZU.Visible = False Then
            txtLWAZU.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtLWAZU, EventArgs.Empty)
        End If
        If txtLWAAB.Visible = False Then
            txtLWAAB.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtLWAAB, EventArgs.Empty)
        End If
        If txtX.Visible = False Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If
        If txtY.Visible = False Then
            txtY.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtY, EventArgs.Empty)
        End If
        If txtVMAX.Visible = False Then
            txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If
        If txtATK.Visible = False Then
            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If
        If txtXKR.Visible = False Then
            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, EventArgs.Empty)
        End If
        If txtATH.Visible = False Then
            txtATH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATH, EventArgs.Empty)
        End If
        If txtI.Visible = False Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If
        If txtTV.Visible = False Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTV, EventArgs.Empty)
        End If

    End Sub

    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        ' Both sides are uppercased, so the match is case-insensitive. Linear also hides the
        ' conformity, project, store and documents items; Trimble leaves them unchanged.
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", controles.superFrm.textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", controles.superFrm.textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Actions are chosen by the clicked item's Name.
            Select Case e.ClickedItem.Name
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If (dtModels.Rows.Count > 0) Then
                        ' CurrentRow.Index is a grid position, so it is looked up in DefaultView,
                        ' whose order follows the view's sort and filter, rather than in
                        ' dtModels.Rows.
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If (dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing) Then
                        Informa(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsAlmacen"
                    If (almacenCOMBI.getAlmacen.Rows.Count > 0) Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim nf As frmDocumentos = New frmDocumentos("KWB")
                    ' Each click opens a new non-modal documents window.
                    nf.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the mCaja inputs whose names start with "txt", taken only from pnCalculo's direct
    ''' children, and opens the limits window as an MDI child of this form's parent.
    ''' </summary>
    Public Sub showlimits()
        Dim pr As New List(Of controles.mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                pr.Add(ctrl)
            End If
        Next

        Dim nuFrm As frmLimitesCombi = New frmLimitesCombi(pr, "KWB")
        nuFrm.MdiParent = ParentForm
        nuFrm.Show()
    End Sub

    Private Sub lanzaPL(ByVal estalinea As DataRow, Optional ByVal disposicion As String = "")

    End Sub

    ''' <summary>
    ''' Grid and messages are cleared before values and combos are reinitialised; the combo setup
    ''' fires the change handlers, and limitesForm runs last so it sees the final selections.
    ''' </summary>
    Public Sub resetForm()
        Me.dtModels.Clear()
        Me.dgModels.Refresh()
        Me.msjTotal.Text = ""
        Me.msjFiltro.Text = ""
        FILTRO("", "")
        iniValues()
        IniCmbTipo()
        IniCmbAire()
        IniCmbLamasPos()
        IniCmbBocaPos()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    Private Sub Informa(ByVal l As DataRow)
        Try

            ' No data sheet opens unless codeRefresh accepts the row with _nwCode.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim f As Control = New frmFichaCombiCompleta(l, "KWB")
            f.Show()
            f.BringToFront()
            f.Focus()
        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            ' Other exceptions are wrapped in objError and tagged "Configurador".
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

End Class
