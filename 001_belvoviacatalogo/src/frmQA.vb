' Turns a set of target values into a grid of matching product models and lets the user act on a
' chosen row. Load builds the input box list, the model object (`iModel`), the rule table
' `cuadros` and the language data, then calls resetForm; a caller-supplied row can prefill the
' inputs through lanzame, which ends in Calcula. Typing into a box reruns lockCajas, which
' disables each box that the `cuadros` rules say follows from the others. Calcula validates the
' inputs against limits copied from `iModel`, then replaces `dtModels` with the model results
' while keeping any RowFilter built by FiltroSi. Every row action first passes the frmQAcode
' dialog in codeRefresh, and Option Compare Text makes this file's string `=` and `<>` comparisons
' case-insensitive.
Option Compare Text
Imports System.IO
Imports ZenvaLio
Imports ZenlaTo.DifusoresComun
Imports belvovia.datos
Imports belvovia.datos.Usuario.Pefiles.Aplicaciones
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion.Parametro
Imports belvovia.datos.Aplicacion
Imports System.Resources
Imports belvovia.datos.Usuario
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores

Public Class frmQA
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Created in Load from `_idioma` and the form name; IniCmbTemperatura and CargarIdiomas read
    ''' its list, so both need Load to have set it first.
    ''' </summary>
    Protected idiomaForm As clsIdiomas
    Protected cosas As New Global.belvovia.catalogo.cosas.clsCosas
    ''' <summary>
    ''' Store of chosen rows: double-clicking a grid row adds to it, and the tsAlmacen button opens
    ''' it only when it already has rows.
    ''' </summary>
    Protected almacenQA As New clsDIFalmacen(superFrm.idioma)
    ''' <summary>
    ''' Replaced by a fresh instance in Load and again at the start of every Calcula, so limits and
    ''' results always come from the model built for the current run.
    ''' </summary>
    Protected iModel As ZenlaTo.Difusores.IQA = New ZenlaTo.Difusores.clsQA
    ''' <summary>
    ''' Rules that lockCajas applies: each item names a target box (CUADRO) and the comma-separated
    ''' boxes it follows from (FUNCION). "QA-K" is used for temperature F and "QA-I" otherwise.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("QA-K").OrderBy(Function(o) o.CUADRO).ToList
    ''' <summary>
    ''' Filled once by chargeTxtList with the pnCalculo input boxes; unlockAll and isLockAny work on
    ''' this list.
    ''' </summary>
    Protected allTxt As New List(Of controles.mCaja)
    ''' <summary>
    ''' Replaced wholesale by Calcula with the model results; its DefaultView carries the sort from
    ''' actDatos and the filter chain from FILTRO.
    ''' </summary>
    Private dtModels As New DataTable
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    ''' <summary>
    ''' Pos1 through precio come from the caller and seed the project line editor in GrabarLinea; a
    ''' nonzero linProyecto means an existing project line is being edited.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    ''' <summary>
    ''' Row used to prefill the form once; Load passes it to lanzame and then deletes it.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Calling form: lanzame acts only when its Name is "frmProyecto", and GrabarLinea passes it to
    ''' revisaLP.
    ''' </summary>
    Private llamado As Form
    Private miNW As Integer = 0
    ''' <summary>
    ''' Product code set by lanzame, read once by Calcula and then cleared, so later runs fall back
    ''' to codigoOn.
    ''' </summary>
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    ''' <summary>
    ''' L value from a prefill row; Calcula sends it once and resets it to 0, so every later
    ''' recalculation sends L = 0.
    ''' </summary>
    Private miL As Integer = 0
    Private kTabControles As String() = {"txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Images keyed by the execution value (H, R, V) and by "C", "Cx", "Q" and "Qx"; checkPic looks
    ''' them up here.
    ''' </summary>
    Protected rm As New ResourceManager("belvovia.catalogo.resQA", My.Application.GetType().Assembly)
    Private _idioma As String = superFrm.idioma

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Only stores the caller's values; nothing is applied until Load runs lanzame on datosIni and
    ''' GrabarLinea reads the rest.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub

    ''' <summary>
    ''' Order matters: chargeTxtList must fill `allTxt` before resetForm unlocks the boxes, and
    ''' `idiomaForm` must exist before resetForm fills the temperature combo with translated labels.
    ''' </summary>
    Private Sub frmQA_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            ' Linear takes precedence when both BIM flags are set; with neither flag set, the BIM
            ' controls are hidden.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            ' Set before `clsIdiomas` is built, because the form name is passed to it.
            Me.Name = "frmQA"
            chargeTxtList()
            'Modelos
            iModel = New ZenlaTo.Difusores.clsQA
            iModel.Idioma = _idioma
            Me.cuadros = iModel.cuadroFn("QA-K").OrderBy(Function(o) o.CUADRO).ToList

            'Idioma
            spcGrande.Panel2MinSize = 240
            idiomaForm = New clsIdiomas(_idioma, Me.Name)

            'Lanza Idioma
            CargarIdiomas()

            'Capas
            iniciaCapas(spcGrande.Panel1)

            'Lanza botonera
            Botonera.VB_Load()

            'Tuning TAB
            MyBase.Tabulame(kTabControles)

            resetForm()

            'Help
            Call Navegar(String.Format("{0}HELP\{1}.mht", superFrm.rutaGaleria, "QA"))
            ' Deleting the row after use means it is applied to the form only once.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch Ex1 As clsError
            msgError(Ex1)
        Catch Ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    'Idioma local
    Private Sub CargarIdiomas()
        Try
            MyBase.revisaIdioma(Me, idiomaForm.getListadoDT)
            MyBase.revisaTT(Me, idiomaForm.getListadoDT)
            ' The window caption copies the title label after translation, so it shows the
            ' translated text.
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children are checked: every Panel whose Tag is not empty is moved to (4, 22);
    ''' spnImg becomes 729x550 and every other such panel 729x290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctrl As Control In pnl.Controls()
            If TypeOf ctrl Is Panel Then
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(729, 550)
                    Else
                        CType(ctrl, Panel).Size = New Size(729, 290)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Showing the image panel clears Panel2's minimum first, so the splitter can move to 572
    ''' without breaking that minimum. Hiding it moves the splitter to 314 and then fixes Panel2's
    ''' minimum to the remaining width (a 1000-pixel-wide container gives 686), which keeps the
    ''' splitter from moving right.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = (spcGrande.Width() - (spcGrande.SplitterDistance))
        End If
    End Sub
    ''' <summary>
    ''' Shared by three panels; the size is read late-bound from sender, so each panel gets a
    ''' 2-pixel dark-gray frame inset by 1 pixel.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnImg.Paint, spnInicio.Paint, picQA.Paint
        Using borde As New System.Drawing.Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    ''' <summary>
    ''' Overrides the base key handler so that pressing Enter in an input runs a full calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Me.Calcula()
        End If
    End Sub
    ''' <summary>
    ''' Format strings give "0", "0.0" or "0.00". Each Text assignment also fires Txt_TextChanged,
    ''' and the final unlockAll leaves every input enabled.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "QA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' "QA" is the only type offered; Calcula joins it with the execution value to build TIPO.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim mis As New List(Of cmbItems)
            mis.Add(New cmbItems("QA", ""))
            IniCombo(Me.cmbTipo, mis, "")
        Catch ex As Exception
            objError.MsgAnexo = "QA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Defaults to H; any error while filling the combo is swallowed.
    ''' </summary>
    Public Sub IniCmbEjecucion()
        Try
            Dim mis As New List(Of cmbItems)
            mis.Add(New cmbItems("H", ""))
            mis.Add(New cmbItems("R", ""))
            mis.Add(New cmbItems("V", ""))
            IniCombo(Me.cmbEjecucion, mis, "H")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Changing the execution swaps the three illustrations; errors are ignored.
    ''' </summary>
    Private Sub cmbEjecucion_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Try
            Me.checkPic()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The NW list comes from the model, and the displayed text starts at "0".
    ''' </summary>
    Public Sub IniCmbNWs()
        Try
            Me.cmbNW.Items.Clear()
            Me.cmbNW.Items.AddRange(iModel.NWs)
            Me.cmbNW.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "DBB"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Each click moves to the next entry and wraps from the last to the first; with 3 items, index
    ''' 2 goes to 0. Changing SelectedIndex also fires lst_SelectedIndexChanged, so limitesForm runs
    ''' again there.
    ''' </summary>
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstNW.Click
        If (sender.SelectedIndex + 1) = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub
    Private Sub lst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstNW.SelectedIndexChanged
        Call limitesForm()
    End Sub
    Public Sub IniCmbTemperatura()
        Try
            Dim mis As New List(Of cmbItems)
            mis.Add(New cmbItems("F", MyBase.IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            mis.Add(New cmbItems("I", MyBase.IdiomaObj("btnIsotermo", idiomaForm.getListadoDT)))
            IniCombo(Me.cmbTemperatura, mis, "F")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Switching temperature reloads the lock rules and then rechecks the input groups, so locks
    ''' are recomputed under the new rules; errors are ignored.
    ''' </summary>
    Private Sub cmbTemperatura_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTemperatura.SelectedValueChanged
        Try
            Me.cuadros = iModel.cuadroFn("QA-" & If(cmbTemperatura.SelectedValue.Equals("F"), "K", "I")).OrderBy(Function(o) o.CUADRO).ToList
            checkVar()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The ATK group is first passed False and passed True again only for temperature F. After
    ''' that, each hidden box is zeroed so it cannot feed validation or locks, and each visible box
    ''' reruns Txt_TextChanged so the locks match the current rules.
    ''' </summary>
    Public Sub checkVar()
        Dim espSt As String() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim espTs As String() = {"lblVmax", "lblVmax_U", "txtVMAX", "rVmax"}
        Dim espMk As String() = {"lblAtK", "lblAtK_U", "txtATK", "rAtK"}
        Dim espTv As String() = {"lblTv", "txtTv", "rTv"}
        Me.saCam(espSt, True)
        Me.saCam(espTs, True)
        Me.saCam(espMk, False)
        Me.saCam(espTv, True)
        If Me.cmbTemperatura.SelectedValue = "F" Then
            Me.saCam(espMk, True)
        End If
        If Me.txtX.Visible = False Then
            Me.txtX.Text = Format(0, "#0.00")
        Else
            Txt_TextChanged(txtX, System.EventArgs.Empty)
        End If
        If Me.txtVMAX.Visible = False Then
            Me.txtVMAX.Text = Format(0, "#0.00")
        Else
            Txt_TextChanged(txtVMAX, System.EventArgs.Empty)
        End If
        If Me.txtATK.Visible = False Then
            Me.txtATK.Text = Format(0, "#0.0")
        Else
            Txt_TextChanged(txtATK, System.EventArgs.Empty)
        End If
        If Me.txtTV.Visible = False Then
            Me.txtTV.Text = Format(0, "#0.00")
        Else
            Txt_TextChanged(txtTV, System.EventArgs.Empty)
        End If
    End Sub
    ''' <summary>
    ''' H and V share the "C" and "Qx" images, while R uses "Cx" and "Q"; the main picture is keyed
    ''' directly by the execution value.
    ''' </summary>
    Public Sub checkPic()
        Me.picQA.Image = rm.GetObject(Me.cmbEjecucion.SelectedValue)
        Select Case Me.cmbEjecucion.SelectedValue
            Case "V"
                Me.picC.Image = rm.GetObject("C")
                Me.picQ.Image = rm.GetObject("Qx")
            Case "H"
                Me.picC.Image = rm.GetObject("C")
                Me.picQ.Image = rm.GetObject("Qx")
            Case "R"
                Me.picC.Image = rm.GetObject("Cx")
                Me.picQ.Image = rm.GetObject("Q")
        End Select
    End Sub
    ''' <summary>
    ''' Compared in upper case, so any capitalisation of the argument matches. Linear mode also
    ''' hides the comfort, project, store and document buttons; Trimble mode only adds the BIM
    ''' button and label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                Me.tsBIM.Visible = True
                Me.tsConfor.Visible = False
                Me.tsProyecto.Visible = False
                Me.tsAlmacen.Visible = False
                Me.tsDocumentos.Visible = False
                Me.lblBIMPlenum.Visible = True
                Me.lblBIMPlenum.Text = Me.SacaError("992", superFrm.textosTB)
            Case "Trimble".ToUpper
                Me.tsBIM.Visible = True
                Me.lblBIMPlenum.Visible = True
                Me.lblBIMPlenum.Text = Me.SacaError("992", superFrm.textosTB)
            Case Else
                Me.tsBIM.Visible = False
                Me.lblBIMPlenum.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name. Row actions need both rows and a current grid row,
    ''' and they map the grid index through DefaultView because the grid is bound to the sorted,
    ''' filtered view rather than to the table order.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Dim Id As String = e.ClickedItem.Name

            Select Case Id
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso Me.dgModels.CurrentRow IsNot Nothing Then
                        shootQA(dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Me.Calcula()
                Case "tsReset"
                    Me.resetForm()
                Case "tsFiltroSi"
                    Me.FiltroSi()
                Case "tsFiltroNo"
                    Me.FILTRO()
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso Me.dgModels.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso Me.dgModels.CurrentRow IsNot Nothing Then
                        InformaQA(dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsAlmacen"
                    If almacenQA.getAlmacen.Rows.Count > 0 Then
                        Me.miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim docs As New frmDocumentos("QA")
                    docs.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch Ex1 As clsError
            msgError(Ex1)
        Catch Ex As Exception
            objError.MsgAnexo = "QA"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Collects the same "txt" boxes as chargeTxtList and opens the limits viewer as a child of
    ''' this form's parent; "Z" matches the Aire value that Calcula sends.
    ''' </summary>
    Public Sub showlimits()
        Dim txtAll As New List(Of controles.mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                txtAll.Add(ctrl)
            End If
        Next
        Dim fl As New frmLimitesNew(txtAll, "QA", "Z")
        fl.MdiParent = Me.ParentForm
        fl.Show()
    End Sub
    ''' <summary>
    ''' Clears results and filters, then rebuilds inputs and combos; filling the temperature combo
    ''' fires its change handler, which reloads the rules. The start panel is shown through its Tag,
    ''' the grid is unbound with Nothing, and the limits are refreshed from the current model.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        Me.dgModels.Refresh()
        Me.msjTotal.Text = ""
        Me.msjFiltro.Text = ""
        Me.FILTRO()
        Me.iniValues()
        Me.IniCmbTipo()
        Me.IniCmbEjecucion()
        Me.IniCmbNWs()
        Me.IniCmbTemperatura()
        Me.Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        Call limitesForm()
    End Sub
    ''' <summary>
    ''' The sheet opens only after the code dialog in codeRefresh is confirmed; a cancel does
    ''' nothing.
    ''' </summary>
    Private Sub InformaQA(ByVal Lin As System.Data.DataRow)
        Try
            If codeRefresh(Lin, _nwCode) Then
                Dim ficha As New frmFichaDifusorCompleta(Lin, "QA")
                ficha.Show()
                ficha.BringToFront()
                ficha.Focus()
            End If
        Catch Ex1 As clsError
            msgError(Ex1)
        Catch Ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Requires a valid active project: an invalid ID is reset to 0, and the user is warned and
    ''' offered the project dialog. If still no project is open, nothing is saved. Errors are
    ''' rethrown so menu_ItemClicked shows them.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As System.Data.DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim Avi As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                Avi.ShowDialog()
                Avi.Dispose()
                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then 'si no ha abierto proyecto no puede incluir linea
                    Exit Sub
                End If
            End If

            ' The row for the code dialog is taken again from the current grid row, which matches
            ' Lin when the call comes from the menu.
            Dim _lin = dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row
            If codeRefresh(_lin, _nwCode) Then
                ' The project line is locked for the whole edit; the inner Finally releases the
                ' lock even if the dialog or the save fails.
                If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                    Try
                    Dim mCod As String = Lin("CODIGO")
                    Dim mTxt As String = Lin("TEXTO")
                    ' The caller's price is used only when an existing line is being edited;
                    ' otherwise the editor starts at 0.
                    Dim mPre As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                    Using objFicha As New frmProyectoLinea(Pos1, Pos2, mCod, mTxt, Observa, Unidades, mPre, False, "QA", Lin)
                    objFicha.ShowDialog()
                    If objFicha.estado Then
                        ' When editing an existing line, a Yes to the prompt releases that line
                        ' and sets linProyecto to 0, so FichaLin receives 0 instead of the
                        ' original line number.
                        If linProyecto <> 0 Then
                            Using Avi As New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
                                Avi.ShowDialog()
                                If Avi.DialogResult = DialogResult.Yes Then
                                    modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                    linProyecto = 0
                                End If
                            End Using
                        End If
                        ' Saves the editor fields plus the whole result row serialised by filaXML,
                        ' then calls revisaLP with the calling form.
                        modLineas.FichaLin(linProyecto, frmContainer.ProActID, objFicha.txtPos1.Text, objFicha.txtPos2.Text,
                            objFicha.txtArticulo.Text, objFicha.txtDescripcion.Text, objFicha.txtUnidades.Text, objFicha.txtPrecio.Text,
                            "QA", objFicha.txtObservaciones.Text, "", varios.filaXML(Lin), "", objFicha.comercialXML)
                        Call modLineas.setLinea(linProyecto)
                        Call Me.cosas.revisaLP(Me, llamado)
                    End If
                    End Using
                    Finally
                    Call modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                    End Try
                Else
                    MyBase.msgError(SacaError("930", superFrm.textosTB))
                End If
            End If
        Catch Ex1 As clsError
            ' Non-clsError failures are wrapped in objError so callers only see clsError.
            Throw Ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza()
        Try
            Dim cnfF As New frmComfort
            cnfF.Show()
            cnfF.Focus()
        Catch Ex1 As clsError
            msgError(Ex1)
        Catch Ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the old results and calls Refresh so the "working" message paints before the
    ''' calculation. If fichaRevisada throws, nothing is calculated and the message shown is the
    ''' validation error.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            Me.msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Me.Refresh()
            iModel = New ZenlaTo.Difusores.clsQA
            iModel.Idioma = _idioma
            Me.fichaRevisada()
            ' For example, type QA with execution R gives TIPO "QA-R".
            iModel.TIPO = Me.cmbTipo.SelectedValue & "-" & Me.cmbEjecucion.SelectedValue
            iModel.NW = Me.cmbNW.SelectedItem
            ' With no list selection (index -1), 0 is sent.
            iModel.NWx = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
            iModel.L = miL
            miL = 0
            iModel.Aire = "Z"
            iModel.Temperatura = Me.cmbTemperatura.SelectedValue
            iModel.VZU = Me.txtVZU.Text
            iModel.LWA = Me.txtLWA.Text
            iModel.APT = Me.txtAPT.Text
            iModel.X = Me.txtX.Text
            iModel.Vmax = Me.txtVMAX.Text
            iModel.Atok = Me.txtATK.Text
            iModel.Tv = Me.txtTV.Text

            ' A code from a prefill row wins once; otherwise the default from codigoOn is sent.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""

            iModel.misModelos()
            ' The filter string is taken from the old view before the table is replaced, so the
            ' user's filter chain can be reapplied to the new results; when rFiltro returns False,
            ' the filter text and the view filter are cleared.
            Dim rf = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos

            If Not rFiltro(rf, dtModels) Then
                Me.msjFiltro.Text = ""
                Call FILTRO()
            End If

            ' The count is of the filtered view. With no rows at all, the exception skips
            ' actDatos, so the grid keeps its previous binding.
            Me.msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
            If dtModels.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            End If
            actDatos(dgModels, dtModels)
        Catch Ex1 As clsError
            msgError(Ex1)
        Catch Ex As Exception
            objError.MsgAnexo = "QA"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the BIM data point from the row after the code dialog confirms; AirThrow is always
    ''' "intake". Without geometry lines or limits, only a notice is shown.
    ''' </summary>
    Private Sub shootQA(ByVal l As DataRow)
        Try
            If codeRefresh(l, _nwCode) Then

                Dim dPoint As New QADataPointDTO
                dPoint.Type = l("CODIGO")
                dPoint.NW = l("NW")
                dPoint.AirThrow = "intake"
                dPoint.L = l("L")
                dPoint.AirFlow = l("VZU")
                dPoint.PressureLoss = l("APT")
                dPoint.SoundLevel = l("LWA")

                Dim SLbim As New QABimService With {
                                                        .withBIMTrimble = superFrm.withBIMTrimble,
                                                        .idioma = superFrm.idioma,
                                                        .dPoint = dPoint
                                                     }
                If Not SLbim.HasGEOLines Or Not SLbim.HasLimits Then
                    MsgBox("Not available BIM data for this product")
                Else
                    Try
                        ' The export is saved to the temp folder and then sent out with the Linear
                        ' flag. Any failure whose message contains "BIM" is reported as a data
                        ' problem; every other failure is reported as a communication problem.
                        Dim bimRes = SLbim.CreateExport(SLbim.dPoint.Type)
                        ServicioGlobal.saveBIMtest(SLbim.dPoint.Type, bimRes, rutaTemp)
                        ServicioGlobal.OutBIM(bimRes, superFrm.withBIMLinear)
                    Catch ex As Exception
                        If ex.Message.Contains("BIM") Then
                            MsgBox("Data BIM problems for this product")
                        Else
                            MsgBox("Net PIPE Communication problems")

                        End If
                    End Try

                End If

            End If
        Catch Ex1 As clsError
            msgError(Ex1)
        Catch Ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts by the TIPO, NW and L columns only when there are rows, rebuilds the columns with
    ''' Estilo and then binds; passing Nothing unbinds the grid.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As System.Data.DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Also serves as the list of columns FiltroSi may filter on, and is passed to miStilo.
    ''' </summary>
    Private misFiltros As String() = {"TIPO", "NW", "L"}
    ''' <summary>
    ''' TIPO, NW, L, VZU, APT and LWA columns are always built; X, VMAX, ATOK and TV columns appear
    ''' only when their input box is marked visibleGrid. Columns are then fitted to the panel width
    ''' less 8.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 30, True, controles.alin.Centro, "", True, True, Nothing, "", False)
        Dim colNW As New controles.miCol(df, "NW", "NW", 20, True, controles.alin.Centro, "mm", True, True, Nothing, "", False)
        Dim colL As New controles.miCol(df, "L", "L", 20, True, controles.alin.Centro, "mm", True, True, Nothing, "", False)
        Dim colVzu As New controles.miCol(df, "VZU", "Vzu", 30, False, controles.alin.Derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.Derecha, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)

        If txtX.visibleGrid Then
            Dim colX As New controles.miCol(df, "X", "x", 30, False, controles.alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid Then
            Dim colVmax As New controles.miCol(df, "VMAX", "Vmax", 30, False, controles.alin.Derecha, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid Then
            Dim colAtk As New controles.miCol(df, "ATOK", "ΔtK", 30, False, controles.alin.Derecha, "[k]", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid Then
            Dim colTv As New controles.miCol(df, "TV", "TV", 30, False, controles.alin.Derecha, "", True, False, Nothing, "", False)
        End If
        df.reCol(spcGrande.Panel2.Width - 8)
    End Sub
    ''' <summary>
    ''' Any failure, such as no current row, is ignored.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count > 0 Then
                Call CARGAFICHA(dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Header cells (index -1) are ignored, and the store is not offered in Linear BIM mode; the
    ''' row is added only after the user confirms.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not superFrm.withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim Msj As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                Msj.ShowDialog()
                If Msj.DialogResult = DialogResult.Yes Then
                    almacenQA.cargaUno(dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row)
                End If
                Msj.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' CInt rounds halves to even, so 152.5 shows as 152 and 153.5 as 154. Optional values equal to
    ''' 0 are shown blank rather than as 0.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As System.Data.DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")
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
            If CDbl(Lin("ATOK")) = 0 Then
                rAtk.Text = ""
            Else
                rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            End If
            If CDbl(Lin("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If
        Catch Ex1 As clsError
            Throw Ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' A missing help file navigates to an empty address instead of raising an error.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            If System.IO.File.Exists(file) Then
                Me.visorHtml.Navigate(file)
            Else
                Me.visorHtml.Navigate("")
            End If
        Catch Ex1 As clsError
            msgError(Ex1)
        Catch Ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Limits are refreshed first because Calcula has just replaced the model. Only nonzero boxes
    ''' are range-checked; the first one out of range gets focus, and its limit text goes into the
    ''' error.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            Call limitesForm()
            If Me.txtVZU.Text <> 0 Then
                If Not Me.txtVZU.LimitesMira(0, 0, False) Then
                    Me.txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtVZU.limiteText))
                End If
            End If
            If Me.txtLWA.Text <> 0 Then
                If Not Me.txtLWA.LimitesMira(0, 0, False) Then
                    Me.txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtLWA.limiteText))
                End If
            End If
            If Me.txtAPT.Text <> 0 Then
                If Not Me.txtAPT.LimitesMira(0, 0, False) Then
                    Me.txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtAPT.limiteText))
                End If
            End If

            If Me.txtX.Text <> 0 Then
                If Not Me.txtX.LimitesMira(0, 0, False) Then
                    Me.txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtX.limiteText))
                End If
            End If
            If Me.txtVMAX.Text <> 0 Then
                If Not Me.txtVMAX.LimitesMira(0, 0, False) Then
                    Me.txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtVMAX.limiteText))
                End If
            End If
            If Me.txtATK.Text <> 0 Then
                If Not Me.txtATK.LimitesMira(0, 0, False) Then
                    Me.txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtATK.limiteText))
                End If
            End If
            If Me.txtTV.Text <> 0 Then
                If Not Me.txtTV.LimitesMira(0, 0, False) Then
                    Me.txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtTV.limiteText))
                End If
            End If
            ' All-zero inputs are rejected. Otherwise at least one box must be locked by
            ' lockCajas, meaning enough values were entered to fix another one; if none is locked,
            ' the same message is raised.
            If Me.txtVZU.Text = 0 And Me.txtAPT.Text = 0 And Me.txtLWA.Text = 0 And Me.txtX.Text = 0 And Me.txtVMAX.Text = 0 And Me.txtATK.Text = 0 And Me.txtTV.Text = 0 Then
                Me.txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            Else
                If Not isLockAny(allTxt) Then
                    Throw New Exception(SacaError("5210", superFrm.textosTB))
                End If
            End If

        Catch Ex1 As clsError
            Throw Ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Each limit pair from the model holds the minimum at index 0 and the maximum at index 1.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Me.txtVZU.limiteMinimo = iModel.VZULim(0)
            Me.txtVZU.limiteMaximo = iModel.VZULim(1)
            Me.txtLWA.limiteMinimo = iModel.LwaLim(0)
            Me.txtLWA.limiteMaximo = iModel.LwaLim(1)
            Me.txtAPT.limiteMinimo = iModel.AptLim(0)
            Me.txtAPT.limiteMaximo = iModel.AptLim(1)
            Me.txtX.limiteMinimo = iModel.XLim(0)
            Me.txtX.limiteMaximo = iModel.XLim(1)
            Me.txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            Me.txtVMAX.limiteMaximo = iModel.VmaxLim(1)
            Me.txtATK.limiteMinimo = iModel.AtkLim(0)
            Me.txtATK.limiteMaximo = iModel.AtkLim(1)
            Me.txtTV.limiteMinimo = iModel.TvLim(0)
            Me.txtTV.limiteMaximo = iModel.TvLim(1)
        Catch Ex1 As clsError
            Throw Ex1
        Catch Ex As Exception
            objError.Excepcion = Ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Outside a project, an already open QA store window is brought back instead of opening a
    ''' second one, and a new one is opened as a child window in mode 0. Inside a project, the store
    ''' opens modally in mode 9.
    ''' </summary>
    Public Sub miAlmacen()
        Dim tabla As DataTable
        If Proyecto = 0 Then
            For Each frm As Form In Me.MdiParent.MdiChildren
                If TypeOf frm Is frmAlmDif AndAlso CType(frm, frmAlmDif).miProducto = "QA" Then
                    Dim almAbierto As frmAlmDif = CType(frm, frmAlmDif)
                    almAbierto.Show()
                    almAbierto.Focus()
                    almAbierto.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            tabla = almacenQA.getAlmacen
            Dim almNuevo As New frmAlmDif(tabla, "QA", 0)
            almNuevo.MdiParent = Me.ParentForm
            almNuevo.Show()
            almNuevo.Focus()
            Exit Sub
        End If
        tabla = almacenQA.getAlmacen
        Dim almProyecto As New frmAlmDif(tabla, "QA", 9)
        almProyecto.ShowDialog()
        almProyecto.Focus()
        almProyecto.Dispose()
    End Sub

    ''' <summary>
    ''' An empty value clears the whole filter and its text; otherwise the clause is ANDed onto the
    ''' existing one. For example, "NW=200" plus "L=300" becomes "NW=200 AND L=300", and the total
    ''' is recounted.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                Me.msjFiltro.Text = ""
                Me.dtModels.DefaultView.RowFilter = ""
            Else
                If Me.dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                Me.dtModels.DefaultView.RowFilter &= Valor
                Me.msjFiltro.Text &= Texto
            End If
            Me.msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), Me.dtModels.DefaultView.Count)
        Catch Ex As Exception
            msgError(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Filters on the current cell only for the TIPO, NW and L columns, and only once per column.
    ''' The " AND " prefix lets the first clause match the same test.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then
                Exit Sub
            End If
            Dim CellValue As String = ""
            Dim CellText As String = ""

            Dim col = Me.dgModels.CurrentCell
            Dim ColCode = col.DataGridView.Columns(col.ColumnIndex).Name
            Dim ColText = col.DataGridView.Columns(col.ColumnIndex).HeaderText
            Dim Exists As Boolean = Array.Exists(misFiltros, Function(x) x = ColCode)
            If Exists AndAlso Not (" AND " & Me.dtModels.DefaultView.RowFilter).Contains(" AND " & ColCode & "=") Then
                ' Strings are quoted with inner quotes doubled, giving TIPO='QA-H'; numbers use
                ' the invariant culture, so decimals use a point: NW=200.
                If col.ValueType.Name = "String" Then
                    CellValue = String.Format("{0}='{1}'", ColCode, Convert.ToString(col.Value).Replace("'", "''"))
                Else
                    CellValue = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", ColCode, col.Value)
                End If
                CellText = String.Format("{0}={1} ", ColText, col.Value)
            End If
            If CellValue <> "" Then
                Call FILTRO(CellValue, CellText)
            End If
        Catch Ex As Exception
            msgError(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only rows coming from frmProyecto are applied; any other caller leaves the form at its
    ''' defaults. Any error is shown to the user; a row with missing columns leaves the form
    ''' partly filled.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                ' Rows with xTipo carry their execution and product code directly; other rows map
                ' TIPO QV, QH or QR to type QA with execution V, H or R, and any other TIPO leaves
                ' the combos unchanged.
                If l.Table.Columns.Contains("xTipo") Then
                    Me.cmbTipo.SelectedValue = l("xTipo")
                    Me.cmbEjecucion.SelectedValue = l("xEjecucion")
                Else
                    Select Case l("TIPO").ToString
                        Case "QV"
                            Me.cmbTipo.SelectedValue = "QA"
                            Me.cmbEjecucion.SelectedValue = "V"
                        Case "QH"
                            Me.cmbTipo.SelectedValue = "QA"
                            Me.cmbEjecucion.SelectedValue = "H"
                        Case "QR"
                            Me.cmbTipo.SelectedValue = "QA"
                            Me.cmbEjecucion.SelectedValue = "R"
                    End Select

                End If

                Me.cmbNW.SelectedItem = l("NW").ToString
                Me.cmbTemperatura.SelectedValue = l("TEMPERATURA")
                miL = l("L").ToString
                ' Each Text assignment fires lockCajas, so a box locked by the values filled
                ' before it stays disabled and is skipped here.
                If Me.txtVZU.Enabled Then
                    ' VZU is shown with thousands separators, unlike the other boxes.
                    Me.txtVZU.Text = Format(CType(l("VZU").ToString, Integer), "#,##0")
                End If
                If Me.txtLWA.Enabled Then
                    Me.txtLWA.Text = Format(CType(l("LWA").ToString, Integer), "#0")
                End If
                If Me.txtAPT.Enabled Then
                    Me.txtAPT.Text = Format(CType(l("APT").ToString, Integer), "#0")
                End If
                If Me.txtX.Enabled Then
                    Me.txtX.Text = Format(CType(l("X").ToString, Double), "#0.00")
                End If
                If Me.txtVMAX.Enabled Then
                    Me.txtVMAX.Text = Format(CType(l("VMAX").ToString, Double), "#0.00")
                End If
                If Me.txtATK.Enabled Then
                    Me.txtATK.Text = Format(CType(l("ATOK").ToString, Double), "#0.0")
                End If

                If Me.txtTV.Enabled Then
                    Me.txtTV.Text = Format(CType(l("TV").ToString, Double), "#0.00")
                End If

                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                _nwCode = False

                Me.BringToFront()
                ' The values set above (miL, miNwCode) are used once by this calculation.
                Me.Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Also called directly by checkVar with an empty EventArgs to recompute locks.
    ''' </summary>
    Private Sub Txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTV.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtVZU.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            ' Clears every lock before recomputing them, so locks from earlier values do not
            ' survive. Non-numeric text other than an empty box leaves the current
            ' locks as they are.
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' For each rule, the target box "txt" &amp; CUADRO is disabled when it is empty, still
    ''' enabled, and every box in FUNCION is nonzero or already disabled. For example, a rule with
    ''' CUADRO APT and FUNCION "VZU,LWA" locks APT once VZU and LWA hold values.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each Item As objCuadroFn In cuadros
                Dim txtFn As New List(Of String)(Item.FUNCION.Split(","))
                Dim txt As controles.mCaja = FormCtrlByName("txt" & Item.CUADRO)
                If txt.valorNumerico = 0 And txt.Enabled Then
                    Dim lck As Boolean = True
                    For Each fn As String In txtFn
                        Dim box As controles.mCaja = FormCtrlByName("txt" & fn)
                        lck = lck And (box.valorNumerico <> 0 Or Not box.Enabled)
                    Next
                    If lck Then
                        txt.Enabled = False
                        ' Restarts the scan because the box just disabled may complete another
                        ' rule; each restart disables one more box, so the depth is bounded by the
                        ' number of boxes.
                        Call lockCajas()
                    End If
                End If
            Next
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Takes only direct children of pnCalculo; calling it again would add the same boxes a second
    ''' time.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                allTxt.Add(ctrl)
            End If
        Next
    End Sub
    Public Sub unlockAll(cajas As List(Of controles.mCaja))
        For Each caja In cajas
            caja.Enabled = True
        Next
    End Sub

    Public Function isLockAny(cajas As List(Of controles.mCaja)) As Boolean
        For Each caja In cajas
            If Not caja.Enabled Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Default product code: with execution H it gives "QA-H-0000-0000-SV-0000-GD0-DV0". It returns
    ''' Nothing if the combo cannot be read.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", "QA", Me.cmbEjecucion.SelectedValue, "0000", "0000", "SV", "0000", "GD0", "DV0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Shows the code dialog for the row and returns True only when that dialog reports a confirmed
    ''' state; a cancel or any error returns False.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try
            Using difQa = New frmQAcode(l)
                difQa.ShowDialog()
                If Not difQa.estado Then
                    Throw New Exception
                End If
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Class
