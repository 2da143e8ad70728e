' Runs a selection screen on the frmBaseA base form: loading creates the model and function-table
' helper, loads language text, places the panels and resets every input, combo and result before
' showing help and processing any pending datosIni. The combo initializers fill each selector with
' fixed items and a default value. Changing cmbTecho reloads the function table and shows or hides
' the angle and length inputs. The toolbar handler dispatches by item name and acts on the grid's
' current row only when the grid has rows. Option Compare Text makes string comparisons here
' case-insensitive, including cmbTecho.SelectedValue = "SI" and the Select on item names.
Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.controles.superFrm
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Publico.UnidadMedida
Imports ZenlaTo.Difusores
Imports belvovia.datos.BBDD

Partial Public Class frmLWD
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below (cmbVena, cmbTecho, spnImg and others)
    ''' attach their handlers to these controls.
    ''' </summary>
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblCompuerta As Label
    Friend WithEvents cmbCompuerta As controles.FlatComboBox
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents lblPlaca As Label
    Friend WithEvents cmbPlaca As controles.FlatComboBox
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As controles.FlatComboBox
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents lblSAKC As Label
    Friend WithEvents lblBocaPosicion As Label
    Friend WithEvents cmbBocaPosicion As controles.FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents lblVena As Label
    Friend WithEvents cmbVena As controles.FlatComboBox

#Region "pals"
    ''' <summary>
    ''' The order matters: idiomaForm must exist before resetForm, because the combo initializers
    ''' read their item texts through idiomaForm.getListadoDT. iniciaCapas must place the panels
    ''' before Botonera and resetForm select one of them.
    ''' </summary>
    Private Sub frmLWD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' When both flags are set, "Linear" is used. When neither is set, the empty string
            ' reaches the Case Else branch and hides the BIM button and label.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frmLWD"
            chargeTxtList()
            IModel = New clsLWD
            IModel.Idioma = _idioma
            IModelFN = New ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services.CamposFuncion
            ' The initial table uses "TECHO". Later changes to cmbTecho replace it with "TECHO" or
            ' "LIBRE".
            CuadrosNew = IModelFN.sacaCuadroFn("LWD", "TECHO")
            ' This 240 minimum holds only until spnImg's visibility changes, because siFoco then
            ' overrides it.
            spcGrande.Panel2MinSize = 240
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            Me.Navegar(rutaGaleria + "HELP\LWD.mht")
            ' Startup data is applied after the reset, so its values are not overwritten by the
            ' zeroed defaults. Delete is called right after lanzame.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            ' clsError is shown as is, while other exceptions are wrapped in the shared objError
            ' with the "LWD" context tag.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "LWD"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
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
    ''' Moves only the direct Panel children of pnl that have a Tag to (4,22). spnImg gets 729x550
    ''' and the others 729x290, so all tagged panels overlap at the same spot.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf (ctrl) Is Panel Then
                If DirectCast(ctrl, Panel).Tag <> "" Then
                    DirectCast(ctrl, Panel).Location = New Drawing.Point(4, 22)
                    If DirectCast(ctrl, Panel).Name = "spnImg" Then
                        DirectCast(ctrl, Panel).Size = New Drawing.Size(729, 550)
                    Else
                        DirectCast(ctrl, Panel).Size = New Drawing.Size(729, 290)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' When showing spnImg, the minimum is dropped to 0 before moving the splitter to 572, since
    ''' the old minimum could conflict with that distance. When hiding, the distance is set to 314
    ''' first and the minimum then fixed to the remainder, which pins the splitter. For example, a
    ''' width of 800 gives Panel2MinSize 486.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
    ''' <summary>
    ''' Shared by four controls. sender is late-bound, so Width and Height come from whichever
    ''' control is painting. The 2-pixel border is inset by 1 so it stays inside the client area.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picLWD.Paint, spnImg.Paint, picP.Paint
        Using lapiz As New Drawing.Pen(System.Drawing.Color.DarkGray, 2.0F)
            e.Graphics.DrawRectangle(lapiz, New System.Drawing.Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    ''' <summary>
    ''' Only the Enter key starts a calculation, and other keys are ignored.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
#End Region

#Region "form"
    ''' <summary>
    ''' Zeroes each input (txt*) and each result (r*) using that field's own display format, so rX
    ''' shows "0.0" through "#0.0#". The inputs are then unlocked.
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
        Catch ex As Exception
            objError.MsgAnexo = "LWD"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Each IniCmb* method builds a fixed item list and passes the value to preselect to IniCombo.
    ''' Exceptions are swallowed, so a failure leaves the combo as it was.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim ItemTipo As New List(Of cmbItems)

            ItemTipo.Add(New cmbItems("LWD", ""))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbTipo, ItemTipo, "")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbEjecucion()
        Try

            Dim ItemEje As New List(Of cmbItems)

            ItemEje.Add(New cmbItems("Q", ""))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbEjecucion, ItemEje, "Q")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbPlaca()
        Try
            Dim ItemPla As New List(Of cmbItems)

            ItemPla.Add(New cmbItems("6", ""))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbPlaca, ItemPla, "6")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbVena()
        Try
            Dim ItemVena As New List(Of cmbItems)

            ' Display texts come from the language table, while the stored values stay "R" and "D"
            ' for checkVena to test.
            ItemVena.Add(New cmbItems("R", IdiomaObj("btnRecto", idiomaForm.getListadoDT)))
            ItemVena.Add(New cmbItems("D", IdiomaObj("btnDivergente", idiomaForm.getListadoDT)))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbVena, ItemVena, "R")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbVena_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVena.SelectedValueChanged
        checkVena()
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim ItemComp As New List(Of cmbItems)

            ' The stored values are the strings "100" and "0", not numbers.
            ItemComp.Add(New cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            ItemComp.Add(New cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbCompuerta, ItemComp, "100")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbTecho()
        Try
            Dim ItemTecho As New List(Of cmbItems)

            ItemTecho.Add(New cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            ItemTecho.Add(New cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbTecho, ItemTecho, "")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbBocaPos()
        Try
            Dim ItemBoca As New List(Of cmbItems)

            ItemBoca.Add(New cmbItems("S0", ""))
            ItemBoca.Add(New cmbItems("S1", ""))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbBocaPosicion, ItemBoca, "S1")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Any value other than "SI", including no selection, loads the "LIBRE" table.
    ''' </summary>
    Private Sub cmbTecho_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTecho.SelectedValueChanged

        CuadrosNew = IModelFN.sacaCuadroFn("LWD", If(cmbTecho.SelectedValue = "SI", "TECHO", "LIBRE"))
        checkVar()

    End Sub
    ''' <summary>
    ''' Both groups are hidden first and re-shown only for "SI", so every other value leaves them
    ''' hidden. Then each field is handled the same way: a hidden field is zeroed so a stale value
    ''' cannot enter the calculation, and a visible field is passed back through txt_TextChanged.
    ''' </summary>
    Public Sub checkVar()
        Dim VarAng() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim VarLen() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        saCam(VarLen, False)
        saCam(VarAng, False)
        If cmbTecho.SelectedValue = "SI" Then
            saCam(VarLen, True)
            saCam(VarAng, True)
        End If

        If txtX.Visible = False Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, System.EventArgs.Empty)
        End If
        If Me.txtVMAX.Visible = False Then
            Me.txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(Me.txtVMAX, System.EventArgs.Empty)
        End If
        If txtATK.Visible = False Then

            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATK, System.EventArgs.Empty)
        End If
        If txtXKR.Visible = False Then

            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, System.EventArgs.Empty)
        End If
        If txtI.Visible = False Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, System.EventArgs.Empty)
        End If
        If txtTV.Visible = False Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTV, System.EventArgs.Empty)
        End If

    End Sub
    Public Sub checkPic()

        ' Both images are fetched by resource key from rm on every reset.
        picP.Image = rm.GetObject("P")
        picLWD.Image = rm.GetObject("LWD")

    End Sub
    Public Sub checkVena()

        Try
            ' Only "R" selects the "recto" image, and any other value (including none) shows
            ' "divergente". Exceptions are swallowed, so the previous image stays.
            If cmbVena.SelectedValue = "R" Then
                picHelp.Image = rm.GetObject("recto")
            Else
                picHelp.Image = rm.GetObject("divergente")
            End If

        Catch ex As Exception

        End Try

    End Sub
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")

        ' Both sides are uppercased, so the match ignores case even without Option Compare Text.
        ' "Linear" additionally hides four toolbar buttons, while "Trimble" leaves them as they
        ' are.
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                ' The label text is message "992" looked up in textosTB.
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
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' dgModels.CurrentRow.Index is a position in the grid's view, so it indexes
                    ' DefaultView rather than dtModels.Rows. This keeps the chosen row correct
                    ' after sorting or filtering. The same guard and lookup are repeated for
                    ' tsProyecto and tsFicha.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootLWD(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaLWD(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    ' Opens the store only when it already holds rows.
                    If almacenLWD.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim front As New frmDocumentos("LWD") : front.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            ' The context tag here is "DISA", unlike the "LWD" tag used on load.
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Collects only mCaja controls in pnCalculo whose names start with "txt", so the r* result
    ''' fields are excluded. The limits form is opened as a child of this form's MDI parent.
    ''' </summary>
    Public Sub showlimits()
        Dim arTxt As New List(Of mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf (ctrl) Is mCaja Then
                If ctrl.Name.StartsWith("txt") Then arTxt.Add(ctrl)
            End If
        Next
        Dim myForm As New frmLimitesNew(arTxt, "LWD", "Z")
        myForm.MdiParent = Me.ParentForm
        myForm.Show()
    End Sub
    ''' <summary>
    ''' Results and filter are cleared first, then the inputs are zeroed and the combos refilled.
    ''' Setting the combos can raise cmbVena and cmbTecho change events, so checkVena and checkVar
    ''' may run before the start panel, pictures and limits are restored.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        ' Passing two empty strings clears the filter, exactly as the tsFiltroNo button does.
        FILTRO("", "")

        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbPlaca()
        IniCmbCompuerta()
        IniCmbVena()
        IniCmbTecho()
        IniCmbBocaPos()
        Botonera.BontonClick(spnInicio.Tag)
        checkPic()
        ' Passing Nothing as the event argument refreshes from the now-empty grid.
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub
    ''' <summary>
    ''' If codeRefresh rejects the row, nothing is opened. Otherwise a new detail form is shown,
    ''' raised and focused on every call.
    ''' </summary>
    Private Sub InformaLWD(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim informa As Control = New frmFichaDifusorCompleta(l, "LWD")
            informa.Show()
            informa.BringToFront()
            informa.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

End Class
