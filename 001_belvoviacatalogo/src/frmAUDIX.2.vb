' Drives the AUDIX form: on load it sets up the BIM toolbar, the calculation service, translated
' texts, panel layout and help page, then applies any preselected model or queued input. The combo
' boxes form a chain, where a diffuser change reloads the picture and the air-mode list, and an
' air-mode change sets which input groups show, swaps the pictures and reapplies the limits.
' Form-level state such as iModel, idiomaForm, miModelo and datosIni is shared across these
' methods, and idiomaForm must exist before any translated combo is filled.
Option Compare Text

Imports TorraTec.Audix.DTOs
Imports TorraTec.Audix.Services
Imports TorraTec.CuadroFN.DTOs
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.controles.comun

Partial Public Class frmAUDIX
    Inherits frmBaseA

    Private Sub frmAUDIX_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both BIM flags are set; with neither, the empty string falls to the
            ' branch that hides the BIM controls.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            chargeTxtList()

            _AudixFilter = New AudixDTO

            ' The service needs its language set before cuadroFN is called on it.
            iModel = New TorraTec.Audix.Services.Audix
            iModel.Idioma = _idioma

            cuadros = iModel.cuadroFN("AUDIX")

            ' This 240 minimum is what siFoco lowers to zero and restores.
            spcGrande.Panel2MinSize = 240

            ' CargarIdiomas and IniCmbCompuerta both read this object, so it has to be built
            ' before either runs.
            idiomaForm = New Grupos.clsIdiomas(_idioma, Me.Name)

            CargarIdiomas()

            ' Iniciamos Capas
            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()

            Tabulame(kTabControles)
            resetForm()

            ' The path is plain concatenation, so rutaGaleria must already end in a separator,
            ' giving e.g. "<rutaGaleria>HELP\AUDIX.mht".
            Navegar(String.Format("{0}HELP\{1}.mht", belvovia.controles.superFrm.rutaGaleria, "AUDIX"))

            If miModelo <> "" Then
                ' miModelo must be at least six characters: the first three select the type and
                ' the fifth and sixth the diffuser, with the fourth skipped. A shorter string throws, and
                ' the general handler below reports it.
                cmbTipo.SelectedValue = miModelo.Substring(0, 3)
                cmbDifusor.SelectedValue = miModelo.Substring(4, 2)

                ' Clearing it makes the preselection apply once only.
                miModelo = ""
                txtVzu.Focus()
            End If

            If Not datosIni Is Nothing Then
                ' The queued input is run and then deleted, so it is consumed a single time.
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AUDIX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT())
            revisaTT(Me, idiomaForm.getListadoDT())
            ' The caption is copied only after translation, so the title bar shows the translated
            ' text.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Only direct children of the given control are visited; panels with an empty or Nothing Tag
    ''' keep their designer position.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctl As Control In pnl.Controls
            If TypeOf ctl Is Panel Then
                If DirectCast(ctl, Panel).Tag <> "" Then
                    ' Every tagged panel is stacked at the same point, so they overlap and the
                    ' visible one is what shows.
                    DirectCast(ctl, Panel).Location = New Point(4, 22)

                    If DirectCast(ctl, Panel).Name = "spnImg" Then
                        DirectCast(ctl, Panel).Size = New Size(729, 550)
                    Else
                        DirectCast(ctl, Panel).Size = New Size(729, 290)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' Dropping the minimum first lets the splitter reach 572 even when a 240 minimum for
            ' Panel2 would not leave room.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' In this branch the splitter moves first and the minimum then goes back to the 240
            ' set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnResultado.Paint, spnInicio.Paint, picAUDIX.Paint, spnImg.Paint, picRet.Paint, picImp.Paint
        Using framePen As New Pen(Color.DarkGray, 2)
            ' Width and Height are read late-bound from sender, so this works for every handled
            ' control; a 2-pixel pen inset by 1 pixel draws the frame along the edge.
            e.Graphics.DrawRectangle(framePen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        ' Key code 13 is Enter, so pressing it in an input runs the calculation.
        If e.KeyCode = 13 Then
            Calcula()
        End If
    End Sub

#Region "INICIALIZACIONES"
    ''' <summary>
    ''' Formatting 0 with "#0" gives "0", so all six results and all six inputs show "0" before the
    ''' inputs are unlocked.
    ''' </summary>
    Public Sub iniValues()
        Try
            rVzu.Text = 0.ToString("#0")
            rLwazu.Text = 0.ToString("#0")
            rAptzu.Text = 0.ToString("#0")

            rVab.Text = 0.ToString("#0")
            rLwaab.Text = 0.ToString("#0")
            rAptab.Text = 0.ToString("#0")

            txtVzu.Text = 0.ToString("#0")
            txtLwazu.Text = 0.ToString("#0")
            txtAptzu.Text = 0.ToString("#0")

            txtVab.Text = 0.ToString("#0")
            txtLwaab.Text = 0.ToString("#0")
            txtAptab.Text = 0.ToString("#0")

            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "AUDIX"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    Public Sub IniCmbTipo()
        Try
            Dim listDatos As New List(Of cmbItems)

            ' Only one type is offered, with an empty caption.
            listDatos.Add(New cmbItems("AUDIX", ""))

            IniCombo(cmbTipo, listDatos, "")

        Catch ex As Exception
            objError.MsgAnexo = "AUDIX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbDifusor()
        Try
            Dim listDatos As New List(Of cmbItems)

            ' Each value is a two-digit code; it is what miModelo's fifth and sixth characters
            ' select and what checkPic appends to "AUDIX" to name the picture, e.g. "68" gives
            ' "AUDIX68".
            listDatos.Add(New cmbItems("55", "ADSA-D0"))
            listDatos.Add(New cmbItems("61", "ADSA-VD"))
            listDatos.Add(New cmbItems("62", "ADSC-1"))
            listDatos.Add(New cmbItems("63", "ADSC-2"))
            listDatos.Add(New cmbItems("64", "ADSX-1"))
            listDatos.Add(New cmbItems("65", "ADSX-2"))
            listDatos.Add(New cmbItems("66", "ADSX-3"))
            listDatos.Add(New cmbItems("67", "ADSX-4"))
            listDatos.Add(New cmbItems("68", "ADSXW-1"))
            listDatos.Add(New cmbItems("69", "ADSXW-2"))

            ' "68" is the default selection; any failure in this method is silently ignored.
            IniCombo(Me.cmbDifusor, listDatos, "68")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbDifusor_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbDifusor.SelectedValueChanged
        checkPic()
        IniCmbAire()
    End Sub

    Public Sub IniCmbAire()
        Try
            Dim listDatos As New List(Of cmbItems)

            listDatos.Add(New cmbItems("Z0", ""))

            ' This is a substring test on "55,61", so diffuser "55" or "61" gets only "Z0", while
            ' e.g. "62" also gets "A0", plus "ZA" when BIM is off.
            If Not "55,61".Contains(cmbDifusor.SelectedValue) Then
                listDatos.Add(New cmbItems("A0", ""))

                If Not superFrm.withBIM Then
                    listDatos.Add(New cmbItems("ZA", ""))
                End If
            End If

            ' "Z0" is always present, so it is always a valid default.
            IniCombo(cmbAire, listDatos, "Z0")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        Try
            checkVar()
            checkPic()

            ' Limits are reapplied only after the visible inputs have been updated for the new
            ' mode.
            limitesForm()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim listDatos As New List(Of cmbItems)

            ' The stored values are "100" and "0", and the captions come from the translation
            ' table.
            listDatos.Add(New cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT())))
            listDatos.Add(New cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT())))

            IniCombo(cmbCompuerta, listDatos, "100")

        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Each array names a label, its unit label and its textbox; every group is passed first with
    ''' False, then the groups for the mode with True, and the code below reads Visible on each
    ''' textbox afterwards.
    ''' </summary>
    Public Sub checkVar()
        Dim Aire_Zu() As String = {"lblVzu", "lblVzu_U", "txtVzu"}
        Dim Aire_Ab() As String = {"lblVab", "lblVab_U", "txtVab"}
        Dim Apt_zu() As String = {"lblAptzu", "lblAptzu_U", "txtAptzu"}
        Dim Apt_ab() As String = {"lblAptab", "lblAptab_U", "txtAptab"}
        Dim Lwa_zu() As String = {"lblLwazu", "lblLwazu_U", "txtLwazu"}
        Dim Lwa_ab() As String = {"lblLwaab", "lblLwaab_U", "txtLwaab"}

        saCam(Aire_Zu, False)
        saCam(Aire_Ab, False)
        saCam(Apt_zu, False)
        saCam(Apt_ab, False)
        saCam(Lwa_zu, False)
        saCam(Lwa_ab, False)

        ' Tracing the modes: "A0" enables the three ab groups, "Z0" the three zu groups, and any
        ' other value such as "ZA" both airflow and Apt groups but only the zu Lwa group,
        ' relabelled "Lwa".
        Select Case cmbAire.SelectedValue
            Case "A0"
                saCam(Aire_Ab, True)
                saCam(Lwa_ab, True)
                saCam(Apt_ab, True)
            Case "Z0"
                saCam(Aire_Zu, True)
                saCam(Lwa_zu, True)
                saCam(Apt_zu, True)
                lblLWAzu.Text = "Lwa (zu)"
            Case Else
                saCam(Aire_Zu, True)
                saCam(Aire_Ab, True)
                saCam(Apt_zu, True)
                saCam(Apt_ab, True)
                saCam(Lwa_zu, True)
                lblLWAzu.Text = "Lwa"
        End Select

        ' A hidden input is reset to "0" so a value from an earlier mode does not carry over; a
        ' visible one is run through the text-changed handler again so it is rechecked.
        If Not txtVzu.Visible Then
            txtVzu.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtVzu, EventArgs.Empty)
        End If
        If Not txtVab.Visible Then
            txtVab.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtVab, EventArgs.Empty)
        End If
        If Not txtAptzu.Visible Then
            txtAptzu.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtAptzu, EventArgs.Empty)
        End If
        If Not txtAptab.Visible Then
            txtAptab.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtAptab, EventArgs.Empty)
        End If
        If Not txtLwazu.Visible Then
            txtLwazu.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtLwazu, EventArgs.Empty)
        End If
        If Not txtLwaab.Visible Then
            txtLwaab.Text = Format(0, "#0")
        Else
            txt_TextChanged(txtLwaab, EventArgs.Empty)
        End If
    End Sub
    Public Sub checkPic()
        Try
            ' The diffuser code names the main picture; both side pictures start as their "x"
            ' variants.
            picAUDIX.Image = rm.GetObject("AUDIX" & cmbDifusor.SelectedValue)

            picImp.Image = rm.GetObject("Impx")
            picRet.Image = rm.GetObject("Retx")

            ' A mode containing "Z" shows "Imp" and one containing "A" shows "Ret", so "ZA" shows
            ' both; a Nothing value throws here and the pictures already set stay.
            If cmbAire.SelectedValue.ToString.Contains("Z") Then
                picImp.Image = rm.GetObject("Imp")
            End If

            If cmbAire.SelectedValue.ToString.Contains("A") Then
                picRet.Image = rm.GetObject("Ret")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The ToUpper on both sides makes the match case-insensitive.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                ' Linear also hides four toolbar items that Trimble leaves alone; both modes show
                ' message "992" and disable txtH and txtL.
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
                txtH.Enabled = False
                txtL.Enabled = False
            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
                txtH.Enabled = False
                txtL.Enabled = False
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub
End Class
