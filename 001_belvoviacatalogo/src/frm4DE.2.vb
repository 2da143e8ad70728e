' Drives a "4DE" calculation form: it builds the screen on load, fills its combo boxes and shows
' only the input and result rows that fit the chosen air mode and vane orientation. Load runs in a
' fixed order (language, model, panel layout, button bar, reset, help page), then applies any
' initial data once. The combos are chained: the cmbCorredera choice rebuilds the cmbCompuerta
' list, and cmbAire and cmbVena both re-run checkVar and checkPic. Option Compare Text makes every
' string comparison here, such as SelectedValue = "Z", case-insensitive.
Option Compare Text

Imports belvovia.catalogo.ININivel3Class
Imports belvovia.controles.comun
Imports ZenlaTo


Partial Public Class frm4DE
    Inherits belvovia.controles.frmBaseA

#Region "Declaraciones"

#End Region

#Region "Private"

    ''' <summary>
    ''' Order matters: idiomaForm must exist before CargarIdiomas, which reads its table. datosIni
    ''' is passed to lanzame before Delete is called on it. A clsError is shown as it is; any other
    ''' exception is wrapped in objError and tagged "4DE".
    ''' </summary>
    Private Sub frm4DE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If both BIM flags are set, "Linear" wins. If neither is set, an empty string is
            ' passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frm4DE"
            chargeTxtList()
            iModel = New Difusores.cls4DE
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFn("4DE")
            ' This starting minimum is replaced by siFoco each time spnImg changes visibility.
            Me.spcGrande.Panel2MinSize = 240
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(Me.spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            Navegar(rutaGaleria & "HELP\4DE.mht")
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "4DE"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Controls and tooltips are translated from the same table before the caption is copied, so
    ''' the title comes from the translated miTitulo. Errors here are tagged "Tecnico" rather than
    ''' "4DE".
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnl are visited, and only Panels with a non-empty Tag are placed.
    ''' All of them share the corner (4,22), so they stack as layers. spnImg is 550 high and the
    ''' rest are 290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If DirectCast(ctrl, Panel).Tag <> "" Then
                    DirectCast(ctrl, Panel).Location = New Point(4, 22)
                    If DirectCast(ctrl, Panel).Name = "spnImg" Then
                        DirectCast(ctrl, Panel).Size = New Size(729, 550)
                    Else
                        DirectCast(ctrl, Panel).Size = New Size(729, 290)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' On show, Panel2MinSize drops to 0 first, or the move to 572 could fail against the old
    ''' minimum. On hide, the splitter moves to 314 first and the minimum is then pinned to the
    ''' remaining width. With a width of 1000, that gives Panel2MinSize 686, so the splitter cannot
    ''' be dragged left.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible = True Then
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            Me.spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
    ''' <summary>
    ''' Draws a 2-pixel dark gray frame inset by 1 pixel on each listed panel and picture box. Width
    ''' and Height are read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, pic4DE.Paint, spnImg.Paint, picI.Paint, picD.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Pressing Return in any hooked control starts the calculation. Other keys are ignored.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Return Then
            Calcula()
        End If
    End Sub
    ''' <summary>
    ''' Each zero uses the same format as its field's later values. "#0.0#" on rX and rY shows one
    ''' or two decimals, so 0 renders as "0.0". All text boxes in allTxt are unlocked afterwards.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = (0).ToString("#0")
            txtLWA.Text = (0).ToString("#0")
            txtAPT.Text = (0).ToString("#0")

            txtX.Text = (0).ToString("#0.0")
            txtY.Text = (0).ToString("#0.0")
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
            rY.Text = (0).ToString("#0.0#")
            rVmax.Text = (0).ToString("#0.00")

            rAtk.Text = (0).ToString("#0.0")
            rXkr.Text = (0).ToString("#0.0")

            rATH.Text = (0).ToString("#0.0")
            rYH.Text = (0).ToString("#0.0")

            rI.Text = (0).ToString("#0.0")
            rTv.Text = (0).ToString("#0.00")


            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "4DE"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim lista As New List(Of cmbItems)
            ' The type combo has a single entry with no caption, so "4DE" is always selected.
            lista.Add(New cmbItems("4DE", ""))
            belvovia.controles.frmBaseA.IniCombo(cmbTipo, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "4DE"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbAire()
        Try
            Dim lista As New List(Of cmbItems)
            ' "Z" (supply) is the default. Captions come from the language table, so idiomaForm
            ' must already be loaded.
            lista.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            lista.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            belvovia.controles.frmBaseA.IniCombo(cmbAire, lista, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "4DE"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbLamasVena()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("H", ""))
            lista.Add(New cmbItems("V", ""))
            belvovia.controles.frmBaseA.IniCombo(cmbVena, lista, "H")
        Catch ex As Exception
            objError.MsgAnexo = "4DE"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Updates row visibility and the side pictures, then previews the vane image as "lamas" plus
    ''' the selected value, for example "lamasH".
    ''' </summary>
    Private Sub cmbVena_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVena.SelectedValueChanged
        checkVar()
        checkPic()
        pic4DE.Image = CType(rm.GetObject("lamas" & cmbVena.SelectedValue), System.Drawing.Bitmap)
    End Sub
    ''' <summary>
    ''' Leaving the vane combo restores the general "4DE" picture that the selection preview
    ''' replaced.
    ''' </summary>
    Private Sub btn_LamasOut(sender As Object, e As EventArgs) Handles cmbVena.LostFocus
        pic4DE.Image = CType(rm.GetObject("4DE"), System.Drawing.Bitmap)
    End Sub
    Public Sub IniCmbCorredera()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("SN", ""))
            lista.Add(New cmbItems("SS", ""))
            belvovia.controles.frmBaseA.IniCombo(cmbCorredera, lista, "SN")
        Catch ex As Exception
            objError.MsgAnexo = "4DE"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbCorredera_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCorredera.SelectedValueChanged
        IniCmbCompuerta(cmbCorredera.SelectedValue)
    End Sub

    ''' <summary>
    ''' "100" is always listed and selected. "SS" adds "50" and "SN" adds "0". Any other value
    ''' leaves only "100".
    ''' </summary>
    Public Sub IniCmbCompuerta(corredera As String)
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            If corredera = "SS" Then
                lista.Add(New cmbItems("50", IdiomaObj("btnMedia", idiomaForm.getListadoDT)))
            End If
            If corredera = "SN" Then
                lista.Add(New cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))
            End If
            belvovia.controles.frmBaseA.IniCombo(cmbCompuerta, lista, "100")
        Catch ex As Exception
            objError.MsgAnexo = "4DE"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAire.SelectedValueChanged
        ' Only "Z" (in any case) sets the label to "Vzu". Every other value gives "Vab".
        ' limitesForm runs last, after visibility is settled.
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub
    Public Sub checkVar()
        Dim varLblX() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim varLblY() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim varLblVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim varLblATK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim varLblXKR() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim varLblATH() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim varLblYH() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim varLblI() As String = {"lblI", "txtI", "rI"}
        Dim varLblTv() As String = {"lblTv", "txtTv", "rTv"}

        ' Every group is hidden first, so only the branch below decides what shows. In return mode
        ' ("A") all of them stay hidden.
        saCam(varLblY, False)
        saCam(varLblX, False)
        saCam(varLblVmax, False)
        saCam(varLblATK, False)
        saCam(varLblXKR, False)
        saCam(varLblATH, False)
        saCam(varLblYH, False)

        saCam(varLblI, False)
        saCam(varLblTv, False)


        If cmbAire.SelectedValue = "Z" Then
            If cmbVena.SelectedValue = "H" Then

                saCam(varLblX, True)
                saCam(varLblY, True)
                saCam(varLblVmax, True)

                saCam(varLblATK, True)
                saCam(varLblXKR, True)

                saCam(varLblI, True)
                saCam(varLblTv, True)
            Else
                saCam(varLblATH, True)
                saCam(varLblYH, True)
            End If
        End If
        ' A hidden input is reset to zero so stale values do not feed the calculation. A visible
        ' one is re-run through txt_TextChanged. Visible also reads False while any parent is
        ' hidden, so before the form is shown every field takes the zero branch.
        If Not txtX.Visible Then txtX.Text = (0).ToString("#0.0") Else txt_TextChanged(txtX, System.EventArgs.Empty)
        If Not txtY.Visible Then txtY.Text = (0).ToString("#0.0") Else txt_TextChanged(txtY, System.EventArgs.Empty)
        If Not txtVMAX.Visible Then txtVMAX.Text = (0).ToString("#0.00") Else txt_TextChanged(txtVMAX, System.EventArgs.Empty)
        If Not txtATK.Visible Then txtATK.Text = (0).ToString("#0.0") Else txt_TextChanged(txtATK, System.EventArgs.Empty)
        If Not txtXKR.Visible Then txtXKR.Text = (0).ToString("#0.0") Else txt_TextChanged(txtXKR, System.EventArgs.Empty)
        If Not txtATH.Visible Then txtATH.Text = (0).ToString("#0.0") Else txt_TextChanged(txtATH, System.EventArgs.Empty)
        If Not txtYH.Visible Then txtYH.Text = (0).ToString("#0.0") Else txt_TextChanged(txtYH, System.EventArgs.Empty)

        If Not txtI.Visible Then txtI.Text = (0).ToString("#0.0") Else txt_TextChanged(txtI, System.EventArgs.Empty)
        If Not txtTV.Visible Then txtTV.Text = (0).ToString("#0.00") Else txt_TextChanged(txtTV, System.EventArgs.Empty)

    End Sub
    ''' <summary>
    ''' Chooses the image pair from the same two combos as checkVar. "Z" with "H" gives Dx and I,
    ''' "Z" with any other vane gives D and Ix, and every other air value gives Dx and Ix.
    ''' </summary>
    Public Sub checkPic()
        If cmbAire.SelectedValue = "Z" Then
            If cmbVena.SelectedValue = "H" Then
                picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
                picI.Image = CType(rm.GetObject("I"), System.Drawing.Bitmap)
            Else
                picD.Image = CType(rm.GetObject("D"), System.Drawing.Bitmap)
                picI.Image = CType(rm.GetObject("Ix"), System.Drawing.Bitmap)
            End If
        Else
            picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
            picI.Image = CType(rm.GetObject("Ix"), System.Drawing.Bitmap)
        End If
    End Sub
    Public Sub controlAire(ByVal zu As Boolean)
        If zu Then lblVzu.Text = "Vzu" Else lblVzu.Text = "Vab"
    End Sub

#End Region

#Region "Publics"


#End Region

End Class
