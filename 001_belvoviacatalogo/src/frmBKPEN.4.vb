' Handles the toolbar of a gate-selection form, where each menu item runs one action: calculate,
' reset, filter, report, BIM export, save a project line, show a data sheet or relaunch. Most
' actions work on the grid row the user has selected. Calcula reads the text boxes and combos,
' runs a clsBKPEN calculator, keeps its inputs in the ult* fields and replaces dtModels with the
' result, which actDatos binds to dgSeleccion. lanzaInforme reruns the calculator from those saved
' ult* values, so the report follows the last calculation and not the current input. Row actions
' first call codeRefresh and stop when it returns False.
Option Compare Text
Imports BELVOVIA.Calculators.BraleTec.DTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmBKPEN : Inherits frmBaseA

    Private Sub menu_ItemClicked(sender As Object,
                                 e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Dim Opcion As String = e.ClickedItem.Name
            ' Option Compare Text makes these item-name comparisons case-insensitive.
            Select Case Opcion
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then
                        ' The grid index is read through DefaultView, so it points into the sorted
                        ' and filtered view rather than the table's own row order; the Rows.Count
                        ' check skips the action when there are no results.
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
                    If dtModels.Rows.Count > 0 Then
                        reLanza(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If

                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 Then
                        GrabarLinea(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then
                        InformaBK(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If

                Case "tsAlmacen"
                    If almacenBK.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If

                Case "tsDocumentos"
                    Dim f As Control = New frmDocumentos("BKP-EN")
                    f.Show()

                Case "tsSalir"
                    Me.Close()
            End Select
        Catch clsErr As clsError
            msgError(clsErr)
            Exit Sub
        Catch ex As Exception
            ' Unexpected exceptions go into the shared objError with a context tag before being
            ' shown, while clsError instances are shown as they are.
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
    Private Sub ReseteaCh()
        Try
            IniCmbCalculo()
            Me.tsFicha.Visible = False
            dtModels.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            InicmbModels()
            IniCmbAlturas()
            IniCmbBases()
            lstB.SelectedItem = "="
            lstH.SelectedItem = "="
            clear_txtFiltro()
            btnASG.Checked = False
            ' limitesForm reads cmbModelo.SelectedValue, so it has to run after InicmbModels has
            ' filled the model combo again.
            limitesForm(cmbModelo.SelectedValue)
            Botonera.BontonClick(spnInicio.Tag)
            ' Called without a table, so actDatos hides tsFicha and unbinds the grid.
            actDatos(dgSeleccion)
            txtVzu.Focus()
        Catch clsErr As clsError
            Throw clsErr
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub InformaBK(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            ' The data sheet gets the current grid row, looked up again; the l parameter is used
            ' only for the codeRefresh check.
            Dim f As Control = New frmFichaCompuerta(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row, "BK")
            f.Show()
            f.BringToFront()
            f.Focus()
        Catch clsErr As clsError
            Me.msgError(clsErr)
            Exit Try
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
            Exit Try
        End Try
    End Sub
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            ' An active project ID that no longer passes okProyecto is reset to 0, so the user is
            ' asked to pick a project.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim msg1 As Form = New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                msg1.ShowDialog()
                msg1.Dispose()
                cosas.abreProDia(Me)
                ' The project dialog may be cancelled; if there is still no active project,
                ' nothing is saved.
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            Dim l As DataRow = dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            ' The line is locked for the whole edit; the Finally below releases it even if the
            ' dialog or the save throws.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Art As String = Lin("CODIGO")
                Dim Descrip As String = Lin("TEXTO")
                ' A price is passed only when an existing line is being edited (linProyecto
                ' nonzero); a new line starts with price 0.
                Dim miPrecio As Double = IIf(linProyecto, precio, 0)
                Using frmLinea = New frmProyectoLinea(Pos1, Pos2, Art, Descrip, Observa, Unidades, miPrecio, False, "BK", Lin)
                frmLinea.ShowDialog() 'MODAL
                If frmLinea.estado Then
                    If linProyecto Then
                        Dim msg1 As Form
                        msg1 = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        msg1.ShowDialog()
                        If msg1.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        msg1.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID,
                                       frmLinea.txtPos1.Text, frmLinea.txtPos2.Text, frmLinea.txtArticulo.Text,
                                       frmLinea.txtDescripcion.Text, frmLinea.txtUnidades.Text, frmLinea.txtPrecio.Text,
                                       "BK", frmLinea.txtObservaciones.Text, "", filaXML(Lin), "", frmLinea.comercialXML)
                    ' The saved line becomes the current one before the project list is refreshed
                    ' through revisaLP.
                    modLineas.setLinea(linProyecto)
                    Me.cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' Unlocks whatever linProyecto holds at this point, which is 0 after the Yes
                ' branch above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' lockLinea returned False, so the line is not edited and message 930 is shown.
                msgError(SacaError("930", textosTB))
                Exit Sub
            End If
        Catch clsErr As clsError
            Throw clsErr
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim Codigo As String = l("CODIGO").ToString.Trim
            Dim msgSN(1) As String
            msgSN(0) = SacaError("6002", textosTB)
            msgSN(1) = SacaError("6001", textosTB)
            ' The notice gets two custom button texts; Yes opens frmRSNM and No opens frmMWSK, and
            ' any other result opens nothing.
            Dim msg1 As Form = New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, msgSN)
            msg1.ShowDialog()
            If msg1.DialogResult = DialogResult.Yes Then
                ' Both targets receive a copy from filaDupli and the trimmed code, and open as MDI
                ' children of this form's parent.
                Dim iFrm As Form = New frmRSNM(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Codigo)
                iFrm.MdiParent = Me.ParentForm
                iFrm.Show()
                iFrm.Focus()

            ElseIf msg1.DialogResult = Windows.Forms.DialogResult.No Then
                Dim iFrm As Form = New frmMWSK(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Codigo)
                iFrm.MdiParent = Me.ParentForm
                iFrm.Show()
                iFrm.Focus()
            End If
            msg1.Dispose()
        Catch clsErr As clsError
            Me.msgError(clsErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub Calcula()
        Try
            Botonera.BontonClick(Me.spnInicio.Tag)
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()
            ' Each array holds {typed value, minimum, maximum}, and the text is converted
            ' implicitly. The airflow-speed array uses a fixed upper bound of 10 instead of the
            ' field maximum.
            Dim VZU() As Integer = {txtVzu.Text, txtVzu.limiteMinimo, txtVzu.limiteMaximo}
            Dim VS() As Double = {txtVstirn.Text, txtVstirn.limiteMinimo, 10}
            Dim APT() As Integer = {txtApt.Text, txtApt.limiteMinimo, txtApt.limiteMaximo}
            Dim LWA() As Integer = {txtLwaST.Text, txtLwaST.limiteMinimo, txtLwaST.limiteMaximo}
            ' These ult* values are what lanzaInforme uses later, so the report stays tied to this
            ' calculation.
            ultModelo = cmbModelo.SelectedValue
            ultCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            ultASG = IIf(btnASG.Checked, "SI", "")
            ultVZU = txtVzu.Text
            ultVS = txtVstirn.Text
            ultAPT = txtApt.Text
            ultLWA = txtLwaST.Text
            ultVZUlim = VZU
            ultVSlim = VS
            ultAPTlim = APT
            ultLWAlim = LWA
            iModel = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBKPEN
            iModel.Idioma = Me.idioma
            iModel.Modelo = cmbModelo.SelectedValue
            iModel.VZU = txtVzu.Text
            iModel.VS = txtVstirn.Text
            iModel.AP = txtApt.Text
            iModel.Lwa = txtLwaST.Text
            iModel.ASG = IIf(btnASG.Checked, "SI", "")
            ' The typed value is used as the upper limit when it is positive, otherwise the field
            ' maximum; e.g. VZU "500" gives {min, 500} and "0" gives {min, limiteMaximo}.
            iModel.limitesVZU = {txtVzu.limiteMinimo, IIf(txtVzu.Text > 0, txtVzu.Text, txtVzu.limiteMaximo)}
            iModel.limitesVS = {txtVstirn.limiteMinimo, IIf(txtVstirn.Text > 0, txtVstirn.Text, txtVstirn.limiteMaximo)}
            ' Pressure loss and sound level always use 0 as their lower limit.
            iModel.limitesAP = {0, IIf(txtApt.Text > 0, txtApt.Text, txtApt.limiteMaximo)}
            iModel.limitesLWA = {0, IIf(txtLwaST.Text > 0, txtLwaST.Text, txtLwaST.limiteMaximo)}
            iModel.Base = cmbB.SelectedItem
            ' No selection (index -1) is sent as 0.
            iModel.BaseX = IIf(lstB.SelectedIndex < 0, 0, lstB.SelectedIndex)
            iModel.Altura = cmbH.SelectedItem
            iModel.AlturaX = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)
            ' miNwCode is used for one calculation only and is then cleared, so the next one falls
            ' back to codigoOn().
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.Iniciame()
            iModel.misModelos()
            If iModel.VsOut Then
                msgError(SacaError("5251", textosTB))
            End If
            ' The old row filter is read before dtModels is replaced, then applied again to the
            ' new table; if that fails, filtering is cleared.
            Dim rFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not Me.rFiltro(rFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
            ' With no matching models, the full report is opened instead of binding an empty grid.
            If dtModels.Rows.Count <= 0 Then
                lanzaInforme()
            Else
                actDatos(dgSeleccion, dtModels)
            End If
        Catch clsErr As clsError
            msgError(clsErr)
            Exit Sub
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
    Private Sub lanzaInforme()
        Dim model As IBKPEN = New clsBKPEN
        model.todosReg = True
        model.Modelo = ultModelo
        model.NuevoCodigo = ultCodigo
        model.ASG = ultASG
        model.Base = 0
        model.Altura = 0
        model.VZU = ultVZU
        model.VS = ultVS
        model.AP = ultAPT
        model.Lwa = ultLWA
        model.Iniciame()
        model.misModelos()
        ' The report form opens only when the calculator returned at least one row; otherwise
        ' nothing is shown.
        If model.getModelos.Rows.Count > 0 Then
            Dim frmDatos As Control = New frmDatosBKQ(model.getModelos, ultModelo, ultVZUlim, ultVSlim, ultAPTlim, ultLWAlim)
            frmDatos.Show()
        End If
    End Sub
    Private Sub shootBK(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim oDTO As New BKPENDataPointDTO
            oDTO.Type = l("CODIGO")
            ' The air direction is always sent as "intake"; all other data points come from the
            ' selected row's columns.
            oDTO.AirThrow = "intake"
            oDTO.B = l("B")
            oDTO.H = l("H")
            oDTO.ASG = l("ASG")
            oDTO.AirFlow = l("VZU")
            oDTO.PressureLoss = l("AP")
            oDTO.SoundLevel = l("LWAstr")
            Dim oService As New BKPENBimService With {.withBIMTrimble = withBIMTrimble, .idioma = Me.idioma, .dPoint = oDTO}
            ' Or does not short-circuit, so both properties are read; the export goes on only when
            ' GEO lines and limits both exist.
            If Not oService.HasGEOLines _
                Or Not oService.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            Try
                Dim bimData As String = oService.CreateExport(oService.dPoint.Type)
                ' The export string is saved to the temp folder before it is sent on through
                ' OutBIM.
                saveBIMtest(oService.dPoint.Type, bimData, rutaTemp)
                OutBIM(bimData, Me.withBIMLinear)
            Catch ex As Exception
                ' Export errors are sorted by whether their message mentions "BIM"; all others are
                ' shown as a communication problem and do not reach the outer handlers.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch clsErr As clsError
            msgError(clsErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Protected Sub actDatos(dgw As controles.miDGW, Optional tabla As DataTable = Nothing)
        Try
            ' The data-sheet button is visible only while a result table is bound.
            Me.tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)
            ' The sort columns from misFiltros are joined with commas and applied only when the
            ' table has rows.
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then _
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            ' Binding errors are shown in a plain message box and not passed to the caller.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
