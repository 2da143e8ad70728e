' Builds the model grid, fills the detail labels from the selected row and checks the entry fields
' before they are used. Estilo rebuilds the grid columns, adding each optional result column only
' when its entry box is marked visibleGrid or that dtModels column sums above zero. A change of
' current cell passes the selected row to CARGAFICHA. A confirmed double-click hands the row to
' almacenBSG.cargaUno. FichaRevisada stops at the first field outside its limits and rejects a
' form in which every value is zero. Option Compare Text makes string comparisons in this file
' case-insensitive, so a SelectedValue of "z" also counts as "Z".
Option Compare Text

Imports BELVOVIA.Controles
Imports System.Windows.Forms
Imports BELVOVIA.Datos.Excepcion
Imports System.IO
Imports System.Drawing
Imports BELVOVIA.clases
Imports BELVOVIA.PIM.API.Models

Partial Public Class frmBSG
    Inherits belvovia.controles.frmBaseA

#Region "Variables"

#End Region
    ''' <summary>
    ''' Clears and restyles the grid, then creates the six fixed columns TIPO, H, L, VZU, APT and
    ''' LWA. After that it adds the optional columns and finally sizes all columns with reCol.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        With df
            .Columns.Clear()
            .colorBelvovia = True
            .miStilo(False, True, misFiltros, False)
            Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.iz, "", True, True, Nothing, "", False)
            Dim colH As New miCol(df, "H", "H", 30, True, alin.de, "", True, True, Nothing, "", False)
            Dim colL As New miCol(df, "L", "L", 30, True, alin.de, "", True, True, Nothing, "", False)
            ' The data column is always VZU, but its header reads "Vzu" only when the air type is
            ' "Z" and "Vab" for any other value.
            Dim colVzu As New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.ce, "[m³/h]", True, False, Nothing, "", False)
            Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.ce, "[Pa]", True, False, Nothing, "", False)
            Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.ce, "[dB(A)]", True, False, Nothing, "", False)
            ' A column is kept if its text box is shown in the grid or any model has data for it.
            ' For example, X values 0, 0 and 1.5 sum to 1.5, so x appears even when
            ' txtX.visibleGrid is False.
            If txtX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
                Dim colX As New miCol(df, "X", "x", 30, False, alin.ce, "[m]", True, False, Nothing, "", False)
            End If
            If txtY.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
                Dim colY As New miCol(df, "Y", "y", 30, False, alin.ce, "[m]", True, False, Nothing, "", False)
            End If
            If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then

                Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.ce, "[m/s]", True, False, Nothing, "", False)

            End If
            If txtATK.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
                Dim colAtk As New miCol(df, "ATOK", "ΔtK", 30, False, alin.ce, "[k]", True, False, Nothing, "", False)
            End If
            If txtXKR.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
                Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.ce, "[m]", True, False, Nothing, "", False)
            End If
            If txtATH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then

                Dim colAth As New miCol(df, "ATOH", "Δth", 30, False, alin.ce, "[k]", True, False, Nothing, "", False)

            End If
            If txtYH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
                Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.ce, "[m]", True, False, Nothing, "", False)
            End If
            If txtI.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
                Dim colI As New miCol(df, "I", "I", 30, False, alin.ce, "", True, False, Nothing, "", False)
            End If
            If txtTV.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then

                Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.ce, "", True, False, Nothing, "", False)

            End If
            ' Columns are fitted to the width of the right-hand split panel less 12.
            df.reCol(spcGrande.Panel2.Width - 12)
        End With
    End Sub
#Region "Grid Eventos"


    ''' <summary>
    ''' Any exception is ignored here, including one rethrown by CARGAFICHA or raised when
    ''' CurrentRow is Nothing, so a bad row leaves the labels unchanged.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            ' With no models there is no row to show, so the labels keep their previous text.
            If dtModels.Rows.Count <= 0 Then Exit Sub
            ' The grid index is resolved through DefaultView, so after sorting or filtering it
            ' still reaches the underlying DataRow.
            Dim lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row

            CARGAFICHA(lin)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' When superFrm.withBIMLinear is set, a double-click does nothing.
        If superFrm.withBIMLinear Then Exit Sub

        ' Header clicks have a negative row or column index and do not open the dialog.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim frmAS As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)

            frmAS.ShowDialog()

            ' The row is loaded only when the user answers Yes. The dialog is disposed on every
            ' path through this block.
            If frmAS.DialogResult = DialogResult.Yes Then
                almacenBSG.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)

            End If
            frmAS.Dispose()

        End If


    End Sub


#End Region
    ''' <summary>
    ''' Copies one model row into the result labels. VZU, LWA and APT always show as whole numbers,
    ''' while every other field is left blank when its value is zero.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            ' CInt rounds half to even before formatting, so 12.5 shows as "12" and 13.5 as "14".
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")

            If CDbl(Lin.Item("X")) = 0 Then
                rX.Text = ""
            Else
                ' "#0.0#" keeps one or two decimals: 3 shows as "3.0" and 2.456 as "2.46".
                rX.Text = CDbl(Lin.Item("X")).ToString("#0.0#")
            End If
            If CDbl(Lin.Item("Y")) = 0 Then
                rY.Text = ""
            Else
                rY.Text = CDbl(Lin.Item("Y")).ToString("#0.0#")
            End If
            If CDbl(Lin.Item("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                ' VMAX and TV use "#0.00" and always show two decimals, so 1.5 appears as "1.50".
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
            If CDbl(Lin.Item("ATOH")) = 0 Then
                rATH.Text = ""
            Else
                rATH.Text = CDbl(Lin.Item("ATOH")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("YH")) = 0 Then
                rYH.Text = ""
            Else
                rYH.Text = CDbl(Lin.Item("YH")).ToString("#0.0")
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

        Catch ex As Exception
            ' Any failure, such as a missing column or a DBNull value, is wrapped in objError and
            ' passed to the caller.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' When the file does not exist, an empty string is passed instead of the path. Navigation
    ''' errors are swallowed.
    ''' </summary>
    Private Sub Navegar(ruta As String)
        Try
            visorHtml.Navigate(If(File.Exists(ruta), ruta, ""))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks the entry boxes in a fixed order, so only the first failing field is focused and
    ''' reported. limitesForm runs before any check.
    ''' </summary>
    Private Sub FichaRevisada()
        Try

            limitesForm()
            ' A zero value skips the limit check, so zero means "not given" rather than out of
            ' range. A nonzero value that fails LimitesMira produces message 5201 with the field
            ' label and its limit text.
            If CDbl(txtVk.Text) <> 0 AndAlso Not txtVk.LimitesMira(0, 0, False) Then
                txtVk.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Vk " + vbCrLf + vbCrLf + txtVk.limiteText)

            End If
            If CDbl(txtVZU.Text) <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Vzu " + vbCrLf + vbCrLf + txtVZU.limiteText)
            End If


            If CDbl(txtLWA.Text) <> 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Lwa " + vbCrLf + vbCrLf + txtLWA.limiteText)
            End If


            If CDbl(txtAPT.Text) <> 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Δpt (ZU) " + vbCrLf + vbCrLf + txtAPT.limiteText)
            End If

            If CDbl(txtX.Text) <> 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " x " + vbCrLf + vbCrLf + txtX.limiteText)
            End If

            If CDbl(txtY.Text) <> 0 AndAlso Not txtY.LimitesMira(0, 0, False) Then
                txtY.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " y " + vbCrLf + vbCrLf + txtY.limiteText)
            End If

            If CDbl(txtVMAX.Text) <> 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Vmax " + vbCrLf + vbCrLf + txtVMAX.limiteText)
            End If

            If CDbl(txtATK.Text) <> 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Δtk " + vbCrLf + vbCrLf + txtATK.limiteText)
            End If

            If CDbl(txtXKR.Text) <> 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Xkr " + vbCrLf + vbCrLf + txtXKR.limiteText)
            End If

            If CDbl(txtATH.Text) <> 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then
                txtATH.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Δth " + vbCrLf + vbCrLf + txtATH.limiteText)
            End If

            If CDbl(txtYH.Text) <> 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then
                txtYH.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Yh " + vbCrLf + vbCrLf + txtYH.limiteText)
            End If

            If CDbl(txtI.Text) <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " I " + vbCrLf + vbCrLf + txtI.limiteText)
            End If

            If CDbl(txtTV.Text) <> 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) + " Tv " + vbCrLf + vbCrLf + txtTV.limiteText)
            End If


            ' And does not short-circuit, so every box is converted. Non-numeric text therefore
            ' raises a conversion error that the final catch wraps. When all twelve values are
            ' zero, the form is rejected with 5210.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtY.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtATH.Text) = 0 And CDbl(txtYH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
            ' Even with some nonzero value, the form also fails with 5210 unless isLockAny returns
            ' True for allTxt.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try
    End Sub


End Class
