' Drives the IDA diffuser selection window. On load it sets up the BIM menu, the calculation
' model, translations, help page and panel layout, then resets the form and applies any
' preselected model or startup data. The air-mode combo decides which input fields, label text and
' pictures are shown, and zeroes the hidden fields. Toolstrip clicks are routed by item name to
' calculation, filtering, BIM, project, data sheet and storage actions. Option Compare Text makes
' the `=` string tests and `Select Case` in this file case-insensitive, but not `Contains`.
Option Compare Text
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Partial Public Class frmIDA
    Inherits belvovia.controles.frmBaseA

    Private Sub frmIDA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The Linear flag wins over Trimble when both are set; if neither is set, the empty
            ' string makes tsMenuBIMCheck hide the BIM items.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            chargeTxtList()
            iModel = New ZenlaTo.Difusores.clsIDA With {.Idioma = _idioma}
            cuadros = iModel.cuadroFn("IDA")

            spcGrande.Panel2MinSize = 240

            ' idiomaForm must exist before CargarIdiomas and IniCmbCompuerta, because both read
            ' its translation list.
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            Navegar($"{superFrm.rutaGaleria}HELP\IDA.mht")
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            MyBase.Tabulame(kTabControles)

            ' The reset runs first, so the preselected model and startup data below override its
            ' defaults instead of being wiped by them.
            resetForm()
            ' miModelo is read as type in characters 0-2 and execution at index 4, e.g. "IDA-Q"
            ' gives "IDA" and "Q". A value shorter than 5 characters makes Substring throw, which
            ' the general Catch reports. The value is cleared after use so it is applied once.
            If miModelo <> "" Then
                cmbTipo.SelectedValue = miModelo.Substring(0, 3)
                cmbEjecucion.SelectedValue = miModelo.Substring(4, 1)
                miModelo = ""
                txtVZU.Focus()
            End If
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try

    End Sub

#Region "Idiomas"
    ''' <summary>
    ''' Controls and their tooltips are translated from the same list, and the window caption is
    ''' then copied from the translated miTitulo label.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Only direct child Panels with a non-empty Tag are moved; a Nothing Tag compares equal to ""
    ''' here and is skipped. All of them are stacked at (4,22) so they overlap, with spnImg taller
    ''' (550) than the others (290).
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each item As Control In pnl.Controls
            If TypeOf item Is Panel Then
                If CType(item, Panel).Tag <> "" Then
                    CType(item, Panel).Location = New Point(4, 22)
                    If CType(item, Panel).Name = "spnImg" Then
                        CType(item, Panel).Size = New Size(729, 550)
                    Else
                        CType(item, Panel).Size = New Size(729, 290)
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Showing the image panel lowers Panel2MinSize to 0 before moving the splitter to 572, so the
    ''' minimum does not block the move. Hiding it moves the splitter to 314 first, then sets the
    ''' minimum to the remaining width, which pins the splitter there.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If Me.spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
    ''' <summary>
    ''' Draws a 2-pixel dark gray frame inset by 1 pixel so the stroke stays inside each control;
    ''' sender is late-bound, so any handled control type works.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picIDA.Paint, spnImg.Paint, picI.Paint, picD.Paint
        Using bordePen As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(bordePen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Only the Return key triggers a calculation; every other key is ignored.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Return Then Calcula()
    End Sub

    ''' <summary>
    ''' Each input text box and its matching r* field is zeroed using the same decimal format that
    ''' field displays, e.g. "0.00" for Vmax and Tv. All text boxes are then unlocked.
    ''' </summary>
    Sub iniValues()
        Try
            txtVZU.Text = (0).ToString("#0")
            txtLWA.Text = (0).ToString("#0")
            txtAPT.Text = (0).ToString("#0")
            txtX.Text = (0).ToString("#0.0")
            txtVMAX.Text = (0).ToString("#0.00")
            txtATK.Text = (0).ToString("#0.0")
            txtXKR.Text = (0).ToString("#0.0")
            txtATH.Text = (0).ToString("#0.0")
            txtYH.Text = (0).ToString("#0.0")
            txtI.Text = (0).ToString("#0.0")
            txtTV.Text = (0).ToString("#0.00")

            rVzu.Text = (0).ToString("#0")
            rLwa.Text = (0).ToString("#0")
            rApt.Text = (0).ToString("#0")
            rX.Text = (0).ToString("#0.0#")
            rVmax.Text = (0).ToString("#0.00")
            rAtk.Text = (0).ToString("#0.0")
            rXkr.Text = (0).ToString("#0.0")
            rATH.Text = (0).ToString("#0.0")
            rYH.Text = (0).ToString("#0.0")
            rI.Text = (0).ToString("#0.0")
            rTv.Text = (0).ToString("#0.00")

            unlockAll(allTxt)

        Catch ex As Exception
            objError.MsgAnexo = "IDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only one type, "IDA", is offered, so the picture key and the model prefix always start with
    ''' it.
    ''' </summary>
    Sub IniCmbTipo()
        Try
            Dim Lista As New List(Of controles.comun.cmbItems)
            Lista.Add(New controles.comun.cmbItems("IDA", ""))
            frmBaseA.IniCombo(cmbTipo, Lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "IDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    Sub IniCmbEjecucion()
        Try
            Dim Lista As New List(Of controles.comun.cmbItems)
            Lista.Add(New controles.comun.cmbItems("Q", ""))
            Lista.Add(New controles.comun.cmbItems("R", ""))

            frmBaseA.IniCombo(cmbEjecucion, Lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "IDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Values containing "Z" (ZH, ZV) are the modes that show fields and change the Vzu label; AA
    ''' falls through to the other branches. The combo starts on ZH.
    ''' </summary>
    Sub IniCmbAire()
        Try
            Dim Lista As New List(Of controles.comun.cmbItems)

            Lista.Add(New controles.comun.cmbItems("ZH", ""))
            Lista.Add(New controles.comun.cmbItems("ZV", ""))
            Lista.Add(New controles.comun.cmbItems("AA", ""))

            frmBaseA.IniCombo(cmbAire, Lista, "ZH")
        Catch ex As Exception
            objError.MsgAnexo = "IDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The value is a percentage, 100 for open and 0 for closed; only the display texts are
    ''' translated. The combo starts open.
    ''' </summary>
    Sub IniCmbCompuerta()
        Try
            Dim Lista As New List(Of controles.comun.cmbItems)

            Lista.Add(New controles.comun.cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            Lista.Add(New controles.comun.cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))


            frmBaseA.IniCombo(cmbCompuerta, Lista, "100")
        Catch ex As Exception
            objError.MsgAnexo = "IDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    Private Sub modelo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        ' The key combines type and execution, e.g. "IDA-R". Only a change of cmbEjecucion
        ' rebuilds it.
        Dim imgName = $"{cmbTipo.SelectedValue}-{cmbEjecucion.SelectedValue}"
        picIDA.Image = rm.GetObject(imgName)
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        Try
            ' Order: label text, then field visibility (which zeroes or revalidates fields), then
            ' pictures, then limitesForm.
            controlAire(If(cmbAire.SelectedValue.ToString.Contains("Z"), True, False))
            checkVar()
            checkPic()
            limitesForm()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs the same sequence as an air-mode change but without a Try block, so exceptions reach
    ''' the caller.
    ''' </summary>
    Private Sub chkVmax_CheckedChanged(sender As Object, e As EventArgs)
        controlAire(If(cmbAire.SelectedValue.ToString.Contains("Z"), True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub

#Region "Picture"
    Sub checkVar()

        Dim lblTxtX = {"lblX", "lblX_U", "txtX", "rX"}
        Dim lblTxtVmax = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim lblTxtAtk = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim lblTxtXkr = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim lblTxtAth = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim lblTxtYh = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim lblTxtI = {"lblI", "txtI", "rI"}
        Dim lblTxtTv = {"lblTv", "txtTv", "rTv"}

        saCam(lblTxtX, False)
        saCam(lblTxtVmax, False)
        saCam(lblTxtAtk, False)
        saCam(lblTxtXkr, False)
        saCam(lblTxtAth, False)
        saCam(lblTxtYh, False)
        saCam(lblTxtI, False)
        saCam(lblTxtTv, False)

        If cmbAire.SelectedValue.ToString.Contains("Z") Then

            If cmbAire.SelectedValue = "ZV" Then
                saCam(lblTxtAth, True)
                saCam(lblTxtYh, True)
            Else
                saCam(lblTxtX, True)
                saCam(lblTxtVmax, True)
                saCam(lblTxtAtk, True)
                saCam(lblTxtXkr, True)
                saCam(lblTxtI, True)
                saCam(lblTxtTv, True)

            End If
        End If

        '' oculta valores no necesarios
        If Not txtX.Visible Then
            txtX.Text = (0).ToString("#0.0")
        Else
            ' Visible fields rerun their TextChanged handler directly, so they are rechecked under
            ' the new mode without the user editing them.
            txt_TextChanged(txtX, EventArgs.Empty)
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
        If Not txtYH.Visible Then
            txtYH.Text = (0).ToString("#0.0")
        Else
            txt_TextChanged(txtYH, EventArgs.Empty)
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
    ''' ZH loads "Dx" and "I", ZV loads "D" and "Ix", and a non-Z mode loads "Dx" and "Ix".
    ''' </summary>
    Sub checkPic()
        If cmbAire.SelectedValue.ToString.Contains("Z") Then
            If cmbAire.SelectedValue = "ZH" Then
                picD.Image = rm.GetObject("Dx")
                picI.Image = rm.GetObject("I")
            Else
                picD.Image = rm.GetObject("D")
                picI.Image = rm.GetObject("Ix")
            End If
        Else
            picD.Image = rm.GetObject("Dx")
            picI.Image = rm.GetObject("Ix")
        End If

    End Sub
    ''' <summary>
    ''' True (a Z mode) labels the velocity input "Vzu"; false labels it "Vab".
    ''' </summary>
    Sub controlAire(zu As Boolean)
        If zu Then
            lblVzu.Text = "Vzu"
        Else
            lblVzu.Text = "Vab"

        End If

    End Sub
#End Region



    ''' <summary>
    ''' Linear shows the BIM button and label and hides the conformity, project, storage and
    ''' documents items. Trimble only shows the BIM items and leaves the rest as they were. Any
    ''' other value hides the BIM items. Both the BIM and Trimble cases read the label text from
    ''' superFrm.textosTB under key "992".
    ''' </summary>
    Sub tsMenuBIMCheck(Optional TipoBIM As String = "")

        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper

                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked

        Try
            ' Actions dispatch on the clicked item's Name. Row-based actions need at least one row
            ' and a current grid row.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        ' The grid row index is resolved through DefaultView, so a sorted or
                        ' filtered grid hands over the DataRow the user actually sees.
                        shootIDA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        InformaIDA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsAlmacen"
                    If almacenIDA.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    ' Each click opens a new, non-modal documents window.
                    Dim miDocs As New frmDocumentos("IDA")
                    miDocs.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch clsEx As clsError
            MyBase.msgError(clsEx)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try

    End Sub

End Class
