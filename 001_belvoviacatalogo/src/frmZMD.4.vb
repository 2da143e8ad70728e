' Drives the ZMD diffuser selection form: it tracks the text boxes of pnDimension as entries of
' misCuadros, runs the model calculation and lets the user save, report or browse the results. The
' toolbar handler sends each button to one routine. Calcula copies the option buttons and text
' boxes into a new clsZMD, runs misModelos and replaces dtDifusores. The grid routines then read
' the row at dgSeleccion.CurrentRowIndex. llenaCua reads modelos.campofuncion, so modelos must
' exist before it runs, and resetCua then walks the camfor table it fills.
Option Compare Text

Imports System.Collections
Imports ZenlaTo
Imports ZenlaTo.Difusores
Imports QuaviLia
Imports GalvaVia

Partial Public Class frmZMD
    Inherits controles.frmBase

    ''' <summary>
    ''' Walks every entry of misCuadros and sets Enabled on its x. For example, e False with b True
    ''' disables it, e True enables it whatever b and c are, and all three False enables it.
    ''' </summary>
    Public Sub revisa()
        Try
            Dim miHash As IDictionaryEnumerator = misCuadros.GetEnumerator
            While miHash.MoveNext
                Dim mCua As DictionaryEntry = miHash.Current
                If Not IsNothing(mCua.Value.x) Then
                    If mCua.Value.e <> True And (mCua.Value.b = True Or mCua.Value.c = True) Then
                        mCua.Value.x.Enabled = False
                    Else
                        mCua.Value.x.Enabled = True
                    End If
                End If
            End While
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly)
        End Try
    End Sub
    Public Sub llenaCua()
        Try
            ' Only TextBox children are registered, each keyed by its Tag in upper case, so every
            ' text box in pnDimension needs a Tag. A missing Tag fails on ToString, which jumps to
            ' the handler, skips the rest of the loop and leaves camfor unset.
            For Each ot As Windows.Forms.Control In pnDimension.Controls
                If TypeOf ot Is TextBox Then
                    Dim mcu As New cuadro
                    mcu.mete(ot.Tag.ToString.ToUpper, False, False, False, ot)
                    misCuadros.Add(ot.Tag.ToString.ToUpper, mcu)
                End If
            Next
            camfor = modelos.campofuncion("ZMD")
        Catch ex As Exception

            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub resetCua()
        Try
            For Each miRow As DataRow In camfor.Rows
                ' Each row's "cuadro" value must be a key already added by llenaCua, so llenaCua
                ' has to run first.
                Dim mCua As cuadro = misCuadros.Item(miRow("cuadro"))
                ' Keeps the stored name, e and x, and passes False for the two middle flags.
                mCua.mete(mCua.nombre, mCua.e, False, False, mCua.x)
                ' Writing the entry back keeps the change even if cuadro is a value type, where
                ' the lookup would only hand back a copy.
                misCuadros.Item(miRow("cuadro")) = mCua
            Next

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly)
        End Try
    End Sub
    Protected Sub tbTecnico_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbTecnico.ButtonClick
        Dim index As Integer
        Try

            index = tbTecnico.Buttons.IndexOf(e.Button)
            ' The cases follow the button position in tbTecnico.Buttons, so adding or reordering
            ' buttons shifts them. Positions not listed do nothing.
            Select Case index
                Case 0
                    Dim thsh As New Hashtable
                    For Each it As Control In pnDimension.Controls
                        ' Only visible controls whose name starts with "txt" go to the limits
                        ' form, with the name used as both key and value.
                        If it.Name.StartsWith("txt") And it.Visible Then
                            thsh.Add(it.Name, it.Name)
                        End If
                    Next
                    Dim newLim As New frmLimitesDif(thsh, "ZMD", xlimites) With {.MdiParent = Me.ParentForm}
                    newLim.Show()
                Case 2
                    Calcula()
                Case 3
                    ReseteaCh()
                Case 5
                    FiltroSi()
                Case 6
                    FILTRO("", "")
                Case 8
                    Dim ayuda As New frmComfort()
                    ayuda.Show()
                Case 9
                    ' GRABAR LA SELECCIÓN AL PROYECTO, INFORMARLO
                    If dtDifusores.Rows.Count > 0 Then
                        ' CurrentRowIndex indexes the DefaultView, so the saved row is the one
                        ' shown in the grid under its current sort and filter.
                        GrabarLinea(dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                    End If
                Case 10
                    If dtDifusores.Rows.Count > 0 Then
                        InformaZMD()
                    End If
                Case 11
                    ' The store window opens only when almacenZMD holds at least one row.
                    If almacenZMD.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case 12
                    Dim comFt As New frmDocumentos("ZMD")
                    comFt.Show()
                Case 14

                    Me.Close()
            End Select

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Silenciadores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Puts the form back to its starting state. It clears the counter and filter, picks ZMD-100
    ''' and Frio, and replays the start button through Botonera. Errors are rethrown as clsError so
    ''' that the toolbar handler reports them.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            lblContador.Text = ""
            lblFiltroText.Text = ""
            FILTRO("", "")
            clear_txtFiltro()
            clear_taFiltro()
            limitesForm()
            btnZMD100.Checked = True
            btnFrio.Checked = True
            Botonera.BontonClick(spnInicio.Tag)
            txtVzu.Focus()
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub InformaZMD()
        Try
            Dim informa As Control = New frmFichaDifusorCompleta(dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row, "ZMD")
            informa.Show()
            informa.BringToFront()
            informa.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' An active project id that no longer checks out is reset to 0. The user is then
            ' warned and asked to open a project, and saving stops if none is chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim frmAviso As New controles.frmAvisoNw(SacaError("202", controles.superFrm.textosTB))
                frmAviso.ShowDialog()
                frmAviso.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Exit Sub
                End If
            End If
            ' The line is locked before the edit dialog, and the Finally block releases it whether
            ' or not the user confirms. If locking fails, only the 930 message is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then 'bloqueamos registro
                Try
                ' creaCd returns the article code at index 0 and the description at index 1. It is
                ' called once for each.
                Dim opart As String = almacenZMD.creaCd(Lin)(0)
                Dim odesc As String = almacenZMD.creaCd(Lin)(1)
                ' The stored price is offered only when an existing project line is being edited;
                ' a new line starts at 0.
                Dim oprecio As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using actForm As New frmProyectoLinea(Pos1, Pos2, opart, odesc, Observa, Unidades, oprecio, False, "ZMD", Lin)
                actForm.ShowDialog()
                If actForm.estado Then
                    If linProyecto <> 0 Then
                        Dim myform As System.Windows.Forms.Form
                        myform = New controles.frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) & "?", , 3, 1)
                        myform.ShowDialog()
                        ' Answering Yes unlocks the current line and sets linProyecto to 0, so
                        ' FichaLin receives 0 rather than the existing line number.
                        If myform.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        myform.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, _
                                      actForm.txtPos1.Text, _
                                      actForm.txtPos2.Text, _
                                      actForm.txtArticulo.Text, _
                                      actForm.txtDescripcion.Text, _
                                      actForm.txtUnidades.Text, _
                                      actForm.txtPrecio.Text, _
                                      "ZMD", _
                                      actForm.txtObservaciones.Text, "", _
                                      varios.filaXML(Lin), "", actForm.comercialXML)
                    ' The line number now in linProyecto is passed on to modLineas before the
                    ' project line list is refreshed.
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub Calcula()
        Try
            ' The toolbar is hidden during the run so it cannot be clicked again. Refresh paints
            ' the 5205 message before the long calculation starts.
            tbTecnico.Enabled = False
            tbTecnico.Visible = False
            dtDifusores.Clear()
            lblContador.Text = SacaError("5205", controles.superFrm.textosTB)
            Refresh()
            fichaRevisada()
            modelos = New clsZMD()
            ' If none of the three type buttons is checked, TIPO keeps whatever value the new
            ' clsZMD starts with.
            If btnZMD100.Checked Then
                modelos.TIPO = "ZMD-100"
            ElseIf btnZMD100E.Checked Then
                modelos.TIPO = "ZMD-100-E"
            ElseIf btnZMD150.Checked Then
                modelos.TIPO = "ZMD-150"
            End If
            modelos.Techo = IIf(btnTecho.Checked, "SI", "NO")
            modelos.Lama = IIf(btnB.Checked, "B", "W")
            modelos.Compuerta = IIf(btnMinimo.Checked, "MIN", "MAX")
            modelos.OPC = IIf(chkDOS.Checked, "2", "1")
            ' Frio gives "F", Calor gives "C", and any other choice gives "I".
            modelos.Temperatura = IIf(btnFrio.Checked, "F", IIf(btnCalor.Checked, "C", "I"))
            modelos.VZU = txtVzu.Text
            modelos.LWA = txtLwa.Text
            modelos.APT = txtApt.Text
            modelos.X = txtX.Text
            modelos.Y = txtY.Text
            modelos.Vmax = txtVmax.Text
            modelos.Atoh = txtAtoH.Text
            modelos.Atok = txtAtoK.Text
            modelos.Xkr = txtXkr.Text
            modelos.Yh = txtYh.Text
            modelos.I = txtI.Text
            modelos.Tv = txtTv.Text

            modelos.misModelos()

            ' The old row filter is saved first, because the table returned by getModelos comes
            ' with its own view. rFiltro then tries to reapply the filter, and if it fails the
            ' filter is cleared.
            Dim extFiltro As String = dtDifusores.DefaultView.RowFilter
            dtDifusores = modelos.getModelos

            If Not rFiltro(extFiltro, dtDifusores) Then
                lblFiltroText.Text = ""
                FILTRO("", "")
            End If
            ' The count uses DefaultView, so it shows the filtered rows, not the whole table.
            lblContador.Text = SacaError("5203", controles.superFrm.textosTB) & ":" & CStr(dtDifusores.DefaultView.Count)
            ' An empty result is raised as an exception. The general handler below catches it and
            ' shows it, and the Finally block brings the toolbar back.
            If dtDifusores.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            Else
                actSeleccion()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            tbTecnico.Enabled = True
            tbTecnico.Visible = True
        End Try

    End Sub

    Public Sub miAlmacen()


        ' With no project, an open ZMD store window among the MDI children is brought forward and
        ' reused, otherwise a new MDI child is made. With a project, a modal store window is shown
        ' instead.
        If Proyecto = 0 Then
            Dim almacen As Form
            For Each almacen In Me.MdiParent.MdiChildren
                If TypeOf almacen Is frmAlmacenDif Then
                    Dim lol As frmAlmacenDif = CType(almacen, frmAlmacenDif)
                    ' Option Compare Text makes this product test ignore case.
                    If lol.miProducto = "ZMD" Then
                        lol.Show()
                        lol.Focus()
                        lol.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim dt As DataTable = almacenZMD.getAlmacen
            Dim nw As New frmAlmacenDif(dt, "ZMD") With {.MdiParent = Me.ParentForm}
            nw.Show()
            nw.Focus()
            Exit Sub
        Else
            Dim dt As DataTable = almacenZMD.getAlmacen
            Dim nw As New frmAlmacenDif(dt, "ZMD", 9)
            nw.ShowDialog()
            nw.Focus()
            nw.Dispose()
        End If
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try

            ' A path that does not exist is replaced by an empty string before it is passed to
            ' Navigate.
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
