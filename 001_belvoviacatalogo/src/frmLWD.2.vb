' Drives the LWD diffuser selection screen. Calcula loads a model from the combo boxes and text
' fields, replaces dtModels, reapplies the previous row filter and binds the table to dgModels
' through actDatos and Estilo. Moving the grid cursor shows the row's values with CARGAFICHA, and
' a double-click can pass the row to almacenLWD. GrabarLinea saves a row as a project line while
' that line is locked, and shootLWD exports BIM data for a row. Calcula reads miL, miH and
' miNwCode once and then resets them, and Option Compare Text makes the string operators here
' case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports BELVOVIA.Calculators.ImgAirThrow
Imports BELVOVIA.Luft.Documentation.API.Models
Imports belvovia.datos
Imports belvovia.datos.Excepcion

Partial Public Class frmLWD
    Inherits belvovia.controles.frmBaseA

    ' ==== ==== Linea que modifica
    Private llamado As Form

    ''' <summary>
    ''' Needs an active project. If okProyecto rejects the current id, the id becomes 0, the user is
    ''' warned and the project dialog opens; if the id is still 0 afterwards nothing is saved.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' --- Coprueba si el proyecto esta cargado o existe
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim noProyecto As New belvovia.controles.frmAvisoNw(SacaError("202", superFrm.textosTB))
                noProyecto.ShowDialog()
                noProyecto.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' This is the grid's current row, not Lin. codeRefresh updates it with _nwCode and can
            ' cancel the save.
            Dim drX As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row

            '-- actualiza el nwcode y el seleccionado
            If Not codeRefresh(drX, _nwCode) Then Exit Sub
            '-- lanzar Ventana que Obtendra el precio, unidades y las observaciones
            If modLineas.lockLinea(frmContainer.ProActID, Me.linProyecto) Then
                ' The Finally below unlocks the line whether the dialog is accepted, cancelled or
                ' throws, so the lock taken by lockLinea is always released.
                Try
                Dim CodModelo As String = Lin.Item("CODIGO")
                Dim Descripcion As String = Lin.Item("TEXTO")
                ' The stored price is only offered when an existing line is being edited. A new
                ' line (linProyecto = 0) starts at 0. IIf evaluates both branches anyway.
                Dim precio As Double = CDbl(IIf(linProyecto <> 0, Me.precio, 0))
                Dim LineaNueva As New frmProyectoLinea(Pos1, Pos2, CodModelo, Descripcion, Observa, Unidades, precio, False, "LWD", Lin)
                LineaNueva.ShowDialog()
                If LineaNueva.estado = True Then
                    ' Answering Yes unlocks the old line and sets linProyecto to 0, so FichaLin
                    ' then receives 0 as the line id. Answering No keeps the existing id.
                    If linProyecto <> 0 Then       ' ---- Si esta usando Otra tiene que Borrar la que estaba 
                        Using aviso = New belvovia.controles.frmAvisoNw(SacaError("5211", belvovia.controles.superFrm.textosTB) + "?", "", 3, 1)
                            aviso.ShowDialog()
                            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' CDbl on the units and price text throws on non-numeric input. That exception
                    ' reaches the outer Catch and is rethrown as objError.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, LineaNueva.txtPos1.Text, LineaNueva.txtPos2.Text, LineaNueva.txtArticulo.Text, LineaNueva.txtDescripcion.Text, CDbl(LineaNueva.txtUnidades.Text), CDbl(LineaNueva.txtPrecio.Text), Lin.Item("TIPO").ToString.Trim, LineaNueva.txtObservaciones.Text, "", varios.filaXML(Lin), "", LineaNueva.comercialXML)
                    modLineas.setLinea(linProyecto)
                    '--- si estaba en revision la retira
                    cosas.revisaLP(Me, llamado)
                End If
                Call LineaNueva.Dispose()    '=== Finaliza la grabacion
                Finally
                ' Uses the current value of linProyecto, which may already be 0 after the unlock
                ' done on the Yes answer above.
                modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)  '-- Desbloquea
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB))
            End If
        Catch ex As clsError
            ' clsError passes up unchanged. Any other exception is wrapped in the shared objError
            ' and rethrown, so the caller must handle both.
            Throw ex
        Catch exN As Exception
            objError.Excepcion = exN
            Throw objError
        End Try

    End Sub

    Private Sub reLanza()
        Try
            ' The form opens non-modal. Errors are shown to the user, not rethrown.
            Dim respuesta As Control = New frmComfort()
            respuesta.Show()
            respuesta.Focus()

        Catch exE As clsError
            msgError(exE)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the result grid from the current inputs. On any error the message is shown here and
    ''' the grid is not rebound.
    ''' </summary>
    Private Sub Calcula()
        Try
            ' Clearing the bound table first means that if the calculation fails, the grid shows
            ' no rows rather than stale results.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Refresh()
            Call fichaRevisada()
            IModel = New ZenlaTo.Difusores.clsLWD
            '--- Llena el modelo
            IModel.Idioma = _idioma
            IModel.TIPO = "LWD"
            ' miL and miH are used for this one calculation only and then reset to 0, so the next
            ' Calcula no longer sends them.
            IModel.L = miL
            miL = 0
            IModel.H = miH
            miH = 0
            IModel.Compuerta = cmbCompuerta.SelectedValue
            IModel.Vena = cmbVena.SelectedValue
            IModel.Techo = cmbTecho.SelectedValue
            IModel.Sak = cmbBocaPosicion.SelectedValue
            IModel.VZU = txtVZU.Text
            IModel.LWA = txtLWA.Text
            IModel.APT = txtAPT.Text
            IModel.X = txtX.Text
            IModel.Vmax = txtVMAX.Text
            IModel.Atok = txtATK.Text
            IModel.Xkr = txtXKR.Text
            IModel.I = txtI.Text
            IModel.Tv = txtTV.Text
            ' A pending miNwCode takes priority over codigoOn(). It is cleared right after use, so
            ' it applies once.
            IModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            IModel.misModelos()
            ' The filter has to be read before dtModels is replaced, because the new table's view
            ' starts without one.
            Dim filtroAnterior As String = dtModels.DefaultView.RowFilter
            ' ------------- calcula averigua el CATALOGO ORIGINAL
            dtModels = IModel.getModelos
            '--- Aplica el Filtro
            If Not rFiltro(filtroAnterior, dtModels) Then
                ' If the old filter cannot be applied to the new table, the filter label is
                ' emptied and FILTRO("") is called.
                msjFiltro.Text = ""
                FILTRO("")
            End If
            msjTotal.Text = SacaError("5203", superFrm.textosTB) + ":" + dtModels.DefaultView.Count.ToString
            ' An empty result is raised as a plain Exception. The Catch below reports it tagged
            ' "LWD", and actDatos is skipped.
            If dtModels.Rows.Count <= 0 Then Throw New System.Exception(SacaError("5204", superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch exE As clsError
            msgError(exE)
        Catch ex As Exception
            objError.MsgAnexo = "LWD"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Sends one grid row to the BIM export. The row's values are mapped into an LWDDataPointDTO.
    ''' </summary>
    Private Sub shootLWD(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' AIRE = "Z" (also "z" under Option Compare Text) maps to "intake", and every other
            ' value to "outtake". CInt and CStr throw on missing or non-numeric cells, which the
            ' outer Catch reports.
            Dim dataPoint = New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.LWDDataPointDTO With {.Type = l("CODIGO"),
                    .L = CInt(l("L")),
                    .H = CInt(l("H")),
                    .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                    .CeilingInfluence = CStr(l("TECHO")),
                    .Spigot = CStr(l("SAK")),
                    .AirJet = CStr(l("LAMAS")),
                    .OpenDamper = CStr(l("DS")),
                    .AirFlow = CInt(l("VZU")),
                    .PressureLoss = CInt(l("APT")),
                    .SoundLevel = CInt(l("LWA")),
                    .Accesory = CStr(l("AK_CODIGO"))}

            Dim linBimService = New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.LWDBimService With {
                    .withBIMTrimble = superFrm.withBIMTrimble,
                    .idioma = superFrm.idioma,
                    .dPoint = dataPoint}


            ' Or does not short-circuit, so both HasGEOLines and HasLimits always run. If either
            ' returns False, the export is skipped.
            If Not linBimService.HasGEOLines() Or Not linBimService.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Return
            End If

            Try
                Dim res = linBimService.CreateExport(linBimService.dPoint.Type)

                ' The export result is saved to rutaTemp before it is sent out with OutBIM.
                ServicioGlobal.saveBIMtest(linBimService.dPoint.Type, res, rutaTemp)
                ServicioGlobal.OutBIM(res, superFrm.withBIMLinear)

            Catch bimException As Exception
                ' String.Contains is an ordinal, case-sensitive check, unaffected by Option
                ' Compare Text. Only messages containing "BIM" get the data message, and all
                ' others are reported as communication problems.
                If (bimException.Message.Contains("BIM")) Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If

            End Try


        Catch exE As clsError
            msgError(exE)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ' ============== ESTILO Y RELLENO DE DATOS POR GRID =========================================================
    Protected Sub actDatos(ByVal dgw As belvovia.controles.miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' Sorting is set only for a non-empty table. The sort string is misFiltros
                    ' joined by commas, so two entries "L" and "H" give "L,H".
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If
            ' Columns are rebuilt before the table is bound. Any error here is only shown in a
            ' MsgBox, not rethrown.
            Call Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    '======
    Public Sub Estilo(ByRef df As miDGW)
        ' Columns are cleared on every call, so repeated Calcula runs do not duplicate them.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros)
        ' Each miCol receives df in its constructor, and the local variables are not used again.
        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.Centro, "", True, True, Nothing, "", False)
        Dim colH As New miCol(df, "H", "H", 30, True, alin.izquierda, "", True, True, Nothing, "", False)
        Dim colL As New miCol(df, "L", "L", 30, True, alin.izquierda, "", True, True, Nothing, "", False)
        Dim colVzu As New miCol(df, "VZU", "Vzu", 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
        ' Each optional result column is added only when the matching input control has
        ' visibleGrid set.
        If txtX.visibleGrid Then
            Dim colX As New miCol(df, "X", "x+y", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid Then
            Dim colAtok As New miCol(df, "ATOK", "ΔtK", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False)
        End If
        If txtXKR.visibleGrid Then
            Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If
        ' Widths are recalculated from the panel width once all columns exist.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            ' Does nothing when there are no results. Any exception, such as a missing current
            ' row, is ignored.
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim drX As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(drX)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not superFrm.withBIMLinear Then
            ' Clicks on headers (index -1) are ignored. The row passed on is dgModels.CurrentRow,
            ' not e.RowIndex, and only after a Yes answer.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim aviso As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1)
                aviso.ShowDialog()
                If aviso.DialogResult = DialogResult.Yes Then
                    almacenLWD.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                End If
                Call aviso.Dispose()
            End If
        End If
    End Sub



    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            ' The integer values are shown without decimals using "#0".
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            ' Zero optional values are shown blank. For example, VMAX 1.5 is shown as "1.50", and
            ' X 0 is shown as "".
            rX.Text = If(CDbl(Lin.Item("X")) = 0, "", CDbl(Lin.Item("X")).ToString("#0.0"))
            rVmax.Text = If(CDbl(Lin.Item("VMAX")) = 0, "", CDbl(Lin.Item("VMAX")).ToString("#0.00"))
            rAtk.Text = If(CDbl(Lin.Item("ATOK")) = 0, "", CDbl(Lin.Item("ATOK")).ToString("#0.0"))
            rXkr.Text = If(CDbl(Lin.Item("XKR")) = 0, "", CDbl(Lin.Item("XKR")).ToString("#0.0"))
            rI.Text = If(CDbl(Lin.Item("I")) = 0, "", CDbl(Lin.Item("I")).ToString("#0.0"))
            rTv.Text = If(CDbl(Lin.Item("TV")) = 0, "", CDbl(Lin.Item("TV")).ToString("#0.00"))
        Catch exE As clsError
            Throw exE
        Catch exN As Exception
            objError.Excepcion = exN
            Throw objError
        End Try
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A path to a file that does not exist navigates to an empty string instead.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch exE As clsError
            msgError(exE)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
