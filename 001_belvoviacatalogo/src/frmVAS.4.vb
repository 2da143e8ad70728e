' Drives an input form with case-insensitive text comparison: on load it creates the model, loads
' language texts, lays out the panels, sets up buttons, tab order and help page, then applies any
' pending initial data. Combo setup, field resets and default values are filled by the public
' helpers, and changing the size combo or clicking the size list re-runs limitesForm. The Enter
' key calls Calcula.
Option Compare Text

Imports belvovia.controles
Imports ZenvaLio.Reguladores

Partial Public Class frmVAS
    Inherits frmBaseA

#Region " Variables "

#End Region

#Region " Eventos IRIS "

	''' <summary>
	''' The order matters here: Name is set before clsIdiomas reads Me.Name, and idiomaForm must
	''' exist before CargarIdiomas reads its listing.
	''' </summary>
	Private Sub frmPIANO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try

			'Desactivo controles BIM que pudieran estar activos a petición del CLIENTE
			tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

			'Se pone el nombre al formulario para el módulo de preferencias
			Name = "frmVAS"

			'Creación del modelo
			iModel = New clsVAS()

			spcGrande.SplitterDistance = 240

			'Se necesita para la carga de los idiomas
			idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)

			CargarIdiomas()

			'Establece el left y top relativo en las capas gráficas de los diferentes paneles
			iniciaCapas(spcGrande.Panel1)

			'Loads
			Botonera.VB_Load()
			Tabulame(kOrdenTabControles)
			ReseteaCh()
			Navegar(superFrm.rutaGaleria & "HELP\VAS.mht")

			picVAS.Image = CType(rm.GetObject("VAS"), Bitmap)

			' Pending initial data is applied through lanzame and then deleted, so it is used only
			' once per load.
			If datosIni IsNot Nothing Then
				lanzame(datosIni)
				datosIni.Delete()
			End If

			' When llamado is set, tsSD is disabled for the whole session of this form.
			If Not IsNothing(llamado) Then
				tsSD.Enabled = False
			End If

		Catch ex As datos.Excepcion.clsError
			' clsError is shown as is; any other exception is wrapped in objError with the annex
			' "VAS".
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "VAS"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	Private Sub CargarIdiomas()
		Try

			'Carga los idiomas
			revisaIdioma(Me, idiomaForm.getListadoDT)
			revisaTT(Me, idiomaForm.getListadoDT)

			Text = "VAS"

			' Both attenuation labels share the same text key, so they always show the same text.
			lblAtenuacion.Text = SacaError("VDI2081", superFrm.textosTB)
			lblAtenuacionBis.Text = SacaError("VDI2081", superFrm.textosTB)

		Catch ex As Exception
			objError.MsgAnexo = "Tecnico"
			objError.Excepcion = ex
			msgError(objError)
		End Try

	End Sub

	Private Sub iniciaCapas(ByVal pnl As Control)
		' Only direct child panels with a non-empty Tag are moved; spnImg gets the taller 985x552
		' size, all others 985x290.
		For Each ctl As Control In pnl.Controls
			If TypeOf ctl Is Panel Then
				If DirectCast(ctl, Panel).Tag <> "" Then
					DirectCast(ctl, Panel).Location = New Point(4, 22)
					If DirectCast(ctl, Panel).Name = "spnImg" Then
						DirectCast(ctl, Panel).Size = New Size(985, 552)
					Else
						DirectCast(ctl, Panel).Size = New Size(985, 290)
					End If
				End If
			End If
		Next
	End Sub

	Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
		' Panel2MinSize is cleared before the splitter moves to 572, so the old minimum cannot
		' block the move; when hidden, the minimum is set to the remaining width, e.g. width 1000
		' gives 686, which pins the splitter at 314.
		If spnImg.Visible Then
			spcGrande.Panel2MinSize = 0
			spcGrande.SplitterDistance = 572
		Else
			spcGrande.SplitterDistance = 314
			spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
		End If
	End Sub

	Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnImg.Paint, _
	  picVAS.Paint, spnInicio.Paint, spnResultado.Paint
		Using borde As New Pen(Color.DarkGray, 2)
			' The 2-pixel border is inset by one pixel; Width and Height are read late-bound from
			' whichever control raised Paint.
			e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
		End Using
	End Sub

	Private Sub btnInfoReglerlick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfoRegler.Click
		Try
			Dim sSoft As String = superFrm.rutaGaleria & "HELP\REGLER-VAS.pdf"
			' When the PDF is missing, Nothing is passed to Process.Start, and the empty Catch
			' swallows any exception, so no message is shown.
			Process.Start(If(IO.File.Exists(sSoft), sSoft, Nothing))
		Catch ex As Exception
		End Try
	End Sub

#End Region

#Region " Funciones Privadas "

	Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
		' Only the Enter key starts the calculation; other keys are ignored.
		If e.KeyCode = Keys.Enter Then
			Calcula()
		End If
	End Sub

	Public Sub clear_txtFiltro()
		Try
			' The zeros use each field's display format: a thousands separator for the Vzu fields
			' and one optional decimal for the Vs fields.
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
			objError.MsgAnexo = "VAS"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	'Se establecen los datos de la geometria 
	Public Sub iniValues()
		Try
			' These defaults appear as 20.0, 75.0, 65.0 and 0.
			txtTR.Text = Format(20, "#0.0")
			txtTEW.Text = Format(75, "#0.0")
			txtTSW.Text = Format(65, "#0.0")
			txtVW.Text = Format(0, "#0")

		Catch ex As datos.Excepcion.clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "CNV"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	Public Sub IniCmbTipo()
		Try
			Dim lstItems As New List(Of controles.comun.cmbItems)
			lstItems.Add(New controles.comun.cmbItems("VAS", ""))
			' Holds a single entry, which is also the default selection.
			frmBaseA.IniCombo(cmbTipo, lstItems, "VAS")

		Catch ex As Exception
		End Try
	End Sub


	Public Sub IniCmbModelo()
		Try
			Dim lstItems As New List(Of controles.comun.cmbItems)
			lstItems.Add(New controles.comun.cmbItems("K", ""))
			lstItems.Add(New controles.comun.cmbItems("S", ""))
			frmBaseA.IniCombo(cmbModelo, lstItems, "K")

		Catch ex As Exception
		End Try
	End Sub

	Public Sub IniCmbTam()
		Try
			Dim lstItems As New List(Of controles.comun.cmbItems)
			lstItems.Add(New controles.comun.cmbItems("0", ""))
			lstItems.Add(New controles.comun.cmbItems("1", ""))
			lstItems.Add(New controles.comun.cmbItems("2", ""))
			lstItems.Add(New controles.comun.cmbItems("3", ""))
			lstItems.Add(New controles.comun.cmbItems("4", ""))
			lstItems.Add(New controles.comun.cmbItems("5", ""))
			' Six sizes, 0 through 5, with 0 selected by default.
			frmBaseA.IniCombo(cmbNW, lstItems, "0")

		Catch ex As Exception
		End Try
	End Sub

	Private Sub txt_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbNW.SelectedIndexChanged, cmbNW.SelectionChangeCommitted
		' limitesForm runs only once a value is selected, which skips the events fired while the
		' list is empty.
		If Not IsNothing(DirectCast(sender, ComboBox).SelectedValue) Then
			'El texto es completo
			limitesForm()
		End If
	End Sub

	Private Sub lstlick(ByVal sender As Object, ByVal e As EventArgs) Handles lstNW.Click
		' Each click moves to the next item and wraps around: with six items, a click on index 5
		' returns to 0.
		If sender.SelectedIndex + 1 = sender.Items.Count Then
			sender.SelectedIndex = 0
		Else
			sender.SelectedIndex += 1
		End If
		limitesForm()
	End Sub

#End Region

End Class
