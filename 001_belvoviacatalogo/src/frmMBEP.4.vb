' Drives a regulator selection form for MBE/MBP models. Calcula copies the form inputs into a
' clsMBEP, takes the matching models into dtReguladores and binds them to the grid through
' actSeleccion. A cell click loads that row into the detail fields via CARGAFICHA, and a double
' click can store the row after confirmation. FILTRO grows the view's RowFilter with AND-joined
' clauses that FiltroSi builds from the current cell, and Calcula re-applies the previous filter
' to each new result. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Imports belvovia.calculators.language.Language
Imports Belvovia.Reports.Products
Imports belvovia.Reports.strClases
Imports belvovia.controles.Utils
Imports Belvovia.Entries.Config
Imports ZenvaLio.Reguladores
Imports BELVOVIA.Luft.Documentation.API.Models
Imports belvovia.calculators.Utils.Imagenes
Imports belvovia.datos


Partial Public Class frmMBEP
	Inherits controles.frmBase
#Region "Declaraciones"
	'alamacena la selección de reguladores
	'Variable que llena Datos de lista

#End Region

#Region "Datos"

	''' <summary>
	''' Runs one selection: hides the technical tab, records the last inputs, fills a new clsMBEP
	''' and replaces dtReguladores; the Finally block shows the tab again even when the run fails.
	''' </summary>
	Private Sub Calcula()
		Try
			lblContador.Text = SacaError("5206", controles.superFrm.textosTB)
			tbTecnico.Enabled = False
			tbTecnico.Visible = False

			dtReguladores.Clear()

			fichaRevisada()
			ultVzuMax = txtVzu.Text
			ultVsMax = txtVS.Text
			ultVzuMin = txtVzuBis.Text
			ultVsMin = txtVSBis.Text

			' ultCalculo is 0 when rbVzu is checked and 1 otherwise; ultCaudal is 0 for constant
			' flow and 1 for variable.
			ultCalculo = IIf(rbVzu.Checked, 0, 1)
			ultCaudal = IIf(btnConstante.Checked, 0, 1)

			modelos = New clsMBEP
			With modelos
				' cmbMotor index 0 gives model "MBE" and any other index "MBP"; CARGAFICHA uses
				' the same index test to show the regulation panel.
				.Modelo = IIf(cmbMotor.SelectedIndex = 0, "MBE", "MBP")
				.Motor = cmbMotor.SelectedValue
				.VZU = txtVzu.Text
				.VS = txtVS.Text
				.VZUbis = txtVzuBis.Text
				.VSbis = txtVSBis.Text
				.AP = txtApt.Text
				.Aire = "Z"
				.Diametro = txtDiam.Text
				.DS = IIf(btnDSsi.Checked = True, "SI", "NO")
				.ZSQ = IIf(btnZSQsi.Checked = True, "SI", "NO")
				' With nothing selected, lstDiam reports -1, which is sent as 0.
				.DiametroX = IIf(lstDiam.SelectedIndex < 0, 0, lstDiam.SelectedIndex)
				' A sound value that is not positive falls back to LimVar(...,1); IIf evaluates
				' both branches, so LimVar runs on every call, and non-numeric text raises an
				' exception that the generic handler reports.
				.LwaST = IIf(txtLwaST.Text > 0, txtLwaST.Text, LimVar("txtLwaST", 1))
				.LwaAB = IIf(txtLwaAB.Text > 0, txtLwaAB.Text, LimVar("txtLwaAB", 1))

				Dim drMotor As DataRow = miraMotores()
				' The limits array is ordered min then max, taken from the motor row of the
				' selected cmbMotor value.
				.limitesVS = {drMotor("mv_MinVel"), drMotor("mv_MaxVel")}

				.Iniciame()
				.llenaModelos()
				' Contador is read only after Iniciame and llenaModelos have both run on the model
				' object.
				lblContador.Text = SacaError("5203", controles.superFrm.textosTB) & ":" & .Contador
			End With
			Dim FilRegula As String
			' The old filter is read before dtReguladores is replaced, since the table from
			' getModelos has its own view; when rFiltro returns False the label and filter are
			' cleared.
			FilRegula = dtReguladores.DefaultView.RowFilter
			dtReguladores = modelos.getModelos
			If Not rFiltro(FilRegula, dtReguladores) Then
				lblFiltroText.Text = ""
				FILTRO("", "")
			End If


			' An empty result raises a plain Exception with text 5204, so it reaches the generic
			' catch and is reported under "Reguladores".
			If dtReguladores.Rows.Count <= 0 Then
				Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
			Else
				actSeleccion()
			End If

		Catch ex As Excepcion.clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "Reguladores"
			objError.Excepcion = ex
			msgError(objError)
		Finally
			tbTecnico.Enabled = True
			tbTecnico.Visible = True
		End Try
	End Sub

	''' <summary>
	''' Binds dtReguladores to the grid sorted by MODELO then D, with new rows disabled, and
	''' rebuilds the table style on each call; RELLENO is added only when missing.
	''' </summary>
	Protected Sub actSeleccion()
		Try
			If Not dtReguladores.Columns.Contains("RELLENO") Then
				dtReguladores.Columns.Add("RELLENO")
			End If
			dtReguladores.AcceptChanges()
			dgSeleccion.DataSource = dtReguladores
			dgSeleccion.DataSource.DefaultView.Sort = "MODELO,D"
			dgSeleccion.DataSource.DefaultView.AllowNew = False

			dgSeleccion.TableStyles.Clear()
			Dim tecdgT As New DataGridTableStyle

			With tecdgT
				.MappingName = "REGULADORES"
				dgSeleccion.Stilo(tecdgT, False, False)
				' The returned column objects are discarded; each constructor receives tecdgT.
				Dim tColBmpT As controles.miColColor = New controles.miColColor(tecdgT, "MODELO", "", CType("40", Integer), "", "", "", 1) 'MODELO
				tColBmpT = New controles.miColColor(tecdgT, "D", "NW", CType("50", Integer), "D", "", "", 1) 'D
				tColBmpT = New controles.miColColor(tecdgT, "AREA", "S (m²)", CType("50", Integer), "D", "", "", 1) 'S (m²)
				tColBmpT = New controles.miColColor(tecdgT, "VZU", "Vzu", CType("50", Integer), "D", "", "", 0) 'Vzu
				tColBmpT = New controles.miColColor(tecdgT, "VK", "Vs", CType("45", Integer), "D", "", "", 0) 'Vs
				tColBmpT = New controles.miColColor(tecdgT, "AP", "Δpt", CType("50", Integer), "D", "", "", 0) 'Δpt
				tColBmpT = New controles.miColColor(tecdgT, "LWAst", "Lwa[st]", CType("50", Integer), "D", "", "", 0) 'Lwa[st]
				tColBmpT = New controles.miColColor(tecdgT, "LWAab", "Lwa[Ab]", CType("50", Integer), "D", "", "", 0) 'Lwa[ab]
				dgSeleccion.relleno(tecdgT)
				dgSeleccion.TableStyles.Add(tecdgT)
			End With

			dgSeleccion.Refresh()

			' The row is taken from DefaultView rather than Rows, so CurrentRowIndex matches the
			' sorted, filtered order shown in the grid.
			CARGAFICHA(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
			Botonera.BontonClick(spnResultado.Tag)
		Catch ex As Excepcion.clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub

	''' <summary>
	''' Runs on MouseDown: one click on a cell loads that row into the detail fields, a header click
	''' does nothing, and a double click asks for confirmation (text 5206) and hands the row to
	''' almacenMBEP.cargaUno only on Yes.
	''' </summary>
	Private Sub Grid_Click(sender As Object, e As MouseEventArgs) Handles dgSeleccion.MouseDown
		Try
			If dtReguladores.Rows.Count <= 0 Then Return
			Select Case e.Clicks
				Case 1
					Dim hti As DataGrid.HitTestInfo = dgSeleccion.HitTest(e.X, e.Y)
					Select Case hti.Type
						Case DataGrid.HitTestType.Cell
							CARGAFICHA(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
					End Select
					Select Case hti.Type
						Case DataGrid.HitTestType.ColumnHeader
					End Select
				Case 2
					Dim aviso = New controles.frmAvisoNw(SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
					aviso.ShowDialog()
					If aviso.DialogResult = System.Windows.Forms.DialogResult.Yes Then almacenMBEP.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
					aviso.Dispose()
			End Select

		Catch ex As Excepcion.clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "Reguladores"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	Public Sub CARGAFICHA(ByVal Lin As DataRow)
		Try

			clear_taFiltro()
			' CInt rounds rather than truncates, so a D of "199.6" shows as "200"; VK 3.4 shows as
			' "3.40" with "#0.00".
			TaDiam.Text = Format(CInt(Lin.Item("D").ToString), "#,##0")
			taVzu.Text = Format(CInt(Lin.Item("VZU").ToString), "#,##0")
			taApt.Text = Format(CInt(Lin.Item("AP").ToString), "##0")
			taVs.Text = Format(CDbl(Lin.Item("VK").ToString), "#0.00")
			taLwaST.Text = Format(CDbl(Lin.Item("LWAst").ToString), "#0.0")
			taLwaAB.Text = Format(CDbl(Lin.Item("LWAab").ToString), "#0.0")
			' The same LWAst and LWAab values also fill txtDbares1 and txtDbares2.
			txtDbares1.Text = Format(CDbl(Lin.Item("LWAst").ToString), "#0.0")
			txtDbares2.Text = Format(CDbl(Lin.Item("LWAab").ToString), "#0.0")
			txtVZUmin.Text = Format(CInt(Lin.Item("VZUmin").ToString), "#,##0")
			txtVZUMax.Text = Format(CInt(Lin.Item("VZUmax").ToString), "#,##0")
			' The regulation panel and sacaRegulacion are used only for motor index 0, the MBE
			' model.
			If cmbMotor.SelectedIndex = 0 Then
				pnVisible.Visible = True
				sacaRegulacion(Lin)
			Else
				pnVisible.Visible = False
			End If
		Catch ex As Excepcion.clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub

	''' <summary>
	''' An empty Valor clears both the filter and its label; otherwise the clause is AND-joined to
	''' the current filter, e.g. "MODELO ='A'" then "D =200" gives "MODELO ='A' AND D =200", and the
	''' counter shows the rows still visible.
	''' </summary>
	Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
		Try
			If Valor = "" Then
				dtReguladores.DefaultView.RowFilter = ""
				lblFiltroText.Text = ""

			Else
				lblFiltroText.Text += Texto
				If dtReguladores.DefaultView.RowFilter <> "" Then
					Valor = " AND " & Valor
				End If
				dtReguladores.DefaultView.RowFilter += Valor
			End If
			lblContador.Text = SacaError("5203", controles.superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
		Catch ex As Excepcion.clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub

	''' <summary>
	''' Builds an equality clause from the column of the current cell and the value in the current
	''' row; it returns at once when the view is empty.
	''' </summary>
	Private Sub FiltroSi()
		Try
			If dtReguladores.DefaultView.Count < 1 Then Return

			Dim valorFiltro As String = ""
			Dim Texto As String = ""

			Dim Avisos As DataGridCell = dgSeleccion.CurrentCell
			Select Case dgSeleccion.TableStyles(0).GridColumnStyles(Avisos.ColumnNumber).MappingName
				Case "MODELO"
					' Single quotes are doubled so a model such as O'X becomes 'O''X' and the
					' filter string stays a valid literal.
					valorFiltro = "MODELO ='" & Replace(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("MODELO").ToString(), "'", "''") & "'"
					Texto = "MOD=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("MODELO") & " "
				Case "D"
					valorFiltro = "D =" & (dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("D"))
					Texto = "D=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("D") & " "
				Case "AREA"
					' RowFilter expressions need a dot as decimal separator, so an AREA rendered
					' as "0,05" becomes "0.05".
					valorFiltro = "AREA =" & Replace(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("AREA"), ",", ".")
					Texto = "AREA=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("AREA") & " "
				Case "RS"
					valorFiltro = "RS =" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("RS")
					Texto = "RS=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("RS") & " "
				Case "LS"
					valorFiltro = "LS =" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("LS")
					Texto = "LS=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("LS") & " "
			End Select
			If valorFiltro <> "" Then FILTRO(valorFiltro, Texto)

		Catch ex As Excepcion.clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub

	Private Sub FiltroNo()
		Try
			FILTRO("", "")
		Catch ex As Excepcion.clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub
	''' <summary>
	''' Builds a new single-use table with one Double column per argument and returns a filled row
	''' from it; NewRow does not add the row to the table's Rows.
	''' </summary>
	Public Function milinea(ByVal f63 As Double,
						  ByVal f125 As Double,
						  ByVal f250 As Double,
						  ByVal f500 As Double,
						  ByVal f1000 As Double,
						  ByVal f2000 As Double,
						  ByVal f4000 As Double,
						  ByVal f8000 As Double,
						  ByVal dba As Double) As DataRow
		Try
			Dim TablaVista As New DataTable()
			Dim Colum As DataColumnCollection
			With TablaVista
				.TableName = "Reguladores"
				'nombres de Columnas
				Colum = .Columns
				Colum.Add("F63", GetType(Double))
				Colum.Add("F125", GetType(Double))
				Colum.Add("F250", GetType(Double))
				Colum.Add("F500", GetType(Double))
				Colum.Add("F1000", GetType(Double))
				Colum.Add("F2000", GetType(Double))
				Colum.Add("F4000", GetType(Double))
				Colum.Add("F8000", GetType(Double))
				Colum.Add("DBA", GetType(Double))
				.AcceptChanges()
			End With

			Dim nuevalin As DataRow = TablaVista.NewRow
			nuevalin("F63") = f63
			nuevalin("F125") = f125
			nuevalin("F250") = f250
			nuevalin("F500") = f500
			nuevalin("F1000") = f1000
			nuevalin("F2000") = f2000
			nuevalin("F4000") = f4000
			nuevalin("F8000") = f8000
			nuevalin("DBA") = dba
			Return nuevalin
		Catch ex As Excepcion.clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Function
	Public Sub IniCmbDiametros()

		Try
			txtDiam.Items.Clear()
			' The first entry "0" is selected by default; setting SelectedIndex in code does not
			' raise SelectionChangeCommitted, so limitesForm is not run here.
			Dim dia As String() = {"0", "100", "125", "160", "200", "250", "315", "400"}
			txtDiam.Items.AddRange(dia)
			txtDiam.SelectedIndex = 0

		Catch ex As Exception
			objError.MsgAnexo = "Reguladores"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	''' <summary>
	''' SelectionChangeCommitted fires only on a user choice, so limitesForm reacts only to choices
	''' made by the user.
	''' </summary>
	Private Sub txt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtDiam.SelectionChangeCommitted
		limitesForm()
	End Sub

	Public Sub IniCmbMotores()
		Try

			' cmbMotor holds mv_Id as value and mv_Motor as display text; miraMotores later looks
			' up the motor by that value.
			Llenar.DatosLista(modMB.listaMotores, cmbMotor, "mv_Id", "mv_Motor")
			cmbMotor.SelectedIndex = 0

		Catch ex As Exception
			objError.MsgAnexo = "Reguladores"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	Private Sub cmbMotor_Changed(sender As Object, e As EventArgs) Handles cmbMotor.SelectedIndexChanged
		' The image list is indexed by the combo position, so mbImg needs an image for every motor
		' in the list.
		picMB.Image = mbImg.Images(cmbMotor.SelectedIndex)
		limitesForm()
	End Sub

	''' <summary>
	''' Each click moves to the next entry and wraps at the end: with three items, index 2 goes back
	''' to 0.
	''' </summary>
	Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstDiam.Click
		If (sender.SelectedIndex + 1) = sender.Items.Count Then
			sender.SelectedIndex = 0
		Else
			sender.SelectedIndex += 1
		End If
		limitesForm()
	End Sub

	Private Sub btnConsVar_CheckedChanged(sender As Object, e As EventArgs) Handles btnConstante.CheckedChanged
		' Constant flow hides the second VZU/VS pair and sets it to 0, so Calcula then sends 0 for
		' VZUbis and VSbis.
		If btnConstante.Checked Then
			txtVzuBis.Visible = False
			txtVSBis.Visible = False
			txtVzuBis.Text = 0
			txtVSBis.Text = 0
		Else
			txtVzuBis.Visible = True
			txtVSBis.Visible = True
		End If
	End Sub


#Region "nuevos controles"

	Private Sub Navegar(ByVal [file] As String)
		Try

			' A missing file sends the viewer to an empty address instead of the path.
			visorHtml.Navigate(If(IO.File.Exists([file]), [file], ""))

		Catch ex As Excepcion.clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "Configurador"
			objError.Excepcion = ex
			msgError(objError)

		End Try
	End Sub

#End Region
	''' <summary>
	''' Calcula reads mv_MinVel and mv_MaxVel from the returned row to set the VS limits.
	''' </summary>
	Public Function miraMotores() As DataRow
		Try
			Return modMB.buscaMotor("MBE/MBP", cmbMotor.SelectedValue)
		Catch ex As Excepcion.clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Function
#End Region

End Class
