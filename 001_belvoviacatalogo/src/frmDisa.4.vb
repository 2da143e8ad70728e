' Drives the interface side of the form: it translates captions, stacks the tagged panels,
' restores default inputs and zeroed results, and keeps the dew point and the condensate tray
' option in step with the inputs. The toolbar handler dispatches each command to calculating,
' resetting, filtering, opening a datasheet or another form, or saving the selected result row
' into the open project. The selected row is always read from dtDISA.DefaultView at the grid's
' current row index. Unexpected exceptions are wrapped in the shared objError before display.
' Option Compare Text makes the "=" and "<>" string tests below case-insensitive.
Option Compare Text

Imports SelroLix.disa
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Excepcion

Imports belvovia.controles
Imports belvovia.catalogo.cosas
Imports Jet.OleDb
Imports System.Runtime.InteropServices
Imports SelroLix.disa.DISAAgua
Imports SelroLix.disa.DISAGla
Imports SelroLix.disa.DISAglicol

Partial Public Class frmDisa
    Inherits frmBaseA

    ' 20041105

    ' Variables provenientes del Configurador

    Private Sub CargarIdiomas()
        ' Translation errors are shown tagged "Tecnico" rather than stopping the load; the caption
        ' is copied from miTitulo after translation so the form shows the translated title.
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
            ' The pnVmax caption is set through its titulo property, looked up in the same
            ' language table by the key "pnVmax".
            pnVmax.titulo = IdiomaObj("pnVmax", idiomaForm.getListadoDT)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl are visited, with no recursion; every Panel with a non-empty Tag
    ''' is put at (4,22), so tagged panels overlap and the visible one is chosen elsewhere. A
    ''' Nothing Tag compares equal to "" in VB, so untagged panels keep their designer layout.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each Ctrl As Control In pnl.Controls
            If TypeOf Ctrl Is Panel Then
                Dim pn As Panel = CType(Ctrl, Panel)
                If pn.Tag <> "" Then
                    pn.Location = New Point(4, 22)
                    If pn.Name = "spnImg" Then
                        pn.Size = New Size(980, 552)
                    Else
                        pn.Size = New Size(980, 290)
                    End If
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Order matters because SplitterDistance must respect both minimum sizes: when spnImg shows,
    ''' Panel2MinSize is dropped to 0 before moving the splitter to 572; when it hides, the splitter
    ''' goes to 314 first and Panel2MinSize is then pinned to the remaining height (e.g. height 700
    ''' gives 386) so Panel2 cannot be shrunk.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged

        If Me.spnImg.Visible Then
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Height - Me.spcGrande.SplitterDistance
        End If

    End Sub

    ''' <summary>
    ''' One handler frames six controls with a 1-pixel dark grey border inset one pixel; sender is
    ''' late-bound, so Width and Height are resolved at run time.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picDibu.Paint, picDISA.Paint, spnResultado.Paint, spnVel.Paint, spnImg.Paint

        Using p As New Pen(Color.DarkGray, 1)
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using

    End Sub

    ''' <summary>
    ''' A control's tab index comes from its position in kOrdenTabControles: index 0 gets TabIndex
    ''' 1, index 5 gets 6. Empty names are skipped but still use up their index, leaving gaps, and
    ''' names that no longer resolve are silently ignored.
    ''' </summary>
    Public Sub Tabulame()
        Dim Ctrl As String = ""

        For n As Integer = 0 To kOrdenTabControles.Length - 1
            ' Lee el nombre del control
            Ctrl = kOrdenTabControles(n)
            ' No leeremos los controles que no tengan nombre
            Try
                If Ctrl <> "" Then
                    FormCtrlByName(Ctrl).TabIndex = n + 1
                End If
                ' Si no existe el control por que lo hemos quitado o comentado del disenno
            Catch
            End Try

        Next

    End Sub

    Public Sub clear_txtFiltro()

        Try
            ' "#0" gives whole numbers and "#0.0" one decimal under the current culture, e.g. 14
            ' becomes "14.0".
            txtPs.Text = Format(60, "#0")
            txtV.Text = Format(0, "#0.0")
            txtT1_F.Text = Format(14, "#0.0")
            txtT2_F.Text = Format(24, "#0.0")
            txtTw_F.Text = Format(15, "#0.0")
            txtATw_F.Text = Format(2, "#0.0")
            txtVw_F.Text = Format(250, "#0")
            txtT1_C.Text = Format(23, "#0.0")
            txtT2_C.Text = Format(23, "#0.0")
            txtTw_C.Text = Format(40, "#0.0")
            txtATw_C.Text = Format(2, "#0.0")
            txtVw_C.Text = Format(150, "#0")
            txtHR_f.Text = Format(50, "#0")

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub clear_Ficha()

        ' All cooling and heating result fields are reset to zero in the same formats used when
        ' results are written.
        Try
            ' FRIO
            'textos
            txtPEP.Text = 0.ToString("#0")
            txtCAPls.Text = 0.ToString("#0.0")
            txtCAPmh.Text = 0.ToString("#0.0")
            txtTAP_F.Text = 0.ToString("#0.0")
            txtTAA_F.Text = 0.ToString("#0.0")
            txtTEA_F.Text = 0.ToString("#0.0")

            'Resultados Frio
            txtCA_F.Text = 0.ToString("#0")
            txtPT_F.Text = 0.ToString("#0")
            txtPLA_F.Text = 0.ToString("#0")
            txtPLAg_F.Text = 0.ToString("#0")
            txtSTA_F.Text = 0.ToString("#0.0")
            txtPCA_F.Text = 0.ToString("#0.0")
            txtLWA.Text = 0.ToString("#0")

            'CALOR
            'textos
            txtTAP_C.Text = 0.ToString("#0.0")
            txtTAA_C.Text = 0.ToString("#0.0")
            txtTEA_C.Text = 0.ToString("#0.0")

            'Resultados Calor
            txtCA_C.Text = 0.ToString("#0")
            txtPT_C.Text = 0.ToString("#0")
            txtPLA_C.Text = 0.ToString("#0")
            txtPLAg_C.Text = 0.ToString("#0")
            txtSTA_C.Text = 0.ToString("#0.0")
            txtPCA_C.Text = 0.ToString("#0.0")

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Switching buttons raises CheckedChanged on both, so only the one becoming checked acts.
    ''' Pressure mode sets txtPs to 60.0 and disables flow input; flow mode sets 100.0, selects the
    ''' first unit in lstV and zeroes and disables the pressure.
    ''' </summary>
    Private Sub rb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbV.CheckedChanged, rbPs.CheckedChanged

        Dim rb As RadioButton = sender

        If rb.Checked Then
            Select Case rb.Name
                Case "rbPs"
                    txtPs.Enabled = True
                    txtPs.Text = 60.ToString("#0.0")
                    txtV.Text = 0.ToString("#0.0")
                    txtV.Enabled = False
                    lstV.Enabled = False
                Case "rbV"
                    txtV.Enabled = True
                    lstV.Enabled = True
                    lstV.SelectedIndex = 0
                    txtV.Text = 100.ToString("#0.0")
                    txtPs.Text = 0.ToString("#0.0")
                    txtPs.Enabled = False
            End Select
        End If

    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Enter in any control hooked to this override runs the calculation at once.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If

    End Sub

    Private Sub txtFiltro_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHR_f.Leave, txtT2_F.Leave, txtTw_F.Leave
        ' Because of Option Compare Text, "txtTW_F" also matches the control named txtTw_F, so
        ' leaving any of the three wired fields refreshes the dew point.
        If sender.name = "txtT2_F" Or sender.name = "txtTW_F" Or sender.name = "txtHR_f" Then
            rellenaPR_F()
        End If

    End Sub

    Public Sub rellenaPR_F()
        Try
            ' Dew point is taken from the current T2 and HR texts and rounded to two decimals;
            ' non-numeric text fails the conversion and lands in the Catch below.
            txtPR_f.Text = Math.Round(iModel.PuntoRocio(txtT2_F.Text, txtHR_f.Text), 2)

            ' Under dew risk, a model whose selected name contains an uppercase "W"
            ' (String.Contains is case-sensitive) gets a warning and the tray ticked; any other
            ' model gets the tray unticked and an error raised, which the Catch shows.
            If riesgoRocio(CDbl(txtT2_F.Text), CDbl(txtHR_f.Text), CDbl(txtTw_F.Text)) Then
                If cmbModelo.SelectedItem.ToString.Contains("W") Then
                    msgError(SacaError("60035", textosTB))
                    chkBandeja.Checked = True
                Else
                    chkBandeja.Checked = False
                    Throw New Exception(SacaError("60033", textosTB))
                End If
            End If

        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Thin pass-through so callers on this form need not reach iModel.
    ''' </summary>
    Public Function riesgoRocio(t2 As Double, rh As Double, tw1 As Double) As Boolean
        Return iModel.riesgoRocio(t2, rh, tw1)
    End Function

    ''' <summary>
    ''' Tabulates dew points for HR 20 to 80 and T2 20 to 45 in whole steps, 61 × 26 = 1586 rows
    ''' rounded to one decimal, and shows the whole table as XML through msgError.
    ''' </summary>
    Public Sub mispuntos()

        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dr As DataRow

        ds.Tables.Add(dt)
        dt.TableName = "PR"
        dt.Columns.Add("HR", GetType(Integer))
        dt.Columns.Add("T2", GetType(Integer))
        dt.Columns.Add("PR", GetType(Double))

        dt.AcceptChanges()

        Dim hr As Integer
        Dim T2 As Integer

        For hr = 20 To 80
            For T2 = 20 To 45
                dr = dt.NewRow
                dr.Item("HR") = hr
                dr.Item("T2") = T2
                dr.Item("PR") = Math.Round(iModel.PuntoRocio(CDbl(T2), CDbl(hr)), 1)

                dt.Rows.Add(dr)

            Next

        Next

        Dim mystring As String

        mystring = ds.GetXml()
        msgError(mystring)
    End Sub

    Private Sub menu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked

        Try
            ' This is where errors rethrown by ReseteaCh and GrabarLinea are finally shown.
            Select Case e.ClickedItem.Name
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case Is = "tsConfor"
                    reLanza()
                Case Is = "tsProyecto"
                    ' Project and datasheet commands act only when the results table has rows, and
                    ' use DefaultView so the row matches the grid's sorted or filtered order.
                    If dtDISA.Rows.Count > 0 Then
                        GrabarLinea(dtDISA.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                    End If
                Case Is = "tsFicha"
                    If dtDISA.Rows.Count > 0 Then
                        If revisaLG(dtDISA.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row) Then
                            InformaDISA()
                        End If
                    End If
                Case Is = "tsAlmacen"
                    ' The store window opens only when it holds rows.
                    If almacenDISA.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case Is = "tsDocumentos"
                    Dim Docu As New frmDocumentos("DISA")
                    Docu.Show()
                Case Is = "tsSalir"
                    Me.Close()


            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try


    End Sub

#Region "Options"
    ''' <summary>
    ''' Order matters: results and filter are cleared, combos reloaded, defaults restored and
    ''' results zeroed before rellenaPR_F, so the dew point matches the default T2, HR and Tw;
    ''' checking rbPs then runs rb_CheckedChanged if the state changes. Errors are rethrown to the
    ''' menu handler.
    ''' </summary>
    Private Sub ReseteaCh()

        Try
            dtDISA.Clear()
            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            FiltroNo()

            IniCmbModelos()
            IniCmbUso()
            clear_txtFiltro()
            clear_Ficha()
            rellenaPR_F()
            rbPs.Checked = True
            lstV.SelectedIndex = 0
            IniCmbCalculo()
            limitesForm()
            Botonera.BontonClick(spnInicio.Tag)

            txtPs.Focus()

        Catch ex As clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try

    End Sub

    Private Sub InformaDISA()
        Dim img As Image
        Try

            ' picCuarto's image is handed over only when the row has a positive VmaxTe, VmaxPa or
            ' VmaxSu; otherwise img stays Nothing.
            If (dtDISA.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("VmaxTe") > 0 Or dtDISA.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("VmaxPa") > 0 Or dtDISA.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("VmaxSu") > 0) Then
                img = picCuarto.Image
            End If

            Dim Ficha As Control = New frmFichaDISA(dtDISA.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row, ultModelo, img)

            Ficha.Show()
            Ficha.BringToFront()
            Ficha.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)

        Dim modelo As String
        Dim descip As String
        Dim precioLin As Double


        Try

            ' A stale current project is reset to 0; with none, the user is told and offered the
            ' project dialog, and saving stops if still none is chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If

            If frmContainer.ProActID = 0 Then
                Dim aviso As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                aviso.ShowDialog()
                aviso.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The line is edited only if it can be locked; otherwise message "930" is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim ficha As frmProyectoLinea = Nothing
                Try

                modelo = iModel.creaCodigo(Lin)
                descip = CStr(Lin("TEXTO"))
                ' An existing line (linProyecto not 0) keeps its price; a new one starts at 0.
                precioLin = CDbl(IIf(linProyecto <> 0, CDbl(precio), 0))

                ficha = New frmProyectoLinea(Pos1, Pos2, modelo, descip, Observa, Unidades, precioLin, False, "", Nothing)
                ficha.ShowDialog()

                If ficha.estado Then
                    ' When editing an existing line, answering Yes unlocks it and sets linProyecto
                    ' to 0, so FichaLin receives 0 instead of the old line number. The whole
                    ' result row is stored as XML with the type "DISA".
                    If linProyecto <> 0 Then
                        Dim aviso As Form = New frmAvisoNw(SacaError("5211", textosTB) + "?", "", 3, 1, Nothing)
                        aviso.ShowDialog()
                        If aviso.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        aviso.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, ficha.txtPos1.Text, ficha.txtPos2.Text, ficha.txtArticulo.Text, ficha.txtDescripcion.Text, CDbl(ficha.txtUnidades.Text), CDbl(ficha.txtPrecio.Text), "DISA", ficha.txtObservaciones.Text, "", varios.filaXML(Lin), "", "")
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                Finally
                    ' Runs on every exit, exceptions included, and unlocks whatever linProyecto
                    ' holds by then, which may already be 0.
                    If ficha IsNot Nothing Then ficha.Dispose()
                    modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try

            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

    Private Sub reLanza()
        Try

            ' Each call opens a new, non-modal frmComfort; errors are tagged "Configurador".
            Dim NewSalida As Control = New frmComfort
            NewSalida.Show()

            NewSalida.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
