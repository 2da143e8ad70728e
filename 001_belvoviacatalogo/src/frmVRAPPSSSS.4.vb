' Builds and drives a selection screen whose results live in dtReguladores and are shown in the
' dgSeleccion grid. A toolstrip handler sends each button to one action: calculate, reset, filter,
' save to a project line, open a duplicate in another form, show a data sheet, or open a documents
' window. Calcula copies the form inputs into a model object, runs it and takes its table as the
' new result set, reapplying the previous row filter. actDatos then binds that table, and Estilo
' rebuilds the grid columns on every bind. revisaCalculoCaudal and Estilo share the four speed and
' flow text boxes: zero in both second-value ("Bis") boxes means single values, and anything else
' means min/max ranges. Grid lookups go through DefaultView by the current row index, so they
' follow the active sort and filter.
Option Compare Text
Imports System.Data
Imports belvovia.datos
Imports belvovia.datos.modEtiquetas
Imports belvovia.datos.modLineas
Imports belvovia.datos.modProyecto

Imports belvovia.datos.modActividad
Imports belvovia.controles

Partial Public Class frmVRAPPSSSS
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Index 0 selects flow entry (Vzu, m³/h) and index 1 selects velocity entry (Vs, m/s). Setting
    ''' SelectedIndex to 0 after clearing raises SelectedIndexChanged, which runs
    ''' revisaCalculoCaudal.
    ''' </summary>
    Public Sub IniCmbCalculo()
        Try
            cmbCalculo.Items.Clear()
            Dim miArray() As String = New String() {"Vzu (m³/h)", "Vs (m/s)"}
            cmbCalculo.Items.AddRange(miArray)
            cmbCalculo.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "VRA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Each mode change zeroes all four entry boxes, so values typed for the previous mode are
    ''' discarded.
    ''' </summary>
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisaCalculoCaudal()
    End Sub

    ''' <summary>
    ''' Enables and zeroes all four boxes, then disables the pair that does not belong to the chosen
    ''' mode. When cmbCaudal is at index 0, the Bis boxes and the min/max labels are also hidden,
    ''' leaving one value to enter. Example: with cmbCalculo at 1 and cmbCaudal at 0, only txtVs
    ''' stays enabled.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        Me.txtVzu.Enabled = True
        Me.txtVzuBis.Enabled = True
        Me.txtVs.Enabled = True
        Me.txtVsBis.Enabled = True
        ' Zero is the "no value" marker. Estilo tests the Bis boxes against zero and converts
        ' txtVzuBis with CInt, so these boxes are never left empty here.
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
    ''' Option Compare Text makes these item-name matches case-insensitive. The clsError catch is
    ''' listed before the general Exception catch; in the other order the general catch would take
    ''' it.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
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
                    Return
                Case "tsSD"
                    ' DefaultView maps the grid's visible position to the underlying row, so the
                    ' correct row is found even after sorting or filtering.
                    If dtReguladores.Rows.Count > 0 AndAlso Me.dgSeleccion.CurrentRow IsNot Nothing Then
                        reLanza(dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsProyecto"
                    If dtReguladores.Rows.Count > 0 AndAlso Me.dgSeleccion.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtReguladores.Rows.Count > 0 Then
                        InformaVRA()
                    End If
                Case "tsAlmacen"
                    If almacenVRAPPS.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim frmDocs As New frmDocumentos("VRA-R-E-PPS")
                    frmDocs.Show()
                Case "tsSalir"
                    Me.Close()
                    Return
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
    ''' Returns the form to its starting state: placeholder image, empty results, cleared messages,
    ''' and reinitialised combos and filters. Any failure is rethrown as clsError so that
    ''' menu_ItemClicked reports it.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            picVRA.Image = rm.GetObject("VRA_R_E_PPS_x")
            Me.tsFicha.Visible = False
            dtReguladores.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            Me.lstNW.SelectedItem = "="
            IniMotores()
            IniCmbDiametros()
            IniCmbAire()
            IniCmbCalculo()
            IniCmbCaudal()
            clear_txtFiltro()
            limitesForm()
            Botonera.BontonClick(spnInicio.Tag)
            ' Binding Nothing hides tsFicha but still rebuilds the grid columns through Estilo.
            actDatos(dgSeleccion, Nothing)
            Me.txtVzu.Focus()

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub InformaVRA()
        Try
            Dim miForm = New frmFichaREGvra(dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row, "VRA")
            miForm.Show()
            miForm.BringToFront()
            miForm.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' First makes sure a valid active project exists. If not, it shows a notice, opens the project
    ''' dialog and gives up if still none is chosen. It then locks the line, opens the line editor
    ''' and, if the editor reports success, writes the line through FichaLin. If the lock fails,
    ''' message 930 is shown instead.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)

        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim Texto As String = SacaError("202", textosTB)
                Dim frmNw As frmAvisoNw = New frmAvisoNw(Texto, "", 0, 1, Nothing)
                frmNw.ShowDialog()
                frmNw.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim ArtTxt As String = Lin("CODIGO")
                Dim PosTxt As String = Lin("TEXTO")
                ' A price is passed only when an existing line (linProyecto not zero) is being
                ' edited; a new line starts at 0.
                Dim precioLinea As Double = IIf(Me.linProyecto <> 0, precio, 0)
                Using NwProy As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, ArtTxt, PosTxt, Observa, Unidades, precioLinea, False, "VRA-PPs", Lin)
                NwProy.ShowDialog()
                If NwProy.estado Then
                    ' When editing an existing line, a Yes answer unlocks that line and sets
                    ' linProyecto to 0 before FichaLin is called.
                    If linProyecto <> 0 Then
                        Dim frmAv As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        frmAv.ShowDialog()
                        If frmAv.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        frmAv.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, NwProy.txtPos1.Text, NwProy.txtPos2.Text, NwProy.txtArticulo.Text, NwProy.txtDescripcion.Text,
                                                    NwProy.txtUnidades.Text, NwProy.txtPrecio.Text, "VRA-PPs", NwProy.txtObservaciones.Text, "", filaXML(Lin), "", NwProy.comercialXML)
                    modLineas.setLinea(linProyecto)
                    Me.cosas.revisaLP(Me, Me.llamado)
                End If
                End Using
                Finally
                ' The Finally block releases the lock even if the editor throws. It unlocks
                ' whatever linProyecto holds at that moment, which may have been changed above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Shows a three-answer dialog. Yes opens frmRSNM and No opens frmMWSK, each on filaDupli of
    ''' the row, with the trimmed CODIGO as reference and as an MDI child of this form's parent. Any
    ''' other answer opens nothing.
    ''' </summary>
    Private Sub reLanza(ByVal l As DataRow)
        Try
            Dim refer As String = l("CODIGO").ToString.Trim
            Dim txt(1) As String
            txt(0) = SacaError("6002", textosTB)
            txt(1) = SacaError("6001", textosTB)
            Dim miForm As frmAvisoNw = New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, txt)
            miForm.ShowDialog()
            If miForm.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim nwMWSK As Form = New frmRSNM(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", refer)
                nwMWSK.MdiParent = Me.ParentForm
                nwMWSK.Show()
                nwMWSK.Focus()
            ElseIf miForm.DialogResult = Windows.Forms.DialogResult.No Then
                Dim miform2 As Form = New frmMWSK(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", refer)
                miform2.MdiParent = Me.ParentForm
                miform2.Show()
                miform2.Focus()
            End If

            miForm.Dispose()
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The progress message is shown and the form refreshed before the model runs, so the text
    ''' appears during the calculation. Iniciame is called before LlenaModelos, and both run before
    ''' GetModelos is read.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtReguladores.Clear()
            msjTotal.Text = SacaError("5205", belvovia.controles.superFrm.textosTB)
            Me.Refresh()
            fichaRevisada()
            iModel = New ZenvaLio.Reguladores.clsVRAOLD
            iModel.Idioma = belvovia.controles.superFrm.idioma
            iModel.Modelo = "VRA"
            iModel.Forma = "PPs"
            '_________________SUBS TO MODEL__________________________
            iModel.Motor = cmbMotor.SelectedItem.item("mv_id")
            iModel.MotorTexto = cmbMotor.SelectedItem.item("mv_Motor")

            iModel.Ds = ""
            ' cmbFlujo index 0 sends "Z"; any other index sends "A".
            iModel.Aire = IIf(Me.cmbFlujo.SelectedIndex = 0, "Z", "A")
            iModel.VzUbis = Me.txtVzuBis.Text
            iModel.Vzu = Me.txtVzu.Text
            iModel.VSbis = Me.txtVsBis.Text
            iModel.Vs = Me.txtVs.Text
            iModel.Ap = Me.txtApt.Text
            iModel.Diametro = Me.cmbNW.SelectedItem
            ' With no selection, lstNW's index is -1, so 0 is sent instead.
            iModel.DiametroX = IIf(Me.lstNW.SelectedIndex < 0, 0, Me.lstNW.SelectedIndex)
            ' Zero or a negative value means "no limit", so the control's upper limit is sent
            ' instead. Example: "0" in txtLwaST sends txtLwaST.limiteMaximo.
            iModel.LwaSt = IIf(Me.txtLwaST.Text > 0, Me.txtLwaST.Text, Me.txtLwaST.limiteMaximo)
            iModel.LwaAb = IIf(Me.txtLwaAB.Text > 0, Me.txtLwaAB.Text, Me.txtLwaAB.limiteMaximo)
            iModel.LimitesVs = New Integer() {Me.txtVs.limiteMinimo, Me.txtVs.limiteMaximo}

            '_________________CALC TO MODEL__________________________
            iModel.Iniciame()
            iModel.LlenaModelos()
            ' The placeholder [X] becomes "20" when the motor id is "0" and "30" otherwise.
            If iModel.RegulaOut Then msgError(SacaError("5241", textosTB).Replace("[X]", If(cmbMotor.SelectedItem.item("mv_id") = "0", "20", "30")))
            ' The filter is read before dtReguladores is replaced, because the new table comes
            ' with its own DefaultView. If rFiltro returns False, the filter is cleared.
            Dim filtroB As String = dtReguladores.DefaultView.RowFilter
            dtReguladores = iModel.GetModelos
            If Not rFiltro(filtroB, dtReguladores) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            ' DefaultView.Count counts only the rows that pass the filter, so it can be lower than
            ' Rows.Count.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtReguladores.DefaultView.Count
            ' The emptiness check uses Rows.Count, so a filter that hides every row does not raise
            ' this error. The plain Exception thrown here is reported by the general catch below.
            If dtReguladores.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            actDatos(dgSeleccion, dtReguladores)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Exit Sub
        Catch ex As Exception
            objError.MsgAnexo = "VRA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' tsFicha is visible only while a table is bound. The sort from misFiltros, joined by commas,
    ''' is applied only when the table has rows. Errors are shown with a plain MsgBox rather than
    ''' msgError.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal tabla As DataTable)
        Try
            Me.tsFicha.Visible = Not IsNothing(tabla)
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
    ''' When both Bis boxes are zero, the grid gets 9 columns, with one column each for VZU, VK,
    ''' LWAst and LWAab. Otherwise it gets 13 columns, adding the _BIS min columns next to each max
    ''' column.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear() : df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim mCol As Object
        mCol = New miCol(df, "MODELO", "", 35, True, alin.izquierda, "", True, True, Nothing, "", False)
        mCol = New miCol(df, "FORMA", "", 35, True, alin.izquierda, "", True, True, Nothing, "", False)
        mCol = New miCol(df, "D", "NW", 40, True, alin.izquierda, "", True, True, Nothing, "", False)
        mCol = New miCol(df, "AREA", "S", 50, True, alin.centro, "[m²]", True, False, Nothing, "", False)
        ' The layout follows the current contents of the text boxes when the grid is bound, not a
        ' stored mode.
        If Me.txtVsBis.Text = 0 And CInt(Me.txtVzuBis.Text) = 0 Then
            mCol = New miCol(df, "VZU", "VZU", 45, False, alin.centro, "[m³/h]", True, False, Nothing, "", False)
        Else
            mCol = New miCol(df, "VZU_BIS", "VZU -", 40, False, alin.centro, "Vzu min [m³/h]", True, False, Nothing, "", False)
            mCol = New miCol(df, "VZU", "VZU +", 40, False, alin.centro, "Vzu max [m³/h]", True, False, Nothing, "", False)
        End If
        If Me.txtVsBis.Text = 0 And CInt(Me.txtVzuBis.Text) = 0 Then
            mCol = New miCol(df, "VK", "Vs", 45, False, alin.centro, "[m/s]", True, False, Nothing, "", False)
        Else
            mCol = New miCol(df, "VK_BIS", "Vs -", 30, False, alin.centro, "Vs min [m/s]", True, False, Nothing, "", False)
            mCol = New miCol(df, "VK", "Vs +", 30, False, alin.centro, "Vs max [m/s]", True, False, Nothing, "", False)
        End If
        mCol = New miCol(df, "AP", "Δpt", 45, False, alin.centro, "[Pa]", True, False, Nothing, "", False)

        If Me.txtVsBis.Text = 0 And CInt(Me.txtVzuBis.Text) = 0 Then
            mCol = New miCol(df, "LWAst", "Lwa[st]", 45, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
            mCol = New miCol(df, "LWAab", "Lwa[Ab]", 45, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
        Else
            mCol = New miCol(df, "LWAst_bis", "Lwa[st] -", 45, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
            mCol = New miCol(df, "LWAst", "Lwa[st] +", 45, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
            mCol = New miCol(df, "LWAab_bis", "Lwa[Ab] -", 45, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
            mCol = New miCol(df, "LWAab", "Lwa[Ab] +", 45, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
        End If
        ' Column widths are fitted to the panel width minus 15.
        df.reCol(pnGrid.Width - 15)
    End Sub
    ''' <summary>
    ''' Loads the selected row into CARGAFICHA. With no rows it exits, and any exception raised here
    ''' is caught and not reported.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub
            Dim lin As DataRow = dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row

            CARGAFICHA(lin)

        Catch ex As Exception
        End Try
    End Sub
End Class
