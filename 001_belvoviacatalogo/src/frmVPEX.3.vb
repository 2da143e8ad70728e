' Drives a VPEX calculation form. The load handler sets up the model, language texts, panel
' layout, button bar and tab order, then replays any pending input. The Init methods fill combos
' with fixed lists. Changing the size combo or clicking the size list re-runs limitesForm, and
' changing the motor re-runs IniCmbCompuerta. Errors go to msgError: clsError as is, other
' exceptions wrapped in objError. Option Compare Text makes string comparisons here
' case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.Enums
Imports belvovia.controles.comun
Imports BELVOVIA.Calculators.SLDTO

Partial Public Class frmVPEX
    Inherits belvovia.controles.frmBaseA

    Private Sub frmPIANO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both flags are set; with neither set, an empty string is passed.
            tsMenuBIMCheck(If(belvovia.controles.superFrm.withBIMLinear, "Linear", If(belvovia.controles.superFrm.withBIMTrimble, "Trimble", "")))

            Me.Name = "frmVPEX"
            iModel = New ZenvaLio.Reguladores.ClsVPEX
            spcGrande.SplitterDistance = 240

            ' The language table is looked up by Me.Name, so the name must be assigned first.
            idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
            Call CargarIdiomas()

            Call iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Me.Tabulame(kOrdenTabControles)
            ReseteaCh()

            Me.Navegar(superFrm.rutaGaleria & "HELP\VPEX.mht")
            picVPEX.Image = CType(rm.GetObject("VPEX_x"), System.Drawing.Bitmap)

            If Not datosIni Is Nothing Then
                ' The pending data is deleted once applied, so it is not replayed on a later load.
                lanzame(datosIni) : datosIni.Delete()
            End If

            ' When the form was opened by another caller, tsSD is disabled.
            If Not IsNothing(llamado) Then tsSD.Enabled = False
        Catch mError As clsError
            Me.msgError(mError)
        Catch ex As System.Exception
            objError.MsgAnexo = "VPEX"
            objError.Excepcion = ex : Me.msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            Call Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Call Me.revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "VPEX"

            ' Both attenuation labels use the same text key, so they always read the same.
            Me.lblAtenuacion.Text = SacaError("VDI2081", superFrm.textosTB)
            Me.lblAtenuacionBis.Text = SacaError("VDI2081", superFrm.textosTB)

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex : Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct child panels with a non-empty Tag are moved, all to the same spot (4,22), so
    ''' they stack as layers; spnImg gets the tall 552 height and the rest 290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctl As Control In pnl.Controls
            If TypeOf (ctl) Is Panel Then
                If CType(ctl, Panel).Tag <> "" Then
                    CType(ctl, Panel).Location = New System.Drawing.Point(4, 22)

                    If CType(ctl, Panel).Name = "spnImg" Then
                        CType(ctl, Panel).Size = New System.Drawing.Size(985, 552)
                    Else
                        CType(ctl, Panel).Size = New System.Drawing.Size(985, 290)
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then

            ' Panel2MinSize is cleared before the distance is set so that 572 is not limited by an
            ' earlier minimum.
            spcGrande.Panel2MinSize = 0 : spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' Panel2 is held to the full remaining width, e.g. width 1000 gives a minimum of 686.
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
    ''' <summary>
    ''' One handler serves four controls; sender is late-bound. The 2-pixel pen on a rectangle inset
    ''' by 1 keeps the border inside the control.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picVPEX.Paint, spnResultado.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Key code 13 is Enter, so pressing Enter starts the calculation.
        If e.KeyCode = 13 Then Call Calcula()
    End Sub

    Public Sub clear_txtFiltro()
        Try
            ' Every field is set to zero through the same format used for user input, so each
            ' shows a plain "0".
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVzuBis.Text = String.Format("{0:#,##0}", 0)

            txtVs.Text = String.Format("{0:#0.#}", 0)
            txtVsBis.Text = String.Format("{0:#0.#}", 0)

            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)

        Catch mError As clsError
            Me.msgError(mError)
        Catch ex As System.Exception
            objError.MsgAnexo = "VPEX"
            objError.Excepcion = ex : Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbTipo()
        Try
            Dim datos As New List(Of cmbItems)

            datos.Add(New cmbItems("VPEX", ""))

            ' The list has a single entry, so the model combo can only show VPEX.
            Call IniCombo(cmbModelo, datos, "VPEX")

        Catch ex As System.Exception
            objError.MsgAnexo = "VPEX"
            objError.Excepcion = ex : Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbTam()
        Try
            Dim datos As New List(Of cmbItems)

            ' "0" is the first entry and the default selection; the other entries are the fixed
            ' sizes.
            datos.Add(New cmbItems("0", ""))
            datos.Add(New cmbItems("110", ""))
            datos.Add(New cmbItems("125", ""))
            datos.Add(New cmbItems("160", ""))
            datos.Add(New cmbItems("200", ""))
            datos.Add(New cmbItems("250", ""))
            datos.Add(New cmbItems("315", ""))
            datos.Add(New cmbItems("400", ""))

            Call IniCombo(cmbNW, datos, "0")

        Catch ex As System.Exception
            objError.MsgAnexo = "VPEX"
            objError.Excepcion = ex : Me.msgError(objError)
        End Try
    End Sub

    Private Sub txt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNW.SelectedValueChanged
        Try
            ' Any exception from limitesForm is swallowed silently.
            limitesForm()
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstNW.Click
        ' Each click moves the selection forward and wraps around: with three items, index 2 goes
        ' back to 0.
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If

        Try
            limitesForm()
        Catch ex As System.Exception
        End Try
    End Sub

    Public Sub IniMotores()
        Try
            Dim datos As New List(Of cmbItems)

            datos.Add(New cmbItems("A098", ""))
            datos.Add(New cmbItems("A100", ""))
            ' A098 is preselected, which fires the motor change handler below.
            Call IniCombo(cmbMotor, datos, "A098")

        Catch ex As System.Exception
            objError.MsgAnexo = "VPEX"
            objError.Excepcion = ex : Me.msgError(objError)
        End Try
    End Sub

    Private Sub cmbMotor_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMotor.SelectedValueChanged
        Try
            ' Any failure while rebuilding that combo is ignored.
            IniCmbCompuerta()
        Catch ex As System.Exception
        End Try
    End Sub
End Class
