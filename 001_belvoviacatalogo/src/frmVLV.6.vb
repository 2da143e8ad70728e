' Validates and prepares the inputs of a VLV calculation form, and handles the actions around it.
' fichaRevisada first calls limitesForm to set each field's min/max from the selected model, motor
' and NW choice. It then normalizes the paired text fields and checks them against those limits,
' raising an error that names the failing field. lanzame fills the form from a project row and
' runs Calcula; miAlmacen opens the VLV stock form; sacaRegulacion shows regulation values;
' ReglerEnd decides whether a row needs confirmation. Option Compare Text makes the string >= test
' on motor codes in limitesForm use text sort order.
Option Compare Text

Imports System.CodeDom
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.Extensions
Imports ZenvaLio
Imports ZenvaLio.General
Imports ZenvaLio.Reguladores
Partial Public Class frmVLV
    Inherits belvovia.controles.frmBaseA

    Private Sub fichaRevisada()
        Try
            ' Limits must be in place before the LimitesMira checks below. limitesForm swallows
            ' its own errors, so a failure there leaves the previous limits in effect.
            limitesForm()
            If txtVzu.Text = "" Then
                txtVzu.Text = 0
            End If
            If txtVzuBis.Text = "" Then
                txtVzuBis.Text = 0
            End If

            ' These comparisons mix text with a number, so the text is converted to Double.
            ' Non-numeric text throws here and reaches the generic catch at the end. Example: Vzu
            ' blank and Vzu- 300 gives Vzu 300; the next test then clears Vzu- to 0, so a single
            ' value always ends up in the first field.
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then
                txtVzu.Text = txtVzuBis.Text
            End If

            ' The two texts are compared as strings here, so only identical text counts as a
            ' duplicate.
            If txtVzu.Text = txtVzuBis.Text Then
                txtVzuBis.Text = 0
            End If
            ' Keeps the larger value in the first field. Example: Vzu 200 and Vzu- 500 become 500
            ' and 200. Here the values are swapped as Integer, while the Vs pair below uses
            ' Double.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                Dim aux1 As Integer = CInt(txtVzu.Text)
                Dim aux2 As Integer = CInt(txtVzuBis.Text)
                txtVzu.Text = aux2
                txtVzuBis.Text = aux1
            End If

            If txtVs.Text = "" Then
                txtVs.Text = 0
            End If
            If txtVsBis.Text = "" Then
                txtVsBis.Text = 0
            End If

            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then
                txtVs.Text = txtVsBis.Text
            End If

            If txtVs.Text = txtVsBis.Text Then
                txtVsBis.Text = 0
            End If
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim aux1 As Double = CDbl(txtVs.Text)
                Dim aux2 As Double = CDbl(txtVsBis.Text)
                txtVs.Text = aux2
                txtVsBis.Text = aux1
            End If

            If txtApt.Text = "" Then
                txtApt.Text = 0
            End If
            If txtLwaST.Text = "" Then
                txtLwaST.Text = 0
            End If
            If txtLwaAB.Text = "" Then
                txtLwaAB.Text = 0
            End If

            ' Index 0 validates the Vzu pair; any other selection validates the Vs pair. The first
            ' value of the pair is required and must be nonzero. The second value is checked only
            ' when it is nonzero.
            If cmbCalculo.SelectedIndex = 0 Then
                If CDbl(txtVzu.Text) = 0 OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If
                If CDbl(txtVzuBis.Text) <> 0 Then
                    If Not txtVzuBis.LimitesMira(0, 0, False) Then
                        txtVzuBis.Focus()
                        Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                    End If
                End If

            Else
                If CDbl(txtVs.Text) = 0 OrElse Not txtVs.LimitesMira(0, 0, False) Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                End If
                If CDbl(txtVsBis.Text) <> 0 Then
                    If Not txtVsBis.LimitesMira(0, 0, False) Then
                        txtVsBis.Focus()
                        Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                    End If
                End If
            End If

            ' Apt is required. The two Lwa fields are optional, with zero meaning not given.
            If CDbl(txtApt.Text) = 0 OrElse Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If
            If Not CDbl(txtLwaST.Text) = 0 Then
                If Not txtLwaST.LimitesMira(0, 0, False) Then
                    txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
                End If
            End If
            If Not CDbl(txtLwaAB.Text) = 0 Then
                If Not txtLwaAB.LimitesMira(0, 0, False) Then
                    txtLwaAB.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
                End If
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub limitesForm()
        Try
            Dim Vzu_min As Integer = 0
            Dim Vzu_max As Integer = 0
            ' Example: model VLV55 with motor A150 gives 0.5, because A150 sorts at or after A140.
            ' VLV55 with another motor gives 1.0, and other models give 1 or 2 on the same test.
            ' The "A001,A006" check is a substring match on that text.
            Dim Vs_min As Double = If(cmbModelo.SelectedValue = "VLV55", If(cmbMotor.SelectedValue >= "A140" OrElse "A001,A006".Contains(cmbMotor.SelectedValue), 0.5, 1.0), If(cmbMotor.SelectedValue >= "A140" OrElse "A001,A006".Contains(cmbMotor.SelectedValue), 1, 2))
            Dim Vs_max As Double = If(cmbModelo.SelectedValue = "VLV55", 5, 8)
            Dim APmin As Integer = 20
            Dim APmax As Integer = 750
            Dim LwaMin As Integer = 25
            Dim LwaMax As Integer = 100
            ' The Vzu range is looked up from the model, the Vs range and the NW selection. The
            ' list item is passed only when the NW value is not "0". Element 0 is used as the
            ' minimum and element 1 as the maximum.
            Dim vzus As Integer() = iModel.SacaVzuVLV(cmbModelo.SelectedValue, Vs_min, Vs_max, cbmNW.SelectedValue, If(cbmNW.SelectedValue = "0", "", lstNW.SelectedItem))
            Vzu_min = vzus(0)
            Vzu_max = vzus(1)
            txtVzu.limiteMinimo = Vzu_min
            txtVzu.limiteMaximo = Vzu_max
            txtVzuBis.limiteMinimo = Vzu_min
            txtVzuBis.limiteMaximo = Vzu_max
            txtVs.limiteMinimo = Vs_min
            txtVs.limiteMaximo = Vs_max
            txtVsBis.limiteMinimo = Vs_min
            txtVsBis.limiteMaximo = Vs_max
            txtApt.limiteMinimo = APmin
            txtApt.limiteMaximo = APmax
            txtLwaST.limiteMinimo = LwaMin
            txtLwaST.limiteMaximo = LwaMax
            txtLwaAB.limiteMinimo = LwaMin
            txtLwaAB.limiteMaximo = LwaMax
        Catch ex As Exception
        End Try

    End Sub
    Public Sub miAlmacen()
        ' With Proyecto 0, an already open VLV stock child window is restored and reused;
        ' otherwise a new modeless MDI child is created. In the other case a modal dialog is shown
        ' and disposed once it closes. Both paths pass the current Vs- and Vzu- texts.
        If Proyecto = 0 Then
            For Each frm As Form In Me.MdiParent.MdiChildren
                If TypeOf frm Is frmAlmacenREG Then
                    If CType(frm, frmAlmacenREG).miProducto = "VLV" Then
                        CType(frm, frmAlmacenREG).Show()
                        CType(frm, frmAlmacenREG).Focus()
                        CType(frm, frmAlmacenREG).WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim t As DataTable = almacenVLV.getAlmacen
            Dim Alm As New frmAlmacenREG(t, "VLV", 0, New Dictionary(Of String, String) From {{"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
            Alm.MdiParent = Me.ParentForm
            Alm.Show()
            Alm.Focus()
        Else
            Dim t As DataTable = almacenVLV.getAlmacen
            Dim Alm As New frmAlmacenREG(t, "VLV", 9, New Dictionary(Of String, String) From {{"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
            Alm.ShowDialog()
            Alm.Focus()
            Alm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the caller is named frmProyecto. Errors are shown to the user; a row with missing
    ''' columns leaves the form partly filled.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            ' Only the first two assignments sit before the reset of the list selection, so NW and
            ' model are set before motor and the remaining combos.
            If llamado.Name = "frmProyecto" Then
                cbmNW.SelectedValue = l("NW")
                cmbModelo.SelectedValue = l("MODELO")

                lstNW.SelectedIndex = 0
                cmbMotor.SelectedValue = l("MOTOR")
                cmbModo.SelectedValue = l("MODO")
                cmbConexion.SelectedValue = l("CONEXION").ToString
                cmbMaterial.SelectedValue = l("MATERIAL").ToString
                ' Flow type becomes "V" only when the row has a VZU_bis column with a nonzero
                ' value, otherwise "C". The same test decides whether Vzu- is filled or set to 0.
                cmbCaudal.SelectedValue = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", "V", "C")
                ' Index 0 selects the Vzu pair, so fichaRevisada will validate Vzu rather than Vs
                ' for rows loaded this way.
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                txtVzuBis.Text = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", String.Format("{0:#,##0}", l("VZU_bis").ToString), 0)
                txtApt.Text = String.Format("{0:#0}", l("AP").ToString)
                ' Runs the calculation with the values just loaded. Any error from it is shown by
                ' the catch below.
                Calcula()

            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub
    Public Sub sacaRegulacion(lin As DataRow)
        ' Colors are reset to white background and blue text first, so a red highlight from an
        ' earlier row does not remain.
        pnEIK.Visible = True
        txtTPmin.BackColor = Color.FromArgb(255, 255, 255)
        txtTPmax.BackColor = Color.FromArgb(255, 255, 255)
        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString)
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString)
        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString)
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString)
        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        ' When the maximum regulation value is below the motor's minimum adjustment, both fields
        ' turn red with white text. The comparison is made on the row's object values.
        If lin("rTPmax") < lin("MOTORAJUSTEMINIMO") Then
            txtTPmin.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmax.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmin.ForeColor = Color.FromArgb(255, 255, 255)
            txtTPmax.ForeColor = Color.FromArgb(255, 255, 255)
        End If
    End Sub


    Public Function ReglerEnd(vlv As DataRow) As Boolean
        Try
            ' A null row falls through and returns the Boolean default, False.
            If Not IsNothing(vlv) Then
                ' Any motor other than A000 is accepted without a dialog. For A000, the result is
                ' True only if the dialog closes with Yes.
                If Not vlv("MOTOR").Equals("A000") Then
                    Return True
                End If
                Using mREG As New frmVLVregler(vlv)
                    mREG.ShowDialog()
                    If mREG.DialogResult = DialogResult.Yes Then
                        Return True
                    End If
                    Return False
                End Using
            End If
        Catch ex As Exception
            ' Any exception, including one from the dialog, counts as not confirmed.
            Return False
        End Try
    End Function


End Class
