' Runs an input form for one diffuser model: on load it shows or hides the BIM menu items, creates
' the model and its result tables, translates the screen from a language table, lays out the
' panels, resets the fields and replays a starting data row if one was passed in. The air-type,
' louvre-position and plenum selectors form a chain: each change rebuilds the dependent combo,
' then checkVar decides which input groups apply and limitesForm recomputes the limits. Pressing
' Enter runs Calcula. Option Compare Text makes the = and <> string tests here case-insensitive,
' but not the .Equals calls.
Option Compare Text
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports belvovia.controles.comun
Imports belvovia.controles
Imports ZenlaTo.Extensiones



Partial Public Class frmDSCL
    Inherits controles.frmBaseA

    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents rXKR As System.Windows.Forms.Label
    Friend WithEvents rATK As System.Windows.Forms.Label
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents cmbLamasPos As controles.FlatComboBox
    Friend WithEvents picVena As System.Windows.Forms.PictureBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents chkPlenum As System.Windows.Forms.CheckBox
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label

    ''' <summary>
    ''' Built on load from _idioma and the form name; IniCmbAire and IniCmbCompuerta read their
    ''' captions from it, so it must exist before either runs.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' A new model is created on every load and is given the language before cuadroFn fills
    ''' cuadros.
    ''' </summary>
    Protected iModel As IDSCL
    Protected cuadros As List(Of objCuadroFn)
    Protected allTxt As List(Of controles.mCaja)
    ''' <summary>
    ''' When set before the form loads, this row is fed to lanzame and then deleted, so its values
    ''' are applied only once.
    ''' </summary>
    Dim datosIni As DataRow
    Dim kTabControles() As String
    ''' <summary>
    ''' Source of the louvre pictures named "Lama" plus the position code; it must be assigned
    ''' before a louvre position is selected.
    ''' </summary>
    Protected rm As System.Resources.ResourceManager
    Private _idioma As String
#Region "constructores"
#End Region
#Region "Load"
    Private Sub frmDSC_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence: if both BIM flags are set, the menu is configured for
            ' Linear.
            tsMenuBIMCheck(If(superFrm.withBIMLinear = True, "Linear", If(superFrm.withBIMTrimble = True, "Trimble", "")))
            chargeTxtList()
            iModel = New clsDSCL
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFn("DSCXL")
            ' The same 240 minimum is restored by siFoco when the image panel hides.
            spcGrande.Panel2MinSize = 240

            ' The language table has to exist before CargarIdiomas and before any combo that reads
            ' captions from it.
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()

            'Capas
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()

            ' Tab order is set before resetForm so the reset runs on the final control order.
            Tabulame(kTabControles)
            resetForm()
            Navegar(superFrm.rutaGaleria & "HELP\DSCL.mht")
            'pienso de momento no enlazarlos
            If datosIni IsNot Nothing Then
                Me.lanzame(datosIni)
                ' Delete runs only after lanzame has read every value from the row.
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

#End Region
#Region "Paneles"
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The window title is copied after translation so it shows the translated miTitulo
            ' text.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Stacks every tagged panel at (4,22); the image panel gets 550 px of height and all others
    ''' 290 px, so untagged panels keep their designer layout.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctl As Control In pnl.Controls
            'resize panel spnImg
            If TypeOf ctl Is Panel AndAlso CType(ctl, Panel).Tag <> "" Then
                CType(ctl, Panel).Location = New Point(4, 22)
                If CType(ctl, Panel).Name = "spnImg" Then
                    CType(ctl, Panel).Size = New Size(980, 550)
                Else
                    CType(ctl, Panel).Size = New Size(980, 290)
                End If
            End If
        Next

    End Sub
#End Region

    ''' <summary>
    ''' Showing the image panel moves the splitter to 572, which is the panel top 22 plus its 550
    ''' height; the minimum drops to 0 first so Panel2 may shrink below 240.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible = True Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The distance is set before the minimum goes back to the 240 set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' Draws a 2-px dark grey frame inset by 1 px so the full pen width stays inside the panel; the
    ''' same handler serves both panels.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub


    ''' <summary>
    ''' Only the Enter key triggers a calculation; other keys pass through untouched.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    ''' <summary>
    ''' Length starts at 1000 and every other input and result at 0, each formatted with the
    ''' precision its field displays.
    ''' </summary>
    Sub iniValues()
        Try
            'you
            txtL.Text = CInt(1000).ToString("#0")
            txtVZU.Text = CInt(0).ToString("#0")
            txtLWA.Text = CInt(0).ToString("#0")
            txtAPT.Text = CInt(0).ToString("#0")

            'Me
            txtX.Text = CDbl(0).ToString("#0.0")
            txtVMAX.Text = CDbl(0).ToString("#0.00")
            txtATK.Text = CDbl(0).ToString("#0.0")
            txtXKR.Text = CDbl(0).ToString("#0.0")
            txtATH.Text = CDbl(0).ToString("#0.0")
            txtYH.Text = CDbl(0).ToString("#0.0")
            txtI.Text = CDbl(0).ToString("#0.0")
            txtTV.Text = CDbl(0).ToString("#0.00")

            rVzu.Text = CInt(0).ToString("#0")
            rLwa.Text = CInt(0).ToString("#0")
            rApt.Text = CInt(0).ToString("#0")

            ' "#0.0#" shows one decimal and a second only when non-zero, e.g. 1.25 shows as 1.25
            ' and 1.2 as 1.2.
            rX.Text = CDbl(0).ToString("#0.0#")
            rVmax.Text = CDbl(0).ToString("#0.00")
            rATK.Text = CDbl(0).ToString("#0.0")
            rXKR.Text = CDbl(0).ToString("#0.0")
            rATH.Text = CDbl(0).ToString("#0.0")
            rYH.Text = CDbl(0).ToString("#0.0")
            rI.Text = CDbl(0).ToString("#0.0")
            rTv.Text = CDbl(0).ToString("#0.00")

            unlockAll(allTxt)

        Catch ex As Exception
            objError.MsgAnexo = "DSCL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Sub IniCmbTipo()
        Try
            Dim cmbItemsTipo As New List(Of cmbItems)
            ' Only the single "DSCL" type is offered.
            cmbItemsTipo.Add(New cmbItems("DSCL", ""))
            IniCombo(Me.cmbTipo, cmbItemsTipo, "")
        Catch ex As Exception
            objError.MsgAnexo = "Dsc"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Sub IniCmbAire()
        Try
            Dim cmbItemsAire As New List(Of cmbItems)
            ' Z is supply and A is return; Z is preselected.
            cmbItemsAire.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", Me.idiomaForm.getListadoDT)))
            cmbItemsAire.Add(New cmbItems("A", IdiomaObj("btnRetorno", Me.idiomaForm.getListadoDT)))
            IniCombo(Me.cmbAire, cmbItemsAire, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "DSCL"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub chkPlenum_CheckedChanged(sender As Object, e As EventArgs) Handles chkPlenum.CheckedChanged
        ' The damper list is rebuilt first because its options depend on the new checked state.
        IniCmbCompuerta()

        If Me.chkPlenum.Checked = True Then
            lblCompuerta.Visible() = True
            cmbCompuerta.Visible() = True

            ' With BIM and a plenum, length is capped at 1500 when txtL holds a number.
            If superFrm.withBIM = True AndAlso IsNumeric(txtL.Text) AndAlso CDbl(txtL.Text) > 1500 Then
                txtL.Text = CInt(1500)
            End If
        Else
            lblCompuerta.Visible() = False
            cmbCompuerta.Visible() = False

        End If
        checkVar()
        limitesForm()

    End Sub


    ''' <summary>
    ''' "100" (open) is always offered and preselected, and "0" (closed) only with a plenum, so
    ''' unchecking the plenum also resets the damper to open.
    ''' </summary>
    Sub IniCmbCompuerta()
        Try
            Dim cmbCompuerta As New List(Of cmbItems)
            cmbCompuerta.Add(New cmbItems("100", IdiomaObj("btnAbierta", Me.idiomaForm.getListadoDT)))
            If Me.chkPlenum.Checked = True Then
                cmbCompuerta.Add(New cmbItems("0", IdiomaObj("btnCerrada", Me.idiomaForm.getListadoDT)))
            End If

            IniCombo(Me.cmbCompuerta, cmbCompuerta, "100")
        Catch ex As Exception
            objError.MsgAnexo = "DSCL"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub cmbAire_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbAire.SelectedValueChanged
        Try
            ' Positions are rebuilt before checkVar so it reads a position valid for the new air
            ' type; any exception here is discarded.
            IniCmbLamasPos()
            controlAire(cmbAire.SelectedValue)

            checkVar()
            limitesForm()
        Catch ex As Exception

        End Try

    End Sub
    Sub IniCmbLamasPos()
        Try
            Dim cmbItems As New List(Of cmbItems)

            ' Return air gets the single position "0"; supply gets V, L and R with L preselected.
            If Me.cmbAire.SelectedValue.Equals("A") Then
                cmbItems.Add(New cmbItems("0", "0"))
            Else
                cmbItems.Add(New cmbItems("V", "V"))
                cmbItems.Add(New cmbItems("L", "L"))
                cmbItems.Add(New cmbItems("R", "R"))
            End If

            IniCombo(Me.cmbLamasPos, cmbItems, If(Me.cmbAire.SelectedValue.Equals("A"), "0", "L"))

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbLamasPos_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbLamasPos.SelectedValueChanged
        Try

            ' Position "0" shows no picture; otherwise e.g. "L" loads the resource "LamaL".
            If Me.cmbLamasPos.SelectedValue.Equals("0") Then
                picVena.Image = Nothing

            Else

                picVena.Image = CType(rm.GetObject("Lama" & Me.cmbLamasPos.SelectedValue), Bitmap)

            End If

            checkVar()
            limitesForm()
        Catch ex As Exception

        End Try

    End Sub


    Sub checkVar()
        Dim lblX() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim lblVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim lblAtK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim lblXkr() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim lblAth() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}

        Dim lblYh() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}

        Dim lblI() As String = {"lblI", "txtI", "rI"}
        Dim lblTv() As String = {"lblTv", "txtTv", "rTv"}

        saCam(lblX, False)
        saCam(lblVmax, False)
        saCam(lblAtK, False)
        saCam(lblXkr, False)
        saCam(lblAth, False)
        saCam(lblYh, False)
        saCam(lblI, False)
        saCam(lblTv, False)

        If Me.cmbAire.SelectedValue = "Z" Then
            If Me.cmbLamasPos.SelectedValue = "V" Then
                saCam(lblAth, True)
                saCam(lblYh, True)

            Else
                saCam(lblX, True)
                saCam(lblVmax, True)
                saCam(lblAtK, True)
                saCam(lblXkr, True)
                saCam(lblI, True)
                saCam(lblTv, True)

            End If

        End If

        ' Each hidden input is reset to zero so a stale value cannot reach the calculation, while
        ' each visible one re-runs txt_TextChanged to check its current text; e.g. after switching
        ' from L to V, txtX becomes 0.0 and txtATH is rechecked.
        If Me.txtX.Visible = False Then
            txtX.Text = CDbl(0).ToString("#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If

        If Me.txtVMAX.Visible = False Then
            txtVMAX.Text = CDbl(0).ToString("#0.00")
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If

        If Me.txtATK.Visible = False Then
            txtATK.Text = CDbl(0).ToString("#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If

        If Me.txtXKR.Visible = False Then
            txtXKR.Text = CDbl(0).ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, EventArgs.Empty)
        End If

        If Me.txtATH.Visible = False Then
            txtATH.Text = CDbl(0).ToString("#0.0")
        Else
            txt_TextChanged(txtATH, EventArgs.Empty)
        End If

        If Me.txtYH.Visible = False Then
            txtYH.Text = CDbl(0).ToString("#0.0")
        Else
            txt_TextChanged(txtYH, EventArgs.Empty)
        End If

        If Me.txtI.Visible = False Then
            txtI.Text = CDbl(0).ToString("#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If

        If Me.txtTV.Visible = False Then
            txtTV.Text = CDbl(0).ToString("#0.00")
        Else
            txt_TextChanged(txtTV, EventArgs.Empty)
        End If

    End Sub
    Sub controlAire(aire As String)
        ' Any value other than Z, such as A, gives the "Vab" caption.
        Me.lblVzu.Text = If(aire = "Z", "Vzu", "Vab")

    End Sub

    Private Sub txtL_Leave(sender As Object, e As EventArgs) Handles txtL.Leave
        ' An emptied length becomes 0; limits are recomputed only for numeric text, so "12a"
        ' leaves them unchanged.
        If String.IsNullOrEmpty(txtL.Text) Then txtL.Text = 0
        If IsNumeric(Me.txtL.Text) Then
            limitesForm()
        End If
    End Sub


    ''' <summary>
    ''' The type is matched without regard to case; Linear shows the BIM menu and hides the four
    ''' standard menus, Trimble shows the BIM menu and leaves the others alone, and any other value
    ''' hides the BIM menu and its notice.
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
                ' Both BIM modes show message 992 from the shared text table in the notice label.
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


End Class
