' Builds and fills the model grid of this form, shows the current row's values in the result
' fields, and checks the entered values against their limits. Estilo rebuilds the grid columns
' from dtModels and the visibility of the input boxes. Gd_move passes the selected row to
' CARGAFICHA, and a double-click hands it to almacenIBQ.cargaUno after the user confirms.
' fichaRevisada calls limitesForm first, then each box's limit check. Errors that are not already
' clsError are placed in the shared objError and rethrown. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports belvovia.controles
Imports belvovia.datos

Imports calculos = BELVOVIA.Calculators.Enums
Imports BELVOVIA.Luft.Documentation.API.Models

Partial Public Class frmIBQ
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Clears and re-creates every column on each call, so it can run again after dtModels or the
    ''' boxes' grid visibility change; the flow header reads "Vzu" when cmbAire is "Z" and "Vab"
    ''' otherwise.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim col As New miCol(df, "TIPO", "Mod.", 30, True, controles.alin.izq, "", True, True, Nothing, "", False)
        Dim col2 As New miCol(df, "H", "H", 30, True, alin.der, "", True, True, Nothing, "", False)
        Dim col3 As New miCol(df, "L", "L", 30, True, alin.der, "", True, True, Nothing, "", False)
        Dim col4 As New miCol(df, "VZU", CType(IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), String), 30, False, alin.cnt, "[m³/h]", True, False, Nothing, "", False)
        Dim col5 As New miCol(df, "APT", "Δpt", 30, False, alin.cnt, "[Pa]", True, False, Nothing, "", False)
        Dim col6 As New miCol(df, "LWA", "Lwa", 30, False, alin.cnt, "[dB(A)]", True, False, Nothing, "", False)
        ' An optional column is added when its box is marked visibleGrid or the column's values
        ' sum above zero; for example, X values of 0 and 0 with visibleGrid off add no x column.
        If txtX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            Dim col7 As New miCol(df, "X", "x", 30, False, alin.cnt, "[m]", True, False, Nothing, "", False)
        End If
        If txtY.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
            Dim col71 As New miCol(df, "Y", "y", 30, False, alin.cnt, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim col8 As New miCol(df, "VMAX", "Vmax", 30, False, alin.cnt, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
            Dim col9 As New miCol(df, "ATOK", "ΔtK", 30, False, alin.cnt, "[k]", True, False, Nothing, "", False)
        End If
        If txtXKR.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
            Dim col10 As New miCol(df, "XKR", "Xkr", 30, False, alin.cnt, "[m]", True, False, Nothing, "", False)
        End If
        If txtATH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then
            Dim col12 As New miCol(df, "ATOH", "Δth", 30, False, alin.cnt, "[k]", True, False, Nothing, "", False)
        End If

        If txtYH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
            Dim col11 As New miCol(df, "YH", "Yh", 30, False, alin.cnt, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim col13 As New miCol(df, "I", "I", 30, False, alin.cnt, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim col14 As New miCol(df, "TV", "TV", 30, False, alin.cnt, "", True, False, Nothing, "", False)
        End If
        ' Sizes the columns to the panel width minus 12, so it must run after all optional columns
        ' exist.
        df.reCol(CType(spcGrande.Panel2.Width - 12, Double))

    End Sub

    ''' <summary>
    ''' Going through DefaultView maps the grid index to the DataRow shown at that position, even
    ''' when the view is sorted or filtered; any error, such as having no current row, is silently
    ''' ignored.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim Lin As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(Lin)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Does nothing in BIM linear mode or when a header is double-clicked, since header row and
    ''' column indexes are -1.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If withBIMLinear Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        ' Only a Yes answer to message 5206 loads the current row, and the form is disposed
        ' afterwards because a dialog shown with ShowDialog is not disposed when it closes.
        Dim frmAviso As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
        frmAviso.ShowDialog()

        If frmAviso.DialogResult = DialogResult.Yes Then
            almacenIBQ.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
        End If
        frmAviso.Dispose()
    End Sub
    ''' <summary>
    ''' VZU, LWA and APT are shown as whole numbers via CInt, which rounds half to even, so 2.5
    ''' shows "2"; the other fields stay blank when zero, and "#0.0#" shows 3 as "3.0" and 1.234 as
    ''' "1.23".
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")
            rX.Text = If(CDbl(Lin("X")) = 0, "", CDbl(Lin("X")).ToString("#0.0#"))
            rY.Text = If(CDbl(Lin("Y")) = 0, "", CDbl(Lin("Y")).ToString("#0.0#"))
            rVmax.Text = If(CDbl(Lin("VMAX")) = 0, "", CDbl(Lin("VMAX")).ToString("#0.00"))
            rAtk.Text = If(CDbl(Lin("ATOK")) = 0, "", CDbl(Lin("ATOK")).ToString("#0.0"))
            rXkr.Text = If(CDbl(Lin("XKR")) = 0, "", CDbl(Lin("XKR")).ToString("#0.0"))
            rATH.Text = If(CDbl(Lin("ATOH")) = 0, "", CDbl(Lin("ATOH")).ToString("#0.0"))
            rYH.Text = If(CDbl(Lin("YH")) = 0, "", CDbl(Lin("YH")).ToString("#0.0"))
            rI.Text = If(CDbl(Lin("I")) = 0, "", CDbl(Lin("I")).ToString("#0.0"))
            rTv.Text = If(CDbl(Lin("TV")) = 0, "", CDbl(Lin("TV")).ToString("#0.00"))
        Catch ex As Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' A path that does not exist is replaced by an empty string instead of being opened.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(Not IO.File.Exists(file), "", file))
        Catch ex As Excepcion.clsError
            msgError(ex)

        Catch ex As Exception
            ' Errors from the viewer are reported to the user with the "Configurador" tag and are
            ' not rethrown.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' Stops at the first box that fails: that box gets the focus and the thrown message 5201 names
    ''' the value and adds its limit text.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' Zero means the value was not entered, so it skips the limit check; the text is
            ' converted to a number for the comparison.
            If txtVk.Text <> 0 Then If Not txtVk.LimitesMira(0, 0, False) Then txtVk.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Vk " & vbNewLine & vbNewLine & txtVk.limiteText)
            If txtVZU.Text <> 0 Then If Not txtVZU.LimitesMira(0, 0, False) Then txtVZU.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbNewLine & vbNewLine & txtVZU.limiteText)
            If txtLWA.Text <> 0 Then If Not txtLWA.LimitesMira(0, 0, False) Then txtLWA.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Lwa " & vbNewLine & vbNewLine & txtLWA.limiteText)
            If txtAPT.Text <> 0 Then If Not txtAPT.LimitesMira(0, 0, False) Then txtAPT.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Δpt (ZU) " & vbNewLine & vbNewLine & txtAPT.limiteText)

            If txtX.Text <> 0 Then If Not txtX.LimitesMira(0, 0, False) Then txtX.Focus() : Throw New Exception(SacaError("5201", textosTB) & " x " & vbNewLine & vbNewLine & txtX.limiteText)
            If txtY.Text <> 0 Then If Not txtY.LimitesMira(0, 0, False) Then txtY.Focus() : Throw New Exception(SacaError("5201", textosTB) & " y " & vbNewLine & vbNewLine & txtY.limiteText)
            If txtVMAX.Text <> 0 Then If Not txtVMAX.LimitesMira(0, 0, False) Then txtVMAX.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Vmax " & vbNewLine & vbNewLine & txtVMAX.limiteText)
            If txtATK.Text <> 0 Then If Not txtATK.LimitesMira(0, 0, False) Then txtATK.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Δtk " & vbNewLine & vbNewLine & txtATK.limiteText)
            If txtXKR.Text <> 0 Then If Not txtXKR.LimitesMira(0, 0, False) Then txtXKR.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Xkr " & vbNewLine & vbNewLine & txtXKR.limiteText)
            If txtATH.Text <> 0 Then If Not txtATH.LimitesMira(0, 0, False) Then txtATH.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Δth " & vbNewLine & vbNewLine & txtATH.limiteText)
            If txtYH.Text <> 0 Then If Not txtYH.LimitesMira(0, 0, False) Then txtYH.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Yh " & vbNewLine & vbNewLine & txtYH.limiteText)
            If txtI.Text <> 0 Then If Not txtI.LimitesMira(0, 0, False) Then txtI.Focus() : Throw New Exception(SacaError("5201", textosTB) & " I " & vbNewLine & vbNewLine & txtI.limiteText)
            If txtTV.Text <> 0 Then If Not txtTV.LimitesMira(0, 0, False) Then txtTV.Focus() : Throw New Exception(SacaError("5201", textosTB) & " Tv " & vbNewLine & vbNewLine & txtTV.limiteText)
            ' Rejects the form with message 5210 when all twelve search values are zero; Vk is not
            ' part of this check, and And evaluates every conversion, so text that cannot be
            ' converted raises an error here.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 _
                And CDbl(txtX.Text) = 0 And CDbl(txtY.Text) = 0 _
                And CDbl(txtVMAX.Text) = 0 And CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 _
                And CDbl(txtATH.Text) = 0 And CDbl(txtYH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus() : Throw New Exception(SacaError("5210", textosTB))
            End If
            ' When isLockAny returns False for allTxt, the same message 5210 is thrown.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", textosTB))

        Catch ex As Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


End Class
