' Builds the option lists of this form's combo boxes and keeps the visible input fields and
' diagram pictures in step with the current selections. The combo change handlers call checkVar
' and checkPic. checkVar hides every input group, shows again the groups that fit cmbAire,
' cmbTemperatura and cmbTecho, then zeroes the hidden text boxes and re-runs txt_TextChanged on
' the visible ones. controlAire enables or disables the dependent combos and the pnSSK panel.
' Toolbar clicks pass through menu_ItemClicked to calculation, reset, filters, record sheets and
' GrabarLinea, which locks a project line around an edit dialog. Option Compare Text makes every
' "=" string test in this file ignore case.
Option Compare Text
Imports belvovia
Imports belvovia.controles

Partial Public Class frmBSG
    Inherits controles.frmBaseA

    'Cargar variables
    'comunes

    'EXC572

    Public Sub IniCmbTecho()
        ' "SI" is offered only while cmbAire is "Z", so with any other value "NO" is the only
        ' choice. Any exception while building the list is caught and dropped, and the combo keeps
        ' its earlier items.
        Try
            Dim lst As New List(Of controles.comun.cmbItems)
            If cmbAire.SelectedValue = "Z" Then
                lst.Add(New controles.comun.cmbItems("SI", MyBase.IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            End If
            lst.Add(New controles.comun.cmbItems("NO", MyBase.IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            IniCombo(cmbTecho, lst, "")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbTemperatura()
        Try
            ' Always the same two items, whatever the other combos hold.
            Dim lst As New List(Of controles.comun.cmbItems)
            lst.Add(New controles.comun.cmbItems("F", MyBase.IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            lst.Add(New controles.comun.cmbItems("C", MyBase.IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            IniCombo(cmbTemperatura, lst, "F")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbSSK()
        Try
            Dim lst As New List(Of controles.comun.cmbItems)
            lst.Add(New controles.comun.cmbItems("SN", ""))
            lst.Add(New controles.comun.cmbItems("SS", ""))
            IniCombo(cmbSSK, lst, "SN")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' controlAire gets True only when cmbAire is "Z". The fields and pictures are then refreshed
    ''' from the new SS/SN value.
    ''' </summary>
    Private Sub cmbSSK_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSSK.SelectedValueChanged
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim lst As New List(Of controles.comun.cmbItems)
            ' With cmbAire "Z" the list is 25, 50 and 100, and otherwise 50 and 100. Either list
            ' holds the "100" that controlAire selects.
            If cmbAire.SelectedValue = "Z" Then
                lst.Add(New controles.comun.cmbItems("25", ""))
            End If
            lst.Add(New controles.comun.cmbItems("50", ""))
            lst.Add(New controles.comun.cmbItems("100", ""))
            IniCombo(cmbCompuerta, lst, "0")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbVena()
        Try
            Dim lst As New List(Of controles.comun.cmbItems)
            lst.Add(New controles.comun.cmbItems("L000", ""))
            ' L044 and L084 are added only when cmbEjecucion is "S". Otherwise L000 is the only
            ' item.
            If cmbEjecucion.SelectedValue = "S" Then lst.Add(New controles.comun.cmbItems("L044", ""))
            If cmbEjecucion.SelectedValue = "S" Then lst.Add(New controles.comun.cmbItems("L084", ""))
            IniCombo(cmbVena, lst, "L000")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbVena_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVena.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub
    Private Sub cmbTecho_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTecho.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub
    Private Sub cmbTemperatura_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTemperatura.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub
    Public Sub checkVar()
        ' Each array names the controls handed together to saCam. The lblI and lblTv groups have
        ' three names instead of four.
        Dim lblX() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim lblY() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim lblVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim lblAtK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim lblXkr() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim lblAth() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim lblYh() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim lblI() As String = {"lblI", "txtI", "rI"}
        Dim lblTv() As String = {"lblTv", "txtTv", "rTv"}
        ' Hide all nine groups first, so the branches below only have to show the groups that
        ' apply.
        MyBase.saCam(lblY, False)
        MyBase.saCam(lblX, False)
        MyBase.saCam(lblVmax, False)
        MyBase.saCam(lblAtK, False)
        MyBase.saCam(lblXkr, False)
        MyBase.saCam(lblAth, False)
        MyBase.saCam(lblYh, False)
        MyBase.saCam(lblI, False)
        MyBase.saCam(lblTv, False)

        ' Example: cmbAire "Z", cmbTemperatura "F" and cmbTecho "SI" show X, Vmax, I, Tv, AtK and
        ' Xkr. "C" with "NO" shows X, Vmax, I, Tv, Ath, Y and Yh. With any other cmbAire value all
        ' nine groups stay hidden.
        If cmbAire.SelectedValue = "Z" Then
            MyBase.saCam(lblX, True)
            MyBase.saCam(lblVmax, True)
            MyBase.saCam(lblI, True)
            MyBase.saCam(lblTv, True)
            If cmbTemperatura.SelectedValue = "F" Then
                MyBase.saCam(lblAtK, True)
                If cmbTecho.SelectedValue = "NO" Then
                    MyBase.saCam(lblY, True)
                End If
                If cmbTecho.SelectedValue = "SI" Then
                    MyBase.saCam(lblXkr, True)
                End If
            Else
                MyBase.saCam(lblAth, True)
                If cmbTecho.SelectedValue = "NO" Then
                    MyBase.saCam(lblY, True)
                End If
                If cmbTecho.SelectedValue = "NO" Then
                    MyBase.saCam(lblYh, True)
                End If
            End If
        End If
        ' A hidden box is reset to zero, formatted in the current culture with one decimal (two
        ' for VMAX and TV). A visible box re-runs txt_TextChanged with itself as sender. WinForms
        ' reports Visible as False while any parent is hidden, so a call made before the form is
        ' shown zeroes every box.
        If txtX.Visible = False Then txtX.Text = 0.ToString("#0.0") Else txt_TextChanged(txtX, EventArgs.Empty)
        If txtY.Visible = False Then txtY.Text = 0.ToString("#0.0") Else txt_TextChanged(txtY, EventArgs.Empty)

        If txtVMAX.Visible = False Then txtVMAX.Text = 0.ToString("#0.00") Else txt_TextChanged(txtVMAX, EventArgs.Empty)
        If txtATK.Visible = False Then txtATK.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATK, EventArgs.Empty)
        If txtXKR.Visible = False Then txtXKR.Text = 0.ToString("#0.0") Else txt_TextChanged(txtXKR, EventArgs.Empty)
        If txtATH.Visible = False Then txtATH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATH, EventArgs.Empty)
        If txtYH.Visible = False Then txtYH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtYH, EventArgs.Empty)
        If txtI.Visible = False Then txtI.Text = 0.ToString("#0.0") Else txt_TextChanged(txtI, EventArgs.Empty)
        If txtTV.Visible = False Then txtTV.Text = 0.ToString("#0.00") Else txt_TextChanged(txtTV, EventArgs.Empty)
        checkPic()
    End Sub
    Public Sub checkPic()
        ' The four pictures start from their "x" images, and at most one is swapped below.
        picA.Image = CType(rm.GetObject("Ax"), System.Drawing.Bitmap)
        picB.Image = CType(rm.GetObject("Bx"), System.Drawing.Bitmap)
        picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
        picJ.Image = CType(rm.GetObject("Jx"), System.Drawing.Bitmap)
        ' Under "Z", each pairing selects one picture: SI+F gives A, NO+F gives J, SI+C gives B
        ' and NO+C gives D. Any other pairing leaves all four on their "x" images.
        If cmbAire.SelectedValue = "Z" Then
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "F" Then
                picA.Image = CType(rm.GetObject("A"), System.Drawing.Bitmap)
            End If
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "F" Then
                picJ.Image = CType(rm.GetObject("J"), System.Drawing.Bitmap)
            End If
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "C" Then
                picB.Image = CType(rm.GetObject("B"), System.Drawing.Bitmap)
            End If
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "C" Then
                picD.Image = CType(rm.GetObject("D"), System.Drawing.Bitmap)
            End If
        Else
            picA.Image = CType(rm.GetObject("Ax"), System.Drawing.Bitmap)
            picB.Image = CType(rm.GetObject("Bx"), System.Drawing.Bitmap)
            picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
            picJ.Image = CType(rm.GetObject("Jx"), System.Drawing.Bitmap)
        End If
    End Sub
    Public Sub controlAire(ByVal zu As Boolean)
        ' zu sets the caption and enables or disables the three dependent combos together.
        If zu Then lblVzu.Text = "Vzu" Else lblVzu.Text = "Vab"
        cmbTecho.Enabled = zu
        cmbVena.Enabled = zu
        cmbTemperatura.Enabled = zu

        ' The SSK panel and the Vk field are reset to hidden with Vk at zero before either branch
        ' decides what to show.
        pnSSK.Visible = False
        txtVk.Text = 0.ToString("#0.0")
        txtVk.Visible = False
        lblVk.Visible = False
        lblVkU.Visible = False

        If zu Then
            ' With "SS", compuerta is forced to 100 and Vk is shown with the value 3.0.
            If cmbSSK.SelectedValue = "SS" Then
                pnSSK.Visible = True
                cmbCompuerta.SelectedValue = "100"
                txtVk.Text = 3.ToString("#0.0")
                txtVk.Visible = True
                lblVk.Visible = True
                lblVkU.Visible = True
            End If
        Else
            ' "NO" is the only item IniCmbTecho builds when cmbAire is not "Z". Changing
            ' SelectedValue here raises cmbTecho's handler, which re-runs checkVar and checkPic.
            ' With "SS" the panel is shown and compuerta set to 100, but Vk stays hidden at zero.
            cmbTecho.SelectedValue = "NO"
            If cmbSSK.SelectedValue = "SS" Then
                pnSSK.Visible = True
                cmbCompuerta.SelectedValue = "100"
            End If

        End If
    End Sub
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        ' Both sides are upper-cased, so matching ignores case. The default empty argument falls
        ' through to Case Else.
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                ' The first case also hides four menu items, while the second only shows tsBIM and
                ' the label and leaves those items as they were.
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = MyBase.SacaError("992", textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = MyBase.SacaError("992", textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' A clsError from these actions, as GrabarLinea rethrows it, is shown as it is; any other
    ''' exception is wrapped in objError and shown.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Actions that need a row first check that dtModels has rows. They then take the
            ' DefaultView item at the grid's current index, so the row follows the view's sort and
            ' filter order.
            Select Case e.ClickedItem.Name
                Case "tsBIM" : If dtModels.Rows.Count > 0 Then shootBSG(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsInfo" : showlimits()
                Case "tsCalculo" : Calcula()
                Case "tsReset" : resetForm()
                Case "tsFiltroSi" : FiltroSi()
                Case "tsFiltroNo" : FILTRO("", "")
                Case "tsConfor" : reLanza()
                Case "tsProyecto" : If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha" : If dtModels.Rows.Count > 0 Then InformaBSG(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen" : If almacenBSG.getAlmacen.Rows.Count > 0 Then miAlmacen()
                ' Each click opens a new, non-modal documents window.
                Case "tsDocumentos" : Dim F As New frmDocumentos("BSG") : F.Show()
                Case "tsSalir" : Me.Close()
            End Select
        Catch err As datos.Excepcion.clsError
            msgError(err)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub showlimits()
        Dim Limites As New List(Of mCaja)
        ' Only direct children of pnCalculo are scanned, so boxes nested in inner containers are
        ' not collected. String.StartsWith is not affected by Option Compare Text.
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") = True Then Limites.Add(ctrl)
        Next
        ' The limits window is opened non-modally as a child of this form's ParentForm.
        Dim CoT As New frmLimitesNew(Limites, "BSG", "Z")
        CoT.MdiParent = Me.ParentForm
        CoT.Show()
    End Sub
    Public Sub resetForm()
        ' Data, grid and filter are cleared before the values and combos are rebuilt. cmbAire is
        ' filled before cmbTemperatura and cmbSSK, so any handler raised while those fill reads
        ' the new cmbAire value.
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        miH = 0 : miL = 0
        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbMaterial()
        IniCmbAire()
        IniCmbTemperatura()
        IniCmbSSK()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub
    Private Sub InformaBSG(ByVal l As DataRow)
        Try
            ' If codeRefresh returns False the method stops without message.
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim frmficha As Control
            frmficha = New frmFichaRejillaOctAK(l, "BSG")
            frmficha.Show()
            frmficha.BringToFront()
            frmficha.Focus()
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A project ID that okProyecto rejects is cleared. With no project, a warning (message
            ' 202) and the project dialog are shown, and the save stops if still no project is
            ' chosen.
            If modProyecto.okProyecto(frmContainer.ProActID) = False Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim AVISO As New frmAvisoNw(MyBase.SacaError("202", MyBase.textosTB), "", 0, 1, Nothing)
                AVISO.ShowDialog()
                AVISO.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            Dim miLT As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(miLT, _nwCode) Then Exit Sub

            ' Everything inside runs only if lockLinea succeeds for the current project and
            ' linProyecto. Otherwise message 930 is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim F As frmProyectoLinea = Nothing
                Try
                Dim Ref As String, n As String, P As Double

                Ref = CStr(Lin.Item("CODIGO"))
                n = CStr(Lin.Item("TEXTO"))
                ' IIf evaluates both arguments, so CDbl(precio) runs even when linProyecto is 0,
                ' and a failed conversion throws in either case.
                P = IIf(linProyecto <> 0, CDbl(precio), 0)

                F = New frmProyectoLinea(Pos1, Pos2, Ref, n, Observa, Unidades, P, False, "BSG", Lin)
                F.ShowDialog()

                ' When an existing line is being edited, the message-5211 question decides its
                ' fate. Answering Yes unlocks that line and sets linProyecto to 0, so FichaLin
                ' receives 0 rather than the old line number.
                If F.estado = True Then
                    If linProyecto <> 0 Then
                        Using AVISO As New frmAvisoNw(MyBase.SacaError("5211", MyBase.textosTB) & "?", "", 3, 1, Nothing)
                            AVISO.ShowDialog()

                            If AVISO.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' CDbl on the dialog's units and price text throws on non-numeric input, and
                    ' that exception is wrapped in objError below.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, F.txtPos1.Text, F.txtPos2.Text, F.txtArticulo.Text, F.txtDescripcion.Text, CDbl(F.txtUnidades.Text), CDbl(F.txtPrecio.Text), "BSG", F.txtObservaciones.Text, "",
                               varios.filaXML(Lin), "", F.comercialXML)

                    modLineas.setLinea(linProyecto) 'CARGA LA ULTIMA LINEA GRABADA
                    cosas.revisaLP(Me, llamado)
                End If

                Finally
                ' This runs on every exit after a successful lock. It unlocks using linProyecto as
                ' it stands at that point, which the steps above may have changed.
                If F IsNot Nothing Then F.Dispose()
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                MyBase.msgError(MyBase.SacaError("930", MyBase.textosTB))
            End If
        Catch err As datos.Excepcion.clsError
            Throw err
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza()
        ' Each call opens a new, non-modal frmComfort window. Any exception is wrapped in objError
        ' and rethrown.
        Try
            Dim Confor As Control
            Confor = New frmComfort()
            Confor.Show()
            Confor.Focus()
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
