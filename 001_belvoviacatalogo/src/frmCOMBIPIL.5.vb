' Copies one data row into this form's selectors and text boxes, but only when the calling form is
' named frmProyecto, then brings the form forward and runs Calcula. Option Compare Text makes
' every string comparison here case-insensitive, including the caller-name check and the AIRE
' cases.
Option Compare Text

Partial Public Class frmCOMBIPIL
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' lanzame reads this form's Name, so it must refer to a form before that call.
    ''' </summary>
    Dim llamado As Windows.Forms.Form

    Public Sub lanzame(l As DataRow)
        ' Any failure, such as a null caller or a DBNull value that CInt or CDbl cannot convert,
        ' ends the load and shows the error message. Fields already set stay set, and
        ' BringToFront and Calcula are skipped.
        Try
            ' For any other caller nothing is loaded, and Calcula does not run.
            If llamado.Name = "frmProyecto" Then
                cmbNW.SelectedValue = l("NW")
                cmbAire.SelectedValue = l("AIRE")
                cmbPlaca.SelectedValue = l("PLACA")
                cmbCompuerta.SelectedValue = l("SAKCOMPUERTA")
                cmbJunta.SelectedValue = l("SAKJUNTA")

                ' AIRE "Z" (or "z") fills only the zu fields, "A" only the ab fields, and any
                ' other value fills both sets.
                Select Case l("AIRE")

                    Case "Z"
                        ' Disabled boxes keep their text; a VZU of 12500 shows as 12,500 where the
                        ' culture groups thousands with commas.
                        If txtVzu.Enabled Then txtVzu.Text = Format(CInt(l("VZU").ToString), "#,##0")
                        If txtAptzu.Enabled Then txtAptzu.Text = Format(CInt(l("APTZU").ToString), "#0")
                        If txtLwazu.Enabled Then txtLwazu.Text = Format(CInt(l("LWAZU").ToString), "#0")

                    Case "A"
                        If txtVab.Enabled Then txtVab.Text = Format(CInt(l("VAB").ToString), "#,##0")
                        If txtAptab.Enabled Then txtAptab.Text = Format(CInt(l("APTAB").ToString), "#0")
                        If txtLwaab.Enabled Then txtLwaab.Text = Format(CInt(l("LWAAB").ToString), "#0")

                    Case Else
                        If txtVzu.Enabled Then txtVzu.Text = Format(CInt(l("VZU").ToString), "#,##0")
                        If txtAptzu.Enabled Then txtAptzu.Text = Format(CInt(l("APTZU").ToString), "#0")
                        If txtLwazu.Enabled Then txtLwazu.Text = Format(CInt(l("LWAZU").ToString), "#0")
                        If txtVab.Enabled Then txtVab.Text = Format(CInt(l("VAB").ToString), "#,##0")
                        If txtAptab.Enabled Then txtAptab.Text = Format(CInt(l("APTAB").ToString), "#0")
                        If txtLwaab.Enabled Then txtLwaab.Text = Format(CInt(l("LWAAB").ToString), "#0")

                End Select

                ' These fields keep decimals, so an X of 3.456 shows as 3.46 and an ATK of 7.25 as
                ' 7.2 or 7.3 after rounding.
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVmax.Enabled Then txtVmax.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtAtk.Enabled Then txtAtk.Text = Format(CDbl(l("ATK").ToString), "#0.0")
                If txtXkr.Enabled Then txtXkr.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTv.Enabled Then txtTv.Text = Format(CDbl(l("TV").ToString), "#0.00")
                Me.BringToFront()
                ' Runs last so it sees every loaded value.
                Calcula()

            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

End Class
