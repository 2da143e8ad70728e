' Part of a form class that prepares and drives an input screen: it fills combo boxes with fixed
' choices, sets inputs and result labels to zero, shows or hides groups of fields and pictures by
' the option chosen in cmbAire (Z, A or anything else), and routes toolbar clicks to calculation,
' filtering, project saving and detail windows. resetForm is the full restart path, rebuilding
' every combo box before it calls limitesForm. A change in cmbAire runs checkVar and then
' checkPic, and a change in cmbNW runs limitesForm. Option Compare Text makes the string
' comparisons in this file, such as the Select Case tests on combo values, ignore letter case.
Option Compare Text

#Region "Imports"

Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.calculadoras.Combinada
Imports belvovia.controles
Imports belvovia.catalogo.Helpers

#End Region

Partial Public Class frmCOMBIDQJ

    ''' <summary>
    ''' Draws the same frame on every listed control. The rectangle is inset by 1 pixel, so on a 100
    ''' x 50 control it starts at (1,1) and is 98 x 48, which keeps the 2-pixel pen inside the
    ''' edges. sender is an Object, so Width and Height are read late-bound.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picR.Paint, spnResultado.Paint, spnImg.Paint, picIR.Paint, picI.Paint, spnInicio.Paint, picCOMBIDQJ.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(System.Drawing.Color.DarkGray, 2), New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
    End Sub

    'image

    Private Sub cmbAire_Hover(sender As Object, e As System.EventArgs) Handles cmbAire.MouseHover
        ' While the pointer rests on cmbAire, the main picture shows the "ZA" resource; MouseLeave
        ' restores it.
        picCOMBIDQJ.Image = CType(rm.GetObject("ZA"), Bitmap)
    End Sub

    ''' <summary>
    ''' Puts back the same "COMBIDQJ" image that resetForm sets.
    ''' </summary>
    Private Sub cmbAire_Leave(sender As Object, e As System.EventArgs) Handles cmbAire.MouseLeave
        picCOMBIDQJ.Image = CType(rm.GetObject("COMBIDQJ"), Bitmap)
    End Sub

    ''' <summary>
    ''' Only the Enter key starts a calculation; any other key passed here is ignored.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

#Region "Inicios"

    ''' <summary>
    ''' Sets every input box and its matching result label to zero, formatted with that field's own
    ''' pattern: "#0" gives "0", "#0.0" gives "0.0" and "#0.00" gives "0.00". rX uses "#0.0#", where
    ''' the second decimal appears only when it is not zero. Both exception kinds are reported here
    ''' and are not passed on.
    ''' </summary>
    Public Sub iniValues()
        Try
            CType(txtVzu, TextBox).Text = 0.ToString("#0")
            CType(txtVab, TextBox).Text = 0.ToString("#0")
            CType(txtLwazu, TextBox).Text = 0.ToString("#0")
            CType(txtLwaab, TextBox).Text = 0.ToString("#0")

            CType(txtAptzu, TextBox).Text = 0.ToString("#0")
            CType(txtAptab, TextBox).Text = 0.ToString("#0")
            CType(txtX, TextBox).Text = 0.ToString("#0.0")
            CType(txtVmax, TextBox).Text = 0.ToString("#0.00")

            CType(txtAtk, TextBox).Text = 0.ToString("#0.0")
            CType(txtXkr, TextBox).Text = 0.ToString("#0.0")
            CType(txtI, TextBox).Text = 0.ToString("#0.0")
            CType(txtTv, TextBox).Text = 0.ToString("#0.00")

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

            ' Runs after the values are written, so the inputs are unlocked only once they hold
            ' valid zeros.
            unlockAll(allTxt)
        Catch dt As datos.Excepcion.clsError
            msgError(dt)

        Catch ex As Exception
            objError.MsgAnexo = "COMBIDQJ"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' Offers five fixed sizes with "0" as the default. Any change to cmbNW later runs limitesForm.
    ''' </summary>
    Public Sub IniCmbSizes()

        Try
            Dim lista As New List(Of cmbItems)

            lista.Add(New cmbItems("0", ""))
            lista.Add(New cmbItems("400", ""))
            lista.Add(New cmbItems("500", ""))
            lista.Add(New cmbItems("600", ""))
            lista.Add(New cmbItems("625", ""))

            frmBaseA.IniCombo(cmbNW, lista, "0")

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    Private Sub cmbNW_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbNW.SelectedValueChanged
        limitesForm()
    End Sub

    ''' <summary>
    ''' Z and A are always offered; C is added only outside BIM mode. The default follows the same
    ''' flag, Z with BIM and C without it, so in BIM mode the Case Else branches of checkVar and
    ''' checkPic are reached only if another value is set.
    ''' </summary>
    Public Sub IniCmbAire()

        Try
            Dim lista As New List(Of cmbItems)

            lista.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            lista.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            If Not superFrm.withBIM Then lista.Add(New cmbItems("C", IdiomaObj("btnCombi", idiomaForm.getListadoDT)))

            frmBaseA.IniCombo(cmbAire, lista, If(superFrm.withBIM, "Z", "C"))

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' checkVar runs first, so the fields are reset before checkPic swaps the three pictures for
    ''' the same choice.
    ''' </summary>
    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbAire.SelectedValueChanged

        checkVar()
        checkPic()
    End Sub

    Public Sub checkVar()

        '------------docking y variables ocultas
        Dim lVzu() As String = {"lblVzu", "lblVzu_U", "txtVzu"}
        Dim lVab() As String = {"lblVab", "lblVab_U", "txtVab"}
        Dim lAptzu() As String = {"lblAptzu", "lblAptzu_U", "txtAptzu"}
        Dim lAptab() As String = {"lblAptab", "lblAptab_U", "txtAptab"}

        Dim lLwazu() As String = {"lblLwazu", "lblLwazu_U", "txtLwazu"}
        Dim lLwaab() As String = {"lblLwaab", "lblLwaab_U", "txtLwaab"}
        Dim lx() As String = {"lblX", "lblX_U", "txtX"}
        Dim lVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax"}

        Dim ltk() As String = {"lblAtK", "lblAtK_U", "txtAtK"}
        Dim lxkr() As String = {"lblXkr", "lblXkr_U", "txtXkr"}
        Dim li() As String = {"lblI", "txtI"}
        Dim ltv() As String = {"lblTv", "txtTv"}

        saCam(lVzu, 0)
        saCam(lVab, 0)
        saCam(lLwazu, 0)
        saCam(lLwaab, 0)

        saCam(lAptzu, 0)
        saCam(lAptab, 0)
        saCam(lx, 0)
        saCam(lVmax, 0)

        saCam(ltk, 0)
        saCam(lxkr, 0)
        saCam(li, 0)
        saCam(ltv, 0)
        '-----------------------------------
        Select Case CType(cmbAire, ComboBox).SelectedValue
            Case "A"
                saCam(lVab, 1)
                saCam(lAptab, 1)
                saCam(lLwaab, 1)

            Case "Z"
                saCam(lVzu, 1)
                saCam(lAptzu, 1)
                saCam(lLwazu, 1)
                ' The shared Lwa label is renamed for Z and for the default case; A leaves it as
                ' it was.
                lblLWAzu.Text = "Lwa (zu)"

                saCam(lx, 1)
                saCam(lVmax, 1)

                saCam(ltk, 1)
                saCam(lxkr, 1)
                saCam(li, 1)
                saCam(ltv, 1)

            Case Else
                saCam(lVzu, 1)
                saCam(lVab, 1)
                saCam(lAptzu, 1)
                saCam(lAptab, 1)

                saCam(lLwazu, 1)
                lblLWAzu.Text = "LwaG"

                saCam(lx, 1)
                saCam(lVmax, 1)

                saCam(ltk, 1)
                saCam(lxkr, 1)
                saCam(li, 1)
                saCam(ltv, 1)

        End Select

        ' Hidden fields go back to zero, each with the pattern used in iniValues, so a value typed
        ' under an earlier option does not stay in a field that is now hidden.
        If Not txtVzu.Visible Then
            CType(txtVzu, TextBox).Text = Format(0, "#0")
        End If
        If Not txtVab.Visible Then
            CType(txtVab, TextBox).Text = Format(0, "#0")
        End If
        If Not txtAptzu.Visible Then
            CType(txtAptzu, TextBox).Text = Format(0, "#0")
        End If
        If Not txtAptab.Visible Then
            CType(txtAptab, TextBox).Text = Format(0, "#0")
        End If

        If Not txtLwazu.Visible Then
            CType(txtLwazu, TextBox).Text = Format(0, "#0")
        End If
        If Not txtLwaab.Visible Then
            CType(txtLwaab, TextBox).Text = Format(0, "#0")
        End If
        If Not txtX.Visible Then
            CType(txtX, TextBox).Text = Format(0, "#0.0")
        End If
        If Not txtVmax.Visible Then
            CType(txtVmax, TextBox).Text = Format(0, "#0.00")
        End If

        If Not txtAtk.Visible Then
            CType(txtAtk, TextBox).Text = Format(0, "#0.0")
        End If
        If Not txtXkr.Visible Then
            CType(txtXkr, TextBox).Text = Format(0, "#0.0")
        End If
        If Not txtI.Visible Then
            CType(txtI, TextBox).Text = Format(0, "#0.0")
        End If
        If Not txtTv.Visible Then
            CType(txtTv, TextBox).Text = Format(0, "#0.00")
        End If

        ' A second pass: hidden fields are set to zero again, and visible ones go straight to
        ' txt_TextChanged with EventArgs.Empty. Because of this, a visible field is processed even
        ' when its text did not change and no TextChanged event fires.
        If Not txtVzu.Visible Then
            CType(txtVzu, TextBox).Text = Format(0, "#0")
        Else
            txt_TextChanged(txtVzu, EventArgs.Empty)
        End If
        If Not txtVab.Visible Then
            CType(txtVab, TextBox).Text = Format(0, "#0")
        Else
            txt_TextChanged(txtVab, EventArgs.Empty)
        End If
        If Not txtAptzu.Visible Then
            CType(txtAptzu, TextBox).Text = Format(0, "#0")
        Else
            txt_TextChanged(txtAptzu, EventArgs.Empty)
        End If
        If Not txtAptab.Visible Then
            CType(txtAptab, TextBox).Text = Format(0, "#0")
        Else
            txt_TextChanged(txtAptab, EventArgs.Empty)
        End If

        If Not txtLwazu.Visible Then
            CType(txtLwazu, TextBox).Text = Format(0, "#0")
        Else
            txt_TextChanged(txtLwazu, EventArgs.Empty)
        End If
        If Not txtLwaab.Visible Then
            CType(txtLwaab, TextBox).Text = Format(0, "#0")
        Else
            txt_TextChanged(txtLwaab, EventArgs.Empty)
        End If

        If Not txtX.Visible Then
            CType(txtX, TextBox).Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If
        If Not txtVmax.Visible Then
            CType(txtVmax, TextBox).Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtVmax, EventArgs.Empty)
        End If

        If Not txtAtk.Visible Then
            CType(txtAtk, TextBox).Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtAtk, EventArgs.Empty)
        End If
        If Not txtXkr.Visible Then
            CType(txtXkr, TextBox).Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXkr, EventArgs.Empty)
        End If

        If Not txtI.Visible Then
            CType(txtI, TextBox).Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If
        If Not txtTv.Visible Then
            CType(txtTv, TextBox).Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTv, EventArgs.Empty)
        End If
    End Sub
    ''' <summary>
    ''' Of the three pictures, the one that matches the option gets the plain resource key and the
    ''' other two get the key ending in "x": A gives R, IRx and Ix; Z gives I, Rx and IRx; any other
    ''' value gives IR, Ix and Rx.
    ''' </summary>
    Public Sub checkPic()

        Select Case CType(cmbAire, ComboBox).SelectedValue
            Case "A"
                picR.Image = CType(rm.GetObject("R"), Bitmap)

                picIR.Image = CType(rm.GetObject("IRx"), Bitmap)
                picI.Image = CType(rm.GetObject("Ix"), Bitmap)
            Case "Z"
                picI.Image = CType(rm.GetObject("I"), Bitmap)

                picIR.Image = CType(rm.GetObject("IRx"), Bitmap)
                picR.Image = CType(rm.GetObject("Rx"), Bitmap)
            Case Else
                picIR.Image = CType(rm.GetObject("IR"), Bitmap)

                picI.Image = CType(rm.GetObject("Ix"), Bitmap)
                picR.Image = CType(rm.GetObject("Rx"), Bitmap)
        End Select

    End Sub

    ''' <summary>
    ''' Each of the next four initializers fills one combo box with a fixed code list and selects
    ''' its first entry.
    ''' </summary>
    Public Sub IniCmbLamas()
        Try
            Dim lista As New List(Of cmbItems)

            lista.Add(New cmbItems("LS9005", ""))
            lista.Add(New cmbItems("LW9010", ""))
            lista.Add(New cmbItems("LAxxxx", ""))

            frmBaseA.IniCombo(cmbLamas, lista, "LS9005")

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    Public Sub IniCmbPlaca()
        Try
            Dim lista As New List(Of cmbItems)

            lista.Add(New cmbItems("9010", ""))
            lista.Add(New cmbItems("xxxx", ""))

            frmBaseA.IniCombo(cmbPlaca, lista, "9010")

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    Public Sub IniCmbCompuerta()
        Try
            Dim lista As New List(Of cmbItems)

            lista.Add(New cmbItems("DK0", ""))
            lista.Add(New cmbItems("DK2", ""))

            frmBaseA.IniCombo(cmbCompuerta, lista, "DK0")

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    Public Sub IniCmbJunta()
        Try
            Dim lista As New List(Of cmbItems)

            lista.Add(New cmbItems("GD0", ""))
            lista.Add(New cmbItems("GD1", ""))

            frmBaseA.IniCombo(cmbJunta, lista, "GD0")

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' Shadows hides a base member with the same name. TipoBIM is upper-cased before the tests.
    ''' "Linear" shows the BIM button and label and hides the comfort, project, store and documents
    ''' buttons. "Trimble" shows only the BIM button and label and leaves the other buttons as they
    ''' were. Any other value, including the empty default, hides the BIM button and label.
    ''' </summary>
    Public Shadows Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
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


    ''' <summary>
    ''' Dispatches on the clicked item's Name. The row-based actions need a non-empty table and a
    ''' current grid row. They read the row through DefaultView, so the grid index is taken in the
    ''' view's sorted and filtered order, not the table's. Errors are shown here, including those
    ''' that GrabarLinea rethrows.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name

                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootCOMBIDQJ(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsInfo"
                    showlimits()

                Case "tsCalculo"
                    Calcula()

                Case "tsReset"
                    resetForm()

                Case "tsFiltroSi"
                    FiltroSi()

                Case "tsFiltroNo"
                    ' Clears the filter with the same empty arguments that resetForm uses.
                    FILTRO("", "")

                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then Informa(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsAlmacen"
                    ' Opens the store window only when the stored list has at least one row.
                    If almacenCOMBI.getAlmacen.Rows.Count > 0 Then miAlmacen()

                Case "tsDocumentos"
                    Dim frmDocs As New frmDocumentos("COMBIDQJ")
                    frmDocs.Show()

                Case "tsSalir"
                    Me.Close()
            End Select
        Catch dt As datos.Excepcion.clsError
            msgError(dt)

        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

#Region "info"

    ''' <summary>
    ''' Gathers only the mCaja controls placed directly in pnCalculo whose names start with "txt";
    ''' controls inside nested containers are not included. The limits window opens as a child of
    ''' this form's MDI parent.
    ''' </summary>
    Public Sub showlimits()

        Dim controls As New List(Of mCaja)

        For Each ctrl As Control In pnCalculo.Controls

            If TypeOf ctrl Is mCaja Then
                If ctrl.Name.StartsWith("txt") Then
                    controls.Add(ctrl)
                End If
            End If
        Next

        Dim f As New frmLimitesCombi(controls, "COMBIDQJ")
        f.MdiParent = Me.ParentForm
        f.Show()
    End Sub

#End Region
    Private Sub lanzaPL(estalinea As DataRow, Optional disposicion As String = "")
    End Sub

    ''' <summary>
    ''' The order matters. The table, messages and filter are cleared, the inputs and combo boxes
    ''' are rebuilt, and limitesForm runs last so it reads the new defaults. picIR gets the same
    ''' "IR" image that checkPic uses for the default option.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()

        msjTotal.Text = ""
        msjFiltro.Text = ""

        FILTRO("", "")
        picIR.Image = CType(rm.GetObject("IR"), Bitmap)
        picCOMBIDQJ.Image = CType(rm.GetObject("COMBIDQJ"), Bitmap)

        iniValues()
        lstNW.SelectedItem = "="

        IniCmbSizes()

        IniCmbAire()

        IniCmbLamas()
        IniCmbPlaca()
        IniCmbCompuerta()
        IniCmbJunta()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

#End Region

#Region "caracteristicasGeneral"
    ''' <summary>
    ''' Opens a new detail window for the given row and brings it to the front. Errors are shown,
    ''' not rethrown.
    ''' </summary>
    Private Sub Informa(l As DataRow)
        Try
            Dim frm As New frmFichaCombiCompleta(l, "COMBIDQJ")
            frm.Show()
            frm.BringToFront()
            frm.Focus()
        Catch dt As datos.Excepcion.clsError

            msgError(dt)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "proyecto"

    ''' <summary>
    ''' Saves a selected row as a project line. When there is no valid active project, the user is
    ''' told and a project dialog opens; if no project is chosen, the method returns without saving.
    ''' Errors are not shown here but rethrown to the caller, the menu handler.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)

        Try

            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim f As Form = New controles.frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                f.ShowDialog()
                f.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Exit Sub
                End If
            End If

            ' The line must be locked before editing; if the lock fails, message 930 is shown and
            ' nothing is saved.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                ' Builds the reference as "CODIGO | SK_CODIGO", for example "A1 | B2". The
                ' description is TEXTO, a blank line, then SK_TEXTO.
                Dim referencia As String = Lin("CODIGO") & " | " & Lin("SK_CODIGO")
                Dim descripcion As String = Lin("TEXTO") & vbCrLf & vbCrLf & Lin("SK_TEXTO")

                ' The stored price is used only when editing an existing line; otherwise 0 is
                ' passed. IIf evaluates both branches, so Me.precio is converted even when the
                ' result is 0.
                Dim precio As Double = CDbl(IIf(linProyecto <> 0, CDbl(Me.precio), 0))

                Using f As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, referencia, descripcion, Observa, Unidades, precio, False, "COMBIDQJ", Lin)
                f.ShowDialog()

                If f.estado Then

                    ' When an existing line is being edited, the user is asked (message 5211);
                    ' answering Yes unlocks that line and sets linProyecto to 0, so FichaLin
                    ' receives 0 instead of the old line number.
                    If linProyecto <> 0 Then
                        Dim f1 As Form = New controles.frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
                        f1.ShowDialog()
                        If f1.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        f1.Dispose()
                    End If
                    ' The units and price text go through CDbl, so non-numeric text throws, and
                    ' the exception is wrapped and rethrown below.
                    modLineas.FichaLin(linProyecto, CInt(frmContainer.ProActID), f.txtPos1.Text, f.txtPos2.Text, f.txtArticulo.Text, f.txtDescripcion.Text, CDbl(f.txtUnidades.Text), CDbl(f.txtPrecio.Text), "COMBIDQJ", f.txtObservaciones.Text, "", varios.filaXML(Lin), "", f.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If

                End Using

                Finally
                ' Runs whether the dialog was accepted, cancelled or failed, and unlocks the value
                ' linProyecto holds at that moment.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try

            Else
                msgError(SacaError("930", superFrm.textosTB))
                Exit Sub
            End If

        Catch dt As datos.Excepcion.clsError
            Throw dt

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region

#Region "confor"
    ''' <summary>
    ''' Opens a new comfort window on every click, and errors are shown here instead of being
    ''' rethrown.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim frm As New frmComfort
            frm.Show()
            frm.Focus()
        Catch dt As datos.Excepcion.clsError

            msgError(dt)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

End Class
