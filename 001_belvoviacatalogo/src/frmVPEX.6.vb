' Sets input limits, opens the storage window, loads a saved row and shows regulation results on
' the VPEX form. limitesForm asks iModel for the Vzu range of the current model and NW choice,
' then pushes that range and fixed ranges onto the input boxes. miAlmacen picks how to show the
' storage list from Proyecto. lanzame copies a row into the combos and boxes and runs Calcula only
' after all of them are set, and sacaRegulacion fills the regulation panel from a result row.
Option Compare Text
Imports BELVOVIA.Calculators
Imports BELVOVIA.Calculators.Extensions
Imports ZenvaLio
Partial Public Class frmVPEX
    Inherits belvovia.controles.frmBaseA

    Private Sub limitesForm()
        Try
            Dim CNmin As Integer = 0, CNmax As Integer = 0
            Dim VSmin As Double = 2.0, VSmax As Double = 13.0, PTMin As Integer = 50, PTMax As Integer = 1000, LWAMin As Integer = 25, LWAMax As Integer = 100
            ' r(0) is the minimum and r(1) the maximum Vzu. When cmbNW's value is "0", an empty
            ' string is sent in place of the lstNW item. If this call or the indexing throws, the
            ' Catch skips every assignment below and the limits keep their earlier values.
            Dim r As Integer() = iModel.SacaVzuVPEX(cmbModelo.SelectedValue, VSmin, VSmax, cmbNW.SelectedValue, If(cmbNW.SelectedValue = "0", "", lstNW.SelectedItem))
            CNmax = r(1) : CNmin = r(0)
            txtVzu.limiteMinimo = CNmin : txtVzu.limiteMaximo = CNmax
            txtVzuBis.limiteMinimo = CNmin : txtVzuBis.limiteMaximo = CNmax
            ' Vs and Vs-bis share the 2 to 13 range. Pressure and both sound boxes use the fixed
            ' ranges declared above.
            txtVs.limiteMinimo = VSmin : txtVs.limiteMaximo = VSmax
            txtVsBis.limiteMinimo = VSmin : txtVsBis.limiteMaximo = VSmax
            txtApt.limiteMinimo = PTMin : txtApt.limiteMaximo = PTMax
            txtLwaST.limiteMinimo = LWAMin : txtLwaST.limiteMaximo = LWAMax
            txtLwaAB.limiteMinimo = LWAMin : txtLwaAB.limiteMaximo = LWAMax
        Catch ex As Exception
        End Try
    End Sub

    Public Sub miAlmacen()
        ' With Proyecto 0, an open storage child whose miProducto is "VPEX" is brought forward and
        ' reused, and only if none is found is a new MDI child made.
        If Proyecto = 0 Then
            For Each frm As Form In Me.MdiParent.MdiChildren
                If TypeOf frm Is frmAlmacenREG Then
                    Dim ch As frmAlmacenREG = CType(frm, frmAlmacenREG)
                    If ch.miProducto = "VPEX" Then
                        ch.Show() : ch.Focus()
                        ch.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim dgv As DataTable
            dgv = almacenVPEX.getAlmacen
            Dim ch2 As New frmAlmacenREG(dgv, "VPEX", 0, New Dictionary(Of String, String) From {
                                         {"txtVsBis", txtVsBis.Text},
                                         {"txtVzuBis", txtVzuBis.Text}
                                         })
            ch2.MdiParent = Me.ParentForm
            ch2.Show() : ch2.Focus()
        Else
            Dim dgv As DataTable
            dgv = almacenVPEX.getAlmacen
            ' Otherwise the list opens modal with mode 9. ShowDialog blocks until it closes, and
            ' only then do Focus and Dispose run.
            Dim f1 As New frmAlmacenREG(dgv, "VPEX", 9, New Dictionary(Of String, String) From {
                                         {"txtVsBis", txtVsBis.Text},
                                         {"txtVzuBis", txtVzuBis.Text}
                                         })
            f1.ShowDialog() : f1.Focus() : f1.Dispose()

        End If

    End Sub
    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Only a call from frmProyecto loads the row. A missing llamado ends here through the
            ' Catch, which shows the error.
            If llamado.Name = "frmProyecto" Then
                cmbNW.SelectedValue = l("NW")
                cmbModelo.SelectedValue = l("MODELO")
                lstNW.SelectedIndex = 0
                cmbMotor.SelectedValue = l("MOTOR")
                cmbModo.SelectedValue = l("MODO")
                cmbConexion.SelectedValue = l("CONEXION").ToString
                cmbCompuerta.SelectedValue = l("COMPUERTA").ToString
                ' Caudal becomes "V" only when a VZU_bis column exists and its value isn't "0".
                ' For "1500" it is "V" and txtVzuBis shows 1500, and otherwise it is "C" and
                ' txtVzuBis shows 0.
                cmbCaudal.SelectedValue = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", "V", "C")
                cmbCalculo.SelectedIndex = 0
                ' The value is formatted after ToString, so the string is not IFormattable and the
                ' text keeps no separators: "12345" stays "12345".
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                txtVzuBis.Text = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", String.Format("{0:#,##0}", l("VZU_bis").ToString), 0)
                txtApt.Text = String.Format("{0:#0}", l("AP").ToString)
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)

        End Try
    End Sub

    Public Sub sacaRegulacion(ByVal lin As DataRow)
        pnEIK.Visible = True
        txtTPmin.BackColor = Color.FromArgb(255, 255, 255)
        txtTPmax.BackColor = Color.FromArgb(255, 255, 255)
        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        ' CInt rounds halves to even, so 1234.5 gives 1234 and 1235.5 gives 1236.
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString)
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString)
        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString)
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString)
        ' The blue text colour is set again after the TP texts are written.
        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
    End Sub

    Private Sub pnOpciones_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pnOpciones.Paint

    End Sub
End Class
