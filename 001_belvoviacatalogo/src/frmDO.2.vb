' Runs the DO diffuser screen. On load it sets up the BIM toolbar, creates the calculation model,
' loads the language table, stacks the tagged panels and resets every input, then replays any
' pending start-up data. The toolbar handler sends each menu item to calculation, filtering, data
' sheets, saving or closing, and row-based items act on the grid's current row. The air-type combo
' drives most of the rest: it swaps the Vzu/Vab label, shows or hides the jet fields, zeroes
' hidden ones, re-checks visible ones and reloads images and limits. Option Compare Text makes the
' VB string comparisons and Select Case here case-insensitive.
Option Compare Text

Imports SLDTO.Difusores
Imports BELVOVIA.Calculators.Enums.Dif

Imports belvovia.controles

Imports belvovia.datos.Aplicacion
Imports System.Resources

Partial Public Class frmDO
    Inherits controles.frmBaseA

#Region "Load form"
    Private Sub frmDO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both flags are set. Passing a String picks the string overload, and
            ' an empty string there falls to Case Else, which hides the BIM item.
            tsMenuBIMCheck(If(belvovia.controles.superFrm.withBIMLinear, "Linear", If(belvovia.controles.superFrm.withBIMTrimble, "Trimble", "")))

            Me.Name = "frmDO"
            chargeTxtList()

            iModel = New ZenlaTo.Difusores.clsDO
            iModel.Idioma = _idioma

            cuadros = iModel.cuadroFn("DO-SR")

            spcGrande.Panel2MinSize = 240

            ' idiomaForm must exist before resetForm runs, because IniCmbAire and IniCmbCompuerta
            ' read their display texts from its table.
            Me.idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)

            CargarIdiomas()
            Me.iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()


            Tabulame(kTabControles)

            resetForm()
            Navegar(belvovia.controles.superFrm.rutaGaleria & "HELP\" & "DO.mht")


            ' Start-up data is applied after resetForm, so the reset does not overwrite the values
            ' that lanzame loads.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch fail As datos.Excepcion.clsError
            msgError(fail)
        Catch ex As Exception
            objError.MsgAnexo = "DO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub CargarIdiomas()
        Try

            ' Both passes read the same language table, and the caption is taken from miTitulo
            ' only after it has been translated.
            Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            Me.revisaTT(Me, Me.idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct child panels whose Tag isn't empty are stacked at (4,22). spnImg gets 729x550
    ''' and every other tagged panel gets 729x290, so the panels overlap and whichever is visible
    ''' fills the area.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each cRoom As Control In pnl.Controls
            If TypeOf cRoom Is Panel Then
                If CType(cRoom, Panel).Tag <> "" Then
                    CType(cRoom, Panel).Location = New Point(4, 22)
                    If CType(cRoom, Panel).Name = "spnImg" Then
                        CType(cRoom, Panel).Size = New Size(729, 550)
                    Else
                        CType(cRoom, Panel).Size = New Size(729, 290)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Order matters in both branches, because SplitterDistance must always leave Panel2 at least
    ''' Panel2MinSize wide. When the image panel opens, the minimum is dropped to 0 before the
    ''' splitter moves out to 572. When it closes, the splitter moves back to 314 first. Only then
    ''' does the minimum go back to the 240 set on load.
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
    ''' One handler serves four controls and reads Width and Height late-bound from sender. It draws
    ''' a 2-pixel dark-grey frame inset by 1, so a 729x290 panel gets a rectangle at 1,1 sized
    ''' 727x288.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDO.Paint, spnInicio.Paint, spnImg.Paint, picI.Paint
        Using tp As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(tp, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Pressing Enter in an input runs the same calculation as the tsCalculo toolbar item.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
#End Region

#Region "cmb + TXT"

    ''' <summary>
    ''' Each input and its result label is zeroed in that field's own display format, for example
    ''' "#0.00" gives "0.00" for Vmax and Tv. unlockAll then makes every input editable again.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtY.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rY.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            unlockAll(allTxt)

        Catch ex As Exception
            objError.MsgAnexo = "DO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim itemCmb As New List(Of comun.cmbItems)
            ' The single value "DO" is the first half of the image key built in
            ' cmbEjecucion_SelectedValueChanged.
            itemCmb.Add(New comun.cmbItems("DO", ""))

            IniCombo(cmbTipo, itemCmb, "")
        Catch ex As Exception
            objError.MsgAnexo = "DO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbEjecucion()
        Try
            Dim itemCmb As New List(Of comun.cmbItems)
            itemCmb.Add(New comun.cmbItems("Q", ""))
            itemCmb.Add(New comun.cmbItems("R", ""))

            ' The default "R" combines with the type into the resource key "DO-R" for picDO.
            IniCombo(cmbEjecucion, itemCmb, "R")
        Catch ex As Exception
            objError.MsgAnexo = "DO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) _
        Handles cmbEjecucion.SelectedValueChanged

        ' The key joins both combo values, so cmbTipo has to be filled before this fires;
        ' resetForm fills it first.
        Dim tt As String = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue)
        picDO.Image = CType(rm.GetObject(tt), Bitmap)
    End Sub

    Public Sub IniCmbAire()
        Try
            Dim itemCmb As New List(Of comun.cmbItems)
            itemCmb.Add(New comun.cmbItems("Z", IdiomaObj("btnImpulsion", Me.idiomaForm.getListadoDT)))
            itemCmb.Add(New comun.cmbItems("A", IdiomaObj("btnRetorno", Me.idiomaForm.getListadoDT)))

            ' Z (supply) is the default, so a fresh form shows the supply-only fields.
            IniCombo(cmbAire, itemCmb, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "DO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbCompuerta()
        Try
            Dim itemCmb As New List(Of comun.cmbItems)
            itemCmb.Add(New comun.cmbItems("100", IdiomaObj("btnAbierta", Me.idiomaForm.getListadoDT)))
            itemCmb.Add(New comun.cmbItems("0", IdiomaObj("btnCerrada", Me.idiomaForm.getListadoDT)))

            ' The values are opening percentages: 100 for open and 0 for closed.
            IniCombo(cmbCompuerta, itemCmb, "100")
        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) _
        Handles cmbAire.SelectedValueChanged

        ' Z labels the velocity input Vzu; any other value labels it Vab.
        controlAire(If(Me.cmbAire.SelectedValue = "Z", True, False))

        ' Fields are shown or hidden and zeroed before limitesForm runs, so the limits see the
        ' final field set.
        checkVar()
        checkPic()

        limitesForm()
    End Sub

    ''' <summary>
    ''' Each group holds a label, an optional unit label, the input and the result label; vI and vTv
    ''' have no unit label. Every group is hidden first and then shown again only for Z, so return
    ''' air leaves all seven hidden.
    ''' </summary>
    Public Sub checkVar()
        Dim vX As String() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim vY As String() = {"lblY", "lblY_U", "txtY", "rY"}
        Dim vVmax As String() = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim vAtK As String() = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim vXkr As String() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim vI As String() = {"lblI", "txtI", "rI"}
        Dim vTv As String() = {"lblTv", "txtTv", "rTv"}

        Me.saCam(vY, False)
        Me.saCam(vX, False)
        Me.saCam(vVmax, False)
        Me.saCam(vAtK, False)
        Me.saCam(vXkr, False)
        Me.saCam(vI, False)
        Me.saCam(vTv, False)

        If Me.cmbAire.SelectedValue = "Z" Then
            Me.saCam(vX, True)
            Me.saCam(vY, True)
            Me.saCam(vVmax, True)
            Me.saCam(vAtK, True)
            Me.saCam(vXkr, True)
            Me.saCam(vI, True)
            Me.saCam(vTv, True)
        End If

        ' WinForms reports Visible as False while any parent is hidden, so during load these
        ' inputs are set to zero even when the air type is Z.
        If txtX.Visible = False Then
            txtX.Text = 0.ToString("#0.0")
        Else
            ' Visible inputs are re-validated through the normal text-change handler instead of
            ' being reset.
            txt_TextChanged(txtX, EventArgs.Empty)
        End If

        If txtY.Visible = False Then
            txtY.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtY, EventArgs.Empty)
        End If

        If txtVMAX.Visible = False Then
            txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If

        If txtATK.Visible = False Then
            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If

        If txtXKR.Visible = False Then
            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, EventArgs.Empty)
        End If

        If txtI.Visible = False Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If

        If txtTV.Visible = False Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTV, EventArgs.Empty)
        End If
    End Sub

    Public Sub checkPic()
        ' Supply uses the resource image "I" and return uses "Ix".
        If Me.cmbAire.SelectedValue = "Z" Then
            Me.picI.Image = CType(rm.GetObject("I"), Bitmap)
        Else
            Me.picI.Image = CType(rm.GetObject("Ix"), Bitmap)
        End If
    End Sub

    Public Sub controlAire(ByVal zu As Boolean)
        If zu Then
            Me.lblVzu.Text = "Vzu"
        Else
            Me.lblVzu.Text = "Vab"
        End If
    End Sub
#End Region

#Region "SubMenu"

    ''' <summary>
    ''' The Boolean overload switches the whole set: with BIM, the BIM item and the plenum label are
    ''' shown and the four project items are hidden; without BIM, the reverse.
    ''' </summary>
    Public Sub tsMenuBIMCheck(withBIMLinear As Boolean)
        If withBIMLinear Then
            tsBIM.Visible = True

            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False

            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", belvovia.controles.superFrm.textosTB)
        Else
            tsBIM.Visible = False

            tsConfor.Visible = True
            tsProyecto.Visible = True
            tsAlmacen.Visible = True
            tsDocumentos.Visible = True

            lblBIMPlenum.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only Linear hides the four project items. Trimble and the default case change only the BIM
    ''' item and the label, and leave the project items as they were.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select Case TipoBIM.ToUpper()
            Case "Linear".ToUpper
                tsBIM.Visible = True

                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", belvovia.controles.superFrm.textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", belvovia.controles.superFrm.textosTB)
            Case Else
                tsBIM.Visible = False

                lblBIMPlenum.Visible = False
        End Select
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Items that act on a row index DefaultView by the grid's current row, because the
            ' grid shows the view's sorted and filtered order. An empty table skips the action.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then shootDO(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then InformaDO(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    If almacenDOSR.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    ' A new modeless documents window opens on each click.
                    Dim f As New frmDocumentos("DO")
                    f.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch fail As datos.Excepcion.clsError
            msgError(fail)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnCalculo that are mCaja and whose names start with "txt" are
    ''' collected. The limits window always receives air type Z, whatever cmbAire holds.
    ''' </summary>
    Public Sub showlimits()
        Dim ttT As New List(Of mCaja)
        For Each cRoom As Control In Me.pnCalculo.Controls
            If TypeOf cRoom Is belvovia.controles.mCaja Then
                If cRoom.Name.StartsWith("txt") Then
                    ttT.Add(cRoom)
                End If
            End If
        Next

        Dim fl As New frmLimitesNew(ttT, "DO", "Z")
        fl.MdiParent = Me.ParentForm
        fl.Show()
    End Sub
#End Region

#Region "Calculos"

    ''' <summary>
    ''' Order matters here. The data is cleared and the filter reset first, then the inputs are
    ''' zeroed, then the combos are filled with type before execution (for the image key) and air
    ''' after both. Filling air triggers checkVar and the pictures. Last, the start panel is shown
    ''' through its Tag and the limits are refreshed.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()

        Me.msjTotal.Text = ""
        Me.msjFiltro.Text = ""
        FILTRO("", "")
        miNW = 0

        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbAire()
        IniCmbCompuerta()

        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)

        limitesForm()
    End Sub

#End Region

    Private Sub InformaDO(ByVal l As DataRow)
        Try
            ' When codeRefresh returns False for the row, no data sheet is opened.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim c As Control = New frmFichaDifusorCompleta(l, "DO")
            c.Show()
            c.BringToFront()
            c.Focus()

        Catch fail As datos.Excepcion.clsError
            msgError(fail)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
