' Runs the menu of a gate model selection screen, sending each toolstrip item to a handler, most
' of which act on the grid's current row. That row is read through dtModels.DefaultView, so it
' matches the visible sorted and filtered order. Calcula copies the inputs into the ult* fields,
' runs a clsBKAEN calculator, replaces dtModels and rebinds the grid through actDatos.
' lanzaInforme reruns the calculator from those ult* fields, so it reflects the last Calcula. The
' row actions first call codeRefresh and stop when it returns False, and Option Compare Text makes
' the string comparisons here ignore case.
Option Compare Text

Imports BELVOVIA.Calculators.BraleTec.Util.Extensions
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion

Partial Public Class frmBKAEN:Inherits frmBaseA


#Region "Majomenu"
	''' <summary>
	''' ReseteaCh and GrabarLinea rethrow their errors, so these catches are where those errors
	''' reach the user. A plain Exception is tagged "DISA" before it is shown.
	''' </summary>
	Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
		Try
			Select Case e.ClickedItem.Name
				Case "tsBIM"
					If dtModels.Rows.Count > 0 Then
						' The grid's current index is applied to DefaultView, not to Rows, so the
						' row taken is the one at that visible position after sorting and
						' filtering.
						shootBK(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
					End If

				Case "tsInfo"
					lanzaInforme()
				Case "tsCalculo"
					Calcula()
				Case "tsReset"
					ReseteaCh()
				Case "tsFiltroSi"
					FiltroSi()
				Case "tsFiltroNo"
					FILTRO("", "")
				Case "tsSD"
					If dtModels.Rows.Count > 0 Then
						reLanza(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
					End If

				Case "tsProyecto"
					If dtModels.Rows.Count > 0 Then
						GrabarLinea(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
					End If

				Case "tsFicha"
					If dtModels.Rows.Count > 0 Then
						InformaBK(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
					End If

				Case "tsAlmacen"
					' This item checks the store table from almacenBK rather than dtModels.
					If almacenBK.getAlmacen.Rows.Count > 0 Then
						miAlmacen()
					End If

				Case "tsDocumentos"
					Dim docBK As New frmDocumentos("BKA-EN")
					docBK.Show()
				Case "tsSalir"
					Me.Close()
			End Select
		Catch ex As clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "DISA"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub
	''' <summary>
	''' Resets the combos, filter and list selections to "=" and clears ASG. It then rebinds the
	''' grid with no table, which also hides tsFicha, and leaves focus on the VZU box.
	''' </summary>
	Private Sub ReseteaCh()
		Try
			IniCmbCalculo()
			tsFicha.Visible = False
			' Clear empties the rows but keeps the same table instance, so the grid shows nothing
			' until it is rebound.
			dtModels.Clear()
			dgSeleccion.Refresh()
			msjTotal.Text = ""
			msjFiltro.Text = ""
			FILTRO("", "")
			InicmbModels()
			IniCmbLongitudes()
			IniCmbAlturas()
			IniCmbBases()

			lstB.SelectedItem = "="
			lstH.SelectedItem = "="

			clear_txtFiltro()
			btnASG.Checked = False
			limitesForm()
			Botonera.BontonClick(spnInicio.Tag)
			actDatos(dgSeleccion)
			txtVzu.Focus()
		Catch ex As clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub
	Private Sub InformaBK(l As DataRow)
		Try

			If Not codeRefresh(l, _nwCode) Then Exit Sub

			' Opens the sheet for the grid's current row rather than for l; the menu handler
			' passes that same row, so the two match.
			Dim ficha As Control = New frmFichaCompuerta(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row, "BK")
			ficha.Show()
			ficha.BringToFront()
			ficha.Focus()
		Catch ex As clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "Configurador"
			objError.Excepcion = ex
			msgError(objError)
		End Try

	End Sub

	Private Sub GrabarLinea(Lin As DataRow)
		Try

			' A line can only be saved into a valid project. An ID rejected by okProyecto becomes
			' 0, the user is warned and offered the project dialog, and if the ID is still 0
			' nothing is saved.
			If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
			If frmContainer.ProActID = 0 Then
				Dim btn As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
				btn.ShowDialog()
				btn.Dispose()
				cosas.abreProDia(Me)
				If frmContainer.ProActID = 0 Then Exit Sub
			End If

			Dim lBK As DataRow = dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row

			If Not codeRefresh(lBK, _nwCode) Then Exit Sub

			' The line is locked before editing, and the Finally below releases it on every path,
			' whether the dialog is cancelled or an exception is thrown.
			If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
				Dim LinPro As frmProyectoLinea = Nothing
				Try
				Dim modeloX As String = Lin("CODIGO")
				Dim descrX As String = Lin("TEXTO")
				' The price is carried over only when editing an existing line. IIf evaluates both
				' branches, so precio is always read.
				Dim fPrecio As Double = IIf(linProyecto <> 0, precio, 0)

				LinPro = New frmProyectoLinea(Pos1, Pos2, modeloX, descrX, Observa, Unidades, fPrecio, False, "BK", Lin)
				LinPro.ShowDialog()
				If LinPro.estado Then
					' When editing an existing line, answering Yes releases it and sets
					' linProyecto to 0, so FichaLin receives 0 instead of the old line number.
					If linProyecto <> 0 Then

						Dim avs As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
						avs.ShowDialog()
						If avs.DialogResult = DialogResult.Yes Then
							modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
							linProyecto = 0
						End If
						avs.Dispose()

					End If

					modLineas.FichaLin(linProyecto, frmContainer.ProActID, LinPro.txtPos1.Text, LinPro.txtPos2.Text, LinPro.txtArticulo.Text, LinPro.txtDescripcion.Text, LinPro.txtUnidades.Text, LinPro.txtPrecio.Text, "BK",
									   LinPro.txtObservaciones.Text, "", filaXML(Lin), "", LinPro.comercialXML)
					modLineas.setLinea(linProyecto)
					cosas.revisaLP(Me, llamado)
				End If
				Finally
				If LinPro IsNot Nothing Then LinPro.Dispose()
				' The unlock uses linProyecto as it stands now, which the steps above may have set
				' to 0 or changed.
				modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
				End Try
			Else
				msgError(SacaError("930", textosTB))
			End If

		Catch ex As clsError
			Throw ex
		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub
	Private Sub reLanza(l As DataRow)
		Try
			If Not codeRefresh(l, _nwCode) Then Exit Sub
			Dim bkModelo As String = l("CODIGO").ToString.Trim
			Dim sCorto(1) As String
			sCorto(0) = SacaError("6002", textosTB)
			sCorto(1) = SacaError("6001", textosTB)
			Dim SD As New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, sCorto)
			SD.ShowDialog()
			' Yes opens frmRSNM, No opens frmMWSK, and any other result opens nothing. Both forms
			' get filaDupli(l) and become MDI children of this form's parent.
			If SD.DialogResult = DialogResult.Yes Then	' RS-Neumático
				Dim rsnm As New frmRSNM(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", bkModelo)
				rsnm.MdiParent() = Me.ParentForm()
				rsnm.Show()
				rsnm.Focus()
			ElseIf SD.DialogResult = DialogResult.No Then
				Dim mix As New frmMWSK(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", bkModelo)
				mix.MdiParent() = Me.ParentForm()
				mix.Show()
				mix.Focus()
			End If
			SD.Dispose()

		Catch ex As clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "Configurador"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	Private Sub Calcula()
		Try
			' The old results are cleared and a waiting message is painted before the conversions
			' below. A non-numeric box makes CInt or CDbl throw, which the "BK" catch reports.
			Botonera.BontonClick(spnInicio.Tag)
			dtModels.Clear()
			msjTotal.Text = SacaError("5205", textosTB)
			Refresh()
			fichaRevisada()

			' Each array holds {entered value, minimum, maximum}. The VS array uses a fixed 10.0
			' as its maximum instead of the box's limit.
			Dim miVZ() As Integer = {CInt(txtVzu.Text), CInt(txtVzu.limiteMinimo), CInt(txtVzu.limiteMaximo)}
			Dim miVS() As Double = {CDbl(txtVstirn.Text), txtVstirn.limiteMinimo, 10.0}
			Dim miAP() As Integer = {CInt(txtApt.Text), CInt(txtApt.limiteMinimo), CInt(txtApt.limiteMaximo)}
			Dim miLWA() As Integer = {CInt(txtLwaST.Text), CInt(txtLwaST.limiteMinimo), CInt(txtLwaST.limiteMaximo)}

			ultModelo = cmbModelo.SelectedValue
			' A pending miNwCode takes priority over codigoOn(). It is cleared after being passed
			' to the calculator, so it applies to one calculation only.
			ultCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)

			ultASG = IIf(btnASG.Checked, "SI", "")
			ultLargo = cmbL.SelectedItem
			ultVZU = txtVzu.Text
			ultVS = txtVstirn.Text
			ultAPT = txtApt.Text
			ultLWA = txtLwaST.Text
			ultVZUlim = miVZ
			ultVSlim = miVS
			ultAPTlim = miAP
			ultLWAlim = miLWA

			iModel = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBKAEN
			iModel.Idioma = idioma
			iModel.Modelo = cmbModelo.SelectedValue
			iModel.VZU = txtVzu.Text
			iModel.VS = txtVstirn.Text
			iModel.AP = txtApt.Text
			iModel.Lwa = txtLwaST.Text
			iModel.ASG = IIf(btnASG.Checked, "SI", "")
			' The upper limit is the entered value when it is positive, otherwise the box's
			' maximum. For example, with a minimum of 100, text "500" gives {100, "500"}, while
			' "0" gives {100, maximum}. AP and LWA always start from 0.
			iModel.limitesVZU = {txtVzu.limiteMinimo, IIf(CDbl(txtVzu.Text) > 0, txtVzu.Text, txtVzu.limiteMaximo)}
			iModel.limitesVS = {txtVstirn.limiteMinimo, IIf(CDbl(txtVstirn.Text) > 0, txtVstirn.Text, txtVstirn.limiteMaximo)}
			iModel.limitesAP = {0, IIf(CDbl(txtApt.Text) > 0, txtApt.Text, txtApt.limiteMaximo)}
			iModel.limitesLWA = {0, IIf(CDbl(txtLwaST.Text) > 0, txtLwaST.Text, txtLwaST.limiteMaximo)}

			iModel.Base = cmbB.SelectedItem
			' An index of -1, meaning no selection, is sent as 0.
			iModel.BaseX = IIf(lstB.SelectedIndex < 0, 0, lstB.SelectedIndex)
			iModel.Altura = cmbH.SelectedItem
			iModel.AlturaX = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)
			iModel.Longitud = cmbL.SelectedItem
			iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
			miNwCode = ""
			iModel.Iniciame()
			iModel.misModelos()

			If iModel.VsOut Then msgError(SacaError("5251", textosTB))

			' The previous filter is captured before dtModels is replaced. rFiltro then decides
			' whether it still applies to the new table; if not, the filter and its message are
			' cleared.
			Dim filtroA As String = dtModels.DefaultView.RowFilter

			dtModels = iModel.getModelos

			' Control de Filtro
			If Not rFiltro(filtroA, dtModels) Then
				msjFiltro.Text = ""
				FILTRO("", "")
			End If

			' The total counts DefaultView rows, so it reflects the active filter.
			msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)

			' An empty result opens the full report instead of binding an empty grid.
			If dtModels.Rows.Count <= 0 Then
				lanzaInforme()
			Else
				actDatos(dgSeleccion, dtModels)
			End If


		Catch ex As clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "BK"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	Private Sub lanzaInforme()

		Dim iModelLT As BELVOVIA.Calculators.SoldeVo.Compuertas.IBKAEN = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBKAEN

		iModelLT.todosReg = True

		iModelLT.Modelo = ultModelo
		iModelLT.NuevoCodigo = ultCodigo
		iModelLT.ASG = ultASG
		iModelLT.Longitud = ultLargo
		iModelLT.Base = 0
		iModelLT.Altura = 0
		iModelLT.VZU = ultVZU
		iModelLT.VS = ultVS
		iModelLT.AP = ultAPT
		iModelLT.Lwa = ultLWA
		iModelLT.Iniciame()
		iModelLT.misModelos()
		If iModelLT.getModelos.Rows.Count > 0 Then
			Dim rLinea1 As Control = New frmDatosBKQ(iModelLT.getModelos, ultModelo, ultVZUlim, ultVSlim, ultAPTlim, ultLWAlim)
			rLinea1.Show()
		End If
	End Sub


	Private Sub shootBK(l As DataRow)
		Try
			If Not codeRefresh(l, _nwCode) Then Exit Sub
			Dim datas As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.BKAENDataPointDTO()
			datas.Type = l("CODIGO") 'BK
			' AirThrow is always "intake"; the other fields come directly from the row's columns.
			datas.AirThrow = "intake"
			datas.B = l("B")
			datas.H = l("H")
			datas.L = l("L")

			datas.ASG = l("ASG")

			datas.AirFlow = l("VZU")
			datas.PressureLoss = l("AP")
			datas.SoundLevel = l("LWAstr")
			Dim bim As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Compuertas.BKAENBimService With {
				.withBIMTrimble = superFrm.withBIMTrimble,
				.idioma = idioma,
				.dPoint = datas
			}
			' Or, unlike OrElse, runs both checks; missing either geometry or limits aborts the
			' export.
			If Not bim.HasGEOLines() Or Not bim.HasLimits() Then
				MsgBox("Not available BIM data for this product")
				Return
			End If


			Try
				' The JSON is saved to rutaTemp before it is sent to OutBIM. Errors here are
				' sorted by whether the message contains "BIM" and never reach the outer catches.
				Dim json As String = bim.CreateExport(bim.dPoint.Type)
				saveBIMtest(bim.dPoint.Type, json, rutaTemp)
				OutBIM(json, superFrm.withBIMLinear)

			Catch ex As Exception

				If ex.Message.Contains("BIM") Then
					MsgBox("Data BIM problems for this product")
				Else
					MsgBox("Net PIPE Communication problems")
				End If
			End Try


		Catch ex As clsError
			msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "Configurador"
			objError.Excepcion = ex
			msgError(objError)
		End Try
	End Sub

	Protected Sub actDatos(ByVal dgw As miDGW, Optional tabla As DataTable = Nothing)
		Try
			' tsFicha is shown only when a table is passed. The sort, built by joining misFiltros
			' with commas, is set only when the table has rows. Errors are shown in a message box
			' and not rethrown.
			tsFicha.Visible = Not IsNothing(tabla)
			Estilo(dgw)
			If Not IsNothing(tabla) Then
				If tabla.Rows.Count > 0 Then
					tabla.DefaultView.Sort = String.Join(",", misFiltros)
				End If
			End If

			dgw.DataSource = tabla
			dgw.Invalidate()
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub
#End Region

End Class
