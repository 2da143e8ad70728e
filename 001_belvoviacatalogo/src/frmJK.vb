' Lets the user pick a JK damper's execution, size B×H and connection, enter operating values
' (angle, Vstirn, Vzu, Lwa, Δpt), and lists the matching models computed by Clapetas.JK in a grid.
' Calcula validates the boxes through fichaRevisada and limitesForm, passes the selections to a
' fresh iModel, and binds the returned table through actDatos and Estilo. The toolbar sends the
' current grid row through the code dialog in codeRefresh, then on to a data sheet, a project
' line, a BIM export or the store. The input boxes lock each other following the cuadroFN("JK")
' rules in lockCajas. Option Compare Text makes the = and <> string comparisons here
' case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports QuaviLia
Imports QuaviLia.Clapetas.CuadroFN.DTOs

Public Class frmJK
    Inherits frmBaseA

#Region "Clases internas"
#End Region
    ''' <summary>
    ''' Built in Load from _idioma and the form name; CargarIdiomas and IniConexion read its
    ''' listing, so both must run after Load has created it.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    ''' <summary>
    ''' Shared helper whose abreProDia and revisaLP are used by GrabarLinea to open a project and to
    ''' refresh the calling form after a line is written.
    ''' </summary>
    Protected cosas As New catalogo.cosas.clsCosas

    ''' <summary>
    ''' Rows added by double-clicking the grid (cargaUno) and shown by miAlmacen; the tsAlmacen
    ''' button does nothing while it holds no rows.
    ''' </summary>
    Protected almacenJK As New clsClapetaAlmacen(superFrm.idioma)
    ''' <summary>
    ''' Replaced in Load and again at every Calcula, so limitesForm and the B/H combos always read
    ''' from the most recent instance.
    ''' </summary>
    Protected iModel As Clapetas.IJK = New Clapetas.JK
    ''' <summary>
    ''' Locking rules for lockCajas: each entry names an input box (CUADRO) and a comma-separated
    ''' list of related boxes (FUNCION).
    ''' </summary>
    Protected cuadros As List(Of ObjCuadroFn) = iModel.cuadroFN("JK")

    ''' <summary>
    ''' Filled once in Load by chargeTxtList; unlockAll and isLockAny work only on the boxes
    ''' collected here.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)
    ''' <summary>
    ''' Result table bound to dgModels. Handlers find the selected DataRow through DefaultView at
    ''' the grid's current row index, which stays correct under sorting and filtering because the
    ''' grid is bound to that same default view.
    ''' </summary>
    Private dtModels As New DataTable

    Private miModelo As String = ""
    Private miH As String = 0
    Private miB As String = 0
    ''' <summary>
    ''' Code handed to the next Calcula. lanzame sets it; Calcula uses it once and then clears it,
    ''' so later calculations fall back to codigoOn.
    ''' </summary>
    Private miNwCode As String = ""
    ''' <summary>
    ''' Set to False by lanzame and passed by InformaJK and GrabarLinea as the second argument of
    ''' codeRefresh.
    ''' </summary>
    Private _nwCode As Boolean = False

    ''' <summary>
    ''' Used by GrabarLinea to check that the active project is still valid and, through modLineas,
    ''' to lock, write and unlock project lines.
    ''' </summary>
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    ''' <summary>
    ''' Pos1, Pos2 and Observa are preset values passed into the project line dialog in GrabarLinea.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""

    ''' <summary>
    ''' Also selects how miAlmacen opens the store: with 0 it opens a reusable MDI child, otherwise
    ''' it opens a modal dialog.
    ''' </summary>
    Private Proyecto As Integer = 0     'Uso el proyecto actuvo cuando Proyecto=0
    ''' <summary>
    ''' When not 0, GrabarLinea edits this existing line: it locks it, offers its price, and can
    ''' reset the field to 0 so the result is written with 0 instead of this id.
    ''' </summary>
    Private linProyecto As Integer = 0  'No uso la linea del proyecto
    Private Unidades As Integer = 0
    ''' <summary>
    ''' Passed to the line dialog only when an existing line is edited; a new line starts at price
    ''' 0.
    ''' </summary>
    Private precio As Integer = 0

    ''' <summary>
    ''' Row to load when the form opens. Load passes it to lanzame and then deletes it from its
    ''' table.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Form that opened this one. lanzame acts only when its Name is frmProyecto, and revisaLP
    ''' receives it after a line is saved.
    ''' </summary>
    Private llamado As Windows.Forms.Form

    ''' <summary>
    ''' Control names passed to Tabulame during Load.
    ''' </summary>
    Dim kTabControles() As String = {"txtVZU", "txtLwa", "txtAPT"}

    ''' <summary>
    ''' Chains to New() so the designer controls exist before the model name is stored.
    ''' </summary>
    Public Sub New(modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Only stores the arguments. Nothing is loaded until the Load event runs lanzame with
    ''' datosIni.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Windows.Forms.Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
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
        InitializeComponent()
    End Sub

    ' Resourcemanager
    ' Subclase resourcemanager que va almacenar todas las referencias a los recursos de este formulario
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resJK", My.Application.GetType().Assembly)
    ''' <summary>
    ''' Column names used three ways: the grid sort in actDatos ("TIPO,B,H"), the filter list given
    ''' to miStilo, and the only columns FiltroSi will filter on.
    ''' </summary>
    Dim misFiltros() As String = {"TIPO", "B", "H"}
    ''' <summary>
    ''' Captured when the form is built; used for idiomaForm and for iModel.Idioma in Calcula.
    ''' </summary>
    Dim _idioma As String = superFrm.idioma

    ''' <summary>
    ''' The order matters here: chargeTxtList fills allTxt before resetForm triggers the text and
    ''' locking handlers, and idiomaForm exists before CargarIdiomas and IniConexion read texts from
    ''' it.
    ''' </summary>
    Private Sub frmJK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence when both BIM flags are set; with neither, an empty type
            ' hides the BIM button.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            Me.Name = "frmJK"
            chargeTxtList()
            iModel = New Clapetas.JK
            ' The rules are rebuilt from the new model instance so that lockCajas follows them.
            cuadros = iModel.cuadroFN("JK")
            spcGrande.Panel2MinSize = 240

            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)

            Call CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()

            Tabulame(kTabControles)

            resetForm()

            ' If the help file is not found, Navegar leaves the viewer blank instead of failing.
            Navegar(superFrm.rutaGaleria & "HELP\JK.mht")

            ' lanzame fills the controls and, when the caller is frmProyecto, runs Calcula.
            ' DataRow.Delete then marks the source row deleted in the caller's table, or removes
            ' it at once if it was newly added.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If


        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "JK"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Establecemos las propiedades de idioma para todos los controles siguiendo la colección
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarIdiomas()
        Try
            ' Control texts and tooltips are applied first, so the window title copied from
            ' miTitulo below is already translated.
            Call revisaIdioma(Me, idiomaForm.getListadoDT)
            Call revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only panels that carry a Tag text are moved to (4,22) and resized. spnImg gets 729×550 for
    ''' the image view; every other tagged panel gets 729×290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Windows.Forms.Control)

        For Each Ctrl As Windows.Forms.Control In pnl.Controls
            If TypeOf Ctrl Is Windows.Forms.Panel Then

                If CType(Ctrl, Windows.Forms.Panel).Tag <> "" Then
                    CType(Ctrl, Windows.Forms.Panel).Location = New Point(4, 22)
                    If CType(Ctrl, Windows.Forms.Panel).Name = "spnImg" Then
                        CType(Ctrl, Windows.Forms.Panel).Size = New Size(729, 550)
                    Else
                        CType(Ctrl, Windows.Forms.Panel).Size = New Size(729, 290)
                    End If

                End If
            End If
        Next

    End Sub

#Region "Eventos capas"
    ''' <summary>
    ''' Runs each time spnImg is shown or hidden. 572 equals the 22 offset plus the 550 image panel
    ''' height from iniciaCapas, so the enlarged panel fits above the splitter.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' Panel2MinSize is lowered before the splitter moves down and raised only after it
            ' moves back. This keeps SplitterDistance within what the minimum size allows at each
            ' step. The minimum goes back to the 240 set on load.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel dark gray frame inset by 1 so the pen stays inside the control; a 100×50
    ''' panel gets the rectangle (1,1,98,48). Width and Height are read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint, picLibre.Paint, picConducto.Paint, picJK.Paint
        Using p As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Hovering over the angle box swaps the picture for the angle diagram; separa_Out restores the
    ''' JK picture when the pointer leaves.
    ''' </summary>
    Private Sub separa_In(sender As Object, e As EventArgs) Handles txtGRADOS.MouseHover
        picJK.Image = CType(rm.GetObject("grados"), Bitmap)
    End Sub

    Private Sub separa_Out(sender As Object, e As EventArgs) Handles txtGRADOS.MouseLeave
        picJK.Image = CType(rm.GetObject("JK"), Bitmap)
    End Sub
#End Region

    ''' <summary>
    ''' Pressing Enter in an input control runs Calcula, the same as the tsCalculo button.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call Calcula()
        End If
    End Sub

#Region "Funciones sobre la interface"

    ''' <summary>
    ''' Each Text assignment below may raise txt_TextChanged, which unlocks and relocks the boxes.
    ''' Whatever those events lock, the unlockAll at the end leaves every box enabled.
    ''' </summary>
    Sub iniValues()
        Try
            txtVSTIRN.Text = 0.ToString("#0.0")
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")

            ' The default angle of 40 lies inside the 1–80 range that limitesForm sets.
            txtGRADOS.Text = 40.ToString("#0")

            ' The r* labels show the selected row's results; CARGAFICHA overwrites them when the
            ' grid's current cell changes.
            rVstirn.Text = 0.ToString("#0.0")
            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")

            rGrados.Text = 0.ToString("#0")

            unlockAll(allTxt)

        Catch ex As Exception
            objError.MsgAnexo = "JK"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

#Region "Combos de pantalla"
    ''' <summary>
    ''' A single item with value "JK"; codigoOn uses this selected value as the first segment of the
    ''' generated code.
    ''' </summary>
    Sub IniCmbTipo()
        Try
            Dim LISTA As New List(Of belvovia.controles.comun.cmbItems)
            LISTA.Add(New belvovia.controles.comun.cmbItems("JK", ""))
            IniCombo(cmbTipo, LISTA)
        Catch ex As Exception
            objError.MsgAnexo = "JK"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The selected value becomes part of the model type in Calcula, giving "JK-LP" or "JK-LU".
    ''' Changing it refills the B and H combos.
    ''' </summary>
    Sub IniCmbEjecucion()
        Try
            Dim LISTA As New List(Of belvovia.controles.comun.cmbItems)
            LISTA.Add(New belvovia.controles.comun.cmbItems("LP", ""))
            LISTA.Add(New belvovia.controles.comun.cmbItems("LU", ""))
            IniCombo(cmbEjecucion, LISTA)
        Catch ex As Exception
            objError.MsgAnexo = "JK"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The free connection "L" is offered only when BIM is off, so in BIM mode the duct connection
    ''' "C" is the only choice.
    ''' </summary>
    Sub IniConexion()
        Try
            Dim LISTA As New List(Of belvovia.controles.comun.cmbItems)
            If Not superFrm.withBIM Then LISTA.Add(New belvovia.controles.comun.cmbItems("L", IdiomaObj("btnLibre", idiomaForm.getListadoDT)))
            LISTA.Add(New belvovia.controles.comun.cmbItems("C", IdiomaObj("btnConducto", idiomaForm.getListadoDT)))
            IniCombo(cmbConexion, LISTA, "C")
        Catch ex As Exception
            objError.MsgAnexo = "JK"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Call IniCmbB()
        Call IniCmbH()
    End Sub

    ''' <summary>
    ''' A change of connection toggles the Lwa inputs, swaps the connection pictures and refreshes
    ''' the limits, in that order.
    ''' </summary>
    Private Sub cmbConexion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbConexion.SelectedValueChanged
        Call checkVar()
        Call checkPic()
        Call limitesForm()
    End Sub

    ''' <summary>
    ''' Sound power applies only to the duct connection "C". When the Lwa box is hidden it is reset
    ''' to 0, which fichaRevisada treats as "not given". When it is shown, the locking is recomputed
    ''' as if its text had changed.
    ''' </summary>
    Sub checkVar()
        Dim controles() As String = {"lblLwa", "lblLwa_U", "txtLWA", "rLwa"}
        If cmbConexion.SelectedValue = "C" Then
            saCam(controles, True)
        Else
            saCam(controles, False)
        End If
        If Not txtLWA.Visible Then
            txtLWA.Text = 0.ToString("#0")
        Else
            txt_TextChanged(txtLWA, EventArgs.Empty)
        End If

    End Sub

    ''' <summary>
    ''' The picture of the chosen connection uses the plain image and the other one uses its "x"
    ''' variant.
    ''' </summary>
    Sub checkPic()
        If cmbConexion.SelectedValue = "L" Then
            picLibre.Image = CType(rm.GetObject("CnxLibre"), Bitmap)
            picConducto.Image = CType(rm.GetObject("CnxConductox"), Bitmap)
        Else
            picLibre.Image = CType(rm.GetObject("CnxLibrex"), Bitmap)
            picConducto.Image = CType(rm.GetObject("CnxConducto"), Bitmap)
        End If
    End Sub

    ''' <summary>
    ''' If iModel.Bases is empty, setting SelectedIndex to 0 throws, and the error is reported under
    ''' the DBB tag.
    ''' </summary>
    Sub IniCmbB()
        Try
            cmbB.Items.Clear()
            cmbB.Items.AddRange(iModel.Bases)
            cmbB.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "DBB"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike IniCmbB, the starting value is given through Text "0" rather than through an index.
    ''' </summary>
    Sub IniCmbH()
        Try
            cmbH.Items.Clear()
            cmbH.Items.AddRange(iModel.Alturas)
            cmbH.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "DBB"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Each click moves to the next entry and wraps from the last back to the first; with three
    ''' items the index goes 0→1→2→0, so it never reaches -1. Limits are then refreshed.
    ''' </summary>
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstB.Click, lstH.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then           'evita borrar el valor (-1) cuando lleva al N error index ='
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        Call limitesForm()

    End Sub

    ''' <summary>
    ''' Any change of width or height in a list or combo refreshes the input limits.
    ''' </summary>
    Private Sub lst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstH.SelectedIndexChanged, lstB.SelectedIndexChanged, _
        cmbH.SelectedIndexChanged, cmbB.SelectedIndexChanged
        Call limitesForm()

    End Sub

#End Region

    ''' <summary>
    ''' Linear mode hides the comfort, project, store and documents buttons and shows the plenum
    ''' notice (text 992). Trimble only shows the BIM button, and any other value hides it.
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
                lblBIMPlenum.Text = Me.SacaError("992", superFrm.textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's name. Row-based actions do nothing while dtModels is empty.
    ''' clsError exceptions thrown by GrabarLinea are caught and shown here.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Dim l As DataRow

        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then
                        l = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
                        shootJK(l)
                    End If
                Case "tsInfo"
                    showlimits()

                Case "tsCalculo"
                    Call Calcula()

                Case "tsReset"
                    Call resetForm()

                Case "tsFiltroSi"
                    Call FiltroSi()

                Case "tsFiltroNo"
                    ' Calling FILTRO with no arguments clears the row filter and its description.
                    Call FILTRO()

                Case "tsConfor"
                    Call reLanza()

                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 Then
                        l = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
                        Call GrabarLinea(l)
                    End If

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then
                        l = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
                        Call InformaJK(l)
                    End If

                Case "tsAlmacen"
                    If almacenJK.getAlmacen.Rows.Count > 0 Then
                        Call miAlmacen()
                    End If

                Case "tsDocumentos"
                    Dim miFrm As New frmDocumentos("JK")
                    miFrm.Show()

                Case "tsSalir"
                    Me.Close()

            End Select
        Catch ex As belvovia.datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the same boxes as chargeTxtList, the txt-prefixed mCaja controls in pnCalculo, and
    ''' opens the limits window for them as an MDI child of the parent form.
    ''' </summary>
    Sub showlimits()
        Dim limitsCtrls As New List(Of mCaja)
        For Each ctrl As Windows.Forms.Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                limitsCtrls.Add(ctrl)
            End If
        Next

        Dim miFrm As New frmLimitesClapeta(limitsCtrls, "JK", "Z")
        miFrm.MdiParent = ParentForm
        miFrm.Show()


    End Sub

#End Region

#Region "Funciones sobre el form"

    ''' <summary>
    ''' Empties the results and the filter before restoring the default values. Refilling the
    ''' execution and connection combos can raise their change handlers, which reload B and H and
    ''' the Lwa state. The grid is then unbound and restyled, and the limits are reapplied.
    ''' </summary>
    Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""

        msjFiltro.Text = ""
        Call FILTRO()

        miB = 0
        miH = 0

        iniValues()

        IniCmbTipo()
        IniCmbEjecucion()
        IniConexion()
        picJK.Image = CType(rm.GetObject("JK"), Bitmap)

        Botonera.BontonClick(spnInicio.Tag)
        Call actDatos(dgModels)

        Call limitesForm()
    End Sub

    ''' <summary>
    ''' The data sheet opens only if the code dialog in codeRefresh is confirmed; cancelling it ends
    ''' the action silently.
    ''' </summary>
    Private Sub InformaJK(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim miFrm As New frmFichaClapetaOct(l, "JK")
            miFrm.Show()
            miFrm.BringToFront()
            miFrm.Focus()

        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the row as a project line. If the active project is no longer valid it is cleared, the
    ''' user is warned (202) and may open one, and the method ends if none is chosen. It then
    ''' confirms the code, locks the line, shows the prefilled line dialog and, if the dialog is
    ''' accepted, writes the line and refreshes the caller. The lock is always released at the end.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            Dim estadoProyecto As Boolean = modProyecto.okProyecto(frmContainer.ProActID)
            If Not estadoProyecto Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                Dim aviso As New belvovia.controles.frmAvisoNw(Me.SacaError("202", superFrm.textosTB), "", 0)
                aviso.ShowDialog()
                aviso.Dispose()
                Call cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' When called from the menu this is the same DataRow object as Lin, so changes made to
            ' its fields in the code dialog are seen through Lin.
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' If the lock cannot be taken, message 930 is shown and nothing is written.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Codigo As String = Lin("CODIGO")
                Dim Texto As String = Lin("TEXTO")

                Using frmLin1 As New frmProyectoLinea(Pos1, Pos2, Codigo, Texto, Observa, Unidades, IIf(linProyecto <> 0, Me.precio, 0), False, "JK", Lin)
                frmLin1.ShowDialog()
                If frmLin1.estado Then
                    If linProyecto <> 0 Then
                        ' When an existing line was being edited, the user is asked (5211) whether
                        ' to detach from it. Answering yes unlocks the line and sets linProyecto
                        ' to 0, so FichaLin and setLinea below receive 0 instead of that line's
                        ' id.
                        Using av As New belvovia.controles.frmAvisoNw(Me.SacaError("5211", superFrm.textosTB) & "?", "", 3)
                            av.ShowDialog()
                            If av.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If

                    ' Stores the dialog's edited fields together with the trimmed TIPO and the
                    ' full result row serialized by varios.filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmLin1.txtPos1.Text, frmLin1.txtPos2.Text, frmLin1.txtArticulo.Text, frmLin1.txtDescripcion.Text, frmLin1.txtUnidades.Text, frmLin1.txtPrecio.Text, Lin("TIPO").ToString.Trim, frmLin1.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmLin1.comercialXML)
                    modLineas.setLinea(linProyecto)

                    Call cosas.revisaLP(Me, Me.llamado)
                End If
                End Using

                Finally
                ' Unlocks with the current linProyecto, which is 0 if the user detached above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(Me.SacaError("930", superFrm.textosTB))
            End If


        Catch ex As datos.Excepcion.clsError
            ' Errors are rethrown, with generic ones wrapped in objError, so that menu_ItemClicked
            ' shows them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim miFrm As New frmComfort
            miFrm.Show()
            miFrm.Focus()

        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub Calcula()
        Try
            ' The previous results are cleared first, and Refresh repaints so the "please wait"
            ' text (5205) is visible during the calculation.
            dtModels.Clear()
            msjTotal.Text = Me.SacaError("5205", superFrm.textosTB)  'Recopilando información, espere un poco por favor...
            Me.Refresh()

            ' Invalid or incomplete input throws here, and the calculation is skipped.
            fichaRevisada()

            iModel = New Clapetas.JK
            iModel.Idioma = _idioma
            With iModel
                .TIPO = "JK-" & cmbEjecucion.SelectedValue
                .B = cmbB.SelectedItem
                .H = cmbH.SelectedItem
                ' An unselected list (index -1) is sent as 0.
                .Bx = IIf(lstB.SelectedIndex < 0, 0, lstB.SelectedIndex)
                .Hx = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)
                .Opciones = cmbConexion.SelectedValue
                .Angulo = txtGRADOS.Text
                .VSTIRN = txtVSTIRN.Text
                .VZU = txtVZU.Text
                .LWA = txtLWA.Text
                .APT = txtAPT.Text
                ' A code preset by lanzame takes priority. Otherwise one is generated from the
                ' combos, and the preset is cleared so it is used for this run only.
                .NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
                miNwCode = ""
                .misModelos()

                Dim rowf As String = dtModels.DefaultView.RowFilter
                ' The model returns a new table, so the row filter set on the previous view is
                ' applied to it again.
                dtModels = .getModelos()
                dtModels.DefaultView.RowFilter = rowf

            End With

            ' The count is taken from the filtered view. For example, 12 models with the filter
            ' B=200 leaving 3 shows "…:3". An empty result throws 5204 before the grid is rebound.
            msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)    'Total modelos
            If dtModels.Rows.Count <= 0 Then Throw New Exception(Me.SacaError("5204", superFrm.textosTB))   'No hay Modelos

            Call actDatos(dgModels, dtModels)

        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "JK"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the row to BIM after the code dialog. AIRE "Z" maps to intake and any other value to
    ''' outtake. Exports whose error message contains "BIM" are reported as a data problem, and all
    ''' other failures as a pipe communication problem.
    ''' </summary>
    Private Sub shootJK(l As DataRow)
        Try

            If Not codeRefresh(l) Then Exit Sub
            Dim dp As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.JKDataPointDTO
            With dp
                .Type = l.Item("CODIGO")
                .B = l.Item("B")
                .H = l.Item("H")
                .AirThrow = If(l.Item("AIRE") = "Z", "intake", "outtake")

                .OpenDamper = l.Item("ANGULO")
                .AirFlow = l.Item("VZU")
                .PressureLoss = l.Item("APT")
                .SoundLevel = l.Item("LWA")
            End With

            With New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Clapetas.JKBimService() With {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = dp}

                ' Or does not short-circuit, so HasGEOLines and HasLimits are both called. If
                ' either returns False, the message is shown and control jumps to fin, skipping
                ' the export.
                If .HasGEOLines() = False Or .HasLimits() = False Then

                    MsgBox("Not available BIM data for this product")
                    GoTo fin

                End If

                Try
                    Dim dataExport = .CreateExport(.dPoint.Type)
                    ' The export is saved to rutaTemp under the product type before it is sent
                    ' with OutBIM.
                    ServicioGlobal.saveBIMtest(.dPoint.Type, dataExport, rutaTemp)
                    ServicioGlobal.OutBIM(dataExport, superFrm.withBIMLinear)
                Catch ex As Exception
                    If ex.Message.Contains("BIM") Then

                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try
            End With
fin:
        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' A non-empty table is sorted as "TIPO,B,H" before binding. Passing no table binds Nothing,
    ''' which empties the grid, as resetForm does.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, Optional tabla As DataTable = Nothing)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)

            Call Estilo(dgw)

            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are rebuilt on every call. TIPO, B and H always appear; each measured column appears
    ''' only if the matching input box has visibleGrid set. The miCol objects are not kept, since
    ''' each one receives df in its constructor. Finally the columns are fitted to the panel width
    ''' minus 7.
    ''' </summary>
    Sub Estilo(ByRef df As belvovia.controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(filtros:=misFiltros)

        Dim colTipo As New belvovia.controles.miCol(df, "TIPO", "Mod.", 30, True, belvovia.controles.alin.izq, "", True, True)
        Dim colB As New belvovia.controles.miCol(df, "B", "B", 30, True, belvovia.controles.alin.cen, "", True, True)
        Dim colH As New belvovia.controles.miCol(df, "H", "H", 30, True, belvovia.controles.alin.cen, "", True, True)

        If txtGRADOS.visibleGrid Then
            Dim colAngulo As New belvovia.controles.miCol(df, "ANGULO", "α", 30, False, belvovia.controles.alin.der, "[°]", True, False)
        End If
        If txtVSTIRN.visibleGrid Then
            Dim colVstirn As New belvovia.controles.miCol(df, "VSTIRN", "Vstirn", 30, False, belvovia.controles.alin.der, "[m/s]", True, False)
        End If
        If txtVZU.visibleGrid Then
            Dim colVzu As New belvovia.controles.miCol(df, "VZU", "Vzu", 30, False, belvovia.controles.alin.der, "[m³/h]", True, False)
        End If
        If txtAPT.visibleGrid Then
            Dim colApt As New belvovia.controles.miCol(df, "APT", "Δpt", 30, False, belvovia.controles.alin.der, "[Pa]", True, False)
        End If
        If txtLWA.visibleGrid Then
            Dim colLwa As New belvovia.controles.miCol(df, "LWA", "Lwa", 30, False, belvovia.controles.alin.der, "[dB(A)]", True, False)
        End If

        df.reCol(spcGrande.Panel2.Width - 7)
    End Sub

    ''' <summary>
    ''' Fills the result labels from the newly current row. Exceptions are swallowed, so a row that
    ''' cannot be read leaves the labels unchanged.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count > 0 Then
                Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row

                Call CARGAFICHA(l)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Header clicks (index -1) and Linear BIM mode are ignored. After the user confirms (5206),
    ''' the row is added to the store.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If superFrm.withBIMLinear OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        Dim frmavi As New belvovia.controles.frmAvisoNw(Me.SacaError("5206", superFrm.textosTB), "", 1)
        frmavi.ShowDialog()

        If frmavi.DialogResult = Windows.Forms.DialogResult.Yes Then almacenJK.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
        frmavi.Dispose()
    End Sub

    ''' <summary>
    ''' A value of 0 is shown as blank. Integer fields go through CInt, which rounds half to even,
    ''' so 12.5 shows as 12 and 13.5 as 14. Vstirn keeps one decimal, so 3.46 shows as 3.5.
    ''' </summary>
    Sub CARGAFICHA(Lin As DataRow)
        Try

            If CDbl(Lin("ANGULO")) = 0 Then
                rGrados.Text = ""
            Else
                rGrados.Text = CInt(Lin("ANGULO")).ToString("#0")
            End If

            If CDbl(Lin("VSTIRN")) = 0 Then
                rVstirn.Text = ""
            Else
                rVstirn.Text = CDbl(Lin("VSTIRN")).ToString("#0.0")
            End If

            If CDbl(Lin("VZU")) = 0 Then
                rVzu.Text = ""
            Else
                rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            End If

            If CDbl(Lin("LWA")) = 0 Then
                rLwa.Text = ""
            Else
                rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            End If

            If CDbl(Lin("APT")) = 0 Then
                rApt.Text = ""
            Else
                rApt.Text = CInt(Lin("APT")).ToString("#0")
            End If


        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


#End Region

    Private Sub Navegar(ByVal file As String)
        Try

            If IO.File.Exists(file) Then
                visorHtml.Navigate(file)
            Else
                visorHtml.Navigate("")
            End If

        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

#Region "Funciones comprobaciones"

    ''' <summary>
    ''' Limits are refreshed first. A value of 0 means "not given" and is not range-checked; for
    ''' example an angle of 85 fails against the 1–80 range, while 0 is skipped. The failing box
    ''' gets focus, and the message names the quantity and its limit text. Text that cannot be
    ''' converted to Double throws and is wrapped in objError.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            Call limitesForm()

            If CType(txtGRADOS.Text, Double) <> 0 Then
                If Not txtGRADOS.LimitesMira Then
                    txtGRADOS.Focus()
                    Throw New Exception(Me.SacaError("5201", superFrm.textosTB) & " α " & vbCrLf & vbCrLf & txtGRADOS.limiteText)   'Revise los valores entrados
                End If
            End If

            If CType(txtVSTIRN.Text, Double) <> 0 Then
                If Not txtVSTIRN.LimitesMira Then
                    txtVSTIRN.Focus()
                    Throw New Exception(Me.SacaError("5201", superFrm.textosTB) & " Vstirn " & vbCrLf & vbCrLf & txtVSTIRN.limiteText)   'Revise los valores entrados
                End If
            End If

            If CType(txtVZU.Text, Double) <> 0 Then
                If Not txtVZU.LimitesMira Then
                    txtVZU.Focus()
                    Throw New Exception(Me.SacaError("5201", superFrm.textosTB) & " Vzu " & vbCrLf & vbCrLf & txtVZU.limiteText)   'Revise los valores entrados
                End If
            End If


            If CType(txtLWA.Text, Double) <> 0 Then
                If Not txtLWA.LimitesMira Then
                    txtLWA.Focus()
                    Throw New Exception(Me.SacaError("5201", superFrm.textosTB) & " Lwa " & vbCrLf & vbCrLf & txtLWA.limiteText)   'Revise los valores entrados
                End If
            End If

            If CType(txtAPT.Text, Double) <> 0 Then
                If Not txtAPT.LimitesMira Then
                    txtAPT.Focus()
                    Throw New Exception(Me.SacaError("5201", superFrm.textosTB) & " Δpt (ZU) " & vbCrLf & vbCrLf & txtAPT.limiteText)   'Revise los valores entrados
                End If
            End If

            ' If all five values are zero, message 5210 is raised with focus on Vzu.
            If CType(txtGRADOS.Text, Double) = 0 And CType(txtVSTIRN.Text, Double) = 0 And CType(txtVZU.Text, Double) = 0 And _
                CType(txtAPT.Text, Double) = 0 And CType(txtLWA.Text, Double) = 0 Then
                txtVZU.Focus()
                Throw New Exception(Me.SacaError("5210", superFrm.textosTB))
            End If

            ' Some box must already be disabled. lockCajas disables a box only when every box in
            ' its rule list is filled or disabled, so this requires enough values to complete at
            ' least one rule.
            If Not isLockAny(allTxt) Then
                Throw New Exception(Me.SacaError("5210", superFrm.textosTB))
            End If


        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' The angle always has the range 1–80. The other boxes take index 0 as the minimum and index 1
    ''' as the maximum of the current iModel's limit arrays.
    ''' </summary>
    Private Sub limitesForm()
        Try

            With txtGRADOS
                .limiteMinimo = 1
                .limiteMaximo = 80
            End With
            With txtVSTIRN
                .limiteMinimo = iModel.VSTIRNLim(0)
                .limiteMaximo = iModel.VSTIRNLim(1)
            End With
            With txtVZU
                .limiteMinimo = iModel.VZULim(0)
                .limiteMaximo = iModel.VZULim(1)
            End With
            With txtLWA
                .limiteMinimo = iModel.LwaLim(0)
                .limiteMaximo = iModel.LwaLim(1)
            End With
            With txtAPT
                .limiteMinimo = iModel.AptLim(0)
                .limiteMaximo = iModel.AptLim(1)
            End With

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' With no project, an already open JK store window is restored and focused instead of opening
    ''' a second one, and otherwise a new MDI child is created. With a project, the store opens as a
    ''' modal dialog and receives 9.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each Win As Windows.Forms.Form In Me.MdiParent.MdiChildren
                If TypeOf Win Is frmAlmacenClapeta AndAlso CType(Win, frmAlmacenClapeta).miProducto = "JK" Then
                    With CType(Win, frmAlmacenClapeta)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                        Exit Sub
                    End With
                End If
            Next
            Dim copia As DataTable = almacenJK.getAlmacen
            With New belvovia.catalogo.frmAlmacenClapeta(copia, "JK")
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            Dim copia As DataTable = almacenJK.getAlmacen
            With New belvovia.catalogo.frmAlmacenClapeta(copia, "JK", 9)
                .ShowDialog()
                .Focus()
            End With
        End If

    End Sub

    ''' <summary>
    ''' An empty Valor clears the filter. Otherwise the clause is appended with AND and its
    ''' description is added to msjFiltro; "TIPO='JK-LP'" followed by "B=200" gives "TIPO='JK-LP'
    ''' AND B=200". The total is recounted from the view.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto

                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If

            msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)    'Total modelos

        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a filter clause from the current cell. Strings are quoted with apostrophes doubled,
    ''' so O'B becomes 'O''B'. Numbers are formatted with the invariant culture so the decimal
    ''' separator is a point. The description uses the column header.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then Exit Sub

            Dim Valor As String = ""
            Dim Texto As String = ""

            Dim columnas As DataGridViewCell = dgModels.CurrentCell

            Dim col_B0 As String = columnas.DataGridView.Columns.Item(columnas.ColumnIndex).Name
            Dim ColumnaInfo As String = columnas.DataGridView.Columns.Item(columnas.ColumnIndex).HeaderText

            ' Only TIPO, B and H can be filtered, and each column only once while it has a clause
            ' in the current filter.
            If Array.Exists(misFiltros, Function(x) x = col_B0) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & col_B0 & "=") Then
                If columnas.ValueType.Name = "String" Then
                    Valor = String.Format("{0}='{1}'", col_B0, Convert.ToString(columnas.Value).Replace("'", "''"))
                Else
                    Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", col_B0, columnas.Value)
                End If
                Texto = String.Format("{0}={1} ", ColumnaInfo, columnas.Value)
            End If

            If Valor <> "" Then
                Call FILTRO(Valor, Texto)
            End If

        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub

    Public Sub lanzame(l As DataRow)
        Try
            ' Loading from a row happens only when the caller is frmProyecto. Any error in this
            ' method is shown, and a partly loaded row leaves the form as far as it got.
            If llamado.Name = "frmProyecto" Then
                ' An xTipo column marks a row saved with its own execution and code. Without it,
                ' the execution is inferred: "JK-LP 180" gives LP and any other type gives LU.
                If l.Table.Columns.Contains("xTipo") Then
                    cmbEjecucion.SelectedValue = l.Item("xEjecucion")
                Else
                    If l.Item("TIPO").ToString = "JK-LP 180" Then
                        cmbEjecucion.SelectedValue = "LP"
                    Else
                        cmbEjecucion.SelectedValue = "LU"
                    End If
                End If

                cmbB.Text = l.Item("B").ToString
                cmbH.Text = l.Item("H").ToString
                cmbConexion.SelectedValue = l.Item("OPCIONES")

                ' Each assignment raises txt_TextChanged, which rebuilds the locks. The angle is
                ' written unconditionally, and a later box that the earlier values have locked is
                ' skipped and keeps its current text.
                txtGRADOS.Text = CInt(l.Item("ANGULO"))
                If txtGRADOS.Enabled Then txtGRADOS.Text = Format(CInt(l.Item("ANGULO").ToString), "#0")

                ' Vzu is written with thousands grouping, so 1500 shows as 1,500 where the culture
                ' groups with commas.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                If txtVSTIRN.Enabled Then txtVSTIRN.Text = Format(CDbl(l.Item("VSTIRN").ToString), "#0.0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")

                ' A row with xTipo brings back its stored code. Otherwise a code is generated from
                ' the combos just set, and Calcula uses it once.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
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
    ''' Runs only when the text is numeric or empty. All boxes are unlocked first and the locks
    ''' are rebuilt from scratch, so clearing a value frees the boxes that depended on it.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtVZU.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtVSTIRN.TextChanged, txtGRADOS.TextChanged
        ' Non-numeric text leaves the current locks as they are. Clearing a box counts as a change
        ' and frees the boxes that depended on it.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' For each rule, an enabled box holding 0 is disabled once every box in its FUNCION list is
    ''' non-zero or disabled. For example, with a rule for APT listing VZU and GRADOS, entering Vzu
    ''' and an angle disables APT. Each disabling restarts the scan, because the new disabled box
    ''' may complete another rule. The recursion ends because a disabled box never qualifies again.
    ''' </summary>
    Sub lockCajas()
        Try
            '1ro calculamos el grado de llenado de cada cuadro
            'Cada fila puede tener varios cuadros llenos y varios vacios
            'Comprlobar vacios
            'bloquear todos los vacios menos el maximo vacio en cada fila
            'bloquear todos los que están vacios no siendo la columna máxima vacio

            For Each fila As ObjCuadroFn In cuadros
                ' Inside the loop, cuadros is this rule's neighbour list and not the field.
                Dim cuadros As New List(Of String)(fila.FUNCION.Split(","))
                Dim txtx As mCaja = FormCtrlByName("txt" & fila.CUADRO)

                If txtx.valorNumerico = 0 And txtx.Enabled Then     'The Box is enabled and empty,
                    Dim ctrlAll As Boolean = True

                    For Each vc In cuadros                          'search empty neighbouring boxes
                        Dim vTxt As mCaja = FormCtrlByName("txt" & vc)
                        ctrlAll = ctrlAll And
                          (vTxt.valorNumerico <> 0 Or vTxt.Enabled = False) 'any neighbouring box is not empty
                    Next
                    If ctrlAll Then
                        txtx.Enabled = False
                        lockCajas()

                    End If
                End If

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends without clearing, so it is meant to run once, as Load does; a second call would add
    ''' every box twice.
    ''' </summary>
    Sub chargeTxtList()
        For Each ctrl As Windows.Forms.Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                allTxt.Add(ctrl)
            End If
        Next
    End Sub

    Sub unlockAll(cajas As List(Of mCaja))
        For Each ctrl As mCaja In cajas
            ctrl.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first disabled box; an empty list gives False.
    ''' </summary>
    Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each ctrl As mCaja In cajas
            If Not ctrl.Enabled Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Joins the type and execution with fixed segments; JK and LP give
    ''' "JK-LP-0000-0000-SV-W01-R-E000-AU-NA-ER0-RB0-ES0". Any exception returns Nothing.
    ''' </summary>
    Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, _
                                     "0000", "0000", "SV", "W01", "R", "E000", "AU", "NA", "ER0", "RB0", "ES0")

        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows the code dialog for the row as a modal window. The result is True only if the dialog
    ''' reports estado; a cancel, or any exception while it is shown, gives False, and callers then
    ''' stop.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try

            Using frm As New frmJKcode(l)

                frm.ShowDialog()
                If Not frm.estado Then Throw New Exception

            End Using

        Catch
            Return False
        End Try
        Return True
    End Function

#End Region

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles lblGrados.Click

    End Sub

End Class
