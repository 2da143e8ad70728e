Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports ZenlaTo.Difusores

''' <summary>
''' The DBB form's size lists, visible boxes and pictures, toolbar, limits window, reset,
''' calculation, data sheet, project line and BIM export, after the DQJF form. The air choice Z1 to
''' Z4 is the number of blowing sides.
''' </summary>
Partial Public Class frmDBB
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Lengths of the chosen execution; "0" means any length.
    ''' </summary>
    Public Sub IniCmbLongitudes()
        Try
            cmbL.Items.Clear()
            ' The list comes from the model for the execution now selected, so it has to be
            ' rebuilt whenever the execution changes.
            cmbL.Items.AddRange(iModel.Longitudes(cmbEjecucion.SelectedValue))
            cmbL.SelectedIndex = 0
            ' cmbL and lstL are reset together because Calcula takes the length from cmbL's text
            ' and its index (Lx) from lstL.
            lstL.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Heights of the chosen execution; "0" means any height.
    ''' </summary>
    Public Sub IniCmbAlturas()
        Try
            cmbH.Items.Clear()
            cmbH.Items.AddRange(iModel.Alturas(cmbEjecucion.SelectedValue))
            cmbH.SelectedIndex = 0
            ' Same pairing as for lengths: Calcula reads cmbH's text and lstH's index.
            lstH.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Executions B and C give separate maxima for the side and the middle jet, A a single one.
    ''' Hidden boxes are zeroed; visible ones rerun their TextChanged handler.
    ''' </summary>
    Sub checkVar()
        ' Each group holds the label, unit label, box and result control of one maximum, so saCam
        ' can switch a whole group at once.
        Dim vMax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim vMaxs() As String = {"lblVMAXs", "lblVmaxs_U", "txtVMAXs", "rVmaxs"}
        Dim vMaxm() As String = {"lblVMAXm", "lblVmaxm_U", "txtVMAXm", "rVmaxm"}

        ' Every group is first passed 0 and then only the groups of the execution are passed True,
        ' so a group left on from an earlier execution does not stay on.
        saCam(vMax, 0)
        saCam(vMaxs, 0)
        saCam(vMaxm, 0)
        If cmbEjecucion.SelectedValue = "A" Then
            saCam(vMax, True)
        Else
            saCam(vMaxs, True)
            saCam(vMaxm, True)
        End If

        For Each caja As mCaja In {txtVMAX, txtVMAXs, txtVMAXm}
            If Not caja.Visible Then
                ' A hidden maximum is set to zero so that Calcula, which reads all three boxes,
                ' sends zero for the ones the execution does not use.
                caja.Text = 0.ToString("#0.00")
            Else
                txt_TextChanged(caja, EventArgs.Empty)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The active pictures show the ceiling or free jet and the number of blowing sides.
    ''' </summary>
    Sub checkPic()
        If cmbTecho.SelectedValue = "SI" Then
            picI.Image = CType(rm.GetObject("I"), Bitmap)
            picJ.Image = CType(rm.GetObject("Jx"), Bitmap)
        Else
            picI.Image = CType(rm.GetObject("Ix"), Bitmap)
            picJ.Image = CType(rm.GetObject("J"), Bitmap)
        End If
        ' The picture is the resource named after the air value itself, e.g. "Z2"; a name with no
        ' resource gives Nothing and leaves the box empty.
        picA.Image = CType(rm.GetObject(CStr(cmbAire.SelectedValue)), Bitmap)
    End Sub

    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        ' Upper-casing both sides makes the match ignore case; the empty default falls to the last
        ' branch and hides the BIM button.
        Dim TipoBIMString As String = TipoBIM.ToUpper()

        ' Linear also hides the comfort, project, store and documents buttons; Trimble leaves them
        ' as they are.
        If TipoBIMString = "Linear".ToUpper() Then
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", controles.superFrm.textosTB)
        ElseIf TipoBIMString = "Trimble".ToUpper() Then
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", controles.superFrm.textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False
        End If
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Items are matched by their Name, so a renamed toolbar item silently stops doing
            ' anything here.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The row is taken through DefaultView at the grid's index, so with a filter
                    ' on it is the row the user sees, not the table row at that position.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootDBB(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO()
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaDBB(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    ' The store window opens only when the store holds rows.
                    If almacenDBB.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim documentos As New frmDocumentos("DBB")
                    documentos.Show()
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            ' Errors that are not clsError are wrapped with "DBB" as annex; this also catches what
            ' GrabarLinea rethrows.
            objError.MsgAnexo = "DBB"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub showlimits()
        Dim txt As New List(Of controles.mCaja)
        For Each co As Control In pnCalculo.Controls
            ' Only mCaja boxes of pnCalculo whose names start with "txt" reach the limits window.
            If TypeOf co Is controles.mCaja AndAlso co.Name.StartsWith("txt") Then txt.Add(CType(co, controles.mCaja))
        Next
        ' "Z" matches the Aire value Calcula gives the model.
        Dim limites As New frmLimitesNew(txt, "DBB", "Z")
        ' Opening it under the same MDI parent keeps the window inside the main frame.
        limites.MdiParent = ParentForm
        limites.Show()
    End Sub

    Sub resetForm()
        ' Results, counters and filter are cleared before the combos are rebuilt, and limitesForm
        ' runs last so limits apply to the fresh selections.
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO()
        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbCompuerta()
        IniCmbTecho()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    Private Sub InformaDBB(ByVal l As DataRow)
        Try
            ' codeRefresh gates the data sheet as it does the project line and the BIM export:
            ' when it returns False nothing opens.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim ficha As Control = New frmFichaDifusorCompleta(l, "DBB")
            ficha.Show()
            ficha.BringToFront()
            ficha.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A project id that no longer checks out is set to 0, so the user is asked to pick a
            ' project as if none were open.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim aviso As New frmAvisoNw(SacaError("202", controles.superFrm.textosTB))
                aviso.ShowDialog()
                aviso.Dispose()
                cosas.abreProDia(Me)
                ' If the project dialog ends with no project chosen, nothing is saved.
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' codeRefresh runs on the grid's current row, which is the row the menu passes in as
            ' Lin.
            Dim l As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' The line must be locked before it is edited; the Finally below unlocks it on every
            ' way out, and a failed lock only shows message 930.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) = True Then
                Try
                Dim codigo As String = Lin.Item("CODIGO")
                Dim Texto As String = Lin.Item("TEXTO")
                ' An existing line keeps its price; a new line starts at 0.
                Dim dblPrecio As Double = IIf(CBool(linProyecto), CDbl(precio), 0)

                Using fichaLin As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, codigo, Texto, Observa, Unidades, dblPrecio, False, "DBB", Lin)
                fichaLin.ShowDialog()

                ' estado is True only when the user accepted the line dialog.
                If fichaLin.estado Then
                    If CBool(linProyecto) Then
                        Using aviso As New frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) + "?", "", 3)
                            aviso.ShowDialog()
                            ' Answering Yes to message 5211 unlocks the old line and sets
                            ' linProyecto to 0, the same value a new line starts with, so FichaLin
                            ' writes a new line instead of overwriting it.
                            If aviso.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' Units and price are converted from the dialog's text, and the whole result
                    ' row is stored as XML through varios.filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, fichaLin.txtPos1.Text, fichaLin.txtPos2.Text, fichaLin.txtArticulo.Text, fichaLin.txtDescripcion.Text, CDbl(fichaLin.txtUnidades.Text), CDbl(fichaLin.txtPrecio.Text), "DBB", fichaLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", fichaLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            ' Errors are rethrown rather than shown here; menu_ItemClicked, the only caller shown,
            ' displays them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim conf As Control = New frmComfort
            conf.Show()
            conf.Focus()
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
            ' The old rows and the "calculating" message 5205 are painted by Refresh before the
            ' long work starts.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB)
            Refresh()
            ' The inputs are checked before the model is built, so an exception from the check
            ' reaches the catch with no model call made.
            fichaRevisada()
            ' A new model each run carries over no value from the previous calculation.
            iModel = New clsDBB
            iModel.Idioma = _idioma
            ' The type is "DBB-" and the execution, e.g. "DBB-A"; the air choice Z1..Z4 gives the
            ' number of blowing sides.
            iModel.TIPO = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue)
            iModel.Aire = "Z"
            ' The side count is the air value without its first letter: "Z3" gives 3.
            iModel.Cara = CInt(CStr(cmbAire.SelectedValue).Substring(1))
            ' miL is a one-shot override: e.g. "1200" gives L 1200 and Lx 0; when empty, cmbL's
            ' text and lstL's index are used, a missing selection (-1) becoming 0 through
            ' Math.Max.
            iModel.L = CInt(If(miL <> "", miL, cmbL.Text))
            iModel.Lx = If(miL <> "", 0, Math.Max(lstL.SelectedIndex, 0))
            ' Clearing it means the next run goes back to the combos.
            miL = ""
            iModel.B = CInt(If(miH <> "", miH, cmbH.Text))
            iModel.Bx = If(miH <> "", 0, Math.Max(lstH.SelectedIndex, 0))
            ' Heights follow the same one-shot rule with miH, B and Bx.
            miH = ""
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.Techo = cmbTecho.SelectedValue
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Vmaxs = txtVMAXs.Text
            iModel.Vmaxm = txtVMAXm.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' A pending code from miNwCode is used once, otherwise the code is built from the form
            ' by codigoOn.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            ' The accessory code and its text are handed over once and cleared, like miNwCode.
            iModel.SK = _AK
            _AK = ""
            iModel.SKTexto = _AKTexto
            _AKTexto = ""
            iModel.misModelos()
            ' The filter is read before dtModels is replaced and reapplied to the new rows.
            Dim f As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(f, dtModels) Then
                msjFiltro.Text = ""
                FILTRO()
            End If
            ' The count is taken from the view, so it shows the filtered rows, not all rows
            ' returned.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
            ' With no rows, message 5204 is raised after the count is shown, and actDatos is
            ' skipped.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DBB"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootDBB(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim myDif As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DBBDataPointDTO()
            ' Type is the row's code; L and B become L and H, CARAS gives the sides and the air
            ' throw is always "intake".
            myDif.Type = l("CODIGO")
            myDif.L = l("L")
            myDif.H = l("B")
            myDif.Sides = l("CARAS")
            myDif.AirThrow = "intake"
            myDif.OpenDamper = l("COMPUERTA")
            myDif.CeilingInfluence = l("TECHO")
            myDif.AirFlow = l("VZU")
            myDif.PressureLoss = l("APT")
            myDif.SoundLevel = l("LWA")
            myDif.Accesory = l("SK_CODIGO")
            Dim DBBService As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DBBBimService
            ' The service settings come from superFrm and are set before its checks run.
            DBBService.withBIMTrimble = superFrm.withBIMTrimble
            DBBService.idioma = superFrm.idioma
            DBBService.dPoint = myDif
            With DBBService
                ' With Or both checks are always evaluated; the export runs only when geometry
                ' lines and limits are both present.
                If Not .HasGEOLines Or Not .HasLimits() Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If
                Try
                    ' The export path goes first to saveBIMtest with rutaTemp and then to OutBIM
                    ' with the Linear setting.
                    Dim rPath As String = .CreateExport(.dPoint.Type)
                    saveBIMtest(.dPoint.Type, rPath, rutaTemp)
                    OutBIM(rPath, superFrm.withBIMLinear)
                Catch ex As Exception
                    ' Export failures are handled here and never reach the outer handlers; a
                    ' message containing "BIM" counts as a data problem, any other as a
                    ' communication problem.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If
                End Try
            End With
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
