' Form that calculates "DSCL" diffuser models from the values typed into the calculation panel,
' lists them in the dgModels grid and acts on the selected row. The toolstrip handler sends each
' menu item to calculation, reset, filtering, project-line saving, data sheet, BIM export or
' another window. Row actions read the selected row through dtModels.DefaultView, so they see the
' same sort and filter as the grid. Calcula replaces dtModels with a fresh result table, puts back
' the earlier row filter and binds it through actDatos. Errors are shown through msgError, either
' as clsError or wrapped in objError.
Option Compare Text
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports ZenlaTo.Difusores
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports ZenlaTo.Utilidades
Partial Public Class frmDSCL
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Shared helper used to open the project dialog and to refresh the project-line view after a
    ''' line is saved.
    ''' </summary>
    Protected cosas As cosas.clsCosas
    Protected almacenDSC As clsDIFalmacen
    ''' <summary>
    ''' New code used by the next Calcula only; Calcula clears it after reading it, so later runs
    ''' fall back to codigoOn().
    ''' </summary>
    Private miNwCode As String
    Private dtModels As DataTable
    Protected modProyecto As clsProyecto
    Protected modLineas As clsLineas
    Private Pos1 As String
    Private Pos2 As String
    Private Observa As String
    ''' <summary>
    ''' Project line being edited; 0 means no existing line, and GrabarLinea then uses a zero price
    ''' and writes the line through FichaLin with this id still 0.
    ''' </summary>
    Private linProyecto As Integer
    Private Unidades As Integer
    Private precio As Integer
    Private llamado As Form
    ''' <summary>
    ''' Joined with commas into the DefaultView sort expression in actDatos.
    ''' </summary>
    Private misFiltros() As String

    ''' <summary>
    ''' Because Option Compare Text is on, the Select Case matches item names without regard to
    ''' case.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsInfo"
                    showlimits()
                Case "tsBIM"
                    ' The grid shows the table's DefaultView, so CurrentRow.Index is a position in
                    ' the sorted and filtered view, not in dtModels.Rows; the guard checks the
                    ' table's row count only.
                    If dtModels.Rows.Count > 0 Then shootDSC(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' Empty column and value arguments clear the current filter.
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then Informa(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    If almacenDSC.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim fDoc As New frmDocumentos("DSCL")
                    fDoc.Show()
                Case "tsSalir"
                    Me.Close()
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
    ''' Passes the panel's mCaja boxes whose names start with "txt", together with the selected air
    ''' value, to the limits window, which is shown as an MDI child of this form's parent.
    ''' </summary>
    Public Sub showlimits()
        Dim lstCajas As New List(Of mCaja)
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf ctr Is mCaja AndAlso ctr.Name.StartsWith("txt") Then
                lstCajas.Add(ctr)
            End If
        Next

        Dim fDoc As New frmLimitesNew(lstCajas, "DSCL", cmbAire.SelectedValue)
        fDoc.MdiParent = Me.ParentForm
        fDoc.Show()
    End Sub
    Private Sub lanzaPL(estalinea As DataRow, Optional ByVal disposicion As String = "")
    End Sub
    ''' <summary>
    ''' Clears results and filters first, then rebuilds defaults and combos before activating the
    ''' start button; actDatos with Nothing unbinds the grid and skips sorting.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        picDSC.Image = CType(rm.GetObject("DSCL"), Global.System.Drawing.Bitmap)
        iniValues()
        IniCmbTipo()
        IniCmbAire()
        chkPlenum.Checked = True
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub
    Private Sub Informa(l As DataRow)
        Try
            If Not codeRefresh(l, True) Then Exit Sub
            Dim modFicha As New frmFichaDifusorCompleta(l, "DSCL")
            modFicha.Show()
            modFicha.BringToFront()
            modFicha.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Exceptions are rethrown, not shown, so the Catch in menu_ItemClicked reports them.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Dim Articulo As String, Descr As String
        Dim precioLinea As Double

        Try
            ' A project that fails okProyecto counts as no project, and the user is asked to open
            ' one; if the ID is still 0 afterwards, nothing is saved.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim msg As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                msg.ShowDialog()
                msg.Dispose()


                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, True) Then Exit Sub
            ' The line is locked before the edit dialog opens; the Finally block below unlocks it
            ' with the value linProyecto holds at that point.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Articulo = Lin.Item("CODIGO")
                Descr = Lin.Item("TEXTO")
                ' An existing line keeps the stored price; a new line starts at 0.
                precioLinea = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using newLin As New frmProyectoLinea(Pos1, Pos2, Articulo, Descr, Observa, Unidades, precioLinea, False, "DSCL", Lin)
                newLin.ShowDialog()
                If newLin.estado Then
                    If linProyecto <> 0 Then
                        Using reLanza As New frmAvisoNw(SacaError("5211", superFrm.textosTB) + "?", "", 3, 1, Nothing)
                            reLanza.ShowDialog()
                            ' Answering Yes releases the current line and sets linProyecto to 0,
                            ' so FichaLin gets 0 as the line id.
                            If reLanza.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, newLin.txtPos1.Text, newLin.txtPos2.Text, newLin.txtArticulo.Text,
                                   newLin.txtDescripcion.Text, newLin.txtUnidades.Text, newLin.txtPrecio.Text, "DSCL", newLin.txtObservaciones.Text,
                                   "", varios.filaXML(Lin), "", newLin.comercialXML)
                    modLineas.setLinea(linProyecto)

                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                    modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza()
        Try
            Dim subProceso As New frmComfort
            subProceso.Show()
            subProceso.Focus()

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
            dtModels.Clear()
            ' Shows the "calculating" text and repaints before the model run, which may take a
            ' while.
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Me.Refresh()
            fichaRevisada()
            iModel = New clsDSCL
            iModel.Idioma = _idioma
            iModel.TIPO = "DSCL"
            iModel.Largo = txtL.Text
            iModel.Aire = cmbAire.SelectedValue
            iModel.Lama = cmbLamasPos.SelectedValue
            ' Slot count is fixed at 1 for this form; the plenum checkbox maps to "SI" or "NO".
            iModel.Ranura = 1
            iModel.Sak = If(chkPlenum.Checked, "SI", "NO")
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Atoh = txtATH.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.misModelos()

            ' The filter must be read before dtModels is replaced, because the new table's view
            ' starts unfiltered; rFiltro tries to apply it again, and if it returns False the
            ' filter state is cleared.
            Dim miFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If rFiltro(miFiltro, dtModels) = False Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' Counts the filtered view, so with a filter the total can be lower than the number of
            ' computed rows.
            msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{dtModels.DefaultView.Count}"
            If dtModels.Rows.Count <= 0 Then
                ' An empty result is raised as an ordinary Exception, so the handler below reports
                ' it with the "DSC-" tag and the grid is not rebound.
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            End If
            actDatos(dgModels, dtModels)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DSC-"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootDSC(existLine As DataRow)

        Try
            If Not codeRefresh(existLine, True) Then Exit Sub
            Dim dPoint = New DSCLDataPointDTO
            dPoint.Type = existLine("CODIGO")
            dPoint.L = existLine("L")
            ' Rows whose AIRE equals "Z" (case-insensitive here) are exported as intake; any other
            ' value counts as outtake.
            dPoint.AirThrow = If(existLine("AIRE") = "Z", "intake", "outtake")
            dPoint.OpenDamper = existLine("DS")
            dPoint.Slot = existLine("RANURAS")
            dPoint.Blade = existLine("LAMAS")
            dPoint.Accesory = existLine("SK_CODIGO")
            dPoint.AirFlow = existLine("VZU")
            dPoint.PressureLoss = existLine("APT")
            dPoint.SoundLevel = existLine("LWA")

            Dim bimService As New DSCLBimService
            bimService.withBIMTrimble = superFrm.withBIMTrimble
            bimService.idioma = superFrm.idioma
            bimService.dPoint = dPoint
            ' Or evaluates both properties, and export needs GEO lines as well as limits.
            If Not bimService.HasGEOLines Or Not bimService.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            ' Export failures are handled here with their own messages and end the method; an
            ' error whose message contains "BIM" is reported as a data problem, and any other
            ' error as a communication problem.
            Try
                Dim path As String = bimService.CreateExport(bimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, path, rutaTemp)
                ServicioGlobal.OutBIM(path, superFrm.withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
                Exit Sub
            End Try

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' The sort is set only when the table has rows; a Nothing table unbinds the
                    ' grid.
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If
            ' Styling is applied before the DataSource is assigned, and Invalidate forces a
            ' repaint.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
