Option Compare Text

Imports belvovia.controles
Imports SelroLix.D601

''' <summary>
''' The result panel and the stream ("vena") panel of the grid's current row: the row's values go
''' into the result labels named after them (txt + field + r), and btnRecalculaVena works the
''' stream out again for the distances typed in the vena panel (x, y, L2).
''' </summary>
Partial Public Class frmD601
    Inherits frmBaseA

    Private Sub dgD601_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgD601.CurrentCellChanged
        If dgD601.CurrentRow Is Nothing OrElse dgD601.CurrentRow.DataBoundItem Is Nothing Then Exit Sub
        CargaFicha(dgD601.CurrentRow.DataBoundItem.Row)
    End Sub

    Private Sub CargaFicha(ByVal lin As DataRow)
        Try
            For Each c As DataColumn In lin.Table.Columns
                Dim lbl = Me.Controls.Find("txt" & c.ColumnName & "r", True).FirstOrDefault
                If lbl IsNot Nothing Then lbl.Text = Texto(lin(c))
            Next
            txtAPERTURAr.Text = Texto(lin("AJUSTETOBERA"))
            txtAPW_Kr.Text = Texto(lin("PAW_K"))
            txtAPW_Hr.Text = Texto(lin("PAW_H"))
            txtVLSr.Text = (CDbl(lin("VZU")) / 3.6).ToString("#0.0")

            txtXuno.Text = Texto(lin("X"))
            txtYuno.Text = Texto(lin("Y"))
            txtLSUuno.Text = Texto(lin("LSU"))
            pintaVena(lin)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Shared Function Texto(v As Object) As String
        If IsDBNull(v) OrElse v Is Nothing Then Return ""
        If TypeOf v Is Double Then Return CDbl(v).ToString("#0.##")
        Return v.ToString
    End Function

    ''' <summary>
    ''' The stream of the DISA-601 nozzles for the distances in the vena panel, written back to the
    ''' current row so that the grid, the data sheet and the project line carry it.
    ''' </summary>
    Private Sub btnRecalculaVena_Click(sender As Object, e As EventArgs) Handles btnRecalculaVena.Click
        Try
            If dgD601.CurrentRow Is Nothing OrElse _iModelDISA601 Is Nothing Then Exit Sub
            Dim lin As DataRow = dgD601.CurrentRow.DataBoundItem.Row
            Dim d As D601DTO = GetItem(Of D601DTO)(lin)
            _iModelDISA601.miVelocidad601(d, CDbl(txtXuno.Text), CDbl(txtYuno.Text), CDbl(txtLSUuno.Text))
            For Each campo In {"X", "Y", "LSU", "VmaxTE", "VmaxSU", "TV", "I", "XKR", "XW"}
                lin(campo) = CallByName(d, campo, CallType.Get)
            Next
            CargaFicha(lin)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The room picture with the stream's values at the occupied zone.
    ''' </summary>
    Private Sub pintaVena(ByVal lin As DataRow)
        pintaGx(picSala, If(CDbl(lin("X")) > 0 OrElse CDbl(lin("Y")) > 0, lin, Nothing))
        If CDbl(lin("VmaxTE")) <= 0 AndAlso CDbl(lin("VmaxSU")) <= 0 Then Return
        Using grafi As Graphics = Graphics.FromImage(picSala.Image)
            grafi.DrawString(String.Format("Vmax: {0:#0.00} m/s   Vmax L2: {1:#0.00} m/s   ΔT: {2:#0.0} K   I: {3:#0.0} %",
                                           lin("VmaxTE"), lin("VmaxSU"), lin("TV"), lin("I")),
                             New Font("Tahoma", 10, FontStyle.Regular), Brushes.Black, 100, 100)
        End Using
        picSala.Invalidate()
    End Sub
End Class
