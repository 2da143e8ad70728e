' Handles the inputs of a round-duct assembly form and keeps two linked values, miVzu and miVs, in
' step with each other and with the selected NW. A change to NW, Vzu or Vs clears the component
' groups through limpiaDatos or revisaTodo, and repasaDatos then rebuilds the summary fields from
' the BK, VR, RS and DBB groups. limitesForm registers the valid ranges that fichaRevisada checks.
' Saving runs from the menu click through GrabarLinea, which locks a project line, edits it in a
' dialog and always unlocks it. Option Compare Text makes every string comparison here
' case-insensitive, including the "---" model checks and the menu item names.
Option Compare Text
Imports belvovia.controles.comun
Imports belvovia.catalogo.calculo
Imports modRSRR = BELVOVIA.Calculators.SoldeVo.Compuertas
Imports belvovia.datos.Excepcion

Partial Public Class frmRSRRC
    Inherits controles.frmBase

    ''' <summary>
    ''' Manages the event of Vzu parameter changes
    ''' </summary>
    Private Sub txtVzu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVzu.TextChanged
        ' Typing Vzu recomputes Vs; empty or non-numeric text in txtVzu or txtNW makes CInt fail
        ' and lands in the Catch.
        Try
            ' is the new value different than the old one
            Dim lim As Boolean = IIf(miVzu = CInt(txtVzu.Text), False, True)
            ' saving the new value
            miVzu = txtVzu.Text
            ' The first argument is π·(NW−2)²/4. For NW 100 it is π·98²/4 ≈ 7543. The result is
            ' rounded to one decimal, to match the "#0.0" format used for Vs elsewhere.
            miVs = Math.Round(calGen.VVarea(Math.PI * (CInt(txtNW.Text) - 2) ^ 2 / 4, miVzu, 1), 1)
            ' is the new value different
            If lim Then
                ' restarting all components
                limpiaDatos()
                ' if the new value is different from the old value, I update data
                repasaDatos()
                picFondo.Refresh()
            End If
        Catch ex As Exception
            ' On bad input both linked values drop to 0 together, so the next valid entry always
            ' counts as a change, while the component data stays as it was.
            miVs = 0
            miVzu = 0
        End Try
    End Sub
    ''' <summary>
    ''' manages the event of Vs parameter change
    ''' </summary>
    Private Sub txtVs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVs.TextChanged
        Try
            ' This is the mirror of the Vzu handler. Vs is read with CDbl because it carries
            ' decimals, and the derived Vzu is rounded to a whole number, with 0 instead of 1
            ' passed as VVarea's last argument.
            Dim lim As Boolean = IIf(miVs = CDbl(txtVs.Text), False, True)
            miVs = txtVs.Text
            miVzu = Math.Round(calGen.VVarea(Math.PI * (CInt(txtNW.Text) - 2) ^ 2 / 4, miVs, 0), 0)
            ' is the new value different
            If lim Then
                ' restarting all components
                limpiaDatos()
                ' if the new value is different from the old value, I update data
                repasaDatos()
                picFondo.Refresh()
            End If
        Catch ex As Exception
            miVs = 0
            miVzu = 0
        End Try
    End Sub
    ''' <summary>
    ''' it loads the values to the txtNW combo
    ''' </summary>
    Public Sub IniCmbmodbk()
        ' Items.Clear resets the selection, so setting SelectedIndex to 0 always raises
        ' txt_SelectedIndexChanged, which resets the whole form for the first NW. Errors are shown
        ' here, not rethrown.
        Try
            Me.txtNW.Items.Clear()
            Dim arr As String() = dimRRR
            Me.txtNW.Items.AddRange(arr)
            Me.txtNW.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' manages the event of NW parameter change
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNW.SelectedIndexChanged
        ' Vs is kept across an NW change. Writing 0 into txtVzu fires its handler, which
        ' overwrites miVs, so the old value is saved first.
        Dim memVs As Double = miVs
        ' Checking btnVs first enables the Vs box, which then becomes the value that drives Vzu.
        Me.btnVs.Checked = True
        Me.txtVzu.Text = 0
        ' Writing 0 before the saved value ensures txtVs.Text really changes, so TextChanged fires
        ' and Vzu is recomputed for the new NW even when the old Vs text was the same.
        Me.txtVs.Text = 0
        Me.txtVs.Text = memVs
        ' revisaTodo runs after the values are settled, so the Vzu limits it registers match the
        ' new NW.
        revisaTodo()
    End Sub
    ''' <summary>
    '''  manages the event of active parameter change
    ''' </summary>
    Private Sub rb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVzu.CheckedChanged, btnVs.CheckedChanged
        ' Both radio buttons route here. The active one gets its stored value written back and is
        ' enabled, and the other box is disabled, so only one value is typed and the other is
        ' derived.
        If btnVzu.Checked Then

            Me.txtVzu.Text = miVzu
            Me.txtVzu.Enabled = True
            Me.txtVs.Enabled = False
        Else
            Me.txtVs.Text = miVs
            Me.txtVzu.Enabled = False
            Me.txtVs.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' It modifies all the values of the components in the form
    ''' </summary>
    Public Sub revisaTodo()
        ' Totals are cleared first, and then each component group is rebuilt in turn. limitesForm
        ' runs last, after the picture refresh.
        limpiaRR()
        ReseteaBK()
        ReseteaVR()
        ReseteaRS()
        ReseteaDBB()
        ' With NW 450 the VR model combo is forced to its first entry and locked; other sizes
        ' leave it free.
        If Me.txtNW.Text = 450 Then
            Me.cmbModelosVR.SelectedIndex = 0
            Me.cmbModelosVR.Enabled = False
        Else
            Me.cmbModelosVR.Enabled = True
        End If
        Me.picFondo.Refresh()
        limitesForm()
    End Sub
    ''' <summary>
    ''' Manages the nominal data update event
    ''' </summary>
    Public Sub repasaDatos()
        ' Exceptions are swallowed here, as this also runs on every repaint. A non-numeric field
        ' stops the update partway, leaving earlier result fields filled and later ones untouched,
        ' with saving hidden.
        Try
            ' A group set to "---" counts as complete, since it adds nothing. cDBB is not set here
            ' and depends on the DBB group's own code.
            If Me.cmbModelosBK.SelectedItem = "---" Then cBK = True
            If Me.cmbModelosVR.SelectedItem = "---" Then cVR = True
            If Me.cmbModelosRS.SelectedItem = "---" Then cRS = True
            ' Only the DBB length is multiplied by its count. For example, 3000 + 2000 + 1000 +
            ' 1500×3 = 10500 exceeds 10000, so the DBB group is cleared before the total is
            ' written.
            If CInt(Me.txtL_BK.Text) + CInt(Me.txtL_VR.Text) + CInt(Me.txtL_RS.Text) + CInt(Me.txtL_DBB.Text) * CInt(Me.txtST_DBB.Text) > 10000 Then
                limpiaDBB()
            End If
            txtNW_RR.Text = txtNW.Text
            Me.txtL_RR.Text = CInt(Me.txtL_BK.Text) + CInt(Me.txtL_VR.Text) + CInt(Me.txtL_RS.Text) + CInt(Me.txtL_DBB.Text) * CInt(Me.txtST_DBB.Text)
            txtVZU_RR.Text = miVzu
            txtVS_RR.Text = miVs
            ' Totals and the save button appear only when all four groups are complete. Otherwise
            ' the totals read 0 and the line display is cleared.
            If cBK And cVR And cRS And cDBB Then
                Me.txtAPT_RR.Text = CInt(Me.txtApt_BK.Text) + CInt(Me.txtApt_VR.Text) + CInt(Me.txtApt_RS.Text) + CInt(Me.txtApt_DBB.Text) * CInt(Me.txtST_DBB.Text)
                ' The LWA total is combined by miraRuido from each component's value, with VR
                ' contributing two values and DBB passing its count.
                Me.txtLWA_RR.Text = miraRuido(CInt(Me.txtLwa_BK.Text), CInt(Me.txtLwaST_VR.Text), CInt(Me.txtLwaAB_VR.Text), CInt(Me.txtLwa_RS.Text), CInt(Me.txtLwa_DBB.Text), CInt(Me.txtST_DBB.Text))
                btnGraba.Visible = True
                llenaLinea()
            Else
                Me.txtAPT_RR.Text = 0.ToString("#0")
                Me.txtLWA_RR.Text = 0.ToString("#0")
                btnGraba.Visible = False
                limpiaLinea()
            End If
        Catch ex As Exception
            btnGraba.Visible = False
        End Try
    End Sub

    Private Sub btnImpulsion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpulsion.CheckedChanged, btnRetorno.CheckedChanged
        ' The DBB label ends in "Z" when the event comes from btnImpulsion and in "A" when it
        ' comes from btnRetorno. sender.name is resolved late-bound.
        lblDBBRR.Text = "DBB-RR-" & IIf(sender.name = "btnImpulsion", "Z", "A")
    End Sub
    ''' <summary>
    ''' It cleans the data of the general head group
    ''' </summary>
    Public Sub limpiaRR()
        ' Vs is the only total formatted with a decimal place. Hiding btnGraba prevents saving
        ' while the totals are zero.
        Me.txtNW_RR.Text = 0.ToString("#0")
        Me.txtL_RR.Text = 0.ToString("#0")
        Me.txtVZU_RR.Text = 0.ToString("#0")
        Me.txtVS_RR.Text = 0.ToString("#0.0")
        Me.txtAPT_RR.Text = 0.ToString("#0")
        Me.txtLWA_RR.Text = 0.ToString("#0")
        btnGraba.Visible = False
    End Sub
    ''' <summary>
    ''' It cleans the data of the components
    ''' </summary>
    Public Sub limpiaDatos()
        ' The summary is cleared first, and then each component group is cleared. Each
        ' group-clearing routine resets its own completion flag.
        limpiaRR()
        limpiaDBB()
        limpiaRS()
        limpiaVR()
        limpiaBK()
    End Sub
    ''' <summary>
    ''' I review and filter the information  of the form
    ''' </summary>
    Private Sub fichaRevisada()
        ' Empty boxes are treated as 0, and a value of 0 skips the range check. Non-zero values
        ' must lie within the limits that limitesForm registered just before. When both values are
        ' 0, error 5210 is raised. The offending box gets focus before the throw.
        Try
            limitesForm()
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVzu.Text <> 0 Then
                If Not LimitesMira(NameOf(txtVzu), txtVzu.Text, 0, 0) Then
                    Me.txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbNewLine & vbNewLine & LimTex(NameOf(txtVzu)))
                End If
            End If
            If txtVs.Text <> 0 Then
                If Not LimitesMira(NameOf(txtVs), txtVs.Text, 0, 0) Then
                    Me.txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs " & vbNewLine & vbNewLine & LimTex(NameOf(txtVs)))
                End If
            End If
            If txtVzu.Text = 0 And txtVs.Text = 0 Then
                Me.txtVzu.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If
        Catch exError As clsError
            ' A clsError passes through unchanged, and any other exception is wrapped into the
            ' shared objError so callers only see clsError.
            Throw exError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' establece los limites válidos para la ventana y para cada elemento
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim limVzu() As Integer
            ' The Vzu range depends on the selected NW, while the Vs range is fixed at 1 to 5.
            ' Both ranges are also shown as tooltips.
            limVzu = modBK.VzuLimRRSRRC(txtNW.SelectedItem)
            LimitesAdd(Me.txtVzu.Name, limVzu(0), limVzu(1), ttLim(limVzu(0).ToString, limVzu(1).ToString))
            ttForm.SetToolTip(Me.txtVzu, LimTex(Me.txtVzu.Name))
            LimitesAdd(Me.txtVs.Name, 1, 5, ttLim(1.ToString, 5.ToString))
            ttForm.SetToolTip(Me.txtVs, LimTex(Me.txtVs.Name))
        Catch exError As clsError
            Throw exError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' manages the click over the toolStripMenu items
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbMenu.ItemClicked
        Try
            Dim nameItem As String = e.ClickedItem.Name
            If nameItem = "btnGraba" Then
                GrabarLinea()
            ElseIf nameItem = "btnPorta" Then
                ' Copies a rendered image of pnTotal to the clipboard.
                My.Computer.Clipboard.SetImage(CaptureCuadro(Me.pnTotal))
            ElseIf nameItem = "btnImprimir" Then
                Imprime()
            ElseIf nameItem = "btnDocumentos" Then
                Dim mfDoc As New frmDocumentos("RR-Complete")
                mfDoc.Show()
            ElseIf nameItem = "btnSalir" Then
                Me.Close()
            End If
        Catch exError As clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' It prints the contents of the form
    ''' </summary>
    Private Sub Imprime()
        Try
            Print_Cuadro(Me.pnTotal, True)
        Catch exError As clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' I save the data to the line object
    ''' </summary>
    Private Sub GrabarLinea()
        Try
            ' A stale project ID is reset to 0. The user is then warned with message 202 and
            ' offered the project dialog, and saving stops if no project is chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim msgErr1 As New controles.frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                msgErr1.ShowDialog()
                msgErr1.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The line is edited only after the lock succeeds; otherwise message 930 is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim frmPL As frmProyectoLinea = Nothing
                Try
                Dim articulo As String = "Rundrohrsyste RR-COMPLETE"
                Dim descripcion As String = creaTexto()
                ' An existing line keeps its stored price, while a new line (linProyecto 0) starts
                ' at 0.
                Dim precio As Double = IIf(linProyecto <> 0, Me.precio, 0)
                'abro el formulario emergente con los datos y lo relleno en función de lo que haya
                frmPL = New frmProyectoLinea(Pos1, Pos2, articulo, descripcion, Observa, Unidades, precio, False, "", Nothing)
                frmPL.ShowDialog()
                If frmPL.estado Then
                    ' When an existing line is edited, answering Yes to message 5211 releases that
                    ' line and sets linProyecto to 0, so FichaLin receives 0 instead of the old
                    ' line number.
                    If linProyecto <> 0 Then
                        Dim msgErr As Form = New controles.frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        msgErr.ShowDialog()
                        If msgErr.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        msgErr.Dispose()
                    End If
                    ' The whole of row 0 of miDT is stored with the line as XML, next to the
                    ' fields edited in the dialog.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmPL.txtPos1.Text, frmPL.txtPos2.Text, frmPL.txtArticulo.Text, frmPL.txtDescripcion.Text, frmPL.txtUnidades.Text, frmPL.txtPrecio.Text, "RR-C", frmPL.txtObservaciones.Text, "", varios.filaXML(miDT.Rows(0)), "", "")
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                Finally
                ' The dialog is disposed and the line unlocked even when the dialog is cancelled
                ' or FichaLin throws.
                If frmPL IsNot Nothing Then frmPL.Dispose()
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch exError As clsError
            Throw exError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' I get all the information of the components and general data
    ''' and formats it and returns it for the line object
    ''' </summary>
    Public Function creaTexto()
        ' Builds one text line per group from row 0 and skips any group set to "---". miCadena
        ' starts as Nothing, which &= treats as an empty string.
        Dim fila As DataRow = miDT.Rows(0)
        Dim miCadena As String
        miCadena &= fila("TIPO").ToString & "   NW= " & fila("NW").ToString & "mm   L= " & fila("L").ToString & " mm" & vbNewLine
        If fila("BK") <> "---" Then
            miCadena &= fila("BK").ToString & "   L= " & fila("L_BK").ToString & " mm" & vbNewLine
        End If
        If fila("VR") <> "---" Then
            miCadena &= fila("VR").ToString & "   L= " & fila("L_VR").ToString & " mm   " & vbNewLine
        End If
        If fila("RS") <> "---" Then
            miCadena &= fila("RS").ToString & "   L= " & fila("L_RS").ToString & " mm   " & vbNewLine
        End If
        If fila("DBB") <> "---" Then
            miCadena &= fila("DBB").ToString ' DBB
            ' The DBB length is the unit length times the count. For example, L_DBB 1500 and U_DBB
            ' 3 give "L= 4500 mm (1500mm X 3st)". This last line has no trailing newline.
            miCadena &= "   L= " & (CInt(fila("L_DBB").ToString) * CInt(fila("U_DBB").ToString)).ToString & " mm (" & fila("L_DBB").ToString & "mm X " & fila("U_DBB").ToString & "st)"
            miCadena &= "   R= " & fila("R_DBB").ToString ' R
        End If
        Return miCadena
    End Function


    ''' <summary>
    ''' Rebuilds the BK model list, passing clsError through and wrapping any other exception into
    ''' objError.
    ''' </summary>
    Private Sub ReseteaBK()
        Try
            IniModelosBK()
        Catch exError As clsError
            Throw exError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' it loads the values to cmbModelosBK  combo
    ''' </summary>
    Public Sub IniModelosBK()
        Try
            Me.cmbModelosBK.Items.Clear()
            ' Selecting "---" after Clear always fires cmbModelosBK_SelectedIndexChanged, so
            ' revisaBK resets the BK group.
            Dim arr As String() = New String() {"---", "BSK-RPR"}
            Me.cmbModelosBK.Items.AddRange(arr)
            Me.cmbModelosBK.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbModelosBK_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModelosBK.SelectedIndexChanged
        ' Index 0 ("---") shows no picture.
        Me.picBK.Image = If(Me.cmbModelosBK.SelectedIndex = 0, Nothing, CType(rm.GetObject("BK"), Bitmap))
        revisaBK()
    End Sub
    ''' <summary>
    ''' it resets the first runoff
    ''' </summary>
    Public Sub revisaBK()
        ' The RS group is cleared along with BK, so it is rebuilt after any BK change. The
        ' execution and length combos are refilled before repasaDatos reads their values.
        limpiaBK()
        limpiaRS()
        If Me.cmbModelosBK.SelectedItem = "---" Then
            cBK = True
            Me.txtL_BK.Enabled = False
            btnBK.Enabled = False
        Else
            Me.txtL_BK.Enabled = True
            btnBK.Enabled = True
        End If
        IniCmbEjecuta_BK()
        IniCmbL_BK()
        repasaDatos()
    End Sub

    Public Sub limpiaBK()
        ' Clearing marks BK as incomplete. revisaBK then sets it back to True only for "---".
        cBK = False
        Me.txtApt_BK.Text = 0.ToString("#0")
        Me.txtLwa_BK.Text = 0.ToString("#0")
        dbBK.del()
    End Sub
    ''' <summary>
    ''' manages the load of the execution combo
    ''' </summary>
    Public Sub IniCmbEjecuta_BK()
        Try
            ' With no BK model, cmbEjecuta holds a single "--" entry. Otherwise it offers F and S,
            ' with captions taken from the E01 and E02 texts of the form language.
            Me.txtL_BK.Items.Clear()
            If Me.cmbModelosBK.SelectedItem = "---" Then
                Dim arr As New List(Of cmbItems)
                arr.Add(New cmbItems("--", ""))
                IniCombo(Me.cmbEjecuta, arr, "")
            Else
                Dim arr As New List(Of cmbItems)
                arr.Add(New cmbItems("F", IdiomaObj("E01", idiomaForm.getListadoDT)))
                arr.Add(New cmbItems("S", IdiomaObj("E02", idiomaForm.getListadoDT)))
                IniCombo(Me.cmbEjecuta, arr, "")
            End If
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Manages the load of the lengths of the first runoff
    ''' </summary>
    Public Sub IniCmbL_BK()
        Try
            Me.txtL_BK.Items.Clear()
            If Me.cmbModelosBK.SelectedItem = "---" Then
                Dim arr As String() = New String() {"0"}
                Me.txtL_BK.Items.AddRange(arr)
                Me.txtL_BK.SelectedIndex = 0
            Else
                ' Lengths are looked up by the model plus execution key. For example, execution F
                ' gives "BSK-RPR-F". Index 0 is selected afterwards.
                Me.txtL_BK.Items.AddRange(modBK.longitudes(String.Format("BSK-RPR-{0}", Me.cmbEjecuta.SelectedValue)))
                Me.txtL_BK.SelectedIndex = 0
            End If
        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub txtL_BK_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL_BK.SelectedIndexChanged
        ' A non-numeric length is replaced by 0, so the CInt sums in repasaDatos still work, and
        ' then the picture is redrawn.
        If Not IsNumeric(txtL_BK.Text) Then
            txtL_BK.Text = 0
        End If
        picFondo.Refresh()
    End Sub

    Private Sub cmbEjecuta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEjecuta.SelectedIndexChanged
        ' Changing the execution reloads the BK length list for the new key.
        IniCmbL_BK()
    End Sub

End Class
