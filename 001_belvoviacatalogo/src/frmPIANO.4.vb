' Option Compare Text makes the string comparisons in this file case-insensitive, including the
' Select Case on toolbar item names. The form fills the motor, air-flow, flow-mode and
' calculation-basis combos, and enables only the flow or velocity boxes that the current choices
' need. It then runs a regulator calculation whose result table, dtReguladores, is shown in
' dgSeleccion. Every grid action reads the selected row through dtReguladores.DefaultView, so
' sorting and filtering still map the grid index to the right data row. A change in flow mode sets
' the calculation basis, and both paths end in revisaCalculoCaudal.
Option Compare Text

#Region "Imports"

Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion
Imports belvovia.controles

#End Region

Partial Public Class frmPIANO
    Inherits belvovia.controles.frmBaseA

#Region "Variables"

#End Region

    ''' <summary>
    ''' Binds the motor list to the combo and selects the first entry. If the list is empty, setting
    ''' SelectedIndex to 0 throws; the error is caught and reported with the "PIANO" annex.
    ''' </summary>
    Public Sub IniMotores()
        Try
            Me.cmbMotor.DataSource = Me.iMotor.listaMotores
            Me.cmbMotor.DisplayMember = "mv_Motor"
            Me.cmbMotor.ValueMember = "mv_Id"
            ' Selecting an entry raises SelectedIndexChanged, so limitesForm runs on every
            ' initialisation as well as on user changes.
            Me.cmbMotor.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the form limits for the chosen motor.
    ''' </summary>
    Private Sub cmbMotor_Changed(sender As Object, e As System.EventArgs) Handles cmbMotor.SelectedIndexChanged
        limitesForm()
    End Sub
    Public Sub IniCmbAire()
        Try
            Me.cmbFlujo.Items.Clear()
            ' Item order matters: Calcula sends "Z" for index 0 and "A" for any other index.
            Dim ListaFlujos As String() = {IdiomaObj("btnImpulsion", Me.idiomaForm.getListadoDT()), IdiomaObj("btnRetorno", Me.idiomaForm.getListadoDT())}
            Me.cmbFlujo.Items.AddRange(ListaFlujos)
            Me.cmbFlujo.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCaudal()
        Try
            Me.cmbCaudal.Items.Clear()
            ' Index 0 is constant flow and index 1 is variable flow. cmbCaudal_Changed and
            ' revisaCalculoCaudal depend on this order.
            Dim ListaCaudal As String() = {IdiomaObj("btnConstante", Me.idiomaForm.getListadoDT()), IdiomaObj("btnVariable", Me.idiomaForm.getListadoDT())}
            Me.cmbCaudal.Items.AddRange(ListaCaudal)
            Me.cmbCaudal.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Ties the calculation basis to the flow mode: constant flow selects Vzu (index 0) and
    ''' variable flow selects Vs (index 1). Changing cmbCalculo also fires its own handler, so
    ''' revisaCalculoCaudal may run twice; each run leaves the same state.
    ''' </summary>
    Private Sub cmbCaudal_Changed(sender As Object, e As System.EventArgs) Handles cmbCaudal.SelectedIndexChanged
        If sender.SelectedIndex = 0 Then
            Me.cmbCalculo.SelectedIndex = 0
        Else
            Me.cmbCalculo.SelectedIndex = 1
        End If
        revisaCalculoCaudal()
    End Sub
    Public Sub IniCmbCalculo()
        Try
            Me.cmbCalculo.Items.Clear()
            ' Index 0 means the flow is entered in m³/h (txtVzu) and index 1 means it is entered
            ' as velocity in m/s (txtVs).
            Dim ListaCaudal As String() = {"Vzu (m³/h)", "Vs (m/s)"}
            Me.cmbCalculo.Items.AddRange(ListaCaudal)
            Me.cmbCalculo.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbCalculo_Changed(sender As Object, e As System.EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisaCalculoCaudal()
    End Sub
    ''' <summary>
    ''' Zeroes all four inputs and enables only the pair that matches the basis. The second value
    ''' boxes and the min/max labels appear only for variable flow. Example: basis index 1 with flow
    ''' mode index 1 enables and shows txtVs and txtVsBis and disables the Vzu pair.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        Me.txtVzu.Enabled = True
        Me.txtVzuBis.Enabled = True
        Me.txtVs.Enabled = True
        Me.txtVsBis.Enabled = True
        ' Calcula converts all four boxes with CInt/CDbl whether they are enabled or not, so
        ' disabled boxes must still hold a number; the zero ensures that.
        Me.txtVzu.Text = 0
        Me.txtVzuBis.Text = 0
        Me.txtVs.Text = 0
        Me.txtVsBis.Text = 0
        If Me.cmbCalculo.SelectedIndex = 0 Then
            Me.txtVs.Enabled = False
            Me.txtVsBis.Enabled = False
        Else
            Me.txtVzu.Enabled = False
            Me.txtVzuBis.Enabled = False
        End If
        ' For constant flow the second values stay hidden at 0, and Calcula still passes those
        ' zeros to the model.
        If Me.cmbCaudal.SelectedIndex = 0 Then
            Me.txtVsBis.Enabled = False
            Me.txtVzuBis.Enabled = False
            Me.txtVzuBis.Visible = False
            Me.txtVsBis.Visible = False
            Me.lblMin.Visible = False
            Me.lblMax.Visible = False

        Else
            Me.txtVzuBis.Visible = True
            Me.txtVsBis.Visible = True
            Me.lblMin.Visible = True
            Me.lblMax.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Routes toolbar clicks by item name. Actions that need a result row do nothing while the
    ''' table is empty. A clsError is shown as is, and any other exception is wrapped with the
    ''' "DISA" annex. Errors that ReseteaCh and GrabarLinea rethrow are shown here.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case "tsSD"
                    If Me.dtReguladores.Rows.Count > 0 Then
                        ' The row is read through DefaultView so the grid index matches the sorted
                        ' and filtered view, not the raw table order.
                        reLanza(Me.dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsProyecto"
                    If Me.dtReguladores.Rows.Count > 0 AndAlso Me.dgSeleccion.CurrentRow IsNot Nothing Then
                        GrabarLinea(Me.dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If Me.dtReguladores.Rows.Count > 0 Then
                        InformaPIANO()
                    End If
                Case "tsAlmacen"
                    If Me.almacenPIANO.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim documentos As New frmDocumentos("PIANO")
                    documentos.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch exS As clsError
            msgError(exS)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the results and re-initialises the combos, filters, limits and start button, then
    ''' unbinds the grid. Failures are rethrown as clsError for the menu handler to show.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            Me.tsFicha.Visible = False
            Me.dtReguladores.Clear()
            Me.dgSeleccion.Refresh()
            Me.msjTotal.Text = ""
            Me.msjFiltro.Text = ""
            Me.IniCmbConstruccion()
            Me.IniMotores()
            Me.IniCmbTam()
            Me.IniCmbAire()
            Me.IniCmbCalculo()
            ' IniCmbCaudal runs after IniCmbCalculo so that its change handler sets the basis on a
            ' filled combo and leaves the text boxes in the constant-flow state.
            Me.IniCmbCaudal()
            Me.btnFDSno.Checked = True
            Me.clear_txtFiltro()
            Me.limitesForm()
            Me.Botonera.BontonClick(Me.spnInicio.Tag)
            ' Passing Nothing unbinds the grid and hides the data-sheet button.
            actDatos(Me.dgSeleccion, Nothing)

            Me.txtVzu.Focus()
        Catch exS As clsError
            Throw exS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub InformaPIANO()
        Try
            ' The current grid index is mapped through DefaultView to get the data row that is
            ' shown.
            Dim Fila As DataRow = Me.dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row
            Dim form As Control = New frmFichaREGnew(Fila, "PIANO")
            form.Show()
            form.BringToFront()
            form.Focus()

        Catch exS As clsError
            msgError(exS)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure a valid active project exists: an invalid id is reset to 0, the user is warned,
    ''' and the project dialog opens; if the id is still 0 the method returns. It then locks the
    ''' line, edits it in a dialog, saves it with FichaLin and setLinea, and refreshes the project
    ''' view. A failed lock shows message 930 instead.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            If Me.modProyecto.okProyecto(frmContainer.ProActID) = False Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim aviso As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                aviso.ShowDialog()
                aviso.Dispose()

                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            If modLineas.lockLinea(frmContainer.ProActID, Me.linProyecto) = True Then
                Try
                Dim Articulo As String = Lin("CODIGO")
                Dim Descripcion As String = Lin("TEXTO")
                ' A price is carried over only when an existing line is edited (linProyecto
                ' non-zero); otherwise the price is 0. IIf evaluates both branches, so
                ' CDbl(Me.precio) runs even when linProyecto is 0.
                Dim precioLinea As Double = IIf(Me.linProyecto <> 0, CDbl(Me.precio), 0)

                Using FormLinea As New frmProyectoLinea(Me.Pos1, Me.Pos2, Articulo, Descripcion, Me.Observa, Me.Unidades, precioLinea, False, "PIANO", Lin)
                FormLinea.ShowDialog()
                If FormLinea.estado Then
                    ' When a line already exists, a Yes answer unlocks it and sets linProyecto to
                    ' 0, so FichaLin receives 0 instead of the existing line id.
                    If Me.linProyecto <> 0 Then
                        Dim pregunta As Form = New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
                        pregunta.ShowDialog()
                        If pregunta.DialogResult = DialogResult.Yes Then
                            Me.modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                            Me.linProyecto = 0
                        End If
                        pregunta.Dispose()
                    End If
                    Me.modLineas.FichaLin(Me.linProyecto, frmContainer.ProActID, FormLinea.txtPos1.Text, FormLinea.txtPos2.Text, FormLinea.txtArticulo.Text, FormLinea.txtDescripcion.Text, FormLinea.txtUnidades.Text, FormLinea.txtPrecio.Text, "PIANO", FormLinea.txtObservaciones.Text, "", varios.filaXML(Lin), "", FormLinea.comercialXML)
                    Me.modLineas.setLinea(Me.linProyecto)
                    Me.cosas.revisaLP(Me, llamado)

                End If
                End Using
                Finally
                ' Runs even when the dialog is cancelled or saving throws. It unlocks whatever
                ' linProyecto holds at this point, which may be 0 after a Yes answer.
                Me.modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB))
            End If
        Catch exS As clsError
            Throw exS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Asks the user to choose between two options. Yes opens frmRSNM and any other answer opens
    ''' frmMWSK. Each receives varios.filaDupli of the row and the trimmed article code, and opens
    ''' as an MDI child of this form's parent.
    ''' </summary>
    Private Sub reLanza(l As DataRow)
        Try
            Dim Articulo As String = l("CODIGO").ToString.Trim
            Dim OPCION() As String = {SacaError("6002", superFrm.textosTB), SacaError("6001", superFrm.textosTB)}

            Dim f As New frmAvisoNw(SacaError("6000", superFrm.textosTB), "SD", 11, 1, OPCION)

            f.ShowDialog()

            Dim form As Form
            If f.DialogResult = Windows.Forms.DialogResult.Yes Then
                form = New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Articulo)
            Else
                form = New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Articulo)
            End If
            form.MdiParent = Me.ParentForm
            form.Show()
            form.Focus()
            ' The dialog is disposed only after its DialogResult has been read.
            f.Dispose()
        Catch exS As clsError
            msgError(exS)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the progress text and repaints before the slow work starts. It then builds a new model
    ''' from the inputs, runs Iniciame and llenaModelos in that order, and replaces dtReguladores
    ''' with the result. An empty result throws message 5204, which this method's own Catch shows.
    ''' </summary>
    Private Sub Calcula()
        Try
            Me.dtReguladores.Clear()
            Me.msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Me.Refresh()
            Me.fichaRevisada()

            Me.iModel = New ZenvaLio.Reguladores.clsPIANO
            Me.iModel.Idioma = superFrm.idioma

            Me.iModel.Modelo = CStr(Me.cmbModelo.SelectedItem)
            Me.iModel.Motor = Me.cmbMotor.SelectedItem.item("mv_id")
            Me.iModel.MotorTexto = Me.cmbMotor.SelectedItem.item("mv_Motor")
            Me.iModel.FDS = IIf(Me.btnFDSsi.Checked, "SI", "NO")
            Me.iModel.Aire = IIf(Me.cmbFlujo.SelectedIndex = 0, "Z", "A")
            '-------------------------------------------------------------
            Me.iModel.VZUbis = CInt(Me.txtVzuBis.Text)
            Me.iModel.VZU = CInt(Me.txtVzu.Text)
            Me.iModel.VSbis = CDbl(Me.txtVsBis.Text)
            Me.iModel.VS = CDbl(Me.txtVs.Text)
            Me.iModel.AP = CDbl(Me.txtApt.Text)
            Me.iModel.NW = CInt(Me.cmbNW.SelectedItem)
            ' No selection in lstNW (index -1) is sent as 0.
            Me.iModel.NWX = CInt(IIf(Me.lstNW.SelectedIndex < 0, 0, Me.lstNW.SelectedIndex))
            ' A sound-power value of 0 or less is replaced by the box's maximum limit. Example:
            ' txtLwaST set to "0" sends txtLwaST.limiteMaximo.
            Me.iModel.LwaST = CDbl(IIf(CDbl(Me.txtLwaST.Text) > 0, Me.txtLwaST.Text, Me.txtLwaST.limiteMaximo))
            Me.iModel.LwaAB = CDbl(IIf(CDbl(Me.txtLwaAB.Text) > 0, Me.txtLwaAB.Text, Me.txtLwaAB.limiteMaximo))
            Me.iModel.limitesVS = {CInt(Me.txtVs.limiteMinimo), CInt(Me.txtVs.limiteMaximo)}
            '-------------------------------------------------------------
            Me.iModel.Iniciame()
            Me.iModel.llenaModelos()
            ' The old filter is captured before dtReguladores is replaced, because the new table
            ' comes with its own unfiltered DefaultView.
            Dim FILTROactual As String = Me.dtReguladores.DefaultView.RowFilter

            Me.dtReguladores = Me.iModel.getModelos

            ' If rFiltro returns False, the filter message and the filter are cleared.
            If Not Me.rFiltro(FILTROactual, Me.dtReguladores) Then
                Me.msjFiltro.Text = ""
                Me.FILTRO("", "")
            End If
            ' The count comes from DefaultView, so it reflects the active filter. The empty check
            ' below uses Rows.Count, which covers all rows.
            Me.msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & Me.dtReguladores.DefaultView.Count
            If Me.dtReguladores.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            Else
                Me.actDatos(Me.dgSeleccion, Me.dtReguladores)
            End If

        Catch exS As clsError
            msgError(exS)
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the data-sheet button only when a table is given and applies the grid style. When the
    ''' table has rows, it sorts the view by misFiltros joined with commas, then binds and repaints.
    ''' Errors go to a MsgBox and are not rethrown.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As belvovia.controles.miDGW, ByVal tabla As DataTable)
        Try
            Me.tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)
            If Not IsNothing(tabla) AndAlso CInt(tabla.Rows.Count) > 0 Then
                tabla.DefaultView.Sort = String.Join(",", Me.misFiltros)
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
