' Drives the PUSH selection form. On load it creates a clsPUSH model, sorts its PUSH tables,
' applies translated texts, stacks the tagged panels, resets the form, shows its image and help
' page, and replays any pending start data once. The combo boxes are chained: the execution code
' limits the outlet choices, and the angle limits the mounting choices. Outlet, angle and mounting
' changes then switch the visible input groups in checkVar and pick one highlighted picture in
' checkPic. With Option Compare Text, string equality tests such as SelectedValue = "H" ignore
' case.
Option Compare Text

Imports belvovia.Catalogo.DatosGenerales
Imports belvovia.DatosComunes.Enumerados
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports belvovia.Controles.comun
Imports belvovia.catalogo.res
Imports System.Resources
Imports belvovia.controles
Imports belvovia.Datos.Aplicacion.Grupos

Partial Public Class frmPUSH
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Order matters here: the model must exist before its language is set and its tables are read,
    ''' and idiomaForm must be built before CargarIdiomas reads its listing.
    ''' </summary>
    Private Sub frmPUSH_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            tsMenuBIMCheck(If(controles.superFrm.withBIMLinear, "Linear", If(controles.superFrm.withBIMTrimble, "Trimble", "")))
            Me.Name = "frmPUSH"
            chargeTxtList()
            iModel = New ZenlaTo.Difusores.clsPUSH
            iModel.Idioma = _idioma

            ' The PUSH tables from the model are kept ordered by their CUADRO value.
            cuadros = iModel.cuadroFn("PUSH").OrderBy(Function(o) o.CUADRO).ToList
            ' 240 is the normal minimum for panel 2, and siFoco restores it when the image panel
            ' hides.
            spcGrande.Panel2MinSize = 240
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            Me.CargarIdiomas()
            iniciaCapas(Me.spcGrande.Panel1)

            Botonera.VB_Load()
            Tabulame(kTabControles)

            Me.resetForm()

            Me.picPUSH.Image = CType(rm.GetObject("PUSH"), Bitmap)

            Me.Navegar(String.Format("{0}HELP\{1}.mht", controles.superFrm.rutaGaleria, "PUSH"))

            ' Start data is consumed once and then deleted, so the next load does not launch it
            ' again.
            If datosIni IsNot Nothing Then
                Me.lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' Translated texts and tooltips are applied first, so the title copied from miTitulo
            ' is already in the form's language.
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnl are visited. Every Panel with a Tag is placed at the same point
    ''' (4, 22), so the layers overlap; spnImg is 729x550 and the others are 729x290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctl As Control In pnl.Controls
            If TypeOf ctl Is Panel AndAlso ctl.Tag <> "" Then
                Dim p = CType(ctl, Panel)
                p.Location = New Point(4, 22)
                p.Size = If(p.Name = "spnImg", New Drawing.Size(729, 550), New Drawing.Size(729, 290))
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' Panel 2's minimum drops to 0 before the splitter moves to 572, so the 240 minimum
            ' cannot limit the larger distance.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The splitter moves first, then panel 2's minimum goes back to the 240 set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If

    End Sub
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnImg.Paint, spnInicio.Paint, picPUSH.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' The rectangle is inset by one pixel so the 2-pixel pen stays inside the control. For
            ' a 100x50 panel it is drawn at (1,1) with size 98x48. Width and Height are read
            ' late-bound from sender.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Only the Enter key starts the calculation; other keys are ignored.
        If e.KeyCode = Keys.Enter Then
            Me.Calcula()
        End If
    End Sub
    Public Sub iniValues()
        Try
            ' Each input box and its matching result label is zeroed in that field's display
            ' format. For example, "#0" gives "0" and "#0.00" gives "0.00"; rX uses "#0.0#" and
            ' shows "0.0".
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")
            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")
            ' The boxes are unlocked after they are zeroed.
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "PUSH"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbTipo()
        Try
            Dim listadoCmb As New List(Of cmbItems)
            ' The type combo holds one entry, PUSH.
            listadoCmb.Add(New cmbItems("PUSH", ""))
            frmBaseA.IniCombo(cmbTipo, listadoCmb, "")
        Catch ex As Exception
            objError.MsgAnexo = "PUSH"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    Public Sub IniCmbEjecucion()
        Try
            Dim listadoCmb As New List(Of cmbItems)
            listadoCmb.Add(New cmbItems("1A", ""))
            listadoCmb.Add(New cmbItems("1B", ""))
            listadoCmb.Add(New cmbItems("02", ""))
            listadoCmb.Add(New cmbItems("03", ""))
            listadoCmb.Add(New cmbItems("04", ""))
            listadoCmb.Add(New cmbItems("5B", ""))
            listadoCmb.Add(New cmbItems("06", ""))

            ' Seven execution codes are offered, with "1A" preselected. Errors here are swallowed
            ' silently.
            frmBaseA.IniCombo(cmbEjecucion, listadoCmb, "1A")
        Catch ex As Exception
        End Try

    End Sub
    Public Sub InicmbSalida()
        Try
            Dim listadoCmb As New List(Of cmbItems)
            listadoCmb.Add(New cmbItems("H", IdiomaObj("btnH", idiomaForm.getListadoDT)))
            ' The test is a substring check on "1A,1B". For "02", both H and V are offered; for
            ' "1A" or "1B", only H is offered.
            If Not "1A,1B".ToString.Contains(CStr(cmbEjecucion.SelectedValue)) Then listadoCmb.Add(New cmbItems("V", IdiomaObj("btnV", idiomaForm.getListadoDT)))

            frmBaseA.IniCombo(cmbSalida, listadoCmb, "H")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub InicmbAngulo()
        Try
            Dim listadoCmb As New List(Of cmbItems)
            listadoCmb.Add(New cmbItems("270", ""))
            listadoCmb.Add(New cmbItems("360", ""))
            ' 360 is the default angle.
            frmBaseA.IniCombo(cmbAngulo, listadoCmb, "360")
        Catch ex As Exception
        End Try

    End Sub
    Public Sub InicmbMotaje()
        Try
            Dim listadoCmb As New List(Of cmbItems)
            ' With angle 270, only W is listed and selected. Any other angle lists F and W and
            ' selects F.
            If Not "270".ToString.Contains(CStr(cmbAngulo.SelectedValue)) Then listadoCmb.Add(New cmbItems("F", ""))
            listadoCmb.Add(New cmbItems("W", ""))

            frmBaseA.IniCombo(cmbMontaje, listadoCmb, If(cmbAngulo.SelectedValue.Equals("270"), "W", "F"))
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim lstCmb As New List(Of cmbItems)
            ' The value "0" is displayed as "--".
            lstCmb.Add(New cmbItems("0", "--"))
            lstCmb.Add(New cmbItems("33", ""))
            lstCmb.Add(New cmbItems("66", ""))
            lstCmb.Add(New cmbItems("100", ""))
            frmBaseA.IniCombo(cmbCompuerta, lstCmb, "0")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Try
            ' The outlet list is rebuilt because its allowed values depend on the execution code.
            ' The help picture is the resource named after that code.
            InicmbSalida()
            picHelp.Image = CType(rm.GetObject(CStr(cmbEjecucion.SelectedValue)), Bitmap)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbSalida_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbSalida.SelectedValueChanged
        Try
            ' The help picture switches to the resource named H or V.
            picHelp.Image = CType(rm.GetObject(CStr(cmbSalida.SelectedValue)), Bitmap)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' cmbAngulo_SelectedValueChanged is also handled by cmbMontaje_SelectedValueChanged, so an
    ''' angle change both rebuilds the mounting list and runs checkVar and checkPic.
    ''' </summary>
    Private Sub cmbAngulo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAngulo.SelectedValueChanged
        Try
            InicmbMotaje()
            Me.checkPic()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbMontaje_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbMontaje.SelectedValueChanged, cmbAngulo.SelectedValueChanged, cmbSalida.SelectedValueChanged
        Try
            Me.checkVar()
            Me.checkPic()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub checkVar()
        Dim lbl() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim rdT() As String = {"lblVmax", "lblVmax_U", "txtVMAX", "rVmax"}
        Dim kHor() As String = {"lblAtK", "lblAtK_U", "txtATK", "rAtK"}
        Dim lblAth() As String = {"lblAth", "lblAth_U", "txtATH", "rAth"}
        Dim vZu() As String = {"lblYh", "lblYh_U", "txtYH", "rYh"}
        Dim i() As String = {"lblI", "txtI", "rI"}
        Dim tv() As String = {"lblTv", "txtTv", "rTv"}
        Me.saCam(lbl, False)
        Me.saCam(rdT, False)
        Me.saCam(kHor, False)
        Me.saCam(lblAth, False)
        Me.saCam(vZu, False)
        Me.saCam(tv, False)
        Me.saCam(i, False)
        If cmbSalida.SelectedValue = "H" Then
            Me.saCam(lbl, True)
            Me.saCam(rdT, True)
            Me.saCam(kHor, True)
            Me.saCam(tv, True)
            Me.saCam(i, True)
        Else
            Me.saCam(vZu, True)
            Me.saCam(lblAth, True)
        End If

        ' Based on the resulting Visible state, a hidden field is set to zero in its format
        ' instead of keeping its last entry. A visible field has txt_TextChanged run on it again.
        If Not txtX.Visible Then
            txtX.Text = Format(0, "#0.00")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If
        If Not txtVMAX.Visible Then
            txtVMAX.Text = Format(0, "#0.00")
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If
        If Not txtATK.Visible Then
            txtATK.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If
        If Not txtATH.Visible Then
            txtATH.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtATH, EventArgs.Empty)
        End If
        If Not txtYH.Visible Then
            txtYH.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtYH, EventArgs.Empty)
        End If
        If Not txtI.Visible Then
            txtI.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If
        If Not txtTV.Visible Then
            txtTV.Text = Format(0, "#0.00")
        Else
            txt_TextChanged(txtTV, EventArgs.Empty)
        End If
    End Sub
    Public Sub checkPic()
        ' All four pictures first get their "x" resources, and then exactly one is replaced. F
        ' with 360 shows L, F with 270 shows M, W with 360 shows K, and W with 270 shows N.
        Me.picK.Image = CType(rm.GetObject("Kx"), Bitmap)
        Me.picL.Image = CType(rm.GetObject("Lx"), Bitmap)
        Me.picM.Image = CType(rm.GetObject("Mx"), Bitmap)
        Me.picN.Image = CType(rm.GetObject("Nx"), Bitmap)
        If cmbMontaje.SelectedValue = "F" Then
            If cmbAngulo.SelectedValue = "360" Then
                picL.Image = CType(rm.GetObject("L"), Bitmap)
            Else
                picM.Image = CType(rm.GetObject("M"), Bitmap)
            End If
        Else
            If cmbAngulo.SelectedValue = "360" Then
                Me.picK.Image = CType(rm.GetObject("K"), Bitmap)
            Else
                Me.picN.Image = CType(rm.GetObject("N"), Bitmap)
            End If
        End If
    End Sub
End Class
