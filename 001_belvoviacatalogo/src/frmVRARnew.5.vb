' Lets the user pick the options for a round regulator, validate the flow, pressure and sound
' inputs, run the calculation and then act on the chosen result row. The Ini* methods fill each
' combo with fixed codes and a default. Motor and NW changes call limitesForm, which reads allowed
' ranges from the current iModel into the text boxes' limit properties. Calcula validates through
' fichaRevisada, builds a fresh ClsVRAR from the controls and replaces dtReguladores, which the
' grid shows. The menu actions read the grid's current row through dtReguladores.DefaultView, and
' ReglerEnd gates most of them.
Option Compare Text

Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Reports.Products
Imports System.Drawing.Drawing2D
Imports System.Security.Policy
Imports belvovia.controles.FuncionesES
Imports belvovia.controles.FuncionesImagen
Imports belvovia.controles.FuncionesNum
Imports belvovia.controles.FuncionesVarias

''' <summary>
''' The size, motor and option combos, the menu, the calculation, the project line and the store of
''' the round VRAR regulator, after frmVARS (same inputs and calculator shape, ClsVRAR).
''' </summary>
Partial Public Class frmVRARnew
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Recomputes the input limits when the NW value changes; any exception from limitesForm is
    ''' discarded, so this event never shows an error.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNW.SelectedValueChanged
        Try
            Call limitesForm()
        Catch
        End Try
    End Sub

    'PARA GESTION DE PROYECTO

    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstNW.Click
        ' The click cycles the list instead of using the clicked item: the index moves up by one
        ' and wraps to 0 after the last, e.g. with 3 items 0→1→2→0. sender is used late-bound as
        ' the list itself.
        If sender.SelectedIndex + 1 = sender.Items.Count Then sender.SelectedIndex = 0 Else sender.SelectedIndex += 1
        Try
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the motor combo from the motor list of the current iModel, so iModel must already
    ''' exist when this runs.
    ''' </summary>
    Sub IniMotores()
        Try
            Dim cmb As New List(Of controles.comun.cmbItems)
            ' Each motor's Id becomes the item value with an empty display text, and the first
            ' motor is selected; an empty list makes First throw, and the catch leaves the combo
            ' as it was.
            For Each Item As ZenvaLio.Reguladores.Motores.DTOs.MotoresVRARDTO In iModel.MotoresNew.Motores
                cmb.Add(New controles.comun.cmbItems(Item.Id, ""))
            Next
            IniCombo(cmbMotor, cmb, cmb.First.ID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The gate options depend on the motor, so the gate combo is rebuilt before the limits are
    ''' recalculated for the new motor.
    ''' </summary>
    Private Sub cmbMotor_Changed(sender As Object, e As EventArgs) Handles cmbMotor.SelectedValueChanged
        Try
            IniCmbCompuerta()
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub
    Sub IniCmbDS()
        Try
            Dim cmb As New List(Of controles.comun.cmbItems)
            cmb.Add(New controles.comun.cmbItems("DS0", ""))
            cmb.Add(New controles.comun.cmbItems("DS2", ""))
            cmb.Add(New controles.comun.cmbItems("FD1", ""))
            IniCombo(cmbDS, cmb, "DS0")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The default is "2", the second item, not the first.
    ''' </summary>
    Sub IniCmbModo()
        Try
            Dim cmb As New List(Of controles.comun.cmbItems)
            cmb.Add(New controles.comun.cmbItems("0", ""))
            cmb.Add(New controles.comun.cmbItems("2", ""))
            IniCombo(cmbModo, cmb, "2")
        Catch ex As Exception
        End Try
    End Sub
    Sub IniCmbMaterial()
        Try
            Dim cmb As New List(Of controles.comun.cmbItems)
            cmb.Add(New controles.comun.cmbItems("SV", ""))
            cmb.Add(New controles.comun.cmbItems("V2", ""))
            cmb.Add(New controles.comun.cmbItems("V4", ""))
            cmb.Add(New controles.comun.cmbItems("DD", ""))
            IniCombo(cmbMaterial, cmb, "SV")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Always offers NA. NO and NC are added only for the motors in the comma list, and NA is
    ''' selected again on every rebuild.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim cmb As New List(Of controles.comun.cmbItems)
            cmb.Add(New controles.comun.cmbItems("NA", ""))
            ' String.Contains is ordinal and case-sensitive, so Option Compare Text has no effect
            ' here. A null SelectedValue throws, and the catch leaves the combo unchanged.
            If "A068,A069,A072,A073,A119,A121,A128,A129,A130,A131,A132,A148,A149,A156,A157".Contains(cmbMotor.SelectedValue) Then
                cmb.Add(New controles.comun.cmbItems("NO", ""))
                cmb.Add(New controles.comun.cmbItems("NC", ""))
            End If

            IniCombo(cmbCompuerta, cmb, "NA")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbConexion()
        Try
            Dim cmb As New List(Of controles.comun.cmbItems)
            cmb.Add(New controles.comun.cmbItems("KA0", ""))
            cmb.Add(New controles.comun.cmbItems("GD1", ""))
            cmb.Add(New controles.comun.cmbItems("FF1", ""))
            cmb.Add(New controles.comun.cmbItems("FF2", ""))
            cmb.Add(New controles.comun.cmbItems("MF1", ""))
            cmb.Add(New controles.comun.cmbItems("MF2", ""))
            IniCombo(cmbConexion, cmb, "KA0")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbCaudal()
        Try
            Dim cmb As New List(Of controles.comun.cmbItems)
            ' Display texts for the two flow modes come from the form's language table.
            cmb.Add(New controles.comun.cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
            cmb.Add(New controles.comun.cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
            IniCombo(cmbCaudal, cmb, "C")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Constant flow (C) forces a volume calculation (VZU) and variable flow (V) forces a speed
    ''' calculation (VS). Setting cmbCalculo can raise its own change event, but the explicit call
    ''' below also covers the case where the index does not change.
    ''' </summary>
    Private Sub cmbCaudal_Changed(sender As Object, e As EventArgs) Handles cmbCaudal.SelectedIndexChanged
        If cmbCaudal.SelectedValue = "C" Then
            cmbCalculo.SelectedValue = "VZU"
        Else
            cmbCalculo.SelectedValue = "VS"
        End If
        revisaCalculoCaudal()
    End Sub
    Public Sub IniCmbCalculo()
        Try
            Dim cmb As New List(Of controles.comun.cmbItems)
            cmb.Add(New controles.comun.cmbItems("VZU", "V (m³/h)"))
            cmb.Add(New controles.comun.cmbItems("VS", "vk (m/s)"))

            IniCombo(cmbCalculo, cmb, "VZU")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisaCalculoCaudal()
    End Sub
    ''' <summary>
    ''' All four flow fields are enabled and reset to 0 on every call, so any typed flow is lost
    ''' when the mode changes. Then only the pair that matches the calculation type stays enabled.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        txtVzu.Enabled = True : txtVzuBis.Enabled = True : txtVs.Enabled = True : txtVsBis.Enabled = True
        txtVzu.Text = 0 : txtVzuBis.Text = 0 : txtVs.Text = 0 : txtVsBis.Text = 0
        If cmbCalculo.SelectedValue = "VZU" Then
            txtVs.Enabled = False : txtVsBis.Enabled = False
        Else
            txtVzu.Enabled = False : txtVzuBis.Enabled = False
        End If
        ' In constant mode the Bis fields and the min/max labels are hidden. Example: caudal V
        ' with calculo VS leaves txtVs and txtVsBis enabled, and the Vzu pair stays visible but
        ' disabled.
        If cmbCaudal.SelectedValue = "C" Then
            txtVsBis.Enabled = False : txtVzuBis.Enabled = False
            txtVzuBis.Visible = False : txtVsBis.Visible = False
            lblMin.Visible = False : lblMax.Visible = False
        Else
            txtVzuBis.Visible = True : txtVsBis.Visible = True
            lblMin.Visible = True : lblMax.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Both sides are upper-cased, and with Option Compare Text the Select Case is case-insensitive
    ''' anyway.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                ' "Linear" shows the BIM item and hides SD, project, store and documents.
                ' "Trimble" only shows BIM and leaves the others as they are. Any other value,
                ' including the default empty string, hides BIM.
                tsBIM.Visible = True : tsSD.Visible = False : tsProyecto.Visible = False : tsAlmacen.Visible = False : tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Actions are chosen by the item Name. Row actions need at least one result row and a
            ' current grid row.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The row is taken through DefaultView so that, under a filter or sort, the
                    ' grid index points to the row the user sees.
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then shootVRAR(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsCalculo" : Calcula()
                Case "tsReset" : ReseteaCh()
                Case "tsFiltroSi" : FiltroSi()
                Case "tsFiltroNo" : FILTRO("", "")
                Case "tsSD"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then reLanza(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsProyecto"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then GrabarLinea(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsFicha"
                    ' Only the row count is checked here; InformaVRAR reads the current row
                    ' itself.
                    If dtReguladores.Rows.Count > 0 Then InformaVRAR()
                Case "tsAlmacen"
                    If almacenVRAR.getAlmacen.Rows.Count > 0 Then miAlmacen()
                ' A new documents window is opened on every click, modeless.
                Case "tsDocumentos" : Dim Docs As New frmDocumentos("VRAR") : Docs.Show()
                Case "tsSalir" : Me.Close()

            End Select
        Catch exE As datos.Excepcion.clsError
            msgError(exE)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the results and rebuilds every combo. IniMotores fires the motor change, which also
    ''' rebuilds the gate combo.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            tsFicha.Visible = False
            dtReguladores.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            lstNW.SelectedItem = "="

            IniCmbTipo()
            IniMotores()
            IniCmbTam()
            IniCmbDS()
            IniCmbCalculo()
            ' IniCmbCaudal runs after IniCmbCalculo, so its change handler resets the calculation
            ' to VZU and zeroes the flow fields.
            IniCmbCaudal()
            IniCmbMaterial()
            IniCmbModo()
            IniCmbConexion()
            clear_txtFiltro()
            limitesForm()
            Botonera.BontonClick(spnInicio.Tag)
            actDatos(dgSeleccion, dtReguladores)
            txtVzu.Focus()
        Catch exE As datos.Excepcion.clsError
            Throw exE
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    'ficha VARS=====================================================================================
    Private Sub InformaVRAR()
        Try
            ' Throws if the grid has no current row; the catch shows that as an error. A row
            ' rejected by ReglerEnd opens no data sheet.
            Dim Lin As DataRow = dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            If Not ReglerEnd(Lin) Then Exit Sub
            Dim ficha = New frmFichaREGnew(Lin, "VRAR")
            ficha.Show()
            ficha.BringToFront()
            ficha.Focus()
        Catch exE As datos.Excepcion.clsError
            msgError(exE)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    'grabar======================================================================================================================================================================================
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        ' Saves the selected row as a project line, but only once ReglerEnd accepts it and an open
        ' project exists.
        Try
            If Not ReglerEnd(Lin) Then Exit Sub
            ' An active project id that okProyecto rejects is reset to 0, which leads to the
            ' notice and the project dialog below. If still no project is active after the dialog,
            ' nothing is saved.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim newProyecto As New controles.frmAvisoNw(SacaError("202", controles.superFrm.textosTB))
                newProyecto.ShowDialog() : newProyecto.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The line is locked before editing. If the lock fails, message 930 is shown and
            ' nothing is written.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Ref1 As String = Lin("CODIGO")
                Dim Ref2 As String = Lin("TEXTO")
                ' The form's current price is carried over only when an existing line (linProyecto
                ' non-zero) is being edited; otherwise the price starts at 0.
                Dim precio As Double = IIf(linProyecto <> 0, CDbl(Me.precio), 0)
                Using prLinea As New frmProyectoLinea(Pos1, Pos2, Ref1, Ref2, Observa, Unidades, precio, False, "VRAR", Lin)
                prLinea.ShowDialog()

                If prLinea.estado Then
                    ' When editing an existing line, the user is asked the 5211 question. Yes
                    ' unlocks that line and sets linProyecto to 0, so FichaLin below receives 0 as
                    ' the line id.
                    If linProyecto <> 0 Then
                        Dim Avs As Form
                        Avs = New controles.frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) & "?", , 3)
                        Avs.ShowDialog()
                        If Avs.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        Avs.Dispose()
                    End If
                    ' The row is stored as XML next to the values edited in the dialog, with
                    ' "VRAR" as the product.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, prLinea.txtPos1.Text, prLinea.txtPos2.Text, prLinea.txtArticulo.Text, prLinea.txtDescripcion.Text, prLinea.txtUnidades.Text, prLinea.txtPrecio.Text, "VRAR", prLinea.txtObservaciones.Text, "", varios.filaXML(Lin), "", prLinea.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)


                End If
                End Using
                Finally
                ' Runs even if the dialog or the save throws. It unlocks using linProyecto as it
                ' is now, which is 0 after the Yes branch above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch exE As datos.Excepcion.clsError
            Throw exE
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens a follow-up form for the row once ReglerEnd accepts it. The user picks from two
    ''' options in a dialog.
    ''' </summary>
    Private Sub reLanza(ByVal l As DataRow)
        Try
            If Not ReglerEnd(l) Then Exit Sub

            Dim REFERENCIA As String = l("CODIGO").ToString.Trim
            Dim Opciones() As String = {SacaError("6002", controles.superFrm.textosTB), SacaError("6001", controles.superFrm.textosTB)}
            Dim avisa As New controles.frmAvisoNw( _
                                            SacaError("6000", controles.superFrm.textosTB),
                                            "SD",
                                            11,
                                            1,
                                            Opciones)

            avisa.ShowDialog()
            ' Yes opens frmRSNM and No opens frmMWSK, each as an MDI child with a duplicate of the
            ' row and the trimmed CODIGO. Any other result opens nothing.
            If avisa.DialogResult = DialogResult.Yes Then
                Dim ficha As New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, , , , REFERENCIA)
                ficha.MdiParent = Me.ParentForm
                ficha.Show()
                ficha.Focus()
            ElseIf avisa.DialogResult = DialogResult.No Then
                Dim ficha As New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, , , , REFERENCIA)
                ficha.MdiParent = Me.ParentForm
                ficha.Show()
                ficha.Focus()
            End If
            avisa.Dispose()
        Catch exE As datos.Excepcion.clsError
            msgError(exE)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the old results and shows the "calculating" message. The Refresh paints it before
    ''' validation and the calculation run.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtReguladores.Clear()
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB)
            Me.Refresh()
            ' Any invalid input throws here, so no model is built and the error is shown by the
            ' catches below.
            fichaRevisada()
            ' A fresh calculator is created on every run, so no results carry over. limitesForm
            ' and IniMotores later read motors from this instance.
            iModel = New ZenvaLio.Reguladores.ClsVRAR()
            iModel.Idioma = controles.superFrm.idioma
            iModel.Modelo = cmbModelo.SelectedValue
            iModel.Motor = cmbMotor.SelectedValue
            iModel.MotorTexto = cmbMotor.SelectedItem.Text
            iModel.Modo = cmbModo.SelectedValue
            iModel.Conexion = cmbConexion.SelectedValue
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.DS = cmbDS.SelectedValue
            iModel.Material = cmbMaterial.SelectedValue
            iModel.VZUbis = txtVzuBis.Text
            iModel.VZU = txtVzu.Text
            iModel.VSbis = txtVsBis.Text
            iModel.VS = txtVs.Text
            iModel.AP = txtApt.Text
            iModel.NW = cmbNW.SelectedValue
            ' A list with no selection (-1) is sent as 0.
            iModel.NWX = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
            ' A sound limit of 0 or less means none was entered, so the field's upper limit is
            ' sent instead, e.g. 0 becomes 100 with the limits set by limitesForm.
            iModel.LwaST = IIf(CDbl(txtLwaST.Text) > 0, txtLwaST.Text, txtLwaST.limiteMaximo)
            iModel.LwaAB = IIf(CDbl(txtLwaAB.Text) > 0, txtLwaAB.Text, txtLwaAB.limiteMaximo)

            ' The speed limits are stored as Integer, so fractional limits are rounded to the
            ' nearest whole number (banker's rounding at .5).
            Dim miAux(1) As Integer
            miAux(0) = txtVs.limiteMinimo
            miAux(1) = txtVs.limiteMaximo
            iModel.limitesVS = miAux

            ' Iniciame runs before llenaModelos, and the results are only read after both.
            iModel.Iniciame()
            iModel.llenaModelos()


            If iModel.RegulaOut Then
                ' Warning 5241 has its [X] replaced by the selected motor's minimum adjustment.
                msgError(SacaError("5241", controles.superFrm.textosTB).Replace("[X]", iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).AjusteMin))
            End If
            ' The grid filter is read before dtReguladores is replaced and then reapplied to the
            ' new table. If rFiltro fails, the filter is cleared.
            Dim rFilter As String = dtReguladores.DefaultView.RowFilter

            dtReguladores = iModel.getModelos
            If Not rFiltro(rFilter, dtReguladores) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            If iModel.PresionMinima Then
                msgError(SacaError("5271", controles.superFrm.textosTB))
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtReguladores.DefaultView.Count)
            ' The total is shown first. An empty result then throws message 5204, which the catch
            ' below displays, so actDatos is skipped.
            If dtReguladores.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            actDatos(dgSeleccion, dtReguladores)
        Catch exE As datos.Excepcion.clsError
            msgError(exE)
        Catch ex As Exception
            objError.MsgAnexo = "VRAR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Region "Subs y Funciones Privadas"
    ''' <summary>
    ''' Normalises each min/max pair, then checks all inputs against the limits that limitesForm
    ''' just set.
    ''' </summary>
    Private Sub fichaRevisada()
        '----------------------------------------------------------------------------------------------
        '------aqui existe la necesidad de reordenar los textos--------------------------------------
        '------por ejemplo Vzu<Vzu BIs------------ o Vs<Vs BIS---------------------------------------
        '----------------------------------------------------------------------------------------------
        Try
            limitesForm()
            ' Empty becomes 0. A lone Bis value moves to the main field, equal values clear Bis,
            ' and the larger value is kept in the main field. Example: Vzu 0 and Bis 500 give
            ' 500/0; Vzu 300 and Bis 800 are swapped to 800/300.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then txtVzu.Text = txtVzuBis.Text
            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                ' The Vzu swap goes through Integer, so decimals are rounded. The Vs swap below
                ' keeps Double precision.
                Dim v As Integer = CInt(txtVzu.Text)
                Dim w As Integer = CInt(txtVzuBis.Text)
                txtVzu.Text = w
                txtVzuBis.Text = v
            End If

            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0
            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then txtVs.Text = txtVsBis.Text
            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim v As Double = CDbl(txtVs.Text)
                Dim w As Double = CDbl(txtVsBis.Text)
                txtVs.Text = w
                txtVsBis.Text = v
            End If


            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            ' Index 0 is the VZU calculation. The main value must be non-zero and within limits,
            ' while the Bis value is only checked when it is non-zero.
            If cmbCalculo.SelectedIndex = 0 Then
                If txtVzu.Text = 0 OrElse txtVzu.LimitesMira = False Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu +" & vbNewLine & vbNewLine & txtVzu.limiteText)
                End If
                If txtVzuBis.Text <> 0 AndAlso txtVzuBis.LimitesMira = False Then
                    txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu -" & vbNewLine & vbNewLine & txtVzuBis.limiteText)
                End If

            Else
                If txtVs.Text = 0 OrElse txtVs.LimitesMira = False Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs +" & vbNewLine & vbNewLine & txtVs.limiteText)
                End If
                If txtVsBis.Text <> 0 AndAlso txtVsBis.LimitesMira = False Then
                    txtVsBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs -" & vbNewLine & vbNewLine & txtVsBis.limiteText)
                End If
            End If

            ' Apt is always required. The two Lwa values are optional and checked only when
            ' non-zero.
            If txtApt.Text = 0 OrElse txtApt.LimitesMira = False Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbNewLine & vbNewLine & txtApt.limiteText)
            End If
            If txtLwaST.Text <> 0 AndAlso txtLwaST.LimitesMira = False Then
                txtLwaST.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (ST) " & vbNewLine & vbNewLine & txtLwaST.limiteText)
            End If
            If txtLwaAB.Text <> 0 AndAlso txtLwaAB.LimitesMira = False Then
                txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (AB) " & vbNewLine & vbNewLine & txtLwaAB.limiteText)
            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception : objError.Excepcion = ex : Throw objError
        End Try

    End Sub
    ''' <summary>
    ''' Sets every input range. The speed range comes from the selected motor of the current iModel.
    ''' The volume range is derived by SacaVzuVRAR from the motor, that speed range, NW and, unless
    ''' NW is "0", the chosen lstNW item.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim vzuminimo As Integer = 0
            Dim vzumaximo As Integer = 0
            Dim Vsminimo As Double = iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMin
            Dim Vsmaximo As Double = iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMax
            ' Fixed ranges: Apt 50–1000, and 25–100 shared by both Lwa fields.
            Dim minApt As Integer = 50
            Dim maxApt As Integer = 1000
            Dim minLwaST As Integer = 25
            Dim maxLwaST As Integer = 100
            Dim vzuLimites = iModel.SacaVzuVRAR(cmbMotor.SelectedValue, Vsminimo, Vsmaximo, cmbNW.SelectedValue, CStr(If(cmbNW.SelectedValue = "0", "", lstNW.SelectedItem)))
            vzuminimo = vzuLimites(0)
            vzumaximo = vzuLimites(1)

            txtVzu.limiteMinimo = vzuminimo
            txtVzu.limiteMaximo = vzumaximo
            txtVzuBis.limiteMinimo = vzuminimo
            txtVzuBis.limiteMaximo = vzumaximo
            txtVs.limiteMinimo = Vsminimo
            txtVs.limiteMaximo = Vsmaximo
            txtVsBis.limiteMinimo = Vsminimo
            txtVsBis.limiteMaximo = Vsmaximo
            txtApt.limiteMinimo = minApt
            txtApt.limiteMaximo = maxApt
            txtLwaST.limiteMinimo = minLwaST
            txtLwaST.limiteMaximo = maxLwaST
            txtLwaAB.limiteMinimo = minLwaST
            txtLwaAB.limiteMaximo = maxLwaST
        Catch ex As System.Exception
        End Try
    End Sub
#End Region
#Region "Subs y Funciones Publicas"
    Public Sub miAlmacen()
        ' Outside a project, an open store window for VRAR among the MDI siblings is restored and
        ' focused instead of opening a second one. Otherwise a new modeless MDI child is opened.
        If Proyecto = 0 Then
            For Each li As Form In Me.MdiParent.MdiChildren
                If TypeOf li Is frmAlmacenREG Then
                    Dim x As frmAlmacenREG = CType(li, frmAlmacenREG)
                    If x.miProducto = "VRAR" Then

                        x.Show()
                        x.Focus()
                        x.WindowState = FormWindowState.Normal
                        Return
                    End If
                End If
            Next
            ' The store form also receives the current Bis texts.
            Dim frmA As frmAlmacenREG = New frmAlmacenREG(almacenVRAR.getAlmacen, "VRAR", 0, New Dictionary(Of String, String)() From {
                 {"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}}) With {.MdiParent = Me.ParentForm}
            frmA.Show()
            frmA.Focus()
        Else
            ' Inside a project the store opens modally with mode 9 and is disposed once it closes.
            Dim frmA As frmAlmacenREG = New frmAlmacenREG(almacenVRAR.getAlmacen, "VRAR", 9, New Dictionary(Of String, String)() From {
                 {"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
            frmA.ShowDialog()
            frmA.Focus()
            frmA.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Loads a saved selection. Only calls from the form named frmProyecto are handled, and any
    ''' error abandons the load and is shown to the user.
    ''' </summary>
    Public Sub lanzame(li As DataRow)
        Try

            If llamado.Name = "frmProyecto" Then


                ' The order matters: the motor is set before the gate, because a motor change
                ' rebuilds the gate list and resets it to NA.
                cmbNW.SelectedValue = li.Item("NW")
                cmbModelo.SelectedValue = li.Item("MODELO")
                lstNW.SelectedIndex = 0
                cmbMotor.SelectedValue = li.Item("MOTOR")
                cmbModo.SelectedValue = li.Item("MODO")
                cmbMaterial.SelectedValue = li.Item("MATERIAL").ToString()
                cmbDS.SelectedValue = li.Item("DS").ToString()
                cmbConexion.SelectedValue = li.Item("CONEXION").ToString()
                cmbCompuerta.SelectedValue = li.Item("COMPUERTA").ToString()

                ' Variable flow is chosen when a non-"0" VZU_bis column exists. This fires
                ' revisaCalculoCaudal, which zeroes the flow fields, so the texts are filled only
                ' afterwards.
                cmbCaudal.SelectedValue = If(li.Table.Columns.Contains("VZU_bis") AndAlso li.Item("VZU_bis").ToString() <> "0", "V", "C")
                ' Index 0 selects the VZU calculation, so only volumes are restored and the speed
                ' fields stay at 0.
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", li.Item("VZU").ToString())
                txtVzuBis.Text = If(li.Table.Columns.Contains("VZU_bis") AndAlso li.Item("VZU_bis").ToString() <> "0", String.Format("{0:#,##0}", li.Item("VZU_bis").ToString()), 0)
                txtApt.Text = String.Format("{0:#0}", li.Item("AP").ToString())
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
            Return
        End Try
    End Sub
    ''' <summary>
    ''' Shows the regulation panel with the row's nominal, min and max volumes and its pressure
    ''' range.
    ''' </summary>
    Public Sub sacaRegulacion(ByVal lin As DataRow)
        pnEIK.Visible = True
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString())
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString())
        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString())
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString())

        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)

        ' The pressure fields turn red with white text when the maximum pressure rTPmax is below
        ' the motor's minimum adjustment; otherwise they are white with blue text.
        If lin("rTPmax") < lin("MOTORAJUSTEMINIMO") Then
            txtTPmin.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmax.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmin.ForeColor = Color.FromArgb(255, 255, 255)
            txtTPmax.ForeColor = Color.FromArgb(255, 255, 255)
        Else
            txtTPmin.BackColor = Color.FromArgb(255, 255, 255)
            txtTPmax.BackColor = Color.FromArgb(255, 255, 255)
            txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
            txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        End If

    End Sub
    Private Sub pnOpciones_Paint(sender As Object, e As PaintEventArgs) Handles pnOpciones.Paint

    End Sub
    ''' <summary>
    ''' Rows whose MOTOR is not "A000" pass at once. An "A000" row needs a Yes from frmReglerREG. A
    ''' null row, any other dialog result or any exception returns False.
    ''' </summary>
    Public Function ReglerEnd(ByVal vrar As DataRow) As Boolean
        Try
            If Not IsNothing(vrar) Then
                ' Equals on the boxed value compares both type and content, so MOTOR must be the
                ' string "A000" exactly; Option Compare Text does not apply here.
                If vrar.Item("MOTOR").Equals("A000") = False Then Return True
                Using f As New frmReglerREG(vrar)
                    f.ShowDialog()
                    If f.DialogResult = DialogResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If
                End Using
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function
#End Region
End Class
