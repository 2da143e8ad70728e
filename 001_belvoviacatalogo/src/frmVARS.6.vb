' Validates and orders the paired Vzu and Vs inputs before a calculation, reloads a saved
' selection, opens the storage form, fills the regulation panel and decides whether a final
' adjustment dialog is needed. fichaRevisada first calls limitesForm so each input box holds the
' current minimum and maximum, then normalises the pairs and throws on the first value out of
' range. lanzame fills the selectors from a stored row and then calls Calcula. Option Compare Text
' makes the string comparisons between boxes case-insensitive, and comparisons such as Text = 0
' convert the text to a number.
Option Compare Text

Imports belvovia.controles.FuncionesES
Imports belvovia.controles.FuncionesNum
Imports belvovia.controles.FuncionesVarias
Imports System.Drawing.Drawing2D
Imports System.Security.Policy
Imports BELVOVIA.Reports.Products
Imports belvovia.controles.FuncionesImagen

Partial Public Class frmVARS
    Inherits belvovia.controles.frmBaseA

#Region "Subs y Funciones Privadas"
    Private Sub fichaRevisada()
        '----------------------------------------------------------------------------------------------
        '------aqui existe la necesidad de reordenar los textos--------------------------------------
        '------por ejemplo Vzu<Vzu BIs------------ o Vs<Vs BIS---------------------------------------
        '----------------------------------------------------------------------------------------------
        Try
            ' Limits must be refreshed first, because the LimitesMira checks below test against
            ' whatever bounds the boxes currently hold.
            limitesForm()
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0
            ' A lone second value is moved into the first box. For example, Vzu 0 and VzuBis 300
            ' becomes 300/300, and the next line then clears VzuBis to 0.
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then txtVzu.Text = txtVzuBis.Text
            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0
            ' Swaps so the first box always holds the larger value. For example, 200 and 500
            ' become 500 and 200. Vzu is swapped as whole numbers.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                Dim v As Integer = CInt(txtVzu.Text)
                Dim w As Integer = CInt(txtVzuBis.Text)
                txtVzu.Text = w
                txtVzuBis.Text = v
            End If

            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0
            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then txtVs.Text = txtVsBis.Text
            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0
            ' Same ordering for Vs, here kept as Double so decimal speeds survive the swap.
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim v As Double = CDbl(txtVs.Text)
                Dim w As Double = CDbl(txtVsBis.Text)
                txtVs.Text = w
                txtVsBis.Text = v
            End If


            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            ' Index 0 checks the Vzu pair and any other index checks the Vs pair. The first value
            ' of the pair is mandatory, while the second is checked only when it is nonzero.
            If cmbCalculo.SelectedIndex = 0 Then
                If txtVzu.Text = 0 OrElse txtVzu.LimitesMira = False Then
                    txtVzu.Focus()
                    ' The message joins error text 5201, a field label (+ for the first box, - for
                    ' the second) and the box's limit description. Focus is moved to the box first
                    ' so the user lands on it.
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu +" & vbNewLine & vbNewLine & txtVzu.limiteText)
                End If
                If txtVzuBis.Text <> 0 AndAlso txtVzuBis.LimitesMira = False Then
                    txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu -" & vbNewLine & vbNewLine & txtVzuBis.limiteText)
                End If

            Else
                If txtVs.Text = 0 OrElse txtVs.LimitesMira = False Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs +" & vbNewLine & vbNewLine & txtVs.limiteText)
                End If
                If txtVsBis.Text <> 0 AndAlso txtVsBis.LimitesMira = False Then
                    txtVsBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs -" & vbNewLine & vbNewLine & txtVsBis.limiteText)
                End If
            End If

            ' Apt is always required. The two Lwa values are optional and are range-checked only
            ' when they are given.
            If txtApt.Text = 0 OrElse txtApt.LimitesMira = False Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbNewLine & vbNewLine & txtApt.limiteText)
            End If
            If txtLwaST.Text <> 0 AndAlso txtLwaST.LimitesMira = False Then
                txtLwaST.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (ST) " & vbNewLine & vbNewLine & txtLwaST.limiteText)
            End If
            If txtLwaAB.Text <> 0 AndAlso txtLwaAB.LimitesMira = False Then
                txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (AB) " & vbNewLine & vbNewLine & txtLwaAB.limiteText)
            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            ' Errors already of the application's clsError type pass through unchanged. Any other
            ' exception is stored in objError, which is then thrown.
            Throw ex
        Catch ex As Exception : objError.Excepcion = ex : Throw objError
        End Try

    End Sub
    ''' <summary>
    ''' Sets the allowed range of every input box. Vs bounds come from the selected motor's record.
    ''' Vzu bounds come from iModel.SacaVzuVARS using the model, that Vs range and the NW choice.
    ''' Apt is 50 to 1000, and both Lwa boxes share 25 to 100.
    ''' </summary>
    Private Sub limitesForm()
        ' Any failure here is swallowed, so boxes keep whatever limits were assigned before the
        ' exception.
        Try
            Dim vzuminimo As Integer = 0
            Dim vzumaximo As Integer = 0
            Dim Vsminimo As Double = iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMin
            Dim Vsmaximo As Double = iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMax
            Dim minApt As Integer = 50
            Dim maxApt As Integer = 1000
            Dim minLwaST As Integer = 25
            Dim maxLwaST As Integer = 100
            ' The lstNW item is passed only when the NW selection is not "0". Otherwise an empty
            ' string is sent. Element 0 of the result is the Vzu minimum and element 1 is the
            ' maximum.
            Dim vzuLimites = iModel.SacaVzuVARS(cmbModelo.SelectedValue, Vsminimo, Vsmaximo, cmbNW.SelectedValue, CStr(If(cmbNW.SelectedValue = "0", "", lstNW.SelectedItem)))
            vzuminimo = vzuLimites(0)
            vzumaximo = vzuLimites(1)

            txtVzu.limiteMinimo = vzuminimo
            txtVzu.limiteMaximo = vzumaximo
            txtVzuBis.limiteMinimo = vzuminimo
            txtVzuBis.limiteMaximo = vzumaximo
            txtVs.limiteMinimo = Vsminimo
            txtVs.limiteMaximo = Vsmaximo
            txtVsBis.limiteMinimo = Vsminimo
            txtVsBis.limiteMaximo = Vsmaximo
            txtApt.limiteMinimo = minApt
            txtApt.limiteMaximo = maxApt
            txtLwaST.limiteMinimo = minLwaST
            txtLwaST.limiteMaximo = maxLwaST
            txtLwaAB.limiteMinimo = minLwaST
            txtLwaAB.limiteMaximo = maxLwaST
        Catch ex As System.Exception
        End Try
    End Sub
#End Region
#Region "Subs y Funciones Publicas"
    ''' <summary>
    ''' When Proyecto is 0, an already open VARS storage window among the MDI children is restored
    ''' instead of opening a second one. Otherwise a new modeless MDI child is created. In the other
    ''' case the window is opened modally with mode 9 and disposed once closed.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each li As Form In Me.MdiParent.MdiChildren
                If TypeOf li Is frmAlmacenREG Then
                    Dim x As frmAlmacenREG = CType(li, frmAlmacenREG)
                    If x.miProducto = "VARS" Then

                        x.Show()
                        x.Focus()
                        x.WindowState = FormWindowState.Normal
                        Return
                    End If
                End If
            Next
            ' The current second values are handed over keyed by their box names.
            Dim frmA As frmAlmacenREG = New frmAlmacenREG(almacenVARS.getAlmacen, "VARS", 0, New Dictionary(Of String, String)() From {
                 {"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}}) With {.MdiParent = Me.ParentForm}
            frmA.Show()
            frmA.Focus()
        Else
            Dim frmA As frmAlmacenREG = New frmAlmacenREG(almacenVARS.getAlmacen, "VARS", 9, New Dictionary(Of String, String)() From {
                 {"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
            frmA.ShowDialog()
            frmA.Focus()
            frmA.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Loads a saved selection. Only calls from the form named frmProyecto are handled, and any
    ''' error abandons the load and is shown to the user.
    ''' </summary>
    Public Sub lanzame(li As DataRow)
        Try

            If llamado.Name = "frmProyecto" Then


                ' NW is set before the model and lstNW, and the model before the motor, so later
                ' selectors are set after the earlier choices.
                cmbNW.SelectedValue = li.Item("NW")
                cmbModelo.SelectedValue = li.Item("MODELO")
                lstNW.SelectedIndex = 0
                cmbMotor.SelectedValue = li.Item("MOTOR")
                cmbModo.SelectedValue = li.Item("MODO")
                cmbMaterial.SelectedValue = li.Item("MATERIAL").ToString()
                cmbDS.SelectedValue = li.Item("DS").ToString()
                cmbConexion.SelectedValue = li.Item("CONEXION").ToString()
                cmbCompuerta.SelectedValue = li.Item("COMPUERTA").ToString()

                cmbCaudal.SelectedValue = If(li.Table.Columns.Contains("VZU_bis") AndAlso li.Item("VZU_bis").ToString() <> "0", "V", "C")
                ' Forces the Vzu-based calculation, since the saved row supplies Vzu rather than
                ' Vs.
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", li.Item("VZU").ToString())
                txtVzuBis.Text = If(li.Table.Columns.Contains("VZU_bis") AndAlso li.Item("VZU_bis").ToString() <> "0", String.Format("{0:#,##0}", li.Item("VZU_bis").ToString()), 0)
                txtApt.Text = String.Format("{0:#0}", li.Item("AP").ToString())
                ' Runs only after every selector and box has been filled from the row.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
            Return
        End Try
    End Sub
    ''' <summary>
    ''' Shows the regulation panel with nominal, minimum and maximum Vzu and the TP range from the
    ''' given row.
    ''' </summary>
    Public Sub sacaRegulacion(ByVal lin As DataRow)
        pnEIK.Visible = True
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString())
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString())
        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString())
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString())

        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)

        ' When the largest TP setting is below the motor's minimum adjustment, both TP boxes turn
        ' red with white text. For example, rTPmax 40 against MOTORAJUSTEMINIMO 50 is red.
        ' Otherwise they get a white background and blue text.
        If lin("rTPmax") < lin("MOTORAJUSTEMINIMO") Then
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
    Private Sub pnOpciones_Paint(sender As Object, e As PaintEventArgs) Handles pnOpciones.Paint

    End Sub
    ''' <summary>
    ''' Returns False for a missing row or any exception. Motors other than "A000" return True at
    ''' once. For "A000" the frmVARSregler dialog decides, and only a Yes answer gives True.
    ''' </summary>
    Public Function ReglerEnd(ByVal vars As DataRow) As Boolean
        Try
            If Not IsNothing(vars) Then
                If vars.Item("MOTOR").Equals("A000") = False Then Return True
                Using f As New frmVARSregler(vars)
                    f.ShowDialog()
                    If f.DialogResult = DialogResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If
                End Using
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function
#End Region
End Class
