' Runs a Windows Forms screen that takes numeric inputs in text boxes, uses a chain of dependent
' combo boxes to decide which of those inputs apply, and sends calculation, listing, project,
' sheet and store actions through a tool strip. On load it builds the model, loads the limits
' table, translates the controls, lays out the panels and calls resetForm, which restores every
' default and refills each combo. Each combo change reruns checkVar, which hides all optional
' input groups and then shows only those the current selection needs, and then limitesForm. Option
' Compare Text makes the = string comparisons below case-insensitive; String.Contains is not
' affected.
Option Compare Text
Imports ZenlaToC.Combi
Imports belvovia.controles

Partial Public Class frmCOMBIDSC
    Inherits frmBaseA


    ''' <summary>
    ''' Order matters here: idiomaForm must exist before resetForm, because IniCmbAire reads its
    ''' translation table when filling the air combo. Initial data, when present, is handled only
    ''' after the reset, so the defaults do not overwrite it.
    ''' </summary>
    Private Sub frmCOMBIDSC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Picks the BIM variant for the tool strip; if both flags are set, "Linear" wins
            ' because it is tested first.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            chargeTxtList()

            'COMBIDSC
            iModel = New clsCOMBIDSC()
            iModel.Idioma = _idioma
            CuadrosNew = iModelFN.sacaCuadroFn("COMBIDSC", "*")

            'AIRE
            spcGrande.Panel2MinSize = 240

            'idioma
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Name)
            CargarIdiomas()

            'pnlFOCO
            iniciaCapas(spcGrande.Panel1)

            'Botonera
            Botonera.VB_Load()

            'Tabulame
            Tabulame(kTabControles)

            resetForm()

            picCOMBIDSC.Image = rm.GetObject("COMBIDSC")
            picAire.Image = rm.GetObject("COMBIDSCZA")
            Navegar(superFrm.rutaGaleria & "HELP\COMBIDSC.mht")


            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            'formulario
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            ' The window caption is copied from the translated title label, so it follows the
            ' chosen language.
            Me.Text = miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnl are visited. Each Panel with a non-empty Tag is stacked at the
    ''' same spot (2,22), so the panels overlap and one shows at a time. spnImg gets 550 px of
    ''' height and the others get 290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctr As Control In pnl.Controls
            If TypeOf ctr Is Panel AndAlso ctr.Tag <> "" Then
                DirectCast(ctr, Panel).Location = New Point(2, 22)
                If DirectCast(ctr, Panel).Name = "spnImg" Then
                    DirectCast(ctr, Panel).Size = New Size(720, 550)

                Else
                    DirectCast(ctr, Panel).Size = New Size(720, 290)

                End If

            End If

        Next
    End Sub

    ''' <summary>
    ''' When the image panel appears, the minimum size is cleared before the splitter moves to 572.
    ''' When it hides, the splitter moves to 314 first and only then is Panel2MinSize raised to the
    ''' remaining width. For example, a width of 900 gives 586, which stops the right pane from
    ''' being shrunk. Setting the minimum before moving the splitter could clash with the old
    ''' position.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
    ''' <summary>
    ''' Shared Paint handler that draws a 2 px dark grey frame inset by 1 px; Width and Height are
    ''' read late-bound from whichever control raised the event.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picCOMBIDSC.Paint, spnResultado.Paint, spnImg.Paint, picIR.Paint
        Using borde As New Pen(Color.DarkGray, 2.0F)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    ''' <summary>
    ''' Pressing Enter in any input box starts the calculation directly.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    ''' <summary>
    ''' Restores defaults: the length field starts at 1000 and every other input and result starts
    ''' at 0. Each value uses the format of its field, so "#0.00" shows "0.00" and "#0.0#" shows
    ''' "0.0". The boxes are unlocked at the end in case an earlier step left them read-only.
    ''' </summary>
    Public Sub iniValues()
        Try

            txtL.Text = (1000).ToString("#0")
            txtVZU.Text = (0).ToString("#0")
            txtVAB.Text = (0).ToString("#0")

            txtLWAZU.Text = (0).ToString("#0")
            txtLWAAB.Text = (0).ToString("#0")

            txtAPTZU.Text = (0).ToString("#0")
            txtAPTAB.Text = (0).ToString("#0")

            txtY.Text = (0).ToString("#0.0")
            txtX.Text = (0).ToString("#0.0")
            txtVMAX.Text = (0).ToString("#0.00")

            txtATK.Text = (0).ToString("#0.0")
            txtXKR.Text = (0).ToString("#0.0")

            txtI.Text = (0).ToString("#0.0")
            txtTV.Text = (0).ToString("#0.00")

            'SALIDA

            rVzu.Text = (0).ToString("#0")
            rVab.Text = (0).ToString("#0")

            rLwazu.Text = (0).ToString("#0")
            rLwaab.Text = (0).ToString("#0")

            rAptzu.Text = (0).ToString("#0")
            rAptab.Text = (0).ToString("#0")

            rX.Text = (0).ToString("#0.0#")
            rVmax.Text = (0).ToString("#0.00")

            rAtk.Text = (0).ToString("#0.0")
            rXkr.Text = (0).ToString("#0.0")

            rI.Text = (0).ToString("#0.0")
            rTv.Text = (0).ToString("#0.00")

            unlockAll(allTxt)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBIDSC"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    ''' <summary>
    ''' Fills the type combo with its single entry; any failure is silently ignored.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim lstItems As New List(Of comun.cmbItems)
            lstItems.Add(New comun.cmbItems("COMBIDSC", ""))

            frmBaseA.IniCombo(cmbTipo, lstItems, "")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With BIM on, supply ("Z") and return ("A") are separate translated choices; otherwise the
    ''' single choice "ZA" is offered. checkVar tests Contains("Z"), Contains("A") and
    ''' Contains("ZA"), so "ZA" turns on both groups plus the extra fields, while "Z" or "A" never
    ''' reaches the "ZA" branch.
    ''' </summary>
    Public Sub IniCmbAire()

        Try
            Dim lstItems As New List(Of comun.cmbItems)
            If superFrm.withBIM Then
                lstItems.Add(New comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
                lstItems.Add(New comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            Else
                lstItems.Add(New comun.cmbItems("ZA", ""))
            End If

            frmBaseA.IniCombo(cmbAire, lstItems, "")

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Recomputes which inputs are visible and then their limits; exceptions are ignored.
    ''' </summary>
    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        Try
            checkVar()
            limitesForm()


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Offers "V" and "S", with "S" selected by default.
    ''' </summary>
    Public Sub IniCmbLamasPos()
        Try
            Dim lstItems As New List(Of comun.cmbItems)

            lstItems.Add(New comun.cmbItems("V", "V"))
            lstItems.Add(New comun.cmbItems("S", "S"))

            frmBaseA.IniCombo(cmbLamasPos, lstItems, "S")

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The temperature controls are hidden first and shown again only for "V". Refilling that combo
    ''' raises its own handler, which reloads the limits table. For "S" the general "*" table is
    ''' reloaded here, because the "I" table is only chosen through the temperature combo.
    ''' </summary>
    Private Sub cmbLamasPos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbLamasPos.SelectedValueChanged
        Try
            lblTemperatura.Visible = False
            cmbTemperatura.Visible = False


            If cmbLamasPos.SelectedValue = "V" Then
                picIR.Image = rm.GetObject("DD")
                lblTemperatura.Visible = True
                cmbTemperatura.Visible = True
                IniCmbTemperatura()
            Else
                picIR.Image = rm.GetObject("EE")
                CuadrosNew = iModelFN.sacaCuadroFn("COMBIDSC", "*")
            End If
            checkVar()
            limitesForm()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' "I" is offered only while the position combo is "V"; "F" is selected by default.
    ''' </summary>
    Public Sub IniCmbTemperatura()
        Try
            Dim lstItems As New List(Of comun.cmbItems)

            lstItems.Add(New comun.cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            lstItems.Add(New comun.cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            If cmbLamasPos.SelectedValue.Equals("V") Then
                lstItems.Add(New comun.cmbItems("I", IdiomaObj("btnIsotermo", idiomaForm.getListadoDT)))
            End If

            frmBaseA.IniCombo(cmbTemperatura, lstItems, "F")

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    Private Sub cmbTemperatura_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTemperatura.SelectedValueChanged
        Try
            ' Choosing "I" loads the "I" limits table; any other choice loads "*".
            CuadrosNew = iModelFN.sacaCuadroFn("COMBIDSC", If(cmbTemperatura.SelectedValue = "I", "I", "*"))
            checkVar()
            limitesForm()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Three positions, with "S1" as the default.
    ''' </summary>
    Public Sub IniCmbBocaPos()
        Try
            Dim lstItems As New List(Of comun.cmbItems)

            lstItems.Add(New comun.cmbItems("S0", ""))
            lstItems.Add(New comun.cmbItems("S1", ""))
            lstItems.Add(New comun.cmbItems("S2", ""))

            frmBaseA.IniCombo(cmbBocaPosicion, lstItems, "S1")

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' An emptied box is set back to 0. Limits are checked only when the text is numeric; other
    ''' text is left for later validation.
    ''' </summary>
    Private Sub txtL_Leave(sender As Object, e As EventArgs) Handles txtL.Leave
        If String.IsNullOrEmpty(txtL.Text) Then txtL.Text = 0
        If IsNumeric(txtL.Text) Then
            limitesForm()
        End If
    End Sub

    ''' <summary>
    ''' Each array lists the names of the controls that belong to one input group: label, unit
    ''' label, input box and, for some, the result box.
    ''' </summary>
    Public Sub checkVar()

        Dim lblVzu() As String = {"lblVzu", "lblVzu_U", "txtVzu"}
        Dim lblVab() As String = {"lblVab", "lblVab_U", "txtVab"}


        Dim lblAptzu() As String = {"lblAptzu", "lblAptzu_U", "txtAptzu"}
        Dim lblAptab() As String = {"lblAptab", "lblAptab_U", "txtAptab"}

        Dim lblLwazu() As String = {"lblLwazu", "lblLwazu_U", "txtLwazu"}
        Dim lblLwaab() As String = {"lblLwaab", "lblLwaab_U", "txtLwaab"}

        Dim lblx() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim lbly() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim lblVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}

        Dim lblDrk As String() = {"lblAtK", "lblAtK_U", "txtAtK", "rAtk"}
        Dim lblXkr As String() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim lblAt As String() = {"lblAth", "lblAth_U", "txtAth", "rAt"}

        Dim lblI As String() = {"lblI", "txtI", "rI"}
        Dim lblTv As String() = {"lblTv", "txtTv", "rTv"}

        ' Every group is first switched off and then switched back on below by selection, so
        ' nothing from a previous selection stays on. The Visible checks at the end depend on
        ' this.
        saCam(lblVzu, False)
        saCam(lblVab, False)
        saCam(lblLwazu, False)
        saCam(lblLwaab, False)
        saCam(lblAptzu, False)
        saCam(lblAptab, False)

        saCam(lblx, False)
        saCam(lbly, False)
        saCam(lblVmax, False)
        saCam(lblDrk, False)
        saCam(lblXkr, False)
        saCam(lblAt, False)
        saCam(lblI, False)
        saCam(lblTv, False)

        ' Contains("Z") is true for both "Z" and "ZA", so the supply group appears in either case;
        ' the same applies to "A" below.
        If cmbAire.SelectedValue.Contains("Z") Then
            saCam(lblVzu, True)
            saCam(lblAptzu, True)

        End If
        If cmbAire.SelectedValue.Contains("A") Then
            saCam(lblVab, True)
            saCam(lblAptab, True)
        End If

        ' The LWAzu group is always shown and relabelled "LwaG". The Lwaab group is switched off
        ' above and stays off in every case.
        saCam(lblLwazu, True)
        Me.lblLWAzu.Text = "LwaG"
        If cmbAire.SelectedValue.Contains("ZA") Then

            If (cmbLamasPos.SelectedValue = "V") = True Then

                saCam(lbly, True)
                saCam(lblVmax, True)
                If Not cmbTemperatura.SelectedValue.Equals("I") Then
                    saCam(lblAt, True)
                End If
                saCam(lblI, True)
                saCam(lblTv, True)

            Else

                saCam(lblx, True)
                saCam(lbly, True)
                saCam(lblVmax, True)

                saCam(lblDrk, True)
                saCam(lblXkr, True)
                saCam(lblTv, True)

            End If

        End If

        ' Hidden inputs are reset to zero in their own format so that stale values are not carried
        ' into a calculation. Visible ones have their text-change handler run again on their
        ' current text.
        If Not txtVZU.Visible Then
            txtVZU.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtVZU, EventArgs.Empty)
        End If
        If Not txtVAB.Visible Then
            txtVAB.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtVAB, EventArgs.Empty)
        End If
        If Not txtAPTZU.Visible Then
            txtAPTZU.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtAPTZU, EventArgs.Empty)
        End If
        If Not txtAPTAB.Visible Then
            txtAPTAB.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtAPTAB, EventArgs.Empty)
        End If
        If Not txtLWAZU.Visible Then
            txtLWAZU.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtLWAZU, EventArgs.Empty)
        End If
        If Not txtLWAAB.Visible Then
            txtLWAAB.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtLWAAB, EventArgs.Empty)
        End If
        If Not txtX.Visible Then
            txtX.Text = (0).ToString("#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If
        If Not txtY.Visible Then
            txtY.Text = (0).ToString("#0.0")
        Else
            txt_TextChanged(txtY, EventArgs.Empty)
        End If
        If Not txtVMAX.Visible Then
            txtVMAX.Text = (0).ToString("#0.00")
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If
        If Not txtATK.Visible Then
            txtATK.Text = (0).ToString("#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If
        If Not txtXKR.Visible Then
            txtXKR.Text = (0).ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, EventArgs.Empty)
        End If
        If Not txtATH.Visible Then
            txtATH.Text = (0).ToString("#0.0")
        Else
            txt_TextChanged(txtATH, EventArgs.Empty)
        End If
        If Not txtI.Visible Then
            txtI.Text = (0).ToString("#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If
        If Not txtTV.Visible Then
            txtTV.Text = (0).ToString("#0.00")
        Else
            txt_TextChanged(txtTV, EventArgs.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Matching ignores case through ToUpper. The first variant also hides the configure, project,
    ''' store and documents items. Both variants show the same message from superFrm.textosTB, and
    ''' any other value hides the BIM item and its label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select Case TipoBIM.ToUpper()
            Case "Linear".ToUpper()
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
            Case "Trimble".ToUpper()
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub


#Region "Menu"

    ''' <summary>
    ''' Dispatches on the clicked item's name. Actions that work on a row require at least one row.
    ''' They index DefaultView with the grid's current row index, so the row picked matches what the
    ''' sorted or filtered grid shows, not the order in the underlying table.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name

                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then

                        shootCOMBIDSC(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                    End If

                Case "tsInfo"
                    showlimits()

                Case "tsCalculo"
                    Calcula()

                Case "tsReset"
                    resetForm()

                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' Empty arguments clear the active filter.
                    FILTRO("", "")

                Case "tsConfor"
                    reLanza()

                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 Then
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                    End If

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then
                        Informa(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                    End If

                Case "tsAlmacen"
                    If almacenCOMBI.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                ' Each click opens a new, non-modal documents window.
                Case "tsDocumentos"
                    Dim [lib] As New frmDocumentos("COMBIDSC")
                    [lib].Show()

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
    ''' Collects only direct children of pnCalculo that are mCaja boxes with names starting with
    ''' "txt", which leaves out labels and result boxes. It opens the limits window as a sibling MDI
    ''' child of this form's parent.
    ''' </summary>
    Public Sub showlimits()

        Dim listaMCajas As New List(Of controles.mCaja)

        For Each cajas As Control In pnCalculo.Controls
            If TypeOf cajas Is controles.mCaja AndAlso cajas.Name.StartsWith("txt") Then
                listaMCajas.Add(cajas)
            End If

        Next

        Dim objForm As New frmLimitesCombi(listaMCajas, "COMBIDSC")
        objForm.MdiParent = ParentForm
        objForm.Show()

    End Sub

    Private Sub lanzaPL(estalinea As DataRow, Optional disposicion As String = "")


    End Sub


#End Region


    ''' <summary>
    ''' Clears the results, filter and messages, then restores the inputs and refills the combos.
    ''' The air combo is filled before the position combo because the position handler calls
    ''' checkVar, which reads cmbAire.SelectedValue. It then returns to the start panel, refreshes
    ''' the grid data and reapplies the limits.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()

        dgModels.Refresh()


        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        iniValues()
        IniCmbTipo()

        IniCmbAire()

        IniCmbLamasPos()

        IniCmbBocaPos()

        Botonera.BontonClick(CStr(spnInicio.Tag))

        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub


#Region "Enlace con PRODUCTO"

    ''' <summary>
    ''' Nothing opens unless codeRefresh accepts the row; otherwise it shows the full sheet window
    ''' for that row and brings it to the front.
    ''' </summary>
    Private Sub Informa(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub


            'Informa
            Dim info As Control = New frmFichaCombiCompleta(l, "COMBIDSC")
            info.Show()
            info.BringToFront()
            info.Focus()


        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)

        End Try


    End Sub

#End Region
End Class
