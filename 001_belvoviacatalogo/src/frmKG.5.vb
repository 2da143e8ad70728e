' Lists catalogue models in a grid, shows the selected model's values in a detail panel, and
' checks the form's input fields before use. Estilo rebuilds the grid columns from dtModels;
' moving the current cell sends the underlying row to CARGAFICHA, and a double click can load that
' row through almacenKG after a confirmation dialog. fichaRevisada calls limitesForm first and
' then checks each non-zero field against its limits, stopping at the first failure. Errors from
' CARGAFICHA and fichaRevisada reach the caller as clsError, using the shared objError for any
' other exception.
Option Compare Text

Imports belvovia.controles

Partial Public Class frmKG
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Clears df and builds its columns again. The TIPO, H, L, VZU, APT and LWA columns are always
    ''' added. Each other column is added only when its input field has visibleGrid set or its
    ''' dtModels values sum to more than zero. For example, if every row has X = 0 and
    ''' txtX.visibleGrid is false, the x column is left out. Column widths are then fitted with
    ''' reCol.
    ''' </summary>
    Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim miCol As belvovia.controles.miCol

        miCol = New belvovia.controles.miCol(df, "TIPO", "Mod.", 30, True, belvovia.controles.alin.centro, "", True, True, Nothing, "", False)

        miCol = New belvovia.controles.miCol(df, "H", "H", 30, True, belvovia.controles.alin.dcha, "", True, True, Nothing, "", False)
        miCol = New belvovia.controles.miCol(df, "L", "L", 30, True, belvovia.controles.alin.dcha, "", True, True, Nothing, "", False)

        ' The header reads "Vzu" when cmbAire's selected value is "Z" and "Vab" otherwise. Under
        ' Option Compare Text this comparison also ignores case.
        miCol = New belvovia.controles.miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.izq, "[m³/h]", True, False, Nothing, "", False)
        miCol = New belvovia.controles.miCol(df, "APT", "Δpt", 30, False, alin.izq, "[Pa]", True, False, Nothing, "", False)
        miCol = New belvovia.controles.miCol(df, "LWA", "Lwa", 30, False, alin.izq, "[dB(A)]", True, False, Nothing, "", False)

        If txtX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("X")) > 0 Then miCol = New belvovia.controles.miCol(df, "X", "x", 30, False, alin.izq, "[m]", True, False, Nothing, "", False)

        If txtY.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then miCol = New belvovia.controles.miCol(df, "Y", "y", 30, False, alin.izq, "[m]", True, False, Nothing, "", False)

        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then miCol = New belvovia.controles.miCol(df, "VMAX", "Vmax", 30, False, alin.izq, "[m/s]", True, False, Nothing, "", False)

        If txtATK.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then miCol = New belvovia.controles.miCol(df, "ATOK", "ΔtK", 30, False, alin.izq, "[k]", True, False, Nothing, "", False)

        If txtXKR.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then miCol = New belvovia.controles.miCol(df, "XKR", "Xkr", 30, False, alin.izq, "[m]", True, False, Nothing, "", False)

        If txtATH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then miCol = New belvovia.controles.miCol(df, "ATOH", "Δth", 30, False, alin.izq, "[k]", True, False, Nothing, "", False)
        If txtYH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then miCol = New belvovia.controles.miCol(df, "YH", "Yh", 30, False, alin.izq, "[m]", True, False, Nothing, "", False)

        If txtI.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("I")) > 0 Then miCol = New belvovia.controles.miCol(df, "I", "I", 30, False, alin.izq, "", True, False, Nothing, "", False)
        If txtTV.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then miCol = New belvovia.controles.miCol(df, "TV", "TV", 30, False, alin.izq, "", True, False, Nothing, "", False)

        ' Run after all columns exist so the fitting covers every column, using the panel width
        ' less 12.
        df.reCol(spcGrande.Panel2.Width - 12)

    End Sub
    ''' <summary>
    ''' Fires whenever the current cell changes and refreshes the detail panel. Any exception is
    ''' swallowed, so a failed refresh leaves the previous values in place.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            ' With no rows there is no current row to read, so the panel is not touched.
            If dtModels.Rows.Count <= 0 Then Exit Sub

            ' Reads through DefaultView so the grid's row index maps to the right DataRow when the
            ' view is sorted or filtered.
            Dim r As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            Me.CARGAFICHA(r)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Only acts when withBIMLinear is off and the click is on a data cell. Header clicks carry
        ' a row or column index of -1.
        If Not superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim f As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            f.ShowDialog()
            ' The row is loaded only when the dialog returns Yes. The dialog is disposed whatever
            ' the answer.
            If f.DialogResult = DialogResult.Yes Then almacenKG.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            f.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Copies one model row into the read-only result fields. VZU, LWA and APT are rounded with
    ''' CInt, which rounds halves to even: 2.5 shows as "2". For every other value, zero shows as an
    ''' empty box instead of "0".
    ''' </summary>
    Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")

            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            ' "#0.0#" keeps one or two decimals: 1.5 shows "1.5" and 1.256 shows "1.26". VMAX and
            ' TV use "#0.00", which always shows two.
            If CDbl(Lin.Item("X")) = 0 Then rX.Text = "" Else rX.Text = CDbl(Lin.Item("X")).ToString("#0.0#")
            If CDbl(Lin.Item("Y")) = 0 Then rY.Text = "" Else rY.Text = CDbl(Lin.Item("Y")).ToString("#0.0#")
            If CDbl(Lin.Item("VMAX")) = 0 Then rVmax.Text = "" Else rVmax.Text = CDbl(Lin.Item("VMAX")).ToString("#0.00")
            If CDbl(Lin.Item("ATOK")) = 0 Then rAtk.Text = "" Else rAtk.Text = CDbl(Lin.Item("ATOK")).ToString("#0.0")
            If CDbl(Lin.Item("XKR")) = 0 Then rXkr.Text = "" Else rXkr.Text = CDbl(Lin.Item("XKR")).ToString("#0.0")
            If CDbl(Lin.Item("ATOH")) = 0 Then rATH.Text = "" Else rATH.Text = CDbl(Lin.Item("ATOH")).ToString("#0.0")
            If CDbl(Lin.Item("YH")) = 0 Then rYH.Text = "" Else rYH.Text = CDbl(Lin.Item("YH")).ToString("#0.0")
            If CDbl(Lin.Item("I")) = 0 Then rI.Text = "" Else rI.Text = CDbl(Lin.Item("I")).ToString("#0.0")
            If CDbl(Lin.Item("TV")) = 0 Then rTv.Text = "" Else rTv.Text = CDbl(Lin.Item("TV")).ToString("#0.00")

        Catch ex As belvovia.datos.Excepcion.clsError
            ' A clsError already carries its details, so it is passed on unchanged.
            Throw ex
        Catch ex As Exception
            ' Any other exception is stored in the shared objError, which is then thrown so the
            ' caller always receives a clsError.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens the file in the HTML viewer only when it exists on disk. Otherwise the viewer is sent
    ''' an empty string. Errors are shown here rather than thrown.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the input fields in a fixed order. The first field that fails gets focus, and the
    ''' method throws a message built from text 5201, the field label and that field's limit text.
    ''' Fields holding 0 are not checked against limits, so the order of checks decides which field
    ''' the user is sent to first.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Runs before any LimitesMira call, since every check that follows reads the fields'
            ' limits.
            limitesForm()

            ' The text is compared numerically with 0, so "0" and "0.0" both count as unset.
            If txtVk.Text <> 0 AndAlso Not txtVk.LimitesMira(0, 0, False) Then
                txtVk.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Vk {vbCrLf & vbCrLf}{txtVk.limiteText}")
            End If
            If txtVZU.Text <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Vzu {vbCrLf & vbCrLf}{txtVZU.limiteText}")
            End If
            If txtLWA.Text <> 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Lwa {vbCrLf & vbCrLf}{txtLWA.limiteText}")
            End If
            If txtAPT.Text <> 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Δpt (ZU) {vbCrLf & vbCrLf}{txtAPT.limiteText}")
            End If

            If txtX.Text <> 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} x {vbCrLf & vbCrLf}{txtX.limiteText}")
            End If

            If txtY.Text <> 0 AndAlso Not txtY.LimitesMira(0, 0, False) Then
                txtY.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} y {vbCrLf & vbCrLf}{txtY.limiteText}")
            End If

            If txtVMAX.Text <> 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Vmax {vbCrLf & vbCrLf}{txtVMAX.limiteText}")
            End If

            If txtATK.Text <> 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Δtk {vbCrLf & vbCrLf}{txtATK.limiteText}")
            End If

            If txtXKR.Text <> 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Xkr {vbCrLf & vbCrLf}{txtXKR.limiteText}")
            End If

            If txtATH.Text <> 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then
                txtATH.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Δth {vbCrLf & vbCrLf}{txtATH.limiteText}")
            End If

            If txtYH.Text <> 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then
                txtYH.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Yh {vbCrLf & vbCrLf}{txtYH.limiteText}")
            End If

            If txtI.Text <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} I {vbCrLf & vbCrLf}{txtI.limiteText}")
            End If
            If txtTV.Text <> 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Tv {vbCrLf & vbCrLf}{txtTV.limiteText}")
            End If


            ' Rejects the form with text 5210 when every result field is zero, since there is
            ' nothing to record. Vk is not part of this test.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtY.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If


            ' A second rule that also raises text 5210: at least one field in allTxt must be
            ' locked according to isLockAny.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", textosTB))

        Catch ex As belvovia.datos.Excepcion.clsError
            ' As in CARGAFICHA, a clsError passes through unchanged and any other exception is
            ' wrapped in objError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
