' Sets up the DSX diffuser selection form and keeps its inputs consistent with the chosen air type
' and blade position. Loading builds the calculation model, the language tables and the panel
' layout, shows the help page, resets every input and then applies any preset data. The air combo
' decides which blade positions exist. Together with the blade position, it decides through
' checkVar which requirement boxes are shown, and checkPic and limitesForm then refresh the
' picture and the accepted ranges. cmbAire needs a value before IniCmbLamasPos and checkVar read
' it.
Option Compare Text

Imports ZenlaTo
Imports ZenlaTo.Difusores

Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion
Imports belvovia.controles.comun

Imports ZenlaTo.ZenlaTo
Imports Belvovia.Calculators
Imports ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services
Imports BELVOVIA.Calculators.SLDTO

Partial Public Class frmDSX
    Inherits belvovia.controles.frmBaseA

#Region "Inicializo Form"

    ''' <summary>
    ''' The order matters here. iModel must exist before resetForm, because resetForm ends in
    ''' limitesForm, which reads the model's limit methods. idiomaForm must also exist before
    ''' resetForm, because IniCmbAire takes its item texts from it.
    ''' </summary>
    Private Sub frmDSX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Linear wins when both BIM flags are set; with neither, the BIM controls are hidden.
            tsMenuBIMCheck(If(belvovia.controles.superFrm.withBIMLinear, "Linear", If(belvovia.controles.superFrm.withBIMTrimble, "Trimble", "")))
            chargeTxtList()

            Me.iModel = New clsDSX()
            Me.iModel.Idioma = Me._idioma

            cuadros = iModel.cuadroFn("DSX")

            ' Starting minimum for the results panel; siFoco replaces it whenever the image panel
            ' is shown or hidden.
            Me.spcGrande.Panel2MinSize = 240

            'inicio los grupos de idioma de mis formularios
            Me.idiomaForm = New clsIdiomas(Me._idioma, Me.Name)
            Call CargarIdiomas()
            Call iniciaCapas(Me.spcGrande.Panel1)

            Me.Botonera.VB_Load()
            MyBase.Tabulame(Me.kTabControles)

            Call Me.resetForm()
            Me.Navegar(belvovia.controles.superFrm.rutaGaleria & "HELP\DSX.mht")

            ' Runs after resetForm, so the preset values land on top of the defaults instead of
            ' being overwritten by them.
            If Not Me.datosIni Is Nothing Then
                Me.lanzame(Me.datosIni)
                Me.datosIni.Delete()
            End If

        Catch ex As clsError
            MsgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "COMBI"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try

    End Sub

    ''' <summary>
    ''' Translates control texts and tooltips from the form's language table, then copies the
    ''' translated miTitulo label into the window title, so miTitulo must be translated first.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            Me.revisaTT(Me, Me.idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            Me.objError.MsgAnexo = "Tecnico"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl are examined. Each Panel with a non-empty Tag is moved to (4,
    ''' 22); spnImg gets 980 x 550 and every other tagged panel gets 980 x 290. Panels with no Tag,
    ''' or an empty one, keep their designer position.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(980, 550)
                    Else
                        CType(ctrl, Panel).Size = New Size(980, 290)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' When the image panel appears, the panel-2 minimum drops to 0 before the splitter moves to
    ''' 572, so the new distance stays within the range the SplitContainer accepts. When it hides,
    ''' the splitter goes back to 314 first and the minimum is then set to the remaining width,
    ''' which pins the splitter: with a width of 1000 the minimum becomes 686.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If Me.spnImg.Visible Then
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Width - Me.spcGrande.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' Shared by four panels, with sender read late-bound for its size. The rectangle is inset by 1
    ''' pixel and shrunk by 2 so the 2-pixel pen stays within the control's bounds.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDSX.Paint, spnImg.Paint, spnInicio.Paint, picVena.Paint
        Using borde As New Pen(System.Drawing.Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Shows the blade image named "lama" plus the sender's Tag, e.g. Tag "H" loads resource
    ''' "lamaH"; btn_Out restores the plain DSX picture.
    ''' </summary>
    Private Sub btnLamas_In(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.picDSX.Image = CType(Me.rm.GetObject("lama" & sender.tag), System.Drawing.Bitmap)
    End Sub

    Private Sub btn_Out(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.picDSX.Image = CType(Me.rm.GetObject("DSX"), System.Drawing.Bitmap)
    End Sub

#End Region

#Region "TEXTBOX"

    ''' <summary>
    ''' Pressing Enter in an input box runs the full calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.Calcula()
        End If
    End Sub

    ''' <summary>
    ''' L starts at 1000 and every requirement at 0. fichaRevisada treats 0 as not given, so after a
    ''' reset only L constrains a calculation until the user types a value. The r* result boxes are
    ''' zeroed too, so no figures from an earlier selection remain.
    ''' </summary>
    Public Sub iniValues()
        Try
            Me.txtL.Text = 1000.ToString("#0")
            Me.txtVZU.Text = 0.ToString("#0")
            Me.txtLWA.Text = 0.ToString("#0")
            Me.txtAPT.Text = 0.ToString("#0")
            Me.txtX.Text = 0.ToString("#0.0")
            Me.txtY.Text = 0.ToString("#0.0")
            Me.txtVMAX.Text = 0.ToString("#0.00")
            Me.txtATK.Text = 0.ToString("#0.0")
            Me.txtXKR.Text = 0.ToString("#0.0")
            Me.txtATH.Text = 0.ToString("#0.0")
            Me.txtYH.Text = 0.ToString("#0.0")
            Me.txtI.Text = 0.ToString("#0.0")
            Me.txtTV.Text = 0.ToString("#0.00")

            Me.rVzu.Text = 0.ToString("#0")
            Me.rLwa.Text = 0.ToString("#0")
            Me.rApt.Text = 0.ToString("#0")
            Me.rX.Text = 0.ToString("#0.0#")
            Me.rY.Text = 0.ToString("#0.0#")
            Me.rVmax.Text = 0.ToString("#0.00")
            Me.rATK.Text = 0.ToString("#0.0")
            Me.rXKR.Text = 0.ToString("#0.0")
            Me.rATH.Text = 0.ToString("#0.0")
            Me.rYH.Text = 0.ToString("#0.0")
            Me.rI.Text = 0.ToString("#0.0")
            Me.rTv.Text = 0.ToString("#0.00")

            Me.unlockAll(Me.allTxt)

        Catch ex As Exception
            Me.objError.MsgAnexo = "DSX"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try

    End Sub

#End Region

#Region "COMBOS"

    ''' <summary>
    ''' Supply air is stored as "Z" and extract air as "A"; these codes are what checkVar,
    ''' controlAire, Estilo and Calcula compare against. Supply is the default.
    ''' </summary>
    Public Sub IniCmbAire()
        Try
            Dim co As New List(Of cmbItems)
            co.Add(New cmbItems("Z", MyBase.IdiomaObj("btnImpulsion", Me.idiomaForm.getListadoDT)))
            co.Add(New cmbItems("A", MyBase.IdiomaObj("btnRetorno", Me.idiomaForm.getListadoDT)))
            IniCombo(Me.cmbAire, co, "Z")
        Catch ex As Exception
            Me.objError.MsgAnexo = "COMBI"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try
    End Sub

    ''' <summary>
    ''' The vane list is rebuilt before checkVar, checkPic and limitesForm because they read
    ''' cmbLamasPosDSX.SelectedValue.
    ''' </summary>
    Private Sub cmbAire_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAire.SelectedValueChanged
        Me.IniCmbLamasPos()
        Me.controlAire(CStr(Me.cmbAire.SelectedValue))
        Me.checkVar()
        Me.checkPic()
        Me.limitesForm()
    End Sub

    ''' <summary>
    ''' The value is the damper opening as text, "100" for open and "0" for closed, and is passed
    ''' unchanged to iModel.Compuerta; open is the default.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim co As New List(Of cmbItems)
            co.Add(New cmbItems("100", MyBase.IdiomaObj("btnAbierta", Me.idiomaForm.getListadoDT)))
            co.Add(New cmbItems("0", MyBase.IdiomaObj("btnCerrada", Me.idiomaForm.getListadoDT)))
            IniCombo(Me.cmbCompuerta, co, "100")
        Catch ex As Exception
            Me.objError.MsgAnexo = "COMBI"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try
    End Sub


    ''' <summary>
    ''' A blade change keeps the list as it is and only refreshes the visible fields, the picture
    ''' and the limits.
    ''' </summary>
    Private Sub cmbLamasPosDSX_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLamasPosDSX.SelectedIndexChanged
        Me.checkVar()
        Me.checkPic()
        Me.limitesForm()
    End Sub




#End Region

    ''' <summary>
    ''' If cmbAire has no selected value yet, SelectedValue.Equals throws and the empty Catch leaves
    ''' the blade list unchanged.
    ''' </summary>
    Public Sub IniCmbLamasPos()
        Try
            Dim co As New List(Of cmbItems)
            ' Horizontal (H) or vertical (V) blades; extract air has the horizontal blades only.
            co.Add(New cmbItems("H", "H"))
            If Not Me.cmbAire.SelectedValue.Equals("A") Then co.Add(New cmbItems("V", "V"))
            IniCombo(Me.cmbLamasPosDSX, co, "H")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Horizontal blades give throw, velocity and the cooled-jet values; vertical blades the warm-jet
    ''' values. Hidden boxes are zeroed, visible ones rerun their TextChanged handler.
    ''' </summary>
    Public Sub checkVar()
        Dim varX() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim varY() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim varVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim varAtK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim varXkr() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim varAth() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim varYh() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim varI() As String = {"lblI", "txtI", "rI"}
        Dim varTv() As String = {"lblTv", "txtTv", "rTv"}

        For Each grupo As String() In {varX, varY, varVmax, varAtK, varXkr, varAth, varYh, varI, varTv}
            saCam(grupo, False)
        Next
        If cmbAire.SelectedValue = "Z" Then
            If cmbLamasPosDSX.SelectedValue.Equals("V") Then
                saCam(varAth, True)
                saCam(varYh, True)
                saCam(varI, True)
                saCam(varTv, True)
            Else
                saCam(varX, True)
                saCam(varY, True)
                saCam(varVmax, True)
                saCam(varAtK, True)
                saCam(varXkr, True)
                saCam(varTv, True)
            End If
        End If

        ' Zeroing a hidden box matters because fichaRevisada and Calcula still read every box, and
        ' a leftover value in a hidden field would otherwise still be passed to the model. Vmax
        ' and Tv use two decimals, the rest one.
        For Each caja As belvovia.controles.mCaja In {txtX, txtY, txtVMAX, txtATK, txtXKR, txtATH, txtYH, txtI, txtTV}
            If Not caja.Visible Then
                caja.Text = 0.ToString(If(caja Is txtVMAX OrElse caja Is txtTV, "#0.00", "#0.0"))
            Else
                Me.txt_TextChanged(caja, System.EventArgs.Empty)
            End If
        Next
    End Sub
End Class
