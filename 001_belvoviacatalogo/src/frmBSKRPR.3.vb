' Drives the calculator's result grid and its toolbar: a menu click starts calculation, reset,
' filtering, a report, saving a project line, a relaunch into another selector, a data sheet or a
' BIM export. Row actions read the grid's current row through dtModels.DefaultView, and most first
' call codeRefresh with _nwCode, stopping when it returns False. Calcula stores its inputs in the
' ult* fields, which lanzaInforme reuses later, so a report reflects the last calculation rather
' than the current text boxes. Option Compare Text makes this file's string comparisons, including
' Select Case on strings, case-insensitive.
Option Compare Text
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports BELVOVIA.Calculators.BraleTec.ExportFiles
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.VCU
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Partial Public Class frmBSKRPR
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Each click moves the list one item forward and wraps to the first after the last, using late
    ''' binding on sender: with 3 items at index 2, 2+1 equals Count 3, so the index becomes 0. The
    ''' form limits are then recomputed.
    ''' </summary>
    Private Sub lst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNW.Click
        If (sender.SelectedIndex + 1 = sender.Items.Count) Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub
    Private Sub cm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNW.SelectedIndexChanged
        ' And is not short-circuiting, so both selections are tested; limits are recomputed only
        ' when both a model and a diameter are selected.
        If IsNothing(cmbModelo.SelectedValue) = False And IsNothing(cmbNW.SelectedItem) = False Then
            limitesForm()

        End If
    End Sub

    ''' <summary>
    ''' True shows only the BIM button and hides the SD, project, store and documents buttons; False
    ''' does exactly the reverse.
    ''' </summary>
    Public Overloads Sub tsMenuBIMCheck(ByVal withBIMLinear As Boolean)
        If withBIMLinear Then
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
    ''' "Linear" gives the same layout as the Boolean overload with True. "Trimble" shows BIM and
    ''' hides only SD, leaving the other three as they were. Any other value, including the empty
    ''' default, hides only BIM and changes nothing else.
    ''' </summary>
    Public Overloads Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")

        Select Case TipoBIM.ToUpper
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
    ''' Dispatches on the clicked item's Name. clsError exceptions are shown as they are; any other
    ''' exception is wrapped into objError with annex "DISA" first.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The grid's current index is applied to DefaultView, not to dtModels.Rows, so
                    ' with a filter or sort active the action still gets the row the user sees.
                    ' The guard skips the action when the table is empty or no row is current.
                    If dtModels.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then shootBK(dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then reLanza(dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then InformaBK(dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    ' The store window opens only when almacenBK has rows.
                    If almacenBK.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim ff As Form = New frmDocumentos("BSK-RPR")
                    ff.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch tr As datos.Excepcion.clsError
            msgError(tr)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The combos are re-initialised before limitesForm so that the limits come from the reset
    ''' selections. Errors are rethrown to menu_ItemClicked, which displays them; any other
    ''' exception is wrapped into objError first.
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
            ' Passing Nothing empties the grid's data binding after the table was cleared.
            actDatos(dgSeleccion, Nothing)
            txtVzu.Focus()
        Catch ms As datos.Excepcion.clsError
            Throw ms
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' The row argument only feeds codeRefresh; the data sheet itself gets the grid's current row,
    ''' looked up again through DefaultView, and opens without blocking.
    ''' </summary>
    Private Sub InformaBK(ByVal l As DataRow)
        Try
            If codeRefresh(l, _nwCode) = False Then
                Exit Sub
            End If
            Dim f As Control
            f = New frmFichaCompuerta(dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row, "BK")
            f.Show()
            f.BringToFront()
            f.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' A valid active project is required: if okProyecto rejects the stored id, it is reset to 0,
    ''' the user is warned (message 202) and the project dialog opens. The method gives up if no
    ''' project was chosen there.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As System.Data.DataRow)

        Try

            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim avi As New controles.frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                avi.ShowDialog()
                avi.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Exit Sub
                End If
            End If
            Dim mItem As DataRow
            mItem = dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row

            ' The refresh check uses the current grid row, while the line data below comes from
            ' Lin; from the menu both are the same row.
            If codeRefresh(mItem, _nwCode) = False Then
                Exit Sub
            End If
            ' The project line must be locked before editing. The Finally unlocks whatever
            ' linProyecto holds at the end, whether the dialog was cancelled, saved or threw.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Codigo As String = Lin.Item("CODIGO")
                Dim descrip As String = Lin.Item("TEXTO")
                ' An existing line (linProyecto not 0) starts with the stored precio; a new line
                ' starts at 0.
                Dim PrecioLinea As Double = IIf(linProyecto <> 0, precio, 0)
                Using ficha As New frmProyectoLinea(Pos1, Pos2, Codigo, descrip, Observa, Unidades, PrecioLinea, False, "BK", Lin)
                ficha.ShowDialog()
                If ficha.estado Then

                    ' When editing an existing line, a Yes to the 5211 question unlocks it and
                    ' sets linProyecto to 0, so FichaLin gets 0 instead of the old line number.
                    If linProyecto <> 0 Then
                        Dim avno As Form
                        avno = New controles.frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        avno.ShowDialog()
                        If avno.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        avno.Dispose()
                    End If
                    ' The saved values are read back from the dialog's text boxes, so any edits
                    ' made there win over the arguments passed in; the row itself is stored as XML
                    ' via filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, ficha.txtPos1.Text, ficha.txtPos2.Text, ficha.txtArticulo.Text, ficha.txtDescripcion.Text, ficha.txtUnidades.Text, ficha.txtPrecio.Text, "BK", ficha.txtObservaciones.Text, "", filaXML(Lin), "", ficha.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' Shown when the line lock cannot be taken.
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
    ''' A three-way dialog: Yes opens frmRSNM, No opens frmMWSK, and any other result opens nothing.
    ''' Both forms get a duplicate of the row from filaDupli and the trimmed code, and open as MDI
    ''' children of this form's parent.
    ''' </summary>
    Private Sub reLanza(l As DataRow)
        Try
            If codeRefresh(l, _nwCode) = False Then
                Exit Sub
            End If
            Dim codigo As String = l.Item("CODIGO").ToString.Trim
            Dim Tx(1) As String

            Tx(0) = SacaError("6002", textosTB)
            Tx(1) = SacaError("6001", textosTB)


            Dim fa As New controles.frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, Tx)
            fa.ShowDialog()
            If fa.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim ff As New frmRSNM(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", codigo)
                ff.MdiParent = Me.ParentForm
                ff.Show()
                ff.Focus()

            ElseIf fa.DialogResult = Windows.Forms.DialogResult.No Then
                Dim ff As New frmMWSK(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", codigo)
                ff.MdiParent = Me.ParentForm
                ff.Show()
                ff.Focus()
            End If
            fa.Dispose()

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
            Botonera.BontonClick(spnInicio.Tag)
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()
            ' Each array is {typed value, minimum, maximum}, converted implicitly from text. The
            ' VS array uses a fixed upper bound of 10, not txtVstirn.limiteMaximo.
            Dim Limit1() As Integer = {txtVzu.Text, CInt(txtVzu.limiteMinimo), CInt(txtVzu.limiteMaximo)}
            Dim Limit2() As Double = {txtVstirn.Text, txtVstirn.limiteMinimo, 10}
            Dim Limit3() As Integer = {txtApt.Text, CInt(txtApt.limiteMinimo), CInt(txtApt.limiteMaximo)}
            Dim Limit4() As Integer = {txtLwaST.Text, CInt(txtLwaST.limiteMinimo), CInt(txtLwaST.limiteMaximo)}
            ultModelo = cmbModelo.SelectedValue
            ' A pending miNwCode takes priority over codigoOn(). It is cleared after being handed
            ' to the model, so it is used by one calculation only.
            ultCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            ultASG = IIf(btnASG.Checked, "SI", "")
            ultVZU = CInt(txtVzu.Text)
            ultVS = txtVstirn.Text
            ultAPT = CInt(txtApt.Text)
            ultLWA = CInt(txtLwaST.Text)
            ultVZUlim = Limit1
            ultVSlim = Limit2
            ultAPTlim = Limit3
            ultLWAlim = Limit4

            iModel = New clsBSKRPR
            iModel.Idioma = idioma
            iModel.Modelo = cmbModelo.SelectedValue
            iModel.VZU = CInt(txtVzu.Text)
            iModel.VS = txtVstirn.Text
            iModel.AP = txtApt.Text
            iModel.Lwa = txtLwaST.Text
            iModel.ASG = IIf(btnASG.Checked, "SI", "")
            iModel.EJECUTA = cmbEjecuta.SelectedValue
            iModel.ACTUADOR = cmbActua.SelectedValue
            iModel.Longitud = cmbL.SelectedItem
            ' Lower bound is the field minimum (0 for AP and LWA). The upper bound is the typed
            ' value when positive, otherwise the field maximum: a typed 0 with maximum 500 gives
            ' {min, 500}, a typed 300 gives {min, 300}.
            iModel.limitesVZU = {txtVzu.limiteMinimo, IIf(txtVzu.Text > 0, txtVzu.Text, txtVzu.limiteMaximo)}
            iModel.limitesVS = {txtVstirn.limiteMinimo, IIf(txtVstirn.Text > 0, txtVstirn.Text, txtVstirn.limiteMaximo)}
            iModel.limitesAP = {0, IIf(txtApt.Text > 0, txtApt.Text, txtApt.limiteMaximo)}
            iModel.limitesLWA = {0, IIf(txtLwaST.Text > 0, txtLwaST.Text, txtLwaST.limiteMaximo)}
            iModel.Diametro = CInt(cmbNW.SelectedItem)
            ' Falls back to index 0 when nothing is selected in the list.
            iModel.DiametroX = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            ' Iniciame must run before misModelos, which fills the table read by getModelos and
            ' sets VsOut.
            iModel.Iniciame()
            iModel.misModelos()
            If iModel.VsOut Then
                msgError(SacaError("5251", textosTB))
            End If
            ' The old filter is saved before dtModels is replaced, since the new table's view has
            ' none. If rFiltro cannot reapply it, the filter and its message are cleared.
            Dim Filtro1 As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(Filtro1, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            ' The count shown is of the filtered view, but the empty test below uses the
            ' unfiltered Rows.Count.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
            ' With no results the grid is left empty and the all-records report opens instead.
            If dtModels.Rows.Count <= 0 Then
                lanzaInforme()
            Else
                actDatos(dgSeleccion, dtModels)
            End If
        Catch tr As datos.Excepcion.clsError
            msgError(tr)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' No own error handling: exceptions reach the caller, Calcula or menu_ItemClicked, and both
    ''' catch them. Model, code, ASG and the four inputs come from the last Calcula, with all
    ''' records and diameter 0. Length, execution and actuator are read live from the combos. The
    ''' report form opens only when rows were found.
    ''' </summary>
    Private Sub lanzaInforme()


        Dim Modelos As IBSKRPR
        Modelos = New clsBSKRPR
        With Modelos

            .todosReg = True
            .Modelo = ultModelo
            .NuevoCodigo = ultCodigo
            .ASG = ultASG
            .Diametro = 0
            ' Length, execution and actuator are always part of the calculator's filter.
            .Longitud = cmbL.SelectedItem
            .EJECUTA = cmbEjecuta.SelectedValue
            .ACTUADOR = cmbActua.SelectedValue
            .VZU = ultVZU
            .VS = ultVS
            .AP = ultAPT
            .Lwa = ultLWA
            .Iniciame()
            .misModelos()
            If .getModelos.Rows.Count > 0 Then
                Dim f = New frmDatosBKR(.getModelos, ultModelo, ultVZUlim, ultVSlim, ultAPTlim, ultLWAlim)
                f.Show()
            End If
        End With

    End Sub
    ''' <summary>
    ''' Builds the BIM data point from the row's columns, with the air direction fixed as "intake"
    ''' and the sound level taken from the LWAstr column.
    ''' </summary>
    Private Sub shootBK(ByVal l As DataRow)
        Try
            If codeRefresh(l, _nwCode) = False Then
                Exit Sub
            End If


            Dim mp2p As New BSKRPRDataPointDTO

            mp2p.Type = l.Item("CODIGO")
            mp2p.AirThrow = "intake"
            mp2p.NW = CInt(l.Item("NW"))
            mp2p.L = CInt(l.Item("L"))
            mp2p.ASG = CStr(l.Item("ASG"))
            mp2p.EJECUTA = CStr(l.Item("EJECUTA"))
            mp2p.ACTUADOR = CStr(l.Item("ACTUADOR"))
            mp2p.AirFlow = l.Item("VZU")
            mp2p.PressureLoss = l.Item("AP")
            mp2p.SoundLevel = l.Item("LWAstr")
            Dim m2p As BSKRPRDataPointDTO = mp2p

            Dim B2m2p As New BSKRPRBimService
            B2m2p.withBIMTrimble = withBIMTrimble
            B2m2p.idioma = idioma
            B2m2p.dPoint = m2p

            With B2m2p

                ' Or evaluates both properties; a product missing either its geometry lines or its
                ' limits gets a message and no export.
                If Not .HasGEOLines Or Not .HasLimits Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If
                Dim outLinear As String
                Try
                    ' The export text is saved to the temp folder and then sent out, using the
                    ' withBIMLinear flag. Errors here are caught locally and never reach the outer
                    ' handlers: a message containing "BIM" is reported as a data problem, anything
                    ' else as a pipe communication problem.
                    outLinear = B2m2p.CreateExport(B2m2p.dPoint.Type)
                    ServicioGlobal.saveBIMtest(B2m2p.dPoint.Type, outLinear, rutaTemp)
                    ServicioGlobal.OutBIM(outLinear, withBIMLinear)
                Catch ex As Exception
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
