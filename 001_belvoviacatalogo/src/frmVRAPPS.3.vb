' Sets up a VRAPPS calculation screen. On load it builds the model, language texts, help page,
' image and panel layout, and may replay stored input. Tagged panels in the splitter's first pane
' are stacked at one spot. Showing or hiding the image panel moves the splitter. The Enter key,
' the size combo and the size list drive Calcula and limitesForm. Option Compare Text makes string
' comparisons here ignore case.
Option Compare Text

Partial Public Class frmVRAPPS
    Inherits controles.frmBaseA

    'Variables Form

    Private Sub frmVRAPPS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both BIM flags are set; with neither, an empty string is passed.
            tsMenuBIMCheck(If(controles.superFrm.withBIMLinear, "Linear", If(controles.superFrm.withBIMTrimble, "Trimble", "")))

            ' Name must be set before clsIdiomas is built, because it receives Me.Name, and
            ' CargarIdiomas needs idiomaForm.
            Me.Name = "frmVRAPPS"
            iModel = New ZenvaLio.Reguladores.ClsVRAPPS
            ' Starting position only; siFoco later sets 572 or 314 as the image panel is shown or
            ' hidden.
            spcGrande.SplitterDistance = 240
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            MyBase.Tabulame(kOrdenTabControles)

            ReseteaCh()

            Navegar(controles.superFrm.rutaGaleria & "HELP\VRAPPS.mht")
            picVRAPPS.Image = CType(rm.GetObject("VRAPPS_x"), Bitmap)

            ' Stored input is replayed once through lanzame and then deleted, so it does not run
            ' again.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

            ' When a caller is set, tsSD is disabled.
            If Not IsNothing(llamado) Then
                tsSD.Enabled = False
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VRAPPS"
            objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = "VRAPPS"
            lblAtenuacion.Text = SacaError("VDI2081", controles.superFrm.textosTB)
            ' Both attenuation labels share the text key VDI2081.
            lblAtenuacionBis.Text = SacaError("VDI2081", controles.superFrm.textosTB)

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctr As Control In pnl.Controls
            If TypeOf ctr Is Panel Then
                ' Only tagged panels are repositioned; all land at (4,22), so they overlap and
                ' visibility decides which one shows.
                If CType(ctr, Panel).Tag <> "" Then
                    CType(ctr, Panel).Location = New System.Drawing.Point(4, 22) ' hago que abarquen toda la zona
                    ' spnImg is 552 high and the other tagged panels are 290, matching the
                    ' splitter distances 572 and 314 in siFoco.
                    If CType(ctr, Panel).Name = "spnImg" Then
                        CType(ctr, Panel).Size = New System.Drawing.Size(985, 552)
                    Else
                        CType(ctr, Panel).Size = New System.Drawing.Size(985, 290)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged

        If (spnImg.Visible) Then
            ' The minimum is cleared before moving the splitter, because a large Panel2MinSize
            ' would block the move to 572.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' This pins pane 2 to the remaining width; for a width of 1000 it becomes 686.
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picVRAPPS.Paint, spnResultado.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' A 2-pixel pen on a rectangle inset by 1 keeps the border inside the sender's bounds.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Private Sub btnInfoRegler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfoRegler.Click
        Try
            Dim strPDF As String = controles.superFrm.rutaGaleria & "HELP\REGLER-VRAPPS.pdf"
            ' A missing PDF passes Nothing, which throws; the empty catch swallows it, so nothing
            ' appears.
            System.Diagnostics.Process.Start(If(IO.File.Exists(strPDF), strPDF, Nothing))
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only the Enter key triggers a calculation.
        If e.KeyCode = Windows.Forms.Keys.Enter Then Calcula()
    End Sub

    Public Sub clear_txtFiltro()
        Try
            ' Zero formats as "0" under every pattern here; "#0.#" drops the empty decimal.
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
            objError.MsgAnexo = "VRAPPS"
            objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub


    Public Sub IniCmbTipo()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("VRAPPS", ""))
            IniCombo(cmbModelo, lista, "VRAPPS")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbTam()
        Dim lista As List(Of controles.comun.cmbItems)

        Try
            lista = New List(Of controles.comun.cmbItems)
            ' "0" comes first and is the default selection in IniCombo.
            lista.Add(New controles.comun.cmbItems("0", ""))
            lista.Add(New controles.comun.cmbItems("110", ""))
            lista.Add(New controles.comun.cmbItems("125", ""))
            lista.Add(New controles.comun.cmbItems("160", ""))
            lista.Add(New controles.comun.cmbItems("200", ""))
            lista.Add(New controles.comun.cmbItems("250", ""))
            lista.Add(New controles.comun.cmbItems("315", ""))
            lista.Add(New controles.comun.cmbItems("400", ""))

            IniCombo(cmbNW, lista, "0")

        Catch ex As Exception
        End Try
    End Sub
    Private Sub txt_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbNW.SelectedValueChanged
        Try
            ' A size change recomputes the form limits, and errors are ignored.
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lst_Click(sender As Object, e As System.EventArgs) Handles lstNW.Click
        ' Each click steps the selection and wraps; with 3 items, index 2 goes back to 0.
        If (sender.SelectedIndex + 1 = sender.Items.Count) Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex = sender.SelectedIndex + 1
        End If

        Try
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub

End Class
