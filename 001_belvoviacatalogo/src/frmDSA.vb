' Lets the user pick a slot diffuser by type, execution, length, damper position and temperature
' mode plus nine numeric requirements, then lists the matching models in a grid. Calcula checks
' the inputs against limits read from iModel, sets them on a fresh iModel, runs misModelos and
' binds getModelos' table to dgModels. From that table, the filter, detail, project-line, store
' and BIM actions all act on the row under the grid's current row, looked up through the table's
' DefaultView. Each edit of a numeric box rebuilds which boxes are locked, using the rules in
' cuadros, and the calculation needs at least one locked box. Values handed over by a project line
' (lanzame) travel through one-shot fields that the next Calcula uses up.
Option Compare Text
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.controles.comun
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators.BraleTec.Services
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.BIMBases
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Oper
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports BELVOVIA.Calculators.BraleTec.DTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports ZenlaTo
Imports ZenlaTo.DifusoresComun

Public Class frmDSA
#Region "Declaraciones"
    Protected idiomaForm As Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Stored-model list, built with the session language. The grid's double-click adds rows to it,
    ''' and miAlmacen shows it.
    ''' </summary>
    Protected almacenDSA As New clsDIFalmacen(superFrm.idioma)

    ''' <summary>
    ''' iModel and cuadros get values here, but Load replaces both with a language-aware instance,
    ''' and Calcula builds a new iModel on every run.
    ''' </summary>
    Protected iModel As ZenlaTo.Difusores.IDifusores = New ZenlaTo.Difusores.clsDSA
    ''' <summary>
    ''' Lock rules ordered by CUADRO. Each names a target box and the boxes that make it derivable.
    ''' lockCajas reads them.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("DSA").OrderBy(Function(o) o.CUADRO).ToList
    ''' <summary>
    ''' Empty until chargeTxtList runs in Load, so unlockAll and isLockAny do nothing before then.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)
    ''' <summary>
    ''' Replaced on every Calcula by the table from iModel.getModelos. Counts, filters and row
    ''' lookups all go through its DefaultView.
    ''' </summary>
    Dim dtModels As New DataTable

    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    ''' <summary>
    ''' Pos1 through precio come from the calling project line and prefill frmProyectoLinea in
    ''' GrabarLinea. A non-zero linProyecto means an existing line is being edited.
    ''' </summary>
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    ''' <summary>
    ''' Row to replay on load. Load deletes it after lanzame has used it, so it is consumed once.
    ''' </summary>
    Dim datosIni As DataRow
    Dim llamado As Form
    ''' <summary>
    ''' Slot count handed over by lanzame. Calcula passes it to iModel once and then resets it to 0.
    ''' </summary>
    Dim miRanura As Integer = 0
    ''' <summary>
    ''' One-shot code for the next Calcula. When it is empty, Calcula uses codigoOn instead.
    ''' </summary>
    Dim miNwCode As String = ""

    Dim _nwCode As Boolean = False
    Dim _AK As String = ""
    Dim _AKTexto As String = ""
    ''' <summary>
    ''' Control names handed to Tabulame in Load.
    ''' </summary>
    Dim kTabControles() As String = {"txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Source of the two bitmaps ("DSA" and "B") shown in the picture boxes on load.
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager("belvovia.catalogo.rscDSA", My.Application.GetType().Assembly)
    ''' <summary>
    ''' Serves three roles: the grid's sort order in actDatos, the columns passed to miStilo, and
    ''' the only columns FiltroSi accepts.
    ''' </summary>
    Private misFiltros() As String = {"TIPO", "RANURAS"}
    Private _idioma As String = superFrm.idioma
#End Region

    ''' <summary>
    ''' Runs the parameterless constructor first so the designer controls exist, then stores the
    ''' caller's data. Load and GrabarLinea read it later.
    ''' </summary>
    Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        Me.llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub
    Sub New()
        InitializeComponent()
    End Sub
#Region "Inicialización"
    ''' <summary>
    ''' The order matters. chargeTxtList must fill allTxt before resetForm writes the boxes, or the
    ''' lock rebuild would see no boxes. resetForm also calls limitesForm, which reads the iModel
    ''' created just above. Only after everything is initialised does lanzame replay a row handed
    ''' over by the caller.
    ''' </summary>
    Private Sub frmDSA_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' If both BIM flags are set, Linear wins.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            Name = "frmDSA"
            chargeTxtList()
            iModel = New ZenlaTo.Difusores.clsDSA With {.Idioma = _idioma}
            cuadros = iModel.cuadroFn("DSA").OrderBy(Function(o) o.CUADRO).ToList
            ' Same minimum that siFoco restores when the image panel is hidden.
            spcGrande.Panel2MinSize = 240
            idiomaForm = New Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            picDSA.Image = CType(rm.GetObject("DSA"), Bitmap)
            picB.Image = CType(rm.GetObject("B"), Bitmap)
            ' Builds the path of the help page from the gallery folder, for example
            ' <rutaGaleria>HELP\DSA.mht.
            Navegar(String.Format("{0}HELP\{1}.mht", superFrm.rutaGaleria, "DSA"))
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            ' Unexpected exceptions are wrapped in objError with a context tag before being shown.
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Translates control texts and tooltips from this form's language list. The window title is
    ''' copied from miTitulo after that label has been translated.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try

            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = miTitulo.Text()

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Stacks every panel with a non-empty Tag at the same spot (4,22). The image panel spnImg gets
    ''' 550 px of height and the others get 290. Panels without a Tag stay where they are.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        Dim control As Control
        For Each control In pnl.Controls
            If TypeOf control Is Panel AndAlso CType(control, Panel).Tag <> "" Then
                CType(control, Panel).Location = New Point(4, 22)
                If CType(control, Panel).Name = "spnImg" Then
                    CType(control, Panel).Size = New Size(729, 550)
                Else
                    CType(control, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each branch orders its two steps so the splitter distance fits the minimum panel size at
    ''' every moment. Showing the image panel drops the minimum to 0 before moving to 572. Hiding it
    ''' moves back to 314 before restoring the 240 minimum.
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
    ''' Draws a 2 px dark-gray frame inset by 1 px. Width and Height are read from the sender, which
    ''' is late-bound.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picB.Paint, spnImg.Paint, spnInicio.Paint, picDSA.Paint
        Using p As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    ''' <summary>
    ''' Enter in any control that uses this override starts a calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
#End Region
#Region "Inicio Combos y cajas"
    ''' <summary>
    ''' Writes zero into every input and result box, using each box's display format. Each write
    ''' fires txt_TextChanged. The closing unlockAll makes sure no box stays disabled after a reset.
    ''' </summary>
    Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")

            txtY.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")

            rY.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "DSA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only one type is offered. Calcula joins it with the execution, giving for example "DSA-F0".
    ''' </summary>
    Sub IniCmbTipo()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("DSA", ""))
            IniCombo(cmbTipo, l, "")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Default is F0. Changing the selection fires cmbEjecucion_SelectedValueChanged, which
    ''' rebuilds the length list.
    ''' </summary>
    Sub IniCmbEjecucion()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("F0", ""))
            l.Add(New cmbItems("V0", ""))
            l.Add(New cmbItems("D0", ""))
            l.Add(New cmbItems("VD", ""))
            IniCombo(cmbEjecucion, l, "F0")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The length list holds exactly one entry, chosen by the execution: F0 or V0 gives 01000, D0
    ''' or VD gives 01025. For example, VD is not a substring of "F0,V0" but is one of "D0,VD", so
    ''' the list is {01025}. These are String.Contains calls, which compare ordinally and ignore
    ''' Option Compare Text.
    ''' </summary>
    Sub IniCmbLongitud()
        Try
            Dim l As New List(Of cmbItems)
            If "F0,V0".Contains(cmbEjecucion.SelectedValue) Then l.Add(New cmbItems("01000", ""))
            If "D0,VD".Contains(cmbEjecucion.SelectedValue) Then l.Add(New cmbItems("01025", ""))
            IniCombo(cmbLongitud, l, If("F0,V0".Contains(cmbEjecucion.SelectedValue), "01000", "01025"))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Value "100" is the open damper and "0" is the closed one. The captions come from the
    ''' language list. Default is open.
    ''' </summary>
    Sub IniCmbCompuerta()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            l.Add(New cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))
            IniCombo(cmbCompuerta, l, "100")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' "I" is isothermal and "C" is heating. Changing the selection runs checkVar.
    ''' </summary>
    Sub IniCmbTemperatura()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("I", IdiomaObj("btnIsotermo", idiomaForm.getListadoDT)))
            l.Add(New cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            IniCombo(cmbTemperatura, l, "I")
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Opciones de Tipo"
    Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Try
            IniCmbLongitud()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbTemperatura_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTemperatura.SelectedValueChanged
        checkVar()
    End Sub
    Sub checkVar()
        Dim vY() = {"lblY", "lblY_U", "txtY", "rY"}
        Dim ms() = {"lblVmax", "lblVmax_U", "txtVMAX", "rVmax"}
        Dim k() = {"lblAth", "lblAth_U", "txtATH", "rAth"}
        Dim y() = {"lblYh", "lblYh_U", "txtYH", "rYh"}
        Dim i() = {"lblI", "txtI", "rI"}
        Dim q() = {"lblTv", "txtTv", "rTv"}
        saCam(vY, False)
        saCam(ms, False)
        saCam(k, False)
        saCam(y, False)
        saCam(i, False)
        saCam(q, False)
        If cmbTemperatura.SelectedValue = "C" Then
            saCam(vY, True)
            saCam(k, True)
            saCam(y, True)
            saCam(i, True)
            saCam(q, True)
        Else
            saCam(vY, True)
            saCam(ms, True)
            saCam(i, True)
            saCam(q, True)
        End If
        ' An input that ends up invisible is reset to zero, so Calcula sends 0 for it and
        ' fichaRevisada skips it. A visible input re-runs the lock rebuild directly.
        If Not txtY.Visible Then txtY.Text = Format(0, "#0.0") Else txt_TextChanged(txtY, EventArgs.Empty)
        If Not txtVMAX.Visible Then txtVMAX.Text = Format(0, "#0.00") Else txt_TextChanged(txtVMAX, EventArgs.Empty)
        If Not txtATH.Visible Then txtATH.Text = Format(0, "#0.0") Else txt_TextChanged(txtATH, EventArgs.Empty)
        If Not txtYH.Visible Then txtYH.Text = Format(0, "#0.0") Else txt_TextChanged(txtYH, EventArgs.Empty)
        If Not txtI.Visible Then txtI.Text = Format(0, "#0.0") Else txt_TextChanged(txtI, EventArgs.Empty)
        If Not txtTV.Visible Then txtTV.Text = Format(0, "#0.00") Else txt_TextChanged(txtTV, EventArgs.Empty)
    End Sub
#End Region
#Region "Menu"
    ''' <summary>
    ''' Linear mode keeps only the BIM button among these, hiding comfort, project, store and
    ''' documents. Trimble only adds the BIM button. In both modes label 992 is shown.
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
    ''' <summary>
    ''' The grid is bound to the table's DefaultView, so the current row index is looked up in that
    ''' view, which follows the active sort and filter, not in Rows. Errors from the actions,
    ''' including the ones GrabarLinea rethrows, are shown here.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then shootDSA(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 Then InformaDSA(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    ' The store window opens only when the store already holds rows.
                    If almacenDSA.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim docm As New frmDocumentos("DSA")
                    docm.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DSA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region
#Region "Ranuras"
    ''' <summary>
    ''' Collects the entry boxes of the calculation panel (names starting with "txt") and opens the
    ''' limits window for them as an MDI sibling of this form.
    ''' </summary>
    Sub showlimits()
        Dim txts As New List(Of mCaja)
        For Each cnt As Control In pnCalculo.Controls
            If TypeOf cnt Is mCaja AndAlso cnt.Name.StartsWith("txt") Then
                txts.Add(CType(cnt, mCaja))
            End If
        Next
        Dim fr As New frmLimitesNew(txts, "DSA", "Z") With {.MdiParent = Me.ParentForm}

        fr.Show()
    End Sub
#End Region
#Region "Lanzadores"
    Private Sub lanzaPL(estaLinea As DataRow, Optional disposicion As String = "")
    End Sub
    ''' <summary>
    ''' Clears results and filter, zeroes the boxes, then refills the combos. Refilling execution
    ''' and temperature fires their handlers, which rebuild the length list and the visible fields.
    ''' Binding Nothing empties the grid, and limitesForm reloads the box limits from iModel.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbCompuerta()
        IniCmbTemperatura()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub
    ''' <summary>
    ''' The code confirmation dialog comes first. If the user cancels it, no detail window opens.
    ''' </summary>
    Private Sub InformaDSA(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim ficha As Control = New frmFichaDifusorCompleta(l, "DSA")
            ficha.Show()
            ficha.BringToFront()
            ficha.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Saving needs an active project. If the user opens or creates none from the prompt, nothing
    ''' is saved. The line is locked before the dialog opens, and the Finally unlocks it on every
    ''' path after a successful lock.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            ' A stored project id that okProyecto rejects is cleared, so the prompt below runs.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim frm2 As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", frmAvisoNw.TipoAviso.Informacion, 1, Nothing)  'DIALOGO 202 toca abrir o crear proyecto
                frm2.ShowDialog()
                frm2.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            If Not codeRefresh(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row, _nwCode) Then Exit Sub
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Ref, Txt As String
                Dim Prc As Double
                Ref = Lin("CODIGO")
                Txt = Lin("TEXTO")
                ' A price is carried over only when an existing line is being edited. A new line
                ' starts at 0.
                Prc = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using FormLP As New frmProyectoLinea(Pos1, Pos2, Ref, Txt, Observa, Unidades, Prc, False, "DSA", Lin)
                FormLP.ShowDialog()
                If FormLP.estado Then
                    If linProyecto <> 0 Then
                        ' The user is asked whether to write a separate line. Yes releases the
                        ' lock on the edited line and sets linProyecto to 0, so FichaLin, setLinea
                        ' and the Finally below all use 0.
                        Using FormElim As New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", frmAvisoNw.TipoAviso.Preguntar, 1, Nothing)
                            FormElim.ShowDialog()
                            If FormElim.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' Units and price are read back from the dialog with CDbl. Non-numeric text
                    ' throws, and the outer handler rethrows it as objError. The chosen row is
                    ' stored as XML through varios.filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, FormLP.txtPos1.Text, FormLP.txtPos2.Text, FormLP.txtArticulo.Text, FormLP.txtDescripcion.Text, CDbl(FormLP.txtUnidades.Text), CDbl(FormLP.txtPrecio.Text), "DSA", FormLP.txtObservaciones.Text, "", varios.filaXML(Lin), "", FormLP.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB))
            End If
        Catch ex As clsError
            ' Errors are passed up to menu_ItemClicked, which shows them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza()

        Try
            Dim ficha As Control = New frmComfort()
            ficha.Show()
            ficha.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region
#Region "Calculo"
    ''' <summary>
    ''' A new iModel is built on every run, so nothing is left over from the previous calculation.
    ''' fichaRevisada throws before any input is sent, and its message ends the run. The 5205 text
    ''' plus Refresh repaints the form before the model runs.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Refresh()
            iModel = New ZenlaTo.Difusores.clsDSA With {.Idioma = _idioma}
            fichaRevisada()
            ' For example, type DSA with execution V0 gives "DSA-V0".
            iModel.TIPO = cmbTipo.SelectedValue & "-" & cmbEjecucion.SelectedValue
            iModel.Ranura = miRanura
            miRanura = 0
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.Temperatura = cmbTemperatura.SelectedValue
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atoh = txtATH.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' A code handed over by lanzame is used once. Otherwise the code is rebuilt from the
            ' combos by codigoOn.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.misModelos()

            ' The filter text is read from the old table's view before dtModels is replaced,
            ' because the new table brings its own DefaultView. If rFiltro returns False, the
            ' filter is cleared instead.
            Dim filtro = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(filtro, dtModels) Then
                msjFiltro.Text = ""
                Me.FILTRO("", "")
            End If
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count

            ' An empty result is reported as error 5204, and the grid keeps its previous binding.
            If dtModels.Rows.Count > 0 Then
                actDatos(dgModels, dtModels)
            Else
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DSA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the BIM data point from the row's columns. AIRE "Z" maps to "intake" and anything
    ''' else to "outtake"; under Option Compare Text a lowercase "z" also counts as "Z". The export
    ''' runs only if the service reports both geometry lines and limits. A test copy is saved to
    ''' rutaTemp before OutBIM is called.
    ''' </summary>
    Private Sub shootDSA(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim dpDSA As New DSADataPointDTO With {.Type = l("CODIGO"), .L = l("l"), .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"), .Slots = l("RANURAS"), .OpenDamper = l("DS"), .AirFlow = l("VZU"), .PressureLoss = l("APT"), .SoundLevel = l("LWA"), .Accesory = l("AK_CODIGO")}
            Dim modelActive = New DSABimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = dpDSA}
            If Not modelActive.HasGEOLines Or Not modelActive.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            Try
                Dim dataBimCapture = modelActive.CreateExport(modelActive.dPoint.Type)
                ServicioGlobal.saveBIMtest(modelActive.dPoint.Type, dataBimCapture, rutaTemp)
                ServicioGlobal.OutBIM(dataBimCapture, superFrm.withBIMLinear)
            Catch ex As Exception
                ' Export failures are sorted only by their message. A message containing "BIM"
                ' (case-sensitive Contains) means a data problem, and anything else is reported as
                ' a communication problem.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
                Exit Sub
            End Try
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' A non-empty table is sorted by TIPO and then RANURAS. The columns are rebuilt before
    ''' binding, and Nothing leaves the grid empty.
    ''' </summary>
    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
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
    ''' The columns are cleared and rebuilt on each bind. Model, slots, Vzu, Δpt and Lwa are always
    ''' present. Each optional column depends on the visibleGrid flag of its input box. Widths are
    ''' finally fitted to the right-hand panel.
    ''' </summary>
    Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.izquierda, "", True, True, Color.Empty, "", False)
        Dim colRanuras As New miCol(df, "RANURAS", "S", 20, True, alin.izquierda, "", True, True, Color.Empty, "", False)
        Dim colVzu As New miCol(df, "VZU", "Vzu", 30, False, alin.centro, "[m³/h]", True, False, Color.Empty, "", False)
        Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.centro, "[Pa]", True, False, Color.Empty, "", False)
        Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.centro, "[dB(A)]", True, False, Color.Empty, "", False)
        If txtY.visibleGrid Then
            Dim colY As New miCol(df, "y", "y", 30, False, alin.centro, "[m]", True, False, Color.Empty, "", False)
        End If
        If txtVMAX.visibleGrid Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.centro, "[m/s]", True, False, Color.Empty, "", False)
        End If
        If txtATH.visibleGrid Then
            Dim colAtoh As New miCol(df, "ATOH", "ΔtH", 30, False, alin.centro, "[k]", True, False, Color.Empty, "", False)
        End If
        If txtYH.visibleGrid Then
            Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.centro, "[m]", True, False, Color.Empty, "", False)
        End If
        If txtI.visibleGrid Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.centro, "", True, False, Color.Empty, "", False)
        End If
        If txtTV.visibleGrid Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.centro, "", True, False, Color.Empty, "", False)
        End If

        df.reCol(spcGrande.Panel2.Width)
    End Sub
    ''' <summary>
    ''' Copies the newly current row into the result boxes. Any exception is swallowed, so a failed
    ''' copy leaves the previous values shown.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count > 0 Then
                Dim l = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
                CARGAFICHA(l)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Indexes of -1 mean a header was clicked, so only real cells react. After confirmation 5206
    ''' the current row joins the store. Disabled in Linear BIM mode, which also hides the store
    ''' button.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim formA As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", frmAvisoNw.TipoAviso.Confirmar, 1, Nothing)
            formA.ShowDialog()
            If formA.DialogResult = Windows.Forms.DialogResult.Yes Then
                almacenDSA.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            formA.Dispose()
        End If
    End Sub
#End Region
#Region "Mostrar Linea"
    ''' <summary>
    ''' Whole-number fields are always shown. A decimal field that is zero is left blank, so
    ''' quantities the calculation left at 0 appear empty. CInt rounds half to even: a VZU of 250.5
    ''' shows "250", and 251.5 shows "252".
    ''' </summary>
    Sub CARGAFICHA(Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")

            If CDbl(Lin("Y")) = 0 Then
                rY.Text = ""
            Else
                rY.Text = CDbl(Lin("Y")).ToString("#0.0")
            End If
            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin("ATOH")) = 0 Then
                rATH.Text = ""
            Else
                rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            End If
            If CDbl(Lin("YH")) = 0 Then
                rYH.Text = ""
            Else
                rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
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
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region
#Region "Carga de fichas"
    ''' <summary>
    ''' A missing help file navigates to an empty address instead of failing.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region
#Region "Limites"
    ''' <summary>
    ''' A value of zero means "not given" and skips the range check. The first value outside its
    ''' limits takes the focus and throws 5201 with the quantity's name and its limit text. Error
    ''' 5210 is thrown if every value is zero, and also if no box is locked, meaning lockCajas found
    ''' no rule that the given values complete.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' For example, Vzu "0" is not checked, while a Vzu outside [limiteMinimo,
            ' limiteMaximo] focuses the box and stops Calcula.
            If CDbl(txtVZU.Text) <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then txtVZU.Focus() : Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtVZU.limiteText))
            If CDbl(txtLWA.Text) <> 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then txtLWA.Focus() : Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtLWA.limiteText))
            If CDbl(txtAPT.Text) <> 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then txtAPT.Focus() : Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtAPT.limiteText))
            If CDbl(txtY.Text) <> 0 AndAlso Not txtY.LimitesMira(0, 0, False) Then txtY.Focus() : Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtY.limiteText))
            If CDbl(txtVMAX.Text) <> 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then txtVMAX.Focus() : Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtVMAX.limiteText))
            If CDbl(txtATH.Text) <> 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then txtATH.Focus() : Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtATH.limiteText))
            If CDbl(txtYH.Text) <> 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then txtYH.Focus() : Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtYH.limiteText))
            If CDbl(txtI.Text) <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then txtI.Focus() : Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtI.limiteText))
            If CDbl(txtTV.Text) <> 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then txtTV.Focus() : Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtTV.limiteText))
            ' Non-numeric text in any box makes CDbl throw here, and that error is wrapped like
            ' the others.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtY.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtATH.Text) = 0 And CDbl(txtYH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then txtVZU.Focus() : Throw New Exception(SacaError("5210", superFrm.textosTB))
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", superFrm.textosTB))
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 of each limit pair is the minimum and index 1 the maximum. The y box takes its
    ''' limits from XLim.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = iModel.VZULim(0)
            txtVZU.limiteMaximo = iModel.VZULim(1)
            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)
            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)
            txtY.limiteMinimo = iModel.XLim(0)
            txtY.limiteMaximo = iModel.XLim(1)
            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)
            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)
            txtYH.limiteMinimo = iModel.YhLim(0)
            txtYH.limiteMaximo = iModel.YhLim(1)
            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)
            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region
#Region "Almacen"
    ''' <summary>
    ''' Without a project, an open store window for DSA is reused and restored, and a new one opens
    ''' only if none exists. With a project, the store opens as a modal dialog and is disposed after
    ''' it closes.
    ''' </summary>
    Sub miAlmacen()
        If Proyecto = 0 Then
            Dim ch = MdiParent.MdiChildren

            For Each fr As Form In ch
                If TypeOf fr Is frmAlmDif AndAlso CType(fr, frmAlmDif).miProducto = "DSA" Then
                    Dim frmA As frmAlmDif = CType(fr, frmAlmDif)
                    frmA.Show()
                    frmA.Focus()
                    frmA.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next

            Dim frmAlm = New frmAlmDif(almacenDSA.getAlmacen, "DSA", tipoForm.Normal) With {.MdiParent = ParentForm}
            frmAlm.Show()
            frmAlm.Focus()
        Else
            Dim frmAlm = New frmAlmDif(almacenDSA.getAlmacen, "DSA", tipoForm.Proyecto)
            frmAlm.ShowDialog()
            frmAlm.Focus()
            frmAlm.Dispose()
        End If
    End Sub
#End Region
#Region "Filtros"
    ''' <summary>
    ''' An empty Valor clears the filter. Otherwise the clause is appended with " And ":
    ''' "TIPO='DSA-F0'" followed by "RANURAS=2" gives "TIPO='DSA-F0' And RANURAS=2". The caption
    ''' text accumulates the same way, and the count is refreshed in both cases.
    ''' </summary>
    Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " And " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub FiltroSi()
        Try
            ' A view with no rows has no cell to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim fil = ""
            Dim txt = ""
            Dim celdaActual As DataGridViewCell = dgModels.CurrentCell
            Dim nomCampo As String = celdaActual.DataGridView.Columns.Item(celdaActual.ColumnIndex).Name
            Dim NomColumna As String = celdaActual.DataGridView.Columns.Item(celdaActual.ColumnIndex).HeaderText
            ' Filters only on TIPO and RANURAS, and each at most once. The check looks for the
            ' column's own clause in the filter text.
            If Array.Exists(misFiltros, Function(x) x = nomCampo) AndAlso Not (" And " & dtModels.DefaultView.RowFilter).Contains(" And " & nomCampo & "=") Then
                ' Text values are quoted with inner quotes doubled. Other values are formatted
                ' with the invariant culture, so a 2.5 becomes "RANURAS=2.5" whatever the system's
                ' decimal separator. Prefixing " And " lets the check find the first clause too:
                ' the filter "TIPO='X'" becomes " And TIPO='X'", which contains " And TIPO=".
                If celdaActual.ValueType.Name = "String" Then
                    fil = String.Format("{0}='{1}'", nomCampo, Convert.ToString(celdaActual.Value).Replace("'", "''"))
                Else
                    fil = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", nomCampo, celdaActual.Value)
                End If
                txt = String.Format("{0}={1} ", NomColumna, celdaActual.Value)
            End If
            If fil <> "" Then FILTRO(fil, txt)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#End Region
#Region "DataEntryPoint"
    ''' <summary>
    ''' Only acts when the caller form is named "frmProyecto". Each combo assignment fires its
    ''' handler. Setting cmbEjecucion rebuilds the length list with its single entry, and setting
    ''' cmbTemperatura runs checkVar, which zeroes the boxes it hides.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            If Me.llamado.Name = "frmProyecto" Then
                _AK = l("AK_CODIGO").ToString
                _AKTexto = l("AK_TEXTO").ToString
                cmbTipo.SelectedValue = l("xTipo")
                cmbLongitud.SelectedValue = l("xLongitud")
                cmbEjecucion.SelectedValue = l("xEjecucion")
                cmbCompuerta.SelectedValue = l("COMPUERTA")
                cmbTemperatura.SelectedValue = l("TEMPERATURA")
                ' The slot count is stored as text into an Integer field and used by the next
                ' Calcula.
                miRanura = l("xAltura").ToString
                ' Each box assignment fires txt_TextChanged, so boxes that the values written so
                ' far make derivable become disabled, and the following Enabled checks skip them.
                ' The y box is filled from column "X".
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                ' A row carrying the xTipo column supplies its own CODIGO for the next
                ' calculation. Otherwise the code is built from the combos just set.
                If l.Table.Columns.Contains("xTipo") Then miNwCode = l("CODIGO") Else miNwCode = codigoOn()
                _nwCode = False
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
#End Region
#Region "controles"
    ''' <summary>
    ''' Any numeric edit rebuilds the lock state from scratch: first everything is unlocked, then
    ''' lockCajas locks again. Non-numeric text other than an empty box leaves the current
    ''' locks untouched.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtY.TextChanged, txtVMAX.TextChanged, txtATH.TextChanged, txtYH.TextChanged, txtI.TextChanged, txtTV.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' A rule's target box is disabled when it is zero and enabled and every box named in its
    ''' comma-separated FUNCION list is non-zero or already disabled. After each lock the scan
    ''' restarts from the first rule, because a newly disabled box can complete another rule. Each
    ''' restart follows one more disabled box, so the recursion ends. For example, with rule target
    ''' C and inputs A,B, entering A and B disables C. A rule naming a box that FormCtrlByName
    ''' cannot find ends the scan with a message box.
    ''' </summary>
    Sub lockCajas()
        Try

            For Each cuadro As objCuadroFn In cuadros
                Dim funcion = cuadro.FUNCION.Split(",").ToList
                Dim txtC As mCaja = CType(FormCtrlByName("txt" & cuadro.CUADRO), mCaja)

                If txtC.valorNumerico = 0 And txtC.Enabled Then
                    Dim sw As Boolean = True
                    For Each fn In funcion
                        Dim txtm As mCaja = CType(FormCtrlByName("txt" & fn), mCaja)
                        sw = sw And (txtm.valorNumerico <> 0 Or Not txtm.Enabled)
                    Next
                    If sw Then
                        txtC.Enabled = False
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Collects the entry boxes of the calculation panel, identified by the "txt" prefix. It
    ''' appends to the list, so it runs once, in Load.
    ''' </summary>
    Sub chargeTxtList()
        Dim control As Control
        For Each control In pnCalculo.Controls
            If TypeOf control Is mCaja AndAlso control.Name.StartsWith("txt") Then
                allTxt.Add(CType(control, mCaja))
            End If
        Next
    End Sub
    Sub unlockAll(cajas As List(Of mCaja))
        For Each cj As mCaja In cajas
            cj.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' True as soon as any box is disabled. fichaRevisada requires this before a calculation.
    ''' </summary>
    Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each cj As mCaja In cajas
            If Not cj.Enabled Then Return True
        Next
        Return False
    End Function
#End Region
    ''' <summary>
    ''' Builds the product code from the three combos plus fixed segments. For example, DSA, F0 and
    ''' 01000 give "DSA-F0-01000-0-N-SB-9010-DW-FV-SN-A0", and execution D0 gives
    ''' "DSA-D0-01025-0-N-SB-9010-DW-SM-SN-A0". Returns Nothing if building it fails.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, cmbLongitud.SelectedValue, "0", "N", "SB", "9010", "DW", If("F0,V0".Contains(cmbEjecucion.SelectedValue), "FV", "SM"), "SN", "A0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The row goes to the frmDSAcode dialog by reference. A dialog closed without estado set, or
    ''' any exception it raises, yields False, and callers then stop without acting.
    ''' </summary>
    Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using dialogConfirm = New frmDSAcode(l)
                dialogConfirm.ShowDialog()
                If Not dialogConfirm.estado Then Throw New Exception
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function
End Class
