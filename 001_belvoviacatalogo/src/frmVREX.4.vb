' Drives the combo boxes, inputs and toolstrip of the VREX regulator selection form. Each
' IniCmb/IniMotores routine fills one combo with a fixed list of codes and a default through
' frmBaseA.IniCombo. Changing the motor rebuilds the gate list, and the flow-type and calculation
' combos decide through revisaCalculoCaudal which speed and flow boxes can be used. Calcula copies
' every selection into a ClsVREX model, runs it and replaces dtReguladores, keeping the last
' filter when it still applies. Menu clicks are dispatched by item name. ReseteaCh and GrabarLinea
' rethrow their errors so that the menu handler reports them. Option Compare Text makes every
' string "=" test here case-insensitive.
Option Compare Text
Imports System.Windows.Forms.ComboBox
Imports belvovia.controles.comun
Imports belvovia.controles.Varios
Imports belvovia.datos

Partial Public Class frmVREX
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Offers two motor codes and preselects "A098"; IniCmbCompuerta reads this selection, so it
    ''' must be filled before the gate list is rebuilt.
    ''' </summary>
    Public Sub IniMotores()
        Try
            Dim items = New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("A098", ""))
            items.Add(New controles.comun.cmbItems("A100", ""))
            controles.frmBaseA.IniCombo(cmbMotor, items, "A098")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the gate list whenever the motor changes, so that only the gate options allowed for
    ''' that motor can be chosen.
    ''' </summary>
    Private Sub cmbMotor_Changed(sender As Object, e As EventArgs) Handles cmbMotor.SelectedValueChanged
        Try
            IniCmbCompuerta()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbDS()
        Try
            Dim items = New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("DS0", ""))
            items.Add(New controles.comun.cmbItems("DS2", ""))
            items.Add(New controles.comun.cmbItems("FD1", ""))
            controles.frmBaseA.IniCombo(cmbDS, items, "DS0")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbModo()
        Try
            Dim items = New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("0", ""))
            items.Add(New controles.comun.cmbItems("2", ""))
            controles.frmBaseA.IniCombo(cmbModo, items, "2")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbMaterial()
        Try
            Dim items = New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("SV", ""))
            items.Add(New controles.comun.cmbItems("V2", ""))
            items.Add(New controles.comun.cmbItems("V4", ""))
            items.Add(New controles.comun.cmbItems("DD", ""))
            controles.frmBaseA.IniCombo(cmbMaterial, items, "SV")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' "NA" is always offered and is the default; "NO" and "NC" are added only when the motor is
    ''' "A100". For example, with motor "A098" the list holds just "NA", so any earlier NO/NC choice
    ''' is dropped.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim items = New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("NA", ""))
            If cmbMotor.SelectedValue = "A100" Then
                items.Add(New controles.comun.cmbItems("NO", ""))
                items.Add(New controles.comun.cmbItems("NC", ""))
            End If
            controles.frmBaseA.IniCombo(cmbCompuerta, items, "NA")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbConexion()
        Try
            Dim items = New List(Of controles.comun.cmbItems)
            items.Add(New controles.comun.cmbItems("KA0", ""))
            items.Add(New controles.comun.cmbItems("GD1", ""))
            items.Add(New controles.comun.cmbItems("FF1", ""))
            items.Add(New controles.comun.cmbItems("FF2", ""))
            items.Add(New controles.comun.cmbItems("MF1", ""))
            items.Add(New controles.comun.cmbItems("MF2", ""))
            controles.frmBaseA.IniCombo(cmbConexion, items, "KA0")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCaudal()
        Try

            Dim items = New List(Of controles.comun.cmbItems)
            ' The stored values stay "C" and "V" whatever the language; only the display text
            ' comes from the form's language table, looked up by key.
            items.Add(New controles.comun.cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
            items.Add(New controles.comun.cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
            controles.frmBaseA.IniCombo(cmbCaudal, items, "C")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Constant flow ("C") forces the "VZU" calculation and any other flow type forces "VS". If
    ''' that assignment changes the index, cmbCalculo_Changed also runs revisaCalculoCaudal. The
    ''' second run gives the same state, because the routine starts by resetting all four boxes.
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
            Dim items = New List(Of controles.comun.cmbItems)
            ' Values are codes read elsewhere in this form; the texts shown are the unit labels
            ' for volume flow and speed.
            items.Add(New controles.comun.cmbItems("VZU", "V (m³/h)"))
            items.Add(New controles.comun.cmbItems("VS", "vk (m/s)"))
            controles.frmBaseA.IniCombo(cmbCalculo, items, "VZU")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisaCalculoCaudal()
    End Sub
    ''' <summary>
    ''' Starts by enabling all four boxes and setting them to 0, then disables the pair that the
    ''' calculation does not use. For constant flow it also disables and hides the "Bis" boxes and
    ''' the min/max labels. Example: flow "V" with calculation "VS" leaves txtVs and txtVsBis
    ''' enabled, with the labels shown, and the txtVzu pair disabled but visible. Flow "C" with
    ''' "VZU" leaves only txtVzu usable.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        txtVzu.Enabled = True
        txtVzuBis.Enabled = True
        txtVs.Enabled = True
        txtVsBis.Enabled = True
        ' The integer 0 is converted implicitly to the text "0", so every box holds a numeric
        ' value when Calcula later reads it.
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
    ''' The comparison is made on upper-cased text. "Linear" shows the BIM button and hides the SD,
    ''' project, store and documents buttons. "Trimble" shows only BIM and leaves the others as they
    ''' were. Any other value, including the default empty string, hides BIM.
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
    ''' Actions that need a model map the grid's current row through dtReguladores.DefaultView,
    ''' because grid indexes follow the sorted or filtered view, not the table's row order. clsError
    ''' exceptions are shown as they arrive; any other exception is wrapped in objError first.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' Requires both a non-empty result table and a current grid row before reading
                    ' the row by its index.
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        shootVREX(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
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
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then reLanza(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                Case "tsProyecto"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then GrabarLinea(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtReguladores.Rows.Count > 0 Then InformaVREX()
                Case "tsAlmacen"
                    ' The store action only opens when the VREX store already holds rows.
                    If almacenVREX.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim frm As New frmDocumentos("VREX")
                    frm.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch exSc As datos.Excepcion.clsError
            msgError(exSc)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the results and messages, then refills every combo. IniMotores runs before
    ''' IniCmbCompuerta so the gate list is built from the motor default. IniCmbCalculo runs before
    ''' IniCmbCaudal so the flow handler can set "VZU" or "VS" on a combo that already holds them.
    ''' Errors are rethrown for the menu handler to report.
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
            IniCmbCaudal()
            IniCmbMaterial()
            IniCmbModo()
            IniCmbCompuerta()
            IniCmbConexion()
            clear_txtFiltro()
            limitesForm()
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
    Private Sub InformaVREX()
        Try
            ' The row comes from the view, so it is the model the user sees selected even after
            ' sorting or filtering.
            Dim fila As DataRow = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row
            Dim frmFicha As Control = New frmFichaREGnew(fila, "VREX")
            frmFicha.Show()
            frmFicha.BringToFront()
            frmFicha.Focus()
        Catch exSc As datos.Excepcion.clsError
            msgError(exSc)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the selected model to the active project as a line. An invalid project ID is reset to
    ''' 0. With no project, the user is warned and the project dialog opens, and the routine stops
    ''' if still none is chosen. The line is locked for the whole edit, and a failed lock only shows
    ''' message 930.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim frm As New controles.frmAvisoNw(SacaError("202", controles.superFrm.textosTB))
                frm.ShowDialog()
                frm.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim articulo As String = Lin.Item("CODIGO")
                Dim descripcion As String = Lin.Item("TEXTO")
                ' The form's price is carried only when a project line number is already set;
                ' otherwise the line starts at 0.
                Dim precioLinea As Double = IIf(linProyecto <> 0, precio, 0)
                Using frmLin As New frmProyectoLinea(Pos1, Pos2, articulo, descripcion, Observa, Unidades, precioLinea, , "VREX", Lin)
                frmLin.ShowDialog()
                If frmLin.estado Then
                    If linProyecto <> 0 Then
                        ' With an existing line number, the user is asked a yes/no question. "Yes"
                        ' unlocks that line and sets linProyecto to 0 before the data is written
                        ' through FichaLin.
                        Dim fAviso As Form = New controles.frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) & "?", , 3, 1)
                        fAviso.ShowDialog()
                        If fAviso.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        fAviso.Dispose()
                    End If
                    ' Units and price are converted with CDbl, so non-numeric text throws here; it
                    ' is wrapped in objError and rethrown.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmLin.txtPos1.Text, frmLin.txtPos2.Text, frmLin.txtArticulo.Text, frmLin.txtDescripcion.Text, CDbl(frmLin.txtUnidades.Text), CDbl(frmLin.txtPrecio.Text), "VREX", frmLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' Runs whether the dialog is cancelled, the save succeeds or an exception escapes,
                ' so the lock taken above is released.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch exSc As datos.Excepcion.clsError
            Throw exSc
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Lanza la Ficha de Modelo para poder modificar sus accesorios
    ''' </summary>
    Private Sub reLanza(l As DataRow)
        ' Asks with two custom options. "Yes" opens frmRSNM and "No" opens frmMWSK, each as an MDI
        ' child of this form's parent and given the row through varios.filaDupli together with the
        ' trimmed model code. Any other result opens nothing. The dialog is disposed in every
        ' non-exception path.
        Try
            Dim codigoModelo As String = l.Item("CODIGO").ToString.Trim
            Dim opciones As String() = {SacaError("6002", controles.superFrm.textosTB), SacaError("6001", controles.superFrm.textosTB)}
            Dim frm As New belvovia.controles.frmAvisoNw(SacaError("6000", controles.superFrm.textosTB), "SD", 11, 1, opciones)
            frm.ShowDialog()
            If frm.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                'MWRS
                Dim fichaAccesorios As Form = New frmRSNM(varios.filaDupli(l), Me, , , , , , , , codigoModelo)
                fichaAccesorios.MdiParent = Me.ParentForm
                fichaAccesorios.Show()
                fichaAccesorios.Focus()
            ElseIf frm.DialogResult = System.Windows.Forms.DialogResult.No Then
                'MWSK
                Dim fichaAccesorios As Form = New frmMWSK(varios.filaDupli(l), Me, , , , , , , , codigoModelo)
                fichaAccesorios.MdiParent = Me.ParentForm
                fichaAccesorios.Show()
                fichaAccesorios.Focus()
            End If
            frm.Dispose()
        Catch exSc As datos.Excepcion.clsError
            msgError(exSc)
        Catch exe As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exe
            msgError(objError)
        End Try
    End Sub

#Region "Calcular Modelos"
    ''' <summary>
    ''' Clears old results and repaints so the "calculating" message shows before the model runs.
    ''' fichaRevisada is called before any input is copied into the new ClsVREX.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtReguladores.Clear()
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB)
            Refresh()
            fichaRevisada()
            iModel = New ZenvaLio.Reguladores.ClsVREX
            iModel.Idioma = belvovia.controles.superFrm.idioma
            iModel.Modelo = cmbModelo.SelectedValue
            iModel.Motor = cmbMotor.SelectedValue
            iModel.MotorTexto = CType(cmbMotor.SelectedItem, belvovia.controles.comun.cmbItems).Text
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
            ' A negative list index, meaning nothing is selected, is sent as 0.
            iModel.NWX = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
            ' A sound-power limit of 0 or less is replaced by the box's maximum. For example,
            ' txtLwaST = "0" sends limiteMaximo. Non-numeric text makes CDbl throw, which is
            ' reported with the "VREX" tag.
            iModel.LwaST = Microsoft.VisualBasic.IIf(CDbl(txtLwaST.Text) > 0, txtLwaST.Text, txtLwaST.limiteMaximo)
            iModel.LwaAB = Microsoft.VisualBasic.IIf(CDbl(txtLwaAB.Text) > 0, txtLwaAB.Text, txtLwaAB.limiteMaximo)
            ' The speed limits are passed as a two-element integer array, minimum first.
            iModel.limitesVS = {CInt(txtVs.limiteMinimo), CInt(txtVs.limiteMaximo)}
            ' Iniciame must run before llenaModelos, and getModelos is read only after both.
            iModel.Iniciame()
            iModel.llenaModelos()
            ' The filter is read before dtReguladores is replaced, since the new table comes with
            ' its own unfiltered view. When rFiltro cannot reapply it, the filter and its message
            ' are cleared.
            Dim ultFiltro As String = dtReguladores.DefaultView.RowFilter
            dtReguladores = iModel.getModelos

            If Not rFiltro(ultFiltro, dtReguladores) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            If iModel.PresionMinima Then
                msgError(SacaError("5271", controles.superFrm.textosTB))
            End If
            ' The total counts the DefaultView, so it reflects the active filter, not the raw row
            ' count.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtReguladores.DefaultView.Count)
            ' An empty result throws a plain exception carrying message 5204. The catch below
            ' reports it, and the grid is not refreshed.
            If dtReguladores.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            End If
            actDatos(dgSeleccion, dtReguladores)
        Catch exSc As datos.Excepcion.clsError
            msgError(exSc)
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region
End Class
