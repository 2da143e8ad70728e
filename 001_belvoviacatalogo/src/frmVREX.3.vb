' Partial form class that prepares and drives the VREX calculation screen. On load it builds the
' model, applies language texts, stacks the tagged panels, sets up the buttons and tab order,
' shows the help page and image, and processes any pending start data. Showing or hiding spnImg
' resizes the splitter. Pressing Enter runs Calcula. Changing the NW value, from the combo or by
' clicking the list, calls limitesForm.
Option Compare Text
Option Strict Off
Option Explicit On

Imports ZenvaLio.Reguladores

Partial Public Class frmVREX
    Inherits belvovia.controles.frmBaseA

    Private Sub frmPIANO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frmVREX"
            iModel = New ClsVREX()
            spcGrande.SplitterDistance = 240
            ' Me.Name is set just above, so the language table is built for "frmVREX" and not for
            ' the designer name. CargarIdiomas needs that table, so it must run after this line.
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kOrdenTabControles)
            ReseteaCh()
            Navegar(rutaGaleria & "HELP\VREX.mht")
            picVREX.Image = DirectCast(rm.GetObject("VREX_x"), Bitmap)
            ' Both statements belong to the single-line If. If lanzame throws, Delete is skipped
            ' and the Catch blocks report the error.
            If Not datosIni Is Nothing Then lanzame(datosIni) : datosIni.Delete()
            If Not IsNothing(llamado) Then tsSD.Enabled = False
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VREX" : objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "VREX"
            lblAtenuacion.Text = SacaError("VDI2081", textosTB)
            lblAtenuacionBis.Text = SacaError("VDI2081", textosTB)

        Catch ex As Exception : objError.MsgAnexo = "Tecnico" : objError.Excepcion = ex : msgError(objError) : End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnl are visited. Each panel with a non-empty Tag is moved to (4,22),
    ''' so the layers overlap. spnImg is made 985x552 and every other tagged panel 985x290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is System.Windows.Forms.Panel AndAlso DirectCast(ctrl, Panel).Tag <> "" Then
                DirectCast(ctrl, Panel).Location = New Point(4, 22)
                If DirectCast(ctrl, Panel).Name = "spnImg" Then DirectCast(ctrl, Panel).Size = New Size(985, 552) Else DirectCast(ctrl, Panel).Size = New Size(985, 290)
            End If
        Next
    End Sub
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible = True Then
            ' Panel2MinSize drops to 0 before the splitter moves, so the larger distance of 572 is
            ' not held back by the minimum size of Panel2.
            spcGrande.Panel2MinSize = 0 : spcGrande.SplitterDistance = 572
        Else
            ' Here the order is reversed. The splitter moves first, then Panel2MinSize goes back
            ' to the designer's default of 25.
            spcGrande.SplitterDistance = 314 : spcGrande.Panel2MinSize = 25
        End If
    End Sub

    ''' <summary>
    ''' sender is late-bound under Option Strict Off. The rectangle is inset by 1 and shrunk by 2 so
    ''' the 2-pixel pen stays inside the control. A 985x290 panel gets a 983x288 border at (1,1).
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picVREX.Paint, spnResultado.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Only the Enter key triggers Calcula; other keys are ignored.
        If e.KeyCode = Keys.Enter Then Calcula()

    End Sub
    Public Sub clear_txtFiltro()
        Try
            ' Each format applied to zero gives "0". With "#0.#", the decimal point is dropped
            ' when no decimal digit follows.
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            txtVs.Text = String.Format("{0:#0.#}", 0)
            txtVsBis.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VREX" : objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim stmp As New List(Of controles.comun.cmbItems)
            stmp.Add(New controles.comun.cmbItems("VREX", ""))
            ' The only item, "VREX", is also the default selection.
            IniCombo(cmbModelo, stmp, "VREX")
        Catch ex As Exception
            objError.MsgAnexo = "VREX" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTam()
        Try
            Dim stmp As New List(Of controles.comun.cmbItems)
            stmp.Add(New controles.comun.cmbItems("0", ""))
            stmp.Add(New controles.comun.cmbItems("100", ""))
            stmp.Add(New controles.comun.cmbItems("125", ""))
            stmp.Add(New controles.comun.cmbItems("160", ""))
            stmp.Add(New controles.comun.cmbItems("200", ""))
            stmp.Add(New controles.comun.cmbItems("250", ""))
            stmp.Add(New controles.comun.cmbItems("315", ""))
            stmp.Add(New controles.comun.cmbItems("400", ""))
            ' "0" is the default selection, ahead of the sizes from 100 to 400.
            IniCombo(cmbNW, stmp, "0")

        Catch ex As Exception
            objError.MsgAnexo = "VREX" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub

    Private Sub txt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNW.SelectedValueChanged
        Try
            ' The empty Catch hides any error from limitesForm. The other handlers report their
            ' errors through msgError.
            limitesForm()

        Catch : End Try

    End Sub

    Private Sub lst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNW.Click
        ' Clicking advances one item and wraps at the end. With 3 items, index 2 goes back to 0.
        ' This step is outside the Try, so errors here are not caught.
        If sender.SelectedIndex + 1 = sender.Items.Count Then sender.SelectedIndex = 0 Else sender.SelectedIndex += 1
        Try
            limitesForm()

        Catch : End Try
    End Sub

End Class
