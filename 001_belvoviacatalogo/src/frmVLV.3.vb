' Sets up and drives the VLV55/VLV65 form. On load it picks the BIM menu mode, creates the model,
' loads localized texts, lays out the panels, sets the tab order and resets state. It then shows
' the help page and picture and replays any pending startup data. Helpers fill the combos and zero
' the inputs, resize the splitter when the image panel toggles, and rerun limitesForm when a
' nominal width is chosen. Option Compare Text makes string tests such as the Tag and Name checks
' ignore case.
Option Compare Text

Imports BELVOVIA.Reports
Imports BELVOVIA.Calculators.SLDTO
Imports System.Drawing.Bitmap
Imports AutoMapper
Imports belvovia.controles
Imports BELVOVIA.Calculators.Enums


Partial Public Class frmVLV
    Inherits belvovia.controles.frmBaseA

#Region "Botones del Menú de Botones"
    Private Sub frmPIANO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence when both BIM flags are set; with neither, an empty string
            ' is passed.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            Me.Name = "frmVLV"
            iModel = New ZenvaLio.Reguladores.clsVLV
            Me.spcGrande.SplitterDistance = 240

            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)

            CargarIdiomas()
            iniciaCapas(Me.spcGrande.Panel1)
            Botonera.VB_Load()

            Tabulame(kOrdenTabControles)
            ReseteaCh()

            Navegar(superFrm.rutaGaleria & "HELP\VLV.mht")
            Me.picVLV.Image = CType(rm.GetObject("VLV_X"), System.Drawing.Bitmap)

            If datosIni IsNot Nothing Then
                ' The startup data is applied once and then deleted straight away, so it is
                ' consumed by this load.
                lanzame(datosIni)
                datosIni.Delete()
            End If

            ' When a caller is attached, the tsSD button is disabled.
            If Not IsNothing(llamado) Then tsSD.Enabled = False

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VLV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try

            revisaIdioma(Me, idiomaForm.getListadoDT())
            revisaTT(Me, idiomaForm.getListadoDT())

            Me.Text = "VLV55/VLV65"
            Me.lblAtenuacion.Text = SacaError("VDI2081", superFrm.textosTB)
            Me.lblAtenuacionBis.Text = SacaError("VDI2081", superFrm.textosTB)

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub iniciaCapas(pnl As System.Windows.Forms.Control)
        For Each ctr As Control In pnl.Controls
            If TypeOf (ctr) Is Panel Then
                ' Only panels carrying a Tag are treated as layers; panels with a missing Tag
                ' compare equal to "" and are skipped.
                If CType(ctr, System.Windows.Forms.Panel).Tag <> "" Then
                    ' Every layer is stacked at the same spot, and only spnImg gets the taller
                    ' 552-pixel height.
                    CType(ctr, System.Windows.Forms.Panel).Location = New System.Drawing.Point(4, 22)
                    If CType(ctr, System.Windows.Forms.Panel).Name = "spnImg" Then
                        CType(ctr, System.Windows.Forms.Panel).Size = New System.Drawing.Size(985, 552)
                    Else
                        CType(ctr, System.Windows.Forms.Panel).Size = New System.Drawing.Size(985, 290)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If Me.spnImg.Visible Then
            ' Panel2MinSize is dropped to zero first so the splitter can move to 572 without
            ' breaking the minimum.
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            ' The minimum is pinned to the remaining width, so a 1000-pixel container gives 686
            ' and the splitter is locked at 314.
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Width - Me.spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles _
        spnInicio.Paint, picVLV.Paint, spnResultado.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' The rectangle is inset by one pixel and shrunk by two so the 2-pixel pen stays
            ' inside the control. Width and Height are read late-bound from sender.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Private Sub btnInfoRegler_Click(sender As Object, e As EventArgs) Handles btnInfoRegler.Click
        Try
            Dim sPDF As String = superFrm.rutaGaleria & "HELP\REGLER-VLV.pdf"
            ' If the PDF is missing, Nothing is passed, and any resulting exception is swallowed
            ' by the empty Catch.
            Process.Start(If(IO.File.Exists(sPDF), sPDF, Nothing))
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Subs"
    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Enter in any hooked control runs the calculation directly.
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub

    Public Sub clear_txtFiltro()
        Try
            ' Zero is written through each box's own display pattern, so every box shows "0".
            Me.txtVzu.Text = String.Format("{0:#,##0}", 0)
            Me.txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            Me.txtVs.Text = String.Format("{0:#0.#}", 0)
            Me.txtVsBis.Text = String.Format("{0:#0.#}", 0)
            Me.txtApt.Text = String.Format("{0:#0}", 0)
            Me.txtLwaST.Text = String.Format("{0:#0}", 0)
            Me.txtLwaAB.Text = String.Format("{0:#0}", 0)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VLV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbConstruccion()
        Try
            Dim lstIt As New List(Of controles.comun.cmbItems)
            lstIt.Add(New controles.comun.cmbItems("VLV55", ""))
            lstIt.Add(New controles.comun.cmbItems("VLV65", ""))
            ' VLV65 is preselected.
            IniCombo(Me.cmbModelo, lstIt, "VLV65")
        Catch ex As Exception
            objError.MsgAnexo = "VLV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTam()
        Try
            Dim lstIt As New List(Of controles.comun.cmbItems)

            lstIt.Add(New controles.comun.cmbItems("0", ""))
            lstIt.Add(New controles.comun.cmbItems("100", ""))
            lstIt.Add(New controles.comun.cmbItems("125", ""))
            lstIt.Add(New controles.comun.cmbItems("160", ""))
            lstIt.Add(New controles.comun.cmbItems("200", ""))
            lstIt.Add(New controles.comun.cmbItems("250", ""))
            lstIt.Add(New controles.comun.cmbItems("315", ""))

            ' "0" is preselected, ahead of the nominal sizes 100 to 315.
            IniCombo(Me.cbmNW, lstIt, "0")
        Catch ex As Exception
            objError.MsgAnexo = "VLV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cbmNW_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbmNW.SelectedValueChanged
        Try
            ' Any failure while recomputing the limits is ignored.
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lst_Click(sender As System.Object, e As System.EventArgs) Handles lstNW.Click
        ' Each click advances the selection and wraps from the last item to the first; with 7
        ' items at index 6, 6+1 equals the count, so it returns to 0.
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If

        Try
            ' The limits are recomputed after every click, matching the combo's behaviour.
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
