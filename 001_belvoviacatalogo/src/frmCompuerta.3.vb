' Drives a gate-selection form. Choosing a model in cmbModelo shows the panels that model needs,
' fills the length, height, base and diameter combos from iModel, then calls limitesForm; later
' changes to those combos, and clicks on the cycling list boxes, call limitesForm again. The
' toolbar handler dispatches reset, calculation, filtering, report, data sheet, project save and
' relaunch actions, which work on the dtCompuertas row under the grid's current row, read through
' DefaultView. Private helpers wrap failures in objError and rethrow them, and the toolbar handler
' shows them with msgError. Option Compare Text makes string comparisons here case-insensitive,
' including the match on toolbar item names.
Option Compare Text

Partial Public Class frmCompuerta
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Fills cmbActua with two items keyed "M" and "A". Their display texts come from the form's
    ''' language table under keys "A01" and "A02". Failures are reported with the tag "CNVA".
    ''' </summary>
    Public Sub IniCmbActuador()
        Try
            Dim arr As New List(Of controles.comun.cmbItems)
            arr.Add(New controles.comun.cmbItems("M", IdiomaObj("A01", idiomaForm.getListadoDT)))
            arr.Add(New controles.comun.cmbItems("A", IdiomaObj("A02", idiomaForm.getListadoDT)))
            IniCombo(cmbActua, arr, "")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbModelo_Changed(sender As Object, e As EventArgs) Handles cmbModelo.SelectedValueChanged
        ' Selection-changed can fire with no value, for example while the combo is being cleared;
        ' exiting keeps Replace and the lookups below from running on Nothing.
        If IsNothing(DirectCast(sender, ComboBox).SelectedValue) Then Exit Sub

        ' Every optional panel is hidden first, so only the panels set by the matching case end up
        ' visible.
        pnActua.Visible = False
        pnEjecucion.Visible = False
        pnL.Visible = False
        pnQ.Visible = False
        pnR.Visible = False

        ' The image resource name comes from the model code, so "BSK-RPR-EU" gives "BSK_RPR_EU_x";
        ' the help page is rutaGaleria & "HELP\BSK-RPR-EU.mht".
        picBK.Image = CType(rm.GetObject(cmbModelo.SelectedValue.Replace("-", "_") & "_x"), Drawing.Bitmap)
        Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, cmbModelo.SelectedValue))
        Select Case cmbModelo.SelectedValue
            Case "BKA-EN"
                pnL.Visible = True
                pnQ.Visible = True
                IniCmbLongitudes(cmbModelo.SelectedValue)
                IniCmbAlturas(cmbModelo.SelectedValue)
                IniCmbBases(cmbModelo.SelectedValue)

            ' InicmbEjecuta must run before IniCmbLongitudes, because the length key joins the
            ' model and the execution value as "{model}-{execution}".
            Case "BSK-RPR", "BSK-RPR-EU"
                pnActua.Visible = True
                pnEjecucion.Visible = True
                pnL.Visible = True
                pnR.Visible = True
                InicmbEjecuta()
                IniCmbLongitudes(String.Format("{0}-{1}", cmbModelo.SelectedValue, cmbEjecuta.SelectedValue))
                IniCmbNW(cmbModelo.SelectedValue)

            Case "BKP-EN", "BSK-EN"
                pnQ.Visible = True
                IniCmbAlturas(cmbModelo.SelectedValue)
                IniCmbBases(cmbModelo.SelectedValue)

        End Select
        ' This runs for every model, including codes that match no case and so show no optional
        ' panel.
        limitesForm(cmbModelo.SelectedValue)
    End Sub
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        If IsNothing(DirectCast(sender, ComboBox).SelectedValue) Then Exit Sub
        revisaCalculo()

    End Sub
    Private Sub cmbEjeccuta_Changed(sender As Object, e As EventArgs) Handles cmbEjecuta.SelectedValueChanged
        ' The model is checked as well, because the length key combines both values.
        If IsNothing(DirectCast(sender, ComboBox).SelectedValue) Or IsNothing(cmbModelo.SelectedValue) Then Exit Sub
        IniCmbLongitudes(String.Format("{0}-{1}", cmbModelo.SelectedValue, cmbEjecuta.SelectedValue))
    End Sub

    ''' <summary>
    ''' Both flow inputs are reset to 0 and hidden, then index 0 shows Vzu and any other index shows
    ''' Vstirn, so exactly one input is visible and the hidden one holds 0.
    ''' </summary>
    Public Sub revisaCalculo()
        txtVzu.Visible = False
        txtVstirn.Visible = False
        txtVzu.Text = 0
        txtVstirn.Text = 0

        If cmbCalculo.SelectedIndex = 0 Then
            lblCaudal.Text = "Vzu"
            txtVzu.Visible = True
        Else
            lblCaudal.Text = "Vstirn"
            txtVstirn.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' If iModel returns no lengths, setting SelectedIndex to 0 on the empty combo throws, and the
    ''' error is reported through msgError.
    ''' </summary>
    Public Sub IniCmbLongitudes(ByVal modelo As String)
        Try
            cmbL.Items.Clear()
            cmbL.Items.AddRange(iModel.longitudes(modelo))
            cmbL.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbNW(ByVal modelo As String)
        Try
            cmbNW.Items.Clear()
            ' iModel must implement IBKR; if it does not, the cast fails and is reported. The text
            ' is set to "0" and no index is selected.
            cmbNW.Items.AddRange(DirectCast(iModel, BELVOVIA.Calculators.SoldeVo.Compuertas.IBKR).diametros(modelo))
            cmbNW.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbBases(ByVal modelo As String)
        Try
            cmbB.Items.Clear()
            ' Needs iModel to implement IBKQ, like IniCmbAlturas.
            cmbB.Items.AddRange(DirectCast(iModel, BELVOVIA.Calculators.SoldeVo.Compuertas.IBKQ).bases(modelo))
            cmbB.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbAlturas(ByVal modelo As String)
        Try
            cmbH.Items.Clear()
            cmbH.Items.AddRange(DirectCast(iModel, BELVOVIA.Calculators.SoldeVo.Compuertas.IBKQ).alturas(modelo))
            cmbH.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Each click moves the selection to the next item and wraps after the last: with 3 items,
    ''' index 2 goes to 0. From no selection (-1) it moves to 0. Access through sender is
    ''' late-bound.
    ''' </summary>
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstB.Click, lstH.Click, lstNW.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If

        limitesForm(cmbModelo.SelectedValue)
    End Sub
    Private Sub cmbR_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNW.SelectedIndexChanged
        ' Limits are recomputed only when both a model and a diameter are selected, which skips
        ' the moment IniCmbNW clears the items.
        If Not IsNothing(cmbModelo.SelectedValue) _
          And Not IsNothing(cmbNW.SelectedItem) Then
            limitesForm(cmbModelo.SelectedValue)
        End If
    End Sub
    Private Sub cmbQ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectedIndexChanged, lstB.SelectedIndexChanged, cmbH.SelectedIndexChanged, lstH.SelectedIndexChanged
        Try
            ' Base and height must both be selected. Any exception here is swallowed without a
            ' message.
            If Not IsNothing(cmbModelo.SelectedValue) _
          And Not IsNothing(cmbB.SelectedItem) _
          And Not IsNothing(cmbH.SelectedItem) Then
                limitesForm(cmbModelo.SelectedValue)
            End If
        Catch
        End Try
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsInfo" : lanzaInforme()
                Case "tsCalculo" : Calcula()
                Case "tsReset" : ReseteaCh()
                Case "tsFiltroSi" : FiltroSi()
                Case "tsFiltroNo" : FILTRO("", "")
                ' Row actions need at least one row. The row is taken from DefaultView at the
                ' grid's current index, so it follows the view's sort and filter rather than the
                ' table order.
                Case "tsSD" : If dtCompuertas.Rows.Count > 0 Then reLanza(dtCompuertas.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                Case "tsProyecto" : If dtCompuertas.Rows.Count > 0 Then GrabarLinea(dtCompuertas.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                Case "tsFicha" : If dtCompuertas.Rows.Count > 0 Then InformaBK()
                Case "tsAlmacen" : If almacenBK.getAlmacen.Rows.Count > 0 Then miAlmacen()
                ' Opens the documents form for the currently selected model.
                Case "tsDocumentos" : Dim f As New frmDocumentos(cmbModelo.SelectedValue) : f.Show()
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Clears results and filters, reloads the models, sets the comparison lists back to "=", then
    ''' recomputes limits and refreshes the data view. Errors are rethrown to menu_ItemClicked.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            tsFicha.Visible = False
            dtCompuertas.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            FILTRO("", "")
            InicmbModels()
            lstB.SelectedItem = "="
            lstH.SelectedItem = "="
            lstNW.SelectedItem = "="
            clear_txtFiltro()
            btnASG.Checked = False

            limitesForm(cmbModelo.SelectedValue)

            Botonera.BontonClick(spnInicio.Tag)
            actDatos(dgSeleccion, Nothing)
            txtVzu.Focus()

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub InformaBK()
        Try
            ' Opens the data sheet for the current grid row, with type "BK".
            Dim f As Control = New frmFichaCompuerta(dtCompuertas.DefaultView(dgSeleccion.CurrentRow.Index).Row, "BK")
            f.Show()
            f.BringToFront()
            f.Focus()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' An invalid active project is reset to 0. The user then sees notice 202 and the
            ' project dialog, and the save stops if no project was chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim frm2 As New controles.frmAvisoNw(SacaError("202", controles.superFrm.textosTB), "", 0, 1, Nothing)
                frm2.ShowDialog()
                frm2.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The line is locked before editing; the Finally block unlocks it even when the dialog
            ' is cancelled or fails.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
              Try
                Dim CODIGO As String = Lin("CODIGO")
                Dim Texto As String = Lin("TEXTO")
                ' A price is carried only when editing an existing line; a new line starts at 0.
                Dim precioLinea As Double = IIf(linProyecto <> 0, Me.precio, 0)

                Using FL As New frmProyectoLinea(Pos1, Pos2, CODIGO, Texto, Observa, Unidades, precioLinea, False, "BK", Lin)
                FL.ShowDialog()
                If FL.estado Then
                    ' When editing an existing line, the user is asked (text 5211). Answering Yes
                    ' unlocks that line and sets linProyecto to 0, so FichaLin, setLinea and the
                    ' final unlock receive 0 instead of the old line number.
                    If linProyecto <> 0 Then
                        Dim frm2 As Form = New controles.frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) & "?", "", 3, 1, Nothing)
                        frm2.ShowDialog()
                        If frm2.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        frm2.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, FL.txtPos1.Text, FL.txtPos2.Text, FL.txtArticulo.Text, FL.txtDescripcion.Text, FL.txtUnidades.Text, FL.txtPrecio.Text, "BK", FL.txtObservaciones.Text, "", filaXML(Lin), "", FL.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
              Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
              End Try
            Else
                ' Lock refused: message 930 is shown and nothing is saved.
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    Private Sub reLanza(ByVal l As DataRow)
        Try
            Dim Temp As String = ""

            ' Contains matches both "BSK-RPR" and "BSK-RPR-EU". Other models are described by
            ' their dimensions: B=400, H=300, L=500 gives "BKA-EN 400x300x500", plus "-ASG" when
            ' ASG is not empty.
            If l("MODELO").ToString.Contains("BSK-RPR") Then
                Temp = String.Format("{0}-{1} {2}{3}", l("MODELO"), l("EJECUTA"), l("D"), If(l("ASG") <> "", "-ASG", ""))
            Else
                Temp = String.Format("{0} {1}x{2}x{3}{4}", l("MODELO"), l("B"), l("H"), l("L"), If(l("ASG") <> "", "-ASG", ""))
            End If
            Dim Botones As String() = {SacaError("6002", controles.superFrm.textosTB),
                                       SacaError("6001", controles.superFrm.textosTB)}
            Dim frm2 As New controles.frmAvisoNw(SacaError("6000", controles.superFrm.textosTB), "SD", 11, 1, Botones)
            frm2.ShowDialog()
            ' Yes opens frmRSNM and No opens frmMWSK, each as an MDI child with a duplicated row
            ' and the description; any other result opens nothing.
            If frm2.DialogResult = DialogResult.Yes Then
                Dim f As New frmRSNM(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Temp) : f.MdiParent = ParentForm
                f.Show()
                f.Focus()
            ElseIf frm2.DialogResult = DialogResult.No Then
                Dim f As New frmMWSK(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Temp) : f.MdiParent = ParentForm
                f.Show()
                f.Focus()
            End If

            frm2.Dispose()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
