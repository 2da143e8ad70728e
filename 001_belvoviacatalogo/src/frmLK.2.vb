' Backs the model-lookup form: it builds the results grid columns, copies the selected row into
' read-only labels, loads a row into almacenLK after the user confirms, points the HTML viewer at
' a file and checks the input boxes before a search. The grid rows are read through
' dtModels.DefaultView, so a sorted or filtered grid still maps to the right DataRow. Estilo must
' run after dtModels is filled, because it reads the data to choose columns. Under Option Compare
' Text, string comparisons in this file ignore case.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.execpciones
Imports BELVOVIA.Calculators.Enums.OrderSystemEnum

Partial Public Class frmLK
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Rebuilds the grid columns from scratch on each call. TIPO, H, L, VZU, APT and LWA are always
    ''' added. Each later column is added only if its input box has visibleGrid set or the column's
    ''' values summed over all rows exceed zero. For example, X values 0, 0 and 1.5 sum to 1.5, so x
    ''' is shown. With an empty table every sum is 0, so only visibleGrid decides.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.Izquierda, "", True, True, Nothing, "", False)
        Dim colH As New miCol(df, "H", "H", 30, True, alin.Centro, "", True, True, Nothing, "", False)
        Dim colL As New miCol(df, "L", "L", 30, True, alin.Centro, "", True, True, Nothing, "", False)
        ' Only the header text follows the air combo ("Vzu" for Z, "Vab" otherwise). The bound
        ' field stays VZU in both cases.
        Dim colVzu As New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.Derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.Derecha, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
        ' Field(Of Double) throws on a DBNull cell, so each optional column needs numeric values
        ' in every row.
        If (txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0) Then
            Dim colX As New miCol(df, "X", "x", 30, False, alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If (txtY.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("Y")) > 0) Then
            Dim colY As New miCol(df, "Y", "y", 30, False, alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If (txtVMAX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("VMAX")) > 0) Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.Derecha, "[m/s]", True, False, Nothing, "", False)
        End If
        If (txtATK.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOK")) > 0) Then
            Dim colAtk As New miCol(df, "ATOK", "ΔtK", 30, False, alin.Derecha, "[k]", True, False, Nothing, "", False)
        End If
        If (txtXKR.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("XKR")) > 0) Then
            Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If (txtATH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOH")) > 0) Then
            Dim colAth As New miCol(df, "ATOH", "Δth", 30, False, alin.Derecha, "[k]", True, False, Nothing, "", False)
        End If
        If (txtYH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("YH")) > 0) Then
            Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If (txtI.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("I")) > 0) Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.Derecha, "", True, False, Nothing, "", False)
        End If
        If (txtTV.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("TV")) > 0) Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.Derecha, "", True, False, Nothing, "", False)
        End If

        ' Runs after all columns exist, so the widths are fitted to the second panel of spcGrande
        ' less 12.
        df.reCol(spcGrande.Panel2.Width - 12)
    End Sub


    ''' <summary>
    ''' Keeps the card in step with the grid selection. Any error while mapping or loading, such as
    ''' having no current row, is swallowed so navigation carries on.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If (dtModels.Rows.Count <= 0) Then Exit Sub
            Dim Lin As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(Lin)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Header cells report index -1 and are ignored. When superFrm.withBIMLinear is set,
    ''' double-click does nothing. The row that is passed on comes from the current grid row through
    ''' DefaultView, not from e.RowIndex.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If (superFrm.withBIMLinear) Then Exit Sub
        If (e.RowIndex < 0 OrElse e.ColumnIndex < 0) Then Exit Sub

        Dim avi = New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
        avi.ShowDialog()
        If (avi.DialogResult = DialogResult.Yes) Then almacenLK.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
        ' A modal dialog is not disposed when it closes, so it is released here after its result
        ' has been read.
        avi.Dispose()
    End Sub

    ''' <summary>
    ''' Copies one model row into the result labels. VZU, LWA and APT are rounded by CInt, which
    ''' rounds halves to even, so 2.5 shows as "2". Every other field shows blank when it is 0. X
    ''' and Y use "#0.0#", so 3.456 shows as "3.46" and 3 as "3.0". VMAX and TV keep two decimals.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try

            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")

            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin("X")).ToString("#0.0#")
            End If

            If CDbl(Lin("Y")) = 0 Then
                rY.Text = ""
            Else
                rY.Text = CDbl(Lin("Y")).ToString("#0.0#")
            End If

            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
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

            If CDbl(Lin("ATOH")) = 0 Then
                rATH.Text = ""
            Else
                rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            End If

            If CDbl(Lin("YH")) = 0 Then
                rYH.Text = ""
            Else
                rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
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

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            ' Other exceptions are wrapped in the shared objError, so callers only ever catch
            ' clsError.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub Navegar(file As String)
        Try
            ' A path that does not exist is replaced by an empty string rather than raising an
            ' error.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            ' Unlike the other methods, errors here are shown to the user and not rethrown.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the search inputs and throws objError on the first problem. limitesForm runs
    ''' first, before any range check. Each nonzero box is then checked with LimitesMira in a fixed
    ''' order. The first failure focuses that box and reports message 5201 with the field name and
    ''' its limiteText.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()

            ' Text is compared numerically to 0, so a zero box skips its range check entirely.
            If txtVZU.Text <> 0 Then If (txtVZU.LimitesMira(0, 0, False) = False) Then txtVZU.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Vzu {vbCrLf}{vbCrLf}{txtVZU.limiteText}")
            If txtLWA.Text <> 0 Then If (txtLWA.LimitesMira(0, 0, False) = False) Then txtLWA.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Lwa {vbCrLf}{vbCrLf}{txtLWA.limiteText}")
            If txtAPT.Text <> 0 Then If (txtAPT.LimitesMira(0, 0, False) = False) Then txtAPT.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Δpt (ZU) {vbCrLf}{vbCrLf}{txtAPT.limiteText}")
            If txtX.Text <> 0 Then If (txtX.LimitesMira(0, 0, False) = False) Then txtX.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} x {vbCrLf}{vbCrLf}{txtX.limiteText}")
            If txtY.Text <> 0 Then If (txtY.LimitesMira(0, 0, False) = False) Then txtY.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} y {vbCrLf}{vbCrLf}{txtY.limiteText}")
            If txtVMAX.Text <> 0 Then If (txtVMAX.LimitesMira(0, 0, False) = False) Then txtVMAX.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Vmax {vbCrLf}{vbCrLf}{txtVMAX.limiteText}")
            If txtATK.Text <> 0 Then If (txtATK.LimitesMira(0, 0, False) = False) Then txtATK.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Δtk {vbCrLf}{vbCrLf}{txtATK.limiteText}")
            If txtXKR.Text <> 0 Then If (txtXKR.LimitesMira(0, 0, False) = False) Then txtXKR.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Xkr {vbCrLf}{vbCrLf}{txtXKR.limiteText}")
            If txtATH.Text <> 0 Then If (txtATH.LimitesMira(0, 0, False) = False) Then txtATH.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Δth {vbCrLf}{vbCrLf}{txtATH.limiteText}")
            If txtYH.Text <> 0 Then If (txtYH.LimitesMira(0, 0, False) = False) Then txtYH.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Yh {vbCrLf}{vbCrLf}{txtYH.limiteText}")
            If txtI.Text <> 0 Then If (txtI.LimitesMira(0, 0, False) = False) Then txtI.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} I {vbCrLf}{vbCrLf}{txtI.limiteText}")
            If txtTV.Text <> 0 Then If (txtTV.LimitesMira(0, 0, False) = False) Then txtTV.Focus() : Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Tv {vbCrLf}{vbCrLf}{txtTV.limiteText}")

            ' If every box is zero there is nothing to search on, so message 5210 is raised with
            ' focus on Vzu.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtY.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then txtVZU.Focus() : Throw New Exception(SacaError("5210", superFrm.textosTB))
            ' The same message 5210 is raised when isLockAny finds none of allTxt locked.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", superFrm.textosTB))

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
End Class
