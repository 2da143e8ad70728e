' Drives a selection form: it fills the input combos, keeps the base and height combos consistent
' with each other, runs a calculation that fills the regulator table shown in the grid, and
' dispatches toolbar commands on the selected row. The cascading handlers refill one dimension
' list from iMedidas using the other's current value, and limitesForm is rerun after each
' dimension change. Calcula builds a clsVMP model from the controls, replaces dtReguladores with
' its result and reapplies the previous row filter. The row commands use the grid's current row
' index as an index into dtReguladores.DefaultView, so they follow the filtered and sorted order.
' Option Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text


Imports belvovia.calculadores.IREG
Imports belvovia.calculadores.Reguladores

Imports BELVOVIA.PIM.API.Client
Partial Public Class frmVMPQ
    Inherits controles.frmBaseA

    'this ('cls'), accede a los datos de los reguladores

#Region " Ini "

    ''' <summary>
    ''' Fills cmbMotor from a fixed list of codes with empty descriptions and passes "E000" to
    ''' IniCombo as the initial value; errors are shown here with the tag "VMP" and not rethrown.
    ''' </summary>
    Sub InicmbMotores()
        Try
            'como no son coms, hay que pasarle el código el código
            Dim arrMotores As New List(Of controles.comun.cmbItems)
            arrMotores.Add(New controles.comun.cmbItems("E000", ""))
            arrMotores.Add(New controles.comun.cmbItems("E044", ""))
            arrMotores.Add(New controles.comun.cmbItems("E045", ""))
            arrMotores.Add(New controles.comun.cmbItems("E046", ""))
            arrMotores.Add(New controles.comun.cmbItems("E016", ""))
            IniCombo(cmbMotor, arrMotores, "E000")
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the items and then selecting index 0 raises SelectedIndexChanged, so
    ''' revisaCalculoCaudal runs and resets the flow fields whenever this is called.
    ''' </summary>
    Sub IniCmbCalculo()
        Try
            cmbCalculo.Items.Clear()
            Dim eltros() As String = {"Vzu (m³/h)", "RS"}
            cmbCalculo.Items.AddRange(eltros)
            cmbCalculo.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisaCalculoCaudal()
    End Sub
    ''' <summary>
    ''' Every mode change zeroes both fields. With index 0 the user types Vzu and the RS group is
    ''' disabled; with index 1 txtVzu is disabled and txtRs starts at 5.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        txtVzu.Enabled = True
        grRS.Enabled = True
        txtVzu.Text = 0 : txtRs.Text = 0
        If cmbCalculo.SelectedIndex = 0 Then
            grRS.Enabled = False
            Exit Sub
        End If
        txtVzu.Enabled = False
        txtRs.Text = 5
    End Sub
    ''' <summary>
    ''' Loads the bases that iMedidas allows for the current height, with 0 as the height when cmbH
    ''' does not hold a number. Resetting cmbB.Text to 0 is what the cascading handlers read as no
    ''' base chosen.
    ''' </summary>
    Sub IniCmbBases()
        Try
            cmbB.Items.Clear()
            Dim Bases As ArrayList = iMedidas.dameBases(IIf(IsNumeric(cmbH.Text), cmbH.Text, 0))
            cmbB.Items.AddRange(Bases.ToArray)
            cmbB.Text = 0
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of IniCmbBases: heights are filtered by the current base, with 0 when cmbB is not
    ''' numeric, and cmbH.Text is reset to 0.
    ''' </summary>
    Sub IniCmbAlturas()
        Try
            cmbH.Items.Clear()
            Dim Alturas As ArrayList = iMedidas.dameAlturas(IIf(IsNumeric(cmbB.Text), cmbB.Text, 0))
            cmbH.Items.AddRange(Alturas.ToArray)
            cmbH.Text = 0
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region " COMBOS EN CASCADA "
    ''' <summary>
    ''' This handles SelectionChangeCommitted, which fires only when the user picks an item.
    ''' Refilling lists and setting cmbH.Text here therefore does not re-enter these handlers.
    ''' While it runs, Text still holds the item picked before, so it is first set from SelectedItem.
    ''' </summary>
    Private Sub cmbB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectionChangeCommitted
        cmbB.Text = cmbB.SelectedItem
        ' A base of 0 reloads the base list for the current height before the heights are
        ' refilled.
        If cmbB.Text = 0 Then
            IniCmbBases()
        End If
        ' The chosen height is saved before IniCmbAlturas clears the list and written back
        ' afterwards. If nothing was selected, the Integer conversion of Nothing gives 0, so the
        ' height ends up as 0.
        Dim altura As Integer = cmbH.SelectedItem
        IniCmbAlturas()
        cmbH.Text = altura
    End Sub
    Private Sub cmbH_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbH.SelectionChangeCommitted
        cmbH.Text = cmbH.SelectedItem
        ' Same pattern as the base handler, with the roles of base and height swapped.
        If cmbH.Text = 0 Then
            IniCmbAlturas()
        End If
        Dim base As Integer = cmbB.SelectedItem
        IniCmbBases()
        cmbB.Text = base
    End Sub

    ''' <summary>
    ''' Runs for every index change on either combo, including those caused by the refills in code,
    ''' so the limits always follow the current dimensions.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbH.SelectedIndexChanged, cmbB.SelectedIndexChanged
        limitesForm()
    End Sub

    ''' <summary>
    ''' Each click moves the list to its next item and wraps around: with 3 items, index 2 goes back
    ''' to 0. The heights are then refilled while the chosen height is kept, and the limits are
    ''' recomputed.
    ''' </summary>
    Private Sub lstB_Click(sender As Object, e As EventArgs) Handles lstB.Click
        Dim altura As Integer
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        altura = cmbH.SelectedItem
        IniCmbAlturas()
        cmbH.Text = altura
        limitesForm()
    End Sub
    ''' <summary>
    ''' Same cycling for lstH, followed by a base refill that keeps the chosen base.
    ''' </summary>
    Private Sub lstH_Click(sender As Object, e As EventArgs) Handles lstH.Click
        Dim base As Integer
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        base = cmbB.SelectedItem
        IniCmbBases()
        cmbB.Text = base
        limitesForm()
    End Sub

#End Region

    ''' <summary>
    ''' Both sides are upper-cased, so case does not matter. "Linear" shows BIM and hides SD,
    ''' project, store and documents. "Trimble" only shows BIM and hides SD, leaving the other items
    ''' as they are. Any other value, including the empty default, hides BIM.
    ''' </summary>
    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsSD.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                tsSD.Visible = False
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub
#Region "Barra de Menú"
    ''' <summary>
    ''' Dispatches on the clicked item's Name. A clsError raised by the called methods is shown as
    ''' it is; any other exception is wrapped in objError with the tag "DISA".
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case Is = "tsBIM"
                    If dtReguladores.Rows.Count > 0 Then
                        Me.shootVREX(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case Is = "tsCalculo"
                    Calcula()
                Case Is = "tsReset"
                    ReseteaCh()
                Case Is = "tsFiltroSi"
                    FiltroSi()
                Case Is = "tsFiltroNo"
                    ' Passes empty values to FILTRO, the same call Calcula makes when the saved
                    ' filter cannot be reapplied.
                    FILTRO("", "")
                Case Is = "tsSD"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        Me.reLanza(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case Is = "tsProyecto"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        Me.GrabarLinea(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case Is = "tsFicha"
                    If dtReguladores.Rows.Count > 0 Then
                        Me.InformaVMPRO()
                    End If
                Case Is = "tsAlmacen"
                    If almacenVMPQ.getAlmacen.Rows.Count > 0 Then
                        Me.miAlmacen()
                    End If
                Case Is = "tsDocumentos"
                    Dim oDoc As New frmDocumentos("VMP")
                    oDoc.Show()

                Case Is = "tsSalir"
                    Me.Close()
            End Select
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: picture, hidden tsFicha, empty results, cleared
    ''' messages, "=" in both lists, reinitialised combos, ZSQ off, flow mode 0 and cleared filter
    ''' fields. Errors are rethrown so that menu_ItemClicked reports them.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            picVMP.Image = rm.GetObject("VMPQ")
            tsFicha.Visible = False
            'borra filtro, borra datos, borra totales y color dgSeleccion
            dtReguladores.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            'recupara los límites
            lstB.SelectedItem = "="
            lstH.SelectedItem = "="
            ' IniCmbBases runs while cmbH still holds the previous height, so the bases are
            ' filtered by it; IniCmbAlturas then sees base 0.
            Me.IniCmbBases() : Me.IniCmbAlturas()
            Me.IniCmbMaterial() : Me.InicmbDS() : Me.InicmbMotores()
            chkZSQ.Checked = False
            Me.IniCmbCalculo()
            Me.clear_txtFiltro()

            Me.limitesForm()
            Botonera.BontonClick(spnInicio.Tag)
            actDatos(Me.dgSeleccion, Nothing)
            Me.txtVzu.Focus()
        Catch exError As datos.Excepcion.clsError
            Throw exError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens the detail sheet for the current row, non-modal, and brings it to the front.
    ''' </summary>
    Private Sub InformaVMPRO()
        Try
            Dim oFila As DataRow = dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            Dim Informo As Control = New frmFichaREGnew(oFila, "VMPQ")
            Informo.Show()
            Informo.BringToFront()
            Informo.Focus()
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region " Líneas "

    ''' <summary>
    ''' Needs an active project: if okProyecto rejects ProActID, it is zeroed, the user sees warning
    ''' 202 and the project dialog opens, and the method stops if there is still no project. The
    ''' line is locked before editing, and the Finally block unlocks it whether or not the dialog
    ''' was confirmed.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            'comprobaciones proyecto
            If Me.modProyecto.okProyecto(frmContainer.ProActID) = False Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim aviso = New controles.frmAvisoNw(Me.SacaError("202", textosTB))
                aviso.ShowDialog()
                aviso.Dispose()
                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Exit Sub
                End If
            End If
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                'Material y CL
                Dim Codigo As String = Lin.Item("CODIGO")
                Dim TEXTO As String = Lin.Item("TEXTO")
                ' The price comes from Me.precio only when an existing line (linProyecto nonzero)
                ' is being edited; otherwise it is 0.
                Dim precio As Double = IIf(linProyecto <> 0, CDbl(Me.precio), 0)
                'cargar datos
                Using frmLin As New frmProyectoLinea(Pos1, Pos2, Codigo, TEXTO, Observa, Unidades, precio, False, "VMPQ", Lin)
                frmLin.ShowDialog()
                ' estado is true only when the user confirmed the dialog, so a cancel writes
                ' nothing.
                If frmLin.estado Then
                    'solo si estado=si continuo, porque no se cancelo
                    If linProyecto <> 0 Then
                        ' Answering Yes to question 5211 releases the lock on the current line and
                        ' sets linProyecto to 0 before FichaLin runs; any other answer keeps the
                        ' existing line number.
                        Dim aviso As Form = New controles.frmAvisoNw(Me.SacaError("5211", textosTB) & "?", "", controles.frmAvisoNw.TipoAviso.Preguntar, 1)
                        aviso.ShowDialog()
                        If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        aviso.Dispose()
                    End If
                    ' The values come from the dialog's fields, not from the row. The row itself
                    ' travels serialised through varios.filaXML, together with the dialog's
                    ' comercialXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmLin.txtPos1.Text, frmLin.txtPos2.Text, frmLin.txtArticulo.Text, frmLin.txtDescripcion.Text, frmLin.txtUnidades.Text, frmLin.txtPrecio.Text, "VMPQ", frmLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    Me.cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' Unlocks with the current linProyecto, which is 0 after a Yes above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch exError As datos.Excepcion.clsError
            Throw exError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Asks the user to pick one of two options (texts 6002 and 6001). Yes opens frmRSNM; any other
    ''' result, including closing the dialog, opens frmMWSK. Both forms receive varios.filaDupli(l)
    ''' and the trimmed code, and open as MDI children of this form's parent.
    ''' </summary>
    Private Sub reLanza(l As DataRow)
        Try
            Dim Cod As String = l.Item("CODIGO").ToString.Trim
            'SD_WSK_Vivienda
            Dim misOpciones As String() = {SacaError("6002", textosTB), SacaError("6001", textosTB)}
            Dim aviso As New controles.frmAvisoNw(Me.SacaError("6000", textosTB), "SD", 11, 1, misOpciones)
            aviso.ShowDialog()
            If aviso.DialogResult = DialogResult.Yes Then
                Dim child As Form = New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Cod)
                child.MdiParent = Me.ParentForm
                child.Show()
                child.Focus()
            Else
                Dim child As Form = New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Cod)
                child.MdiParent = Me.ParentForm
                child.Show()
                child.Focus()
            End If
            aviso.Dispose()
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Region " Motor de Cálculo "
    ''' <summary>
    ''' Clears the previous results and shows text 5205. Refresh paints it before the model runs.
    ''' fichaRevisada runs before any field is read.
    ''' </summary>
    Private Sub Calcula()
        Try
            '____________Primero borro los datos de los reguladores
            dtReguladores.Clear()
            msjTotal.Text = Me.SacaError("5205", textosTB)
            Me.Refresh()
            fichaRevisada()
            iModel = New ZenvaLio.Reguladores.clsVMP
            With Me
                iModel.Idioma = belvovia.controles.superFrm.idioma
                iModel.Modelo = "VMPQ"
                iModel.Material = .cmbMaterial.SelectedValue
                iModel.DS = .cmbDS.SelectedValue
                iModel.Motor = .cmbMotor.SelectedValue
                iModel.ZSQ = If(.chkZSQ.Checked, "ZSQ", "")

                ' CInt and CDbl throw on non-numeric text; the Catch below reports that as a "VMP"
                ' error.
                iModel.VZU = CInt(.txtVzu.Text)
                iModel.VK = CDbl(.txtRs.Text)
                iModel.AP = CInt(.txtApt.Text)
                iModel.Base = CInt(.cmbB.SelectedItem)
                ' A list with no selection (index -1) is sent as 0.
                iModel.BaseX = IIf(.lstB.SelectedIndex < 0, 0, .lstB.SelectedIndex)
                iModel.Altura = CInt(.cmbH.SelectedItem)
                iModel.AlturaX = IIf(.lstH.SelectedIndex < 0, 0, .lstH.SelectedIndex)
                ' A sound level of 0 or less is replaced by the control's limiteMaximo; for
                ' example, txtLwaST "0" sends limiteMaximo to the model.
                iModel.LwaST = IIf(.txtLwaST.Text > 0, .txtLwaST.Text, .txtLwaST.limiteMaximo)
                iModel.LwaAB = IIf(.txtLwaAB.Text > 0, .txtLwaAB.Text, .txtLwaAB.limiteMaximo)

                iModel.limitesVk = {CInt(.txtRs.limiteMinimo), CInt(.txtRs.limiteMaximo)}
            End With
            ' Iniciame must run before llenaModelos, and getModelos is read only after both.
            iModel.Iniciame()
            iModel.llenaModelos()
            'blanqueo la reselección del filtro
            Dim filterString As String = dtReguladores.DefaultView.RowFilter
            'reasigno el valor
            dtReguladores = iModel.getModelos
            'reaplica fitroo
            If Not rFiltro(filterString, dtReguladores) Then
                ' When the filter from the previous results no longer applies to the new table,
                ' the filter message and the filter are cleared.
                msjFiltro.Text = "" : FILTRO("", "")
            End If

            ' The total counts the filtered DefaultView, while the empty check below uses all
            ' rows. An empty result throws message 5204 and skips actDatos.
            msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", textosTB), dtReguladores.DefaultView.Count)
            If dtReguladores.Rows.Count <= 0 Then
                Throw New System.Exception(Me.SacaError("5204", textosTB))
            End If
            actDatos(Me.dgSeleccion, dtReguladores)
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

End Class
