' Drives a Windows Forms screen for a "DSCXL" diffuser model. On load it creates the model, wires
' language texts and lays out the stacked panels. The air combo rebuilds the vane-position combo;
' that combo sets the vane picture, and both then call checkVar and limitesForm. checkVar shows
' the field groups that fit the chosen air and vane position and zeroes the inputs it hides.
' Option Compare Text makes the "=" string tests and the Select Case in this file
' case-insensitive; the .Equals calls stay case-sensitive.
Option Compare Text

Imports System.Resources
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun

Partial Public Class frmDSCXL
    Inherits controles.frmBaseA

    Protected idiomaForm As clsIdiomas
    ''' <summary>
    ''' Created in Load before anything else reads it; cuadros is filled from it with the "DSCXL"
    ''' key.
    ''' </summary>
    Protected iModel As IDSCXL
    Protected cuadros As List(Of objCuadroFn)
    Protected allTxt As List(Of controles.mCaja)
    ''' <summary>
    ''' When set before Load, this row is handed to lanzame once and then marked deleted, so the
    ''' start data is used only on the first show.
    ''' </summary>
    Dim datosIni As DataRow
    Dim kTabControles() As String
    ''' <summary>
    ''' Looked up by the vane-position handler for "lama" plus the position code, so it must be
    ''' assigned before a position other than "0" is chosen.
    ''' </summary>
    Protected rm As ResourceManager
    Private _idioma As String

    Friend WithEvents rTv As Label
    Friend WithEvents rI As Label
    Friend WithEvents rXKR As Label
    Friend WithEvents rATK As Label
    Friend WithEvents rApt As Label
    Friend WithEvents rLwa As Label
    Friend WithEvents rVzu As Label
    Friend WithEvents rVmax As Label
    Friend WithEvents rX As Label
    Friend WithEvents cmbLamasPos As controles.FlatComboBox
    Friend WithEvents picVena As PictureBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents chkPlenum As CheckBox
    Friend WithEvents rYH As Label
    Friend WithEvents rATH As Label
    Friend WithEvents txtYH As controles.mCaja
    Friend WithEvents txtATH As controles.mCaja
    Friend WithEvents lblYh As Label
    Friend WithEvents lblYh_u As Label
    Friend WithEvents lblAth As Label
    Friend WithEvents lblAth_u As Label

    ''' <summary>
    ''' Order matters: idiomaForm must exist before CargarIdiomas and before any combo builder that
    ''' calls IdiomaObj with idiomaForm.getListadoDT.
    ''' </summary>
    Private Sub frmDSC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The nested If prefers "Linear" when both BIM flags are set, and passes "" when
            ' neither is set.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            chargeTxtList()
            iModel = New ZenlaTo.Difusores.clsDSCXL
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFn("DSCXL")
            spcGrande.Panel2MinSize = 240
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()

            Navegar(rutaGaleria & "HELP\DSCXL.mht")
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption is copied from miTitulo only after revisaIdioma has translated it.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Stacks each direct child Panel with a Tag at (4,22) so the layers overlap; spnImg gets
    ''' 980x550 and the others 980x290. A Tag of Nothing compares equal to "" in VB, so untagged
    ''' panels are left alone.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each oControl As Control In pnl.Controls
            If TypeOf oControl Is Panel AndAlso CType(oControl, Panel).Tag <> "" Then
                CType(oControl, Panel).Location = New Point(4, 22)
                If CType(oControl, Panel).Name = "spnImg" Then
                    CType(oControl, Panel).Size = New Size(980, 550)
                Else
                    CType(oControl, Panel).Size = New Size(980, 290)
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Showing the image panel drops Panel2MinSize to 0 and moves the splitter to 572, giving the
    ''' upper area more height.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The splitter is set to 314 first, then Panel2MinSize goes back to the 240 set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel dark gray border inset by one pixel; a 980x290 panel gets
    ''' Rectangle(1,1,978,288). Width and Height are read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnImg.Paint, spnInicio.Paint
        Dim r As New Rectangle(1, 1, sender.Width - 2, sender.Height - 2)
        Using p As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, r)
        End Using
    End Sub


    ''' <summary>
    ''' Only the Enter key starts Calcula; all other keys are ignored here.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub


    ''' <summary>
    ''' Defaults L to 1000 and every other input and result label to zero, each in the format its
    ''' field uses, then unlocks all boxes in allTxt.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtL.Text = 1000.ToString("#0")
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")
            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rATK.Text = 0.ToString("#0.0")
            rXKR.Text = 0.ToString("#0.0")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "DSCXL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim values As New List(Of cmbItems)
            values.Add(New cmbItems("DSCXL", ""))
            IniCombo(cmbTipo, values, "")
        Catch ex As Exception
            objError.MsgAnexo = "Dsc"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbAire()
        Try
            Dim values As New List(Of cmbItems)
            ' Z is supply and A is return; Z is the default selection.
            values.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            values.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            IniCombo(cmbAire, values, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "DSCXL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The gate combo is rebuilt first so the closed option exists only while plenum is on. With
    ''' BIM active, L is capped at 1500, and CDbl needs txtL to hold a number at that point.
    ''' </summary>
    Private Sub chkPlenum_CheckedChanged(sender As Object, e As EventArgs) Handles chkPlenum.CheckedChanged
        IniCmbCompuerta()
        If chkPlenum.Checked Then
            lblCompuerta.Visible = True
            cmbCompuerta.Visible = True
            If withBIM Then
                If CDbl(txtL.Text) > 1500 Then
                    txtL.Text = 1500
                End If
            End If
        Else
            lblCompuerta.Visible = False
            cmbCompuerta.Visible = False
        End If
        checkVar()
        limitesForm()
    End Sub

    ''' <summary>
    ''' Open ("100") is always offered and closed ("0") only with plenum; because the default is
    ''' "100", turning plenum off sets the selection back to open.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim values As New List(Of cmbItems)
            values.Add(New cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            If chkPlenum.Checked Then
                values.Add(New cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))
            End If
            IniCombo(cmbCompuerta, values, "100")
        Catch ex As Exception
            objError.MsgAnexo = "DSCXL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        Try
            ' The vane positions are rebuilt before checkVar so that checkVar reads the new
            ' position.
            IniCmbLamasPos()
            controlAire(cmbAire.SelectedValue)
            checkVar()
            limitesForm()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbLamasPos()
        Try
            Dim values As New List(Of cmbItems)
            ' Return air offers only position "0", which has no vane picture; supply offers V, L
            ' and R with L as the default.
            If cmbAire.SelectedValue.Equals("A") Then
                values.Add(New cmbItems("0", "0"))
            Else
                values.Add(New cmbItems("V", "V"))
                values.Add(New cmbItems("L", "L"))
                values.Add(New cmbItems("R", "R"))
            End If
            IniCombo(cmbLamasPos, values, If(cmbAire.SelectedValue.Equals("A"), "0", "L"))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbLamasPos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbLamasPos.SelectedValueChanged
        Try
            If cmbLamasPos.SelectedValue.Equals("0") Then
                picVena.Image = Nothing
            Else

                ' Loads the resource named "lama" plus the code, so V becomes "lamaV"; a missing
                ' resource sets the image to Nothing.
                picVena.Image = CType(rm.GetObject("lama" & cmbLamasPos.SelectedValue), Bitmap)
            End If
            checkVar()
            limitesForm()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each array names a field group by its label, unit label, text box and result label; all
    ''' groups are hidden first, then only the ones that fit are shown.
    ''' </summary>
    Public Sub checkVar()
        ' textos laterales 

        Dim X() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim Vmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim AtK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim Xkr() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim ATh() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim Yh() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}

        Dim I() As String = {"lblI", "txtI", "rI"}
        Dim Tv() As String = {"lblTv", "txtTv", "rTv"}


        saCam(X, False)
        saCam(Vmax, False)
        saCam(AtK, False)
        saCam(Xkr, False)
        saCam(ATh, False)
        saCam(Yh, False)
        saCam(I, False)
        saCam(Tv, False)

        ' Supply with vane V shows only the ATh and Yh groups; supply with L or R shows the other
        ' six groups; return air shows none of them.
        If cmbAire.SelectedValue = "Z" Then

            If cmbLamasPos.SelectedValue = "V" Then
                saCam(ATh, True)
                saCam(Yh, True)
            Else
                saCam(X, True)
                saCam(Vmax, True)
                saCam(AtK, True)
                saCam(Xkr, True)
                saCam(I, True)
                saCam(Tv, True)
            End If
        End If


        ' A hidden box is reset to zero in its own format, so switching to return air zeroes all
        ' eight. A visible box is passed through txt_TextChanged again to re-check its current
        ' value.
        If Not txtX.Visible Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, System.EventArgs.Empty)
        End If

        If Not txtVMAX.Visible Then
            txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtVMAX, System.EventArgs.Empty)
        End If

        If Not txtATK.Visible Then
            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATK, System.EventArgs.Empty)
        End If

        If Not txtXKR.Visible Then
            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, System.EventArgs.Empty)
        End If

        If Not txtATH.Visible Then
            txtATH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATH, System.EventArgs.Empty)
        End If

        If Not txtYH.Visible Then
            txtYH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtYH, System.EventArgs.Empty)
        End If

        If Not txtI.Visible Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, System.EventArgs.Empty)
        End If

        If Not txtTV.Visible Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTV, System.EventArgs.Empty)
        End If
    End Sub

    Public Sub controlAire(aire As String)
        ' The velocity label reads Vzu for supply and Vab for any other air code.
        lblVzu.Text = If(aire = "Z", "Vzu", "Vab")
    End Sub

    Private Sub txtL_Leave(sender As Object, e As EventArgs) Handles txtL.Leave
        ' An empty L becomes 0, and limitesForm runs only when the text is numeric.
        If String.IsNullOrEmpty(txtL.Text) Then
            txtL.Text = 0
        End If
        If IsNumeric(txtL.Text) Then
            limitesForm()
        End If
    End Sub

    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        ' Both sides are upper-cased, so the match ignores case. Linear hides the configuration,
        ' project, storage and document menus; Trimble leaves those menus as they are. Both show
        ' message "992" from textosTB, and any other value hides the BIM menu and the label.
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                Me.tsBIM.Visible = True
                Me.tsConfor.Visible = False
                Me.tsProyecto.Visible = False
                Me.tsAlmacen.Visible = False
                Me.tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case "Trimble".ToUpper
                Me.tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case Else
                Me.tsBIM.Visible = False
                lblBIMPlenum.Visible = False


        End Select
    End Sub


End Class
