' Handles the DQJ form's input choices, toolbar commands and model calculation. Changing the air,
' vane or ceiling combo decides which calculation fields and diagrams apply: cmbAire runs
' IniCmbLamasVena, controlAire, checkVar, checkPic and limitesForm, while the other two run only
' checkVar and checkPic. Toolbar clicks go through menu_ItemClicked to Calcula, GrabarLinea,
' InformaDQJ and the other actions, several of them using the grid's current row. Calcula reads
' miNW, miNwCode, _SK and _SKTexto and then clears them, and it replaces dtModels, which the other
' actions read. Option Compare Text makes every string comparison here case-insensitive, so "si"
' matches "SI".
Option Compare Text

Imports BELVOVIA.Reports
Imports System.Linq
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.Extensions

Partial Public Class frmDQJ
    Inherits controles.frmBaseA

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' IniCmbLamasVena runs before checkVar and checkPic, which both read cmbVena.
        IniCmbLamasVena(cmbAire.SelectedValue)
        ' True is passed only when the air value is "Z".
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

    Public Sub checkVar()
        ' Each array lists the controls of one quantity by name: label, unit label, text box and
        ' an r-prefixed control; the last two groups have no unit label.
        Dim lblX() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim lblY() = {"lblY", "lblY_U", "txtY", "rY"}
        Dim lblVmax() = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim lblAtK() = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim lblXkr() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim lblAth() = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim lblYh() = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim lblICampos() = {"lblI", "txtI", "rI"}
        Dim lblTv() = {"lblTv", "txtTv", "rTv"}

        saCam(lblY, False)
        saCam(lblX, False)
        saCam(lblVmax, False)
        saCam(lblAtK, False)
        saCam(lblXkr, False)
        saCam(lblAth, False)
        saCam(lblYh, False)
        saCam(lblICampos, False)
        saCam(lblTv, False)


        If cmbAire.SelectedValue = "Z" Then
            If cmbVena.SelectedValue = "V" Then
                saCam(lblAth, True)
                saCam(lblYh, True)
            ElseIf cmbVena.SelectedValue = "B" Then

                saCam(lblX, True)
                saCam(lblY, True)
                saCam(lblVmax, True)
                If cmbTecho.SelectedValue = "SI" Then
                    saCam(lblAtK, True)
                    saCam(lblXkr, True)
                End If
                saCam(lblICampos, True)
                saCam(lblTv, True)
            ElseIf cmbVena.SelectedValue = "A" Then

                saCam(lblX, True)
                saCam(lblY, True)
                saCam(lblVmax, True)
                If cmbTecho.SelectedValue = "SI" Then
                    saCam(lblAtK, True)
                    saCam(lblXkr, True)
                End If
                saCam(lblICampos, True)
                saCam(lblTv, True)
            End If
        End If

        ' A text box whose Visible reads False is reset to zero, for example "0.0", or "0.00" for
        ' Vmax and Tv, with the decimal separator taken from the current culture. A visible one is
        ' passed back through txt_TextChanged so its current text is checked again. WinForms
        ' reports Visible as False while any parent is hidden, so running this before the form is
        ' shown zeroes every box.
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
        If txtYH.Visible = False Then
            txtYH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtYH, EventArgs.Empty)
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
    ''' <summary>
    ''' Air "Z" with ceiling "SI" loads Dx, Fx and I. With air "Z" and another ceiling, vane "A" or
    ''' "B" loads Dx, F and Ix, and vane "V" loads D, Fx and Ix. Any other air value loads Dx, Fx
    ''' and Ix. Air "Z" with a vane outside A, B and V leaves all three images unchanged.
    ''' </summary>
    Public Sub checkPic()
        If cmbAire.SelectedValue = "Z" Then
            If cmbTecho.SelectedValue = "SI" Then
                picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
                picF.Image = CType(rm.GetObject("Fx"), System.Drawing.Bitmap)
                picI.Image = CType(rm.GetObject("I"), System.Drawing.Bitmap)
            Else
                If cmbVena.SelectedValue = "A" Then
                    picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
                    picF.Image = CType(rm.GetObject("F"), System.Drawing.Bitmap)
                    picI.Image = CType(rm.GetObject("Ix"), System.Drawing.Bitmap)
                ElseIf cmbVena.SelectedValue = "B" Then
                    picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
                    picF.Image = CType(rm.GetObject("F"), System.Drawing.Bitmap)
                    picI.Image = CType(rm.GetObject("Ix"), System.Drawing.Bitmap)
                ElseIf cmbVena.SelectedValue = "V" Then
                    picD.Image = CType(rm.GetObject("D"), System.Drawing.Bitmap)
                    picF.Image = CType(rm.GetObject("Fx"), System.Drawing.Bitmap)
                    picI.Image = CType(rm.GetObject("Ix"), System.Drawing.Bitmap)

                End If
            End If
        Else
            picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
            picF.Image = CType(rm.GetObject("Fx"), System.Drawing.Bitmap)
            picI.Image = CType(rm.GetObject("Ix"), System.Drawing.Bitmap)
        End If

    End Sub
    ''' <summary>
    ''' For air "Z" the label reads "Vzu" and both dependent combos are enabled; otherwise the label
    ''' reads "Vab" and both combos are disabled.
    ''' </summary>
    Public Sub controlAire(zu As Boolean)
        If zu = True Then
            lblVzu.Text = "Vzu"
        Else
            lblVzu.Text = "Vab"
        End If
        cmbVena.Enabled = zu
        cmbTecho.Enabled = zu

    End Sub

    ''' <summary>
    ''' The first case also hides the comfort, project, store and documents items. The second case
    ''' only shows tsBIM and the message label and leaves those items as they are. Any other value,
    ''' including the default empty string, hides tsBIM and the label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Dim ss As String
        ss = TipoBIM.ToUpper
        Select Case ss

            Case "LINEAR".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)

            Case "TRIMBLE".ToUpper

                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)

            Case Else

                tsBIM.Visible = False

                lblBIMPlenum.Visible = False

        End Select
    End Sub


    ''' <summary>
    ''' tsBIM, tsProyecto and tsFicha take the row from dtModels.DefaultView at the grid's current
    ''' index, so they use the view's filter and sort order, not the table's order. Errors raised in
    ''' these actions, including those GrabarLinea rethrows, are reported here; a clsError is shown
    ''' as it is, and any other exception is wrapped in objError tagged "DISA".
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' With an empty table, tsBIM does nothing instead of reading a current row.
                    If Not dtModels.Rows.Count > 0 Then Exit Select
                    'trae la variable unica de la fila.
                    shootDQJ(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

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
                    If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then InformaDQJ(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsAlmacen"
                    If almacenDQJ.getAlmacen.Rows.Count > 0 Then miAlmacen()

                Case "tsDocumentos"
                    Dim mep = New frmDocumentos("DQJ")
                    mep.Show()

                Case "tsSalir"
                    Me.Close()

            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnCalculo are collected. String.StartsWith ignores Option Compare,
    ''' so the "txt" prefix is matched case-sensitively. The limits window opens as a non-modal MDI
    ''' child of this form's parent, with "DQJ" and "Z" passed in.
    ''' </summary>
    Public Sub showlimits()
        Dim lstCajas As New List(Of controles.mCaja)
        For Each cl As Control In pnCalculo.Controls
            If TypeOf cl Is controles.mCaja AndAlso cl.Name.StartsWith("txt") Then
                lstCajas.Add(CType(cl, controles.mCaja))
            End If
        Next
        Dim frmLimites As New frmLimitesNew(lstCajas, "DQJ", "Z")
        frmLimites.MdiParent = Me.ParentForm
        frmLimites.Show()
    End Sub

    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        ' miNW is cleared here so the next Calcula call does not pass on a value from before the
        ' reset.
        miNW = Nothing
        picDQJ.Image = CType(rm.GetObject("DQJ"), System.Drawing.Bitmap)
        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbCompuerta()
        IniCmbAire()
        IniCmbTecho()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        ' limitesForm runs last, after the values, combos and grid have been reset.
        limitesForm()

    End Sub

    Private Sub InformaDQJ(l As DataRow)
        Try
            ' When codeRefresh returns False, no data sheet is opened.
            If codeRefresh(l, _nwCode) = False Then
                Exit Sub
            End If

            Dim frm As Control
            frm = New frmFichaDifusorCompleta(l, "DQJ")
            frm.Show()
            frm.BringToFront()
            frm.Focus()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a valid active project. If okProyecto rejects it, the ID is set to 0, a notice is
    ''' shown and the project dialog opens, and the method stops if no project was chosen. Errors
    ''' are rethrown, not shown, so menu_ItemClicked reports them.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim ep As New controles.frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                ep.ShowDialog()
                ep.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' codeRefresh checks the current grid row, while the line is built from Lin; the menu
            ' passes Lin from that same view row.
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If codeRefresh(l, _nwCode) = False Then
                Exit Sub
            End If


            ' Nothing is saved unless lockLinea succeeds; otherwise message 930 is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim Articulo As String = Lin("CODIGO")
                Dim Descripcion As String = Lin("TEXTO")
                ' The dialog starts with precio only when linProyecto is not 0; otherwise it
                ' starts at 0.
                Dim PrecioMod As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Dim frmCabLin As New frmProyectoLinea(Pos1, Pos2, Articulo, Descripcion, Observa, Unidades, PrecioMod, False, "DQJ", Lin)

                Try
                frmCabLin.ShowDialog()
                If frmCabLin.estado Then
                    If linProyecto <> 0 Then

                        ' When the line number is not 0, the user is asked whether to continue.
                        ' Answering Yes unlocks that line and sets linProyecto to 0 before
                        ' FichaLin is called, so FichaLin receives 0 instead of that line number.
                        Using mep As New controles.frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            mep.ShowDialog()

                            If mep.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If


                    modLineas.FichaLin(linProyecto, frmContainer.ProActID,
                frmCabLin.txtPos1.Text, frmCabLin.txtPos2.Text, frmCabLin.txtArticulo.Text,
                frmCabLin.txtDescripcion.Text, frmCabLin.txtUnidades.Text, frmCabLin.txtPrecio.Text,
                Lin("TIPO").ToString.Trim, frmCabLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmCabLin.comercialXML)
                    modLineas.setLinea(linProyecto)

                    cosas.revisaLP(Me, llamado)
                End If
                Finally
                ' Runs whether the dialog was confirmed, cancelled or failed, so the dialog is
                ' always disposed and unlockLinea is always called after a successful lock.
                frmCabLin.Dispose()
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new frmComfort window without a modal wait; any error is reported with the tag
    ''' "Configurador".
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim frmNew As New frmComfort
            frmNew.Show()
            frmNew.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            ' The form is repainted first, so the 5205 message shows while the calculation runs.
            Me.Refresh()
            fichaRevisada()
            iModel = New ZenlaTo.Difusores.clsDQJ
            iModel.Idioma = _idioma
            ' Joins type, execution and blade values with hyphens; for example, values T, E and L
            ' give "T-E-L".
            iModel.TIPO = $"{cmbTipo.SelectedValue}-{cmbEjecucion.SelectedValue}-{cmbLamasDis.SelectedValue}"
            iModel.NW = miNW
            ' miNW, miNwCode, _SK and _SKTexto are each handed over once and then cleared, so they
            ' affect only this calculation.
            miNW = 0
            iModel.NWx = 0
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.Aire = cmbAire.SelectedValue
            iModel.Lama = cmbVena.SelectedValue
            iModel.Techo = cmbTecho.SelectedValue
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text

            iModel.Atoh = txtATH.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text

            ' When miNwCode is Nothing or empty, codigoOn() provides the code.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.SK = _SK
            _SK = ""

            iModel.SKTexto = _SKTexto
            _SKTexto = ""

            iModel.misModelos()

            ' The filter is read before dtModels is replaced. rFiltro decides whether it still
            ' fits the new table; if not, the filter and its message are cleared.
            Dim strFilter As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos

            If Not rFiltro(strFilter, dtModels) Then 'Comprobamos si el filtro cumple con los parametros.
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' The count comes from DefaultView, so it reflects any filter on the view.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtModels.DefaultView.Count
            ' An empty result throws with message 5204, which the Catch below reports with the tag
            ' "DQJ". actDatos is then skipped, so the grid is not bound to the empty table.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            actDatos(dgModels, dtModels)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
