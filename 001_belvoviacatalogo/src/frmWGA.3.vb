' Fills the form's selection combos with fixed code lists and reacts to their changes by
' rebuilding dependent lists, showing or hiding input groups and panels, swapping diagrams and
' rerunning limitesForm. The type, execution and nozzle values are joined into a hyphenated key
' that iModel turns into the length and height lists. Toolbar clicks are routed by item name to
' calculation, reset, filtering, data sheet, store, documents and project saving. Project saving
' locks the project line, edits it in a dialog, writes it and unlocks it in a Finally block.
' Option Compare Text makes the VB = comparisons here case-insensitive, but not the .Equals and
' StartsWith calls.
Option Compare Text

Imports System.Drawing.Printing
Imports BELVOVIA.Calculators.BaseKinetik
Imports BELVOVIA.Calculators.BaseKinetikL

Partial Public Class frmWGA

    Inherits controles.frmBaseA


    ''' <summary>
    ''' Offers the single code "WGA"; like most Ini routines here, any exception is swallowed and
    ''' the combo keeps its previous items.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim itemSource As New List(Of controles.comun.cmbItems)
            itemSource.Add(New controles.comun.cmbItems("WGA", ""))

            controles.frmBaseA.IniCombo(cmbTipo, itemSource, "")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbEjecucion()
        Try
            Dim itemSource As New List(Of controles.comun.cmbItems)
            itemSource.Add(New controles.comun.cmbItems("Q", ""))
            itemSource.Add(New controles.comun.cmbItems("R", ""))

            ' Defaults the execution to "Q".
            controles.frmBaseA.IniCombo(cmbEjecucion, itemSource, "Q")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbTobera()
        Try
            Dim itemSource As New List(Of controles.comun.cmbItems)
            itemSource.Add(New controles.comun.cmbItems("F0", ""))
            itemSource.Add(New controles.comun.cmbItems("V0", ""))
            itemSource.Add(New controles.comun.cmbItems("VG", ""))
            itemSource.Add(New controles.comun.cmbItems("VE", ""))
            itemSource.Add(New controles.comun.cmbItems("VT", ""))

            ' Defaults the nozzle to "F0", so a fresh form builds the model key "WGA-Q-F0".
            controles.frmBaseA.IniCombo(cmbToberas, itemSource, "F0")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Any change to type, execution or nozzle changes the model key, so both the length and the
    ''' height lists are rebuilt from it.
    ''' </summary>
    Private Sub modeloejecuciontobera_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTipo.SelectedValueChanged, cmbEjecucion.SelectedValueChanged, cmbToberas.SelectedValueChanged
        IniCmbLs()
        IniCmbHs()
    End Sub

    Public Sub IniCmbLs()
        Try
            ' With type WGA, execution R and nozzle VG the key is "WGA-R-VG"; if the lookup or
            ' IniCombo throws, cmbL keeps its old list.
            Dim Lista = iModel.Largos(cmbTipo.SelectedValue & "-" & cmbEjecucion.SelectedValue & "-" & cmbToberas.SelectedValue)
            controles.frmBaseA.IniCombo(cmbL, Lista)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbHs()
        Try
            Dim Lista = iModel.Altos(cmbTipo.SelectedValue & "-" & cmbEjecucion.SelectedValue & "-" & cmbToberas.SelectedValue)
            controles.frmBaseA.IniCombo(cmbH, Lista)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a list box advances its selection and wraps around: with 3 items and index 2, 2+1
    ''' equals the count, so the index goes back to 0. sender is late-bound, so any control with
    ''' SelectedIndex and Items works here.
    ''' </summary>
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstL.Click, lstH.Click

        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If

        ' Changing SelectedIndex also raises SelectedIndexChanged, whose handler below calls
        ' limitesForm as well.
        limitesForm()
    End Sub

    Private Sub lst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbL.SelectedIndexChanged, cmbH.SelectedIndexChanged, lstL.SelectedIndexChanged, lstH.SelectedIndexChanged
        limitesForm()
    End Sub

    Public Sub InicmbVena()
        Try
            Dim itemSource As New List(Of controles.comun.cmbItems)
            ' Vein codes C and R get localized captions; R is the default.
            itemSource.Add(New controles.comun.cmbItems("C", IdiomaObj("btnVenaC", idiomaForm.getListadoDT)))
            itemSource.Add(New controles.comun.cmbItems("R", IdiomaObj("btnVenaR", idiomaForm.getListadoDT)))

            controles.frmBaseA.IniCombo(cmbVena, itemSource, "R")

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The SSK list is rebuilt first so its options match the new vein; pnVK shows only for vein C.
    ''' cmbVarPic_SelectedValueChanged handles this same event.
    ''' </summary>
    Private Sub cmbVena_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVena.SelectedValueChanged
        Try
            IniCmbSSK()
            If cmbVena.SelectedValue.Equals("C") Then
                pnVK.Visible = True
            Else
                pnVK.Visible = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbSSK()
        Try
            Dim itemSource As New List(Of controles.comun.cmbItems)
            itemSource.Add(New controles.comun.cmbItems("SN", ""))
            ' "SS" is offered only for vein C, so with vein R the list holds just "SN"; each
            ' rebuild resets the selection to "SN".
            If cmbVena.SelectedValue.Equals("C") Then itemSource.Add(New controles.comun.cmbItems("SS", ""))

            controles.frmBaseA.IniCombo(cmbSSK, itemSource, "SN")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Applies the SSK choice to the SSK panel and the gate value.
    ''' </summary>
    Private Sub cmbSSK_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbSSK.SelectedValueChanged
        controlSSK()
    End Sub

    Public Sub IniCmbCompuerta()
        Try
            Dim itemSource As New List(Of controles.comun.cmbItems)
            itemSource.Add(New controles.comun.cmbItems("50", ""))
            itemSource.Add(New controles.comun.cmbItems("100", ""))

            ' Defaults the gate to "100", the same value controlSSK forces when SS is selected.
            controles.frmBaseA.IniCombo(cmbCompuerta, itemSource, "100")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbTecho()
        Try
            Dim itemSource As New List(Of controles.comun.cmbItems)
            ' Roof code SI is captioned with the btnTecho text and NO with the btnVena text.
            itemSource.Add(New controles.comun.cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            itemSource.Add(New controles.comun.cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))

            controles.frmBaseA.IniCombo(cmbTecho, itemSource, "")
        Catch ex As Exception
            ' Unlike most Ini routines in this file, a failure here is reported through msgError
            ' with annex "LK".
            objError.MsgAnexo = "LK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Temperature can be chosen only when roof is NO. The list is rebuilt on every roof change, so
    ''' it returns to "F"; with roof SI it stays fixed at F.
    ''' </summary>
    Private Sub cmbTecho_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTecho.SelectedValueChanged
        Try
            If cmbTecho.SelectedValue.Equals("NO") Then
                cmbTemperatura.Enabled = True
            Else
                cmbTemperatura.Enabled = False
            End If
            IniCmbTemperatura()
        Catch ex As Exception
        End Try

    End Sub

    Public Sub IniCmbTemperatura()
        Try
            Dim itemSource As New List(Of controles.comun.cmbItems)
            itemSource.Add(New controles.comun.cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            itemSource.Add(New controles.comun.cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            controles.frmBaseA.IniCombo(cmbTemperatura, itemSource, "F")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Also fires on vein, roof and temperature changes. checkVar ends by calling checkPic itself,
    ''' so checkPic runs twice per change.
    ''' </summary>
    Private Sub cmbVarPic_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVena.SelectedValueChanged, cmbTecho.SelectedValueChanged, cmbTemperatura.SelectedValueChanged

        Try
            checkVar()
            checkPic()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each array groups four control names that saCam receives. All five groups are first switched
    ''' off, then switched back on according to roof and temperature.
    ''' </summary>
    Public Sub checkVar()
        Dim lblY As String() = {"lblY", "lblY_U", "txtY", "rY"}
        Dim lblAtK As String() = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim lblXkr As String() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim lblAth As String() = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim lblYh As String() = {"lblYh", "lblYh_U", "txtYh", "rYh"}

        saCam(lblY, False)
        saCam(lblAtK, False)
        saCam(lblXkr, False)
        saCam(lblAth, False)
        saCam(lblYh, False)

        'T no, impulsion vertical
        If cmbTecho.SelectedValue.Equals("NO") Then
            ' Roof NO with cold (F) shows the Y group and labels X as "x"; roof NO with heat and
            ' every roof SI case label it "x(x+y)".
            If cmbTemperatura.SelectedValue.Equals("F") Then
                saCam(lblY, True)
                lblX.Text = "x"
            Else
                lblX.Text = "x(x+y)"
            End If
        Else 'C no, impulsion Horizontal
            lblX.Text = "x(x+y)"
        End If

        ' Example traces: SI+F shows Xkr and AtK; NO+F shows Y and AtK; NO+C shows Ath and Yh.
        ' Because roof SI forces temperature F, the Xkr group appears only with roof SI.
        If cmbTemperatura.SelectedValue.Equals("F") Then
            'S impulsion horizontal
            If cmbTecho.SelectedValue.Equals("SI") Then
                saCam(lblXkr, True)
            End If
            saCam(lblAtK, True)
        Else 'S impulsion Mixta
            saCam(lblAth, True)
            saCam(lblYh, True)
        End If

        ' ocultar textos, creo que en checkCaja se pierde el orden de llamado
        If Not txtY.Visible Then txtY.Text = 0.ToString("#0.0") Else txt_TextChanged(txtY, EventArgs.Empty)
        ' Hidden fields are zeroed so stale values do not reach the calculation, while visible
        ' fields are revalidated through txt_TextChanged. VMAX and TV use two decimals and the
        ' rest one; ToString uses the current culture's decimal separator.
        If Not txtVMAX.Visible Then txtVMAX.Text = 0.ToString("#0.00") Else txt_TextChanged(txtVMAX, EventArgs.Empty)
        If Not txtATK.Visible Then txtATK.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATK, EventArgs.Empty)
        If Not txtXKR.Visible Then txtXKR.Text = 0.ToString("#0.0") Else txt_TextChanged(txtXKR, EventArgs.Empty)
        If Not txtATH.Visible Then txtATH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATH, EventArgs.Empty)
        If Not txtYH.Visible Then txtYH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtYH, EventArgs.Empty)
        If Not txtI.Visible Then txtI.Text = 0.ToString("#0.0") Else txt_TextChanged(txtI, EventArgs.Empty)
        If Not txtTV.Visible Then txtTV.Text = 0.ToString("#0.00") Else txt_TextChanged(txtTV, EventArgs.Empty)

        ' Redraws the diagrams for the new roof and temperature state.
        checkPic()
    End Sub

    ''' <summary>
    ''' Both pictures are cleared first, so picImg2 stays empty except in the roof NO, heat case,
    ''' where it shows "J" beside "D".
    ''' </summary>
    Public Sub checkPic()
        picImg1.Image = Nothing
        picImg2.Image = Nothing

        If cmbTecho.SelectedValue.Equals("SI") Then
            picImg1.Image = CType(rm.GetObject("A"), System.Drawing.Bitmap)
        Else
            If cmbTemperatura.SelectedValue.Equals("F") Then
                picImg1.Image = CType(rm.GetObject("J"), System.Drawing.Bitmap)
            Else
                picImg1.Image = CType(rm.GetObject("D"), System.Drawing.Bitmap)
                picImg2.Image = CType(rm.GetObject("J"), System.Drawing.Bitmap)
            End If
        End If

        ' The help picture follows the vein: "cVena" for C and "rVena" otherwise.
        If cmbVena.SelectedValue.Equals("C") Then
            picHelp.Image = CType(rm.GetObject("cVena"), System.Drawing.Bitmap)
        Else
            picHelp.Image = CType(rm.GetObject("rVena"), System.Drawing.Bitmap)
        End If
    End Sub

    Public Sub controlSSK()
        ' Selecting SS shows pnSSK and forces the gate to "100". Any other value only hides the
        ' panel and leaves the gate as it is.
        If cmbSSK.SelectedValue = "SS" Then
            pnSSK.Visible = True
            cmbCompuerta.SelectedValue = "100"
        Else
            pnSSK.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The BIM type is compared in upper case. "Linear" shows the BIM button and label and hides
    ''' the comfort, project, store and documents buttons. "Trimble" shows the BIM button and label
    ''' without touching the others. Any other value, including the empty default, hides both.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Dim tbim As String = TipoBIM.ToUpper
        If tbim = "Linear".ToUpper Then
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", textosTB)
        ElseIf tbim = "Trimble".ToUpper Then
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False
        End If
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Dispatches on the clicked item's Name. A clsError raised by a handler, such as
            ' GrabarLinea, is shown through msgError; any other exception is discarded.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then
                        ' The row is taken from DefaultView at the grid's current row index, so
                        ' the DataRow matches the sorted or filtered order the grid shows.
                        shootWGA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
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
                    FILTRO("", "")

                Case "tsConfor"
                    reLanza()

                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then InformaWGA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsAlmacen"
                    ' The store window opens only when the store table already holds rows.
                    If almacenWGA.getAlmacen.Rows.Count > 0 Then miAlmacen()

                Case "tsDocumentos"
                    Dim frmD As New frmDocumentos("WGA")
                    frmD.Show()

                Case "tsSalir"
                    Me.Close()

                Case Else
                    ' no hay más
            End Select
        Catch errorHandled As belvovia.datos.Excepcion.clsError
            msgError(errorHandled)
        Catch ex As Exception
        End Try

    End Sub


    '-------------------------------CONTAINER BOTON INFO---------------------------------


    Public Sub showlimits()
        Dim lTexts As New List(Of controles.mCaja)
        ' Gathers every mCaja control in pnCalculo whose name starts with "txt" to pass to the
        ' limits window.
        For Each ct As Control In pnCalculo.Controls()
            If TypeOf ct Is controles.mCaja AndAlso ct.Name.StartsWith("txt") Then
                lTexts.Add(ct)
            End If
        Next

        'si esta vatk
        If txtVk.Visible Then lTexts.Add(txtVk)

        ' The limits window becomes an MDI child of this form's parent.
        Dim frmL = New frmLimitesRejilla(lTexts, "WGA", "Z")
        frmL.MdiParent = Me.ParentForm
        frmL.Show()

    End Sub

    ''' <summary>
    ''' Clears the results and filter and reloads initial values. The combos are then refilled in
    ''' order: type, execution and nozzle first, because their changes rebuild the L and H lists,
    ''' and roof last, because its change handler rebuilds the temperature list.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""

        FILTRO("", "")
        iniValues()

        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbTobera()
        InicmbVena()
        IniCmbCompuerta()
        IniCmbTecho()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()

    End Sub

    Private Sub InformaWGA(l As DataRow)
        Try
            'si no se puede refrescar
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' Reached only when codeRefresh succeeds for the row.
            Dim FichaLin = New frmFichaRejillaOctAK(l, "WGA")
            FichaLin.Show()
            FichaLin.BringToFront()
            FichaLin.Focus()
        Catch ex As Exception
        End Try


    End Sub


#Region "PROCESOS PROYECTO"

    ''' <summary>
    ''' Saving needs an active project. The row must pass codeRefresh, and the project line must be
    ''' locked before the line dialog opens.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)

        Try
            ' CHEQUEO PROYECTO ACTIVO O COJO EL ULTIMO --------------------------
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                ' An active project ID that okProyecto rejects is treated as no project.
                frmContainer.ProActID = 0
            End If

            If frmContainer.ProActID = 0 Then

                ' Without a project, message 202 is shown and the project dialog opens; if it
                ' still leaves the ID at 0, saving stops.
                Dim msj = SacaError("202", textosTB)

                Dim frmM = New controles.frmAvisoNw(msj, "", 0, 1, Nothing)
                frmM.ShowDialog()
                frmM.Dispose()

                cosas.abreProDia(Me)

                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' -------------------------------------------------------------------
            'si no se puede refrescar
            Dim l = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            ' The refresh check uses the grid's current row, not the Lin argument.
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' If the lock cannot be taken, message 930 is shown and nothing is written.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try

                Dim modelo As String = Lin.Item("CODIGO")
                Dim descrip As String = Lin.Item("TEXTO")
                ' The stored price is passed only when an existing line is being edited
                ' (linProyecto nonzero); otherwise 0.
                Dim preciolin As Double = IIf(linProyecto <> 0, CDbl(precio), 0)

                Using frmML As New frmProyectoLinea(Pos1, Pos2, modelo, descrip, Observa, Unidades, preciolin, False, "WGA", Lin)
                frmML.ShowDialog()

                If frmML.estado Then

                    ' For an existing line, answering Yes to message 5211 unlocks it and sets
                    ' linProyecto to 0 before FichaLin is called.
                    If linProyecto <> 0 Then
                        Using frmA = New controles.frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            frmA.ShowDialog()
                            If frmA.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If


                    'texto SRC, idioma, precio con decimales, precio sin decimales.
                    ' generados y multiidioma
                    modLineas.FichaLin(linProyecto,
                                       frmContainer.ProActID,
                                       frmML.txtPos1.Text,
                                       frmML.txtPos2.Text,
                                       frmML.txtArticulo.Text,
                                       frmML.txtDescripcion.Text,
                                       CDbl(frmML.txtUnidades.Text),
                                       CDbl(frmML.txtPrecio.Text),
                                       "WGA",
                                       frmML.txtObservaciones.Text,
                                       "", varios.filaXML(Lin), "",
                                        frmML.comercialXML)
                    ' modelo, texto, Pac, tpoAire, tpAcust
                    modLineas.setLinea(linProyecto)
                    ' Runs only after the dialog was confirmed and the line was written.
                    cosas.revisaLP(Me, llamado)

                End If
                End Using
                Finally
                ' Runs on every exit from the lock block, including a cancelled dialog or an
                ' exception. It unlocks whatever linProyecto holds at that moment, which is 0
                ' after a Yes answer.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch errorHandled As belvovia.datos.Excepcion.clsError
            ' Both catch paths rethrow a clsError, so menu_ItemClicked reports it through
            ' msgError.
            Throw errorHandled

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try

    End Sub

#End Region

    Private Sub reLanza()
        Try
            ' Opens a new comfort form, held through a Control-typed variable.
            Dim frmA As Control = New frmComfort
            frmA.Show()
            frmA.Focus()
        Catch ex As Exception
        End Try
    End Sub

End Class
