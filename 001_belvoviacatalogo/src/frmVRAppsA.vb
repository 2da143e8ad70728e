' Builds and drives an equipment-selection form: it fills the option combos, enables the flow
' inputs that match the chosen mode, and sends toolbar clicks to their actions. Calcula copies the
' control values into a new iModel, gets a result table from it into dtReguladores, reapplies the
' filter that was active and binds the table to dgSeleccion through actDatos. The row actions
' (data sheet, project line, relaunch) read the current grid row from dtReguladores.DefaultView
' and continue only if ReglerEnd accepts it. IniMotores reads motors from iModel, so it depends on
' iModel being set first.
Option Compare Text

Imports belvovia.controles
Imports ZenvaLio
Imports ZenvaLio.Reguladores

Partial Public Class frmVRAPPS
    Inherits belvovia.controles.frmBaseA
#Region "VARIABLES"
#End Region

    ''' <summary>
    ''' Fills cmbMotor with one entry per motor in iModel.MotoresNew and selects the first. If
    ''' iModel is Nothing or the list is empty, First or the loop throws, the exception is caught
    ''' and the combo is left unchanged.
    ''' </summary>
    Public Sub IniMotores()
        Try
            Dim miLista As New List(Of controles.comun.cmbItems)
            For Each mtr As Motores.DTOs.MotoresVRAPPSDTO In iModel.MotoresNew.Motores
                miLista.Add(New controles.comun.cmbItems(mtr.Id, ""))
            Next
            IniCombo(cmbMotor, miLista, miLista.First.ID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This handler is the only place the compuerta list is rebuilt, so the gate options always
    ''' follow the motor selected at that moment.
    ''' </summary>
    Private Sub cmbMotor_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMotor.SelectedValueChanged
        Try
            IniCmbCompuerta()
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbModo()
        Try
            Dim miLista As New List(Of controles.comun.cmbItems)
            miLista.Add(New controles.comun.cmbItems("0", ""))
            miLista.Add(New controles.comun.cmbItems("2", ""))
            IniCombo(cmbModo, miLista, "2")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' NA is always offered. String.Contains matches the selected code as a substring of the joined
    ''' text, so only A069 and A019 also get NO and NC.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim miLista As New List(Of controles.comun.cmbItems)
            miLista.Add(New controles.comun.cmbItems("NA", ""))
            If "A069,A019".Contains(cmbMotor.SelectedValue) Then
                miLista.Add(New controles.comun.cmbItems("NO", ""))
                miLista.Add(New controles.comun.cmbItems("NC", ""))
            End If
            IniCombo(cmbCompuerta, miLista, "NA")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbConexion()
        Try
            Dim miLista As New List(Of controles.comun.cmbItems)
            miLista.Add(New controles.comun.cmbItems("KA0", ""))
            miLista.Add(New controles.comun.cmbItems("FF3", ""))
            IniCombo(cmbConexion, miLista, "KA0")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The display texts come from the form's language table, so only the values C and V are fixed
    ''' in code.
    ''' </summary>
    Public Sub IniCmbCaudal()
        Try
            Dim miLista As New List(Of controles.comun.cmbItems)
            miLista.Add(New controles.comun.cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
            miLista.Add(New controles.comun.cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
            IniCombo(cmbCaudal, miLista, "C")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Selecting C forces cmbCalculo to VZU and anything else forces VS. Setting cmbCalculo can
    ''' also raise its own change handler, so the explicit call below covers the case where its
    ''' index did not change.
    ''' </summary>
    Private Sub cmbCaudal_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCaudal.SelectedIndexChanged
        If cmbCaudal.SelectedValue = "C" Then
            cmbCalculo.SelectedValue = "VZU"
        Else
            cmbCalculo.SelectedValue = "VS"
        End If
        revisaCalculoCaudal()
    End Sub

    Public Sub IniCmbCalculo()
        Try
            Dim miLista As New List(Of controles.comun.cmbItems)
            miLista.Add(New controles.comun.cmbItems("VZU", "V (m³/h)"))
            miLista.Add(New controles.comun.cmbItems("VS", "vk (m/s)"))
            IniCombo(cmbCalculo, miLista, "VZU")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbCalculo_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisaCalculoCaudal()
    End Sub
    ''' <summary>
    ''' Clears all four flow boxes to 0 and enables only the pair that matches cmbCalculo. For
    ''' caudal C the second box of each pair and the min/max labels are also hidden. For example, V
    ''' with VS leaves txtVs and txtVsBis enabled and visible, while both VZU boxes stay visible but
    ''' disabled.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        txtVzu.Enabled = True
        txtVzuBis.Enabled = True
        txtVs.Enabled = True
        txtVsBis.Enabled = True
        txtVzu.Text = 0 : txtVzuBis.Text = 0 : txtVs.Text = 0 : txtVsBis.Text = 0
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
    ''' Both sides are upper-cased, so the match ignores case. The first value also hides four other
    ''' toolbar items. The second value only shows tsBIM and leaves the other items as they are. Any
    ''' other value, including the empty default, hides tsBIM.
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
    ''' Row actions use DefaultView(CurrentRow.Index) and not Rows, because the grid shows the
    ''' sorted, filtered view and its row index counts positions in that view.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        shootVRAPPS(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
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
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        reLanza(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsProyecto"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    ' Only the row count is checked here, so InformaVRAPPS reads CurrentRow
                    ' itself. If no row is current, the exception is caught below and shown.
                    If dtReguladores.Rows.Count > 0 Then
                        InformaVRAPPS()
                    End If
                Case "tsAlmacen"
                    If almacenVRAPPS.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim frm As New frmDocumentos("VRAPPS")
                    frm.Show()
                Case "tsSalir"
                    Me.Close()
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
    ''' Returns the form to its initial state: it hides the sheet button, empties the results and
    ''' messages, and rebuilds the combos. The actDatos call with Nothing unbinds the grid.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            tsFicha.Visible = False
            dtReguladores.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            lstNW.SelectedItem = "="
            Call IniCmbTipo()
            Call IniMotores()
            Call IniCmbTam()
            ' The calculo list is rebuilt before the caudal combo, so cmbCalculo already holds VZU
            ' and VS when cmbCaudal_Changed assigns one of them.
            Call IniCmbCalculo()
            Call IniCmbCaudal()
            Call IniCmbModo()
            Call IniCmbConexion()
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
    Private Sub InformaVRAPPS()
        Try
            Dim l As DataRow
            l = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row
            If Not ReglerEnd(l) Then
                Exit Sub
            End If

            Dim frm As Windows.Forms.Control
            frm = New frmFichaREGnew(l, "VRAPPS")
            frm.Show()
            frm.BringToFront()
            frm.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' Writes the chosen row into the active project as a line. If no valid project is active, it
    ''' shows a notice and opens the project dialog, and it gives up if there is still no project
    ''' after that.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If Not ReglerEnd(Lin) Then
                Exit Sub
            End If
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim frmx As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", frmAvisoNw.TipoAviso.Informacion, 1, Nothing)
                frmx.ShowDialog()
                frmx.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Exit Sub
                End If
            End If
            ' The line is locked before editing. The Finally block unlocks it on every path out of
            ' the dialog, including exceptions.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim articulo As String = Lin("CODIGO")
                Dim txtcodLT As String = Lin("TEXTO")
                ' The stored price is passed only when an existing line (linProyecto not 0) is
                ' being edited. A new line starts at 0.
                Dim precioLin As Double = IIf(linProyecto <> 0, precio, 0)
                Using frm As New frmProyectoLinea(Pos1, Pos2, articulo, txtcodLT, Observa, Unidades, precioLin, False, "VRAPPS", Lin)
                frm.ShowDialog()
                Dim ok As Boolean = frm.estado
                If ok Then
                    ' When editing an existing line, a Yes answer unlocks it and sets linProyecto
                    ' to 0 before FichaLin. FichaLin therefore receives 0 in that case, and the
                    ' Finally unlock also runs with 0.
                    If linProyecto <> 0 Then
                        Dim form1 As New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", frmAvisoNw.TipoAviso.Preguntar, 1, Nothing)
                        form1.ShowDialog()
                        If form1.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        form1.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID,
                                       frm.txtPos1.Text, frm.txtPos2.Text, frm.txtArticulo.Text,
                                       frm.txtDescripcion.Text, frm.txtUnidades.Text, frm.txtPrecio.Text,
                                       "VRAPPS", frm.txtObservaciones.Text, "", varios.filaXML(Lin), "", frm.comercialXML)
                    Call modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB)) 'linea en uso
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Asks the user which follow-up form to open for the row. Yes opens frmRSNM and No opens
    ''' frmMWSK, each as an MDI child of this form's parent with a duplicate of the row. Any other
    ''' result opens nothing.
    ''' </summary>
    Private Sub reLanza(ByVal l As DataRow)
        Try
            If Not ReglerEnd(l) Then
                Exit Sub
            End If
            Dim txtX As String = l("CODIGO").ToString.Trim
            Dim botones As String() = {SacaError("6002", superFrm.textosTB), SacaError("6001", superFrm.textosTB)}
            Dim frmMsg As New frmAvisoNw(SacaError("6000", superFrm.textosTB), "SD", 11, 1, botones)
            frmMsg.ShowDialog()
            If frmMsg.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim Sd As New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", txtX)
                Sd.MdiParent = Me.ParentForm
                Sd.Show()
                Sd.Focus()
            ElseIf frmMsg.DialogResult = Windows.Forms.DialogResult.No Then
                Dim Sd As New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", txtX)
                Sd.MdiParent = Me.ParentForm
                Sd.Show()
                Sd.Focus()
            End If
            frmMsg.Dispose()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the old results and shows a progress message. Refresh paints it before the
    ''' calculation runs.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtReguladores.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Refresh()
            fichaRevisada()

            ' A new model is created on every run, so no results carry over from the previous
            ' calculation.
            iModel = New ClsVRAPPS
            iModel.Idioma = superFrm.idioma
            iModel.Modelo = cmbModelo.SelectedValue
            iModel.Motor = cmbMotor.SelectedValue
            iModel.MotorTexto = DirectCast(cmbMotor.SelectedItem, controles.comun.cmbItems).Text
            iModel.Modo = cmbModo.SelectedValue
            iModel.Conexion = cmbConexion.SelectedValue
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.VZUbis = txtVzuBis.Text
            iModel.VZU = txtVzu.Text
            iModel.VSbis = txtVsBis.Text
            iModel.VS = txtVs.Text
            iModel.AP = txtApt.Text
            iModel.NW = cmbNW.SelectedValue
            ' A negative SelectedIndex, meaning nothing is selected, is sent as 0.
            iModel.NWX = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
            ' A value of 0 or less (for example "0") sends the box's limiteMaximo in its place.
            ' IIf evaluates both branches before choosing one.
            iModel.LwaST = IIf((txtLwaST.Text > 0), (txtLwaST.Text), txtLwaST.limiteMaximo)
            iModel.LwaAB = IIf((txtLwaAB.Text > 0), (txtLwaAB.Text), txtLwaAB.limiteMaximo)
            iModel.limitesVS = {CInt(txtVs.limiteMinimo), CInt(txtVs.limiteMaximo)}
            iModel.Iniciame()
            iModel.llenaModelos()
            If iModel.RegulaOut Then
                msgError(SacaError("5241", superFrm.textosTB).Replace("[X]", iModel.MotoresNew.sacaMotor(Me.cmbMotor.SelectedValue).AjusteMin))
            End If
            ' The filter is saved before dtReguladores is replaced and is then reapplied to the
            ' new table. If rFiltro reports failure, the filter is cleared.
            Dim rf As String = dtReguladores.DefaultView.RowFilter
            dtReguladores = iModel.getModelos()
            If Not rFiltro(rf, dtReguladores) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If


            If iModel.PresionMinima Then
                msgError(SacaError("5271", superFrm.textosTB))
            End If

            ' The displayed total is the filtered view count. The empty check below uses all rows,
            ' so a filter that hides every row shows 0 without an error.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtReguladores.DefaultView.Count)
            If dtReguladores.Rows.Count <= 0 Then
                ' When the result is empty, actDatos is skipped, so the grid keeps its earlier
                ' binding to the table that was cleared at the top.
                Throw New System.Exception(SacaError("5204", superFrm.textosTB))
            End If
            actDatos(dgSeleccion, dtReguladores)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VRAPPS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootVRAPPS(ByVal l As DataRow)
    End Sub
    ''' <summary>
    ''' Binds a table to the grid, or unbinds it when the table is Nothing, and shows tsFicha only
    ''' when there is a table. Sorting by the columns in misFiltros is applied only when the table
    ''' has rows. Any exception is shown in a message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, tabla As DataTable)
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

End Class
