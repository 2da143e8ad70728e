' Drives the VMPR regulator selection form: it fills the input combos, runs the sizing calculation
' and dispatches the grid's context-menu actions to calculation, reset, filtering, datasheet, BIM
' export, project-line saving and relaunching into other selectors. Calcula builds a fresh model
' from the form inputs, replaces dtReguladores with the model's table, reapplies the previous row
' filter and binds the result through actDatos. Every row action reads dtReguladores.DefaultView
' at the grid's current row index, so the grid must stay bound to that same table and view. Option
' Compare Text makes the file's string comparisons, including Select Case on strings,
' case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores

Partial Public Class frmVMPR
    Inherits controles.frmBaseA

    '-Modulos-----------------------------------------------------
    '-Interface---------------------------------------------------
    'DataTable COMPARTIDOS E INTERCAMBIABLES
    '-MODULOS-------------------------------------------------
    '----------------------------------------------------------


    Public Sub InicmbMotores()
        Try
            ' Fills the motor combo with fixed codes and empty display texts, and passes "E000" to
            ' IniCombo as the starting value.
            Dim ListaMotores As New List(Of controles.comun.cmbItems)
            ListaMotores.Add(New controles.comun.cmbItems("E000", ""))
            ListaMotores.Add(New controles.comun.cmbItems("E044", ""))
            ListaMotores.Add(New controles.comun.cmbItems("E045", ""))
            ListaMotores.Add(New controles.comun.cmbItems("E046", ""))
            ListaMotores.Add(New controles.comun.cmbItems("E016", ""))

            IniCombo(cmbMotor, ListaMotores, "E000")

        Catch ex As Exception
            ' The "VMP" tag is attached to the shared error object before msgError shows it.
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbCalculo()
        ' Index 0 is the flow mode and index 1 is the RS mode. Clearing the items drops the
        ' selection, so setting index 0 raises SelectedIndexChanged and revisaCalculoCaudal resets
        ' the inputs.
        Try
            cmbCalculo.Items.Clear()
            Dim Modo() As String = {"Vzu (m³/h)", "RS"}
            cmbCalculo.Items.AddRange(Modo)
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
    ''' Enables both inputs and zeroes them, then disables the one the chosen mode does not use. For
    ''' example, with index 1 (RS) txtVzu is disabled and stays 0, and txtRs starts at 5.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        txtVzu.Enabled = True
        grRS.Enabled = True
        ' The integer values are converted implicitly to the text "0".
        txtVzu.Text = 0
        txtRs.Text = 0
        'Vzu (m³/h)
        'RS
        If (cmbCalculo.SelectedIndex = 0) Then
            grRS.Enabled = False
        Else
            txtVzu.Enabled = False
            txtRs.Text = 5
        End If

    End Sub


    ''' <summary>
    ''' "Linear" leaves BIM as the only visible item among those listed. "Trimble" hides SD and
    ''' shows BIM, leaving the project, store and documents items as they were. Any other value,
    ''' including the empty default, only hides BIM.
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
                tsSD.Visible = False
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub

    '-Gestion Boton derecho DATA----------------------------------
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Items are matched by control name. Row-based actions run only when the table has
            ' rows and the grid has a current row.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then
                        ' The grid displays the table's DefaultView, so its row index is mapped
                        ' through that view, which already carries the sort and filter, to get the
                        ' same DataRow the user sees.
                        shootVMPQ(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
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
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then reLanza(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsProyecto"
                    If dtReguladores.Rows.Count > 0 AndAlso dgSeleccion.CurrentRow IsNot Nothing Then GrabarLinea(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                Case "tsFicha"
                    ' Only the row count is checked here; InformaVMPRO reads the current row
                    ' itself, inside its own error handler.
                    If dtReguladores.Rows.Count > 0 Then InformaVMPRO()
                    '-----------------------------------------------------------------------------------------------------
                Case "tsAlmacen"
                    If almacenVMPR.getAlmacen.Rows.Count > 0 Then miAlmacen()
                    '-----------------------------------------------------------------------------------------------------
                Case "tsDocumentos"
                    Dim mf As New frmDocumentos("VMP")
                    mf.Show()
                    '-----------------------------------------------------------------------------------------------------
                Case "tsSalir"
                    Me.Close()
                    '-----------------------------------------------------------------------------------------------------
                Case Else
            End Select
        Catch err As datos.Excepcion.clsError
            ' ReseteaCh and GrabarLinea rethrow their errors as clsError, so those errors are
            ' reported here rather than in those methods.
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the form to its starting state: the default picture, an empty result table, fresh
    ''' combos and filter boxes, then an unbound grid. IniCmbCalculo also resets the flow and RS
    ''' fields through the change handler.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            picVMP.Image = rm.GetObject("VMPR")
            tsFicha.Visible = False
            dtReguladores.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""

            IniCmbDiametros()
            IniCmbMaterial()
            IniCmbConexion()
            InicmbDS()
            InicmbMotores()
            IniCmbCalculo()
            trbHtIni()
            clear_txtFiltro()
            limitesForm()
            '-----------------------------------------------------------------------------------------------------
            Botonera.BontonClick(spnInicio.Tag)
            ' Passing Nothing unbinds the grid and hides tsFicha again.
            actDatos(dgSeleccion, Nothing)
            '-----------------------------------------------------------------------------------------------------
            txtVzu.Focus()
        Catch err As datos.Excepcion.clsError
            Throw err
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub InformaVMPRO()
        Try
            ' Opens the datasheet form for the row under the grid cursor, read through the same
            ' DefaultView mapping as the menu actions.
            Dim l As DataRow = dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            Dim mf As Control = New frmFichaREGnew(l, "VMPR")
            '-------------------------------------
            mf.Show()
            mf.BringToFront()
            mf.Focus()
        Catch err As datos.Excepcion.clsError
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A stale or invalid active project id is reset to 0 so that the check below treats it
            ' as missing.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            '-------------------------------------------------------------------------------------------------------------
            If frmContainer.ProActID = 0 Then
                ' With no active project, the user is warned and the project dialog is opened. The
                ' save is abandoned if no project is chosen there.
                Dim mf As New frmAvisoNw(SacaError("202", textosTB), , 0, 1)
                mf.ShowDialog()
                mf.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            '-------------------------------------------------------
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                '-------------------------------------------------------------------------------------------------------------
                'Saco UN Nuevo CODIGO - TEXTO
                Dim Codigo As String = Lin("CODIGO")
                Dim Texto As String = Lin("TEXTO")


                ' The stored price is offered only when an existing line (linProyecto not 0) is
                ' being edited; otherwise the dialog starts at 0.
                Dim dPrecio As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using mf As New frmProyectoLinea(Pos1, Pos2, Codigo, Texto, Observa, Unidades, dPrecio, False, "VMPR", Lin)
                mf.ShowDialog()
                '-------------------------------
                If mf.estado = True Then
                    'Revisa DUPLICADOS para no crearlos
                    If linProyecto <> 0 Then
                        ' When an existing line is being edited, the user is asked whether to
                        ' create a new line instead. Answering Yes unlocks the old line and sets
                        ' linProyecto to 0 before FichaLin is called.
                        Dim msg As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", , 3, 1)
                        msg.ShowDialog()
                        If msg.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        msg.Dispose()
                    End If
                    '-----------------------------------------------------------
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, mf.txtPos1.Text, mf.txtPos2.Text, mf.txtArticulo.Text, mf.txtDescripcion.Text, mf.txtUnidades.Text, mf.txtPrecio.Text, "VMPR", mf.txtObservaciones.Text, "", varios.filaXML(Lin), "", mf.comercialXML)
                    modLineas.setLinea(linProyecto)
                    '-------------------------------------------------------------------------------------------------------------------
                    cosas.revisaLP(Me, llamado)
                    '-------------------------------------------------------------------------------------------------------------------
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' The line could not be locked, so nothing is edited.
                msgError(SacaError("930", textosTB))
            End If
        Catch err As datos.Excepcion.clsError
            Throw err
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza(ByVal l As DataRow)
        Try
            ' The trimmed product code is handed to whichever selector the user picks.
            Dim Sub11 As String = l("CODIGO").ToString.Trim
            Dim aOpc() As String = {SacaError("6002", textosTB), SacaError("6001", textosTB)}
            Dim mf = New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, aOpc)
            mf.ShowDialog()
            ' Yes opens frmRSNM and No opens frmMWSK, each as an MDI child of this form's parent
            ' and given the row through varios.filaDupli. Any other result closes the prompt
            ' without opening anything.
            If mf.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim sd As New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Sub11)
                sd.MdiParent = Me.ParentForm
                sd.Show()
                sd.Focus()
            ElseIf mf.DialogResult = Windows.Forms.DialogResult.No Then
                Dim sd As New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", Sub11)
                sd.MdiParent = Me.ParentForm
                sd.Show()
                sd.Focus()
            End If
            mf.Dispose()
        Catch err As datos.Excepcion.clsError
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Calcula()
        Try
            ' Clears the old results and paints the status text before the model computation runs.
            dtReguladores.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()

            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------
            'Revisar FICHA------------------------------------------------------------------------------------------------------------------------------------------------------
            Call fichaRevisada()
            '-------------------------------------
            iModel = New ZenvaLio.Reguladores.clsVMP
            iModel.Idioma = idioma
            iModel.Modelo = "VMPR"
            iModel.Material = cmbMaterial.SelectedValue
            iModel.Conexion = cmbConexion.SelectedValue
            iModel.DS = cmbDS.SelectedValue
            iModel.Motor = cmbMotor.SelectedValue
            iModel.VZU = txtVzu.Text
            iModel.VK = txtRs.Text
            iModel.AP = txtApt.Text

            iModel.Diametro = cmbNW.SelectedItem
            iModel.DiametroX = 0
            ' A sound limit of 0 or less means no limit, so the field's maximum is used instead.
            ' For example, txtLwaST "0" sends txtLwaST.limiteMaximo.
            iModel.LwaST = IIf(txtLwaST.Text > 0, txtLwaST.Text, txtLwaST.limiteMaximo)
            iModel.LwaAB = IIf(txtLwaAB.Text > 0, txtLwaAB.Text, txtLwaAB.limiteMaximo)
            iModel.limitesVk = {txtRs.limiteMinimo, txtRs.limiteMaximo}

            ' Iniciame must run before llenaModelos, and getModelos is read only after both.
            iModel.Iniciame()
            iModel.llenaModelos()

            ' The filter is saved before the table is replaced, because the new table brings its
            ' own DefaultView without that filter.
            Dim sFilter As String = dtReguladores.DefaultView.RowFilter
            dtReguladores = iModel.getModelos

            ' If the saved filter cannot be reapplied to the new table, the filter message and the
            ' filter are cleared.
            If rFiltro(sFilter, dtReguladores) = False Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            '===============================================================================================================================================================================		
            '"NO se alcanza la presion minima"
            If iModel.PresionMinima Then
                msgError(SacaError("5271", textosTB))
            End If
            '================================================================================================================================================================================
            '======================
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtReguladores.DefaultView.Count)
            '======================
            'No hay datos con los filtros asignados
            If dtReguladores.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            actDatos(dgSeleccion, dtReguladores)
        Catch err As datos.Excepcion.clsError
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootVMPQ(ByVal l As DataRow)
        Try
            ' Copies the row's columns into the BIM data point, with the air throw fixed to
            ' "intake".
            Dim vmprdataPoint = New VMPRDataPointDTO
            vmprdataPoint.Type = l("CODIGO")
            vmprdataPoint.AirThrow = "intake"
            vmprdataPoint.Motor = l("MOTOR")
            vmprdataPoint.Ductconnection = l("CONEXION")
            vmprdataPoint.DS = l("DS")
            vmprdataPoint.Material = l("MATERIAL")
            vmprdataPoint.NW = l("D")
            vmprdataPoint.AirFlow = l("VZU")
            vmprdataPoint.PressureLoss = l("AP")
            vmprdataPoint.SoundLevel = l("LWAst")

            Dim vmprbimService = New VMPRBimService
            With vmprbimService
                .withBIMTrimble = withBIMTrimble
                .idioma = idioma
                .dPoint = vmprdataPoint
                ' Export is attempted only when the service reports both GEO lines and limits.
                ' Because Or evaluates both sides, both properties are always read.
                If vmprbimService.HasGEOLines = False Or vmprbimService.HasLimits = False Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If
                Try
                    Dim urlExport = vmprbimService.CreateExport(vmprbimService.dPoint.Type)
                    ' A copy of the export is saved to the temp folder before it is sent out
                    ' through the Linear output.
                    ServicioGlobal.saveBIMtest(vmprbimService.dPoint.Type, urlExport, rutaTemp)
                    ServicioGlobal.OutBIM(urlExport, withBIMLinear)
                Catch ex As Exception
                    ' Failures are classified only by the message text. String.Contains is
                    ' case-sensitive regardless of Option Compare Text.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If
                End Try
            End With

        Catch err As datos.Excepcion.clsError
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal tabla As DataTable)
        Try
            ' The datasheet item is shown only when there are rows to select.
            tsFicha.Visible = Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0
            Estilo(dgw)
            '--------------------------------------------------------------
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            ' Binding errors are shown directly in a message box instead of going through
            ' msgError.
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
