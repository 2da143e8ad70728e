' Drives a diffuser selection screen for SAR, SAQ and SARP types: the user fills performance
' boxes, and Calcula checks them against limits from a fresh clsSARQP, runs that model and binds
' the resulting table to dgModels. Toolbar actions then work on the grid's current row: project
' line, BIM export, data sheet, storage, plus filtering and reset. Which boxes stay editable is
' derived by lockCajas from the cuadros rules each time a box changes. On Load, chargeTxtList,
' cuadros and iModel must be ready before resetForm, because resetting fires the text-change
' handler that uses them. A caller can pass a row that lanzame turns into one-shot values (miNW,
' miEle, miNwCode), which the next Calcula consumes and clears. Option Compare Text makes every =
' and <> between strings in this file case-insensitive, including the "SARP" and "frmProyecto"
' checks.
Option Compare Text
Imports System.Windows.Forms
Imports ZenlaTo.Difusores
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Excepcion.clsError
Imports belvovia.datos.Aplicacion.Grupos
Public Class frmSARQP
    Inherits frmBaseA

#Region "Atributos"
    ''' <summary>
    ''' Built on Load from the language and the form name; CargarIdiomas reads its list to translate
    ''' control texts and tooltips.
    ''' </summary>
    Protected idiomaForm As clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Holds the rows the user keeps by double-clicking the grid; the storage button only opens
    ''' miAlmacen when this holds at least one row.
    ''' </summary>
    Protected almacenSARQP As New clsDIFalmacen(superFrm.idioma)
    ''' <summary>
    ''' Replaced by a new clsSARQP on Load and again at the start of every Calcula, so the limits
    ''' read by limitesForm and the results always come from the latest instance.
    ''' </summary>
    Protected iModel As IDifusores = New clsSARQP()
    ''' <summary>
    ''' Rules for lockCajas, ordered by CUADRO: each rule names one box (CUADRO) and a
    ''' comma-separated list of boxes (FUNCION). Load replaces this list with the rules for "SARQ".
    ''' </summary>
    Protected cuadros As List(Of ZenlaTo.DifusoresComun.objCuadroFn) = (From o As ZenlaTo.DifusoresComun.objCuadroFn In iModel.cuadroFn("SARQP")
                                                                        Order By o.CUADRO).ToList
    ''' <summary>
    ''' Filled once by chargeTxtList with the "txt" mCaja boxes of pnCalculo; unlockAll and
    ''' isLockAny work on this list.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)

    ''' <summary>
    ''' Result table bound to dgModels. Grid row indexes match its DefaultView, which is filtered
    ''' and sorted, so every lookup goes through DefaultView(index).Row rather than Rows(index).
    ''' </summary>
    Private dtModels As New DataTable

    ''' <summary>
    ''' Used by GrabarLinea to check the active project and to lock, write and unlock project lines.
    ''' </summary>
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    ''' <summary>
    ''' Values supplied by the project constructor and used as defaults of the line dialog in
    ''' GrabarLinea; linProyecto 0 means no existing line is being edited.
    ''' </summary>
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0

    ''' <summary>
    ''' Row passed by the caller; Load hands it to lanzame and then deletes it from its table.
    ''' </summary>
    Dim datosIni As DataRow
    Dim llamado As Form
    ''' <summary>
    ''' One-shot inputs set by lanzame; Calcula copies each into iModel and immediately resets it to
    ''' 0 or "".
    ''' </summary>
    Dim miNW As Integer = 0
    Dim miEle As Integer = 0
    Dim miNwCode As String = ""

    Private _nwCode As Boolean = False

    ''' <summary>
    ''' Control names passed to Tabulame on Load.
    ''' </summary>
    Private kTabControles() As String = {
        "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Pictures are read from this resource set by key: the type name for the main picture, plus
    ''' "S" and "T".
    ''' </summary>
    Protected rm As Resources.ResourceManager = New System.Resources.ResourceManager(
        "belvovia.catalogo.resSARQP",
        My.Application.GetType().Assembly)
    ''' <summary>
    ''' These two columns set the DefaultView sort in actDatos ("TIPO,NW"), are passed to the grid
    ''' style, and are the only columns FiltroSi will filter on.
    ''' </summary>
    Private misFiltros() As String = {"TIPO", "NW"}

    ''' <summary>
    ''' Captured when the form is created and passed to every clsSARQP and to clsIdiomas.
    ''' </summary>
    Private _idioma As String = superFrm.idioma

#End Region

#Region "Constructores"
    'NUEVO from Proyecto
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")

        ' Chaining to the parameterless constructor builds the controls first; the values stored
        ' below are only read later, on Load or when a line is saved.
        Me.New()
        Me.datosIni = datosIni
        ' lanzame acts only when this caller's Name is frmProyecto, and revisaLP receives it after
        ' a line is written.
        llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa

    End Sub
    Public Sub New()

        ' Llamada necesaria al diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#End Region

#Region "Eventos"
    ''' <summary>
    ''' Order matters here: chargeTxtList and the "SARQ" cuadros must exist before resetForm, whose
    ''' box writes fire txt_TextChanged and thus lockCajas. iModel must also exist before resetForm,
    ''' because limitesForm reads its limits.
    ''' </summary>
    Private Sub frmSARQP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence when both BIM flags are set; with neither flag, the BIM
            ' items are hidden.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            Me.Name = "frmSARQP"
            Call chargeTxtList()
            iModel = New clsSARQP()
            iModel.Idioma = _idioma
            cuadros = (From o As ZenlaTo.DifusoresComun.objCuadroFn In iModel.cuadroFn("SARQ")
                   Order By o.CUADRO).ToList()
            ' The 240 minimum set here is the value siFoco restores when the image layer is
            ' hidden.
            spcGrande.Panel2MinSize = 240
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            Call iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            Call resetForm()

            Call Navegar(rutaGaleria & "HELP\" & "SARQP.mht")

            ' With a caller row, lanzame fills the boxes and runs a calculation before the row is
            ' deleted from its table.
            If datosIni IsNot Nothing Then
                Call lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As belvovia.datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' Translates every control and tooltip from the language list, then copies the translated
    ''' title label into the window caption.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only panels with a Tag are treated as layers. All of them are stacked at (4,22); spnImg gets
    ''' 550 pixels of height and every other layer gets 290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf (ctrl) Is Panel Then
                If DirectCast(ctrl, Panel).Tag <> "" Then
                    DirectCast(ctrl, Panel).Location = New Point(4, 22)
                    If DirectCast(ctrl, Panel).Name = "spnImg" Then
                        DirectCast(ctrl, Panel).Size = New Drawing.Size(729, 550)
                    Else
                        DirectCast(ctrl, Panel).Size = New Drawing.Size(729, 290)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' When the image layer appears, the lower panel's minimum is dropped to 0 before the splitter
    ''' moves down to 572, so the larger distance is not held back by the 240 minimum.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible = True Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' Restores the 314 split first, then the lower panel's minimum goes back to the 240
            ' set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub
    ''' <summary>
    ''' Draws a 2-pixel dark grey frame inset by 1 pixel on each painted panel or picture; Width and
    ''' Height are read late-bound from the sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) _
        Handles spnInicio.Paint, picSARQP.Paint, spnImg.Paint
        Dim miRec As New Rectangle(1, 1, sender.Width - 2, sender.Height - 2)
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, miRec)
        End Using
    End Sub
    ''' <summary>
    ''' Pressing Enter in an input box runs a full calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Call Calcula()
    End Sub
#End Region

#Region "Metodos"
    ''' <summary>
    ''' Each box gets zero in its own display precision. Every txt assignment fires txt_TextChanged,
    ''' so the locks are re-derived along the way, and unlockAll then leaves every box enabled.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            unlockAll(allTxt)

        Catch ex As Exception
            objError.MsgAnexo = "SARQP"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only these three types are offered; a change of selection swaps the main picture through
    ''' cmbTipo_SelectedValueChanged.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim miL As New List(Of belvovia.controles.comun.cmbItems)
            miL.Add(New belvovia.controles.comun.cmbItems("SAR", ""))
            miL.Add(New belvovia.controles.comun.cmbItems("SAQ", ""))
            miL.Add(New belvovia.controles.comun.cmbItems("SARP", ""))
            IniCombo(DirectCast(cmbTipo, ComboBox), miL, "")
        Catch ex As Exception
            objError.MsgAnexo = "SARQP"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' SARP has no picture of its own and shows the SAR one; if the lookup or cast fails, the
    ''' previous image stays.
    ''' </summary>
    Private Sub cmbTipo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTipo.SelectedValueChanged
        Try
            picSARQP.Image = DirectCast(DirectCast(rm.GetObject(If(cmbTipo.SelectedValue = "SARP", "SAR", cmbTipo.SelectedValue)), System.Drawing.Bitmap), Image)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each array groups the label, unit label (for X and Vmax only), input box and result label of
    ''' one optional quantity, and saCam is applied to each group. Hidden inputs are then zeroed, so
    ''' they count as not given in fichaRevisada. Visible inputs go through the change handler
    ''' instead, so the locks reflect them.
    ''' </summary>
    Public Sub checkVar()
        Dim Xarray() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim Vmaxarray() As String = {"lblVmax", "lblVmax_U", "txtVMAX", "rVmax"}
        Dim Iarray() As String = {"lblI", "txtI", "rI"}
        Dim Tvarray() As String = {"lblTv", "txtTv", "rTv"}

        saCam(Xarray, True)           'X
        saCam(Vmaxarray, True)           'VMAX
        saCam(Tvarray, True)           'TV
        saCam(Iarray, True)           'I

        If txtX.Visible = False Then
            txtX.Text = Format(0, "#0.00")
        Else
            Call txt_TextChanged(txtX, EventArgs.Empty)
        End If

        If txtVMAX.Visible = False Then
            txtVMAX.Text = Format(0, "#0.00")
        Else
            Call txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If

        If txtI.Visible = False Then
            txtI.Text = Format(0, "#0.0")
        Else
            Call txt_TextChanged(txtI, EventArgs.Empty)
        End If

        If txtTV.Visible = False Then
            txtTV.Text = Format(0, "#0.00")
        Else
            Call txt_TextChanged(txtTV, EventArgs.Empty)
        End If
    End Sub
    Public Sub checkPic()
        picS.Image = DirectCast(DirectCast(rm.GetObject("S"), System.Drawing.Bitmap), Image)
        picT.Image = DirectCast(DirectCast(rm.GetObject("T"), System.Drawing.Bitmap), Image)
    End Sub
    ''' <summary>
    ''' The comparison is case-insensitive. Linear shows the BIM items and hides configurator,
    ''' project, storage and documents. Trimble only shows the BIM items and label and leaves the
    ''' others as they are; any other value hides the BIM items.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")

        Dim opc As String = TipoBIM.ToUpper

        If opc = "Linear".ToUpper Then
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
        ElseIf opc = "Trimble".ToUpper Then
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Every action on a row takes it through dtModels.DefaultView at the grid's current index and
    ''' requires a non-empty table and a current row. Errors thrown by GrabarLinea land in these
    ''' catches.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case tsBIM.Name
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then Call shootSARQP(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case tsInfo.Name
                    Call showlimits()
                Case tsCalculo.Name
                    Call Calcula()
                Case tsReset.Name
                    Call resetForm()
                Case tsFiltroSi.Name
                    Call FiltroSi()
                Case tsFiltroNo.Name
                    Call FILTRO()
                Case tsConfor.Name
                    Call reLanza()
                Case tsProyecto.Name
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then Call GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case tsFicha.Name
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then Call InformaSARQP(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case tsAlmacen.Name
                    If almacenSARQP.getAlmacen.Rows.Count > 0 Then Call miAlmacen()
                Case tsDocumentos.Name
                    ' Opens a new, non-modal documents window for this product each time.
                    Dim xFrm As frmDocumentos = New frmDocumentos("SARQP") : xFrm.Show()
                Case tsSalir.Name
                    Me.Close()
            End Select
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "SARQP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Builds its own list of the same "txt" boxes that chargeTxtList collects and opens the limits
    ''' window as a sibling MDI child, with the same "Z" air mode that Calcula sets.
    ''' </summary>
    Public Sub showlimits()
        Dim miL As New List(Of mCaja)
        For Each ctrl As Control In Me.pnCalculo.Controls
            If TypeOf (ctrl) Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                miL.Add(DirectCast(ctrl, mCaja))
            End If
        Next
        Dim frm As New frmLimitesNew(miL, "SARQP", "Z")
        frm.MdiParent = Me.ParentForm : frm.Show()
    End Sub
    ''' <summary>
    ''' Clears results and filter first, then zeroes the inputs, refills the types, applies
    ''' visibility and locks, and resets the pictures. It then shows the start layer, unbinds the
    ''' grid and reloads the limits from the current iModel.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear() : dgModels.Refresh() : msjTotal.Text = "" : msjFiltro.Text = ""
        Call FILTRO()
        Call iniValues()
        Call IniCmbTipo()
        Call checkVar()
        Call checkPic()
        Call Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub
    ''' <summary>
    ''' Opens the full data sheet only if the user confirms the code dialog in codeRefresh.
    ''' </summary>
    Private Sub InformaSARQP(Lin As DataRow)
        Try
            If Not codeRefresh(Lin, _nwCode) Then Exit Sub

            Dim fd As Control = New frmFichaDifusorCompleta(Lin, "SARQP")
            fd.Show() : fd.BringToFront() : fd.Focus()

        Catch ex As belvovia.datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Ensures an active project, letting the user open one when none is valid, and confirms the
    ''' code of the grid's current row. It then edits the line under a line lock that the Finally
    ''' always releases. Errors reach the caller as clsError.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim mibx As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                mibx.ShowDialog() : mibx.Dispose()
                Call cosas.abreProDia(Me)
                ' If the user still has no project after the open dialog, nothing is saved.
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            Dim miLinCod As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(miLinCod, _nwCode) Then Exit Sub

            ' If the lock cannot be taken, message 930 is shown and nothing is written.
            If modLineas.lockLinea(frmContainer.ProActID, Me.linProyecto) Then
                Try
                Dim codigo As String = Lin("CODIGO")
                Dim descripcion As String = Lin("TEXTO")
                ' The stored price is offered only when an existing line is being edited; a new
                ' line starts at 0.
                Dim precio As Double = IIf(Me.linProyecto <> 0, CDbl(Me.precio), 0)
                Using miFrm As New frmProyectoLinea(Me.Pos1, Me.Pos2, codigo, descripcion, Me.Observa, Me.Unidades, precio, False, "SARQP", Lin)
                miFrm.ShowDialog()
                If miFrm.estado = True Then
                    ' If the user answers Yes, the original line is unlocked and linProyecto
                    ' becomes 0. FichaLin, setLinea and the final unlock then all receive 0
                    ' instead of the original line number.
                    If Me.linProyecto <> 0 Then
                        Using mibx As New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
                            mibx.ShowDialog()
                            If mibx.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto) : Me.linProyecto = 0
                            End If
                        End Using
                    End If
                    ' The dialog's fields become the line. The row's TIPO is trimmed, and the
                    ' whole row goes in as XML from varios.filaXML.
                    modLineas.FichaLin(Me.linProyecto, frmContainer.ProActID, miFrm.txtPos1.Text, miFrm.txtPos2.Text, miFrm.txtArticulo.Text, miFrm.txtDescripcion.Text, miFrm.txtUnidades.Text, miFrm.txtPrecio.Text, Lin("TIPO").ToString.Trim, miFrm.txtObservaciones.Text, "", varios.filaXML(Lin), "", miFrm.comercialXML)
                    modLineas.setLinea(Me.linProyecto)
                    cosas.revisaLP(Me, Me.llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                End Try
            Else
                MyBase.msgError(SacaError("930", superFrm.textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens the comfort configurator as a separate non-modal window.
    ''' </summary>
    Private Sub reLanza()
        Try

            Dim conf As Control = New frmComfort()
            conf.Show()
            conf.Focus()

        Catch ex As belvovia.datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' Validates the inputs, loads them and the one-shot values into a fresh clsSARQP, and runs it.
    ''' It then swaps in the new result table while keeping the user's filter, updates the count and
    ''' rebinds the grid. For example, after lanzame sets miNW to 3, this run uses NW 3 and a later
    ''' Enter press uses NW 0.
    ''' </summary>
    Private Sub Calcula()
        Try
            ' Refresh paints the waiting message before the calculation blocks the form.
            dtModels.Clear() : msjTotal.Text = SacaError("5205", superFrm.textosTB) : Me.Refresh()

            iModel = New clsSARQP
            iModel.Idioma = _idioma
            ' Runs after the new model exists, so the limits it checks come from this instance.
            fichaRevisada()
            iModel.TIPO = cmbTipo.SelectedValue
            iModel.NW = miNW : miNW = 0
            iModel.Ranura = miEle : miEle = 0
            iModel.Aire = "Z"

            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Vmax = txtVMAX.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' An explicit code from lanzame wins; otherwise the default code for the selected type
            ' is used.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode) : miNwCode = ""
            iModel.misModelos()

            ' The filter is read from the old table before it is replaced and reapplied to the new
            ' one by rFiltro; if that fails, the filter text and view filter are cleared.
            Dim FIL As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos

            If Not rFiltro(FIL, dtModels) Then msjFiltro.Text = "" : FILTRO()

            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" _
                                        & dtModels.DefaultView.Count.ToString

            ' With no models, the message is shown and the grid stays bound to the old table,
            ' which was emptied at the start.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As belvovia.datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "SARQP"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Exports BIM data for one result row after code confirmation. SARP builds a data point with
    ''' slot and size data, other types one without them. A service that reports no geometry lines
    ''' or no limits stops the export; otherwise the export is saved to the temp folder and sent
    ''' out. Failures are sorted by whether the message mentions BIM.
    ''' </summary>
    Private Sub shootSARQP(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim bimData As String

            If l("xTipo") = "SARP" Then

                ' "xxxx" and "xxx" are the same placeholders that codigoOn puts in a default SARP
                ' code, so a row still holding them lacks L and B.
                If l("xLargo") = "xxxx" Or l("xAncho") = "xxx" Then
                    MsgBox("For BIM data you must imput B and L") : Exit Sub
                End If

                Dim dp As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.SARPDataPointDTO With {.Type = l("CODIGO"), .NW = l("xNW"), .AirThrow = "intake", .Difusers = l("xDifusores"), .L = l("xLargo"), .B = l("xAncho"), .AirFlow = l("VZU"), .PressureLoss = l("APT"), .SoundLevel = l("LWA")}

                Dim bimS As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.SARPBimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = dp}

                If Not bimS.HasGEOLines Or bimS.HasLimits = False Then MsgBox("Not available BIM data for this product") : Exit Sub

                Try

                    bimData = bimS.CreateExport(bimS.dPoint.Type)
                    ServicioGlobal.saveBIMtest(bimS.dPoint.Type, bimData, rutaTemp)
                    ServicioGlobal.OutBIM(bimData, superFrm.withBIMLinear)

                Catch ex As Exception

                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try

            Else

                ' SAR and SAQ carry no slot count or dimensions, so only code, NW, flow, pressure
                ' loss and sound level are sent.
                Dim dp As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.SARQDataPointDTO With {.Type = l("CODIGO"), .NW = l("xNW"), .AirThrow = "intake", .AirFlow = l("VZU"), .PressureLoss = l("APT"), .SoundLevel = l("LWA")}

                Dim bimS As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.SARQBimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = dp}

                If Not bimS.HasGEOLines Or bimS.HasLimits = False Then MsgBox("Not available BIM data for this product") : Exit Sub

                Try
                    bimData = bimS.CreateExport(bimS.dPoint.Type)
                    ServicioGlobal.saveBIMtest(bimS.dPoint.Type, bimData, rutaTemp)
                    ServicioGlobal.OutBIM(bimData, superFrm.withBIMLinear)
                Catch ex As Exception
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try

            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The TIPO,NW sort is set only for a non-empty table, and Nothing unbinds the grid. Columns
    ''' are rebuilt before binding so the new source uses them.
    ''' </summary>
    Protected Sub actDatos(dgw As belvovia.controles.miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are rebuilt on every bind. RANURAS appears only while SARP is selected, and each
    ''' optional column appears only if its input box is marked visibleGrid. Widths are fitted to
    ''' the lower panel's width minus 5.
    ''' </summary>
    Public Sub Estilo(ByRef df As belvovia.controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.izquierda, "", True, True, Nothing, "", False)          'tipo
        Dim colNW As New miCol(df, "NW", "NW", 20, True, alin.izquierda, "", True, True, Nothing, "", False)                     'NW
        If cmbTipo.SelectedValue = "SARP" Then                                    'Ranuras
            Dim colRanuras As New miCol(df, "RANURAS", traTex("NUMERO"), 35, True, alin.izquierda, "", True, True, Nothing, "", False)
        End If
        Dim colVzu As New miCol(df, "VZU", "Vzu", 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)      'Vzu
        Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)       'Apt
        Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)        'Lwa
        If txtX.visibleGrid Then
            Dim colX As New miCol(df, "X", "x", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)                    'x
        End If
        If txtVMAX.visibleGrid Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)    'Vmax
        End If
        If txtI.visibleGrid Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.derecha, "", True, False, Nothing, "", False)        'I
        End If
        If txtTV.visibleGrid Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.derecha, "", True, False, Nothing, "", False)        'Tv
        End If

        df.reCol(spcGrande.Panel2.Width - 5)
    End Sub

    ''' <summary>
    ''' Shows the current row's values in the result labels; errors are ignored, such as moving with
    ''' no current row.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim Lin As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row

            CARGAFICHA(Lin)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Double-click storage is off in Linear BIM mode, and clicks on headers (index -1) are
    ''' ignored. After a Yes, the grid's current row is added to storage.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If superFrm.withBIMLinear Then Exit Sub
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim mibx As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
            mibx.ShowDialog()
            If mibx.DialogResult = Windows.Forms.DialogResult.Yes Then
                almacenSARQP.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            End If
            mibx.Dispose()
        End If


    End Sub
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            rVzu.Text = CType(Lin("VZU"), Integer).ToString("#0")
            rLwa.Text = CType(Lin("LWA"), Integer).ToString("#0")
            rApt.Text = CType(Lin("APT"), Integer).ToString("#0")
            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If
            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin("I")) = 0 Then
                rI.Text = ""
            Else
                rI.Text = CDbl(Lin("I")).ToString("#0.0")
            End If
            If CDbl(Lin("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' A missing help file navigates to an empty address instead of failing.
    ''' </summary>
    Private Sub Navegar(file As String)
        Try
            If System.IO.File.Exists(file) Then
                visorHtml.Navigate(file)
            Else
                visorHtml.Navigate("")
            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the limits, then checks every non-zero box; zero means "not given" and is skipped.
    ''' The first box out of its limits gets focus, and its name and limit text go into message
    ''' 5201. At least one box must be non-zero and at least one box must be locked, or message 5210
    ''' is raised. A non-numeric box fails in CDbl and reaches the caller wrapped in objError.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            If CDbl(txtVZU.Text) <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu " & vbCrLf & vbCrLf & txtVZU.limiteText)
                End If
            End If
            If CDbl(txtLWA.Text) <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa " & vbCrLf & vbCrLf & txtLWA.limiteText)
                End If
            End If
            If CDbl(txtAPT.Text) <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Δpt (ZU) " & vbCrLf & vbCrLf & txtAPT.limiteText)
                End If
            End If
            If CDbl(txtX.Text) <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " x " & vbCrLf & vbCrLf & txtX.limiteText)
                End If
            End If
            If CDbl(txtVMAX.Text) <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vmax " & vbCrLf & vbCrLf & txtVMAX.limiteText)
                End If
            End If
            If CDbl(txtI.Text) <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " I " & vbCrLf & vbCrLf & txtI.limiteText)
                End If
            End If
            If CDbl(txtTV.Text) <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Tv " & vbCrLf & vbCrLf & txtTV.limiteText)
                End If
            End If

            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If

            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 of each limit array is the minimum and index 1 the maximum.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = iModel.VZULim(0)
            txtVZU.limiteMaximo = iModel.VZULim(1)
            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)
            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)
            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)
            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)
            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)
            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Without a project, an open storage window for this product is brought back if one exists;
    ''' otherwise a new MDI child opens in mode 0. With a project, storage opens as a modal dialog
    ''' in mode 9.
    ''' </summary>
    Public Sub miAlmacen()
        If Me.Proyecto = 0 Then
            For Each chldfrm As Form In Me.MdiParent.MdiChildren
                If TypeOf (chldfrm) Is frmAlmDif Then
                    If DirectCast(chldfrm, frmAlmDif).miProducto = "SARQP" Then
                        Dim frmA As frmAlmDif = DirectCast(chldfrm, frmAlmDif)
                        frmA.Show() : frmA.Focus() : frmA.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim datos As DataTable = almacenSARQP.getAlmacen()
            Dim frm As New frmAlmDif(datos, "SARQP", 0)
            frm.MdiParent = Me.ParentForm : frm.Show() : frm.Focus()
        Else
            Dim datos As DataTable = almacenSARQP.getAlmacen()
            Dim frm As New frmAlmDif(datos, "SARQP", 9)
            frm.ShowDialog() : frm.Focus() : frm.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' An empty Valor clears the filter and its text; any other value is ANDed onto the current
    ''' filter. For example, "TIPO='SAR'" followed by "NW=3" gives "TIPO='SAR' AND NW=3". The count
    ''' label always shows the rows left visible.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" _
                                & dtModels.DefaultView.Count.ToString

        Catch ex As Exception
            msgError(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Filters on the current cell's value, but only for the TIPO and NW columns and only once per
    ''' column.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim columna As String
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim miFiltro As String = ""
            Dim Comen As String = ""
            Dim current As DataGridViewCell, encabezado As String
            current = dgModels.CurrentCell
            columna = current.DataGridView.Columns(current.ColumnIndex).Name
            encabezado = current.DataGridView.Columns(current.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, Function(x) x = columna) Then
                ' Prefixing " AND " lets one Contains call find the column both at the start of
                ' the filter and after any AND, so a second filter on TIPO is refused.
                If (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & columna & "=") Then Exit Sub
                If current.ValueType.Name = "String" Then
                    ' Text values are quoted with inner quotes doubled (SA'R becomes 'SA''R');
                    ' other values use the invariant culture, so a decimal is written with a dot.
                    miFiltro = columna & "='" & Convert.ToString(current.Value).Replace("'", "''") & "'"
                Else
                    miFiltro = columna & "=" & Convert.ToString(current.Value, System.Globalization.CultureInfo.InvariantCulture)
                End If
                Comen = encabezado & "=" & current.Value & " "
            Else
                Exit Sub
            End If
            If miFiltro <> "" Then FILTRO(miFiltro, Comen)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub
    Public Sub lanzame(l As DataRow)
        Try
            ' Runs only when the caller is frmProyecto. Rows that have an xTipo column supply
            ' type, slot count, VZU and their own code. Other rows supply TIPO and VZUpu, use 1
            ' for miEle and get a default code. Any error is shown to the user.
            If llamado.Name = "frmProyecto" Then
                ' Boxes that are currently locked are not filled; setting the type also swaps the
                ' picture.
                miNW = (l("NW").ToString)

                If l.Table.Columns.Contains("xTipo") Then
                    cmbTipo.SelectedValue = l("xTipo")
                    miEle = If(l("xTipo") <> "SARP", 1, l("RANURAS").ToString)
                    If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                Else
                    cmbTipo.SelectedValue = l("TIPO")
                    miEle = 1
                    If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZUpu").ToString), "#,##0")
                End If
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                ' Calcula then consumes miNW, miEle and miNwCode once.
                _nwCode = False
                Me.BringToFront()
                Call Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles _
        txtVZU.TextChanged, txtAPT.TextChanged, txtLWA.TextChanged, txtX.TextChanged, txtVMAX.TextChanged, txtI.TextChanged, txtTV.TextChanged
        ' Non-numeric text other than an empty box leaves the current lock state
        ' untouched. Each numeric change unlocks everything and derives the locks again from
        ' scratch.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            Call lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' A rule fires when its box is zero and enabled and every box in its FUNCION list is non-zero
    ''' or already locked; the box is then disabled. Because a newly locked box can complete other
    ''' rules, the scan restarts recursively. Each level locks one more box, so the depth never
    ''' exceeds the number of boxes. For example, a rule for box A with list "B,C" locks A once B
    ''' and C hold values.
    ''' </summary>
    Public Sub lockCajas()
        Try

            For Each cua As ZenlaTo.DifusoresComun.objCuadroFn In cuadros
                Dim miL As New List(Of String)(cua.FUNCION.Split(","))
                Dim mitxtControl As mCaja = FormCtrlByName("txt" & cua.CUADRO)
                If mitxtControl.valorNumerico = 0 And mitxtControl.Enabled Then
                    Dim lockFunc As Boolean = True
                    For Each c In miL
                        Dim txtLibre As mCaja = FormCtrlByName("txt" & c)
                        lockFunc = lockFunc And (txtLibre.valorNumerico <> 0 Or txtLibre.Enabled = False)
                    Next
                    If lockFunc = True Then
                        mitxtControl.Enabled = False
                        Call lockCajas()
                    End If
                End If

            Next

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Runs once on Load; a second call would add every box again.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ctrl As Control In Me.pnCalculo.Controls
            If TypeOf (ctrl) Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                allTxt.Add(DirectCast(ctrl, belvovia.controles.mCaja))
            End If
        Next
    End Sub
    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each matTXT As mCaja In cajas
            matTXT.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' True as soon as any box in the list is disabled, meaning the lock rules have closed at least
    ''' one box.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each caja As mCaja In cajas
            If caja.Enabled = False Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Builds the default code for the selected type: "SAR" gives "SAR-000-SB-9010-SM-A0", and
    ''' "SARP" gives the eight-part form with the "xxxx" and "xxx" size placeholders. Any error
    ''' returns Nothing.
    ''' </summary>
    Function codigoOn() As String
        Try
            If cmbTipo.SelectedValue = "SARP" Then
                Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", cmbTipo.SelectedValue, "000", "SB", "0", "xxxx", "xxx", "9010", "SM")
            Else
                Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}", cmbTipo.SelectedValue, "000", "SB", "9010", "SM", "A0")
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Shows the code dialog for the row modally; returns False when the dialog reports estado
    ''' False or anything in it throws, and True otherwise.
    ''' </summary>
    Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try

            Using myFrm As New frmSARQPcode(l)
                myFrm.ShowDialog()
                If myFrm.estado = False Then Throw New Exception
            End Using

        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
#End Region

End Class
