' Drives a form for one catalogue item, coded "DAV". The load handler prepares a model object, the
' language texts, the panel layout and the button bar, then resets the form and replays any
' pending initial data. Combo builders fill the type, execution, air, damper and temperature lists
' with codes and translated captions. When the air or temperature choice changes, checkVar decides
' which input rows are shown. Hidden rows are zeroed, and visible rows are re-processed. Option
' Compare Text makes string comparisons here, such as SelectedValue = "Z", ignore case.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions

Partial Public Class frmDAV
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' The checkVar name arrays refer to these controls (lblVmax, txtATH, rYH and others) by their
    ''' names as strings.
    ''' </summary>
    Friend WithEvents lblVmax As System.Windows.Forms.Label
    Friend WithEvents lblVmax_u As System.Windows.Forms.Label
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents lblX_u As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblApt_u As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblLwa_u As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblVzu_u As System.Windows.Forms.Label
    Friend WithEvents lblTemperatura As System.Windows.Forms.Label
    Friend WithEvents cmbTemperatura As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As Windows.Forms.ToolStripButton
    Friend WithEvents rYH As Windows.Forms.Label
    Friend WithEvents rATH As Windows.Forms.Label
    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As Windows.Forms.Label
    Friend WithEvents lblYh_u As Windows.Forms.Label
    Friend WithEvents lblAth As Windows.Forms.Label
    Friend WithEvents lblAth_u As Windows.Forms.Label
    Friend WithEvents rEH As Windows.Forms.Label
    Friend WithEvents txtEH As belvovia.controles.mCaja
    Friend WithEvents lblEH As Windows.Forms.Label
    Friend WithEvents lblEH_u As Windows.Forms.Label
    Friend WithEvents lblBIMPlenum As Windows.Forms.Label

    Private Sub frmDAV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence over Trimble, and when neither flag is set an empty string
            ' is passed.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            ' The name has to be set before idiomaForm is built, because that constructor receives
            ' Me.Name.
            Me.Name = "frmDAV"
            'Limitar los textos 
            chargeTxtList()
            iModel = New ZenlaTo.Difusores.clsDAV
            With iModel
                .Idioma = _idioma
            End With
            ' The tables returned for "DAV" are kept sorted by their CUADRO value.
            cuadros = iModel.cuadroFn("DAV").OrderBy(Function(o) o.CUADRO).ToList()

            ' This 240-pixel minimum is the one siFoco drops when the image panel shows and
            ' restores afterwards.
            spcGrande.Panel2MinSize = 240
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            ' Translation runs only after idiomaForm exists, since CargarIdiomas reads its
            ' listing.
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()
            Me.Tabulame(kTabControles)
            resetForm()
            ' In a single-line If the colon keeps both statements inside the condition, so Delete
            ' is only called when datosIni exists, right after lanzame has used it.
            If datosIni IsNot Nothing Then lanzame(datosIni) : datosIni.Delete()
        Catch obEx As datos.Excepcion.clsError
            Me.msgError(obEx)
        Catch obEx As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = obEx
            Me.msgError(objError)
        End Try
    End Sub
#Region "Metodos"

    Private Sub CargarIdiomas()
        Try
            ' Captions and tooltips are both revised from the same language listing, and then the
            ' window title is copied from the already-translated miTitulo.
            Me.revisaIdioma(Me, idiomaForm.getListadoDT())
            Me.revisaTT(Me, idiomaForm.getListadoDT())
            Me.Text = miTitulo.Text
        Catch obEx As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = obEx
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub iniciaCapas(pnl As Control)
        ' Only the direct children of pnl are visited, and panels without a tag are skipped. Every
        ' tagged panel is stacked at (4,22), and only spnImg gets the taller 550-pixel height.
        For Each ctl As Control In pnl.Controls
            If TypeOf ctl Is Panel AndAlso ctl.Tag <> "" Then
                CType(ctl, Panel).Location = New Point(4, 22)
                If CType(ctl, Panel).Name = "spnImg" Then
                    CType(ctl, Panel).Size = New Size(729, 550)
                Else
                    CType(ctl, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is lowered to 0 first so that a splitter distance of 572 is accepted,
            ' even though it leaves Panel2 less room than 240 pixels.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' On the way back the splitter moves first, and only then is the 240-pixel minimum set
            ' at load given back to Panel2.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub
    ''' <summary>
    ''' One handler draws the border for four controls and reads Width and Height through late
    ''' binding on sender. A 2-pixel pen on a rectangle inset by 1 keeps the line inside the
    ''' control. For a 100x50 control it draws from (1,1) with size 98x48.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picDAV.Paint, spnImg.Paint, picD.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        ' Only the Enter key starts Calcula, and every other key is ignored here.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    'Calculo
    Public Sub iniValues()
        ' The format sets each field's display precision: "#0" for whole numbers, "#0.0" for one
        ' decimal and "#0.00" for two. rX uses "#0.0#" and so shows a second decimal only when it
        ' is not zero. All text boxes are unlocked at the end.
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")

            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")
            txtEH.Text = 0.ToString("#0.0")

            txtXa.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")

            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")

            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            Me.unlockAll(allTxt)

        Catch obEx As Exception
            objError.MsgAnexo = "DAV"
            objError.Excepcion = obEx
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbTipo()
        Try
            Dim cmbDatos As New List(Of controles.comun.cmbItems)
            ' This is the only type entry, and its code "DAV" becomes the first part of the image
            ' resource key in modelo_SelectedValueChanged.
            cmbDatos.Add(New controles.comun.cmbItems("DAV", ""))
            IniCombo(cmbTipo, cmbDatos, "")
        Catch obEx As Exception
            objError.MsgAnexo = "DAV"
            objError.Excepcion = obEx
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbEjecucion()
        Try
            Dim cmbDatos As New List(Of controles.comun.cmbItems)
            cmbDatos.Add(New controles.comun.cmbItems("Q", ""))
            cmbDatos.Add(New controles.comun.cmbItems("R", ""))
            ' Execution offers the codes Q and R, and Q is preselected.
            IniCombo(cmbEjecucion, cmbDatos, "Q")
        Catch obEx As Exception
            objError.MsgAnexo = "DAV"
            objError.Excepcion = obEx
            Me.msgError(objError)
        End Try
    End Sub
    'tipos
    Public Sub IniCmbAire()
        Try
            Dim cmbDatos As New List(Of controles.comun.cmbItems)
            ' Captions come from the language listing, so idiomaForm must already be built, or the
            ' failure is caught and reported. Z is the default, and checkVar uses it to decide
            ' whether any optional rows show.
            cmbDatos.Add(New controles.comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT())))
            cmbDatos.Add(New controles.comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT())))
            IniCombo(cmbAire, cmbDatos, "Z")
        Catch obEx As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = obEx
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim cmbDatos As New List(Of controles.comun.cmbItems)
            ' The stored values are the strings "100" and "0", and "100" is preselected.
            cmbDatos.Add(New controles.comun.cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT())))
            cmbDatos.Add(New controles.comun.cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT())))
            IniCombo(cmbCompuerta, cmbDatos, "100")
        Catch obEx As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = obEx
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbTemperatura()
        'Iniciar aqui el combo de temperaturas 
        Try
            Dim cmbDatos As New List(Of controles.comun.cmbItems)
            cmbDatos.Add(New controles.comun.cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT())))
            cmbDatos.Add(New controles.comun.cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT())))
            cmbDatos.Add(New controles.comun.cmbItems("I", IdiomaObj("btnIsotermo", idiomaForm.getListadoDT())))
            IniCombo(cmbTemperatura, cmbDatos, "F")
        Catch obEx As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = obEx
            Me.msgError(objError)
        End Try
    End Sub

    'Modelo
    Private Sub modelo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Try
            ' The resource key joins type and execution, so "DAV" with "R" loads the bitmap
            ' "DAV-R". The help page is then opened at rutaGaleria followed by HELP\DAV.mht. This
            ' handler runs only when the execution combo changes.
            Dim resCh As String = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue)
            picDAV.Image = CType(rm.GetObject(resCh), Bitmap)
            Navegar(String.Format("{0}HELP\{1}.mht", superFrm.rutaGaleria, cmbTipo.SelectedValue))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbTemperatura_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTemperatura.SelectedValueChanged
        checkVar()
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' Any value other than Z gives the caption "Vab" and the bitmap "Dx".
        lblVzu.Text = If(cmbAire.SelectedValue = "Z", "Vzu", "Vab")
        picD.Image = If(cmbAire.SelectedValue = "Z", CType(rm.GetObject("D"), Bitmap), CType(rm.GetObject("Dx"), Bitmap))
        ' The rows are rearranged before limitesForm runs.
        checkVar()
        limitesForm()
    End Sub
    Public Sub checkVar()
        ' Each array lists a row's label, unit label, text box and result label, in that order.
        Dim varX() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim varVMAX() = {"lblVmax", "lblVmax_U", "txtVMAX", "rVmax"}
        Dim varAtK() = {"lblAtK", "lblAtK_U", "txtATK", "rAtK"}
        Dim varAtH() = {"lblAth", "lblAth_U", "txtATH", "rAth"}
        Dim varYh() = {"lblYh", "lblYh_U", "txtYH", "rYh"}
        Dim varEH() = {"lblEH", "lblEH_U", "txtEH", "rEH"}
        Dim varXa() = {"lblXa", "lblXa_U", "txtXA", "rXa"}

        ' All seven rows are hidden first, so each case below only has to name the rows it shows.
        saCam(varX, False)
        saCam(varVMAX, False)
        saCam(varAtK, False)
        saCam(varAtH, False)
        saCam(varYh, False)
        saCam(varEH, False)
        saCam(varXa, False)

        ' With any air value other than Z, all seven rows stay hidden. With Z, the X row shows for
        ' every temperature. F adds VMAX, AtK, EH and Xa. C adds AtH and Yh. Any other code adds
        ' VMAX, EH and Xa.
        If cmbAire.SelectedValue = "Z" Then
            Select Case cmbTemperatura.SelectedValue
                Case "F"
                    saCam(varX, True)
                    saCam(varVMAX, True)
                    saCam(varAtK, True)
                    saCam(varEH, True)
                    saCam(varXa, True)
                Case "C"
                    saCam(varX, True)
                    saCam(varAtH, True)
                    saCam(varYh, True)
                Case Else
                    saCam(varX, True)
                    saCam(varVMAX, True)
                    saCam(varEH, True)
                    saCam(varXa, True)
            End Select
        End If

        ' A hidden box is reset to zero in the same format iniValues uses. A visible box has
        ' txt_TextChanged called directly with EventArgs.Empty, so its handling runs again without
        ' any change to the text.
        If Not txtX.Visible Then
            txtX.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If
        If Not txtVMAX.Visible Then
            txtVMAX.Text = Format(0, "#0.00")
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If
        If Not txtATK.Visible Then
            txtATK.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If
        If Not txtATH.Visible Then
            txtATH.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtATH, EventArgs.Empty)
        End If
        If Not txtYH.Visible Then
            txtYH.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtYH, EventArgs.Empty)
        End If
        If Not txtEH.Visible Then
            txtEH.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtEH, EventArgs.Empty)
        End If
        If Not txtXa.Visible Then
            txtXa.Text = Format(0, "#0.0")
        Else
            txt_TextChanged(txtXa, EventArgs.Empty)
        End If
    End Sub

#End Region

End Class
