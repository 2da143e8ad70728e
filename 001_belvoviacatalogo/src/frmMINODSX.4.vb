Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion

' Calculation, store, project and BIM actions of frmMINODSX, written after frmCOMBIPIL's (the same
' ZenlaToC generation); the menu, limits, filters and reload of the form call them.
Partial Public Class frmMINODSX
    Inherits controles.frmBaseA

    Private Sub Calcula()
        Try
            ' The old table is emptied first, so the grid bound to it shows no rows while the new
            ' models are computed, and stays empty if the calculation fails.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            msjFiltro.Text = ""
            ' The filter is cleared on every calculation, so earlier filter text never narrows the
            ' new result.
            FILTRO("", "")
            ' The repaint lets the "calculating" message appear before the model work blocks the
            ' UI thread.
            Me.Refresh()

            ' fichaRevisada runs before the new calculator is built and filled.
            fichaRevisada()

            ' nuevoModelo is overridable, so a derived form such as frmMINOPAB gets its own
            ' calculator here without changing this method.
            iModel = nuevoModelo()
            iModel.Idioma = _idioma
            With iModel
                .TIPO = cmbTipo.SelectedValue
                ' A non-numeric size selection, such as an empty combo, is sent as 0.
                .NW = If(IsNumeric(cmbNW.SelectedValue), cmbNW.SelectedValue, 0)
                ' Vena is set through the clsBaseMino cast, so the calculator from nuevoModelo
                ' must be a clsBaseMino. Any other type raises an exception that the generic
                ' handler below shows.
                CType(iModel, ZenlaToC.Mino.clsBaseMino).Vena = cmbVena.SelectedValue
                .VZU = txtVZU.Text
                .LWA = txtLWA.Text
                .APT = txtAPT.Text
                .X = txtX.Text
                .Vmax = txtVMAX.Text
                .Atk = txtATK.Text
                .Xkr = txtXKR.Text
                .I = txtI.Text
                .Tv = txtTV.Text
                ' The product options must be set before misModelos runs. opciones is overridable,
                ' so each form sets only the options its own calculator takes.
                opciones()
                .misModelos()
                dtModels = .getModelos
            End With
            ' The total shows DefaultView.Count, the rows the view exposes, while the empty check
            ' below tests all rows.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count
            ' An empty result is raised as an exception, so message 5204 reaches the user through
            ' the generic handler and actDatos is skipped.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "MINODSX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>The calculator of the product (frmMINOPAB gives its own).</summary>
    Protected Overridable Function nuevoModelo() As ZenlaToC.Mino.IMino
        Return New ZenlaToC.Mino.clsMINODSX
    End Function

    ''' <summary>The options of the product that its calculator takes (frmMINOPAB has its own).</summary>
    Protected Overridable Sub opciones()
        ' frmMINOPAB overrides this method, so its calculator never goes through this IMinoDSX
        ' cast.
        With CType(iModel, ZenlaToC.Mino.IMinoDSX)
            .ColorLamas = cmbColorLama.SelectedValue
            .Placa = cmbPlaca.SelectedValue
            .DireccionVena = cmbDireccion.SelectedValue
            .Conexion = cmbConexion.SelectedValue
            .Accesorios = cmbAccesorios.SelectedValue
            .Fijacion = cmbFijacion.SelectedValue
        End With
    End Sub

    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                ' The sort is applied only to a non-empty table. misFiltros is joined into a
                ' DataView sort string, for example {"A", "B DESC"} becomes "A,B DESC".
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            Estilo(dgw)
            ' The columns are rebuilt before the table is bound.
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub Estilo(ByRef df As miDGW)
        ' The columns are rebuilt from scratch on each call. Only TIPO and NW are always present,
        ' and every value column depends on its input box being flagged visibleGrid.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim colTipo As New miCol(df, "TIPO", "Mod.", 50, True, 0, "", True, True, Nothing, "", False)
        Dim colNW As New miCol(df, "NW", "NW", 40, True, 0, "", True, True, Nothing, "", False)
        If txtVZU.visibleGrid Then Dim colVzu = New miCol(df, "VZU", "Vzu", 30, False, 0, "[m³/h]", True, False, Nothing, "", False)
        If txtAPT.visibleGrid Then Dim colApt = New miCol(df, "APT", "Δpt", 35, False, 0, "[Pa]", True, False, Nothing, "", False)
        If txtLWA.visibleGrid Then Dim colLwa = New miCol(df, "LWA", "Lwa", 35, False, 0, "[dB(A)]", True, False, Nothing, "", False)
        If txtX.visibleGrid Then Dim colX = New miCol(df, "X", "x+y", 25, False, 0, "[m]", True, False, Nothing, "", False)
        If txtVMAX.visibleGrid Then Dim colVmax = New miCol(df, "VMAX", "Vmax", 25, False, 0, "[m]", True, False, Nothing, "", False)
        If txtATK.visibleGrid Then Dim colAtk = New miCol(df, "ATK", "ΔtK", 25, False, 0, "[k]", True, False, Nothing, "", False)
        If txtXKR.visibleGrid Then Dim colXkr = New miCol(df, "XKR", "Xkr", 25, False, 0, "[m]", True, False, Nothing, "", False)
        If txtI.visibleGrid Then Dim colI = New miCol(df, "I", "I", 30, False, 0, "", True, False, Nothing, "", False)
        If txtTV.visibleGrid Then Dim colTV = New miCol(df, "TV", "TV", 35, False, 0, "", True, False, Nothing, "", False)
        ' Widths are fitted after all optional columns exist, using the data panel width less 15.
        df.reCol(pnDatos.Width - 15)
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A missing file navigates to an empty address, which leaves the viewer blank instead
            ' of raising an error.
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim frm As Control = New frmComfort
            frm.Show()
            frm.Focus()
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>No BIM export is defined for the minos; the user is told so.</summary>
    Private Sub shootMINO(l As DataRow)
        MsgBox("Not available BIM data for this product")
    End Sub

    Private Sub InformaMINODSX()
        Try
            ' The grid's row index is used as a position in dtModels.DefaultView, which relies on
            ' the grid listing the view's rows in the same order.
            Dim ficha As New frmFichaMINO(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, producto)
            ficha.Show()
            ficha.BringToFront()
            ficha.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub dgModels_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Header clicks have index -1 and are ignored. The row is stored only when the dialog
        ' answers Yes.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim frmAviso As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
            frmAviso.ShowDialog()
            If frmAviso.DialogResult = DialogResult.Yes Then
                almacenMINODSX.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            End If
            frmAviso.Dispose()
        End If
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A stale project id is reset to 0 so the user is asked to open a project. Saving
            ' stops if none is open after the dialog.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim frm As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                frm.ShowDialog()
                frm.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The line must be locked before the line form opens. If the lock fails, message 930
            ' is shown and nothing is written.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                ' A price is carried over only when an existing line (nonzero linProyecto) is
                ' edited. A new line starts at 0.
                Dim preci As Double = IIf(linProyecto <> 0, precio, 0)
                Dim frm As New frmProyectoLinea(Pos1, Pos2, Lin("CODIGO"), Lin("TEXTO"), Observa, Unidades, preci, False, producto, Lin)
                frm.ShowDialog()
                If frm.estado Then
                    ' When an existing line is edited, answering Yes releases its lock and sets
                    ' linProyecto to 0, so FichaLin below receives 0 instead of the edited line
                    ' number.
                    If linProyecto <> 0 Then
                        Dim frmA As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        frmA.ShowDialog()
                        If frmA.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        frmA.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frm.txtPos1.Text, frm.txtPos2.Text, frm.txtArticulo.Text, frm.txtDescripcion.Text, frm.txtUnidades.Text, frm.txtPrecio.Text, producto,
                         frm.txtObservaciones.Text, "", filaXML(Lin), "", frm.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                frm.Dispose()
                Finally
                ' The unlock runs whether or not the line form was accepted.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch dt As clsError
            ' Errors are rethrown here instead of shown, so the caller displays them.
            Throw dt
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
End Class
