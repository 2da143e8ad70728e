' Option Compare Text makes string comparisons with = in this file ignore case, including the AIRE
' test in shootIDA. The partial form runs a diffuser selection screen. Calcula copies the combo
' and text box values into a clsIDA model, asks it for matching models and binds the result to
' dgModels through actDatos and Estilo. The grid's row events then load a row's sheet, store the
' row, show its detail form, export BIM data or save it as a project line. One-shot values (miNW,
' miNwCode, _SK, _SKTexto) are read by Calcula and reset there, so each one affects a single
' calculation.
Option Compare Text

Imports belvovia.controles
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports ZenlaTo.Difusores

Partial Public Class frmIDA
    Inherits frmBaseA

    ''' <summary>
    ''' Only mCaja controls placed directly in pnCalculo whose names begin with "txt" are collected.
    ''' They go to a limits form shown without a modal wait as a child of this form's MDI parent.
    ''' </summary>
    Public Sub showlimits()
        Dim misCajas As New List(Of mCaja)
        For Each c As Control In pnCalculo.Controls
            If TypeOf c Is mCaja AndAlso c.Name.StartsWith("txt") Then
                misCajas.Add(c)
            End If
        Next
        Dim frm As New frmLimitesNew(misCajas, "IDA", "Z")
        frm.MdiParent = Me.ParentForm
        frm.Show()
    End Sub

    ''' <summary>
    ''' Empties the result table and the filter, then reloads the starting values and combos before
    ''' the grid is rebuilt. limitesForm runs last, after the values it depends on are back to their
    ''' defaults.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""

        FILTRO("", "")

        miNW = 0

        picIDA.Image = CType(rm.GetObject("IDA"), Bitmap)

        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbAire()
        IniCmbCompuerta()
        Botonera.BontonClick(spnInicio.Tag)

        ' With Nothing as the table, actDatos skips sorting and rebuilds the columns over an empty
        ' grid.
        actDatos(dgModels, Nothing)

        limitesForm()

    End Sub

    ''' <summary>
    ''' If codeRefresh returns False for the row, nothing is shown. Library errors (clsError) are
    ''' shown as they are. Any other exception is wrapped in the shared objError, tagged
    ''' "Configurador".
    ''' </summary>
    Private Sub InformaIDA(ByVal l As DataRow)

        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            With New frmFichaDifusorCompleta(l, "IDA")
                .Show()
                .BringToFront()
                .Focus()
            End With
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Needs an active project. An invalid id is cleared, the user is warned and the project dialog
    ''' opens, and the method stops if still no project is chosen. Unlike the other handlers, errors
    ''' are rethrown to the caller instead of being shown.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim msg As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                msg.ShowDialog()
                msg.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            Dim tmp As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            ' codeRefresh checks the grid's current row, not Lin, so both are expected to be the
            ' same selection.
            If Not codeRefresh(tmp, _nwCode) Then Exit Sub

            ' The line is locked for the whole edit. The Finally block unlocks it using
            ' linProyecto as it stands at that moment.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
              Try
                Dim cod As String = Lin("CODIGO")
                Dim txt As String = Lin("TEXTO")
                ' IIf evaluates both branches, so precio is converted to Double even when
                ' linProyecto is 0, and the price is then ignored.
                Dim fPrecio As Double = IIf(linProyecto <> 0, CDbl(precio), 0)

                Using frmLineas As New frmProyectoLinea(Pos1, Pos2, cod, txt, Observa, Unidades, fPrecio, False, "IDA", Lin)
                frmLineas.ShowDialog()
                If frmLineas.estado Then
                    ' When an existing line was being edited, answering Yes releases its lock and
                    ' sets linProyecto to 0. FichaLin and setLinea then receive 0 as the line id.
                    If linProyecto <> 0 Then
                        Using msg As New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
                            msg.ShowDialog()
                            If msg.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If

                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmLineas.txtPos1.Text, frmLineas.txtPos2.Text, frmLineas.txtArticulo.Text,
                                       frmLineas.txtDescripcion.Text, frmLineas.txtUnidades.Text, frmLineas.txtPrecio.Text, "IDA",
                                       frmLineas.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmLineas.comercialXML)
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
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new frmComfort without waiting, using the same error handling as InformaIDA.
    ''' </summary>
    Private Sub reLanza()
        Try
            With New frmComfort
                .Show()
                .Focus()
            End With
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
            ' Clearing first empties the grid's current table, so a failed calculation leaves an
            ' empty grid, not stale results.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Refresh()
            fichaRevisada()

            iModel = New clsIDA With {.Idioma = _idioma}
            ' Joins the two combo values with a dash, e.g. type "A" and execution "B" give "A-B".
            iModel.TIPO = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue)
            iModel.NW = miNW
            miNW = 0 'aplicado el código, miNW vuelve a 0
            iModel.NWx = 0
            ' Only "AA" maps to "A"; any other air value gives "Z".
            iModel.Aire = If(cmbAire.SelectedValue.Equals("AA"), "A", "Z")
            iModel.Compuerta = cmbCompuerta.SelectedValue
            ' Air value "ZV" selects temperature "C" and no ceiling ("NO"); every other value
            ' gives "F" and "SI".
            iModel.Temperatura = IIf(cmbAire.SelectedValue.Equals("ZV"), "C", "F")
            iModel.Techo = IIf(cmbAire.SelectedValue.Equals("ZV"), "NO", "SI")

            ' CType throws on empty or non-numeric text. The general catch below reports that
            ' failure under "IDA".
            iModel.VZU = CType(txtVZU.Text, Integer)
            iModel.LWA = CType(txtLWA.Text, Double)
            iModel.APT = CType(txtAPT.Text, Double)
            iModel.X = CType(txtX.Text, Double)
            iModel.Vmax = CType(txtVMAX.Text, Double)
            iModel.Atoh = CType(txtATH.Text, Double)
            iModel.Atok = CType(txtATK.Text, Double)
            iModel.Xkr = CType(txtXKR.Text, Double)
            iModel.Yh = CType(txtYH.Text, Double)
            iModel.I = CType(txtI.Text, Double)
            iModel.Tv = CType(txtTV.Text, Double)
            ' A pending code from miNwCode takes priority; otherwise codigoOn supplies the code.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.SK = _SK
            _SK = ""
            iModel.SKTexto = _SKTexto
            _SKTexto = ""
            iModel.misModelos()
            ' The old row filter is read before dtModels is replaced, so rFiltro can try to apply
            ' it to the new table. If it can't, the filter messages are cleared.
            Dim viejoFiltro As String = dtModels.DefaultView.RowFilter

            dtModels = iModel.getModelos
            If Not rFiltro(viejoFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' The total counts rows in the filtered view, while the empty check below uses the
            ' unfiltered row count.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)

            If dtModels.Rows.Count <= 0 Then
                ' Throwing here skips actDatos, so the grid stays on the table emptied at the
                ' start.
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            End If

            actDatos(dgModels, dtModels)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IDA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub shootIDA(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim d As New IDADataPointDTO()
            d.Type = l("CODIGO")
            d.NW = l("NW")
            ' Only AIRE "Z" (any case) maps to "intake"; every other value maps to "outtake".
            d.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            d.OpenDamper = l("DS")
            d.AirFlow = l("VZU")
            d.SAK = l("SAK")
            d.Temperature = l("TEMPERATURA")
            d.PressureLoss = l("APT")
            d.SoundLevel = l("LWA")
            d.Accesory = l("SK_CODIGO")

            Dim iService As New IDABimService() With {.withBIMTrimble = withBIMTrimble, .idioma = BELVOVIA.Controles.superFrm.idioma, .dPoint = d}

            ' Or evaluates both properties. Export goes ahead only when the service reports both
            ' geometry lines and limits.
            If Not iService.HasGEOLines Or Not iService.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try
                ' The export is saved under rutaTemp before it is sent on. A failure message
                ' containing "BIM" is reported as a data problem; any other failure as a
                ' communication problem.
                Dim data As String = iService.CreateExport(iService.dPoint.Type)

                ServicioGlobal.saveBIMtest(iService.dPoint.Type, data, rutaTemp)
                ServicioGlobal.OutBIM(data, withBIMLinear)
            Catch fileEx As Exception
                If fileEx.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Sorting by misFiltros, joined with commas, is applied only to a non-empty table. Estilo
    ''' rebuilds the columns before binding, and errors go only to a message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try

            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are rebuilt from scratch on each call. TIPO, NW, VZU, APT and LWA are always
    ''' defined; each of the others is added only when its text box's visibleGrid is set. reCol then
    ''' fits the widths to spcGrande.Panel2.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.cdrc, "", True, True, Nothing, "", False)
        Dim colNW As New miCol(df, "NW", "NW/LBR", 30, True, alin.cdcn, "Nenngröße/Lochbild reduziert", True, True, Nothing, "", False)
        ' The flow header reads "Vab" when the air type is "AA", otherwise "Vzu".
        Dim colVZU As New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "AA", "Vab", "Vzu"), 30, False, alin.dcrn, "[m³/h]", True, False, Nothing, "", False)
        Dim colAPT As New miCol(df, "APT", "Δpt", 30, False, alin.dcrn, "[Pa]", True, False, Nothing, "", False)
        Dim colLWA As New miCol(df, "LWA", "Lwa", 30, False, alin.dcrn, "[dB(A)]", True, False, Nothing, "", False)
        If txtX.visibleGrid Then Dim colX As New miCol(df, "X", "x+y", 30, False, alin.dcrn, "[m]", True, False, Nothing, "", False)
        If txtVMAX.visibleGrid Then Dim colVMAX As New miCol(df, "VMAX", "Vmax", 30, False, alin.dcrn, "[m/s]", True, False, Nothing, "", False)
        If txtATK.visibleGrid Then Dim colATOK As New miCol(df, "ATOK", "ΔtK", 30, False, alin.dcrn, "[k]", True, False, Nothing, "", False)
        If txtXKR.visibleGrid Then Dim colXKR As New miCol(df, "XKR", "Xkr", 30, False, alin.dcrn, "[m]", True, False, Nothing, "", False)
        If txtATH.visibleGrid Then Dim colATOH As New miCol(df, "ATOH", "Δth", 30, False, alin.dcrn, "[k]", True, False, Nothing, "", False)
        If txtYH.visibleGrid Then Dim colYH As New miCol(df, "YH", "Yh", 30, False, alin.dcrn, "[m]", True, False, Nothing, "", False)
        If txtI.visibleGrid Then Dim colI As New miCol(df, "I", "I", 30, False, alin.dcrn, "", True, False, Nothing, "", False)
        If txtTV.visibleGrid Then Dim colTV As New miCol(df, "TV", "TV", 30, False, alin.dcrn, "", True, False, Nothing, "", False)

        df.reCol(spcGrande.Panel2.Width)
    End Sub

    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            ' The grid index is looked up through DefaultView, so a sorted or filtered view maps
            ' to the right DataRow. Exceptions, such as no current row during rebinding, are
            ' ignored.
            Dim iRow As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(iRow)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Works only when withBIMLinear is False. Clicks on headers (index -1) are ignored. After
    ''' confirmation, the current row, not the row under the mouse, is passed to
    ''' almacenIDA.cargaUno.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim msg As New belvovia.controles.frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                msg.ShowDialog()
                If msg.DialogResult = DialogResult.Yes Then
                    almacenIDA.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                End If
                msg.Dispose()
            End If
        End If
    End Sub

End Class
