' Option Compare Text makes every string "=", "<>" and Select Case in this file case-insensitive,
' so "z" matches "Z". The form's load path builds the model, translations, panels and defaults,
' and applies any startup data last. The combos are chained: a change of cmbCaudal rebuilds
' cmbAire, cmbCaudal and cmbEjecucion together pick the picture, and a change of cmbAire switches
' which input fields are shown and recomputes limits. The toolbar handler sends its actions to the
' grid's current row, and resetForm returns everything to defaults.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles.comun

Partial Public Class frmPIL
    Inherits frmBaseA

#Region "iniciando"

    ''' <summary>
    ''' The order matters: idiomaForm is created before resetForm, because the combo fillers it
    ''' reaches read translated texts through idiomaForm.getListadoDT. A clsError is shown as it is,
    ''' and any other exception is wrapped in objError under "COMBI".
    ''' </summary>
    Private Sub frmPIL_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            ' Linear takes precedence when both flags are set, and with neither flag the empty
            ' string hides the BIM items.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            Me.Name = "frmPIL"

            chargeTxtList()

            ' The model is set up through its IDifusores interface: the language is set first,
            ' then the "PIL" tables are kept in cuadros.
            iModel = New ZenlaTo.Difusores.clsPIL()
            CType(iModel, ZenlaTo.Difusores.IDifusores).Idioma = _idioma
            cuadros = CType(iModel, ZenlaTo.Difusores.IDifusores).cuadroFn("PIL")

            ' This 240 is the baseline minimum that siFoco lowers to 0 while spnImg is visible and
            ' then restores.
            spcGrande.Panel2MinSize = 240

            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()

            Me.Tabulame(kTabControles)
            resetForm()
            ' The help path is appended directly to rutaGaleria, so rutaGaleria must end with a
            ' path separator.
            Me.Navegar(superFrm.rutaGaleria + "HELP\PIL.mht")

            ' This runs after resetForm, so the reset's defaults do not run over whatever lanzame
            ' sets from the startup data.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As System.Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            ' Both passes read the same language listing, and the title is copied from miTitulo
            ' only after they have run.
            Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = miTitulo.Text
        Catch ex As System.Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnl are visited. Panels whose Tag is Nothing or empty are skipped,
    ''' because VB compares Nothing equal to "". The rest are stacked at the same point, 550 high
    ''' for spnImg and 290 for the others.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each cont As Control In pnl.Controls
            If TypeOf cont Is Panel AndAlso CType(cont, Panel).Tag <> "" Then
                CType(cont, Panel).Location = New Point(4, 22)
                If CType(cont, Panel).Name = "spnImg" Then
                    CType(cont, Panel).Size = New Size(729, 550)
                Else
                    CType(cont, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(sender As System.Object, e As System.EventArgs) Handles spnImg.VisibleChanged
        ' When the panel is shown, the minimum is lowered to 0 before the splitter moves to 572,
        ' so the larger distance is not held back by the 240 minimum.
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The distance is set before the minimum goes back to the 240 set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub
    ''' <summary>
    ''' This one handler serves four controls and reads Width and Height late-bound from sender. The
    ''' 1-pixel inset with size minus 2 keeps the 2-pixel pen inside the bounds, so a 100x50 control
    ''' gets a 98x48 frame at (1,1).
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint, picI.Paint, picPIL.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Public Overrides Sub control_Enter(sender As Object, ByVal e As KeyEventArgs)
        ' Only Enter starts the calculation, and other keys are ignored.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
    ''' <summary>
    ''' Inputs and result labels are zeroed with their display formats, for example "#0.0#" shows 0
    ''' as "0.0". checkVar reuses the same input formats when it hides fields.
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

            ' All fields in allTxt are unlocked after zeroing, so a reset leaves no field
            ' read-only.
            unlockAll(allTxt)
        Catch ex As System.Exception
            objError.MsgAnexo = "PILx"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
#End Region

#Region "Valores Desplegables"
    Public Sub IniCmbTipo()
        Try

            Dim lista As New List(Of cmbItems)
            ' The single value "PIL" becomes the first part of the picture key built in
            ' modelo_SelectedValueChanged.
            lista.Add(New cmbItems("PIL", ""))

            IniCombo(cmbTipo, lista, "")

        Catch ex As System.Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCaudal()
        Try

            Dim lista As New List(Of cmbItems)
            ' Choosing "G" here makes IniCmbAire leave out the "A" option.
            lista.Add(New cmbItems("N", ""))
            lista.Add(New cmbItems("G", ""))

            IniCombo(cmbCaudal, lista, "")

        Catch ex As System.Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbEjecucion()
        Try

            ' Each of these six values forms the last part of the picture key, and "QV" is the
            ' default.
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("QV", ""))
            lista.Add(New cmbItems("QS", ""))
            lista.Add(New cmbItems("QK", ""))
            lista.Add(New cmbItems("RV", ""))
            lista.Add(New cmbItems("RS", ""))
            lista.Add(New cmbItems("RK", ""))

            IniCombo(cmbEjecucion, lista, "QV")

        Catch ex As System.Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' "Z" is always offered, and "A" only when caudal is not "G", compared case-insensitively.
    ''' Because "Z" is the default, switching to "G" always leaves a valid selection.
    ''' </summary>
    Public Sub IniCmbAire(ByVal caudal As String)
        Try

            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            If caudal <> "G" Then lista.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))

            IniCombo(cmbAire, lista, "Z")

        Catch ex As System.Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try

            Dim lista As New List(Of cmbItems)
            ' The values "100" and "0" carry translated labels, and "100" is the default.
            lista.Add(New cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            lista.Add(New cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))

            IniCombo(cmbCompuerta, lista, "100")

        Catch ex As System.Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

#End Region

#Region "Otras Logicas"

    Private Sub cmbCaudal_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCaudal.SelectedValueChanged
        ' IniCmbAire is only ever reached from here, so cmbAire is rebuilt each time the flow
        ' changes, including during resetForm.
        IniCmbAire(cmbCaudal.SelectedValue)
    End Sub

    ''' <summary>
    ''' This runs when the flow or the execution changes. The key joins type, flow and execution, so
    ''' "PIL-N-QV" looks up the resource "PIL_N_QV".
    ''' </summary>
    Private Sub modelo_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbEjecucion.SelectedValueChanged, cmbCaudal.SelectedValueChanged
        Try
            ' A combo with no selection leaves its part empty, so "PIL--QV" becomes the key
            ' "PIL__QV". Any exception in the lookup or cast is ignored, and the previous picture
            ' stays.
            Dim keybm As String = String.Format("{0}-{1}-{2}", cmbTipo.SelectedValue,
                                                cmbCaudal.SelectedValue,
                                                cmbEjecucion.SelectedValue)
            picPIL.Image = CType(rm.GetObject(keybm.Replace("-", "_")), Bitmap)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbAire.SelectedValueChanged
        ' "Z" gives the label Vzu and image "I", and any other value, such as "A", gives Vab and
        ' "Ix". checkVar runs before limitesForm, so limits are computed with the final field
        ' visibility.
        lblVzu.Text = If(cmbAire.SelectedValue = "Z", "Vzu", "Vab")
        picI.Image = If(cmbAire.SelectedValue = "Z", CType(rm.GetObject("I"), Bitmap), CType(rm.GetObject("Ix"), Bitmap))

        checkVar()
        limitesForm()

    End Sub
    ''' <summary>
    ''' All six field groups are hidden first and shown again only for "Z". The strings must match
    ''' control names for saCam to find them.
    ''' </summary>
    Public Sub checkVar()
        Dim camX() As String = {"lblX", "lblX_U", "txtX"}
        Dim camVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax"}
        Dim camAtK() As String = {"lblAtK", "lblAtK_U", "txtAtK"}
        Dim camXkr() As String = {"lblXkr", "lblXkr_U", "txtXkr"}
        Dim camI() As String = {"lblI", "txtI"}
        Dim camTv() As String = {"lblTv", "txtTv"}
        saCam(camX, False)
        saCam(camVmax, False)
        saCam(camAtK, False)
        saCam(camXkr, False)
        saCam(camI, False)
        saCam(camTv, False)

        If cmbAire.SelectedValue = "Z" Then

            saCam(camX, True)
            saCam(camVmax, True)
            saCam(camAtK, True)
            saCam(camXkr, True)
            saCam(camI, True)
            saCam(camTv, True)
        Else
            saCam(camX, False)
            saCam(camVmax, False)
            saCam(camAtK, False)
            saCam(camXkr, False)
            saCam(camI, False)
            saCam(camTv, False)
        End If

        ' A hidden field is zeroed so it carries no stale value into a calculation. A visible one
        ' goes back through txt_TextChanged as if its text had just changed.
        If Not txtX.Visible Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, System.EventArgs.Empty)
        End If
        If Not txtVMAX.Visible Then
            txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtVMAX, System.EventArgs.Empty)
        End If
        If Not txtATK.Visible Then
            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATK, System.EventArgs.Empty)
        End If
        If Not txtXKR.Visible Then
            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, System.EventArgs.Empty)
        End If
        If Not txtI.Visible Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, System.EventArgs.Empty)
        End If
        If Not txtTV.Visible Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTV, System.EventArgs.Empty)
        End If
    End Sub

    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        ' The value is upper-cased before matching. Only Linear hides the four menu items, and no
        ' branch here makes them visible again.
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True

                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = Me.SacaError("992", superFrm.textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = Me.SacaError("992", superFrm.textosTB)
            Case Else
                tsBIM.Visible = False

                lblBIMPlenum.Visible = False
        End Select
    End Sub

    Private Sub menu_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The row is taken through DefaultView at the grid's index, so it follows the
                    ' view's order rather than the table's. Both guards are required, because an
                    ' empty table or no current row would make the index invalid.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        shootPIL(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' This clears the filter with the same call resetForm uses.
                    FILTRO("", "")

                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        InformaPIL(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If

                Case "tsAlmacen"
                    ' The store is opened only when it already holds rows.
                    If almacenPIL.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim iDoc As New frmDocumentos("PIL")
                    iDoc.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As System.Exception
            objError.MsgAnexo = "PIL"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub '          menu 
    ''' <summary>
    ''' Every mCaja directly in pnCalculo whose name starts with "txt" is passed, hidden ones
    ''' included, together with the air type that decides which limits apply. The window opens as a
    ''' child of this form's MDI parent.
    ''' </summary>
    Public Sub showlimits()
        Dim mList As New List(Of mCaja)
        For Each cam As Control In pnCalculo.Controls
            If TypeOf cam Is mCaja AndAlso cam.Name.StartsWith("txt") Then
                mList.Add(CType(cam, mCaja))
            End If
        Next
        Dim iLimites As New frmLimitesNew(mList, "PIL", cmbAire.SelectedValue)
        iLimites.MdiParent = Me.ParentForm
        iLimites.Show()
    End Sub
    Private Sub lanzaPL(ByVal estalinea As DataRow, Optional disposicion As String = "")
    End Sub

#End Region

#Region "Calculo"
    ''' <summary>
    ''' Data, messages and filter are cleared before values are zeroed and combos refilled. cmbAire
    ''' is not filled here directly but through the cmbCaudal change, and limitesForm runs last so
    ''' it sees the restored defaults.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()

        msjTotal.Text = ""
        msjFiltro.Text = ""

        FILTRO("", "")

        iniValues()

        IniCmbTipo()
        IniCmbCaudal()
        IniCmbEjecucion()
        IniCmbCompuerta()

        Botonera.BontonClick(spnInicio.Tag)

        actDatos(dgModels, Nothing)

        limitesForm()

    End Sub
#End Region

#Region "Informes"
    Private Sub InformaPIL(ByVal l As DataRow)
        Try
            ' Nothing opens when codeRefresh returns False.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            ' The sheet is built from the grid's current row, which in menu_ItemClicked is the
            ' same row passed in as l.
            Dim iFichaPIL As New frmFichaDifusorCompleta(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, "PIL")
            With iFichaPIL
                .Show()
                .BringToFront()
                .Focus()
            End With
        Catch ex As clsError
            msgError(ex)
        Catch ex As System.Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
#End Region

End Class
