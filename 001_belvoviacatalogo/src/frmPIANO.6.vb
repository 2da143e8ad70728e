' Partial code for the PIANO form that sets input limits from the selected motor and model, opens
' the PIANO store window, reloads a project line into the form and shows the regulation results.
' limitesForm reads speed limits through miraMotores, and lanzame fills the controls and then runs
' Calcula. clsError exceptions are rethrown as they are, and any other exception is placed in the
' shared objError and thrown. Option Compare Text makes every string equality test below
' case-insensitive, including "frmProyecto", "Z", "FDS" and "PIANO".
Option Compare Text
Imports BELVOVIA.calculators
Imports System.Linq
Imports System.Collections.Generic
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Luft.Documentation.API.Client.Abstractions.Datasheets
Imports BELVOVIA.Luft.Documentation.API.Models
Imports BELVOVIA.PIM.API.Client.Abstractions

Partial Public Class frmPIANO
    Inherits frmBaseA

#Region "'MIS VARIABLES'"
#End Region


    ''' <summary>
    ''' Sets the minimum and maximum of each numeric text box, so a new input control needs its own
    ''' pair of limits here.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim XamMM As Integer = 0, XamVB As Integer = 0

            'Busco los VZU
            Dim iMot As DataRow = miraMotores()


            ' The speed range comes from the motor row, so a DBNull or non-numeric value makes
            ' CInt fail and ends up wrapped in objError.
            Dim minVel As Integer = CInt(iMot.Item("mv_MinVel"))
            Dim maxVel As Integer = CInt(iMot.Item("mv_MaxVel"))

            ' Screening and sound-level limits are fixed and do not depend on model or motor.
            Dim minAP As Integer = 50
            Dim maxAP As Integer = 1000
            Dim minL As Integer = 10
            Dim maxL As Integer = 100

            ' When NW is 0, no version is passed (an empty string); otherwise the selected lstNW
            ' entry is passed as the version.
            If cmbNW.SelectedItem = 0 Then
                Dim VZUs() As Integer

                VZUs = iModel.sacaVZUsR(cmbModelo.SelectedItem, cmbNW.SelectedItem, "")
                ' sacaVZUsR must return at least two values, with element 0 used as the lower
                ' bound and element 1 as the upper; a shorter array raises an error that is
                ' wrapped in objError.
                XamVB = VZUs(0)
                XamMM = VZUs(1)
            Else
                Dim VZUs() As Integer

                VZUs = iModel.sacaVZUsR(cmbModelo.SelectedItem, cmbNW.SelectedItem, lstNW.SelectedItem)
                XamVB = VZUs(0)
                XamMM = VZUs(1)
            End If

            'Tramos en Vz
            txtVzu.limiteMinimo = XamVB
            ' The main and Bis flows share the same VZU range.
            txtVzu.limiteMaximo = XamMM

            'TramoBis en Vz
            txtVzuBis.limiteMinimo = XamVB
            txtVzuBis.limiteMaximo = XamMM

            'Tramso en Vs
            txtVs.limiteMinimo = minVel
            ' Both Vs boxes take the motor's mv_MinVel and mv_MaxVel.
            txtVs.limiteMaximo = maxVel

            'Tramos Bis en Vs
            txtVsBis.limiteMinimo = minVel
            txtVsBis.limiteMaximo = maxVel

            'Apantallamiento
            txtApt.limiteMinimo = minAP
            txtApt.limiteMaximo = maxAP

            'Nivel sonoro a traves filtro
            txtLwaST.limiteMinimo = minL
            txtLwaST.limiteMaximo = maxL

            'Nivel sonoro abierto
            txtLwaAB.limiteMinimo = minL
            txtLwaAB.limiteMaximo = maxL

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    'Sobrecargados
#Region "Sobrecargados"
    ''' <summary>
    ''' Outside a project, an existing PIANO store window is brought forward instead of opening a
    ''' second one; inside a project, a new store window is opened as a modal dialog.
    ''' </summary>
    Public Sub miAlmacen()
        'Este es el proceso por el que se carga un solo almacen 
        'Sobrecargar en el hijo para que lo haga en su propio formulario.

        If Proyecto = 0 Then
            ' This branch needs the form to have an MdiParent, because it searches the sibling MDI
            ' children.
            For Each f As Form In Me.MdiParent.MdiChildren
                If TypeOf f Is frmAlmacenREG Then
                    If CType(f, frmAlmacenREG).miProducto = "PIANO" Then
                        Dim v As frmAlmacenREG = CType(f, frmAlmacenREG)
                        v.Show()
                        v.Focus()
                        v.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next

            Dim tabla As DataTable = almacenPIANO.getAlmacen
            Dim miDato As New Dictionary(Of String, String)

            ' Only the two Bis values are handed to the store window, keyed by their control
            ' names.
            miDato.Add("txtVsBis", txtVsBis.Text)
            miDato.Add("txtVzuBis", txtVzuBis.Text)

            ' The mode argument is 0 here and 9 in the project branch.
            Dim almacen As New frmAlmacenREG(tabla, "PIANO", 0, miDato)

            almacen.MdiParent = Me.ParentForm
            almacen.Show()
            almacen.Focus()
        Else
            'Realiza el almacen cargado el proyecto en el que estamos

            Dim tabla As DataTable = almacenPIANO.getAlmacen
            Dim miDato As New Dictionary(Of String, String)

            miDato.Add("txtVsBis", txtVsBis.Text)
            miDato.Add("txtVzuBis", txtVzuBis.Text)

            Dim almacen As New frmAlmacenREG(tabla, "PIANO", 9, miDato)

            ' ShowDialog blocks until the store window closes, and the form is disposed afterwards
            ' because a modal form is not disposed on close.
            almacen.ShowDialog()
            almacen.Focus()
            almacen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Looks up the motor row for the "PIANO" product using the mv_id of the selected motor item;
    ''' an empty selection fails and is wrapped in objError.
    ''' </summary>
    Public Function miraMotores() As DataRow
        Try
            Return iMotor.buscaMotor("PIANO", cmbMotor.SelectedItem.item("mv_id"))

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function
    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Only lines sent from frmProyecto are reloaded. Errors in this method are caught and
            ' shown; a missing column leaves the form partly filled and not recalculated.
            If llamado.Name = "frmProyecto" Then
                '1) NW
                cmbNW.SelectedItem = l.Item("NW").ToString

                '2) Modelo
                cmbModelo.SelectedItem = l.Item("MODELO").ToString

                '3) lstNW es Version 0
                lstNW.SelectedIndex = 0

                '4) Motor
                cmbMotor.SelectedValue = CInt(l.Item("MOTOR"))

                '5) Flujo
                If l.Item("AIRE").ToString = "Z" Then
                    ' An AIRE value of "Z" selects the first flow option, and any other value
                    ' selects the second.
                    cmbFlujo.SelectedIndex = 0
                Else
                    cmbFlujo.SelectedIndex = 1
                End If

                '6) FDS
                If l.Item("FDS").ToString = "FDS" Then
                    btnFDSsi.Checked = True
                Else
                    btnFDSno.Checked = True
                End If

                '7) Caudales
                If Not l.Table.Columns.Contains("VZU_bis") OrElse l.Item("VZU_bis").ToString = "0" Then
                    ' A second flow is used only when the VZU_bis column exists and is not "0";
                    ' for example, VZU_bis "0" gives index 0.
                    cmbCaudal.SelectedIndex = 0
                Else
                    cmbCaudal.SelectedIndex = 1
                End If

                '8) Calculo (Automatico)
                cmbCalculo.SelectedIndex = 0

                '9)Valores
                txtVzu.Text = String.Format("{0:#,##0}", l.Item("VZU").ToString)
                ' The same test as the flow choice applies here, so a missing or zero VZU_bis
                ' writes 0.
                txtVzuBis.Text = If(l.Table.Columns.Contains("VZU_bis") AndAlso l.Item("VZU_bis").ToString <> "0", String.Format("{0:#,##0}", l.Item("VZU_bis").ToString), 0)
                txtApt.Text = String.Format("{0:#0}", l.Item("AP").ToString)

                'Lanzamos
                Me.Calcula()
            End If

        Catch ex As Exception
            ' Unlike the other methods, errors here are shown to the user and not rethrown.
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the regulation panel and first resets both TP boxes to a white background with blue
    ''' text, so a red warning from an earlier result does not persist.
    ''' </summary>
    Public Sub sacaRegulacion(ByVal lin As DataRow)
        Me.pnEIK.Visible = True
        txtTPmin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        txtTPmax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        txtTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        txtTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))

        ' There is no Try block, so a DBNull or non-numeric rVZUnom makes CInt throw straight to
        ' the caller.
        txtCN12.Text = CInt(lin.Item("rVZUnom"))
        ' Because each value is passed as a string, the number pattern has no effect and the text
        ' appears as stored.
        txtCNmin.Text = String.Format("{0:#,##0}", lin.Item("rVZUmin").ToString)
        txtCNmax.Text = String.Format("{0:#,##0}", lin.Item("rVZUmax").ToString)
        txtTPmin.Text = String.Format("{0:#,##0}", lin.Item("rTPmin").ToString)
        txtTPmax.Text = String.Format("{0:#,##0}", lin.Item("rTPmax").ToString)

        txtTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        txtTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))

        ' When the maximum TP is below 20, both TP boxes turn red with white text; for example, 15
        ' turns red, while 20 stays white.
        If lin.Item("rTPmax") < 20 Then
            txtTPmin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
            txtTPmax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
            txtTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            txtTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        End If
    End Sub
#End Region

End Class
