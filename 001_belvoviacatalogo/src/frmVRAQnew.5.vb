' Drives a regulator-selection form: a toolbar dispatcher sends each menu item to a handler.
' Calcula fills a ClsVRAQ from the form controls, replaces dtReguladores with its results,
' reapplies the earlier row filter and binds the grid through actDatos. The row-based actions (BIM
' export, recalculation, adding to a project, data sheet) read the row at the grid's current
' position in dtReguladores.DefaultView and continue only if ReglerEnd accepts it. Option Compare
' Text makes this file's string comparisons, including the Select Case on item names,
' case-insensitive.
Option Compare Text
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Motores.DTOs
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.Services
Imports BELVOVIA.Calculators.BraleTec.Tools
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports BELVOVIA.Calculators.BraleTec.Exports

Partial Public Class frmVRAQnew
	Inherits controles.frmBaseA

    ''' <summary>
    ''' The selected row is taken through DefaultView with the grid's current index, so it matches
    ''' the sorted and filtered order on screen rather than the order of dtReguladores.Rows. The
    ''' Rows.Count guards stop these actions when there are no results.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
		Try
			Select Case CType(e.ClickedItem, ToolStripItem).Name
                Case "tsBIM"
                    If dtReguladores.Rows.Count > 0 Then
                        shootVRAQ(dtReguladores.DefaultView(CType(dgSeleccion, controles.miDGW).CurrentRow.Index).Row)
                    End If
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")

                Case "tsSD"
                    If dtReguladores.Rows.Count > 0 Then
                        reLanza(dtReguladores.DefaultView(CType(dgSeleccion, controles.miDGW).CurrentRow.Index).Row)
                    End If

                Case "tsProyecto"
                    If dtReguladores.Rows.Count > 0 Then
                        GrabarLinea(dtReguladores.DefaultView(CType(dgSeleccion, controles.miDGW).CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtReguladores.Rows.Count > 0 Then
                        Me.InformaVRAQ()
                    End If
                Case "tsAlmacen"
                    ' This item checks the almacenVRAQ store instead of dtReguladores, so it works
                    ' even when no calculation has been run.
                    If almacenVRAQ.getAlmacen.Rows.Count > 0 Then
                        Me.miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim miF As Form = New frmDocumentos("VRAQ")
                    miF.Show()

                Case "tsSalir"
                    Me.Close()

            End Select
        Catch ex As datos.Excepcion.clsError
			' clsError instances are shown as they are; any other exception is wrapped in the
			' shared objError tagged "DISA" before it is shown.
			Me.msgError(ex)
		Catch ex As Exception
			objError.MsgAnexo = "DISA"
			objError.Excepcion = ex
            Me.msgError(objError)
		End Try
	End Sub
    ''' <summary>
    ''' Returns the form to its initial state. Failures are rethrown rather than shown, so
    ''' menu_ItemClicked reports them.
    ''' </summary>
    Private Sub ReseteaCh()
        Try

            tsFicha.Visible = False

            dtReguladores.Clear()
            dgSeleccion.Refresh()

            msjTotal.Text = ""

            msjFiltro.Text = ""
            ' Assigning the number 0 to Text relies on implicit conversion and leaves both size
            ' combos showing "0".
            cmbB.Text = 0
            cmbH.Text = 0
            lstB.SelectedItem = "="
            lstH.SelectedItem = "="
            IniCmbTipo()

            IniCmbEjecucion()
            IniCmbDS()
            IniCmbCalculo()
            IniCmbCaudal()
            IniCmbMaterial()
            IniCmbModo()
            chkZSQ.Checked = False
            clear_txtFiltro()
            limitesForm()

            Botonera.BontonClick(spnInicio.Tag)
            ' Passing Nothing hides tsFicha and unbinds the grid; the same path is used on an
            ' empty table.
            actDatos(dgSeleccion, Nothing)
            txtVzu.Focus()
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub InformaVRAQ()
        Try
            Dim l As DataRow = dtReguladores.DefaultView(CType(dgSeleccion, controles.miDGW).CurrentRow.Index).Row
            ' ReglerEnd gates every row action in this file; when it returns False the action ends
            ' silently.
            If Not ReglerEnd(l) Then Exit Sub
            Dim miF As Control = New frmFichaREGnew(l, "VRAQ")
            miF.Show()
            miF.BringToFront()
            miF.Focus()
        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the selected result as a line of the active project. A stale project id is reset to 0
    ''' first, so the user is told (message 202) and asked to open a project; if none is chosen,
    ''' nothing is saved.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            Dim Cod As String
            Dim Txt As String
            Dim PrecioLinea As Double

            If Not ReglerEnd(Lin) Then Exit Sub

            ' Posición
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim miA As New controles.frmAvisoNw(Me.SacaError("202", controles.superFrm.textosTB), "", 0, 1, Nothing)
                miA.ShowDialog()
                miA.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' Modelo
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Cod = Lin("CODIGO")
                Txt = Lin("TEXTO")
                ' IIf treats a non-zero linProyecto as True, so Me.precio is carried only when a
                ' project line is already linked; otherwise the price starts at 0.
                PrecioLinea = IIf(Me.linProyecto, Me.precio, 0)
                Using fmPosicion As New frmProyectoLinea(Pos1, Pos2, Cod, Txt, Observa, Unidades, PrecioLinea, False, "VRAQ", Lin)
                fmPosicion.ShowDialog()

                ' estado is only true when the user confirmed the position dialog; cancelling
                ' saves nothing.
                If fmPosicion.estado Then
                    ' Grabación
                    If Me.linProyecto Then
                        Dim avisoSobre As Form = New controles.frmAvisoNw(Me.SacaError("5211", controles.superFrm.textosTB) & "?", "", 3, 1, Nothing)
                        avisoSobre.ShowDialog()
                        If avisoSobre.DialogResult = Windows.Forms.DialogResult.Yes Then
                            ' saque la vieja
                            modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                            Me.linProyecto = 0
                        End If
                        avisoSobre.Dispose()

                    End If
                    ' añade la nueva
                    modLineas.FichaLin(Me.linProyecto, frmContainer.ProActID, fmPosicion.txtPos1.Text, fmPosicion.txtPos2.Text, fmPosicion.txtArticulo.Text, fmPosicion.txtDescripcion.Text, CDbl(fmPosicion.txtUnidades.Text), CDbl(fmPosicion.txtPrecio.Text), "VRAQ", fmPosicion.txtObservaciones.Text, "", varios.filaXML(Lin), "", fmPosicion.comercialXML)
                    modLineas.setLinea(Me.linProyecto)
                    cosas.revisaLP(Me, Me.llamado)
                End If

                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                End Try
            Else
                Me.msgError(Me.SacaError("930", controles.superFrm.textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            Throw (ex)
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Asks which calculator to reopen the result in. Yes opens frmRSNM, No opens frmMWSK, each
    ''' with a duplicate of the row and its trimmed code; any other dialog result opens nothing.
    ''' </summary>
    Private Sub reLanza(l As DataRow)
        Try
            If Not ReglerEnd(l) Then Exit Sub
            Dim codigo As String = l("CODIGO").ToString.Trim
            Dim opc() As String = {Me.SacaError("6002", controles.superFrm.textosTB), Me.SacaError("6001", controles.superFrm.textosTB)}
            Dim miMensaje As Form = New controles.frmAvisoNw(Me.SacaError("6000", controles.superFrm.textosTB), "SD", 11, 1, opc)
            miMensaje.ShowDialog()
            If miMensaje.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim miCalculo As Form = New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", codigo)
                miCalculo.MdiParent = Me.ParentForm
                miCalculo.Show()
                miCalculo.Focus()
            ElseIf miMensaje.DialogResult = Windows.Forms.DialogResult.No Then
                Dim miCalculo As Form = New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", codigo)
                miCalculo.MdiParent = Me.ParentForm
                miCalculo.Show()
                miCalculo.Focus()
            End If
            miMensaje.Dispose()

        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Results are cleared and message 5205 is shown, with Refresh forcing a repaint before the
    ''' calculation blocks the UI.
    ''' </summary>
    Private Sub Calcula()

        Try

            dtReguladores.Clear()
            msjTotal.Text = Me.SacaError("5205", controles.superFrm.textosTB)
            Me.Refresh()
            fichaRevisada()
            iModel = New ClsVRAQ()
            iModel.Idioma = controles.superFrm.idioma
            iModel.Modelo = cmbModelo.SelectedValue
            iModel.Ejecucion = cmbEjecucion.SelectedValue
            iModel.Motor = cmbMotor.SelectedValue
            iModel.MotorTexto = cmbMotor.SelectedValue
            iModel.Modo = cmbModo.SelectedValue
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.DS = cmbDS.SelectedValue
            iModel.Material = cmbMaterial.SelectedValue
            iModel.ZSQ = If(chkZSQ.Checked, "ZSQ", "")
            iModel.VZUbis = txtVzuBis.Text
            iModel.VZU = txtVzu.Text
            iModel.VSbis = txtVsBis.Text
            iModel.VS = txtVs.Text
            iModel.AP = txtApt.Text
            iModel.Base = cmbB.SelectedItem
            ' A SelectedIndex of -1 (nothing chosen) is sent as 0 so the model always gets a valid
            ' comparison index.
            iModel.BaseX = IIf(lstB.SelectedIndex < 0, 0, lstB.SelectedIndex)
            iModel.Altura = cmbH.SelectedItem
            iModel.AlturaX = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)
            ' A sound limit of 0 or less falls back to the text box's maximum. For example,
            ' txtLwaST "0" sends limiteMaximo, while "45" sends 45. The string > 0 test relies on
            ' implicit numeric conversion.
            iModel.LwaST = IIf(txtLwaST.Text > 0, txtLwaST.Text, txtLwaST.limiteMaximo)
            iModel.LwaAB = IIf(txtLwaAB.Text > 0, txtLwaAB.Text, txtLwaAB.limiteMaximo)

            iModel.limitesVS = {CInt(txtVs.limiteMinimo), CInt(txtVs.limiteMaximo)}
            iModel.Iniciame()
            iModel.llenaModelos()
            ' RegulaOut makes the model report message 5241, with [X] replaced by the selected
            ' motor's AjusteMin; the calculation still goes on.
            If iModel.RegulaOut Then
                Me.msgError(Me.SacaError("5241", controles.superFrm.textosTB).Replace("[X]", CType(iModel.MotoresNew().sacaMotor(cmbMotor.SelectedValue), MotoresDTO).AjusteMin))
            End If
            ' The filter string is saved before the table is replaced because the new table has
            ' its own DefaultView. If rFiltro cannot reapply the filter, the filter and its label
            ' are cleared.
            Dim antiguoFiltro = dtReguladores.DefaultView.RowFilter
            dtReguladores = iModel.getModelos()
            If Not MyBase.rFiltro(antiguoFiltro, dtReguladores) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            If iModel.PresionMinima Then
                Me.msgError(Me.SacaError("5271", controles.superFrm.textosTB))
            End If
            ' The count comes from DefaultView, so it reflects the filtered rows, not the total.
            msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", controles.superFrm.textosTB), dtReguladores.DefaultView.Count)
            ' An empty result is raised as an exception carrying message 5204. It is caught below
            ' with tag "VRAQ", and the grid is not rebound, so it keeps the table cleared at the
            ' start.
            If dtReguladores.Rows.Count <= 0 Then
                Throw New Exception(Me.SacaError("5204", controles.superFrm.textosTB))
            Else
                actDatos(dgSeleccion, dtReguladores)
            End If

        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the selected row's columns onto a BIM data point and exports it. AirThrow is always
    ''' "intake", and Variabel is true only when VZU_bis is greater than 0.
    ''' </summary>
    Private Sub shootVRAQ(l As DataRow
                         )
        Try

            If Not ReglerEnd(l) Then Exit Sub

            Dim vraqData As New VRAQDataPointDTO With
                {
                    .Type = l("CODIGO"),
                    .AirThrow = "intake",
                    .Motor = l("MOTOR"),
                    .MotorText = l("MOTORTEXTO"),
                    .Mode = l("MODO"),
                    .Damper = l("COMPUERTA"),
                    .DS = l("DS"),
                    .Material = l("MATERIAL"),
                    .Variabel = CInt(l("VZU_bis")) > 0,
                    .B = l("B"),
                    .H = l("H"),
                    .AirFlow = l("VZU"),
                    .PressureLoss = l("AP"),
                    .SoundLevel = l("LWAst")
                }

            Dim vraqService As New VRAQBimService With
                {
                     .withBIMTrimble = controles.superFrm.withBIMTrimble,
                     .idioma = controles.superFrm.idioma,
                     .dPoint = vraqData
                }


            ' Or evaluates both properties; if either geometry lines or limits are missing, the
            ' user is told and no export is attempted.
            If vraqService.HasGEOLines = False Or vraqService.HasLimits = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            Try
                ' The export result is saved under rutaTemp through saveBIMtest and then passed to
                ' OutBIM.
                Dim RF As String = vraqService.CreateExport(vraqService.dPoint.Type)

                ServicioGlobal.saveBIMtest(vraqService.dPoint.Type, RF, rutaTemp)
                ServicioGlobal.OutBIM(RF, controles.superFrm.withBIMLinear)

            Catch ex As Exception
                ' Export failures are handled here and never reach the outer handlers. A message
                ' containing "BIM" (case-sensitive, because String.Contains ignores Option
                ' Compare) is reported as a data problem; anything else is reported as a
                ' communication problem.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Binds a table to the grid. tsFicha is shown only when a table is passed, and the view is
    ''' sorted by the misFiltros columns joined with commas only when rows exist.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try

            tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", Me.misFiltros)
            End If
            ' DataSource is set even to Nothing, which clears the grid. Errors here are shown in a
            ' MsgBox and not rethrown, so callers carry on.
            dgw.DataSource = tabla
            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
