' Fills and links the option combos of the VAS selection form and handles its toolbar. Each IniCmb
' routine builds a list of code items and passes it with a default value to IniCombo, and the
' change handlers keep dependent combos and the airflow text boxes in step: the union piece
' rebuilds the connection list, the flow type picks the calculation mode, and the heater shows or
' hides the battery panel. The toolbar handler runs every action against the dtReguladores row
' under the grid's current row. ReseteaCh puts everything back by calling the initialisers in an
' order where dependent combos follow the ones they read. Option Compare Text makes the = string
' comparisons here case-insensitive.
Option Compare Text
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports belvovia.controles.comun
Imports belvovia.controles

Partial Public Class frmVAS
    Inherits frmBaseA
#Region "Instancias"

#End Region

    Public Sub IniMotores()
        Try
            Dim List As New List(Of cmbItems)
            ' Each motor adds its Id as both value and key, with empty display text.
            For Each item In iModel.MotoresNew.Motores
                List.Add(New cmbItems(item.Id, ""))
            Next
            ' With no motors, the combo is filled with the empty list and no default value.
            IniCombo(cmbMotor, List, If(List.Count > 0, List.First.ID, ""))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Ignores changes that leave no selected value and otherwise reapplies the form limits for the
    ''' chosen motor.
    ''' </summary>
    Private Sub cmbMotorhanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMotor.SelectedIndexChanged
        If IsNothing(CType(sender, ComboBox).SelectedValue) Then Exit Sub
        limitesForm()
    End Sub
    Public Sub IniCmbAire()
        Try
            Dim List As New List(Of cmbItems)
            ' The two air directions show translated texts, and Z is the default.
            List.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            List.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            IniCombo(cmbFlujo, List, "Z")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbDS()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New cmbItems("DS0", ""))
            List.Add(New cmbItems("FD1", ""))
            IniCombo(cmbDS, List, "DS0")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbEjecucion()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New cmbItems("R", ""))
            List.Add(New cmbItems("L", ""))
            ' Unlike the other combos, this one gets an empty default value.
            IniCombo(cmbEjecucion, List, "")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbConexion()
        Try
            Dim List As New List(Of cmbItems)
            ' KA0 is always offered. GD1 is added only when the union piece is USR, so US0 gives
            ' KA0 alone and USR gives KA0 and GD1.
            List.Add(New cmbItems("KA0", ""))
            'PIEZA DE UNION--USR
            If cmbPiezaUnion.SelectedValue = "USR" Then
                List.Add(New cmbItems("GD1", ""))
            End If
            IniCombo(cmbConexion, List, "KA0")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbMaterial()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New cmbItems("SV", ""))
            List.Add(New cmbItems("DD", ""))
            IniCombo(cmbMaterial, List, "SV")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbModo()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New cmbItems("0", ""))
            List.Add(New cmbItems("2", ""))
            IniCombo(cmbModo, List, "2")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbPiezaUnion()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New cmbItems("US0", ""))
            List.Add(New cmbItems("USE", ""))
            List.Add(New cmbItems("USR", ""))
            IniCombo(cmbPiezaUnion, List, "US0")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the connection list on every union-piece change, so a GD1 choice disappears once
    ''' the union piece is no longer USR.
    ''' </summary>
    Private Sub cmbPiezaUnionhanged(sender As Object, e As EventArgs) Handles cmbPiezaUnion.SelectedIndexChanged
        IniCmbConexion()
    End Sub
    Public Sub IniCmbCalentador()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New cmbItems("H0", ""))
            List.Add(New cmbItems("H2", ""))
            List.Add(New cmbItems("H4", ""))
            IniCombo(cmbCalentador, List, "H0")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim List As New List(Of cmbItems)
            ' NA is always present. NO and NC are added only for the motors named below, so this
            ' must run after cmbMotor has a selection.
            List.Add(New cmbItems("NA", ""))
            'A/4 NO NC?
            If "A068,A069,A072,A073,A119,A121,A128,A129,A130,A131,A132,A148,A149,A156,A157".Contains(cmbMotor.SelectedValue) Then
                List.Add(New cmbItems("NO", ""))
                List.Add(New cmbItems("NC", ""))
            End If

            IniCombo(cmbCompuerta, List, "NA")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbCalentadorhanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCalentador.SelectedIndexChanged
        If IsNothing(CType(sender, ComboBox).SelectedValue) Then Exit Sub
        ' H0 hides the battery panel. Any other heater first runs iniValues and then shows the
        ' panel, and both paths end by reapplying the limits.
        If cmbCalentador.SelectedValue = "H0" Then
            pnBateria.Visible = False
        Else
            iniValues()
            pnBateria.Visible = True
        End If
        limitesForm()
    End Sub
    Public Sub IniCmbCaudal()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
            List.Add(New cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
            IniCombo(cmbCaudal, List, "C")
        Catch ex As Exception
            objError.MsgAnexo = "VAS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbCaudalhanged(sender As Object, e As EventArgs) Handles cmbCaudal.SelectedIndexChanged
        If IsNothing(CType(sender, ComboBox).SelectedValue) Then Exit Sub
        ' Constant flow forces the volume-flow calculation (VZU) and variable flow forces velocity
        ' (VS). The assignment may itself fire cmbCalculohanged, but revisaCalculoCaudal always
        ' sets the same end state, so a second run changes nothing.
        If cmbCaudal.SelectedValue = "C" Then
            cmbCalculo.SelectedValue = "VZU"
        Else
            cmbCalculo.SelectedValue = "VS"
        End If
        revisaCalculoCaudal()
    End Sub
    Public Sub IniCmbCalculo()
        Try
            Dim List As New List(Of cmbItems)
            ' The values are the codes that revisaCalculoCaudal and cmbCaudalhanged compare
            ' against, so the texts can change but the codes cannot.
            List.Add(New cmbItems("VZU", "V (m³/h)"))
            List.Add(New cmbItems("VS", "vs (m/s)"))
            IniCombo(cmbCalculo, List, "VZU")
        Catch ex As Exception
            objError.MsgAnexo = "VAS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbCalculohanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        If IsNothing(CType(sender, ComboBox).SelectedValue) Then Exit Sub
        revisaCalculoCaudal()
    End Sub
    Public Sub IniCmbCalculoAgua()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New cmbItems("flow", IdiomaObj("CA01", idiomaForm.getListadoDT)))
            List.Add(New cmbItems("temp", IdiomaObj("CA02", idiomaForm.getListadoDT)))
            ' temp is the default, so txtTSW starts as the editable field.
            IniCombo(cmbCalculoAgua, List, "temp")
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Listens to SelectedValueChanged rather than SelectedIndexChanged like the other combos.
    ''' </summary>
    Private Sub cmbCalculoAguahanged(sender As Object, e As EventArgs) Handles cmbCalculoAgua.SelectedValueChanged
        If IsNothing(CType(sender, ComboBox).SelectedValue) Then Exit Sub
        flowTemp()
    End Sub
    ''' <summary>
    ''' Exactly one of the two water fields stays enabled: flow enables txtVW and anything else
    ''' enables txtTSW.
    ''' </summary>
    Private Sub flowTemp()
        txtTSW.Enabled = False
        txtVW.Enabled = False
        If cmbCalculoAgua.SelectedValue = "flow" Then
            txtVW.Enabled = True
        Else
            txtTSW.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resets all four airflow fields to 0 and re-derives their state from both combos. Example:
    ''' variable flow with VS enables txtVs and txtVsBis, disables the Vzu pair, and shows both
    ''' second fields with the min and max labels.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        txtVzu.Enabled = True
        txtVzuBis.Enabled = True
        txtVs.Enabled = True
        txtVsBis.Enabled = True
        txtVzu.Text = 0
        txtVzuBis.Text = 0
        txtVs.Text = 0
        txtVsBis.Text = 0
        If cmbCalculo.SelectedValue = "VZU" Then
            txtVs.Enabled = False
            txtVsBis.Enabled = False
        Else
            txtVzu.Enabled = False
            txtVzuBis.Enabled = False
        End If
        ' Constant flow needs only one value, so the second fields and the min and max labels are
        ' hidden and disabled. The variable case only re-shows them, which leaves their enabled
        ' state to the calculation check above.
        If cmbCaudal.SelectedValue = "C" Then
            txtVsBis.Enabled = False
            txtVzuBis.Enabled = False
            txtVzuBis.Visible = False
            txtVsBis.Visible = False
            lblMin.Visible = False
            lblMax.Visible = False
        Else
            txtVzuBis.Visible = True
            txtVsBis.Visible = True
            lblMin.Visible = True
            lblMax.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Linear shows the BIM button and hides SD, project, store and documents. Trimble shows BIM
    ''' and leaves the rest untouched, and any other text, including the empty default, hides BIM.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Dim txt = TipoBIM.ToUpper
        If txt = "Linear".ToUpper Then
            tsBIM.Visible = True
            tsSD.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
        ElseIf txt = "Trimble".ToUpper Then
            tsBIM.Visible = True
        Else
            tsBIM.Visible = False
        End If
    End Sub
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Dispatches on the clicked item's Name, so renaming a toolbar item breaks its action.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The grid index is resolved through DefaultView, so the row follows the
                    ' view's sort and filter rather than the raw table order.
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then shootVRAR(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case "tsSD"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then reLanza(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsProyecto"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then GrabarLinea(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtReguladores.Rows.Count > 0 Then InformaVAS()
                Case "tsAlmacen"
                    If almacenVAS.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim liFrm As New frmDocumentos("VAS")
                    liFrm.Show()
                Case "tsSalir"
                    Close()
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
    ''' Clears the results and filters and rebuilds every combo with its default. IniMotores runs
    ''' before IniCmbCompuerta, and IniCmbCalculo before IniCmbCaudal, because the later ones read
    ''' or set the earlier combos.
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
            IniCmbModelo()
            IniCmbTam()
            IniMotores()
            IniCmbAire()
            IniCmbDS()
            IniCmbMaterial()
            IniCmbEjecucion()
            IniCmbModo()
            IniCmbConexion()
            IniCmbPiezaUnion()
            IniCmbCalentador()
            IniCmbCompuerta()
            IniCmbCalculo()
            IniCmbCaudal()
            IniCmbCalculoAgua()
            clear_txtFiltro()
            limitesForm()
            Botonera.BontonClick(spnInicio.Tag)
            actDatos(dgSeleccion, Nothing)
            txtVzu.Focus()
        Catch ex As clsError
            ' Errors are rethrown as clsError, so the caller in menu_ItemClicked displays them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub InformaVAS()
        Try
            Dim Lin As DataRow = dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            ' Stops when ReglerEnd rejects the row, and otherwise opens the data sheet without
            ' blocking the form.
            If ReglerEnd(Lin) = False Then Exit Sub 'regler esta vacion
            Dim liFrm As Control = New frmFichaPIANOnew(Lin, "VAS")
            liFrm.Show()
            liFrm.BringToFront()
            liFrm.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If ReglerEnd(Lin) = False Then Exit Sub 'regler esta vacion
            ' An active project id that okProyecto rejects is treated as no project. The user is
            ' then warned and offered the project dialog, and saving stops if there is still no
            ' project afterwards.
            If modProyecto.okProyecto(frmContainer.ProActID) = False Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim msj1 As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                msj1.ShowDialog()
                msj1.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub 'no hay proyecto creado
            End If
            ' The edit only proceeds if the line can be locked, and otherwise message 930 is
            ' shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) = True Then
                Try
                Dim cod As String = Lin.Item("CODIGO")
                Dim desc As String = Lin.Item("TEXTO")
                ' An existing line keeps its current price, and a new line (linProyecto 0) starts
                ' at 0.
                Dim pr As Double = CDbl(IIf(linProyecto <> 0, precio, 0))
                Using frmFicha As New frmProyectoLinea(Pos1, Pos2, cod, desc, Observa, Unidades, pr, False, "VAS", Lin)
                frmFicha.ShowDialog()
                If frmFicha.estado = True Then
                    If linProyecto <> 0 Then
                        Dim msjCambio As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        msjCambio.ShowDialog()
                        ' Answering Yes releases the lock on the existing line and zeroes
                        ' linProyecto before FichaLin writes the fields from the dialog.
                        If msjCambio.DialogResult = DialogResult.Yes Then modLineas.unlockLinea(frmContainer.ProActID, linProyecto) : linProyecto = 0
                        msjCambio.Dispose()

                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmFicha.txtPos1.Text, frmFicha.txtPos2.Text,
                    frmFicha.txtArticulo.Text, frmFicha.txtDescripcion.Text, frmFicha.txtUnidades.Text, frmFicha.txtPrecio.Text,
                    "VAS", frmFicha.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmFicha.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' The lock is released under whatever value linProyecto holds at this point,
                ' whether the dialog was accepted, cancelled or threw.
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
    Private Sub reLanza(ByVal l As DataRow)
        Try
            ' The user picks one of two follow-up forms. Yes opens frmRSNM and No opens frmMWSK,
            ' each as an MDI child fed by varios.filaDupli of the row and the trimmed CODIGO. Any
            ' other result opens nothing.
            If ReglerEnd(l) = False Then Exit Sub 'regler esta vacion
            Dim art As String = l("CODIGO").ToString.Trim
            Dim botones(1) As String
            botones(0) = SacaError("6002", textosTB)
            botones(1) = SacaError("6001", textosTB)

            Dim ms6 As New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, botones)
            ms6.ShowDialog()
            If ms6.DialogResult = DialogResult.Yes Then
                Dim frm As New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", art)
                frm.MdiParent = Me.ParentForm
                frm.Show()
                frm.Focus()
            ElseIf ms6.DialogResult = DialogResult.No Then
                Dim frm As New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", art)
                frm.MdiParent = Me.ParentForm
                frm.Show()
                frm.Focus()
            End If
            ' The dialog is disposed only after its DialogResult has been read.
            ms6.Dispose()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
