Option Compare Text

''' <summary>
''' Reopening of a project line, the regulation panel and the end check of the VAS
''' regulator, after frmVARS.
''' </summary>
Partial Public Class frmVAS
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Loads a saved selection. Only calls from the form named frmProyecto are handled, and any
    ''' error abandons the load and is shown to the user.
    ''' </summary>
    Public Sub lanzame(li As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                ' MODELO is the type and the model joined by "-", as Calcula builds it.
                cmbTipo.SelectedValue = li.Item("MODELO").ToString().Split("-"c)(0)
                cmbModelo.SelectedValue = li.Item("MODELO").ToString().Split("-"c)(1)
                cmbNW.SelectedValue = li.Item("NW")
                lstNW.SelectedIndex = 0
                cmbMotor.SelectedValue = li.Item("MOTOR")
                cmbFlujo.SelectedValue = li.Item("AIRE").ToString()
                cmbDS.SelectedValue = li.Item("FDS").ToString()
                cmbEjecucion.SelectedValue = li.Item("EJECUCION").ToString()
                cmbPiezaUnion.SelectedValue = li.Item("UNION").ToString()
                cmbConexion.SelectedValue = li.Item("JUNTA").ToString()
                cmbMaterial.SelectedValue = li.Item("MATERIAL").ToString()
                cmbCalentador.SelectedValue = li.Item("BATERIA").ToString()
                cmbModo.SelectedValue = li.Item("MODO").ToString()
                cmbCompuerta.SelectedValue = li.Item("COMPUERTA").ToString()
                ' Mode "V" is used only when the row has a non-zero VZU_bis column.
                cmbCaudal.SelectedValue = If(li.Table.Columns.Contains("VZU_bis") AndAlso li.Item("VZU_bis").ToString() <> "0", "V", "C")
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", li.Item("VZU").ToString())
                txtVzuBis.Text = If(li.Table.Columns.Contains("VZU_bis") AndAlso li.Item("VZU_bis").ToString() <> "0", String.Format("{0:#,##0}", li.Item("VZU_bis").ToString()), 0)
                txtApt.Text = String.Format("{0:#0}", li.Item("AP").ToString())
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Shows the regulation ranges of one unit.
    ''' </summary>
    Public Sub sacaRegulacion(ByVal lin As DataRow)
        pnEIK.Visible = True
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString())
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString())
        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString())
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString())

        ' A maximum pressure below the motor's minimum adjustment turns both pressure labels red,
        ' with white text. The VAS rows do not carry that minimum, so it comes from the motor.
        If lin("rTPmax") < iModel.MotoresNew.sacaMotor(lin("MOTOR").ToString()).AjusteMin Then
            txtTPmin.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmax.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmin.ForeColor = Color.FromArgb(255, 255, 255)
            txtTPmax.ForeColor = Color.FromArgb(255, 255, 255)
        Else
            txtTPmin.BackColor = Color.FromArgb(255, 255, 255)
            txtTPmax.BackColor = Color.FromArgb(255, 255, 255)
            txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
            txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        End If
    End Sub

    ''' <summary>
    ''' Motors other than A000 pass at once. A000 needs a Yes in the adjustment dialog. A missing
    ''' row or any error returns False.
    ''' </summary>
    Public Function ReglerEnd(ByVal vas As DataRow) As Boolean
        Try
            If Not IsNothing(vas) Then
                If vas.Item("MOTOR").Equals("A000") = False Then Return True
                Using f As New frmReglerREG(vas)
                    Return f.ShowDialog() = DialogResult.Yes
                End Using
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

End Class
