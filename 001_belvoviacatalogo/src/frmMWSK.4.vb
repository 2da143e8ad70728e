' Handles the form's toolbar commands and the actions they run on the selected result row:
' calculating models, resetting inputs, showing limits, and opening stock, datasheet, duplicate
' and project-line windows. Calcula builds a ClsMWSK from the input controls, runs llenaModelos
' once for each checked execution item, and binds the resulting table to dgModels. The row-based
' actions then read that table through its DefaultView, so they get the row shown in the grid.
' Option Compare Text makes string comparisons here case-insensitive, including the Select Case on
' item names. clsError exceptions are shown as they are; other exceptions are wrapped in objError
' with a context label.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports PelnoNia.Silenciadores
Imports PelnoNia.Silenciadores.DTOs

Partial Public Class frmMWSK
    Inherits belvovia.controles.frmBaseA


    ''' <summary>
    ''' Dispatches on the clicked item's name. Row commands run only when the table has rows and the
    ''' grid has a current row. The grid index goes through DefaultView so that a sorted or filtered
    ''' grid still gives the displayed row. Unmatched names do nothing.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootMWSK(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsInfo" : showlimits()
                Case "tsCalculo" : cierratodo() : Calcula()
                Case "tsReset" : resetForm()

                Case "tsFiltroSi" : FiltroSi()
                Case "tsFiltroNo" : FILTRO()

                Case "tsSD" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then reLanza(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsProyecto" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaSD(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                ' Opens the stock window only when the stock table has at least one row.
                Case "tsAlmacen" : If almacenSD.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos" : With New frmDocumentos("MWS") : .Show() : End With
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' With no project (Proyecto = 0), an open frmAlmSD child for "SD" is restored and focused
    ''' instead of opening a second one, and the method exits at the first match. If none is found,
    ''' a new non-modal window is opened. With a project set, a modal instance with the extra
    ''' argument 9 is opened and disposed once it closes.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each FForm As Form In Me.MdiParent.MdiChildren
                If TypeOf FForm Is frmAlmSD AndAlso DirectCast(FForm, frmAlmSD).miProducto = "SD" Then
                    With DirectCast(FForm, frmAlmSD)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With

                    Exit Sub
                End If
            Next
            With New frmAlmSD(almacenSD.getAlmacen, "SD")
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With

        Else
            With New frmAlmSD(almacenSD.getAlmacen, "SD", 9) : .ShowDialog() : .Focus() : .Dispose() : End With
        End If
    End Sub
    ''' <summary>
    ''' Asks the user which window to duplicate into. Yes opens a frmRSNM and No opens a new
    ''' frmMWSK; both are seeded with filaDupli(l) and the row's trimmed CODIGO. Any other result
    ''' opens nothing. DialogResult is read before the dialog is disposed.
    ''' </summary>
    Private Sub reLanza(ByVal l As DataRow)
        Try

            Dim CodigoEntrada As String = l("CODIGO").ToString.Trim

            Dim ELocal() As String = {SacaError("6002", textosTB), SacaError("6001", textosTB)}
            Dim frmAvisoNw = New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, ELocal) : frmAvisoNw.ShowDialog()
            If frmAvisoNw.DialogResult = DialogResult.Yes Then
                With New frmRSNM(filaDupli(l), Me, , , , , , , , CodigoEntrada)
                    .MdiParent = Me.ParentForm
                    .Show()
                    .Focus()
                End With

            ElseIf frmAvisoNw.DialogResult = DialogResult.No Then
                With New frmMWSK(filaDupli(l), Me, , , , , , , , CodigoEntrada)
                    .MdiParent = Me.ParentForm
                    .Show()
                    .Focus()
                End With

            End If

            frmAvisoNw.Dispose()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try


    End Sub

    ''' <summary>
    ''' misCeldas becomes NUMCELDAS and defaults to 0. Previous results are cleared and the filter
    ''' is reset before the run. spnInicio is disabled for the duration and re-enabled in Finally.
    ''' </summary>
    Private Sub Calcula(Optional ByVal misCeldas As Integer = 0)
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB) : msjFiltro.Text = ""
            FILTRO() : Refresh()
            fichaRevisada()
            revisarControl(spnInicio, False)
            iModel = New ClsMWSK With {.Idioma = _idioma} : With iModel
                .Tipo = cmbTipo.SelectedValue
                .Atenuaciones = New LwaDTO With {.F63 = txt63AT.Text, .F125 = txt125AT.Text, .F250 = txt250AT.Text, .F500 = txt500AT.Text, .F1000 = txt1000AT.Text, .F2000 = txt2000at.Text, .F4000 = txt4000AT.Text, .F8000 = txt8000AT.Text}
                .Celda100 = chk100.CheckState : .Celda200 = chk200.CheckState : .salto = cmbSalto.SelectedValue : .Material = cmbMaterial.SelectedValue
                .Barniz = cmbBarniz.SelectedValue
                If cmbTipo.SelectedValue = "MWS" Then
                    .Marco = cmbMarco.SelectedValue
                End If
                ' Origen is set to "Programm" only when txtDBAI is positive and Origen is still
                ' empty; once set, later calls keep it.
                If txtDBAI.Text > 0 And Origen = "" Then Origen = "Programm"
                ' Each index is 0 when nothing is selected, 1 when the typed dimension is zero,
                ' and otherwise the list index. For example, lstB index 3 with txtB = 0 gives
                ' BaseX = 1, while txtB = 500 gives BaseX = 3.
                .Origen = Origen : .BaseX = IIf(lstB.SelectedIndex < 0, 0, IIf(txtB.Text = 0, 1, lstB.SelectedIndex))
                .AlturaX = IIf(lstH.SelectedIndex < 0, 0, IIf(txtH.Text = 0, 1, lstH.SelectedIndex))
                .LongX = IIf(lstL.SelectedIndex < 0, 0, IIf(cmbL.Text = 0, 1, lstL.SelectedIndex))
                ' A zero dimension is replaced by the control's upper limit; for length, by the
                ' last cmbL item. IIf evaluates both branches, so cmbL must hold at least one item
                ' even when a length is typed.
                .Base = IIf(txtB.Text > 0, txtB.Text, txtB.limiteMaximo) : .Altura = IIf(txtH.Text > 0, txtH.Text, txtH.limiteMaximo) : .Longitud = IIf(cmbL.Text > 0, cmbL.Text, cmbL.Items(cmbL.Items.Count - 1))
                ' The same rule applies to the flow and level inputs: a zero entry passes the
                ' control's limiteMaximo instead.
                .VC = IIf(txtVc.Text > 0, txtVc.Text, txtVc.limiteMaximo) : .VS = IIf(txtVs.Text > 0, txtVs.Text, txtVs.limiteMaximo) : .VZU = IIf(txtVzu.Text > 0, txtVzu.Text, txtVzu.limiteMaximo) : .APT = IIf(txtApt.Text > 0, txtApt.Text, txtApt.limiteMaximo) : .LWA = IIf(txtLwa.Text > 0, txtLwa.Text, txtLwa.limiteMaximo)
                .S = 200
                ' The cell limit is 16 when withBIM is set and 0 otherwise.
                .NUMCELDAS = misCeldas : .LIMCELDAS = If(withBIM, 16, 0) : .CeldaAero = chkAero.Checked

                .Potencia = txtPOI.Text
                ' Inicial is assigned only if at least one of the eight octave-band initial values
                ' is nonzero; with all zeros it is left unset here.
                If CDbl(txt63i.Text) <> 0 OrElse CDbl(txt125i.Text) <> 0 OrElse CDbl(txt250i.Text) <> 0 OrElse CDbl(txt500i.Text) <> 0 OrElse CDbl(txt1000i.Text) <> 0 OrElse CDbl(txt2000i.Text) <> 0 OrElse CDbl(txt4000i.Text) <> 0 OrElse CDbl(txt8000i.Text) <> 0 Then .Inicial = New LwaDTO With {.F63 = txt63i.Text, .F125 = txt125i.Text, .F250 = txt250i.Text, .F500 = txt500i.Text, .F1000 = txt1000i.Text, .F2000 = txt2000i.Text, .F4000 = txt4000i.Text, .F8000 = txt8000i.Text}

                .Calculo = cmbCalculo.SelectedValue

                If NBSaction Then
                    .NBScode = NBScode
                End If

                ' Iniciame runs first because Total is read right after it. The progress maximum
                ' is Total times the number of checked execution items, since llenaModelos runs
                ' once per item. For example, Total 40 with 3 items checked gives 120. miTecla is
                ' reset and timer t started before the loop.
                .Iniciame() : tsPB.Value = 0 : tsPB.Maximum = .Total * cmbEjecucion.CheckedItems.Count : miTecla = False : t.Enabled = True : tsPB.Visible = True : tsStop.Visible = True
                ' Each checked item sets Modelo to its ID before filling, so results build up
                ' across items until getModelos is read below.
                For Each ch In cmbEjecucion.CheckedItems
                    .Modelo = ch.ID
                    .llenaModelos(Me)
                Next
                t.Enabled = False : tsPB.Visible = False : tsStop.Visible = False : dtModels = .getModelos
                msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)

                ' When no model fits and the calculation proposes a power oPotencia1, the user can
                ' accept it. txtPOI is then overwritten and Calcula runs again with misCeldas back
                ' at 0. Otherwise an exception with message 5204 is thrown and shown by the
                ' handler below.
                If dtModels.Rows.Count = 0 Then
                    If iModel.oPotencia1 <> 0 Then
                        Dim aviso = New belvovia.controles.frmAvisoNw(SacaError("5207", textosTB) & " dB(A) = " & iModel.oPotencia1 & "  ?", "", 1, 1) : If aviso.ShowDialog = DialogResult.Yes Then txtPOI.Text = iModel.oPotencia1 : Calcula()
                        aviso.Dispose()
                    Else
                        Throw New Exception(SacaError("5204", textosTB))
                    End If
                Else
                    actDatos(dgModels, dtModels)
                End If
            End With

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Silenciadores"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            ' Runs even after an exception, and also at the end of each nested call, so the start
            ' control is re-enabled and the progress items hidden. In NBS mode the four option
            ' controls stay locked.
            revisarControl(spnInicio, True)
            If NBSaction Then
                chkAero.Enabled = False
                cmbMaterial.Enabled = False
                cmbBarniz.Enabled = False
                cmbMarco.Enabled = False
            End If
            t.Enabled = False : tsPB.Visible = False : tsStop.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Gathers every mCaja in pnVars whose name starts with "txt", plus txtB, txtH and four boxes
    ''' built here. The length box takes its minimum from cmbL.Items(1) and its maximum from the
    ''' last item, so cmbL needs at least two items. The limits window is non-modal.
    ''' </summary>
    Public Sub showlimits()
        Dim NewMcaj As New mCaja With {.Name = "txtL", .limiteMinimo = cmbL.Items(1), .limiteMaximo = cmbL.Items(cmbL.Items.Count - 1)}
        Dim AN30 As New mCaja With {.Name = "txtK"}
        Dim AN40 As New mCaja With {.Name = "txtKa"}
        Dim AN120 As New mCaja With {.Name = "txtS"}


        Dim lista As New List(Of mCaja)
        For Each yoctrl As Control In pnVars.Controls
            If TypeOf yoctrl Is mCaja AndAlso yoctrl.Name.StartsWith("txt") Then lista.Add(DirectCast(yoctrl, mCaja))
        Next

        lista.Add(txtB) : lista.Add(txtH) : lista.Add(NewMcaj) : lista.Add(AN30) : lista.Add(AN40) : lista.Add(AN120)

        Dim frmLimitesnew = New frmLimitesSDnew(lista, cmbTipo.SelectedValue)
        frmLimitesnew.Show() : frmLimitesnew.BringToFront() : frmLimitesnew.Focus()

    End Sub

    ''' <summary>
    ''' Order matters: data and filters are cleared first, list selections set to index 0 (each list
    ''' must be non-empty), and combos rebuilt. Numeric boxes are zeroed in their display formats
    ''' before the start button state, the grid binding and the form limits are refreshed.
    ''' </summary>
    Public Sub resetForm()
        miTecla = False
        clearAT() : clearRI()
        dtModels.Clear() : dgModels.Refresh()
        msjTotal.Text = "" : msjFiltro.Text = "" : FILTRO() : lstB.SelectedIndex = 0 : lstH.SelectedIndex = 0 : lstL.SelectedIndex = 0
        chk100.Checked = True : chk200.Checked = True : chkAero.Checked = True
        ' The execution list is initialised with "MB" in NBS mode and with an empty string
        ' otherwise.
        IniCmbTipo() : IniCmbEjecucion(If(NBSaction, "MB", "")) : IniCmbL() : IniCmbMaterial() : IniCmbPintura() : IniCmbMarco() : IniCmbSalto() : IniCmbCalculo()
        txtB.Text = Format(0, "#,##0") : txtH.Text = Format(0, "#,##0") : txtVzu.Text = Format(0, "#,##0") : txtApt.Text = Format(0, "##0")
        txtVc.Text = Format(0, "#0.0") : txtVs.Text = Format(0, "#0.0") : txtLwa.Text = Format(0, "##0")
        Botonera.BontonClick(spnInicio.Tag) : actDatos(dgModels, Nothing)
        limitesForm()
        If NBSaction Then
            chkAero.Enabled = False
            cmbMaterial.Enabled = False
            cmbBarniz.Enabled = False
            cmbMarco.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a non-modal datasheet window for the given row.
    ''' </summary>
    Private Sub InformaSD(ByVal l As DataRow)
        Try
            Dim frmShowCon = New frmFichaSDnew(l, "SD") : frmShowCon.Show() : frmShowCon.BringToFront() : frmShowCon.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Ensures there is a valid active project first: an invalid ID is reset to 0, and with 0 the
    ''' user is warned and offered the project dialog. The method returns if still no project is
    ''' chosen. The line is edited only if the lock succeeds, and the inner Finally releases it
    ''' whether or not anything is saved. Errors are rethrown for the caller to show.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try

            If modProyecto.okProyecto(frmContainer.ProActID) = False Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                Dim aviso = New frmAvisoNw(SacaError("202", textosTB), "", 0) : aviso.ShowDialog() : aviso.Dispose() : cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Art As String = Lin("CODIGO")
                Dim Des As String = Lin("TEXTO")
                ' A price is carried over only when an existing line is being edited; a new line
                ' starts at 0.
                Dim Pre As Double = IIf(linProyecto <> 0, precio, 0)

                ' For TIPO "MWK" the row is not passed to the editor, and no commercial XML is
                ' saved below.
                With New frmProyectoLinea(Pos1, Pos2, Art, Des, Observa, Unidades, Pre, , Lin("TIPO"), If(Lin("TIPO") = "MWK", Nothing, Lin))
                    .ShowDialog()
                    If .estado Then
                        If linProyecto <> 0 Then
                            ' When editing an existing line, Yes unlocks that line and sets
                            ' linProyecto to 0, so FichaLin receives 0 instead of the existing
                            ' line number.
                            Dim aviso = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1) : aviso.ShowDialog()
                            If aviso.DialogResult = DialogResult.Yes Then modLineas.unlockLinea(frmContainer.ProActID, linProyecto) : linProyecto = 0
                            aviso.Dispose()
                        End If
                        modLineas.FichaLin(linProyecto, frmContainer.ProActID, .txtPos1.Text, .txtPos2.Text, .txtArticulo.Text, .txtDescripcion.Text, .txtUnidades.Text, .txtPrecio.Text, Lin("TIPO").ToString.Trim, .txtObservaciones.Text, "", filaXML(Lin), "", IIf(Lin("TIPO") = "MWK", "", .comercialXML))
                        modLineas.setLinea(linProyecto)
                        cosas.revisaLP(Me)
                    End If
                    .Dispose()
                End With
                Finally
                ' Unlocks using linProyecto as it stands here, which may already have been set to
                ' 0 above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As clsError
            ' Rethrown instead of shown, so menu_ItemClicked displays it.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub
End Class
