' Drives a diffuser selection screen in which toolbar clicks dispatch to calculation, filtering,
' reset, record sheet, project-line saving and BIM export. Calcula copies the combo and text
' inputs into a new clsDAV model, takes its result table, keeps the previous row filter when it
' still applies, and binds the table through actDatos. Actions on a selected result read the row
' from dtModels.DefaultView at the grid's current row index, so the grid must show the same sorted
' and filtered view. miNW and miNwCode are used once by the next calculation and then cleared.
' Option Compare Text makes the = and Select Case string comparisons case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports ZenlaTo.Difusores
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.[TextBox]
Imports belvovia.catalogo.cosas
Imports belvovia.varios
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs

Partial Public Class frmDAV
    Inherits controles.frmBaseA

    ''' <summary>
    ''' "Linear" shows the BIM button and hides the conforming, project, storage and documents
    ''' buttons. "Trimble" only shows the BIM button and label, leaving the other buttons as they
    ''' are. Any other value, including the empty default, hides the BIM button and label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)

            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case Else : tsBIM.Visible = False : lblBIMPlenum.Visible = False
        End Select
    End Sub


    ''' <summary>
    ''' Dispatches on the clicked item's Name. Each row action first checks that the table has rows
    ''' and the grid has a current row, then maps the grid index through DefaultView so it gets the
    ''' row as displayed.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If Me.dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootDAV(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsInfo" : Me.showlimits()
                Case "tsCalculo" : Calcula()
                Case "tsReset" : resetForm()
                Case "tsFiltroSi" : FiltroSi()
                Case "tsFiltroNo" : FILTRO(String.Empty, "")
                Case "tsConfor" : reLanza()
                Case "tsProyecto" : If dtModels.Rows.Count > 0 AndAlso Me.dgModels.CurrentRow IsNot Nothing Then GrabarLinea(Me.dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row)
                Case "tsFicha" : If dtModels.Rows.Count > 0 AndAlso Me.dgModels.CurrentRow IsNot Nothing Then InformaDAV(Me.dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen" : If Me.almacenDAV.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim f As New frmDocumentos("DAV")
                    f.Show()
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            ' Other exceptions are wrapped in the shared objError, tagged "DAV", so that msgError
            ' reports them the same way as clsError.
            objError.MsgAnexo = "DAV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected cosas As clsCosas

    Protected almacenDAV As clsDIFalmacen
    Protected iModel As ZenlaTo.Difusores.IDifusores
    Dim dtModels As DataTable
    Protected modProyecto As clsProyecto
    Protected modLineas As clsLineas

    Dim Pos1 As String
    Dim Pos2 As String
    Dim Observa As String
    Dim linProyecto As Integer
    Dim Unidades As Integer
    Dim precio As Integer
    Dim llamado As System.Windows.Forms.Form

    ''' <summary>
    ''' miNW and miNwCode are passed to the next Calcula and reset there, so they affect one
    ''' calculation only.
    ''' </summary>
    Private miNW As Integer
    Private miNwCode As String
    Private _nwCode As Boolean 'si es true, lo sacamos de la tabla de NW pendientes de procesar

    ''' <summary>
    ''' Joined with commas into DefaultView.Sort by actDatos, so each entry must be a sort
    ''' expression on a column of the result table.
    ''' </summary>
    Dim misFiltros As String()
    Private _idioma As String

    ''' <summary>
    ''' Collects the mCaja controls in pnCalculo whose names start with "txt". It passes them with
    ''' the selected air value to the limits form, which opens as a child of this form's parent.
    ''' </summary>
    Public Sub showlimits()
        Dim lt As List(Of mCaja)
        lt = New List(Of mCaja)
        For Each co As Control In pnCalculo.Controls
            If TypeOf co Is mCaja AndAlso co.Name.StartsWith("txt") Then lt.Add(CType(co, mCaja))
        Next

        Dim l As New frmLimitesNew(lt, "DAV", CType(cmbAire.SelectedValue, String))
        l.MdiParent = Me.ParentForm
        l.Show()
    End Sub

    Private Sub lanzaPL(estalinea As DataRow, Optional ByVal disposicion As String = "")
    End Sub

    ''' <summary>
    ''' Clears results and filter, reinitialises values and all five combos, and clicks the button
    ''' whose key is stored in spnInicio.Tag. It then rebinds the grid to Nothing (actDatos skips
    ''' sorting for Nothing) and reapplies the form limits.
    ''' </summary>
    Public Sub resetForm()
        Me.dtModels.Clear()
        Me.dgModels.Refresh()
        Me.msjTotal.Text = ""
        Me.msjFiltro.Text = ""
        Me.FILTRO(String.Empty, String.Empty)
        iniValues()
        Me.IniCmbTipo()
        Me.IniCmbEjecucion()
        Me.IniCmbAire()
        Me.IniCmbCompuerta()
        Me.IniCmbTemperatura()
        Me.Botonera.BontonClick(CType(Me.spnInicio.Tag, String))
        Me.actDatos(dgModels, Nothing)
        Me.limitesForm()
    End Sub

    Private Sub InformaDAV(L As DataRow)
        Try
            ' The sheet opens only when codeRefresh accepts the row for the current _nwCode
            ' setting.
            If Not codeRefresh(L, _nwCode) Then Exit Sub
            Dim f As Control
            f = New frmFichaDifusorCompleta(L, "DAV")
            f.Show()
            f.BringToFront()
            f.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure a valid active project exists. An invalid id is reset to 0, the user is warned
    ''' and the project dialog opens, and the method stops if no project was chosen. The line is
    ''' then locked, edited and written, and the Finally block unlocks it whether or not the edit
    ''' succeeds.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            If modProyecto.okProyecto(frmContainer.ProActID) = False Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim av As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                av.ShowDialog()
                av.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' codeRefresh is checked against the grid's current row, while the dialog data comes
            ' from Lin.
            Dim L As DataRow = dtModels.DefaultView(Me.dgModels.CurrentRow.Index).Row
            If Not codeRefresh(L, _nwCode) Then Exit Sub

            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Cod As String = CStr(Lin("CODIGO"))
                Dim Texto As String = CStr(Lin("TEXTO"))

                ' The stored price is carried only when an existing line is being edited. For
                ' example, linProyecto = 0 gives a Package1 of 0.
                Dim Package1 As Double = CDbl(IIf(linProyecto <> 0, CDbl(precio), 0))

                Using frmD1025 As New frmProyectoLinea(Pos1, Pos2, Cod, Texto,
                                                     Observa, Unidades, Package1, False, "DAV", Lin)
                frmD1025.ShowDialog()
                If frmD1025.estado Then
                    If linProyecto <> 0 Then
                        Using L1125 As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            L1125.ShowDialog()
                            If L1125.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' The values come from the dialog's text boxes. Units and price go through
                    ' CDbl, so non-numeric text throws and reaches the outer handler.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmD1025.txtPos1.Text, frmD1025.txtPos2.Text,
                                         frmD1025.txtArticulo.Text, frmD1025.txtDescripcion.Text, CDbl(frmD1025.txtUnidades.Text),
                                         CDbl(frmD1025.txtPrecio.Text), "DAV", frmD1025.txtObservaciones.Text, "", filaXML(Lin),
                                         "", frmD1025.comercialXML)

                    modLineas.setLinea(linProyecto)

                    ' Runs after the line is written so the project view can reflect it.
                    cosas.revisaLP(Me, llamado)
                End If

                End Using
                Finally
                'UNLOCK
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' The lock failed, so the user gets message 930 and nothing is edited.
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As clsError
            ' Rethrows instead of showing the error, which leaves reporting to menu_ItemClicked.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim f As Control
            f = New frmComfort
            f.Show()
            f.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a progress message and repaints before the model runs, so the message is visible
    ''' during the calculation.
    ''' </summary>
    Private Sub Calcula()
        Dim filtroAnterior As String
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()

            iModel = New clsDAV
            iModel.Idioma = _idioma

            Me.fichaRevisada()
            ' Type and execution are joined with a hyphen. For example, type "A" with execution
            ' "B" gives "A-B".
            iModel.TIPO = CStr(cmbTipo.SelectedValue & "-" & Me.cmbEjecucion.SelectedValue)
            iModel.NW = miNW : miNW = 0
            iModel.Aire = CStr(cmbAire.SelectedValue)
            iModel.Compuerta = CStr(cmbCompuerta.SelectedValue)
            iModel.Temperatura = CStr(cmbTemperatura.SelectedValue)
            ' CInt and CDbl throw on empty or non-numeric input, and the outer handler reports
            ' this through objError.
            iModel.VZU = CInt(txtVZU.Text)
            iModel.LWA = CDbl(txtLWA.Text)
            iModel.APT = CDbl(txtAPT.Text)
            iModel.X = CDbl(txtX.Text)
            iModel.Vmax = CDbl(txtVMAX.Text)
            iModel.Atoh = CDbl(txtATH.Text)
            iModel.Atok = CDbl(txtATK.Text)
            iModel.Yh = CDbl(txtYH.Text)
            iModel.EH = CDbl(txtEH.Text)
            iModel.Xa = CDbl(txtXa.Text)
            iModel.I = CDbl(txtI.Text)
            iModel.Tv = CDbl(txtTV.Text)
            ' Falls back to codigoOn when no pending code was set, then clears the pending code.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn, miNwCode) : miNwCode = ""
            iModel.misModelos()
            ' The filter is read before dtModels is replaced, because the new table comes with its
            ' own default view.
            filtroAnterior = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            ' If the old filter cannot be applied to the new results, the filter and its message
            ' are cleared.
            If Not rFiltro(filtroAnterior, dtModels) Then
                msjFiltro.Text = ""
                FILTRO(String.Empty, String.Empty)
            End If
            msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.DefaultView.Count}"
            ' An empty result throws after the count message is set. actDatos is then skipped, so
            ' the grid stays bound to the table cleared at the start.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DAV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a BIM data point from the selected row's columns and sends the export only if the
    ''' service reports both geometry lines and limits.
    ''' </summary>
    Private Sub shootDAV(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim myDatapoint = New DAVDataPointDTO
            myDatapoint.Type = l("CODIGO")
            myDatapoint.NW = l("NW")
            ' Under Option Compare Text, "Z" or "z" maps to intake. Every other value maps to
            ' outtake.
            myDatapoint.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            myDatapoint.OpenDamper = l("COMPUERTA")
            myDatapoint.AirFlow = l("VZU")
            myDatapoint.PressureLoss = l("APT")
            myDatapoint.SoundLevel = l("LWA")
            myDatapoint.Accesory = l("SK_CODIGO")

            Dim myService = New DAVBimService With {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = myDatapoint
            }

            If Not myService.HasGEOLines() Or Not myService.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            ' Export failures are shown as messages without stopping the form. A message
            ' containing "BIM" is reported as a data problem, and any other as a communication
            ' problem.
            Try
                Dim sData = myService.CreateExport(myService.dPoint.Type)
                ' A copy of the export is saved to rutaTemp before it is sent out through OutBIM.
                ServicioGlobal.saveBIMtest(myService.dPoint.Type, sData, rutaTemp)
                ServicioGlobal.OutBIM(sData, withBIMLinear)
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
    ''' Sorts only a table that is not Nothing and has rows. It applies the grid style, binds the
    ''' table and forces a repaint. Any failure is shown in a message box and is not passed up.
    ''' </summary>
    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", Me.misFiltros)
            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
