' Sets the input ranges of the VRAPPS form from the selected motor and size, opens the stock
' window, refills the form from a saved project row, shows regulation results and decides whether
' an end check is needed. lanzame fills the combos and boxes from a DataRow and only then calls
' Calcula, so the calculation sees a complete selection. sacaRegulacion only displays a result
' row, while ReglerEnd passes any motor other than "A000" and asks frmReglerREG for "A000". Option
' Compare Text makes the "=" string tests here, such as the caller name and NW "0",
' case-insensitive.
Option Compare Text

Imports belvovia.controles.FuncionesES
Imports belvovia.controles.FuncionesNum
Imports belvovia.controles.FuncionesVarias
Imports System.Drawing.Drawing2D
Imports System.Security.Policy
Imports BELVOVIA.Reports.Products
Imports belvovia.controles.FuncionesImagen

''' <summary>
''' The limits, the store, the reopening of a project line, the regulation panel and the end check
''' of the VRAPPS regulator, after frmVARS (same round sizes and motor limits, ClsVRAPPS).
''' </summary>
Partial Public Class frmVRAPPS
    Inherits belvovia.controles.frmBaseA

    Private Sub limitesForm()
        ' Limits are applied one after another, so an exception stops partway with the earlier
        ' limits already set and nothing shown to the user.
        Try
            Dim vzuminimo As Integer = 0
            Dim vzumaximo As Integer = 0
            Dim Vsminimo As Double = iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMin
            Dim Vsmaximo As Double = iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMax
            Dim minApt As Integer = 50
            Dim maxApt As Integer = 1000
            Dim minLwaST As Integer = 25
            Dim maxLwaST As Integer = 100
            ' When NW is "0" an empty string is passed instead of the list item. The returned pair
            ' is read as index 0 = minimum flow and index 1 = maximum flow.
            Dim vzuLimites = iModel.SacaVzuVRAPPS(Vsminimo, Vsmaximo, cmbNW.SelectedValue, CStr(If(cmbNW.SelectedValue = "0", "", lstNW.SelectedItem)))
            vzuminimo = vzuLimites(0)
            vzumaximo = vzuLimites(1)

            ' The main and "Bis" boxes share the same range, so in variable mode both flows are
            ' checked against identical bounds.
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
            ' The AB sound box reuses the ST range of 25 to 100.
            txtLwaAB.limiteMinimo = minLwaST
            txtLwaAB.limiteMaximo = maxLwaST
        Catch ex As System.Exception
        End Try
    End Sub
    Public Sub miAlmacen()
        ' With no project open, the stock window is an MDI child, and an open one for "VRAPPS" is
        ' brought forward instead of creating a second one.
        If Proyecto = 0 Then
            For Each li As Form In Me.MdiParent.MdiChildren
                If TypeOf li Is frmAlmacenREG Then
                    Dim x As frmAlmacenREG = CType(li, frmAlmacenREG)
                    If x.miProducto = "VRAPPS" Then

                        x.Show()
                        x.Focus()
                        x.WindowState = FormWindowState.Normal
                        Return
                    End If
                End If
            Next
            ' The current "Bis" texts are passed under the names of their text boxes.
            Dim frmA As frmAlmacenREG = New frmAlmacenREG(almacenVRAPPS.getAlmacen, "VRAPPS", 0, New Dictionary(Of String, String)() From {
                 {"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}}) With {.MdiParent = Me.ParentForm}
            frmA.Show()
            frmA.Focus()
        Else
            ' Inside a project the stock window opens modally and is disposed once it closes.
            Dim frmA As frmAlmacenREG = New frmAlmacenREG(almacenVRAPPS.getAlmacen, "VRAPPS", 9, New Dictionary(Of String, String)() From {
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


                ' NW is set before the size list is reset to its first entry and before the motor.
                cmbNW.SelectedValue = li.Item("NW")
                cmbModelo.SelectedValue = li.Item("MODELO")
                lstNW.SelectedIndex = 0
                cmbMotor.SelectedValue = li.Item("MOTOR")
                cmbModo.SelectedValue = li.Item("MODO")
                cmbConexion.SelectedValue = li.Item("CONEXION").ToString()
                cmbCompuerta.SelectedValue = li.Item("COMPUERTA").ToString()

                ' Variable mode "V" needs a VZU_bis column whose text is not "0". A missing column
                ' or "0" gives "C" and a second flow of 0.
                cmbCaudal.SelectedValue = If(li.Table.Columns.Contains("VZU_bis") AndAlso li.Item("VZU_bis").ToString() <> "0", "V", "C")
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", li.Item("VZU").ToString())
                txtVzuBis.Text = If(li.Table.Columns.Contains("VZU_bis") AndAlso li.Item("VZU_bis").ToString() <> "0", String.Format("{0:#,##0}", li.Item("VZU_bis").ToString()), 0)
                txtApt.Text = String.Format("{0:#0}", li.Item("AP").ToString())
                ' Calcula runs only after every field above has been filled.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
            Return
        End Try
    End Sub
    Public Sub sacaRegulacion(ByVal lin As DataRow)
        pnEIK.Visible = True
        ' CInt rounds halves to even, so 1234.5 shows as 1234.
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString())
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString())
        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString())
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString())

        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)

        ' The minimum comes from the row's own MOTORAJUSTEMINIMO column. For example, rTPmax 80
        ' with a minimum of 100 gives red boxes with white text.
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
    ''' Equals is an ordinal test that Option Compare Text does not affect. A null row or any
    ''' exception returns False, and for "A000" only a Yes answer in frmReglerREG returns True.
    ''' </summary>
    Public Function ReglerEnd(ByVal vrapps As DataRow) As Boolean
        Try
            If Not IsNothing(vrapps) Then
                If vrapps.Item("MOTOR").Equals("A000") = False Then Return True
                Using f As New frmReglerREG(vrapps)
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
End Class
