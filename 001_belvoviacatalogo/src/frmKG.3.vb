' Fills the option combos for temperature, projection, damper and vena, and shows or hides the
' input fields and diagram images according to the air, ceiling and temperature selections. It
' also dispatches the toolbar commands. A change to vena, ceiling or temperature runs checkVar and
' then checkPic, and a change to projection runs controlAire. Saving a model to the open project
' locks a project line, edits it in a dialog, writes it, and unlocks it in a Finally block. Option
' Compare Text makes the string = comparisons and Select Case matches below case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.ImgAirThrow
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Catalogo.cosas
Imports BELVOVIA.Data_Access_Layer
Imports BELVOVIA.ParentChild
Imports BELVOVIA.Products.Booking.BIM
Imports BELVOVIA.Products.DTO
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.controles

Partial Public Class frmKG
    Inherits controles.frmBaseA


    ''' <summary>
    ''' The display texts come from the form's language table through IdiomaObj, and "F" is passed
    ''' as the initial value. Errors are reported through the shared objError tagged "COMBI".
    ''' </summary>
    Public Sub IniCmbTemperatura()
        Try
            Dim Data As New List(Of controles.comun.cmbItems)
            Data.Add(New controles.comun.cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            Data.Add(New controles.comun.cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            IniCombo(Me.cmbTemperatura, Data, "F")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' "R" is the initial value, and errors are tagged "KG".
    ''' </summary>
    Public Sub IniCmbProyeccion()
        Try
            Dim Data As New List(Of controles.comun.cmbItems)
            Data.Add(New controles.comun.cmbItems("R", IdiomaObj("btnRvena", idiomaForm.getListadoDT)))
            Data.Add(New controles.comun.cmbItems("C", IdiomaObj("btnCvena", idiomaForm.getListadoDT)))
            IniCombo(Me.cmbProyeccion, Data, "R")
        Catch ex As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Vk is shown only when air is "Z" and projection is "C", so the air-dependent controls are
    ''' recomputed here. Any exception is swallowed.
    ''' </summary>
    Private Sub cmbProyeccion_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProyeccion.SelectedValueChanged
        Try
            controlAire(If(Me.cmbAire.SelectedValue = "Z", True, False))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' "25" is offered only when air is "Z". For example, any other air value leaves only "50" and
    ''' "100". Errors are swallowed.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim Data As New List(Of controles.comun.cmbItems)
            If Me.cmbAire.SelectedValue = "Z" Then
                Data.Add(New controles.comun.cmbItems("25", ""))
            End If
            Data.Add(New controles.comun.cmbItems("50", ""))
            Data.Add(New controles.comun.cmbItems("100", ""))
            IniCombo(Me.cmbCompuerta, Data, "0")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbVena()
        Try
            Dim Data As New List(Of controles.comun.cmbItems)
            Data.Add(New controles.comun.cmbItems("L000", ""))
            Data.Add(New controles.comun.cmbItems("L044", ""))
            Data.Add(New controles.comun.cmbItems("L084", ""))
            ' The String.Contains test is true when the lamas value is "1", "5", "15" or empty.
            ' For example, "5" yields six items (L000, L044, L084, L110, L140, LREG), while "2"
            ' yields four.
            If "15".Contains(cmbLamas.SelectedValue) Then
                Data.Add(New controles.comun.cmbItems("L110", ""))
            End If
            If "15".Contains(cmbLamas.SelectedValue) Then
                Data.Add(New controles.comun.cmbItems("L140", ""))
            End If
            Data.Add(New controles.comun.cmbItems("LREG", ""))
            IniCombo(Me.cmbVena, Data, "L000")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' checkVar already ends by calling checkPic, so the images are set twice for each change.
    ''' </summary>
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

    ''' <summary>
    ''' Each array names one quantity's label, unit label, textbox and r-prefixed control. All
    ''' groups go to saCam with False first, and only the groups that apply then get True. The shown
    ''' set therefore depends only on the current selections, not on earlier ones.
    ''' </summary>
    Public Sub checkVar()
        Dim Xx() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim Yy() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim Vm() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim At() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim XK() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim Ah() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim Yh() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim i() As String = {"lblI", "txtI", "rI"}
        Dim TV() As String = {"lblTv", "txtTv", "rTv"}
        saCam(Yy, False) : saCam(Xx, False) : saCam(Vm, False) : saCam(At, False) : saCam(XK, False) : saCam(Ah, False) : saCam(Yh, False) : saCam(i, False) : saCam(TV, False)

        If Me.cmbAire.SelectedValue = "Z" Then
            saCam(Xx, True) : saCam(Vm, True) : saCam(i, True) : saCam(TV, True)
            If Me.cmbTemperatura.SelectedValue = "F" Then
                saCam(At, True)
                If Me.cmbTecho.SelectedValue = "NO" Then
                    saCam(Yy, True)
                End If
                If Me.cmbTecho.SelectedValue = "SI" Then
                    saCam(XK, True)
                End If
            Else
                saCam(Ah, True)
                If Me.cmbTecho.SelectedValue = "NO" Then
                    saCam(Yy, True)
                End If
                If Me.cmbTecho.SelectedValue = "NO" Then
                    saCam(Yh, True)
                End If
            End If
        End If


        ' Hidden boxes are zeroed so that stale values cannot reach a calculation. Visible ones
        ' have txt_TextChanged run directly with empty args to recheck their current text. Vmax
        ' and Tv use two decimals and the rest use one.
        If Not txtX.Visible Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtX, EventArgs.Empty)
        End If
        If Not txtY.Visible Then
            txtY.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtY, EventArgs.Empty)
        End If
        If Not txtVMAX.Visible Then
            txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(Me.txtVMAX, EventArgs.Empty)
        End If
        If Not txtATK.Visible Then
            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtATK, EventArgs.Empty)
        End If
        If Not txtXKR.Visible Then
            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtXKR, EventArgs.Empty)
        End If
        If Not txtATH.Visible Then
            txtATH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtATH, EventArgs.Empty)
        End If
        If Not txtYH.Visible Then
            txtYH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtYH, EventArgs.Empty)
        End If

        If Not txtI.Visible Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(Me.txtI, EventArgs.Empty)
        End If
        If Not txtTV.Visible Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(Me.txtTV, EventArgs.Empty)
        End If

        checkPic()
    End Sub

    ''' <summary>
    ''' The four pictures start as their "x" variants, and at most one is swapped for its plain
    ''' image. For example, air "Z" with "SI" and "C" sets only picB to "B". Ceiling or temperature
    ''' values outside SI/NO and F/C leave all four as "x".
    ''' </summary>
    Public Sub checkPic()
        picA.Image = CType(rm.GetObject("Ax"), Bitmap)
        picB.Image = CType(rm.GetObject("Bx"), Bitmap)
        picD.Image = CType(rm.GetObject("Dx"), Bitmap)
        picJ.Image = CType(rm.GetObject("Jx"), Bitmap)

        If Me.cmbAire.SelectedValue = "Z" Then
            If Me.cmbTecho.SelectedValue = "SI" And Me.cmbTemperatura.SelectedValue = "F" Then
                picA.Image = CType(rm.GetObject("A"), Bitmap)
            End If
            If Me.cmbTecho.SelectedValue = "NO" And Me.cmbTemperatura.SelectedValue = "F" Then
                picJ.Image = CType(rm.GetObject("J"), Bitmap)
            End If
            If Me.cmbTecho.SelectedValue = "SI" And Me.cmbTemperatura.SelectedValue = "C" Then
                picB.Image = CType(rm.GetObject("B"), Bitmap)
            End If
            If Me.cmbTecho.SelectedValue = "NO" And Me.cmbTemperatura.SelectedValue = "C" Then
                picD.Image = CType(rm.GetObject("D"), Bitmap)
            End If
        Else
            picA.Image = CType(rm.GetObject("Ax"), Bitmap)
            picB.Image = CType(rm.GetObject("Bx"), Bitmap)
            picD.Image = CType(rm.GetObject("Dx"), Bitmap)
            picJ.Image = CType(rm.GetObject("Jx"), Bitmap)
        End If
    End Sub

    ''' <summary>
    ''' zu is true when the air combo is "Z", and it switches the Vzu/Vab label and enables ceiling,
    ''' vena and temperature. Vk is always hidden and zeroed first and then re-derived from the
    ''' current state.
    ''' </summary>
    Public Sub controlAire(ByVal zu As Boolean)
        If zu Then

            Me.lblVzu.Text = "Vzu"
        Else
            Me.lblVzu.Text = "Vab"
        End If

        Me.cmbTecho.Enabled = zu
        Me.cmbVena.Enabled = zu
        Me.cmbTemperatura.Enabled = zu
        pnSSK.Visible = False
        txtVk.Visible = False
        lblVk.Visible = False
        lblVkU.Visible = False
        txtVk.Text = 0.ToString("#0.0")

        ' In both branches pnSSK is shown and the damper is set to "100". For zu, Vk becomes 3.0
        ' and is visible only for projection "C". Otherwise the ceiling is forced to "NO", which
        ' raises cmbTecho_SelectedValueChanged when the value actually changes.
        If zu Then
            pnSSK.Visible = True
            Me.cmbCompuerta.SelectedValue = "100"
            txtVk.Text = 3.ToString("#0.0")
            If Me.cmbProyeccion.SelectedValue = "C" Then 'Chorro
                txtVk.Visible = True
                lblVk.Visible = True
                lblVkU.Visible = True
            End If
        Else
            Me.cmbTecho.SelectedValue = "NO"
            pnSSK.Visible = True
            Me.cmbCompuerta.SelectedValue = "100"
        End If

    End Sub

    ''' <summary>
    ''' ToUpper is applied to both sides, so matching is case-insensitive. "Linear" also hides the
    ''' comfort, project, warehouse and documents buttons. "Trimble" leaves those buttons as they
    ''' were. Any other value, including the default "", hides the BIM button and the plenum label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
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

            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Each command is chosen by item name. Row commands need a non-empty table and a current grid
    ''' row. The row is read through DefaultView at the grid index, so a sorted or filtered view
    ''' still maps to the matching DataRow. A clsError is shown as it is, and other exceptions are
    ''' wrapped in objError tagged "DISA".
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootKG(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsInfo" : showlimits()
                Case "tsCalculo" : Calcula()

                Case "tsReset" : resetForm()
                Case "tsFiltroSi" : FiltroSi()
                Case "tsFiltroNo" : FILTRO("", "")

                Case "tsConfor" : reLanza()
                Case "tsProyecto" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaKG(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen" : If almacenKG.getAlmacen.Rows.Count > 0 Then miAlmacen()
                ' Each click opens a new documents window.
                Case "tsDocumentos" : Dim ctr As New frmDocumentos("KG") : ctr.Show()
                Case "tsSalir" : Me.Close()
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
    ''' Only mCaja controls placed directly in pnCalculo whose names start with "txt" are collected.
    ''' StartsWith is a method call, so Option Compare Text does not affect it. The limits window
    ''' opens as an MDI child of this form's parent.
    ''' </summary>
    Public Sub showlimits()
        Dim listCaja As New List(Of controles.mCaja)
        For Each ctr As Control In Me.pnCalculo.Controls
            If TypeOf ctr Is controles.mCaja AndAlso ctr.Name.StartsWith("txt") Then
                listCaja.Add(ctr)
            End If
        Next

        Dim ctr2 = New frmLimitesNew(listCaja, "KG", "Z")
        ctr2.MdiParent = Me.ParentForm
        ctr2.Show()
    End Sub

    ''' <summary>
    ''' The data, filter, miH/miL and initial values are cleared before the combos are rebuilt, so
    ''' their change handlers see reset values. Projection, damper and vena are not rebuilt here.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""

        FILTRO("", "")
        miH = 0
        miL = 0
        iniValues()

        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbLamas()
        IniCmbAire()
        IniCmbTecho()
        IniCmbTemperatura()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()

    End Sub

    ''' <summary>
    ''' The sheet opens only when codeRefresh accepts the row and _nwCode.
    ''' </summary>
    Private Sub InformaKG(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim ctr As Control = New frmFichaRejillaOctAK(l, "KG")
            ctr.Show()
            ctr.BringToFront()
            ctr.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' If okProyecto rejects the stored ID, it is set to 0. With no project, message 202 is shown
    ''' and the project dialog opens, and the method exits if still none is active.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            'Hay un proyecto abierto?
            If Not modProyecto.okProyecto(FrmContainer.ProActID) Then
                FrmContainer.ProActID = 0
            End If
            If FrmContainer.ProActID = 0 Then
                Dim avisonw = New frmAvisoNw(SacaError("202", textosTB),
                                             "", frmAvisoNw.TipoAviso.Informacion, 1, Nothing)
                avisonw.ShowDialog()
                avisonw.Dispose()

                cosas.abreProDia(Me)
                If FrmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The row checked by codeRefresh is re-read from the current grid row, while the saved
            ' data comes from Lin.
            Dim l As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' The line must be locked before editing. Otherwise message 930 is shown and nothing
            ' is written.
            If modLineas.lockLinea(
                FrmContainer.ProActID, linProyecto) Then
                Try
                Dim Art As String = Lin("CODIGO")
                Dim descripcion As String = Lin("TEXTO")
                ' A price is carried into the dialog only when an existing line (linProyecto
                ' non-zero) is being edited. For a new line the price is 0.
                Dim Pre As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using ctr As New frmProyectoLinea(Pos1, Pos2, Art, descripcion, Observa, Unidades, Pre, False, "KG", Lin)
                ctr.ShowDialog()
                If ctr.estado Then

                    ' For an existing line the user is asked question 5211. Yes unlocks that line
                    ' and sets linProyecto to 0 before FichaLin is called.
                    If linProyecto <> 0 Then
                        Using aviso As New frmAvisoNw(SacaError("5211", textosTB) + "?",
                                                       "", frmAvisoNw.TipoAviso.Preguntar, 1, Nothing)
                            aviso.ShowDialog()
                            If aviso.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(
                                FrmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If

                    modLineas.FichaLin(linProyecto, FrmContainer.ProActID, ctr.txtPos1.Text,
                                       ctr.txtPos2.Text, ctr.txtArticulo.Text,
                                       ctr.txtDescripcion.Text, CDbl(ctr.txtUnidades.Text),
                                       CDbl(ctr.txtPrecio.Text), "KG", ctr.txtObservaciones.Text, "",
                                       filaXML(Lin), "", ctr.comercialXML)
                    modLineas.setLinea(linProyecto)

                    cosas.revisaLP(Me, llamado)

                End If

                End Using
                Finally
                ' This runs whether the dialog was saved, cancelled or threw. It uses linProyecto
                ' as it stands at that point, which is 0 after a Yes.
                modLineas.unlockLinea(
                            FrmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            ' Unlike the other handlers, errors here are rethrown, and menu_ItemClicked is the one
            ' that displays them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Each call opens a new comfort window, and errors are tagged "Configurador".
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim ctr As Control = New frmComfort
            ctr.Show()
            ctr.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
