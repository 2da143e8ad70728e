' Builds the option lists of the rectangular VAQS regulator screen, turns the chosen values into a
' fresh ClsVAQS calculation whose result table fills the grid, and passes the grid's current row
' on to the data sheet, the store, a project line, the duplicate-line forms or a BIM export.
' ReseteaCh fills every combo in an order the handlers depend on, because filling one combo can
' fire the change handler of another. The width and height combos limit each other through
' iMedidas and the lstB/lstH comparison lists. dtReguladores is the shared state: Calcula replaces
' it, and the menu, grid events and double-click take rows from its DefaultView at the grid's
' current index.
Option Compare Text

Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Luft.Documentation.API.Client
Imports BELVOVIA.Luft.Documentation.API.Models
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Models
Imports System.Drawing
Imports System.Exception
Imports System.Windows.Forms
Imports TCC.Transversal
Imports Unity
Imports ZenvaLio.Reguladores
Imports belvovia.belvoviaDAL.Modelos.Entidades.Catalogo
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.varios
Imports belvovia.comun
Imports belvovia.controles
Imports belvovia.controles.SuperFrm
Imports belvovia.controles.Utilidades
Imports belvovia.controles.comun
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion.Grupos.clsGrupos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Mensajes
Imports belvovia.datos.Utilidades.clsUtilidades
Imports belvovia.datos.clases

''' <summary>
''' The size (B x H), motor and option combos, the menu, the calculation, the grid and the project
''' line of the rectangular VAQS regulator, after frmVQEX (same B x H inputs, ClsVAQS and clsVAQSdim).
''' </summary>
Partial Public Class frmVAQS
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Fills cmbModelo, not a type combo, and Calcula passes its value on as iModel.Modelo.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim List As New List(Of cmbItems)
            ' The only model is "VAQS", which is also the one selected.
            List.Add(New controles.comun.cmbItems("VAQS", ""))
            IniCombo(cmbModelo, List, "VAQS")

        Catch ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = ex

            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Fills cmbEjecucion with HU and JU, HU preselected; Calcula passes the value as
    ''' iModel.Ejecucion.
    ''' </summary>
    Public Sub IniCmbModelo()

        Try
            Dim List As New List(Of cmbItems)
            List.Add(New controles.comun.cmbItems("HU", ""))
            List.Add(New controles.comun.cmbItems("JU", ""))
            IniCombo(cmbEjecucion, List, "HU")

        Catch ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = ex

            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Reads the motor list from the current iModel, so iModel must already hold a calculator when
    ''' this runs.
    ''' </summary>
    Public Sub IniMotores()
        Try
            ' The motors are those of the VAQS catalogue (iModel.MotoresNew), the first one selected.
            ' Its selection change rebuilds the shutter list.
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            For Each Item As ZenvaLio.Reguladores.Motores.DTOs.MotoresVAQSDTO In iModel.MotoresNew.Motores
                listado.Add(New comun.cmbItems(Item.Id, ""))
            Next
            ' First throws when the catalogue returns no motors; the catch then reports it and
            ' cmbMotor is left without items.
            IniCombo(Me.cmbMotor, listado, listado.First.ID)
        Catch Ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Each motor change rebuilds the shutter combo, which drops back to NA; errors here are
    ''' swallowed, so a failed rebuild leaves the previous list.
    ''' </summary>
    Private Sub cmbMotor_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMotor.SelectedValueChanged
        Try
            IniCmbCompuerta()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' DS0 is preselected; Calcula copies the value to iModel.DS, and shootVAQS later reads it back
    ''' from the row's DS column.
    ''' </summary>
    Public Sub IniCmbDS()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("DS0", ""))
            listado.Add(New comun.cmbItems("DS4", ""))
            IniCombo(Me.cmbDS, listado, "DS0")
        Catch Ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The entries are "0" and "2" with "2" preselected; the value reaches iModel.Modo and returns
    ''' in the row's MODO column for the BIM export.
    ''' </summary>
    Public Sub IniCmbModo()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("0", ""))
            listado.Add(New comun.cmbItems("2", ""))
            IniCombo(Me.cmbModo, listado, "2")
        Catch Ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' SV is preselected; Calcula passes the selected value to iModel.Material as a String.
    ''' </summary>
    Public Sub IniCmbMaterial()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("SV", ""))
            listado.Add(New comun.cmbItems("DD", ""))
            IniCombo(Me.cmbMaterial, listado, "SV")
        Catch Ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Every rebuild selects NA again, so a NO or NC choice does not survive a change of motor.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("NA", ""))
            ' Only the motors found in this text add the NO and NC shutter positions, as on frmVARS.
            ' Every other motor offers NA alone.
            If "A068,A069,A072,A073,A119,A121,A128,A129,A130,A131,A132,A148,A149,A156,A157".Contains(cmbMotor.SelectedValue) Then
                listado.Add(New comun.cmbItems("NO", ""))
                listado.Add(New comun.cmbItems("NC", ""))
            End If

            IniCombo(Me.cmbCompuerta, listado, "NA")
        Catch Ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Asks iMedidas for the widths allowed with the current height and the comparison chosen in
    ''' lstH; a height text that is not numeric is passed as 0.
    ''' </summary>
    Public Sub IniCmbBases()
        Try
            Me.cmbB.Items.Clear()

            Dim bases As ArrayList = iMedidas.dameBases(IIf(IsNumeric(Me.cmbH.Text), Me.cmbH.Text, 0), lstH.SelectedItem)
            Me.cmbB.Items.AddRange(bases.ToArray)
            ' Text 0 marks "no width chosen", which is the value the selection handlers test for.
            Me.cmbB.Text = 0

        Catch Ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of IniCmbBases: heights allowed for the current width and the comparison in lstB,
    ''' with a non-numeric width passed as 0.
    ''' </summary>
    Public Sub IniCmbAlturas()
        Try
            Me.cmbH.Items.Clear()

            Dim alturas As ArrayList = iMedidas.dameAlturas(IIf(IsNumeric(Me.cmbB.Text), Me.cmbB.Text, 0), lstB.SelectedItem)
            Me.cmbH.Items.AddRange(alturas.ToArray)
            Me.cmbH.Text = 0

        Catch Ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' After a width is committed, a width of 0 reloads the full width list, then the height list
    ''' is rebuilt for the new width and the height chosen before is put back. Example: height 500
    ''' selected, width 600 picked: alt is 500, cmbH is refilled for width 600 and its text set back
    ''' to 500. With no height selected, SelectedItem is Nothing and alt becomes 0.
    ''' </summary>
    Private Sub cmbB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectionChangeCommitted
        ' While it runs, Text still holds the item picked before, so it is first set from SelectedItem.
        Me.cmbB.Text = Me.cmbB.SelectedItem
        If Me.cmbB.Text = 0 Then IniCmbBases()
        Dim alt As Integer = Me.cmbH.SelectedItem
        IniCmbAlturas()
        Me.cmbH.Text = alt
    End Sub

    ''' <summary>
    ''' Mirror of the width handler: a committed height of 0 reloads all heights, then the widths
    ''' are rebuilt for the new height and the previous width is restored.
    ''' </summary>
    Private Sub cmbH_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbH.SelectionChangeCommitted
        Me.cmbH.Text = Me.cmbH.SelectedItem
        If Me.cmbH.Text = 0 Then IniCmbAlturas()
        Dim base As Integer = Me.cmbB.SelectedItem
        IniCmbBases()
        Me.cmbB.Text = base
    End Sub

    ''' <summary>
    ''' Each click moves the comparison to the next entry and wraps from the last to the first, so
    ''' three entries cycle 0, 1, 2, 0; the heights are then reloaded under the new comparison, the
    ''' chosen height restored and the limits refreshed.
    ''' </summary>
    Private Sub lstB_Click(sender As Object, e As EventArgs) Handles lstB.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then sender.SelectedIndex = 0 Else sender.SelectedIndex += 1
        Dim alt As Integer = Me.cmbH.SelectedItem
        IniCmbAlturas()
        Me.cmbH.Text = alt
        limitesForm()
    End Sub

    ''' <summary>
    ''' Same cycling for the height comparison, followed by reloading the widths and restoring the
    ''' chosen width.
    ''' </summary>
    Private Sub lstH_Click(sender As Object, e As EventArgs) Handles lstH.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then sender.SelectedIndex = 0 Else sender.SelectedIndex += 1
        Dim base As Integer = Me.cmbB.SelectedItem
        IniCmbBases()
        Me.cmbB.Text = base
        limitesForm()
    End Sub

    ''' <summary>
    ''' Any index change of either size combo recomputes the input limits through limitesForm.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectedIndexChanged, cmbH.SelectedIndexChanged
        limitesForm()
    End Sub

    ''' <summary>
    ''' Constant flow ("C") and variable flow ("V") take their shown texts from the form's language
    ''' table; "C" is preselected.
    ''' </summary>
    Public Sub IniCmbCaudal()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
            listado.Add(New comun.cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
            IniCombo(Me.cmbCaudal, listado, "C")
        Catch Ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Constant flow forces the flow input mode and variable flow the velocity mode. Setting
    ''' cmbCalculo can fire cmbCalculo_Changed, which also calls revisaCalculoCaudal; the second
    ''' call sets the same states and zeros again, so the end result is unchanged.
    ''' </summary>
    Private Sub cmbCaudal_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCaudal.SelectedIndexChanged
        If cmbCaudal.SelectedValue = "C" Then
            Me.cmbCalculo.SelectedValue = "VZU"
        Else
            Me.cmbCalculo.SelectedValue = "VS"
        End If
        revisaCalculoCaudal()
    End Sub

    Public Sub IniCmbCalculo()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("VZU", "V (m³/h)"))
            listado.Add(New comun.cmbItems("VS", "vk (m/s)"))
            IniCombo(Me.cmbCalculo, listado, "VZU")
        Catch Ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisaCalculoCaudal()
    End Sub

    ''' <summary>
    ''' Every call zeroes all four flow and velocity inputs, so switching either combo discards
    ''' typed values. With flow mode and constant flow only txtVzu stays enabled; with velocity mode
    ''' and variable flow txtVs and txtVsBis are enabled and the min/max boxes and labels shown.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        txtVzu.Enabled = True
        txtVzuBis.Enabled = True
        txtVs.Enabled = True
        txtVsBis.Enabled = True
        Me.txtVzu.Text = 0
        Me.txtVzuBis.Text = 0
        Me.txtVs.Text = 0
        Me.txtVsBis.Text = 0
        If cmbCalculo.SelectedValue = "VZU" Then
            Me.txtVs.Enabled = False
            Me.txtVsBis.Enabled = False
        Else
            Me.txtVzu.Enabled = False
            Me.txtVzuBis.Enabled = False
        End If
        If cmbCaudal.SelectedValue = "C" Then
            Me.txtVsBis.Enabled = False
            Me.txtVzuBis.Enabled = False
            Me.txtVzuBis.Visible = False
            Me.txtVsBis.Visible = False
            lblMin.Visible = False
            lblMax.Visible = False
        Else
            Me.txtVzuBis.Visible = True
            Me.txtVsBis.Visible = True
            lblMin.Visible = True
            lblMax.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' In linear BIM mode tsBIM is the only one of these items shown; otherwise BIM is hidden and
    ''' the sheet, project, store and documents items shown.
    ''' </summary>
    Public Sub tsMenuBIMCheck(ByVal withBIMLinear As Boolean)
        If withBIMLinear Then
            tsBIM.Visible = True
            tsSD.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
        Else
            tsBIM.Visible = False
            tsSD.Visible = True
            tsProyecto.Visible = True
            tsAlmacen.Visible = True
            tsDocumentos.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Both sides are upper-cased, so the match ignores case. "Trimble" only shows tsBIM and leaves
    ''' the other items as they were; any other value, including the default empty string, hides
    ''' tsBIM alone. A call with no argument resolves to this overload.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsSD.Visible = False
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
    ''' Rows are always taken from dtReguladores.DefaultView at the grid's current index, so they
    ''' follow the filter and sort the grid shows.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If Me.dtReguladores.Rows.Count > 0 Then
                        Dim Lin As System.Data.DataRow = Me.dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
                        shootVAQS(Lin)
                    End If
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' Empty column and value clear the active filter.
                    FILTRO("", "")
                Case "tsSD"
                    If Me.dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        Dim Lin As System.Data.DataRow = Me.dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
                        reLanza(Lin)
                    End If
                Case "tsProyecto"
                    If Me.dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        Dim Lin As System.Data.DataRow = Me.dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
                        GrabarLinea(Lin)
                    End If
                Case "tsFicha"
                    If Me.dtReguladores.Rows.Count > 0 Then
                        InformaVAQS()
                    End If
                Case "tsAlmacen"
                    If Me.almacenVAQS.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    ' A new documents form opens without a dialog on each click.
                    Dim frm As New frmDocumentos("VAQS")
                    frm.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch Ex As belvovia.datos.Excepcion.clsError
            msgError(Ex)
        Catch Ex As System.Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The size texts are set to 0 and both comparisons to "=" before the size lists are reloaded,
    ''' because IniCmbBases and IniCmbAlturas read them. IniCmbCalculo runs before IniCmbCaudal,
    ''' whose preselection can fire cmbCaudal_Changed and set cmbCalculo. IniMotores runs before
    ''' IniCmbCompuerta, which reads the selected motor.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            Me.tsFicha.Visible = False
            Me.dtReguladores.Clear()
            Me.dgSeleccion.Refresh()
            Me.msjTotal.Text = ""
            Me.msjFiltro.Text = ""
            Me.cmbB.Text = 0
            Me.cmbH.Text = 0
            Me.lstB.SelectedItem = "="
            Me.lstH.SelectedItem = "="

            Me.IniCmbBases()
            Me.IniCmbAlturas()
            Me.IniCmbTipo()
            Me.IniCmbModelo()
            Me.IniCmbDS()
            Me.IniCmbCalculo()
            Me.IniCmbCaudal()
            Me.IniMotores()
            Me.IniCmbMaterial()
            Me.IniCmbModo()
            Me.IniCmbCompuerta()
            Me.chkZSQ.Checked = False
            Me.clear_txtFiltro()

            limitesForm()

            Me.Botonera.BontonClick(Me.spnInicio.Tag)
            ' Passing Nothing unbinds the grid and hides tsFicha.
            actDatos(Me.dgSeleccion, Nothing)
            Me.txtVzu.Focus()
        Catch Ex As belvovia.datos.Excepcion.clsError
            ' Errors are rethrown as clsError so the menu handler reports them.
            Throw Ex
        Catch Ex As System.Exception
            objError.Excepcion = Ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens the data sheet for the grid's current row as a separate window.
    ''' </summary>
    Private Sub InformaVAQS()
        Try
            Dim l As System.Data.DataRow = Me.dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            Dim frm As Control = New frmFichaREGnew(l, "VAQS")
            frm.Show()
            frm.BringToFront()
            frm.Focus()
        Catch Ex As belvovia.datos.Excepcion.clsError
            msgError(Ex)
        Catch Ex As System.Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' An invalid current project resets ProActID to 0; the user is then warned and offered the
    ''' project dialog, and without a project afterwards nothing is written.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim frm As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                frm.ShowDialog()
                frm.Dispose()
                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The line must be locked first; otherwise message 930 is shown and nothing is
            ' written.
            If modLineas.lockLinea(frmContainer.ProActID, Me.linProyecto) Then
                Try
                Dim art As String = Lin("CODIGO")
                Dim txt As String = Lin("TEXTO")
                ' The stored price is kept only when an existing line is being edited; a new line
                ' starts at 0.
                Dim precio As Double = IIf(Me.linProyecto <> 0, Me.precio, 0)
                Using frm As New frmProyectoLinea(Me.Pos1, Me.Pos2, art, txt, Me.Observa,
                                                Me.Unidades, precio, False, "VAQS", Lin)
                frm.ShowDialog()
                If frm.estado Then
                    If Me.linProyecto <> 0 Then
                        ' Confirming here releases the edited line and sets linProyecto to 0, so
                        ' FichaLin receives 0 instead of that line's number.
                        Dim frmCambio As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        frmCambio.ShowDialog()
                        If frmCambio.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                            Me.linProyecto = 0
                        End If
                        frmCambio.Dispose()
                    End If
                    ' The whole result row goes along as XML from filaXML, next to the fields
                    ' typed in the line dialog.
                    modLineas.FichaLin(Me.linProyecto, frmContainer.ProActID, frm.txtPos1.Text, frm.txtPos2.Text, frm.txtArticulo.Text, frm.txtDescripcion.Text,
                                        frm.txtUnidades.Text, frm.txtPrecio.Text, "VAQS", frm.txtObservaciones.Text, "",
filaXML(Lin), "", frm.comercialXML)
                    modLineas.setLinea(Me.linProyecto)
                    Me.cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' The lock is released whatever happened in the dialog, using linProyecto as it
                ' stands at that point.
                modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch Ex As belvovia.datos.Excepcion.clsError
            Throw Ex
        Catch Ex As System.Exception
            objError.Excepcion = Ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Asks which duplicate form to open: Yes opens frmRSNM, No opens frmMWSK, and any other answer
    ''' opens nothing. Each gets what filaDupli returns for the row plus the trimmed article code,
    ''' and becomes a child of this form's parent.
    ''' </summary>
    Private Sub reLanza(ByVal l As DataRow)
        Try

            Dim arti As String = l("CODIGO").ToString.Trim
            Dim Ops(1) As String
            Ops(0) = SacaError("6002", textosTB)
            Ops(1) = SacaError("6001", textosTB)
            Dim frm As New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, Ops)
            frm.ShowDialog()
            If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim frmDL As New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", arti) With {.MdiParent = Me.ParentForm}
                frmDL.Show()
                frmDL.Focus()
            ElseIf frm.DialogResult = Windows.Forms.DialogResult.No Then
                Dim frmDL As New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", arti) With {.MdiParent = Me.ParentForm}
                frmDL.Show()
                frmDL.Focus()
            End If
            frm.Dispose()
        Catch Ex As belvovia.datos.Excepcion.clsError
            msgError(Ex)
        Catch Ex As System.Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' The table is cleared and the form repainted first, so the working message shows during the
    ''' calculation.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtReguladores.Clear()

            msjTotal.Text = Me.SacaError("5205", textosTB)
            Me.Refresh()
            fichaRevisada()

            ' A new calculator on every run, so nothing from an earlier calculation carries over.
            iModel = New ClsVAQS
            iModel.Idioma = idioma

            iModel.Modelo = cmbModelo.SelectedValue
            iModel.Ejecucion = cmbEjecucion.SelectedValue
            iModel.Motor = cmbMotor.SelectedValue
            iModel.MotorTexto = (CType(cmbMotor.SelectedItem, cmbItems)).Text
            iModel.Modo = cmbModo.SelectedValue
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.DS = cmbDS.SelectedValue
            iModel.Material = CType(cmbMaterial.SelectedValue, String)
            iModel.ZSQ = If(chkZSQ.Checked, "ZSQ", "")
            iModel.VZUbis = CInt(txtVzuBis.Text)
            iModel.VZU = CInt(txtVzu.Text)
            iModel.VSbis = CDbl(txtVsBis.Text)
            iModel.VS = CDbl(txtVs.Text)
            iModel.AP = CDbl(txtApt.Text)
            iModel.Base = cmbB.SelectedItem
            ' A comparison list with no selection (-1) is passed as index 0.
            iModel.BaseX = IIf(lstB.SelectedIndex < 0, 0, lstB.SelectedIndex)
            iModel.Altura = cmbH.SelectedItem
            iModel.AlturaX = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)
            ' A sound limit of 0 or less counts as no limit and is replaced by the box's upper
            ' limit; example: 0 with limiteMaximo 45 passes 45.
            iModel.LwaST = IIf(CDbl(txtLwaST.Text) > 0, txtLwaST.Text, txtLwaST.limiteMaximo)
            iModel.LwaAB = IIf(CDbl(txtLwaAB.Text) > 0, txtLwaAB.Text, txtLwaAB.limiteMaximo)
            iModel.limitesVS = {CInt(txtVs.limiteMinimo), CInt(txtVs.limiteMaximo)}
            iModel.Iniciame()
            iModel.llenaModelos()

            'Reviso si hay filtros activos
            Dim filtroActivo = dtReguladores.DefaultView.RowFilter

            ' The filter string was read from the old table's view before the new table replaced
            ' it; rFiltro is expected to put it back on the new table, and when it returns False
            ' the filter and its message are cleared.
            dtReguladores = iModel.getModelos()
            If Not rFiltro(filtroActivo, dtReguladores) Then
                msjFiltro.Text = ""
                Me.FILTRO("", "")
            End If

            ' The minimum-pressure message is only a warning; the results are still shown.
            If iModel.PresionMinima Then
                msgError(Me.SacaError("5271", textosTB))
            End If

            ' The count shown is that of the filtered view, while the empty-result check below
            ' uses all rows.
            msjTotal.Text = $"{Me.SacaError("5203", textosTB)}:{dtReguladores.DefaultView.Count}"
            'ERROR SIN PRODUCTOS
            If dtReguladores.Rows.Count <= 0 Then
                ' Throwing skips actDatos, so the grid stays bound to the previous table, which
                ' was cleared at the start.
                Throw New Exception(Me.SacaError("5204", textosTB))
            End If
            actDatos(dgSeleccion, dtReguladores)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the row's columns to the BIM data point, with the airflow direction fixed to "intake".
    ''' </summary>
    Private Sub shootVAQS(row As DataRow)

        Try
            Dim dPoint = New VAQSDataPointDTO
            dPoint.Type = CStr(row("CODIGO"))
            dPoint.AirThrow = "intake"
            dPoint.Motor = CStr(row("MOTOR"))
            dPoint.MotorText = CStr(row("MOTORTEXTO"))
            dPoint.Mode = CType(row("MODO"), String)
            dPoint.Damper = CType(row("COMPUERTA"), String)
            dPoint.DS = CStr(row("DS"))
            dPoint.Material = CType(row("MATERIAL"), String)

            ' A positive minimum flow in VZU_bis marks the row as a variable-flow unit.
            dPoint.Variabel = CInt(row("VZU_bis")) > 0
            dPoint.B = CInt(row("B"))
            dPoint.H = CInt(row("H"))

            dPoint.AirFlow = CInt(row("VZU"))
            dPoint.PressureLoss = CInt(row("AP"))
            dPoint.SoundLevel = CInt(row("LWAst"))

            Dim service = New VAQSBimService
            service.withBIMTrimble = superFrm.withBIMTrimble
            service.idioma = Me.idioma
            service.dPoint = dPoint

            ' Without geometry lines or limits the export is skipped; Or evaluates both checks.
            If Not service.HasGEOLines() Or Not service.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Try

            End If
            Try
                ' The export is first saved to rutaTemp and then sent out; a failure whose message
                ' contains "BIM" is reported as a data problem, any other as a communication
                ' problem.
                Dim exp = service.CreateExport(service.dPoint.Type)
                ServicioGlobal.saveBIMtest(service.dPoint.Type, exp, Me.rutaTemp)
                ServicioGlobal.OutBIM(exp, superFrm.withBIMLinear)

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


    ''' <summary>
    ''' A Nothing table unbinds the grid and hides tsFicha; the sort is set only on a table with
    ''' rows, with the columns of misFiltros joined by commas.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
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

    ''' <summary>
    ''' The columns are rebuilt on every call from the current input boxes, not from the table, so
    ''' changing the boxes after a calculation changes the columns.
    ''' </summary>
    Public Overloads Sub Estilo(ByRef df As miDGW)

        df.Columns.Clear()
        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)

        Dim colModelo As New miCol(df, "MODELO", "", 25, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colB As New miCol(df, "B", "B", 25, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colH As New miCol(df, "H", "H", 25, True, alin.centro, "", True, True, Nothing, "", False)

        ' A nonzero minimum in either box switches to paired columns; example: txtVzuBis 200 gives
        ' "V -" from VZU_BIS and "V +" from VZU instead of one V column.
        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

            Dim colVzu As New miCol(df, "VZU", "V", 25, False, alin.izquierda, "[m³/h]", True, False, Nothing, "", False)

        Else
            Dim colVzuBis As New miCol(df, "VZU_BIS", "V -", 25, False, alin.izquierda, "Vzu min [m³/h]", True, False, Nothing, "", False)
            Dim colVzu As New miCol(df, "VZU", "V +", 25, False, alin.izquierda, "Vzu max [m³/h]", True, False, Nothing, "", False)
        End If

        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

            Dim colVk As New miCol(df, "VK", "vk", 25, False, alin.izquierda, "[m/s]", True, False, Nothing, "", False)

        Else
            Dim colVkBis As New miCol(df, "VK_BIS", "vk -", 25, False, alin.izquierda, "Vs min [m/s]", True, False, Nothing, "", False)
            Dim colVk As New miCol(df, "VK", "vk +", 25, False, alin.izquierda, "Vs max [m/s]", True, False, Nothing, "", False)
        End If

        Dim colAp As New miCol(df, "AP", "Δpt", 25, False, alin.izquierda, "[Pa]", True, False, Nothing, "", False)

        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

            Dim colLwaSt As New miCol(df, "LWAst", "Lwa[st]", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAb As New miCol(df, "LWAab", "Lwa[ab]", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)

        Else
            Dim colLwaStBis As New miCol(df, "LWAst_bis", "Lwa[st] -", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaSt As New miCol(df, "LWAst", "Lwa[st] +", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAbBis As New miCol(df, "LWAab_bis", "Lwa[ab] -", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAb As New miCol(df, "LWAab", "Lwa[ab] +", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)

        End If

        df.reCol(pnGrid.Width - 17)
    End Sub


    ''' <summary>
    ''' Each move of the current cell loads that row into the side panel through CARGAFICHA; errors,
    ''' as when no row is current, are swallowed.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged

        Try

            If dtReguladores.Rows.Count <= 0 Then
                Exit Try
            End If

            Dim r As DataRow = dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(r)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Double-click storing is off in linear BIM mode; clicks on header cells, whose index is -1,
    ''' are ignored, and after confirmation (5206) the grid's current row goes into the store.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        If superFrm.withBIMLinear Then
            Exit Sub
        End If

        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim aviso As New frmAvisoNw(Me.SacaError("5206", textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()
            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                almacenVAQS.cargaUno(dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row)
            End If
            aviso.Dispose()
            Exit Sub
        End If

    End Sub

    Partial Friend NotInheritable Class ListaMotores
        ''' <summary>
        ''' Adds one motor to the combo items, by its id, as IniMotores lists them.
        ''' </summary>
        Private Sub AnadeMotor(motor As ZenvaLio.Reguladores.Motores.DTOs.MotoresVAQSDTO)
            Items.Add(New belvovia.controles.comun.cmbItems(motor.Id, ""))
        End Sub
    End Class

End Class
