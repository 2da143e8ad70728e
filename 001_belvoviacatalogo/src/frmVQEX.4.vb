' Fills the option combos of this form, keeps dependent controls in step with each other, and
' dispatches toolbar commands against the row selected in dgSeleccion. A cmbMotor change rebuilds
' cmbCompuerta. cmbB and cmbH are refilled from iMedidas, each filtered by the other's value and
' the operator chosen in lstB or lstH. cmbCaudal and cmbCalculo decide which of the four velocity
' boxes are editable and visible. Most routines wrap failures in objError and report them through
' msgError, while ReseteaCh and GrabarLinea rethrow so that menu_ItemClicked reports them. Option
' Compare Text makes every string comparison here case-insensitive, including the SelectedValue
' tests.
Option Compare Text

Imports belvovia.datos.Aplicacion.Grupos.clsGrupos
Imports belvovia.catalogo.varios
Imports belvovia.catalogo.cosas
Imports belvovia.controles
Imports belvovia.controles.SuperFrm
Imports belvovia.controles.Utilidades
Imports belvovia.datos.Utilidades.clsUtilidades
Imports Unity
Imports BELVOVIA.Luft.Documentation.API.Client
Imports BELVOVIA.Luft.Documentation.API.Models
Imports ZenvaLio.Reguladores
Imports System.Exception
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Models
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions


Partial Public Class frmVQEX
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Offers four motor codes with A098 preselected; the code chosen here decides which gate
    ''' options IniCmbCompuerta builds.
    ''' </summary>
    Public Sub IniMotores()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("A098", ""))
            listado.Add(New comun.cmbItems("A099", ""))
            listado.Add(New comun.cmbItems("A100", ""))
            listado.Add(New comun.cmbItems("A101", ""))
            IniCombo(Me.cmbMotor, listado, "A098")
        Catch Ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' IniCmbCompuerta already reports its own errors, so this catch only keeps any exception from
    ''' leaving the event handler.
    ''' </summary>
    Private Sub cmbMotor_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMotor.SelectedValueChanged
        Try
            IniCmbCompuerta()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbDS()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("DS0", ""))
            listado.Add(New comun.cmbItems("DS4", ""))
            IniCombo(Me.cmbDS, listado, "DS0")
        Catch Ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The default is "2", the second item, not the first entry in the list.
    ''' </summary>
    Public Sub IniCmbModo()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("0", ""))
            listado.Add(New comun.cmbItems("2", ""))
            IniCombo(Me.cmbModo, listado, "2")
        Catch Ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbMaterial()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("SV", ""))
            listado.Add(New comun.cmbItems("DD", ""))
            IniCombo(Me.cmbMaterial, listado, "SV")
        Catch Ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' NA is always offered, and NO and NC are added only when the motor is A100 or A101. For
    ''' example, motor A098 yields just NA. Each rebuild reselects NA, so a motor change discards
    ''' the earlier gate choice.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            listado.Add(New comun.cmbItems("NA", ""))
            If cmbMotor.SelectedValue = "A100" Or cmbMotor.SelectedValue = "A101" Then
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
    ''' Refills cmbB with the values iMedidas allows for the current cmbH value combined with the
    ''' operator selected in lstH, so cmbB only offers entries compatible with the cmbH constraint.
    ''' </summary>
    Public Sub IniCmbBases()
        Try
            Me.cmbB.Items.Clear()

            ' A non-numeric cmbH text such as "abc" is passed as 0. A numeric text is passed as
            ' the string itself.
            Dim bases As ArrayList = iMedidas.dameBases(IIf(IsNumeric(Me.cmbH.Text), Me.cmbH.Text, 0), lstH.SelectedItem)
            Me.cmbB.Items.AddRange(bases.ToArray)
            ' Text is reset to 0 after every refill. Callers that want to keep the previous choice
            ' save it before calling and write it back afterwards.
            Me.cmbB.Text = 0

        Catch Ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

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

    Private Sub cmbB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectionChangeCommitted
        ' While it runs, Text still holds the item picked before, so it is first set from SelectedItem.
        Me.cmbB.Text = Me.cmbB.SelectedItem
        ' Picking 0 refills cmbB itself against the current cmbH constraint. The current cmbH
        ' choice is then saved, cmbH is refilled for the new cmbB value, and the saved choice is
        ' restored. For example, with cmbB set to 500 and cmbH at 300, cmbH is rebuilt from
        ' dameAlturas with 500 and the lstB operator, reset to 0, then set back to 300.
        If Me.cmbB.Text = 0 Then IniCmbBases()
        ' An empty SelectedItem converts to 0, so cmbH then ends at 0.
        Dim alt As Integer = Me.cmbH.SelectedItem
        IniCmbAlturas()
        Me.cmbH.Text = alt
    End Sub

    Private Sub cmbH_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbH.SelectionChangeCommitted
        ' Mirror of the cmbB handler with the roles swapped: cmbB is refilled for the new cmbH
        ' value and its previous selection is restored.
        Me.cmbH.Text = Me.cmbH.SelectedItem
        If Me.cmbH.Text = 0 Then IniCmbAlturas()
        Dim base As Integer = Me.cmbB.SelectedItem
        IniCmbBases()
        Me.cmbB.Text = base
    End Sub

    Private Sub lstB_Click(sender As Object, e As EventArgs) Handles lstB.Click
        ' Each click advances lstB to its next operator and wraps from the last item to the first;
        ' with three items, index 2 goes to 0. cmbH is then refilled because the cmbB constraint
        ' has changed.
        If sender.SelectedIndex + 1 = sender.Items.Count Then sender.SelectedIndex = 0 Else sender.SelectedIndex += 1
        Dim alt As Integer = Me.cmbH.SelectedItem
        IniCmbAlturas()
        Me.cmbH.Text = alt
        limitesForm()
    End Sub

    Private Sub lstH_Click(sender As Object, e As EventArgs) Handles lstH.Click
        ' Same cycling for lstH, followed by a refill of cmbB.
        If sender.SelectedIndex + 1 = sender.Items.Count Then sender.SelectedIndex = 0 Else sender.SelectedIndex += 1
        Dim base As Integer = Me.cmbB.SelectedItem
        IniCmbBases()
        Me.cmbB.Text = base
        limitesForm()
    End Sub

    Private Sub txt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectedIndexChanged, cmbH.SelectedIndexChanged
        limitesForm()
    End Sub

    Public Sub IniCmbCaudal()
        Try
            Dim listado As New List(Of belvovia.controles.comun.cmbItems)
            ' The captions come from the form's language table, while the handlers test only the
            ' values C and V.
            listado.Add(New comun.cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
            listado.Add(New comun.cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
            IniCombo(Me.cmbCaudal, listado, "C")
        Catch Ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCaudal_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCaudal.SelectedIndexChanged
        ' Constant flow forces the VZU calculation and variable flow forces VS. When this changes
        ' cmbCalculo's index, cmbCalculo_Changed also runs revisaCalculoCaudal, which is harmless
        ' because that routine sets every control to a fixed state.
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
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisaCalculoCaudal()
    End Sub

    ''' <summary>
    ''' Every call zeroes all four boxes, so switching either combo discards values already typed.
    ''' VZU disables the Vs pair and VS disables the Vzu pair. Constant flow then also disables and
    ''' hides both Bis boxes and the min/max labels. For example, with flow V and calculation VS,
    ''' txtVs and txtVsBis are editable and all four boxes are visible.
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
    ''' True shows only the BIM item and hides the other four items. False does the reverse.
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
    ''' Matching ignores case. "Linear" has the same effect as the Boolean overload with True.
    ''' "Trimble" only shows tsBIM and leaves the other items as they were. Any other value,
    ''' including the default, only hides tsBIM. A call with no argument resolves to this overload.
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
    ''' Items are dispatched by Name. A clsError is shown as it is, while any other exception is
    ''' wrapped with the "DISA" annex first.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If Me.dtReguladores.Rows.Count > 0 Then
                        ' The grid index is mapped through DefaultView, so a sorted or filtered
                        ' grid still resolves to the DataRow shown on screen.
                        Dim Lin As System.Data.DataRow = Me.dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
                        shootVQEX(Lin)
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
                        InformaVQEX()
                    End If
                Case "tsAlmacen"
                    If Me.almacenVQEX.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim frm As New frmDocumentos("VQEX")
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
    ''' The cmbB and cmbH texts and both operators are reset to 0 and "=" before their combos are
    ''' refilled, so the refills query iMedidas with no constraint. IniCmbCompuerta runs after
    ''' IniMotores so the gate list matches the default motor A098, which offers only NA. Errors are
    ''' rethrown for the menu handler to report.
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
            actDatos(Me.dgSeleccion, Nothing)
            Me.txtVzu.Focus()
        Catch Ex As belvovia.datos.Excepcion.clsError
            Throw Ex
        Catch Ex As System.Exception
            objError.Excepcion = Ex
            Throw objError
        End Try
    End Sub
    Private Sub InformaVQEX()
        Try
            ' The caller checks only that rows exist. An exception here is caught and reported
            ' like any other.
            Dim l As System.Data.DataRow = Me.dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            Dim frm As Control = New frmFichaREGnew(l, "VQEX")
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
    ''' Before saving, checks that the active project is valid. If it is not, ProActID is cleared, a
    ''' warning is shown and the user may open a project; if ProActID is still 0, nothing is saved.
    ''' The line is then locked, and if the lock fails message 930 is shown instead.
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
            If modLineas.lockLinea(frmContainer.ProActID, Me.linProyecto) Then
                Try
                Dim art As String = Lin("CODIGO")
                Dim txt As String = Lin("TEXTO")
                ' The stored price is offered only when an existing project line is being edited.
                ' A new line starts at 0.
                Dim precio As Double = IIf(Me.linProyecto <> 0, Me.precio, 0)
                Using frm As New frmProyectoLinea(Me.Pos1, Me.Pos2, art, txt, Me.Observa,
                                                Me.Unidades, precio, False, "VQEX", Lin)
                frm.ShowDialog()
                If frm.estado Then
                    ' When editing an existing line, a Yes to question 5211 releases that line's
                    ' lock and sets linProyecto to 0 before FichaLin, so FichaLin receives 0
                    ' rather than the old line number.
                    If Me.linProyecto <> 0 Then
                        Dim frmCambio As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        frmCambio.ShowDialog()
                        If frmCambio.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                            Me.linProyecto = 0
                        End If
                        frmCambio.Dispose()
                    End If
                    modLineas.FichaLin(Me.linProyecto, frmContainer.ProActID, frm.txtPos1.Text, frm.txtPos2.Text, frm.txtArticulo.Text, frm.txtDescripcion.Text,
                                        frm.txtUnidades.Text, frm.txtPrecio.Text, "VQEX", frm.txtObservaciones.Text, "",
filaXML(Lin), "", frm.comercialXML)
                    modLineas.setLinea(Me.linProyecto)
                    Me.cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' Runs on every path after a successful lock, including a cancelled dialog or an
                ' exception, so the lock taken above is released.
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

    Private Sub reLanza(ByVal l As DataRow)
        Try

            ' The code is trimmed before it is handed on as the article of the new form.
            Dim arti As String = l("CODIGO").ToString.Trim
            Dim Ops(1) As String
            Ops(0) = SacaError("6002", textosTB)
            Ops(1) = SacaError("6001", textosTB)
            Dim frm As New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, Ops)
            frm.ShowDialog()
            ' Yes opens frmRSNM and No opens frmMWSK. Both receive a duplicate of the row from
            ' filaDupli and open as MDI children of this form's parent. Any other result opens
            ' nothing.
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

End Class
