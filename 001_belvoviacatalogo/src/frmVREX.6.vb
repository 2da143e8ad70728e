' Checks and prepares the inputs of the VREX selection form, and links the form to the store
' window and to project rows. fichaRevisada first calls limitesForm to load allowed ranges into
' each input box. It then sets empty fields to zero and orders each +/- pair so the larger value
' sits in the + box. Finally it throws on the first field that is out of range, focusing that box.
' Under Option Compare Text, the string equality tests here ignore case.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports ZenvaLio.Reguladores

Partial Public Class frmVREX
    Inherits frmBaseA

#Region "VALIDACIÓN"

    ''' <summary>
    ''' a. Vzu +: Dato obligatorio en el cálculo por Vzu, dentro de los límites del modelo.
    ''' b. Vzu -: Opcional, si se establece, dentro de los límites del modelo.
    ''' c. Vs +: Dato obligatorio en el cálculo por Vs. Debe ser mayor o igual al dato Vs -.
    ''' d. Vs -: Opcional, si se establece, dentro de los límites (2 a 13).
    ''' e. Apt: Dato obligatorio. Presión Total de Aspiración del ventilador en Pa. Como rango:
    '''               - Mínimos: 50.
    '''               - Máximos: 1000.
    ''' f. Lwa ST: Opcional, si se establece, entre 25 y 100 dB (A).
    ''' g. Lwa BB: Opcional, si se establece, entre 25 y 100 dB (A).
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            ' Limits must be loaded first, because every LimitesMira check below relies on the
            ' minimum and maximum that limitesForm writes into the boxes.
            limitesForm()

            ' Empty boxes become 0 so the numeric conversions below do not fail on empty text.
            ' When only Vzu - is filled, it moves up to Vzu +, and equal texts leave Vzu - at 0:
            ' empty and 600 become 600 and 0.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0
            If txtVzu.Text = 0 And Not txtVzuBis.Text = 0 Then txtVzu.Text = txtVzuBis.Text
            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0

            ' Keeps the larger flow in Vzu +: 500 and 800 become 800 and 500. The swap goes
            ' through Integer, so decimals in either box are rounded to whole numbers.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                Dim inter1 As Integer = CInt(txtVzu.Text)
                Dim inter2 As Integer = CInt(txtVzuBis.Text)
                txtVzu.Text = inter2
                txtVzuBis.Text = inter1
            End If

            ' Same handling as for the Vzu pair. Here the swap goes through Double and keeps
            ' decimals: 4.5 and 7.2 become 7.2 and 4.5.
            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0
            If txtVs.Text = 0 And Not txtVsBis.Text = 0 Then txtVs.Text = txtVsBis.Text
            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0

            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim inter1 As Double = CDbl(txtVs.Text)
                Dim inter2 As Double = CDbl(txtVsBis.Text)
                txtVs.Text = inter2
                txtVsBis.Text = inter1
            End If

            ' Optional fields left empty become 0, which the checks below treat as not set. Apt is
            ' mandatory, so a 0 there fails.
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            'a. Vzu +
            If cmbCalculo.SelectedIndex = 0 Then
                ' Index 0 of cmbCalculo means calculation by Vzu. Vzu + must be non-zero and in
                ' range, and Vzu - is range-checked only when non-zero.
                If CDbl(txtVzu.Text) = 0 OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    ' The message joins error 5201 from textosTB, the field label and that box's
                    ' limit text.
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If
                If Not CDbl(txtVzuBis.Text) = 0 AndAlso Not txtVzuBis.LimitesMira(0, 0, False) Then
                    txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                End If
            Else
                ' Any other cmbCalculo index validates the Vs pair with the same rules instead.
                If CDbl(txtVs.Text) = 0 OrElse Not txtVs.LimitesMira(0, 0, False) Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                End If
                If Not CDbl(txtVsBis.Text) = 0 AndAlso Not txtVsBis.LimitesMira(0, 0, False) Then
                    txtVsBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                End If
            End If

            'e. Apt:
            If (CDbl(txtApt.Text) = 0 OrElse Not txtApt.LimitesMira(0, 0, False)) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If

            'f. Lwa ST:
            If Not CDbl(txtLwaST.Text) = 0 AndAlso Not txtLwaST.LimitesMira(0, 0, False) Then
                txtLwaST.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
            End If

            'g. Lwa BB
            If Not CDbl(txtLwaAB.Text) = 0 AndAlso Not txtLwaAB.LimitesMira(0, 0, False) Then
                txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            ' The validation exceptions thrown above are plain Exceptions, so they land here and
            ' are wrapped into objError. Callers therefore receive objError unless a clsError was
            ' raised directly.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Vs, Apt and Lwa ranges are fixed here. The Vzu range comes from iModel.SacaVzuVREX for the
    ''' chosen model and NW, with the minimum at index 0 and the maximum at index 1 of its result.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim nAspMin As Integer = 0
            Dim nAspMax As Integer = 0

            Dim armsMin As Double = 2
            Dim armsMax As Double = 13

            Dim apMin As Integer = 50
            Dim apMax As Integer = 1000
            Dim lwaMin As Integer = 25
            Dim lwaMax As Integer = 100

            ' If this call throws, the empty catch skips every assignment below, so all boxes keep
            ' the limits they had before.
            Dim vzus = iModel.SacaVzuVREX(cmbModelo.selectedValue, armsMin, armsMax, cmbNW.selectedValue, If(cmbNW.selectedValue = "0", "", lstNW.SelectedItem))
            nAspMin = vzus(0)
            nAspMax = vzus(1)

            txtVzu.limiteMinimo = nAspMin
            txtVzu.limiteMaximo = nAspMax
            txtVzuBis.limiteMinimo = nAspMin
            txtVzuBis.limiteMaximo = nAspMax

            txtVs.limiteMinimo = armsMin
            txtVs.limiteMaximo = armsMax
            txtVsBis.limiteMinimo = armsMin
            txtVsBis.limiteMaximo = armsMax
            txtApt.limiteMinimo = apMin
            txtApt.limiteMaximo = apMax
            txtLwaST.limiteMinimo = lwaMin
            txtLwaST.limiteMaximo = lwaMax
            txtLwaAB.limiteMinimo = lwaMin
            txtLwaAB.limiteMaximo = lwaMax

        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' With Proyecto = 0, the store window is an MDI child, and an open one for VREX is restored
    ''' and focused instead of opening a second. Otherwise a new one is shown modally and disposed
    ''' after it closes. Both receive the current Vs - and Vzu - texts.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each forma As Form In MdiParent.MdiChildren
                If TypeOf forma Is frmAlmacenREG AndAlso DirectCast(forma, frmAlmacenREG).miProducto = "VREX" Then
                    With DirectCast(forma, frmAlmacenREG)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Return
                End If
            Next

            Dim f1 = New frmAlmacenREG(almacenVREX.getAlmacen, "VREX", 0,
                                               New Dictionary(Of String, String) From {
                                                   {"txtVsBis", txtVsBis.Text},
                                                   {"txtVzuBis", txtVzuBis.Text}
                                               }) With {.MdiParent = Me.ParentForm}
            f1.Show()
            f1.Focus()


        Else
            With New frmAlmacenREG(almacenVREX.getAlmacen, "VREX", 9,
                                       New Dictionary(Of String, String) From {
                                           {"txtVsBis", txtVsBis.Text},
                                           {"txtVzuBis", txtVzuBis.Text}
                                       })
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If

    End Sub

    Public Sub lanzame(ByVal l As DataRow)

        'FRM X SI LLAMADO DESDE PROYECTO
        Try

            ' The form is filled only when it was opened from frmProyecto. Any error, including a
            ' missing column, is shown to the user, and Calcula is then skipped.
            If llamado.Name = "frmProyecto" Then
                cmbNW.SelectedValue = l.Item("NW")
                cmbModelo.SelectedValue = l.Item("MODELO")
                lstNW.SelectedIndex = 0
                cmbMotor.SelectedValue = l.Item("MOTOR")
                cmbModo.SelectedValue = l.Item("MODO")
                cmbMaterial.SelectedValue = l.Item("MATERIAL").ToString
                cmbDS.SelectedValue = l.Item("DS").ToString
                cmbConexion.SelectedValue = l.Item("CONEXION").ToString
                cmbCompuerta.SelectedValue = l.Item("COMPUERTA").ToString
                ' VZU_bis may be absent from the row. Only a present value other than "0" selects
                ' "V" in cmbCaudal and fills Vzu -; otherwise cmbCaudal gets "C" and Vzu - gets 0.
                cmbCaudal.SelectedValue = If(l.Table.Columns.Contains("VZU_bis") AndAlso l.Item("VZU_bis").ToString() <> "0", "V", "C")
                ' Project rows carry Vzu values, so the calculation mode is set to Vzu to match
                ' the branch fichaRevisada validates.
                cmbCalculo.SelectedIndex = 0

                txtVzu.Text = String.Format("{0:#,##0}", l.Item("VZU").ToString)
                txtVzuBis.Text = If(l.Table.Columns.Contains("VZU_bis") AndAlso l.Item("VZU_bis").ToString() <> "0", String.Format("{0:#,##0}", l.Item("VZU_bis").ToString), 0)
                txtApt.Text = String.Format("{0:#0}", l.Item("AP").ToString)

                ' Calcula runs only after every field has been set from the row.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)

        End Try
    End Sub

    Public Sub sacaRegulacion(ByVal lin As DataRow)

        ' Colours are reset to a white background and blue text first, so a red highlight from an
        ' earlier row does not carry over.
        pnEIK.Visible = True
        txtTPmin.BackColor = Color.FromArgb(255, 255, 255)
        txtTPmax.BackColor = Color.FromArgb(255, 255, 255)

        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)

        ' rVZUnom is converted with CInt, so a fractional nominal value is rounded.
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString)
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString)

        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString)
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString)
        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        ' A maximum rTPmax under 20 paints both boxes red with white text: 15 is highlighted, 20
        ' is not.
        If lin("rTPmax") < 20 Then
            txtTPmin.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmax.BackColor = Color.FromArgb(255, 0, 51)

            txtTPmin.ForeColor = Color.FromArgb(255, 255, 255)
            txtTPmax.ForeColor = Color.FromArgb(255, 255, 255)
        End If
    End Sub

    Private Sub pnOpciones_Paint(sender As Object, e As PaintEventArgs) Handles pnOpciones.Paint

    End Sub
End Class
