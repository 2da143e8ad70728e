' Sets up the DSCP selection form and decides which inputs it shows. On load it fills the box
' list, builds the calculator and its box-function table, applies language texts and panel layout,
' and resets the form. When the form starts with a saved row, it applies that row and then deletes
' it. The air, lamas and temperature combos form a chain: changing air rebuilds the lamas list,
' and the V lamas position shows and fills the temperature list. Each step then calls checkVar and
' limitesForm, so the visible fields, their zero resets and their limits follow the current
' combination.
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

Partial Public Class frmDSCP
    Inherits belvovia.controles.frmBaseA

#Region "Inicializo Form"

    Private Sub frmDSCP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' The box list is filled first, before any combo or reset code can unlock or lock
            ' boxes through it.
            chargeTxtList()

            Me.iModel = New clsDSCP()
            Me.iModel.Idioma = Me._idioma

            IModelFN = New CamposFuncion()


            CuadrosNew = IModelFN.sacaCuadroFn("DSC", "*")

            ' siFoco changes this minimum of the second panel whenever spnImg is shown or hidden.
            Me.spcGrande.Panel2MinSize = 240

            'inicio los grupos de idioma de mis formularios
            Me.idiomaForm = New clsIdiomas(Me._idioma, Me.Name)
            Call CargarIdiomas()
            Call iniciaCapas(Me.spcGrande.Panel1)

            Me.Botonera.VB_Load()
            MyBase.Tabulame(Me.kTabControles)

            Call Me.resetForm()
            Me.Navegar(belvovia.controles.superFrm.rutaGaleria & "HELP\DSCP.mht")

            ' The starting row is applied after resetForm. DataRow.Delete then removes the row or
            ' marks it deleted, depending on its row state.
            If Not Me.datosIni Is Nothing Then
                Me.lanzame(Me.datosIni)
                Me.datosIni.Delete()
            End If

        Catch ex As clsError
            ' Errors of the application's own type are shown as they are; any other exception is
            ' wrapped with the label COMBI.
            MsgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "COMBI"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try

    End Sub

    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            Me.revisaTT(Me, Me.idiomaForm.getListadoDT)
            ' The window caption is copied from the translated miTitulo label, so it must be set
            ' after the texts are applied.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            Me.objError.MsgAnexo = "Tecnico"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try
    End Sub

    Private Sub iniciaCapas(ByVal pnl As Control)
        ' Only direct Panel children with a non-empty Tag are moved, all to (4, 22). spnImg is
        ' sized 980×550 and every other tagged panel 980×290. Under VB string comparison a missing
        ' tag equals "", so untagged panels stay where they are.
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

    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If Me.spnImg.Visible Then
            ' Panel2MinSize is cleared before the splitter moves to 572, so the old minimum cannot
            ' hold it back. When hiding, the splitter goes to 314 and the minimum is then set to
            ' the remaining width, for example 686 in a container 1000 wide.
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Width - Me.spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDSCP.Paint, spnImg.Paint, spnInicio.Paint, picV.Paint, picI.Paint, picD.Paint, picE.Paint
        Using borde As New Pen(System.Drawing.Color.DarkGray, 2)
            ' The border is inset by one pixel, so the 2-pixel pen stays inside the control's
            ' edge.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Private Sub btnLamas_In(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The image resource name is "lama" followed by the sender's Tag; btn_Out puts the plain
        ' DSCP image back.
        Me.picDSCP.Image = CType(Me.rm.GetObject("lama" & sender.tag), System.Drawing.Bitmap)
    End Sub

    Private Sub btn_Out(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.picDSCP.Image = CType(Me.rm.GetObject("DSCP"), System.Drawing.Bitmap)
    End Sub

#End Region

#Region "TEXTBOX"

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only the Enter key triggers a calculation; any other key does nothing here.
        If e.KeyCode = Keys.Enter Then
            Me.Calcula()
        End If
    End Sub

    Public Sub iniValues()
        Try
            ' Length and R start at 1000 and 2000, and every other input and result starts at
            ' zero, each in the format its box displays.
            Me.txtL.Text = 1000.ToString("#0")
            Me.txtR.Text = 2000.ToString("#0")
            Me.txtVZU.Text = 0.ToString("#0")
            Me.txtLWA.Text = 0.ToString("#0")
            Me.txtAPT.Text = 0.ToString("#0")
            Me.txtX.Text = 0.ToString("#0.0")
            Me.txtY.Text = 0.ToString("#0.0")
            Me.txtVMAX.Text = 0.ToString("#0.00")
            Me.txtATK.Text = 0.ToString("#0.0")
            Me.txtXKR.Text = 0.ToString("#0.0")
            Me.txtATH.Text = 0.ToString("#0.0")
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
            Me.rI.Text = 0.ToString("#0.0")
            Me.rTv.Text = 0.ToString("#0.00")

            ' Unlocking at the end leaves every box in allTxt editable, whatever locks the new
            ' text may have caused.
            Me.unlockAll(Me.allTxt)

        Catch ex As Exception
            Me.objError.MsgAnexo = "DSCP"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try

    End Sub

#End Region

#Region "COMBOS"

    Public Sub IniCmbAire()
        Try
            Dim co As New List(Of cmbItems)
            ' checkVar and IniCmbLamasPos test the values Z and A; Z is preselected.
            co.Add(New cmbItems("Z", MyBase.IdiomaObj("btnImpulsion", Me.idiomaForm.getListadoDT)))
            co.Add(New cmbItems("A", MyBase.IdiomaObj("btnRetorno", Me.idiomaForm.getListadoDT)))
            IniCombo(Me.cmbAire, co, "Z")
        Catch ex As Exception
            Me.objError.MsgAnexo = "COMBI"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAire.SelectedValueChanged
        ' The lamas list is rebuilt first because checkVar and IniCmbTemperatura read its selected
        ' value; limits come last, once the visible fields are settled.
        Me.IniCmbLamasPos()
        Me.controlAire(CStr(Me.cmbAire.SelectedValue))
        Me.checkVar()
        Me.checkPic()
        Me.limitesForm()
    End Sub

    Public Sub IniCmbCompuerta()
        Try
            Dim co As New List(Of cmbItems)
            ' The values are the strings "100" and "0", with "100" as the default.
            co.Add(New cmbItems("100", MyBase.IdiomaObj("btnAbierta", Me.idiomaForm.getListadoDT)))
            co.Add(New cmbItems("0", MyBase.IdiomaObj("btnCerrada", Me.idiomaForm.getListadoDT)))
            IniCombo(Me.cmbCompuerta, co, "100")
        Catch ex As Exception
            Me.objError.MsgAnexo = "COMBI"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try
    End Sub

    Public Sub IniCmbLamasPos()
        Try
            Dim co As New List(Of cmbItems)
            ' Air A offers only position "0". Any other air offers V, L, R and B, with B
            ' preselected. Errors here are ignored.
            If Me.cmbAire.SelectedValue.Equals("A") Then
                co.Add(New cmbItems("0", "0"))
            Else
                co.Add(New cmbItems("V", "V"))
                co.Add(New cmbItems("L", "L"))
                co.Add(New cmbItems("R", "R"))
                co.Add(New cmbItems("B", "B"))
            End If

            IniCombo(Me.cmbLamasPos, co, If(Me.cmbAire.SelectedValue.Equals("A"), "0", "B"))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbLamasPos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLamasPos.SelectedIndexChanged
        ' The temperature controls are hidden first and shown again only for V. Choosing V refills
        ' the list, which resets its selection to F.
        Me.lblTemperatura.Visible = False
        Me.cmbTemperatura.Visible = False

        If Me.cmbLamasPos.SelectedValue.Equals("V") Then
            Me.lblTemperatura.Visible = True
            Me.cmbTemperatura.Visible = True
            Me.IniCmbTemperatura()
        End If

        Me.checkVar()
        Me.checkPic()
        Me.limitesForm()
    End Sub

    Public Sub IniCmbTemperatura()
        Try
            Dim co As New List(Of cmbItems)
            co.Add(New cmbItems("F", MyBase.IdiomaObj("btnFrio", Me.idiomaForm.getListadoDT)))
            co.Add(New cmbItems("C", MyBase.IdiomaObj("btnCalor", Me.idiomaForm.getListadoDT)))

            If Me.cmbLamasPos.SelectedValue.Equals("V") Then
                co.Add(New cmbItems("I", MyBase.IdiomaObj("btnIsotermo", Me.idiomaForm.getListadoDT)))
            End If
            IniCombo(Me.cmbTemperatura, co, "F")
        Catch ex As Exception
            Me.objError.MsgAnexo = "COMBI"
            Me.objError.Excepcion = ex
            MsgError(Me.objError)
        End Try
    End Sub

    Private Sub cmbTemperatura_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTemperatura.SelectedValueChanged
        Try
            ' Under Option Compare Text this test ignores case. Any value other than I, including
            ' no selection, loads the default "*" table. checkPic is not called here, unlike in
            ' the other combo handlers.
            CuadrosNew = IModelFN.sacaCuadroFn("DSC", If(Me.cmbTemperatura.SelectedValue = "I", "I", "*"))
            Me.checkVar()

            Me.limitesForm()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub checkVar()
        Dim varX() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim varY() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim varVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim varAtK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim varXkr() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim varAth() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim varI() As String = {"lblI", "txtI", "rI"}
        Dim varTv() As String = {"lblTv", "txtTv", "rTv"}

        saCam(varY, False)
        saCam(varX, False)
        saCam(varVmax, False)
        saCam(varAtK, False)
        saCam(varXkr, False)
        saCam(varAth, False)
        saCam(varI, False)
        saCam(varTv, False)
        If cmbAire.SelectedValue = "Z" Then
            If cmbLamasPos.SelectedValue.Equals("V") Then
                saCam(varY, True)
                saCam(varVmax, True)
                ' Reads cmbTemperatura, which cmbLamasPos_SelectedIndexChanged fills before
                ' calling here when V is chosen.
                If Not Me.cmbTemperatura.SelectedValue.Equals("I") Then
                    saCam(varAth, True)
                End If
                saCam(varI, True)
                saCam(varTv, True)
            ElseIf "R,L,B".Contains(CStr(cmbLamasPos.SelectedValue)) Then
                saCam(varX, True)
                saCam(varY, True)
                saCam(varVmax, True)
                saCam(varAtK, True)
                saCam(varXkr, True)
                saCam(varTv, True)
            End If
        End If


        ' A hidden box is set back to zero in its display format, so a value typed earlier is not
        ' kept. A visible box goes through txt_TextChanged as if it had just been edited.
        If Me.txtX.Visible = False Then
            Me.txtX.Text = 0.ToString("#0.0")
        Else
            Me.txt_TextChanged(Me.txtX, System.EventArgs.Empty)
        End If

        If Me.txtY.Visible = False Then
            Me.txtY.Text = 0.ToString("#0.0")
        Else
            Me.txt_TextChanged(Me.txtY, System.EventArgs.Empty)
        End If

        If Me.txtVMAX.Visible = False Then
            Me.txtVMAX.Text = 0.ToString("#0.00")
        Else
            Me.txt_TextChanged(Me.txtVMAX, System.EventArgs.Empty)
        End If

        If Me.txtATK.Visible = False Then
            Me.txtATK.Text = 0.ToString("#0.0")
        Else
            Me.txt_TextChanged(Me.txtATK, System.EventArgs.Empty)
        End If

        If Me.txtXKR.Visible = False Then
            Me.txtXKR.Text = 0.ToString("#0.0")
        Else
            Me.txt_TextChanged(Me.txtXKR, System.EventArgs.Empty)
        End If

        If Me.txtATH.Visible = False Then
            Me.txtATH.Text = 0.ToString("#0.0")
        Else
            Me.txt_TextChanged(Me.txtATH, System.EventArgs.Empty)
        End If

        If Me.txtI.Visible = False Then
            Me.txtI.Text = 0.ToString("#0.0")
        Else
            Me.txt_TextChanged(Me.txtI, System.EventArgs.Empty)
        End If

        If Me.txtTV.Visible = False Then
            Me.txtTV.Text = 0.ToString("#0.00")
        Else
            Me.txt_TextChanged(Me.txtTV, System.EventArgs.Empty)
        End If

    End Sub

#End Region

End Class
