' Runs the D601 product configurator's toolbar, reset, detail-sheet, save-to-project and
' calculation actions. Menu clicks enter through menu_ItemClicked, which shows any error from the
' called routines with msgError. calcula resets the shared _D601 list and VelocidadBocasMixto
' flag, runs CalculaDisa601 and/or CalculaD601 depending on the nozzle model, and binds the
' resulting list to dgD601. Row actions read the grid's current row, and GrabarLinea relies on the
' shared linProyecto id being locked before the line dialog opens and unlocked afterwards.
Option Compare Text
Option Strict Off
Option Explicit On

Imports belvovia.calculus

Imports SelroLix.D601
Imports SLImgLW
Imports belvovia.varios
Imports SLPlenum
Imports belvovia.clases
Imports SelroLix
Imports belvovia.controles

Partial Public Class frmD601
	Inherits belvovia.controles.frmBaseA

#Region "DECLARACIONES"

	'Variables para codigo nuevo

	'Programacion interface lenguaje

#End Region
#Region "MODULOS"
	''' <summary>
	''' Chooses which toolbar buttons are visible for the given BIM type; "Linear" also hides four
	''' other buttons, while "Trimble" only shows tsBIM and leaves the others as they are. An empty
	''' or unknown type hides tsBIM.
	''' </summary>
	Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
		'*****************************************************
		'Habilita aparece botones del TMenu, según ventana
		'*****************************************************
		Select Case TipoBIM.ToUpper

			Case "Linear".ToUpper
				tsBIM.Visible = True
				tsConfor.Visible = False
				tsProyecto.Visible = False
				tsAlmacen.Visible = False
				tsDocumentos.Visible = False
			Case "Trimble".ToUpper
				tsBIM.Visible = True
			Case Else
				tsBIM.Visible = False
		End Select
	End Sub

	''' <summary>
	''' Dispatches on the clicked item's Name. clsError exceptions are shown as they are, while any
	''' other exception is wrapped in the shared objError tagged "D601". Row actions only run when
	''' the grid has rows, and they read the current row late-bound through DataBoundItem.Row.
	''' </summary>
	Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
		'*****************************************************
		'Menu Principal
		'*****************************************************

		Try
			Select Case e.ClickedItem.Name

				Case "tsBIM"
					If dgD601.Rows.Count > 0 Then shootD601(GetItem(Of Global.SelroLix.D601.D601DTO)(dgD601.CurrentRow.DataBoundItem.Row))

				Case "tsCalculo"
					calcula()

				Case "tsReset"
					ReseteaCh()

				Case "tsInfo"

				Case "tsFiltroSi"
					FiltroSi()

				Case "tsFiltroNo"
					FILTRO("", "")

				Case "tsConfor"
					reLanza()

				Case "tsProyecto"
					If dgD601.Rows.Count > 0 Then GrabarLinea(dgD601.CurrentRow.DataBoundItem.Row)

				Case "tsFicha"
					If dgD601.Rows.Count > 0 Then InformaD601(GetItem(Of Global.SelroLix.D601.D601DTO)(dgD601.CurrentRow.DataBoundItem.Row))

				Case "tsDocumentos"
					Dim doc As New frmDocumentos("D601")
					doc.Show()

				Case "tsSalir"
					Me.Close()

			End Select

		Catch ex As datos.Excepcion.clsError
			msgError(ex)

		Catch ex As Exception
			With objError
				.MsgAnexo = "D601"
				.Excepcion = ex
			End With
			msgError(objError)
		End Try

	End Sub

	''' <summary>
	''' Clears the results and messages, removes the filter, reloads every combo and both comparison
	''' lists to "=". Errors are rethrown, so the calling menu handler displays them.
	''' </summary>
	Private Sub ReseteaCh()
		Try
			dgD601.DataSource = Nothing
			dgD601.Refresh()

			msjTotal.Text = ""
			msjFiltro.Text = ""

			FILTRO("", "")

			IniCmbGama()
			IniCmbModelo()
			IniCmbVias()
			IniCmbLongitud()
			IniCmbToberas()
			IniCmbInstalacion()
			IniCmbBocaPos()
			IniCmbBocaDim()

			clear_txtFiltro()
			rellenaPR_F()
			IniCmbCalculo()
			limitesForm()
			lstL.SelectedIndex = 0
			lstD.SelectedIndex = 0
			lstL.SelectedValue = "="
			lstD.SelectedValue = "="

			Botonera.BontonClick(spnInicio.Tag)

		Catch ex As datos.Excepcion.clsError
			Throw ex

		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub

	''' <summary>
	''' Stops silently when codeRefresh returns False. The room picture is passed only if VmaxTE or
	''' VmaxSU is positive; for example, VmaxTE 0 and VmaxSU 1.2 passes it, and both 0 passes
	''' Nothing.
	''' </summary>
	Private Sub InformaD601(ByVal d601 As D601.D601DTO)
		Dim img As Image
		Try
			If Not codeRefresh(d601) Then Exit Sub

			If d601.VmaxTE > 0 Or d601.VmaxSU > 0 Then img = picSala.Image 'Trae imagen de sala si hay datos absorcion

			Dim ficha As Control = New frmFichaD601(d601, "D601", img)
			ficha.Show()
			ficha.BringToFront()
			ficha.Focus()

		Catch ex As datos.Excepcion.clsError
			msgError(ex)

		Catch ex As Exception
			With objError
				.MsgAnexo = "Configurador"
				.Excepcion = ex
			End With
			msgError(objError)
		End Try
	End Sub

	Private Sub GrabarLinea(ByVal lin As DataRow)
		Try
			' An active project id that okProyecto rejects is reset to 0. The user is then warned
			' and offered the project dialog, and the routine quits if no project was chosen.
			If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0

			If frmContainer.ProActID = 0 Then
				Dim msgPro As frmAvisoNw = New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
				msgPro.ShowDialog()
				msgPro.Dispose()

				cosas.abreProDia(Me)
				If frmContainer.ProActID = 0 Then Exit Sub
			End If

			' The line must be locked before editing; if locking fails, message 930 is shown and
			' nothing is saved.
			If Not modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
				msgError(SacaError("930", textosTB))

			Else
				Dim printProyecto As frmProyectoLinea = Nothing
				Try
				Dim cod As String = lin.Item("CODIGO")
				Dim Texto As String = lin.Item("TEXTO")

				' IIf evaluates both arguments, so precio must convert to Double even when
				' linProyecto is 0 and the result is 0.
				Dim P As Double = IIf(linProyecto <> 0, CDbl(precio), 0)

				printProyecto = New frmProyectoLinea(Pos1, Pos2, cod, Texto, Observa, Unidades, P, False, "DISA", lin)
				printProyecto.ShowDialog()

				If printProyecto.estado Then
					If linProyecto <> 0 Then
						Dim msgc As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
						msgc.ShowDialog()

						' Answering Yes unlocks the existing line and sets linProyecto to 0, so
						' FichaLin below receives 0 instead of that line's id.
						If msgc.DialogResult = DialogResult.Yes Then
							modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
							linProyecto = 0
						End If
						msgc.Dispose()
					End If

					With printProyecto
						modLineas.FichaLin(linProyecto, frmContainer.ProActID, .txtPos1.Text, .txtPos2.Text, .txtArticulo.Text,
										   .txtDescripcion.Text, .txtUnidades.Text, .txtPrecio.Text, "D601", .txtObservaciones.Text, "",
										   filaXML(lin), "", .comercialXML)
					End With
					modLineas.setLinea(linProyecto)
					cosas.revisaLP(Me, llamado)
				End If
				Finally
				' Runs whether or not the dialog was confirmed; linProyecto may already be 0 here
				' after the Yes answer above.
				If printProyecto IsNot Nothing Then printProyecto.Dispose()
				modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
				End Try
			End If


		Catch ex As datos.Excepcion.clsError
			Throw ex

		Catch ex As Exception
			objError.Excepcion = ex
			Throw objError
		End Try
	End Sub

	Private Sub reLanza()
		Try
			Dim con As Control = New frmComfort
			con.Show()
			con.Focus()
		Catch ex As datos.Excepcion.clsError
			msgError(ex)
		Catch ex As Exception
			With objError
				.MsgAnexo = "Configurador"
				.Excepcion = ex
			End With
			msgError(objError)
		End Try
	End Sub

	Private Sub calcula()

		msjTotal.Text = "*********" 'para que salga barra de progreso y no se mueva el mensaje anadiendo puntos
		VelocidadBocasMixto = False
		' Created before the Try, so the count check below still works when no calculation adds
		' results.
		_D601 = New List(Of D601.D601DTO)

		Try
			msjTotal.Text = ""
			dgD601.DataSource = Nothing
			msjTotal.Text = SacaError("5205", textosTB)

			Me.Refresh()

			fichaRevisada()

			' "*" runs both calculations, DISA first; "V" runs only CalculaD601; any other value
			' runs only CalculaDisa601.
			If cmbModeloTobera.SelectedValue = "*" Then
				CalculaDisa601()
				CalculaD601()
			Else
				If cmbModeloTobera.SelectedValue = "V" Then
					CalculaD601()
				Else
					CalculaDisa601()
				End If
			End If

			' An empty result raises message 5204, which the Catch below shows instead of binding
			' an empty grid.
			If _D601.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))

			msjTotal.Text = SacaError("5203", textosTB) & ":" & _D601.Count

			If VelocidadBocasMixto Then msgError(SacaError("8801", textosTB))

			actDatos(dgD601, _D601)

		Catch ex As datos.Excepcion.clsError
			msgError(ex)

		Catch ex As Exception
			With objError
				.MsgAnexo = "D601"
				.Excepcion = ex
			End With
			msgError(objError)

		Finally
			' Cleared in Finally so the next run starts without the mixed-velocity warning.
			VelocidadBocasMixto = False
		End Try

	End Sub

	''' <summary>
	''' Copies the form's inputs into a new DISA601Service, runs it, and stores its list in _D601.
	''' Every conversion error is rethrown to calcula.
	''' </summary>
	Private Sub CalculaDisa601()
		Try
			_iModelDISA601 = New disa.DISA601Service With {.Idioma = _idioma}

			' The installation value's first character selects the model and the tube count: "2…"
			' gives "DISA-601-H" and any other first character gives "DISA-601-HT".
			_iModelDISA601.Modelo = "DISA-601-" & IIf(cmbInstalacion.SelectedValue.ToString.Substring(0, 1).Equals("2"), "H", "HT")
			_iModelDISA601.Uso = cmbUso.SelectedValue
			_iModelDISA601.Tubos = cmbInstalacion.SelectedValue.ToString.Substring(0, 1)
			_iModelDISA601.Ranuras = cmbViasImpulsion.SelectedValue
			_iModelDISA601.Toberas = cmbModeloTobera.SelectedValue
			' A list with no selection (index -1) is sent as 0.
			_iModelDISA601.LongitudX = IIf(lstL.SelectedIndex < 0, 0, lstL.SelectedIndex)

			' "**" sends 0; otherwise the value is multiplied by 100 and rounded by CInt, so 1.5
			' becomes 150.
			_iModelDISA601.Longitud = If(cmbNL.SelectedValue.Equals("**"), 0, CInt(cmbNL.SelectedValue * 100))

			' This is a substring test on "P1,P2,P3", so P2 gives 1 connection and P4 gives 2.
			_iModelDISA601.Conexiones = If("P1,P2,P3".Contains(cmbPosicionBoca.SelectedValue), 1, 2)
			_iModelDISA601.DiametroX = IIf(lstD.SelectedIndex < 0, 0, lstD.SelectedIndex)
			_iModelDISA601.Diametro = If("*".Contains(cmbBocaAire.SelectedValue), 0, CInt(cmbBocaAire.SelectedValue))

			' With "PS" the pressure is given and the speed is 0. With "VP" the speed is txtVzu
			' divided by 3.6 (7.2 gives 2) and the pressure is 0. Any other value leaves both at
			' the service defaults.
			Select Case cmbEntra.SelectedValue
				Case "PS"
					_iModelDISA601.CalcPs = True
					_iModelDISA601.Ps = txtPs.Text
					_iModelDISA601.V = 0
				Case "VP"
					_iModelDISA601.CalcPs = False
					_iModelDISA601.Ps = 0
					_iModelDISA601.V = txtVzu.Text / 3.6
			End Select


			'IMPULSSION
			If cmbUso.SelectedValue <> "C" Then
				_iModelDISA601.T1_F = txtTPR_F.Text
				_iModelDISA601.T2_F = txtTEA_F.Text
				_iModelDISA601.TW_F = txtTEW_F.Text

				If cmbCalculo.SelectedValue = "flow" Then
					_iModelDISA601.ATW_F = 0
					_iModelDISA601.VW_F = txtCW_F.Text
				Else
					_iModelDISA601.ATW_F = Math.Abs(CDbl(txtTEW_F.Text) - CDbl(txtTSW_F.Text))
					_iModelDISA601.VW_F = 0
				End If
			End If

			'RETORNO (para tobera en Retorno o el Siempre aire DUPLEX)
			If cmbUso.SelectedValue <> "R" Then
				_iModelDISA601.T1_C = txtTPR_C.Text
				_iModelDISA601.T2_C = txtTEA_C.Text
				_iModelDISA601.TW_C = txtTEW_C.Text

				If cmbCalculo.SelectedValue = "flow" Then
					_iModelDISA601.ATW_C = 0
					_iModelDISA601.VW_C = txtCW_C.Text
				Else
					_iModelDISA601.ATW_C = Math.Abs(CDbl(txtTEW_C.Text) - CDbl(txtTSW_C.Text))
					_iModelDISA601.VW_C = 0
				End If
			End If

			' CInt and CDbl on raw text throw for non-numeric input; the error reaches calcula,
			' which shows it.
			_iModelDISA601.ALTITUD = CInt(txtAltitud.Text)

			_iModelDISA601.HR = CInt(txtHR_F.Text)
			_iModelDISA601.QT_Kfilter = CDbl(txtQT_Ffilter.Text)
			_iModelDISA601.QT_Hfilter = CDbl(txtQT_Cfilter.Text)
			_iModelDISA601.LWAfilter = CInt(txtLWAfilter.Text)
			_iModelDISA601.X = CDbl(txtX.Text)
			_iModelDISA601.Y = CDbl(txtY.Text)
			_iModelDISA601.Lsu = CDbl(txtLsu.Text)

			'Para saber si hay nuevo codigo
			_iModelDISA601.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), CodigoOnOld(), miNwCode)
			miNwCode = ""

			_iModelDISA601.CodigoDTO = CodigoOn()

			' Runs only after all inputs are set; its results are then read through getD601List.
			_iModelDISA601.llenaModelos()

			' The flag is only ever set here, never cleared, so in "*" mode it stays True if
			' either calculation raised it.
			If _iModelDISA601.VelocidadBoca AndAlso Not VelocidadBocasMixto Then
				VelocidadBocasMixto = True
			End If

			_D601 = _iModelDISA601.getD601List

		Catch ex As Exception
			Throw
		End Try


	End Sub



#End Region
End Class
