' Drives a calculation form for one product: it loads the product's model, translates the form,
' sizes its panels and resets every input, result and combo to a start state. Once set up, changes
' to cmbVena decide which input groups and images show. The tool strip sends commands to
' calculation, filtering, reset, limits and actions on the selected grid row. On load, any pending
' datosIni is passed to lanzame once and then deleted. Option Compare Text makes the string
' comparisons in this file ignore case.
Option Compare Text

Imports BELVOVIA.PIM.API.Client
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports SLIdioma.Interface
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports SLCapas.Fachada

Partial Public Class frmDQJSL
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Each input group has four controls: an r label, a txt box, a lbl caption and a lbl_u label.
    ''' checkVar shows or hides each group as one unit through saCam.
    ''' </summary>
    Friend WithEvents rYH As Label
    Friend WithEvents rATH As Label
    Friend WithEvents txtYH As mCaja
    Friend WithEvents txtATH As mCaja
    Friend WithEvents lblYh As Label
    Friend WithEvents lblYh_u As Label
    Friend WithEvents lblAth As Label
    Friend WithEvents lblAth_u As Label
    ''' <summary>
    ''' Visible only in the Linear and Trimble BIM modes, where tsMenuBIMCheck fills it with text
    ''' "992" from superFrm.textosTB.
    ''' </summary>
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents picI As PictureBox
    Friend WithEvents lblVena As Label
    Friend WithEvents cmbVena As FlatComboBox
    Friend WithEvents cmbAire As FlatComboBox
    Friend WithEvents lblAire As Label
    Friend WithEvents rXkr As Label
    Friend WithEvents txtXKR As mCaja
    Friend WithEvents lblXkr As Label
    Friend WithEvents lblXkr_u As Label

    Private Sub frmDQJSL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both BIM flags are set. When neither is set, an empty string is
            ' passed, which hides the BIM button and label.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            Name = "frm" & Producto

            chargeTxtList()
            iModel = NuevoModelo()
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFn(Cuadro).OrderBy(Function(o) o.CUADRO).ToList

            spcGrande.Panel2MinSize = 240
            idiomaForm = New clsIdiomas(_idioma, Name)


            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            picDQJSL.Image = CType(rm.GetObject(Producto), Image)
            Navegar(String.Format("{0}HELP\{1}.mht", superFrm.rutaGaleria, Producto))

            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As Excepcion.clsError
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

            ' The title is copied after revisaIdioma runs, so the window caption shows the
            ' translated text of miTitulo.
            Me.Text = miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl are checked. Each Panel with a non-empty Tag is moved to (4,22).
    ''' spnImg gets 729x550 and every other tagged panel gets 729x290. Untagged panels and
    ''' non-panels are left alone.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)

        For Each o As Control In pnl.Controls
            If TypeOf (o) Is Panel Then
                With DirectCast(o, Panel)
                    If .Tag <> "" Then
                        .Location = New Point(4, 22)
                        If .Name = "spnImg" Then
                            .Size = New Size(729, 550)
                        Else
                            .Size = New Size(729, 290)
                        End If
                    End If
                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' Min size and splitter distance are set in opposite orders in the two branches. When the
    ''' image panel shows, the minimum drops to zero before the splitter moves to 572, so the new
    ''' distance does not clash with the old minimum. Otherwise the splitter goes back to 314 first,
    ''' then the lower panel's minimum goes back to the 240 set on load.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' The pen is 2 px wide and centred on the path, so the 1 px inset keeps the frame inside the
    ''' control. For a 100x50 control, the rectangle runs from (1,1) to (99,49). Width and Height
    ''' are read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles picD.Paint, spnImg.Paint, spnInicio.Paint, picDQJSL.Paint
        Using p As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Only the Enter key triggers a calculation. Other keys do nothing.
    ''' </summary>
    Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    ''' <summary>
    ''' Each input and result is zeroed in the format it uses elsewhere. After that, unlockAll
    ''' re-enables the allTxt boxes.
    ''' </summary>
    Public Sub iniValues()
        Try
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
            ' "#0.0#" shows zero as "0.0" but allows a second decimal. For example, 1.234 shows as
            ' "1.23".
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            unlockAll(allTxt)

        Catch ex As Exception
            objError.MsgAnexo = "DQJSL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim dt As New List(Of cmbItems)
            ' The list has a single entry: the product code with an empty caption.
            dt.Add(New cmbItems(Producto, ""))


            IniCombo(cmbTipo, dt, "")

        Catch ex As Exception
            objError.MsgAnexo = "DQJSL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbAire()
        Try
            Dim dt As New List(Of cmbItems)
            ' Aqui poner las opciones en el combo
            dt.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))

            IniCombo(cmbAire, dt, "Z")

        Catch ex As Exception
            objError.MsgAnexo = "DHV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' "V" is the value that checkVar and checkPic test. "A" and "B" behave the same in both. "A"
    ''' is selected by default.
    ''' </summary>
    Public Overridable Sub IniCmbVena()
        Try
            Dim dt As New List(Of cmbItems)
            ' Aqui poner las opciones en el combo
            dt.Add(New cmbItems("A", ""))
            dt.Add(New cmbItems("B", ""))
            dt.Add(New cmbItems("V", ""))

            IniCombo(cmbVena, dt, "A")

        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Overridable Sub IniCmbCompuerta()
        Try
            Dim dt As New List(Of cmbItems)
            ' Aqui poner las opciones en el combo
            dt.Add(New cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            dt.Add(New cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))

            IniCombo(cmbCompuerta, dt, "100")

        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' checkVar runs before checkPic, so the input groups are updated before the images swap.
    ''' </summary>
    Private Sub cmbVena_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVena.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub

    ''' <summary>
    ''' Every group is hidden first, then only the groups for the current choice are shown, so a
    ''' group left from an earlier choice never stays visible. "V" shows ATH and YH; any other value
    ''' shows VMAX, ATK and XKR.
    ''' </summary>
    Public Sub checkVar()
        Dim captVMAX As String() = {"lblVmax", "lblVmax_U", "txtVMAX", "rVmax"}
        Dim captATK As String() = {"lblAtK", "lblAtK_U", "txtATK", "rAtK"}
        Dim captXKR As String() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim captATH As String() = {"lblAth", "lblAth_U", "txtATH", "rAth"}
        Dim captYH As String() = {"lblYh", "lblYh_U", "txtYH", "rYh"}

        saCam(captVMAX, False)
        saCam(captATK, False)
        saCam(captXKR, False)
        saCam(captATH, False)
        saCam(captYH, False)

        If cmbVena.SelectedValue = "V" Then
            saCam(captATH, True)
            saCam(captYH, True)
        Else
            saCam(captVMAX, True)
            saCam(captATK, True)
            saCam(captXKR, True)
        End If

        ' Each hidden box is zeroed so it carries no stale value. Each visible box is passed
        ' through txt_TextChanged again so its current text is rechecked. For example, switching
        ' from A to V zeroes VMAX, ATK and XKR and rechecks ATH and YH.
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
        If Not txtXKR.Visible Then
            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, EventArgs.Empty)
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
    End Sub

    Public Sub checkPic()

        ' "V" pairs image D with Ix. Every other value pairs Dx with I.
        If cmbVena.SelectedValue = "V" Then
            picD.Image = CType(rm.GetObject("D"), Image)
            picI.Image = CType(rm.GetObject("Ix"), Image)
        Else
            picD.Image = CType(rm.GetObject("Dx"), Image)
            picI.Image = CType(rm.GetObject("I"), Image)
        End If
    End Sub

    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")

        ' Both sides are upper-cased, so "linear" and "LINEAR" match too. Trimble mode shows the
        ' BIM controls but leaves the other menu items as they are. Only Linear hides them.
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
            ' Commands that act on a model run only when dtModels has rows. They take the row
            ' through DefaultView at the grid's current index, so the row matches the sorted or
            ' filtered order the grid shows.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then shootDQJSL(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then InformaDQJSL(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    ' The store window opens only when almacenDQJSL already holds at least one
                    ' row.
                    If almacenDQJSL.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim Documentos As New frmDocumentos(Producto)
                    Documentos.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DQJSL"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Only the mCaja boxes directly inside pnCalculo whose names start with "txt" are collected.
    ''' They are passed with the product and air type "Z" to a limits window, which opens as a child
    ''' of this form's MDI parent.
    ''' </summary>
    Public Sub showlimits()
        Dim o As New List(Of mCaja)
        For Each ctl As Control In pnCalculo.Controls
            If TypeOf (ctl) Is mCaja AndAlso ctl.Name.StartsWith("txt") Then
                o.Add(CType(ctl, mCaja))
            End If
        Next
        Dim miFormulario As New frmLimitesNew(o, Producto, "Z")
        miFormulario.MdiParent = Me.ParentForm
        miFormulario.Show()
    End Sub

    Public Sub resetForm()
        ' The order is: clear results and filter, zero the values, refill the combos, then click
        ' the start panel's button and refresh the data and limits.
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""

        FILTRO("", "")
        iniValues()
        IniCmbTipo()
        IniCmbAire()
        IniCmbVena()
        IniCmbCompuerta()

        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    Private Sub InformaDQJSL(ByVal l As DataRow)
        Try
            ' When codeRefresh returns False for the row, no data sheet opens.
            If Not codeRefresh(l, _nwCode) Then
                Exit Sub
            End If

            Dim frm As Control = New frmFichaDifusorCompleta(l, Producto)
            frm.Show()
            frm.BringToFront()
            frm.Focus()


        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
