' Drives the entry and result side of a regulator selection form. Combo handlers choose whether
' flow is entered as volume (m³/h) or velocity (m/s), and whether water is given as supply
' temperature or flow; they enable, zero or hide the matching text boxes. The toolbar handler
' passes the grid's current row to actions that open a detail sheet, save it as a project line or
' open another configurator, and Calcula runs the model. Calcula copies every input into a new
' clsPIANOnew, fills the results table, reapplies the previous row filter and binds the grid. With
' text comparison mode, every string "=" test below ignores case.
Option Compare Text

Imports belvovia.datos
Imports SL.Objetos
Imports ZenvaLio

Partial Public Class frmPIANONew
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Choosing "C" sets the calculation mode to "VZU" and any other value sets it to "VS". When
    ''' this actually changes cmbCalculo's selection, cmbCalculo_Changed fires and calls
    ''' revisaCalculoCaudal too, so the fields can be reset twice.
    ''' </summary>
    Private Sub cmbCaudal_Changed(sender As Object, e As System.EventArgs) Handles cmbCaudal.SelectedIndexChanged
        Dim cmb As ComboBox = CType(sender, ComboBox)
        ' Events raised while the combo has no selected value are ignored, so no field is reset
        ' before a value exists.
        If Not IsNothing(cmb.SelectedValue) Then
            If cmbCaudal.SelectedValue = "C" Then
                cmbCalculo.SelectedValue = "VZU"
            Else
                cmbCalculo.SelectedValue = "VS"
            End If
            revisaCalculoCaudal()
        End If
    End Sub

    ''' <summary>
    ''' The keys are compared elsewhere: "VZU" selects volume-flow entry in m³/h and "VS" selects
    ''' velocity entry in m/s. IniCombo is given "VZU" as the initial value.
    ''' </summary>
    Sub IniCmbCalculo()
        Try
            Dim lista As New List(Of belvovia.controles.comun.cmbItems)
            lista.Add(New belvovia.controles.comun.cmbItems("VZU", "V (m³/h)"))
            lista.Add(New belvovia.controles.comun.cmbItems("VS", "vs (m/s)"))

            IniCombo(Me.cmbCalculo, lista, "VZU")
        Catch ex As Exception
            objError.MsgAnexo = "`PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(sender As Object, e As System.EventArgs) Handles cmbCalculo.SelectedIndexChanged
        Dim cmb As ComboBox = CType(sender, ComboBox)
        If Not IsNothing(cmb.SelectedValue) Then
            revisaCalculoCaudal()
        End If
    End Sub

    ''' <summary>
    ''' The item texts come from the form's language table under keys CA02 and CA01. Only the keys
    ''' "temp" and "flow" are tested elsewhere, so the displayed wording can change freely.
    ''' </summary>
    Sub IniCmbCalculoAgua()
        Try
            Dim lista As New List(Of belvovia.controles.comun.cmbItems)
            lista.Add(New belvovia.controles.comun.cmbItems("temp", Me.IdiomaObj("CA02", Me.idiomaForm.getListadoDT)))
            lista.Add(New belvovia.controles.comun.cmbItems("flow", Me.IdiomaObj("CA01", Me.idiomaForm.getListadoDT)))

            IniCombo(Me.cmbCalculoAgua, lista, "temp")
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' This handler listens to SelectedValueChanged, while the two flow combos use
    ''' SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbCalculoAgua_Changed(sender As Object, e As System.EventArgs) Handles cmbCalculoAgua.SelectedValueChanged
        Dim cmb As ComboBox = CType(sender, ComboBox)
        If Not IsNothing(cmb.SelectedValue) Then
            flowTemp()
        End If
    End Sub

    ''' <summary>
    ''' Exactly one water input stays enabled: "flow" enables txtVW_C, and any other value,
    ''' including "temp", enables txtTSW_C. iniValuesAgua runs only after the enabled state is set.
    ''' </summary>
    Private Sub flowTemp()
        Me.txtTSW_C.Enabled = False
        Me.txtVW_C.Enabled = False

        If Me.cmbCalculoAgua.SelectedValue = "flow" Then
            Me.txtVW_C.Enabled = True
        Else
            Me.txtTSW_C.Enabled = True
        End If
        iniValuesAgua()
    End Sub

    ''' <summary>
    ''' Enables and zeroes all four boxes, then disables the pair that does not match cmbCalculo.
    ''' When cmbCaudal is "C", the "Bis" boxes and the min/max labels are also hidden, so only one
    ''' value is entered. Example: cmbCaudal "X" and cmbCalculo "VZU" leave txtVzu and txtVzuBis
    ''' enabled and visible with both labels, while both velocity boxes are disabled.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        Me.txtVzu.Enabled = True
        Me.txtVzuBis.Enabled = True
        Me.txtVs.Enabled = True
        Me.txtVsBis.Enabled = True
        ' The number 0 is converted to the text "0", so the disabled pair still converts cleanly
        ' in Calcula's CInt and CDbl calls.
        Me.txtVzu.Text = 0
        Me.txtVzuBis.Text = 0
        Me.txtVs.Text = 0
        Me.txtVsBis.Text = 0

        If Me.cmbCalculo.SelectedValue = "VZU" Then
            Me.txtVs.Enabled = False
            Me.txtVsBis.Enabled = False
        Else
            Me.txtVzu.Enabled = False
            Me.txtVzuBis.Enabled = False
        End If

        If Me.cmbCaudal.SelectedValue = "C" Then
            Me.txtVsBis.Enabled = False
            Me.txtVzuBis.Enabled = False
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
    ''' The argument is upper-cased before matching, so "linear" and "LINEAR" behave alike. "Linear"
    ''' shows tsBIM and hides tsSD, tsProyecto, tsAlmacen and tsDocumentos. "Trimble" only shows
    ''' tsBIM and leaves the others as they were. Any other value, including the default empty
    ''' string, hides tsBIM alone.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                Me.tsBIM.Visible = True
                Me.tsSD.Visible = False
                Me.tsProyecto.Visible = False
                Me.tsAlmacen.Visible = False
                Me.tsDocumentos.Visible = False
                Return

            Case "Trimble".ToUpper
                Me.tsBIM.Visible = True
                Return

            Case Else
                Me.tsBIM.Visible = False

        End Select

    End Sub


    ''' <summary>
    ''' Dispatches on the clicked item's Name. Row actions read the row through DefaultView at the
    ''' grid's CurrentRow index, so they get the row as shown after filtering and sorting, not the
    ''' raw table position.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If Me.dtReguladores.Rows.Count > 0 AndAlso Me.dgSeleccion.CurrentRow IsNot Nothing Then
                        shootPIANO(Me.dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' FILTRO with two empty arguments is the same call Calcula makes when the
                    ' previous filter cannot be reapplied.
                    FILTRO("", "")
                Case "tsSD"
                    If Me.dtReguladores.Rows.Count > 0 AndAlso Me.dgSeleccion.CurrentRow IsNot Nothing Then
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
                    ' tsAlmacen does nothing unless almacenPIANONEW already holds at least one
                    ' row.
                    If Me.almacenPIANONEW.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If

                Case "tsDocumentos"
                    Dim mDocs As New frmDocumentos("PIANONEW")
                    mDocs.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the results and messages, re-runs each combo initialiser to restore defaults such as
    ''' "VZU" and "temp", reapplies limits, and binds the grid to Nothing. Errors are rethrown
    ''' rather than shown, so menu_ItemClicked reports them once.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            Me.tsFicha.Visible = False
            Me.dtReguladores.Clear()
            Me.dgSeleccion.Refresh()
            Me.msjTotal.Text = ""
            Me.msjFiltro.Text = ""
            lstNW.SelectedItem = "="

            IniCmbTipo()
            IniCmbEjecucion()
            IniCmbTam()
            IniCmbAire()
            IniCmbDS()
            IniCmbMaterial()
            IniCmbModo()
            IniCmbCalculo()
            Me.IniCmbCaudal()
            IniCmbCalculoAgua()
            Me.clear_txtFiltro()
            limitesForm()
            Me.Botonera.BontonClick(Me.spnInicio.Tag)
            actDatos(Me.dgSeleccion, Nothing)
            Me.txtVzu.Focus()

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            ' Other exceptions are stored in objError, which is then thrown in their place.
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' The sheet opens only when ReglerEnd accepts the current row. It is shown non-modally, so
    ''' this method returns while the sheet stays open.
    ''' </summary>
    Private Sub InformaPIANO()

        Try

            If ReglerEnd(Me.dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row) = False Then
                Exit Sub
            End If

            Dim mfich As Control = New frmFichaPIANOnew(Me.dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row, "PIANOnew")
            mfich.Show()
            mfich.BringToFront()
            mfich.Focus()
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' An invalid active project ID is reset to 0. The user is then warned and given the project
    ''' dialog, and the method stops if still no project is chosen. The line must be locked before
    ''' the edit dialog opens, and the Finally disposes the dialog and unlocks even when saving
    ''' throws.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            If Not ReglerEnd(Lin) Then Exit Sub


            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim myMsg As Form = New controles.frmAvisoNw(SacaError("202", belvovia.controles.superFrm.textosTB), "", 0, 1, Nothing)
                myMsg.ShowDialog() : myMsg.Dispose()

                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim myFicha As frmProyectoLinea = Nothing
                Try
                Dim CodTexto As String = CStr(Lin("CODIGO")), textoArticulo As String = CStr(Lin("TEXTO"))
                ' The stored precio is used only when an existing line is edited (linProyecto
                ' non-zero); a new line starts at 0. IIf evaluates both branches, so CDbl(precio)
                ' runs in either case.
                Dim Importe As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                myFicha = New frmProyectoLinea(Pos1, Pos2, CodTexto, textoArticulo, Observa, Unidades, Importe, False, "PIANONEW", Lin)

                myFicha.ShowDialog()
                If myFicha.estado Then
                    ' For an existing line the user gets a yes/no question. Yes unlocks that line
                    ' and sets linProyecto to 0, so FichaLin below receives 0 instead of the old
                    ' ID.
                    If linProyecto <> 0 Then
                        Dim myMsg As Form = New belvovia.controles.frmAvisoNw(SacaError("5211", belvovia.controles.superFrm.textosTB) & "?", "", 3, 1, Nothing)
                        myMsg.ShowDialog()
                        If myMsg.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        myMsg.Dispose()
                    End If

                    ' Units and price come from the dialog's text boxes through CDbl, and the
                    ' source row is passed as XML from filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, myFicha.txtPos1.Text,
                                       myFicha.txtPos2.Text, myFicha.txtArticulo.Text, myFicha.txtDescripcion.Text,
                                       CDbl(myFicha.txtUnidades.Text), CDbl(myFicha.txtPrecio.Text),
                                       "PIANONEW", myFicha.txtObservaciones.Text, "", varios.filaXML(Lin), "",
                                       myFicha.comercialXML)

                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If

                Finally
                If myFicha IsNot Nothing Then myFicha.Dispose()
                ' Unlocks whatever ID linProyecto holds at this point, which may be the value
                ' FichaLin or setLinea left or 0 after the Yes answer above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", belvovia.controles.superFrm.textosTB))
            End If
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' The dialog's Yes result opens frmRSNM and No opens frmMWSK; any other result opens nothing.
    ''' Each form gets a duplicate of the row from filaDupli plus the trimmed CODIGO, and becomes a
    ''' child of this form's MDI parent.
    ''' </summary>
    Private Sub reLanza(l As DataRow)

        Try

            If ReglerEnd(l) = False Then
                Exit Sub
            End If

            Dim modelo As String = l("CODIGO").ToString.Trim
            Dim Opciones() As String = New String() {SacaError("6002", belvovia.controles.superFrm.textosTB), SacaError("6001", belvovia.controles.superFrm.textosTB)}
            Dim myMsg As Windows.Forms.Form = New belvovia.controles.frmAvisoNw(SacaError("6000", belvovia.controles.superFrm.textosTB), "SD", 11, 1, Opciones)
            myMsg.ShowDialog()

            If myMsg.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim formulario As Form = New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", modelo)

                formulario.MdiParent = Me.ParentForm
                formulario.Show()
                formulario.Focus()
            ElseIf myMsg.DialogResult = Windows.Forms.DialogResult.No Then

                Dim formulario As Form = New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", modelo)

                formulario.MdiParent = Me.ParentForm
                formulario.Show()
                formulario.Focus()
            End If
            myMsg.Dispose()

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Calcula()

        Try

            ' Refresh repaints the form so the "calculating" message shows before the blocking
            ' calculation starts.
            Dtreguladores.Clear() : Me.msjTotal.Text = SacaError("5205", belvovia.controles.superFrm.textosTB) : Refresh() : fichaRevisada()
            '20230517:5450:que nos pida revision
            Me.iModel = New ZenvaLio.Reguladores.clsPIANOnew
            iModel.Idioma = belvovia.controles.superFrm.idioma

            iModel.Modelo = CStr(cmbTipo.SelectedValue)
            iModel.Ejecucion = CStr(cmbEjecucion.SelectedValue)
            iModel.Motor = CType(cmbMotor.SelectedItem, controles.comun.cmbItems).ID
            iModel.MotorTexto = CType(cmbMotor.SelectedItem, controles.comun.cmbItems).Text
            iModel.Aire = Me.cmbAire.SelectedValue
            iModel.FDS = Me.cmbDS.SelectedValue
            iModel.Material = Me.cmbMaterial.SelectedValue
            iModel.Modo = Me.cmbModo.SelectedValue
            iModel.Compuerta = Me.cmbCompuerta.SelectedValue
            iModel.Bateria = Me.cmbBateria.SelectedValue
            ' CInt and CDbl throw on non-numeric text, and the exception is shown below under the
            ' tag "PIANO". Volume flows are whole numbers: "1234.6" becomes 1235.
            iModel.VZUbis = CInt(Me.txtVzuBis.Text)
            iModel.VZU = CInt(Me.txtVzu.Text)

            iModel.VSbis = CDbl(Me.txtVsBis.Text)
            iModel.VS = CDbl(Me.txtVs.Text)
            iModel.AP = CDbl(Me.txtApt.Text)

            iModel.NW = CInt(Me.cmbNW.SelectedValue)
            ' NWX is the list's selected position, or 0 when nothing is selected.
            iModel.NWX = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
            ' 20/01/2023 #4251
            iModel.LwaST = IIf(Me.txtLwaST.Text > 0, Me.txtLwaST.Text, Me.txtLwaST.LimiteMaximo)
            ' A zero or negative sound-power entry is replaced by the box's LimiteMaximo, here and
            ' for LwaST above. Example: typing 0 sends the box's upper limit to the model.
            iModel.LwaAB = IIf(Me.txtLwaAB.Text > 0, Me.txtLwaAB.Text, Me.txtLwaAB.LimiteMaximo)
            iModel.limitesVS = {Me.txtVs.limiteMinimo, Me.txtVs.limiteMaximo}


            ' The coil and water properties are assigned only while pnBateria is enabled;
            ' otherwise this method leaves them unset on the new model.
            If Me.pnBateria.Enabled Then
                iModel.Traum = CDbl(Me.txtTR_C.Text)
                iModel.Tew = CDbl(Me.txtTEW_C.Text)


                If Me.cmbCalculoAgua.SelectedValue = "flow" Then
                    ' Water flow passes through CDbl and then CInt, which rounds halves to even,
                    ' so "2.5" becomes 2. The unused one of Vw and Tsw is set to 0.
                    iModel.Vw = CInt(CDbl(Me.txtVW_C.Text))
                    iModel.Tsw = 0
                Else
                    iModel.Vw = 0
                    iModel.Tsw = CDbl(Me.txtTSW_C.Text)
                End If
                iModel.Altitud = CInt(Me.txtAltitud.Text)

            End If

            ' The model is prepared and filled in this order, and getModelos is read only
            ' afterwards.
            iModel.Iniciame()
            iModel.llenaModelos()

            ' The filter is taken from the old table's view before the table is replaced. If
            ' rFiltro cannot apply it to the new table, the filter and its message are cleared.
            Dim mflt As String = Me.DtReguladores.DefaultView.RowFilter
            Me.dtReguladores = Me.iModel.getModelos
            If Not rFiltro(mflt, Me.dtReguladores) Then
                Me.msjFiltro.Text = ""
                FILTRO("", "")
            End If
            If iModel.PresionMinima Then
                msgError(SacaError("5271", belvovia.controles.superFrm.textosTB))
            End If
            Me.msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", belvovia.controles.superFrm.textosTB), Me.dtReguladores.DefaultView.Count)

            ' An empty result raises a plain Exception carrying message 5204, which the handler
            ' below shows, so actDatos is skipped for that run.
            If Me.dtReguladores.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", belvovia.controles.superFrm.textosTB))
            End If
            actDatos(Me.dgSeleccion, Me.dtReguladores)

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

End Class
