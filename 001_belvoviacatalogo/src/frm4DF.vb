Option Compare Text
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.calculos
Imports BELVOVIA.Calculators.Difusores.DTO
Imports System.IO
Imports ZenlaTo

Public Class frm4DF
    Inherits frmBaseA

#Region "VARIABLES DE INTERFASE"
    ''' <summary>
    ''' Chaining to Me.New() runs InitializeComponent before the model string is stored, so the
    ''' designer controls exist before any field is set.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Built with the language value current when the form object is created, not when it loads; it
    ''' holds the rows added by double-clicking the grid and is the source for miAlmacen.
    ''' </summary>
    Protected almacen4DF As New clsDIFalmacen(idioma)
    Protected IModel As Difusores.IDifusores = New Difusores.cls4DF
    ''' <summary>
    ''' Each entry names one input box (CUADRO) and a comma list of boxes (FUNCTION) that determine
    ''' it; lockCajas walks this list. Load rebuilds both IModel and Cuadros once the language has
    ''' been set.
    ''' </summary>
    Protected Cuadros As List(Of DifusoresComun.objCuadroFn) = IModel.cuadroFn("4DF")
    ''' <summary>
    ''' Filled once by chargeTxtList during Load. iniValues, txt_TextChanged and fichaRevisada all
    ''' work on this list, so it must be filled before resetForm runs.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)
    ''' <summary>
    ''' Result table. Calcula replaces the object on each run, so code that needs the old row filter
    ''' must read it before the replacement. The grid is bound to its DefaultView, which holds the
    ''' sort set in actDatos and the RowFilter built by FILTRO.
    ''' </summary>
    Private dtModels As New DataTable
    Private miModelo As String = ""
    ''' <summary>
    ''' One-shot NW value: lanzame sets it, Calcula passes it to the model and resets it to 0
    ''' straight away, so only the first calculation after a restore uses it.
    ''' </summary>
    Private miNW As Integer = 0
    ''' <summary>
    ''' One-shot code: an empty value makes Calcula fall back to codigoOn; Calcula empties it after
    ''' use.
    ''' </summary>
    Private miNwCode As String = ""
    ''' <summary>
    ''' Passed as the nwcode argument of codeRefresh by Informa4DF and GrabarLinea; lanzame sets it
    ''' to False.
    ''' </summary>
    Private _nwCode As Boolean = False
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    ''' <summary>
    ''' Pos1, Pos2, Observa, Unidades and precio only prefill frmProyectoLinea in GrabarLinea. A
    ''' nonzero linProyecto marks an existing project line to edit, and only then is precio carried
    ''' into the dialog.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow
    Private llamado As Form
    ''' <summary>
    ''' Handed to Tabulame during Load.
    ''' </summary>
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Holds the images "4DF", "I" and "Ix" used by Load and checkPic.
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager("belvovia.catalogo.res4DF", My.Application.GetType().Assembly)
    ''' <summary>
    ''' Used three ways: as the DefaultView sort order in actDatos ("TIPO,NW"), as the argument to
    ''' miStilo in Estilo, and as the only columns FiltroSi accepts.
    ''' </summary>
    Private misFiltros() As String = {"TIPO", "NW"}
    Private _idioma As String = idioma
    ''' <summary>
    ''' Constructor for reopening a stored row; the row is not applied here but in Load, once the
    ''' controls and combos exist.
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
    Public Sub New()
        ' Llamada necesaria para el Diseñador
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
#End Region
#Region "EVENTOS DE INTERFASE"
    ''' <summary>
    ''' Order matters: Me.Name is set before clsIdiomas receives it, idiomaForm must exist before
    ''' CargarIdiomas and the combo builders that read its list, chargeTxtList must fill allTxt
    ''' before resetForm unlocks it, and resetForm must set the combos before lanzame overwrites
    ''' them.
    ''' </summary>
    Private Sub frm4DF_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' A Linear setting takes precedence over Trimble; with neither flag set, the empty
            ' string hides the BIM item.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frm4DF"
            chargeTxtList()
            IModel = New Difusores.cls4DF
            IModel.Idioma = _idioma
            Cuadros = IModel.cuadroFn("4DF")
            spcGrande.Panel2MinSize = 240
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            pic4DF.Image = CType(rm.GetObject("4DF"), Drawing.Bitmap)
            Navegar(rutaGaleria & "HELP\4DF.mht")
            ' The restored row is deleted from its table after use, so it is applied once.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "4DF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Stacks every tagged panel at the same point so Botonera can switch between them. Under VB
    ''' comparison an untagged panel (Nothing or "") compares equal to "" and is skipped. The image
    ''' panel gets 550 px of height, the others 290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        Dim drw As Control
        For Each drw In pnl.Controls
            If TypeOf drw Is Panel AndAlso CType(drw, Panel).Tag <> "" Then
                CType(drw, Panel).Location = New Point(4, 22)
                If CType(drw, Panel).Name = "spnImg" Then
                    CType(drw, Panel).Size = New System.Drawing.Size(729, 550)
                Else
                    CType(drw, Panel).Size = New System.Drawing.Size(729, 290)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Showing the image panel widens Panel1 to 572; hiding it returns to 314. The minimum size is
    ''' lowered before the splitter grows and raised only after it shrinks, so the two values stay
    ''' compatible at every step.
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
    ''' Shared by four controls; sender is late-bound, so Width and Height are read from whichever
    ''' control raised Paint.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint, pic4DF.Paint, picI.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    ''' <summary>
    ''' Pressing Enter in an input box runs the calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As System.Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
    ''' <summary>
    ''' Each assignment raises TextChanged and rebuilds the locks, so unlockAll runs last to leave
    ''' every box enabled. The format strings only set how many decimals the zero shows.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = CInt(0).ToString("#0")
            txtLWA.Text = CInt(0).ToString("#0")
            txtAPT.Text = CInt(0).ToString("#0")

            txtX.Text = CInt(0).ToString("#0.0")
            txtVMAX.Text = CInt(0).ToString("#0.00")
            txtATK.Text = CInt(0).ToString("#0.0")
            txtXKR.Text = CInt(0).ToString("#0.0")
            txtI.Text = CInt(0).ToString("#0.0")
            txtTV.Text = CInt(0).ToString("#0.00")

            rVzu.Text = CInt(0).ToString("#0")
            rLwa.Text = CInt(0).ToString("#0")
            rApt.Text = CInt(0).ToString("#0")

            rX.Text = CInt(0).ToString("#0.0#")
            rVmax.Text = CInt(0).ToString("#0.00")
            rAtk.Text = CInt(0).ToString("#0.0")
            rXkr.Text = CInt(0).ToString("#0.0")
            rI.Text = CInt(0).ToString("#0.0")
            rTv.Text = CInt(0).ToString("#0.00")
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "4DF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The type combo offers the single value "4DF" with an empty text.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("4DF", ""))
            IniCombo(cmbTipo, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "4DF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' "Z" is the default value; the visible texts come from the form's language list.
    ''' </summary>
    Public Sub IniCmbAire()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            lista.Add(New controles.comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            IniCombo(cmbAire, lista, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "4DF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The values "100" and "0" are passed unchanged to IModel.Compuerta as text.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            lista.Add(New controles.comun.cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))
            IniCombo(cmbCompuerta, lista, "100")
        Catch ex As Exception
            objError.MsgAnexo = "4DF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Updates the flow label, the visible groups, the picture and the box limits. The limits are
    ''' read from the current IModel, which is replaced only by Load and Calcula.
    ''' </summary>
    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub
    ''' <summary>
    ''' Every group is switched off with saCam first and switched back on only for air "Z", so any
    ''' other value leaves all six groups off. A hidden box is then zeroed so it cannot trip
    ''' fichaRevisada or feed a value into Calcula. A visible box re-runs txt_TextChanged so the
    ''' locks reflect the new set of boxes.
    ''' </summary>
    Public Sub checkVar()
        Dim valSKR() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim valVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim valAtk() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim valXkr() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim valI() As String = {"lblI", "txtI", "rI"}
        Dim valTv() As String = {"lblTv", "txtTv", "rTv"}
        saCam(valSKR, False)
        saCam(valVmax, False)
        saCam(valAtk, False)
        saCam(valXkr, False)
        saCam(valI, False)
        saCam(valTv, False)
        If cmbAire.SelectedValue = "Z" Then
            saCam(valSKR, True)
            saCam(valVmax, True)
            saCam(valAtk, True)
            saCam(valXkr, True)
            saCam(valI, True)
            saCam(valTv, True)
        End If
        If Not txtX.Visible Then
            txtX.Text = CInt(0).ToString("#0.0")
        Else : txt_TextChanged(txtX, System.EventArgs.Empty)
        End If
        If Not txtVMAX.Visible Then
            txtVMAX.Text = CInt(0).ToString("#0.00")
        Else : txt_TextChanged(txtVMAX, System.EventArgs.Empty)
        End If
        If Not txtATK.Visible Then
            txtATK.Text = CInt(0).ToString("#0.0")
        Else : txt_TextChanged(txtATK, System.EventArgs.Empty)
        End If
        If Not txtXKR.Visible Then
            txtXKR.Text = CInt(0).ToString("#0.0")
        Else : txt_TextChanged(txtXKR, System.EventArgs.Empty)
        End If
        If Not txtI.Visible Then
            txtI.Text = CInt(0).ToString("#0.0")
        Else : txt_TextChanged(txtI, System.EventArgs.Empty)
        End If
        If Not txtTV.Visible Then
            txtTV.Text = CInt(0).ToString("#0.00")
        Else : txt_TextChanged(txtTV, System.EventArgs.Empty)
        End If
    End Sub
    ''' <summary>
    ''' Picture "I" goes with air "Z"; every other value shows "Ix".
    ''' </summary>
    Public Sub checkPic()
        If cmbAire.SelectedValue = "Z" Then
            picI.Image = CType(rm.GetObject("I"), Drawing.Bitmap)
        Else
            picI.Image = CType(rm.GetObject("Ix"), Drawing.Bitmap)
        End If
    End Sub
    Public Sub controlAire(ByVal zu As Boolean)
        If zu Then
            lblVzu.Text = "Vzu"
        Else : lblVzu.Text = "Vab"
        End If
    End Sub
    ''' <summary>
    ''' Upper-casing both sides makes the match case-insensitive. Linear mode also hides the
    ''' comfort, project, store and documents items; Trimble keeps them and only adds the BIM item
    ''' and label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Dim val = TipoBIM.ToUpper
        Select Case val
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Row actions map the grid's current index through dtModels.DefaultView, because the grid
    ''' shows the sorted, filtered view and its indexes are not table row indexes. Errors thrown by
    ''' the actions, including those rethrown by GrabarLinea, are shown here.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked

        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then
                        shoot4DF(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo" : FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 Then
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then Informa4DF(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                ' The store window opens only when the store already holds rows.
                Case "tsAlmacen" : If almacen4DF.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim nm As New frmDocumentos("4DF")
                    nm.Show()
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Collects the "txt" input boxes of the calculation panel for the limits window. The local
    ''' variable shadows the limitesForm method inside this sub only.
    ''' </summary>
    Public Sub showlimits()
        Dim ctrls As New List(Of mCaja)
        For Each calcCtrl As Control In pnCalculo.Controls
            If TypeOf calcCtrl Is mCaja Then
                If calcCtrl.Name.StartsWith("txt") Then ctrls.Add(CType(calcCtrl, mCaja))
            End If
        Next
        Dim limitesForm As New frmLimitesNew(ctrls, "4DF", "Z")
        limitesForm.MdiParent = Me.ParentForm
        limitesForm.Show()
    End Sub
    ''' <summary>
    ''' Clears results and filter, then resets NW, the inputs and the three combos, shows the start
    ''' panel, unbinds the grid through actDatos with Nothing, and reloads the limits for the reset
    ''' combos.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        miNW = 0
        iniValues()
        IniCmbTipo()
        IniCmbAire()
        IniCmbCompuerta()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub
    ''' <summary>
    ''' The frm4DFcode dialog runs first; if it is cancelled or fails, the sheet is not opened and
    ''' nothing is shown.
    ''' </summary>
    Private Sub Informa4DF(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim nm As Control = New frmFichaDifusorCompleta(l, "4DF")
            nm.Show()
            nm.BringToFront()
            nm.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Needs an active project. An invalid id is cleared, a notice is shown and the project dialog
    ''' opens; if still no project is active, it returns. The line is then locked for the dialog,
    ''' and the Finally block releases it with whatever linProyecto holds by then. If the lock
    ''' fails, an error is shown and nothing is written.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim fm As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                fm.ShowDialog()
                fm.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Articulo As String = Lin("CODIGO")
                Dim Descripcion As String = Lin("TEXTO")
                ' Only an existing line (nonzero linProyecto) keeps its price; a new line starts
                ' at 0.
                Dim precioLinea As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using f As New frmProyectoLinea(Pos1, Pos2, Articulo, Descripcion, Observa, Unidades, precioLinea, False, "4DF", Lin)
                f.ShowDialog()
                If f.estado Then
                    ' For an existing line the user is asked a yes/no question. Yes releases that
                    ' line and sets linProyecto to 0, so FichaLin, setLinea and the Finally unlock
                    ' receive 0 instead of the old line number.
                    If linProyecto Then
                        Using fm As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            fm.ShowDialog()
                            If fm.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' The row is stored as XML through varios.filaXML, beside the edited dialog
                    ' fields and the row's trimmed TIPO.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, f.txtPos1.Text, f.txtPos2.Text, f.txtArticulo.Text, f.txtDescripcion.Text, f.txtUnidades.Text, f.txtPrecio.Text, Lin("TIPO").ToString.Trim, f.txtObservaciones.Text, "", varios.filaXML(Lin), "", f.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            ' Exceptions are rethrown, not shown, so menu_ItemClicked displays them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens the comfort form as a modeless window.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim crw As Control = New frmComfort
            crw.Show()
            crw.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region
#Region "Funciones Propias"
    ''' <summary>
    ''' The old table is cleared and Refresh paints the busy text before the work starts.
    ''' fichaRevisada throws on bad input, which skips everything below. A fresh cls4DF is built on
    ''' every run, so no state carries over between calculations except the one-shot miNW and
    ''' miNwCode, both reset here.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Me.Refresh()
            fichaRevisada()
            IModel = New Difusores.cls4DF
            IModel.Idioma = _idioma
            IModel.TIPO = "4DF"
            IModel.NW = miNW : miNW = 0
            IModel.Aire = cmbAire.SelectedValue
            IModel.Compuerta = cmbCompuerta.SelectedValue
            IModel.VZU = txtVZU.Text
            IModel.LWA = txtLWA.Text
            IModel.APT = txtAPT.Text
            IModel.X = txtX.Text
            IModel.Vmax = txtVMAX.Text
            IModel.Atok = txtATK.Text
            IModel.Xkr = txtXKR.Text
            IModel.I = txtI.Text
            IModel.Tv = txtTV.Text
            IModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn, miNwCode)
            miNwCode = ""
            IModel.misModelos()
            ' The filter must be read before dtModels is replaced. rFiltro tries it on the new
            ' table, and if that fails the filter and its label are cleared.
            Dim miFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = IModel.getModelos
            If Not rFiltro(miFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
            ' With no rows the count is still shown (":0"), and the thrown message skips actDatos,
            ' so the grid keeps its previous source, which was emptied at the top.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "4DF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The export goes through codeRefresh first, then a data point built from the row. AIRE "Z"
    ''' maps to "intake" and any other value to "outtake". Because Or does not short-circuit, both
    ''' HasGEOLines and HasLimits always run before the export is refused.
    ''' </summary>
    Private Sub shoot4DF(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, True) Then Exit Sub

            Dim theDataPoint As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs._4DFDataPointDTO With {.Type = l.Item("CODIGO"), .NW = l.Item("NW"), .AirThrow = If(l.Item("AIRE") = "Z", "intake", "outtake"), .OpenDamper = l.Item("DS"), .AirFlow = l.Item("VZU"), .PressureLoss = l.Item("APT"), .SoundLevel = l.Item("LWA"), .Accesory = l.Item("SK_CODIGO")}

            Dim _4dfSvc As New _4DFBimService With {
                    .withBIMTrimble = withBIMTrimble,
                    .idioma = idioma,
                    .dPoint = theDataPoint
                    }
            If Not _4dfSvc.HasGEOLines() Or Not _4dfSvc.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Return
            End If
            Try
                ' The result is saved to rutaTemp before OutBIM sends it. A failure whose message
                ' mentions "BIM" is reported as a data problem; every other failure is reported as
                ' a communication problem.
                Dim result = _4dfSvc.CreateExport(_4dfSvc.dPoint.Type)
                ServicioGlobal.saveBIMtest(_4dfSvc.dPoint.Type, result, rutaTemp)
                ServicioGlobal.OutBIM(result, withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If

            End Try
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' The sort is set only on a table with rows, so Nothing (from resetForm) or an empty table
    ''' binds without touching DefaultView. Estilo rebuilds the columns before DataSource is set.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Columns are cleared and rebuilt on every bind. The flow header follows the air combo ("Vzu"
    ''' or "Vab"), and each optional column is built only while its input box reports visibleGrid,
    ''' so return air shows the five fixed columns only.
    ''' </summary>
    Public Sub Estilo(ByRef df As belvovia.controles.miDGW)
        'CARGO LOS COLORES DE BELVOVIA
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 30, True, controles.alin.centro, "", True, True, Nothing, "", False)
        Dim colNW As New controles.miCol(df, "NW", "NW", 30, True, controles.alin.dcha, "", True, True, Nothing, "", False)
        Dim colVzu As New controles.miCol(df, "VZU", If(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, controles.alin.izq, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.izq, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.izq, "[dB(A)]", True, False, Nothing, "", False)
        If txtX.visibleGrid Then
            Dim colX As New controles.miCol(df, "X", "x+y", 30, False, controles.alin.izq, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid Then
            Dim colVmax As New controles.miCol(df, "VMAX", "Vmax", 30, False, controles.alin.izq, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid Then
            Dim colAtok As New controles.miCol(df, "ATOK", "ΔtK", 30, False, controles.alin.izq, "[k]", True, False, Nothing, "", False)
        End If
        If txtXKR.visibleGrid Then
            Dim colXkr As New controles.miCol(df, "XKR", "Xkr", 30, False, controles.alin.izq, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid Then
            Dim colI As New controles.miCol(df, "I", "I", 30, False, controles.alin.izq, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid Then
            Dim colTv As New controles.miCol(df, "TV", "TV", 30, False, controles.alin.izq, "", True, False, Nothing, "", False)
        End If
        df.reCol(spcGrande.Panel2.Width)
    End Sub
    ''' <summary>
    ''' Fills the detail labels from the current row of the view. Exceptions, such as having no
    ''' current row while the grid is rebound, are swallowed.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim dr As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(dr)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disabled in Linear BIM mode, and header clicks (index -1) are ignored. After confirmation,
    ''' the grid's current row, not the clicked cell's row, goes to the store.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If withBIMLinear Then Exit Sub
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim fm As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            fm.ShowDialog()
            If fm.DialogResult = Windows.Forms.DialogResult.Yes Then
                almacen4DF.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            End If
            fm.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' The first three values are rounded to whole numbers (VZU 250.6 gives "251"). The optional
    ''' values show blank when zero, so X = 0 gives "" and X = 1.26 gives "1.3".
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")

            If CDbl(Lin("X")) = 0 Then rX.Text = "" Else rX.Text = CDbl(Lin("X")).ToString("#0.0")
            If CDbl(Lin("VMAX")) = 0 Then rVmax.Text = "" Else rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            If CDbl(Lin("ATOK")) = 0 Then rAtk.Text = "" Else rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            If CDbl(Lin("XKR")) = 0 Then rXkr.Text = "" Else rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            If CDbl(Lin("I")) = 0 Then rI.Text = "" Else rI.Text = CDbl(Lin("I")).ToString("#0.0")
            If CDbl(Lin("TV")) = 0 Then rTv.Text = "" Else rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Only an existing help file is loaded; otherwise the viewer is given an empty string.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' A zero box means "not given" and skips its range check, and the first nonzero box outside
    ''' its limits gets focus and names itself in the message, for example Vzu = 9000 above its
    ''' maximum. All boxes zero is refused, and so is a state where no box is locked. CDbl on
    ''' non-numeric text throws and is wrapped in objError.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            If CDbl(txtVZU.Text) <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Vzu {vbCrLf}{vbCrLf}{txtVZU.limiteText}")
            End If
            If CDbl(txtLWA.Text) <> 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Lwa {vbCrLf}{vbCrLf}{txtLWA.limiteText}")
            End If
            If CDbl(txtAPT.Text) <> 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Δpt (ZU) {vbCrLf}{vbCrLf}{txtAPT.limiteText}")
            End If
            If CDbl(txtX.Text) <> 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} x {vbCrLf}{vbCrLf}{txtX.limiteText}")
            End If
            If CDbl(txtVMAX.Text) <> 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Vmax {vbCrLf}{vbCrLf}{txtVMAX.limiteText}")
            End If
            If CDbl(txtATK.Text) <> 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Δtk {vbCrLf}{vbCrLf}{txtATK.limiteText}")
            End If
            If CDbl(txtXKR.Text) <> 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Xkr {vbCrLf}{vbCrLf}{txtXKR.limiteText}")
            End If
            If CDbl(txtI.Text) <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} I {vbCrLf}{vbCrLf}{txtI.limiteText}")
            End If
            If CDbl(txtTV.Text) <> 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Tv {vbCrLf}{vbCrLf}{txtTV.limiteText}")
            End If
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", textosTB))
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Each limit pair is read as index 0 for the minimum and 1 for the maximum. The first three
    ''' boxes take integers (CType rounds), the others doubles. Exceptions are rethrown, so callers
    ''' like fichaRevisada abort.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = CType(IModel.VZULim(0), Integer)
            txtVZU.limiteMaximo = CType(IModel.VZULim(1), Integer)
            txtLWA.limiteMinimo = CType(IModel.LwaLim(0), Integer)
            txtLWA.limiteMaximo = CType(IModel.LwaLim(1), Integer)
            txtAPT.limiteMinimo = CType(IModel.AptLim(0), Integer)
            txtAPT.limiteMaximo = CType(IModel.AptLim(1), Integer)
            txtX.limiteMinimo = CType(IModel.XLim(0), Double)
            txtX.limiteMaximo = CType(IModel.XLim(1), Double)
            txtVMAX.limiteMinimo = CType(IModel.VmaxLim(0), Double)
            txtVMAX.limiteMaximo = CType(IModel.VmaxLim(1), Double)
            txtATK.limiteMinimo = CType(IModel.AtkLim(0), Double)
            txtATK.limiteMaximo = CType(IModel.AtkLim(1), Double)
            txtXKR.limiteMinimo = CType(IModel.XkrLim(0), Double)
            txtXKR.limiteMaximo = CType(IModel.XkrLim(1), Double)
            txtI.limiteMinimo = CType(IModel.ILim(0), Double)
            txtI.limiteMaximo = CType(IModel.ILim(1), Double)
            txtTV.limiteMinimo = CType(IModel.TvLim(0), Double)
            txtTV.limiteMaximo = CType(IModel.TvLim(1), Double)
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Outside a project, an open 4DF store window among the MDI children is restored and focused
    ''' instead of a second one being opened. Inside a project, a modal store window of project type
    ''' is shown and disposed.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each ChildForm As Form In Me.MdiParent.MdiChildren
                If TypeOf ChildForm Is frmAlmDif AndAlso CType(ChildForm, frmAlmDif).miProducto = "4DF" Then
                    Dim X As frmAlmDif = ChildForm
                    X.Show()
                    X.Focus()
                    X.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next

            Dim NM As New frmAlmDif(almacen4DF.getAlmacen, "4DF", tipoForm.Normal)
            NM.MdiParent = Me.ParentForm
            NM.Show()
            NM.Focus()
        Else
            Dim NM As New frmAlmDif(almacen4DF.getAlmacen, "4DF", tipoForm.Proyecto)
            NM.ShowDialog()
            NM.Focus()
            NM.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its label; otherwise clauses pile up with AND. For
    ''' example, "TIPO='4DF'" followed by "NW=200" gives "TIPO='4DF' AND NW=200". The row count
    ''' always follows the view.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Filters on the current cell only if its column is in misFiltros and is not filtered yet.
    ''' Prefixing " AND " lets the first clause match too: a filter of "TIPO='4DF'" becomes " AND
    ''' TIPO='4DF'", which contains " AND TIPO=", so TIPO is skipped. Text values double their
    ''' apostrophes; other values use invariant culture, so decimals keep a dot.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim columna As String
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim txtFiltro As String = ""
            Dim txtVisual As String = ""
            Dim celda As DataGridViewCell = dgModels.CurrentCell
            columna = celda.DataGridView.Columns(celda.ColumnIndex).Name
            Dim cabecera As String = celda.DataGridView.Columns(celda.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, Function(x) x = columna) AndAlso (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & columna & "=") = False Then
                If celda.ValueType.Name = "String" Then
                    txtFiltro = String.Format("{0}='{1}'", columna, Convert.ToString(celda.Value).Replace("'", "''"))
                Else
                    txtFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna, celda.Value)
                End If
                txtVisual = String.Format("{0}={1} ", cabecera, celda.Value)
            End If
            If txtFiltro <> "" Then FILTRO(txtFiltro, txtVisual)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Funcion administratdora del formulario cuando ha sido llamado para revisar el retorno
    ''' </summary>
    ''' <param name="l"></param>
    ''' <remarks></remarks>
    Sub lanzame(ByVal l As DataRow)
        Try
            ' Only a call from the project form restores a row, and any other caller gets no
            ' change. Errors here are shown, and a malformed row leaves the form as it was
            ' reset.
            If llamado.Name = "frmProyecto" Then
                ' Stored for the next Calcula, which consumes it once.
                miNW = l.Item("NW").ToString
                ' Rows with an xTipo column carry their own type, air and code; other rows take
                ' AIRE and get a default code from codigoOn. The combos are set before the boxes
                ' because an air change re-runs checkVar, which zeroes hidden boxes.
                If l.Table.Columns.Contains("xTipo") Then
                    cmbTipo.SelectedValue = l.Item("xTipo")
                    cmbAire.SelectedValue = l.Item("xAire")
                    cmbCompuerta.SelectedValue = l.Item("COMPUERTA").ToString
                Else
                    cmbTipo.SelectedValue = "4DF"
                    cmbAire.SelectedValue = l.Item("AIRE")
                    cmbCompuerta.SelectedValue = l.Item("COMPUERTA").ToString
                End If
                ' Each assignment fires TextChanged and rebuilds the locks, so a box disabled by
                ' values filled earlier is skipped and keeps its zero.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l.Item("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l.Item("XKR").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")
                If l.Table.Columns.Contains("xTipo") Then
                    ' Handed to Calcula through miNwCode, which Calcula empties after use.
                    miNwCode = l.Item("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                _nwCode = False
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Locks are always rebuilt from scratch: all boxes are re-enabled and then lockCajas runs.
    ''' Non-numeric text other than an empty box leaves the current locks untouched.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtLwa.TextChanged, txtApt.TextChanged, txtX.TextChanged, txtVMax.TextChanged, txtAtk.TextChanged, txtXkr.TextChanged, txtI.TextChanged, txtTV.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' An enabled box at zero is disabled when every box in its FUNCTION list is nonzero or already
    ''' disabled. For an entry with CUADRO P and FUNCTION "Q,R", P = 0, Q = 300 and R = 20, txtP is
    ''' disabled. The call then restarts the whole scan, because a newly disabled box can satisfy
    ''' another entry; each level disables one more box, so the recursion ends. Errors, such as a
    ''' name with no matching control, are shown in a message box.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each cuadroFn As DifusoresComun.objCuadroFn In Cuadros
                Dim miListaFn As New List(Of String)(cuadroFn.FUNCION.Split(","c))
                Dim txt As mCaja = FormCtrlByName("txt" & cuadroFn.CUADRO)
                If txt.valorNumerico = 0 And txt.Enabled Then
                    Dim lockTF As Boolean = True
                    For Each miFn As String In miListaFn
                        Dim mitext = CType(FormCtrlByName("txt" & miFn), mCaja)
                        lockTF = lockTF And (mitext.valorNumerico <> 0 Or Not mitext.Enabled)
                    Next
                    If lockTF Then
                        txt.Enabled = False
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends without clearing, so it must run once (it does, in Load) or allTxt would hold
    ''' duplicates.
    ''' </summary>
    Public Sub chargeTxtList()
        Dim objtxt As Control
        For Each objtxt In pnCalculo.Controls
            If TypeOf objtxt Is mCaja Then
                If objtxt.Name.StartsWith("txt") Then allTxt.Add(CType(objtxt, mCaja))
            End If
        Next
    End Sub
    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each caja As mCaja In cajas
            caja.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Returns True at the first disabled box; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each caja As mCaja In cajas
            If Not caja.Enabled Then
                Return True
            End If

        Next
        Return False
    End Function
    ''' <summary>
    ''' Builds a default code from the two combos and fixed segments: type "4DF" with air "Z" gives
    ''' "4DF-Z-000-SB-9010-VM". Any exception returns Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return $"{cmbTipo.SelectedValue}-{cmbAire.SelectedValue}-{"000"}-{"SB"}-{"9010"}-{"VM"}"
        Catch
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Shows frm4DFcode modally for the row. Only a dialog ending with estado True returns True;
    ''' cancellation and any exception from the dialog both return False, so callers simply stop.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using f As New frm4DFcode(l)
                f.ShowDialog()
                If Not f.estado Then
                    Throw New Exception
                End If
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function
#End Region

End Class
