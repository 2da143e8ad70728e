' Part of a configurator form for the "DO" product. Calcula copies the input fields into a ZenlaTo
' clsDO model, runs its search and binds the resulting table to the dgModels grid. Moving through
' that grid fills the result labels through CARGAFICHA. GrabarLinea saves a chosen row as a
' project line while that line is locked, and shootDO turns a row into a BIM data point and
' exports it. The dtModels table, misFiltros, linProyecto and the one-shot miNW and miNwCode
' values are shared between these paths, so Calcula must fill dtModels before the row handlers
' have anything to act on.
Option Compare Text
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.catalogo.cosas
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.SLDTO


Partial Public Class frmDO
    Inherits belvovia.controles.frmBaseA

    Private Sub GrabarLinea(ByVal Lin As DataRow)

        Try

            ' An active project ID that fails okProyecto is reset to 0. The user is then warned
            ' and offered the project dialog, and saving stops if no project was chosen there.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim p As New frmAvisoNw(SacaError("202", textosTB), "", frmAvisoNw.TipoAviso.Informacion, 1, Nothing)
                p.ShowDialog() : p.Dispose()
                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Exit Sub
                End If
            End If
            ' codeRefresh is checked against the grid's current row, not against Lin, and any
            ' failure ends the save.
            If Not codeRefresh(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, Me._nwCode) Then
                Exit Sub
            End If
            ' The project line is locked before the edit dialog opens, and the Finally unlocks it
            ' on every exit path. It unlocks whatever linProyecto holds at that moment, which may
            ' be 0 after the question below.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
              Try
                Dim mCodigo As String = Lin("CODIGO")
                Dim mTexto As String = Lin("TEXTO")
                ' Only an existing line (linProyecto not 0) carries its stored price into the
                ' dialog; a new line starts at price 0.
                Dim mPrecio As Double = IIf(linProyecto <> 0, precio, 0)

                Using p As New frmProyectoLinea(pos1, pos2, mCodigo, mTexto, observa, unidades, mPrecio, False, "DO", Lin)
                p.ShowDialog()

                If p.estado Then
                    If linProyecto <> 0 Then
                        Using preg As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", frmAvisoNw.TipoAviso.Preguntar, 1, Nothing)
                            preg.ShowDialog()
                            If preg.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' The saved fields come from the dialog's text boxes, except the trimmed TIPO
                    ' column and the whole row, which is serialized through varios.filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, p.txtPos1.Text, p.txtPos2.Text, p.txtArticulo.Text,
                                       p.txtDescripcion.Text, p.txtUnidades.Text, p.txtPrecio.Text, Lin("TIPO").ToString.Trim,
                                       p.txtObservaciones.Text, "", varios.filaXML(Lin), "", p.comercialXML)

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

    ''' <summary>
    ''' Opens a new frmComfort without blocking, and reports any failure through msgError instead of
    ''' throwing.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim nf As Control = New frmComfort
            nf.Show() : nf.Focus()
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
            ' The old rows are cleared and the form is repainted so that the "calculating" message
            ' shows while the search runs.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Me.Refresh()
            fichaRevisada()

            iModel = New ZenlaTo.Difusores.clsDO
            iModel.Idioma = _idioma
            iModel.TIPO = cmbTipo.SelectedValue
            ' miNW is used once: it is handed to the model and then reset to 0, so the next
            ' calculation does not reuse it.
            iModel.NW = miNW : miNW = 0
            iModel.Aire = cmbAire.SelectedValue
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' An empty miNwCode falls back to codigoOn(); either way, miNwCode is cleared after
            ' one use.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode) : miNwCode = ""
            iModel.misModelos()

            Dim miFiltro As String
            ' The current row filter is saved before dtModels is replaced, so rFiltro can apply it
            ' to the new table. If that fails, the filter label and the filter are cleared.
            miFiltro = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(miFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            ' The count comes from DefaultView, so it reflects the filter. For example, 40 rows
            ' with 12 passing the filter show 12.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
            ' An empty result throws, so the catch below reports it and the grid is not rebound.
            If dtModels.Rows.Count <= 0 Then
                Throw New System.Exception(SacaError("5204", textosTB))
            End If
            actDatos(dgModels, dtModels)

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub shootDO(ByVal l As DataRow)
        Try

            ' Unlike GrabarLinea, this passes True to codeRefresh, along with the clicked row
            ' itself.
            If Not codeRefresh(l, True) Then
                Exit Sub
            End If
            Dim dp As New DODataPointDTO
            With dp
                .Type = l("CODIGO")
                .NW = l("NW")
                ' An AIRE value of "Z" maps to "intake" and every other value maps to "outtake";
                ' Estilo uses the same test to pick the Vzu or Vab header.
                .AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
                .OpenDamper = l("DS")
                .AirFlow = l("VZU")
                .PressureLoss = l("APT")
                .SoundLevel = l("LWA")
                .Accesory = l("SK_CODIGO")
            End With

            Dim bimService As New DOBimService
            bimService.withBIMTrimble = superFrm.withBIMTrimble
            bimService.idioma = superFrm.idioma
            bimService.dPoint = dp
            ' Either missing GEO lines or missing limits stops the export. Because Or does not
            ' short-circuit, both checks always run.
            If Not bimService.HasGEOLines() Or Not bimService.HasLimits() Then
                MsgBox("Not available BIM data for this product")

                Exit Sub
            End If

            Try
                ' The export is written to rutaTemp and then sent out. Failures are sorted only by
                ' whether the exception message contains "BIM".
                Dim BIMExport = bimService.CreateExport(bimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, BIMExport, rutaTemp)
                ServicioGlobal.OutBIM(BIMExport, superFrm.withBIMLinear)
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
    Protected Sub actDatos(ByVal dgw As miDGW, tabla As DataTable)
        Try
            ' The sort is applied only to a non-empty table. It joins misFiltros with commas, so
            ' {"TIPO","NW"} gives "TIPO,NW". Estilo runs before binding so that the columns
            ' already exist.
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are rebuilt from scratch each time. The first five always appear; each optional
    ''' column appears only when its input box has visibleGrid set. reCol then fits the columns to
    ''' the width of the right-hand panel.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim x = New miCol(df, "TIPO", "Mod.", 30, True, alin.centro, "", True, True, Nothing, "", False)
        x = New miCol(df, "NW", "NW", 30, True, alin.derecha, "", True, True, Nothing, "", False)
        x = New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.izquierda, "[m³/h]", True, False, Nothing, "", False)
        x = New miCol(df, "APT", "Δpt", 30, False, alin.izquierda, "[Pa]", True, False, Nothing, "", False)
        x = New miCol(df, "LWA", "Lwa", 30, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)

        If txtX.visibleGrid Then
            x = New miCol(df, "X", "x", 30, False, alin.izquierda, "[m]", True, False, Nothing, "", False)
        End If
        If txtY.visibleGrid Then
            x = New miCol(df, "Y", "y", 30, False, alin.izquierda, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid Then
            x = New miCol(df, "VMAX", "Vmax", 30, False, alin.izquierda, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid Then
            x = New miCol(df, "ATOK", "ΔtK", 30, False, alin.izquierda, "[k]", True, False, Nothing, "", False)
        End If
        If txtXKR.visibleGrid Then
            x = New miCol(df, "XKR", "Xkr", 30, False, alin.izquierda, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid Then
            x = New miCol(df, "I", "I", 30, False, alin.izquierda, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid Then
            x = New miCol(df, "TV", "TV", 30, False, alin.izquierda, "", True, False, Nothing, "", False)
        End If
        df.reCol(spcGrande.Panel2.Width)
    End Sub


    ''' <summary>
    ''' The row is read through DefaultView by grid index so that it matches the filtered and sorted
    ''' order. Any error while filling the labels is silently ignored.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count > 0 Then
                Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
                CARGAFICHA(l)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Double-click does nothing when withBIMLinear is set. Otherwise, after confirmation, the
        ' grid's current row (not e.RowIndex) is passed to almacenDOSR.cargaUno.
        If Not superFrm.withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim p As New frmAvisoNw(SacaError("5206", textosTB), "", frmAvisoNw.TipoAviso.Confirmar, 1, Nothing)
                p.ShowDialog()
                If p.DialogResult = DialogResult.Yes Then
                    almacenDOSR.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                End If
                p.Dispose()
            End If
        End If
    End Sub
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            ' Integer fields are rounded by CInt before formatting. In each optional field, 0
            ' shows as blank; for example, VMAX 1.5 shows as "1.50" and X 2 shows as "2.0".
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")
            If CDbl(Lin("X")) = 0 Then rX.Text = "" Else rX.Text = CDbl(Lin("X")).ToString("#0.0")
            If CDbl(Lin("Y")) = 0 Then rY.Text = "" Else rY.Text = CDbl(Lin("Y")).ToString("#0.0")
            If CDbl(Lin("VMAX")) = 0 Then rVmax.Text = "" Else rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            If CDbl(Lin("ATOK")) = 0 Then rAtk.Text = "" Else rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            If CDbl(Lin("XKR")) = 0 Then rXkr.Text = "" Else rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            If CDbl(Lin("I")) = 0 Then rI.Text = "" Else rI.Text = CDbl(Lin("I")).ToString("#0.0")
            If CDbl(Lin("TV")) = 0 Then rTv.Text = "" Else rTv.Text = CDbl(Lin("TV")).ToString("#0.00")

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' A path that does not exist is replaced with an empty string before navigating, rather than
    ''' raising an error.
    ''' </summary>
    Private Sub Navegar(ByVal [file] As String)
        Try
            [file] = If(IO.File.Exists([file]), [file], "")
            visorHtml.Navigate([file])
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
