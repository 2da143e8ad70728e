' Runs the calculation screen for the CDD model: on load it builds the model object, loads
' translated texts, lays out the panels, resets the inputs and then applies any initial data. The
' combo boxes are chained through their SelectedValueChanged handlers. The flow combo rebuilds the
' drill list, which rebuilds the execution and air lists, and the air choice then switches field
' visibility, the picture and the limits. The toolstrip handler sends each click to calculation,
' reset, filtering, storage, project or data-sheet actions, and most of these act on the current
' row of the models grid. Option Compare Text makes the "=" and Select Case string tests
' case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Luft.Documentation.API.Models
Imports BELVOVIA.Structures
Imports SelroLix.Extensiones
Imports ZenlaToC
Imports ZenlaTo
Imports PeldaLix

Partial Public Class frmCDD
    Inherits belvovia.controles.frmBaseA

#Region "FORM"

    Private Sub frmCDD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' "Linear" wins when both BIM flags are set; with neither, the empty string hides the
            ' BIM items.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frmCDD"
            chargeTxtList()
            ' IModel must exist before cuadroFn is called on it, and its language is set first.
            IModel = New ZenlaTo.Difusores.clsCDD
            IModel.Idioma = _idioma
            Cuadros = IModel.cuadroFn("CDD")
            spcGrande.Panel2MinSize = 240
            ' idiomaForm must be created before resetForm runs, because IniCmbAire and
            ' IniCmbCompuerta read its listing to caption their items.
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            Navegar(rutaGaleria + "HELP\" + "CDD.mht")
            ' The initial data is applied after resetForm, so the reset defaults don't overwrite
            ' it.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch Ex As Exception
            objError.MsgAnexo = "CDD"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try

            ' Captions and tooltips come from the same listing table, and the window title is
            ' copied from miTitulo only after it has been translated.
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch Ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct child panels with a non-empty Tag are stacked at (4,22): spnImg gets a height of
    ''' 550 and every other panel gets 290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel AndAlso DirectCast(ctrl, Panel).Tag <> "" Then
                DirectCast(ctrl, Panel).Location = New Point(4, 22)
                If DirectCast(ctrl, Panel).Name = "spnImg" Then
                    DirectCast(ctrl, Panel).Size = New Size(729, 550)
                Else
                    DirectCast(ctrl, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Showing spnImg drops the minimum size before moving the splitter out to 572 (314 + 258).
    ''' Hiding it moves the splitter back to 314 before raising the minimum to the remaining width,
    ''' so the two settings never conflict.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 314 + 258
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
    ''' <summary>
    ''' One handler paints all four surfaces. It reads Width and Height late-bound from sender, and
    ''' the 2-pixel pen is inset by 1 so the border stays inside the control.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picCDD.Paint, spnImg.Paint, picI.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Pressing Enter in a field runs the calculation.
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub
    ''' <summary>
    ''' Inputs (txt*) and results (r*) are zeroed with each field's display pattern; for example,
    ''' "#0.00" gives "0.00" and "#0.0#" gives "0.0".
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")
            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")
            unlockAll(allTxt)
        Catch Ex As Exception
            objError.MsgAnexo = "CDD"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbTipo()
        Try
            Dim origen As New List(Of controles.comun.cmbItems)
            origen.Add(New controles.comun.cmbItems("CDD", ""))
            ' A single type item, "CDD", with no caption.
            IniCombo(cmbTipo, origen, "")
        Catch Ex As Exception
        End Try
    End Sub
    Public Sub IniCmbCaudal()
        Try
            Dim origen As New List(Of controles.comun.cmbItems)
            origen.Add(New controles.comun.cmbItems("N", ""))
            origen.Add(New controles.comun.cmbItems("M", ""))
            ' "N" is the default, and setting it fires cmbCaudal_SelectedValueChanged, which
            ' builds the drill list.
            IniCombo(cmbCaudal, origen, "N")
        Catch Ex As Exception
        End Try
    End Sub
    Private Sub cmbCaudal_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCaudal.SelectedValueChanged
        IniCmbTaladros()
    End Sub
    ''' <summary>
    ''' Drills A, B and C are offered only when the flow is not "M". Example: with "M" the list is
    ''' E, K and E is selected; with "N" it is A, B, C, E, K and A is selected.
    ''' </summary>
    Public Sub IniCmbTaladros()
        Try
            Dim origen As New List(Of controles.comun.cmbItems)
            If Not cmbCaudal.SelectedValue.Equals("M") Then origen.Add(New controles.comun.cmbItems("A", ""))
            If Not cmbCaudal.SelectedValue.Equals("M") Then origen.Add(New controles.comun.cmbItems("B", ""))
            If Not cmbCaudal.SelectedValue.Equals("M") Then origen.Add(New controles.comun.cmbItems("C", ""))
            origen.Add(New controles.comun.cmbItems("E", ""))
            origen.Add(New controles.comun.cmbItems("K", ""))
            IniCombo(cmbTaladros, origen, If(cmbCaudal.SelectedValue.Equals("N"), "A", "E"))
        Catch Ex As Exception
        End Try
    End Sub
    Private Sub cmbTaladros_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTaladros.SelectedValueChanged
        IniCmbEjecucion()
        IniCmbAire()
    End Sub
    Public Sub IniCmbEjecucion()
        Try
            Dim origen As New List(Of controles.comun.cmbItems)
            origen.Add(New controles.comun.cmbItems("Q", ""))
            origen.Add(New controles.comun.cmbItems("S", ""))
            ' This is a substring test on the text "B,E": drills B and E get only Q and S, while K
            ' gets Q, S and R.
            If Not "B,E".Contains(cmbTaladros.SelectedValue) Then origen.Add(New controles.comun.cmbItems("R", ""))
            IniCombo(cmbEjecucion, origen, "Q")
        Catch Ex As Exception
        End Try
    End Sub
    Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        checkTaladros()
    End Sub
    Public Sub IniCmbAire()
        Try
            Dim origen As New List(Of controles.comun.cmbItems)
            ' With drill C the "Z" item is left out, so "A" is the only choice and the default.
            If Not cmbTaladros.SelectedValue.Equals("C") Then origen.Add(New controles.comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            origen.Add(New controles.comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            IniCombo(cmbAire, origen, If(cmbTaladros.SelectedValue.Equals("C"), "A", "Z"))
        Catch Ex As Exception
        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim origen As New List(Of controles.comun.cmbItems)
            ' The stored values are "100" for open and "0" for closed.
            origen.Add(New controles.comun.cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            origen.Add(New controles.comun.cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))
            IniCombo(cmbCompuerta, origen, "100")
        Catch Ex As Exception
        End Try
    End Sub
    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' Selecting "Z" sets the label to Vzu and shows the optional fields; any other value sets
        ' Vab and hides them. The picture and form limits follow.
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub

    Public Sub checkVar()
        Dim varX As String() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim varVmax As String() = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim varAtk As String() = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim varXkr As String() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim varI As String() = {"lblI", "txtI", "rI"}
        Dim varTv As String() = {"lblTv", "txtTv", "rTv"}
        ' Every group is hidden first and then shown again only for "Z", so a change away from "Z"
        ' leaves them hidden.
        saCam(varX, False)
        saCam(varVmax, False)
        saCam(varAtk, False)
        saCam(varXkr, False)
        saCam(varI, False)
        saCam(varTv, False)
        If cmbAire.SelectedValue = "Z" Then
            saCam(varX, True)
            saCam(varVmax, True)
            saCam(varAtk, True)
            saCam(varXkr, True)
            saCam(varI, True)
            saCam(varTv, True)
        End If
        ' Hidden inputs are reset to zero so they don't feed the calculation. Visible ones are run
        ' through txt_TextChanged again to revalidate the values they keep.
        If Not txtX.Visible Then txtX.Text = 0.ToString("#0.0") Else txt_TextChanged(txtX, EventArgs.Empty)
        If Not txtVMAX.Visible Then txtVMAX.Text = 0.ToString("#0.00") Else txt_TextChanged(txtVMAX, EventArgs.Empty)
        If Not txtATK.Visible Then txtATK.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATK, EventArgs.Empty)
        If Not txtXKR.Visible Then txtXKR.Text = 0.ToString("#0.0") Else txt_TextChanged(txtXKR, EventArgs.Empty)
        If Not txtI.Visible Then txtI.Text = 0.ToString("#0.0") Else txt_TextChanged(txtI, EventArgs.Empty)
        If Not txtTV.Visible Then txtTV.Text = 0.ToString("#0.00") Else txt_TextChanged(txtTV, EventArgs.Empty)
    End Sub
    Public Sub checkPic()
        If cmbAire.SelectedValue = "Z" Then
            ' The resource images "I" and "R" follow the air direction.
            picI.Image = CType(rm.GetObject("I"), Bitmap)
        Else
            picI.Image = CType(rm.GetObject("R"), Bitmap)
        End If
    End Sub
    Public Sub checkTaladros()
        Try
            ' The image key joins type, drill and execution, for example "CDD-A-Q", so every
            ' combination needs its own resource.
            picCDD.Image = CType(rm.GetObject(cmbTipo.SelectedValue & "-" & cmbTaladros.SelectedValue & "-" & cmbEjecucion.SelectedValue), Bitmap)
        Catch Ex As Exception
        End Try
    End Sub
    Public Sub controlAire(ByVal zu As Boolean)
        If zu Then
            lblVzu.Text = "Vzu"
        Else
            lblVzu.Text = "Vab"
        End If
    End Sub

    ''' <summary>
    ''' Both sides are upper-cased, so the mode name matches regardless of case. Linear hides the
    ''' conformity, project, storage and documents items, while Trimble leaves them as they are.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")

        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select

    End Sub

#End Region

#Region "MENU"

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                ' Grid actions run only when models exist. They index DefaultView by the current
                ' grid row, so the row they get matches the sorted or filtered order on screen.
                Case "tsBIM" : If dtModels.Rows.Count > 0 Then shootCDD(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsInfo" : showlimits()
                Case "tsCalculo" : Calcula()
                Case "tsReset" : resetForm()
                Case "tsFiltroSi" : FiltroSi()
                ' Passing two empty strings clears the filter; resetForm uses the same call.
                Case "tsFiltroNo" : FILTRO("", "")
                Case "tsConfor" : reLanza()
                Case "tsProyecto" : If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha" : If dtModels.Rows.Count > 0 Then InformaCDD(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                ' Storage opens only when almacenCDD already holds rows.
                Case "tsAlmacen" : If almacenCDD.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos" : Dim oFrmP = New frmDocumentos("CDD") : oFrmP.Show()
                Case "tsSalir" : Me.Close()
            End Select

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch Ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    Public Sub showlimits()
        ' Only direct mCaja children of pnCalculo whose names start with "txt" are passed to the
        ' limits window. That window opens as an MDI child of this form's parent.
        Dim ctrlFG As New List(Of controles.mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then ctrlFG.Add(ctrl)
        Next
        Dim frmLimites As New frmLimitesNew(ctrlFG, "CDD", "Z")
        frmLimites.MdiParent = Me.ParentForm
        frmLimites.Show()
    End Sub
    ''' <summary>
    ''' Grid and messages are cleared first and miNW is set to 600. Then the inputs are zeroed and
    ''' the combos filled, which fires the whole handler chain. After that the start panel is shown,
    ''' the data refreshed and the limits reapplied.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        miNW = 600
        iniValues()
        IniCmbTipo()
        IniCmbCaudal()
        IniCmbCompuerta()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    Private Sub InformaCDD(l As DataRow)
        Try
            ' When codeRefresh returns False the data sheet is not opened.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim oFrmP = New frmFichaDifusorCompleta(l, "CDD")
            oFrmP.Show()
            oFrmP.BringToFront()
            oFrmP.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch Ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

#End Region

End Class
