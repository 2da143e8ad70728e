' Drives the CDD diffuser selection screen. Calcula copies the screen inputs into a clsCDD model,
' loads the resulting rows into dtModels, reapplies the earlier row filter and binds the grid
' through actDatos and Estilo. Moving through the grid fills the result labels via CARGAFICHA.
' GrabarLinea saves the selected row as a project line under a lock, and shootCDD turns a row into
' a BIM export. dtModels, misFiltros, linProyecto and the one-shot miNW/miNwCode values are shared
' between these methods, and Option Compare Text makes string "=" tests such as AIRE = "Z" ignore
' case.
Option Compare Text
Imports belvovia.controles

Partial Public Class frmCDD
    Inherits belvovia.controles.frmBaseA


    Private Sub GrabarLinea(Lin As DataRow)
        Try

            ' An active project ID that no longer passes okProyecto is treated as no project at
            ' all.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0

            ' With no project, message 202 is shown and the project dialog is opened. If the ID is
            ' still 0 afterwards, nothing is saved.
            If frmContainer.ProActID = 0 Then
                Dim quieroCrearnuevoProyecto As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                quieroCrearnuevoProyecto.ShowDialog()
                quieroCrearnuevoProyecto.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The grid index is resolved through DefaultView, because the view may be sorted or
            ' filtered and its order can differ from the table's. The current grid row must pass
            ' codeRefresh before anything is saved.
            Dim frReal As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(frReal, _nwCode) Then Exit Sub

            ' The line must be locked before it is edited. If the lock fails, only message 930 is
            ' shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim codigo As String = Lin("CODIGO")
                Dim texto As String = Lin("TEXTO")
                ' The current price is passed only when an existing line is being edited. A new
                ' line (linProyecto = 0) gets 0.
                Dim transfere As Double = IIf(linProyecto <> 0, precio, 0)    'Tenemos que pasar el precio actual a la pantalla

                Using frmLinea As New frmProyectoLinea(Pos1, Pos2, codigo, texto, Observa, Unidades, transfere, False, "CDD", Lin) 'frmProyectoLinea


                frmLinea.ShowDialog()

                ' estado is checked so that nothing is written unless the line dialog reports it
                ' as set.
                If frmLinea.estado Then
                    If linProyecto <> 0 Then 'solo si es modificación
                        Using quieroCrearnuevoProyecto As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            quieroCrearnuevoProyecto.ShowDialog()  'Quieres hacer un proyecto
                            ' Answering Yes to message 5211 releases the lock on the edited line
                            ' first and then sets linProyecto to 0. FichaLin and setLinea
                            ' therefore receive 0 instead of the edited line's number.
                            If quieroCrearnuevoProyecto.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If

                    ' Position, article, text, units, price and remarks come from the dialog's
                    ' text boxes. TIPO is taken from the row, trimmed, and the whole row is passed
                    ' through filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmLinea.txtPos1.Text, frmLinea.txtPos2.Text, frmLinea.txtArticulo.Text, frmLinea.txtDescripcion.Text, frmLinea.txtUnidades.Text, frmLinea.txtPrecio.Text, Lin("TIPO").ToString.Trim, frmLinea.txtObservaciones.Text, "", filaXML(Lin), "", frmLinea.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' The unlock sits in Finally, so it runs even when the dialog or the save throws.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            ' clsError is rethrown unchanged. Any other exception is wrapped in the shared
            ' objError, so the caller shows the message.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza()
        Try
            ' Opens a separate frmComfort window. Errors here are shown to the user, not rethrown.
            Dim frmC As Control = New frmComfort
            frmC.Show()
            frmC.Focus()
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

            ' The table is cleared and the in-progress message 5205 is painted by Refresh before
            ' the model calculation starts.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB) 'En proceso

            Refresh()
            fichaRevisada()

            IModel = New ZenlaTo.Difusores.clsCDD
            IModel.Idioma = _idioma
            IModel.TIPO = "CDD"                                 'Tomo datos de pantalla
            IModel.Caudal = cmbCaudal.SelectedValue
            IModel.Montaje = cmbTaladros.SelectedValue
            IModel.Aire = cmbAire.SelectedValue
            IModel.NW = miNW
            ' miNW is passed once and then reset, so the next Calcula does not reuse it. miNwCode
            ' is handled the same way below.
            miNW = 0
            IModel.Compuerta = cmbCompuerta.SelectedValue
            IModel.VZU = txtVZU.Text
            IModel.LWA = txtLWA.Text
            IModel.APT = txtAPT.Text
            IModel.X = txtX.Text
            IModel.Vmax = txtVMAX.Text
            IModel.Atok = txtATK.Text
            IModel.Xkr = txtXKR.Text
            IModel.I = txtI.Text
            IModel.Tv = txtTV.Text
            ' An empty or Nothing miNwCode falls back to codigoOn().
            IModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""

            IModel.misModelos()
            ' The old view's filter is captured before dtModels is replaced. If rFiltro cannot
            ' reapply it to the new table, the filter label and the filter are cleared.
            Dim elFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = IModel.getModelos
            If Not rFiltro(elFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            ' The count shown is the filtered view's, but the check below uses all rows. For
            ' example, 40 rows with 5 matching the filter shows 5 and does not throw. An empty
            ' result throws message 5204, which the catch below displays, and the grid is not
            ' rebound.
            msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.DefaultView.Count}"
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))

            actDatos(dgModels, dtModels)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CDD"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootCDD(l As DataRow)
        Try


            ' The row must pass codeRefresh before any export is built.
            If Not codeRefresh(l, _nwCode) Then Exit Sub


            ' AIRE "Z" (or "z", since comparison is text-based) maps to "intake". Any other value
            ' maps to "outtake".
            Dim dpCDD As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.CDDDataPointDTO With {
                    .Type = l("CODIGO"),
                    .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                    .AirVolume = l("CAUDAL"),
                    .OpenDamper = l("DS"),
                    .AirFlow = l("VZU"),
                    .PressureLoss = l("APT"),
                    .DrillPattern = l("MONTAJE"),
                    .SoundLevel = l("LWA"),
                    .Accesory = l("SK_CODIGO")
                }

            Dim extractCDD = New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.CDDBimService With {
                        .withBIMTrimble = superFrm.withBIMTrimble,
                        .idioma = idioma,
                        .dPoint = dpCDD
                    }


            ' The export needs both geometry lines and limits. Missing either ends the method with
            ' a plain message.
            If (Not extractCDD.HasGEOLines) Or (Not extractCDD.HasLimits) Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try

                ' Inside this block, an exception message containing "BIM" is reported as a
                ' product data problem. Any other exception is reported as a pipe communication
                ' problem.
                Dim bimJson As String = extractCDD.CreateExport(extractCDD.dPoint.Type)


                ' The JSON is written to rutaTemp before OutBIM sends it.
                Call saveBIMtest(extractCDD.dPoint.Type, bimJson, rutaTemp)

                Call OutBIM(bimJson, superFrm.withBIMLinear)
            Catch ex As Exception
                If (ex.Message.Contains("BIM")) Then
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


    Protected Sub actDatos(dgw As belvovia.controles.miDGW, tabla As DataTable)
        Try

            ' The sort is built only when there are rows. For example, misFiltros {"CAUDAL","LWA"}
            ' gives "CAUDAL,LWA". Errors here only show a message box.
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

    Public Sub Estilo(ByRef df As belvovia.controles.miDGW)
        ' Columns are cleared and rebuilt on every bind. Each miCol is constructed against df,
        ' with its field name, header, width, alignment and unit text.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)


        Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 20, True, controles.alin.Izquierda, "", True, True, Nothing, "", False)
        Dim colMontaje As New controles.miCol(df, "MONTAJE", "", 7, True, controles.alin.Izquierda, "", True, True, Nothing, "", False)
        Dim colCaudal As New controles.miCol(df, "CAUDAL", "", 7, True, controles.alin.Izquierda, "", True, True, Nothing, "", False)
        ' The flow column header reads Vzu for air type Z and Vab otherwise.
        Dim colVzu As New controles.miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, controles.alin.centro, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.centro, "[Pa]", True, False, Nothing, "", False)

        Dim colLwa As New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.centro, "[dB(A)]", True, False, Nothing, "", False)

        ' Each optional result column appears only when its input control's visibleGrid is True.
        If (txtX.visibleGrid) Then
            Dim colX As New controles.miCol(df, "X", "x+y", 30, False, controles.alin.centro, "[m]", True, False, Nothing, "", False)
        End If
        If (txtVMAX.visibleGrid) Then
            Dim colVmax As New controles.miCol(df, "VMAX", "Vmax", 30, False, controles.alin.centro, "[m/s]", True, False, Nothing, "", False)
        End If
        If (txtATK.visibleGrid) Then
            Dim colAtok As New controles.miCol(df, "ATOK", "ΔtK", 30, False, controles.alin.centro, "[k]", True, False, Nothing, "", False)
        End If
        If (txtXKR.visibleGrid) Then
            Dim colXkr As New controles.miCol(df, "XKR", "Xkr", 30, False, controles.alin.centro, "[m]", True, False, Nothing, "", False)
        End If
        If (txtI.visibleGrid) Then
            Dim colI As New controles.miCol(df, "I", "I", 30, False, controles.alin.centro, "", True, False, Nothing, "", False)
        End If
        If (txtTV.visibleGrid) Then
            Dim colTv As New controles.miCol(df, "TV", "TV", 30, False, controles.alin.centro, "", True, False, Nothing, "", False)
        End If


        ' Column widths are fitted to the right panel's current width.
        df.reCol(spcGrande.Panel2.Width)
    End Sub


    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            ' Any failure while moving, such as no current row, is ignored silently.
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim frReal As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(frReal)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' A double-click acts only when withBIMLinear is off and the click is on a cell; header
        ' clicks give index -1. After a Yes to message 5206, the current view row is passed to
        ' almacenCDD.cargaUno.
        If Not withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim quieroCrearnuevoProyecto As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            quieroCrearnuevoProyecto.ShowDialog()  'Quieres hacer un proyecto
            If quieroCrearnuevoProyecto.DialogResult = DialogResult.Yes Then almacenCDD.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            quieroCrearnuevoProyecto.Dispose()
        End If
    End Sub

    Public Sub CARGAFICHA(Lin As DataRow)
        Try

            ' CInt rounds to the nearest integer, with halves going to the even value, so 2.5
            ' shows as "2" and 3.5 as "4".
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")

            ' A zero value is shown blank instead of "0.0". For example, X = 2.47 shows "2.5", and
            ' X = 0 shows "".
            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If
            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                ' VMAX and TV use two decimals. The other optional values use one.
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin("ATOK")) = 0 Then
                rAtk.Text = ""
            Else
                rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            End If
            If CDbl(Lin("XKR")) = 0 Then
                rXkr.Text = ""
            Else
                rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            End If
            If CDbl(Lin("I")) = 0 Then
                rI.Text = ""
            Else
                rI.Text = CDbl(Lin("I")).ToString("#0.0")
            End If
            If CDbl(Lin("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If


        Catch ex As datos.Excepcion.clsError
            ' Errors are rethrown the same way as in GrabarLinea, so callers display them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub Navegar(file As String)
        Try
            ' A file path that does not exist is replaced by an empty string before navigating.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
