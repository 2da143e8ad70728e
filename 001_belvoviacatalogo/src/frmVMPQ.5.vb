' Loads a project row into the calculation controls and keeps the ratio text box and its track bar
' in step, scaled by ten. Option Compare Text makes the string tests here case-insensitive.
Option Compare Text

Imports belvovia.datos
Imports belvovia.controles

Partial Public Class frmVMPQ
    Inherits controles.frmBaseA

    Public Sub lanzame(l As DataRow)

        Try
            ' Only a form opened from the project form is filled and recalculated.
            If llamado.Name = "frmProyecto" Then
                cmbB.Text = l("B").ToString.ToString
                lstB.Text = 0
                cmbH.Text = l("H").ToString.ToString
                lstH.Text = 0
                cmbMaterial.SelectedValue = l("MATERIAL")
                cmbDS.SelectedValue = l("DS")
                cmbMotor.SelectedValue = l("MOTOR")
                ' Because of text comparison, any casing of ZSQ ticks the box.
                chkZSQ.Checked = If(l("ZSQ") = "ZSQ", True, False)
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                txtApt.Text = String.Format("{0:#0}", l("AP").ToString)
                txtLwaST.Text = String.Format("{0:#0}", l("LWAst").ToString)
                txtLwaAB.Text = String.Format("{0:#0}", l("LWAab").ToString)
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Public Sub trbHtIni()
        trbRS.Maximum = 100
        trbRS.Minimum = 10
        trbRS.SmallChange = 1
        trbRS.LargeChange = 5
        trbRS.TickFrequency = 10
        ' A text of 3.5 gives 35; zero or negative falls back to 50.
        trbRS.Value = If(CDbl(txtRs.Text) * 10 > 0, CDbl(txtRs.Text) * 10, 50)
    End Sub
    Private Sub trbhT_Scroll(sender As Object, e As EventArgs) _
        Handles trbRS.Scroll, trbRS.ValueChanged
        Try
            ' Writing 3.5 here fires the TextChanged handler, which sets the same value back.
            txtRs.Text = (trbRS.Value / 10).ToString("#0.#")
            If IsNumeric(txtApt.Text) AndAlso CDbl(txtApt.Text) > 0 AndAlso (CDbl(txtRs.Text) > 0 And CDbl(txtRs.Text) <= 2) Then txtApt.Text = 100 'mmH20
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) _
        Handles txtRs.TextChanged
        Try
            ' Text that is not a number, or a result outside 10 to 100, throws and is ignored, so
            ' the bar keeps its value.
            trbRS.Value = If(CDbl(txtRs.Text) * 10 > 0, CDbl(txtRs.Text) * 10, 50)
        Catch ex As Exception
        End Try
    End Sub
End Class
