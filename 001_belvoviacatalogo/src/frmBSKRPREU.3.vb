' Drives the selection form for one damper model family. Menu clicks dispatch to calculation,
' filtering, reset, project-line saving, datasheet, reselection and BIM export; the row actions
' work on the grid's current row and stop when codeRefresh returns False. Calcula reads the input
' boxes and combos, stores the inputs in the ult* fields, runs the calculator and binds its result
' table dtModels to the grid. lanzaInforme later reruns the calculator over all records from those
' stored fields, so it reflects the last calculation rather than later edits. clsError exceptions
' are shown or rethrown as they are, and other exceptions are wrapped in objError first.
Option Compare Text

#Region "Imports"

Imports BELVOVIA.Calculators.BraleTec.DTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas
Imports BELVOVIA.Calculators.SLDTO.Doors
Imports belvovia.datos.Excepcion
Imports belvovia.controles

#End Region

Partial Public Class frmBSKRPREU
    Inherits frmBaseA

    ''' <summary>
    ''' Each click moves the selection one item forward and wraps from the last item to the first.
    ''' With three items, index 2 goes back to 0. The limits are then recalculated for the new
    ''' choice. sender is used late-bound, so this relies on the control exposing SelectedIndex and
    ''' Items.
    ''' </summary>
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstNW.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub

    Private Sub cm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNW.SelectedIndexChanged
        ' Limits are recomputed only when both a model value and a nominal size item are selected.
        If Not IsNothing(cmbModelo.SelectedValue) And Not IsNothing(cmbNW.SelectedItem) Then
            limitesForm()
        End If
    End Sub

    ''' <summary>
    ''' True shows the BIM entry and hides the other four items. False does the reverse.
    ''' </summary>
    Sub tsMenuBIMCheck(withBIMLinear As Boolean)
        If withBIMLinear = True Then
            tsBIM.Visible = True
            tsSD.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
        Else
            tsBIM.Visible = False
            tsSD.Visible = True
            tsProyecto.Visible = True
            tsAlmacen.Visible = True
            tsDocumentos.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The value is upper-cased before matching, so "linear" and "LINEAR" behave alike. "Trimble"
    ''' shows BIM and hides SD but leaves the project, warehouse and documents items as they were.
    ''' An empty or unknown value only hides BIM. A call with no argument resolves to this overload.
    ''' </summary>
    Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsSD.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                tsSD.Visible = False
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' The row actions take the current grid row's index into dtModels.DefaultView, not into the
    ''' raw Rows collection. This keeps the index aligned with the filtered and sorted order the
    ''' grid shows. Each action is skipped when the table is empty or no row is current.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        shootBK(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsInfo"
                    lanzaInforme()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case "tsSD"
                    If dtModels.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        reLanza(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        InformaBK(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsAlmacen"
                    ' The warehouse form opens only when almacenBK already holds rows.
                    If almacenBK.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim tecDoc As New frmDocumentos("BSK-RPR-EU")
                    tecDoc.Show()
                Case "tsSalir"
                    Me.Close()
                Case Else
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Errors are rethrown instead of shown, so menu_ItemClicked displays them. The combos are
    ''' reinitialised before limitesForm runs, so the limits come from the default selections.
    ''' Passing Nothing to actDatos empties the grid after dtModels is cleared.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            IniCmbCalculo()
            tsFicha.Visible = False
            dtModels.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            InicmbModels()
            IniCmbNW()
            InicmbEjecuta()
            IniCmbActuador()
            lstNW.SelectedItem = "="
            clear_txtFiltro()
            btnASG.Checked = False
            limitesForm()
            Botonera.BontonClick(spnInicio.Tag)
            actDatos(dgSeleccion, Nothing)
            txtVzu.Focus()

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub InformaBK(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            ' The datasheet is built from the grid's current row, which is the same row the menu
            ' handler passed in as l.
            Dim mFicha As Control = New frmFichaCompuerta(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row, "BK")
            mFicha.Show()
            mFicha.BringToFront()
            mFicha.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            ' An invalid active project is reset to 0. The user is then told and offered the
            ' project dialog, and the save is abandoned if no project is active afterwards.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim aviso = SacaError("202", textosTB)
                Dim nMsg = New frmAvisoNw(aviso, "", 0, 1, Nothing)
                nMsg.ShowDialog()
                nMsg.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' Revisar si la version es la correcta
            Dim act = dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row
            If Not codeRefresh(act, _nwCode) Then Exit Sub

            ' The line edit runs only while lockLinea succeeds. The Finally block unlocks with
            ' whatever linProyecto holds at that point. A lock failure shows message 930 instead.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim codigo As String = Lin("CODIGO")
                Dim texto As String = Lin("TEXTO")
                ' The stored price is carried into the dialog only when an existing project line
                ' is being edited; otherwise it starts at 0.
                Dim precioLin As Double = IIf(linProyecto <> 0, precio, 0)
                Using mPrjLin = New frmProyectoLinea(Pos1, Pos2, codigo, texto, Observa, Unidades, precioLin, False, "BK", Lin)
                mPrjLin.ShowDialog()
                If mPrjLin.estado Then
                    If linProyecto <> 0 Then
                        Dim aviso = SacaError("5211", textosTB)
                        Dim nMsg As Form = New frmAvisoNw(aviso & "?", "", 3, 1, Nothing)
                        nMsg.ShowDialog()
                        ' On Yes, the existing line is unlocked and linProyecto becomes 0, so
                        ' FichaLin, setLinea and the final unlock receive 0 instead of the old
                        ' line id.
                        If nMsg.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        nMsg.Dispose()
                    End If

                    ' Every field comes from the dialog's text boxes, so user edits override the
                    ' row values. The selected row itself is serialised through filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, mPrjLin.txtPos1.Text, mPrjLin.txtPos2.Text, mPrjLin.txtArticulo.Text, mPrjLin.txtDescripcion.Text, mPrjLin.txtUnidades.Text, mPrjLin.txtPrecio.Text, "BK", mPrjLin.txtObservaciones.Text, "", filaXML(Lin), "", mPrjLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim codigo = l("CODIGO").ToString.Trim
            Dim Botones As String() = {SacaError("6002", textosTB), SacaError("6001", textosTB)}
            Dim nMsg = New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, Botones)
            nMsg.ShowDialog()
            ' Yes opens frmRSNM and No opens frmMWSK. Any other dialog result opens nothing. Both
            ' forms get a duplicate of the row and its trimmed code, and become MDI children of
            ' this form's parent.
            If nMsg.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim nwRS = New frmRSNM(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", codigo)
                nwRS.MdiParent = Me.ParentForm
                nwRS.Show()
                nwRS.Focus()
            ElseIf nMsg.DialogResult = Windows.Forms.DialogResult.No Then
                Dim nwWS = New frmMWSK(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", codigo)
                nwWS.MdiParent = Me.ParentForm
                nwWS.Show()
                nwWS.Focus()
            End If
            nMsg.Dispose()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub Calcula()
        Try
            Botonera.BontonClick(spnInicio.Tag)
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()
            ' The VS range uses a fixed upper bound of 10 instead of the box's maximum. The CInt
            ' and CDbl conversions throw on non-numeric text, and that error is reported through
            ' the generic Exception branch.
            Dim limVZU() As Integer = {CInt(txtVzu.Text), CInt(txtVzu.limiteMinimo), CInt(txtVzu.limiteMaximo)}
            Dim limVS() As Double = {CDbl(txtVstirn.Text), txtVstirn.limiteMinimo, 10}
            Dim limAP() As Integer = {CInt(txtApt.Text), CInt(txtApt.limiteMinimo), CInt(txtApt.limiteMaximo)}
            Dim limLWA() As Integer = {CInt(txtLwaST.Text), CInt(txtLwaST.limiteMinimo), CInt(txtLwaST.limiteMaximo)}

            ' These snapshots are what lanzaInforme reads later, so they must be set before the
            ' calculator runs.
            ultModelo = cmbModelo.SelectedValue
            ultCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            ultASG = IIf(btnASG.Checked, "SI", "")
            ultVZU = CInt(txtVzu.Text)
            ultVS = CDbl(txtVstirn.Text)
            ultAPT = CInt(txtApt.Text)
            ultLWA = CInt(txtLwaST.Text)
            ultVZUlim = limVZU
            ultVSlim = limVS
            ultAPTlim = limAP
            ultLWAlim = limLWA

            iModel = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBSKRPREU
            iModel.Idioma = idioma
            iModel.Modelo = cmbModelo.SelectedValue
            iModel.VZU = CInt(txtVzu.Text)
            iModel.VS = CDbl(txtVstirn.Text)
            iModel.AP = CDbl(txtApt.Text)
            iModel.Lwa = CDbl(txtLwaST.Text)
            iModel.ASG = IIf(btnASG.Checked, "SI", "")
            iModel.EJECUTA = cmbEjecuta.SelectedValue
            iModel.ACTUADOR = cmbActua.SelectedValue
            iModel.Longitud = cmbL.SelectedItem
            ' The upper limit is the entered value when it is positive, otherwise the box maximum.
            ' For example, VZU "500" gives {min, "500"} and "0" gives {min, max}. AP and LWA
            ' always use 0 as their lower bound.
            iModel.limitesVZU = {txtVzu.limiteMinimo, IIf(CDbl(txtVzu.Text) > 0, txtVzu.Text, txtVzu.limiteMaximo)}
            iModel.limitesVS = {txtVstirn.limiteMinimo, IIf(CDbl(txtVstirn.Text) > 0, txtVstirn.Text, txtVstirn.limiteMaximo)}
            iModel.limitesAP = {0, IIf(CDbl(txtApt.Text) > 0, txtApt.Text, txtApt.limiteMaximo)}
            iModel.limitesLWA = {0, IIf(CDbl(txtLwaST.Text) > 0, txtLwaST.Text, txtLwaST.limiteMaximo)}
            iModel.Diametro = cmbNW.SelectedItem
            ' When nothing is selected the index is -1, which is sent as 0.
            iModel.DiametroX = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            ' A pending miNwCode is used for a single calculation only, and later runs fall back
            ' to codigoOn().
            miNwCode = ""                                  ' garantizamos la limpieza del miNwCode
            ' Iniciame must run before misModelos, which fills the table that getModelos returns.
            iModel.Iniciame()
            iModel.misModelos()
            If iModel.VsOut Then msgError(SacaError("5251", textosTB))

            ' The previous row filter is captured before dtModels is replaced. rFiltro then
            ' reapplies it to the new table, and when that fails the filter and its message are
            ' cleared.
            Dim filtroAnt As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(filtroAnt, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
            ' An empty result opens the all-records report, so the user still sees the available
            ' range.
            If dtModels.Rows.Count <= 0 Then
                lanzaInforme()
            Else
                actDatos(dgSeleccion, dtModels)
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub lanzaInforme()
        Dim modeloInforme As BELVOVIA.Calculators.SoldeVo.Compuertas.IBSKRPREU = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBSKRPREU
        modeloInforme.todosReg = True
        modeloInforme.Modelo = ultModelo
        modeloInforme.NuevoCodigo = ultCodigo
        modeloInforme.ASG = ultASG
        modeloInforme.Diametro = 0
        ' Length, execution and actuator are always part of the calculator's filter.
        modeloInforme.Longitud = cmbL.SelectedItem
        modeloInforme.EJECUTA = cmbEjecuta.SelectedValue
        modeloInforme.ACTUADOR = cmbActua.SelectedValue
        modeloInforme.VZU = ultVZU
        modeloInforme.VS = ultVS
        modeloInforme.AP = ultAPT
        modeloInforme.Lwa = ultLWA
        modeloInforme.Iniciame()
        modeloInforme.misModelos()
        If modeloInforme.getModelos.Rows.Count > 0 Then
            Dim mInformme = New frmDatosBKR(modeloInforme.getModelos, ultModelo, ultVZUlim, ultVSlim, ultAPTlim, ultLWAlim)
            mInformme.Show()
        End If
    End Sub

    Private Sub shootBK(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' The DTO values come from the selected result row. A DBNull in NW, L, VZU, AP or
            ' LWAstr makes CInt throw, and the outer handler reports it.
            Dim dP = New BSKRPREUDataPointDTO()
            dP.Type = l("CODIGO")
            dP.AirThrow = "intake"
            dP.NW = CInt(l("NW"))
            dP.L = CInt(l("L"))
            dP.ASG = CStr(l("ASG"))
            dP.EJECUTA = CStr(l("EJECUTA"))
            dP.ACTUADOR = CStr(l("ACTUADOR"))
            dP.AirFlow = CInt(l("VZU"))
            dP.PressureLoss = CInt(l("AP"))
            dP.SoundLevel = CInt(l("LWAstr"))

            Dim BimS = New BSKRPREUBimService With {.withBIMTrimble = withBIMTrimble,
                    .idioma = idioma, .dPoint = dP}

            ' Export needs both geometry lines and limits, and the user is told when either one is
            ' missing.
            If Not BimS.HasGEOLines Or Not BimS.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try
                ' The export is saved to the temp folder before it is sent out. Any failure whose
                ' message contains "BIM" is reported as a data problem, and every other failure as
                ' a communication problem.
                Dim ExportedData = BimS.CreateExport(BimS.dPoint.Type)
                ServicioGlobal.saveBIMtest(BimS.dPoint.Type, ExportedData, rutaTemp)
                ServicioGlobal.OutBIM(ExportedData, withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
