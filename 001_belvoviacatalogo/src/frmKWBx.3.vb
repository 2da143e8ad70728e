' Handles the results grid of the KWB model calculation: it collects the form inputs, runs the
' model search, and lets the user save the selected model as a project line. Calcula fills a
' clsKWB from the controls, reads its result table into dtModels, and hands it to actDatos, which
' sorts it and calls Estilo to rebuild the grid columns. Moving the grid cursor loads the chosen
' row into the detail sheet, and double-clicking offers to store that row. GrabarLinea needs an
' active project and a successful line lock before it writes anything, and it releases the lock in
' its Finally block.
Imports ZenlaToC.KWB
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports BELVOVIA.PIM.API.Client
Imports belvovia.catalogo.cosas
Imports BELVOVIA.Luft.Documentation.API.Client
Imports BELVOVIA.Calculators.Extensions

Partial Public Class frmKWBx
    Inherits belvovia.controles.frmBaseA


    Private Sub GrabarLinea(Lin As DataRow)
        Try
            ' A project ID that okProyecto rejects is reset to 0, so the next check treats it as
            ' missing and asks the user to pick a project.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim frmAyu As New frmAvisoNw(SacaError("202", superFrm.textosTB))
                frmAyu.ShowDialog()
                frmAyu.Dispose()
                cosas.abreProDia(Me)
                ' If the user closes the project dialog without choosing a project, nothing is
                ' saved.
                If frmContainer.ProActID = 0 Then Return
            End If

            ' The grid shows the sorted DefaultView, so its row index is mapped through that view
            ' and not through dtModels.Rows.
            Dim miRow As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            ' If codeRefresh fails for the selected row, the save stops before any line is locked.
            If Not codeRefresh(miRow, _nwCode) Then Return

            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Ref As String = Lin("CODIGO") & " | " & Lin("SK_CODIGO")

                Dim texto As String = Lin("TEXTO") & vbCrLf & vbCrLf & Lin("SK_TEXTO")

                ' The stored price is carried over only when an existing line (linProyecto <> 0)
                ' is being edited; a new line starts at 0.
                Dim precioLinea As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using frm As New frmProyectoLinea(Pos1, Pos2, Ref, texto, Observa, Unidades, precioLinea, False, "KWB", Lin)
                frm.ShowDialog()
                If frm.estado Then

                    ' When editing an existing line, answering Yes to this question unlocks it and
                    ' sets linProyecto to 0, so FichaLin writes a new line and the old one stays
                    ' as it was.
                    If linProyecto <> 0 Then
                        Dim aviso As Form = New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", , 3)

                        aviso.ShowDialog()

                        If aviso.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        aviso.Dispose()
                    End If

                    ' Writes the values from the line dialog, together with the full source row
                    ' serialized by filaXML, to the line identified by linProyecto.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frm.txtPos1.Text, frm.txtPos2.Text, frm.txtArticulo.Text, frm.txtDescripcion.Text, frm.txtUnidades.Text, frm.txtPrecio.Text, "KWB", frm.txtObservaciones.Text, "", varios.filaXML(Lin), "", frm.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using

                Finally
                ' Runs whether the dialog was confirmed, cancelled or failed, so the line lock is
                ' always given back.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' Another holder already has the lock on this line, so only an error message is
                ' shown.
                msgError(SacaError("930", superFrm.textosTB))
            End If

        Catch ex As clsError
            ' clsError is passed on unchanged; any other exception is wrapped in objError before
            ' it is thrown, so callers only ever receive clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            ' The form is opened without a modal dialog, so the user can keep using this form
            ' while it is open.
            Dim miForm As Control = New frmComfort
            miForm.Show()
            miForm.Focus()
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
            ' The old results and filter text are cleared first, so a failed calculation does not
            ' leave an earlier result set on screen.
            dtModels.Clear()

            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            msjFiltro.Text = ""
            FILTRO("", "")
            Me.Refresh()
            fichaRevisada()

            iModel = New clsKWB
            iModel.Idioma = Me._idioma
            iModel.TIPO = cmbTipo.SelectedValue
            iModel.Aire = cmbAire.SelectedValue

            iModel.PosicionLamas = cmbLamasPos.SelectedValue
            iModel.Ranuras = miRa
            ' miRa is used for one calculation only; resetting it means later runs send 0 unless
            ' it is set again.
            miRa = 0
            iModel.Largo = txtL.Text
            iModel.VZU = txtVZU.Text
            iModel.VAB = txtVAB.Text
            iModel.LWA = txtLWAZU.Text
            iModel.APTzu = txtAPTZU.Text
            iModel.APTab = txtAPTAB.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atk = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Ath = txtATH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' A pending code in miNwCode takes priority over codigoOn() and is cleared once it has
            ' been used, like miRa.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""

            iModel.misModelos()
            dtModels = iModel.getModelos

            If iModel.VolumenMal Then
                msgError(SacaError("5261", superFrm.textosTB))
            End If

            ' The total uses DefaultView.Count, so it counts the rows that remain after any view
            ' filter is applied.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)

            ' An empty result is thrown as a plain Exception, so the general Catch below reports
            ' it and the grid is not bound.
            If Not dtModels.Rows.Count > 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))

            actDatos(dgModels, dtModels)

        Catch ex As clsError

            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "KWB"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try
            ' The sort is applied only when there are rows; misFiltros holds the column names,
            ' which are joined with commas into a DataView sort expression.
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
    ''' Rebuilds every column from scratch on each bind. The flow columns depend on the air type in
    ''' cmbAire: "Z" gives supply volume and pressure, "A" gives extract volume and pressure, and
    ''' "ZA" gives both plus separate sound levels for each.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)


        Dim Mod_ = New miCol(df, "MODELO", "Mod.", 40, True, alin.izquierda, "", True, True, Nothing, "", False)

        Dim Ranuras = New miCol(df, "RANURAS", "S", 20, True, alin.izquierda, SacaError("RANURAS", superFrm.textosTB), True, True, Nothing, "", False)

        If cmbAire.SelectedValue.Equals("Z") Then
            Dim VZU = New miCol(df, "VZU", "Vzu", 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
            Dim APTZU = New miCol(df, "APTZU", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)


        End If

        If cmbAire.SelectedValue.Equals("A") Then
            Dim VAB = New miCol(df, "VAB", "Vab", 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
            Dim APTAB = New miCol(df, "APTAB", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)


        End If

        If cmbAire.SelectedValue.Equals("ZA") Then
            Dim VZU = New miCol(df, "VZU", "Vzu", 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
            Dim APTZU = New miCol(df, "APTZU", "Δpt(zu)", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
            Dim LWAzu = New miCol(df, "LWAzu", "Lwa(zu)", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
            Dim VAB = New miCol(df, "VAB", "Vab", 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
            Dim APTAB = New miCol(df, "APTAB", "Δpt(ab)", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
            Dim LWAab = New miCol(df, "LWAab", "Lwa(ab)", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
        End If
        ' Each optional column below is added when its input box is marked visibleGrid, or when
        ' its values across all result rows add up to more than zero. For example, if every X is 0
        ' and txtX is not visibleGrid, the x column is left out.
        Dim LWA = New miCol(df, "LWA", "LwaG", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
        If txtX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            Dim x = New miCol(df, "X", "x", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtY.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
            Dim Y = New miCol(df, "Y", "y", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim VMAX = New miCol(df, "VMAX", "Vmax", 30, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATK")) > 0 Then
            Dim ATK = New miCol(df, "ATK", "ΔtK", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False)
        End If
        If txtXKR.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
            Dim XKR = New miCol(df, "XKR", "Xkr", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtATH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATH")) > 0 Then
            Dim ATH = New miCol(df, "ATH", "Δt", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim I = New miCol(df, "I", "I", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim TV = New miCol(df, "TV", "TV", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If


        ' Column widths are fitted to the width of the panel that holds the grid.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    ''' <summary>
    ''' Each change of the current cell reloads the detail sheet for the selected row; any exception
    ''' raised here is discarded and not reported.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count > 0 Then
                Dim miRow As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row

                CARGAFICHA(miRow)

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' A negative row or column index means a header was clicked, so only double-clicks on data
        ' cells ask for confirmation.
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0) Then
            Dim miForm As New frmAvisoNw(SacaError("5206", superFrm.textosTB), , 1)

            miForm.ShowDialog()
            If miForm.DialogResult = DialogResult.Yes Then
                almacenCOMBI.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            End If
            Call miForm.Dispose()
        End If
    End Sub
End Class
