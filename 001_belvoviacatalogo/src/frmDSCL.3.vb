' Builds the result grid over dtModels and keeps a detail panel in step with the selected row. It
' also loads a confirmed row through almacenDSC, resets the calculation input boxes and checks
' their limits before a calculation. Estilo and CARGAFICHA read the same dtModels columns. Gd_move
' maps the grid's current row through dtModels.DefaultView to its DataRow and hands it to
' CARGAFICHA. CARGAFICHA and fichaRevisada pass a clsError through unchanged; any other exception
' is stored on the shared objError, which is then thrown. With Option Compare Text, the late-bound
' string comparison against cmbAire.SelectedValue ignores case.
Option Compare Text
Imports belvovia.controles

Partial Public Class frmDSCL
    Inherits controles.frmBaseA

    Public Sub Estilo(ByRef df As miDGW)
        With df
            .Columns.Clear()
            .colorBelvovia = True
            ' Columns are rebuilt from scratch after Columns.Clear. Five columns are always
            ' present. The optional ones follow in the fixed order x+y, Vmax, ΔtK, Xkr, Δth, Yh,
            ' I, TV.
            .miStilo(False, True, misFiltros, False)
            Dim c1 As miCol = New miCol(df, "TIPO", "Mod.", 30, True, 1, "", True, True, Nothing, "", False)
            Dim c2 As miCol = New miCol(df, "RANURAS", "S", 20, True, 1, SacaError("RANURAS", controles.superFrm.textosTB), True, True, Nothing, "", False)
            ' The header reads "Vzu" when the selected air value is "Z" and "Vab" for anything
            ' else, including no selection.
            Dim c5 As miCol = New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, 0, "[m³/h]", True, False, Nothing, "", False)
            Dim c9 As miCol = New miCol(df, "APT", "Δpt", 30, False, 0, "[Pa]", True, False, Nothing, "", False)
            Dim c10 As miCol = New miCol(df, "LWA", "Lwa", 30, False, 0, "[dB(A)]", True, False, Nothing, "", False)
            ' An optional column appears if its input box is flagged visibleGrid or if its values
            ' summed over every row are above zero. For example, with txtX not flagged and X equal
            ' to 0 in all rows, the x+y column is left out. Field(Of Double) throws on DBNull, so
            ' every row needs a value in each summed column.
            If Me.txtX.visibleGrid OrElse (Aggregate x In dtModels Into Sum(x.Field(Of Double)("X"))) > 0 Then
                Dim c11 As miCol = New miCol(df, "X", "x+y", 30, False, 0, "[m]", True, False, Nothing, "", False)
            End If
            If Me.txtVMAX.visibleGrid OrElse (Aggregate x In dtModels Into Sum(x.Field(Of Double)("VMAX"))) > 0 Then
                Dim c12 As miCol = New miCol(df, "VMAX", "Vmax", 30, False, 0, "[m/s]", True, False, Nothing, "", False)
            End If
            If Me.txtATK.visibleGrid OrElse (Aggregate x In dtModels Into Sum(x.Field(Of Double)("ATOK"))) > 0 Then
                Dim c13 As miCol = New miCol(df, "ATOK", "ΔtK", 30, False, 0, "[k]", True, False, Nothing, "", False)
            End If
            If Me.txtXKR.visibleGrid OrElse (Aggregate x In dtModels Into Sum(x.Field(Of Double)("XKR"))) > 0 Then
                Dim c14 As miCol = New miCol(df, "XKR", "Xkr", 30, False, 0, "[m]", True, False, Nothing, "", False)
            End If
            If Me.txtATH.visibleGrid OrElse (Aggregate x In dtModels Into Sum(x.Field(Of Double)("ATOH"))) > 0 Then
                Dim c15 As miCol = New miCol(df, "ATOH", "Δth", 30, False, 0, "[k]", True, False, Nothing, "", False)
            End If
            If Me.txtYH.visibleGrid OrElse (Aggregate x In dtModels Into Sum(x.Field(Of Double)("YH"))) > 0 Then
                Dim c16 As miCol = New miCol(df, "YH", "Yh", 30, False, 0, "[m]", True, False, Nothing, "", False)
            End If
            If Me.txtI.visibleGrid OrElse (Aggregate x In dtModels Into Sum(x.Field(Of Double)("I"))) > 0 Then
                Dim c17 As miCol = New miCol(df, "I", "I", 30, False, 0, "", True, False, Nothing, "", False)
            End If
            If Me.txtTV.visibleGrid OrElse (Aggregate x In dtModels Into Sum(x.Field(Of Double)("TV"))) > 0 Then
                Dim c18 As miCol = New miCol(df, "TV", "TV", 30, False, 0, "", True, False, Nothing, "", False)
            End If
            ' reCol runs last so it sizes the columns that were actually added, using the panel's
            ' current width.
            .reCol(spcGrande.Panel2.Width)
        End With
    End Sub
    ''' <summary>
    ''' Fires on every current-cell change, including while the grid is being refilled. Any
    ''' exception, for example when there is no current row, is silently dropped so that navigation
    ''' never raises.
    ''' </summary>
    Private Sub Gd_move(sender As Object, ByVal e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If Not dtModels.Rows.Count > 0 Then Exit Sub
            With dtModels.DefaultView
                ' The grid index is resolved through DefaultView, not Rows, so it finds the right
                ' DataRow when the view is sorted or filtered.
                Dim row As DataRow = .Item(dgModels.CurrentRow.Index).Row
                CARGAFICHA(row)
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Header clicks report an index of -1 and are ignored. Otherwise the row is loaded only if the
    ''' user answers Yes to message 5206. The modal form is disposed explicitly because ShowDialog
    ''' does not dispose it.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim ff As New frmAvisoNw(SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
        ff.ShowDialog()
        If ff.DialogResult = Windows.Forms.DialogResult.Yes Then
            almacenDSC.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
        End If
        ff.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the read-only result boxes from one row. VZU, LWA and APT are always shown as whole
    ''' numbers. The other fields are blank when zero, since zero means "not given". For example, X
    ''' = 3.14 shows "3.1", VMAX = 2.5 shows "2.50" and YH = 0 shows "".
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")

            If CDbl(Lin.Item("X")) = 0 Then rX.Text = "" Else rX.Text = CDbl(Lin.Item("X")).ToString("#0.0")
            If CDbl(Lin.Item("VMAX")) = 0 Then rVmax.Text = "" Else rVmax.Text = CDbl(Lin.Item("VMAX")).ToString("#0.00")
            If CDbl(Lin.Item("ATOK")) = 0 Then rATK.Text = "" Else rATK.Text = CDbl(Lin.Item("ATOK")).ToString("#0.0")
            If CDbl(Lin.Item("XKR")) = 0 Then rXKR.Text = "" Else rXKR.Text = CDbl(Lin.Item("XKR")).ToString("#0.0")
            If CDbl(Lin.Item("ATOH")) = 0 Then rATH.Text = "" Else rATH.Text = CDbl(Lin.Item("ATOH")).ToString("#0.0")
            If CDbl(Lin.Item("YH")) = 0 Then rYH.Text = "" Else rYH.Text = CDbl(Lin.Item("YH")).ToString("#0.0")
            If CDbl(Lin.Item("I")) = 0 Then rI.Text = "" Else rI.Text = CDbl(Lin.Item("I")).ToString("#0.0")
            If CDbl(Lin.Item("TV")) = 0 Then rTv.Text = "" Else rTv.Text = CDbl(Lin.Item("TV")).ToString("#0.00")

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Only an existing file path is passed to the viewer. Errors are shown to the user with
    ''' msgError here rather than rethrown, unlike the other methods.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Called to clear the calculation inputs. Assigning the number 0 to Text stores the string "0"
    ''' through implicit conversion.
    ''' </summary>
    Public Sub variablesacero()
        ' Inicializa caja resultados
        For Each X As Control In Me.pnCalculo.Controls
            If TypeOf X Is mCaja Then
                ' IsNumeric is tested first with OrElse, so CBool is only reached for numeric text
                ' and cannot fail on conversion.
                If X.Name.StartsWith("txt") Then
                    ' Only direct children of pnCalculo named "txt..." are reset. Boxes whose numeric
                    ' text is already zero are left alone; empty or non-numeric text is set to 0.
                    If Not IsNumeric(X.Text) OrElse CBool(X.Text) Then X.Text = 0
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Throws on the first failed rule and moves focus to the offending box. The message combines
    ''' text 5201, the field label and the box's limit text.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Non-numeric L is forced to 0 so the range check always has a number to test. L is
            ' checked even when zero, unlike the boxes that follow.
            If Not IsNumeric(txtL.Text) Then txtL.Text = 0
            ' limitesForm runs before any LimitesMira call in this method.
            limitesForm()
            If Not txtL.LimitesMira(0, 0, False) Then
                txtL.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} L {vbCrLf & vbCrLf}{txtL.limiteText}")
            End If
            ' A value of 0 skips the range check for these optional inputs. Comparing Text with 0
            ' converts the text to a number, so non-numeric text throws and ends up wrapped in
            ' objError.
            If txtVZU.Text <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Vzu {vbCrLf & vbCrLf}{txtVZU.limiteText}")
            End If
            If txtLWA.Text <> 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Lwa {vbCrLf & vbCrLf}{txtLWA.limiteText}")
            End If
            If txtAPT.Text <> 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Δpt (ZU) {vbCrLf & vbCrLf}{txtAPT.limiteText}")
            End If
            If txtX.Text <> 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} x {vbCrLf & vbCrLf}{txtX.limiteText}")
            End If
            If txtVMAX.Text <> 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Vmax {vbCrLf & vbCrLf}{txtVMAX.limiteText}")
            End If
            If txtATK.Text <> 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Δtk {vbCrLf & vbCrLf}{txtATK.limiteText}")
            End If
            If txtXKR.Text <> 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Xkr {vbCrLf & vbCrLf}{txtXKR.limiteText}")
            End If
            If txtATH.Text <> 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then
                txtATH.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Δth {vbCrLf & vbCrLf}{txtATH.limiteText}")
            End If
            If txtYH.Text <> 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then
                txtYH.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Yh {vbCrLf & vbCrLf}{txtYH.limiteText}")
            End If
            If txtI.Text <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} I {vbCrLf & vbCrLf}{txtI.limiteText}")
            End If
            If txtTV.Text <> 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Tv {vbCrLf & vbCrLf}{txtTV.limiteText}")
            End If
            ' At least one of the eleven optional values must be nonzero. If all are zero, message
            ' 5210 is raised and focus goes to Vzu. And evaluates every comparison, not stopping
            ' at the first false.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If
            ' Failing isLockAny over allTxt raises the same message 5210.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
End Class
