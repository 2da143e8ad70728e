' Runs the PIL selection. Calcula loads the combos and input boxes into a new clsPIL, takes back
' its model table, keeps the previous row filter where it still applies, and binds the grid
' through actDatos and Estilo. Moving the current cell fills the result labels through CARGAFICHA,
' and a double click offers to store the row. GrabarLinea writes the chosen row into the active
' project, and shootPIL sends a row to a BIM export. Both GrabarLinea and shootPIL first pass the
' code check in codeRefresh.
Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles
Imports belvovia.datos

''' <summary>
''' The PIL form's calculation, grid, data labels, project line and BIM export, after the DQJF form.
''' </summary>
Partial Public Class frmPIL
    Inherits belvovia.controles.frmBaseA

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' If okProyecto rejects the active project id, the id is reset to 0, the user is
            ' warned and asked to open a project, and the save stops if none is chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim aviso As New frmAvisoNw(SacaError("202", controles.superFrm.textosTB))
                aviso.ShowDialog()
                aviso.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' codeRefresh runs on the grid's current row; if it returns False, the code dialog
            ' failed or was cancelled and nothing is saved.
            Dim l As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim codigo As String, Texto As String, dblPrecio As Double
            ' The project line is locked before editing, and the Finally below releases it on
            ' every path out of the dialog. If the lock fails, message 930 is shown instead.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) = True Then
                Try
                codigo = Lin.Item("CODIGO")
                Texto = Lin.Item("TEXTO")
                ' A price is passed only when editing an existing line, that is, when linProyecto
                ' is nonzero; a new line starts at 0.
                dblPrecio = IIf(CBool(linProyecto), CDbl(precio), 0)

                Using fichaLin As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, codigo, Texto, Observa, Unidades, dblPrecio, False, "PIL", Lin)
                fichaLin.ShowDialog()

                If fichaLin.estado Then
                    ' For an existing line the user is asked whether to save it as a new one. Yes
                    ' releases the old line's lock and sets linProyecto to 0, so FichaLin below
                    ' receives 0 instead of the old line id.
                    If CBool(linProyecto) Then
                        Using aviso As New frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) + "?", "", 3)
                            aviso.ShowDialog()
                            If aviso.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using

                    End If
                    ' The model row is stored as XML alongside the fields edited in the dialog.
                    ' CDbl parses the units and price from text and throws on non-numeric input.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, fichaLin.txtPos1.Text, fichaLin.txtPos2.Text, fichaLin.txtArticulo.Text, fichaLin.txtDescripcion.Text, CDbl(fichaLin.txtUnidades.Text), CDbl(fichaLin.txtPrecio.Text), Lin.Item("TIPO").ToString.Trim(), fichaLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", fichaLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' After a Yes to the question above, this call receives 0 rather than the old line
                ' id.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new frmComfort window without waiting for it; errors are shown to the user rather
    ''' than thrown.
    ''' </summary>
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
            ' The old results are cleared and Refresh paints the waiting message before the checks
            ' run, so it is visible while the calculation works.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB)
            Refresh()
            ' fichaRevisada throws on invalid input, which skips the whole calculation and ends in
            ' the handlers below.
            fichaRevisada()
            iModel = New clsPIL
            iModel.Idioma = _idioma
            iModel.TIPO = cmbTipo.SelectedValue
            iModel.Caudal = cmbCaudal.SelectedValue
            ' miNW applies to this run only and is then reset to 0; miNwCode, _SK and _SKTexto
            ' below are consumed and cleared the same way, so values set by a reload affect a
            ' single calculation.
            iModel.NW = miNW
            miNW = 0
            iModel.NWx = 0
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.Aire = cmbAire.SelectedValue
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' With no code left by a reload, codigoOn builds the default code from the current
            ' selections.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.SK = _SK
            _SK = ""
            iModel.SKTexto = _SKTexto
            _SKTexto = ""
            iModel.misModelos()
            ' The filter is read before dtModels is replaced. rFiltro tries to reapply it to the
            ' new table, and if it returns False the filter and its label are cleared.
            Dim f As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            Dim modificadores = iModel.getDifusores
            If Not rFiltro(f, dtModels) Then
                msjFiltro.Text = ""
                FILTRO()
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
            ' An empty result raises message 5204 after the count is shown, so the grid is not
            ' rebound.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "PIL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootPIL(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim myDif As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.PILDataPointDTO()
            myDif.Type = l("CODIGO")
            myDif.NW = l("NW")
            ' An AIRE value of Z maps to intake; any other value maps to outtake.
            myDif.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            myDif.OpenDamper = l("COMPUERTA")
            myDif.AirFlow = l("VZU")
            myDif.PressureLoss = l("APT")
            myDif.SoundLevel = l("LWA")
            myDif.Accesory = l("SK_CODIGO")
            Dim PILService As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.PILBimService
            PILService.withBIMTrimble = superFrm.withBIMTrimble
            PILService.idioma = superFrm.idioma
            PILService.dPoint = myDif
            With PILService
                ' Export happens only when the service reports both geometry lines and limits. Or
                ' evaluates both checks before testing.
                If Not .HasGEOLines Or Not .HasLimits() Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If
                Try
                    ' Export errors are classified by their text: a message containing BIM counts
                    ' as a data problem and anything else as a communication problem. Neither
                    ' reaches the outer handlers.
                    Dim rPath As String = .CreateExport(.dPoint.Type)
                    saveBIMtest(.dPoint.Type, rPath, rutaTemp)
                    OutBIM(rPath, superFrm.withBIMLinear)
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

    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try
            ' Sorting by the filterable columns is applied only to a non-empty table; Estilo
            ' rebuilds the columns before the table is bound.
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

    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.left, "", True, True, Nothing, "", False)
        Dim colNw As New miCol(df, "NW", "NW", 30, True, alin.right, "", True, True, Nothing, "", False)
        ' The flow header reads Vzu for air mode Z and Vab otherwise.
        Dim colVzu As New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.center, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.center, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.center, "[dB(A)]", True, False, Nothing, "", False)
        If txtX.visibleGrid Then
            Dim colX As New miCol(df, "X", "x", 30, False, alin.center, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.center, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid Then
            Dim colAtk As New miCol(df, "ATOK", "Δtk", 30, False, alin.center, "[k]", True, False, Nothing, "", False)
        End If
        If txtXKR.visibleGrid Then
            Dim colXkr As New miCol(df, "XKR", "xkr", 30, False, alin.center, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.center, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.center, "", True, False, Nothing, "", False)
        End If


        ' Column widths are recalculated for the current width of the grid's panel.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Return
            ' The grid row index is looked up in the DefaultView, which follows the current sort
            ' and filter. Errors are swallowed, so moving the cell never shows a message.
            Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            Me.CARGAFICHA(Lin)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Storing is offered only when the linear BIM option is off and the double click is on a
        ' data cell, not a header.
        If Not belvovia.controles.superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim aviso As New frmAvisoNw(MyBase.SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()
            If aviso.DialogResult = DialogResult.Yes Then
                Me.almacenPIL.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            aviso.Dispose()
        End If
    End Sub

    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            ' VZU, LWA and APT are always shown as whole numbers. The other values are left blank
            ' when 0 and otherwise rounded to their pattern, so an X of 2.36 shows as 2.4.
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            If CDbl(Lin.Item("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin.Item("X")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                rVmax.Text = CDbl(Lin.Item("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin.Item("ATOK")) = 0 Then
                rAtk.Text = ""
            Else
                rAtk.Text = CDbl(Lin.Item("ATOK")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("XKR")) = 0 Then
                rXkr.Text = ""
            Else
                rXkr.Text = CDbl(Lin.Item("XKR")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("I")) = 0 Then
                rI.Text = ""
            Else
                rI.Text = CDbl(Lin.Item("I")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin.Item("TV")).ToString("#0.00")
            End If

        Catch exA As Excepcion.clsError
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError

        End Try

    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A file that does not exist navigates to an empty address instead of raising an
            ' error.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch exA As Excepcion.clsError
            MyBase.msgError(exA)
        Catch ex As Exception
            MyBase.objError.MsgAnexo = "Configurador"
            MyBase.objError.Excepcion = ex
            MyBase.msgError(MyBase.objError)
        End Try
    End Sub

End Class
