' Windows Forms screen that finds valve models from the values the user types, lists them in a
' grid, and passes a chosen row on to a data sheet, a BIM export, a project line or the local
' store. On Load the text-box list is collected, defaults and limits are set through resetForm,
' and a row passed to the constructor is replayed through lanzame. Calcula validates the inputs,
' builds a fresh calculator, replaces the result table and keeps the previous row filter where it
' still applies. Each edit re-locks the input boxes through the Cuadros table. Option Compare Text
' makes the string = and <> comparisons here case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles.funciones
Imports belvovia.controles
Imports System.IO
Imports belvovia.datos.Accesos.Varios
Imports System.Collections.Generic
Imports BELVOVIA.Calculators.SoldeVo.Valvulas
Imports BELVOVIA.Calculators.SoldeVo.Valvulas.CuadroFN.DTOs
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Valvulas
Imports BELVOVIA.Calculators.BraleTec.DTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs


''' <summary>
''' Every menu action and grid event reads rows through dtModels.DefaultView, so the grid's row
''' index always refers to the sorted, filtered order rather than to the raw table.
''' </summary>
Public Class frmSVAFS
    Inherits frmBaseA

#Region "Declaraciones"
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Receives the rows the user confirms on double click; the store window opened by miAlmacen
    ''' lists its contents.
    ''' </summary>
    Protected almacenSVAFS As New clsDIFalmacen(superFrm.idioma)
    ''' <summary>
    ''' Created here at construction, then recreated on Load and again on each Calcula, so no
    ''' calculator state is carried from one calculation to the next.
    ''' </summary>
    Protected IModel As BELVOVIA.Calculators.SoldeVo.Valvulas.ISVAFS = New BELVOVIA.Calculators.SoldeVo.Valvulas.SVAFS
    ''' <summary>
    ''' Filled at construction and refilled on Load after the language is set; lockCajas reads these
    ''' entries to decide which input box to lock.
    ''' </summary>
    Protected Cuadros As List(Of BELVOVIA.Calculators.SoldeVo.Valvulas.CuadroFN.DTOs.ObjCuadroFn) = IModel.cuadroFN("X")
    ''' <summary>
    ''' Empty until chargeTxtList runs on Load; unlockAll and isLockAny work only on the boxes
    ''' listed here.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)

    ''' <summary>
    ''' Replaced by a new table on every Calcula, so the row filter has to be carried across by hand
    ''' each time.
    ''' </summary>
    Private dtModels As New DataTable
    Private miModelo As String = ""
    ''' <summary>
    ''' Set from a project row in lanzame; Calcula passes it to the calculator once and then resets
    ''' it to 0, so only the first calculation after a reload uses it.
    ''' </summary>
    Private miNW As Integer = 0
    ''' <summary>
    ''' Set only by lanzame; when it is empty Calcula builds the code from the combos with codigoOn,
    ''' and it is cleared after each use.
    ''' </summary>
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False

    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    ''' <summary>
    ''' A nonzero value means an existing project line is being edited: GrabarLinea locks that line
    ''' and uses precio as the base price.
    ''' </summary>
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    ''' <summary>
    ''' When set, Load replays this row through lanzame and then deletes it from its table.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' lanzame acts only when this form's Name is frmProyecto; it is also passed to revisaLP after
    ''' a line is saved.
    ''' </summary>
    Private llamado As Form

    Private kTabControles As String() = {"txtVZU", "txtLwa", "txtAPT"}
    Protected rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("belvovia.catalogo.resSVA", My.Application.GetType().Assembly)

    ''' <summary>
    ''' Does triple duty: it is the grid's sort order (TIPO, then NW), the column list given to
    ''' miStilo, and the only columns FiltroSi will filter on.
    ''' </summary>
    Private misFiltros As String() = {"TIPO", "NW"}

    ''' <summary>
    ''' Taken from the shared setting when the form is constructed and used for every calculator and
    ''' for the language table.
    ''' </summary>
    Private _idioma As String = belvovia.controles.superFrm.idioma

#End Region

    ''' <summary>
    ''' The other constructors chain here, so InitializeComponent always runs before any field they
    ''' set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal modelo As String)
        Me.New
        Me.miModelo = modelo
    End Sub

    ''' <summary>
    ''' Used to reopen a saved row: a nonzero Proyecto opens the store as a modal dialog, and a
    ''' nonzero linProyecto makes saving edit that line.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        Me.New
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

    Private Sub frmSVAFS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence when both BIM flags are set.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))

            Me.Name = "frmSVAFS"
            ' Must come before resetForm, because iniValues and fichaRevisada work on the list
            ' this fills.
            chargeTxtList()
            IModel = New BELVOVIA.Calculators.SoldeVo.Valvulas.SVAFS()
            IModel.Idioma = _idioma
            Cuadros = IModel.cuadroFN("X")
            ' Same minimum that siFoco restores when the image panel is hidden.
            spcGrande.Panel2MinSize = 240
            Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(Me.spcGrande.Panel1)

            Botonera.VB_Load()
            tabulame(Me.kTabControles)

            ' Runs before lanzame so that values reloaded from a row overwrite the defaults rather
            ' than the reverse.
            Call Me.resetForm()
            ' A missing help file makes the viewer navigate to an empty address.
            Navegar(rutaGaleria + "HELP\SVAFS.mht")
            picSVAFS.Image = DirectCast(rm.GetObject("SVAFS"), Global.System.Drawing.Bitmap)
            picApertura.Image = DirectCast(rm.GetObject("SVAFS_a"), Global.System.Drawing.Bitmap)
            If Not (datosIni Is Nothing) Then
                ' The row is consumed once: after being replayed it is deleted, which removes a
                ' newly added row or marks an existing one as deleted.
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            ' Non-framework errors are wrapped in the shared objError with a tag naming where they
            ' came from; clsError instances are shown unchanged.
            objError.MsgAnexo = "SVAFS"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' Translates control texts and then tooltips from the same language table; the window
            ' title is copied afterwards, so it reflects the translated heading.
            revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            revisaTT(Me, Me.idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Stacks every panel that has a Tag at the same spot (4,22); the image panel gets height 550
    ''' and every other panel gets 290, which matches the splitter positions used in siFoco.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each c As Control In pnl.Controls
            If TypeOf (c) Is Panel Then
                With DirectCast(c, Panel)
                    If .Tag <> "" Then
                        .Location = New System.Drawing.Point(4, 22)
                        If .Name = "spnImg" Then
                            .Size = New System.Drawing.Size(729, 550)
                        Else
                            .Size = New System.Drawing.Size(729, 290)
                        End If
                    End If
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' The lower minimum is cleared before the splitter moves down to 572, which is 22 plus the
    ''' image height of 550, and is restored only after the splitter moves back to 314. This order
    ''' keeps the distance from clashing with the 240 minimum of the lower panel.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If Me.spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picSVAFS.Paint, spnInicio.Paint, spnImg.Paint
        Using marco As New System.Drawing.Pen(System.Drawing.Color.DarkGray, 2)
            ' sender is late-bound, so any control wired here works; the 2-pixel pen is inset by 1
            ' so the whole border stays inside the control.
            e.Graphics.DrawRectangle(marco, New System.Drawing.Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Pressing Enter in any input box runs the whole calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.Calcula()
        End If
    End Sub

    ''' <summary>
    ''' Zeroes the three inputs and the three result labels and sets the gap to 6.0, which lies
    ''' inside the 5 to 10 range set in limitesForm; every box is then re-enabled.
    ''' </summary>
    Public Sub iniValues()
        Try
            Me.txtVZU.Text = 0.ToString("#0")
            Me.txtLWA.Text = 0.ToString("#0")
            Me.txtAPT.Text = 0.ToString("#0")
            Me.txtSepara.Text = Format(6, "#0.0")
            Me.rVzu.Text = 0.ToString("#0")
            Me.rLwa.Text = 0.ToString("#0")
            Me.rApt.Text = 0.ToString("#0")
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "SVAFS"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            ' Single choice; its value becomes TIPO for the calculator and the first part of the
            ' code from codigoOn.
            lista.Add(New controles.comun.cmbItems("SVAFS", ""))
            IniCombo(cmbTipo, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "SVAFS"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbPintura()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            ' Pintura and Accesorios values become the third and fourth parts of the code built by
            ' codigoOn.
            lista.Add(New controles.comun.cmbItems("9010", ""))
            lista.Add(New controles.comun.cmbItems("xxxx", ""))
            IniCombo(cmbPintura, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "SVAFS"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbAccesorios()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("Z00", ""))
            lista.Add(New controles.comun.cmbItems("ZVS", ""))
            IniCombo(cmbACCESORIOS, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "SVAFS"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

#Region "MENU"

    ''' <summary>
    ''' In Linear mode only the BIM item remains among these five, and the project, store, documents
    ''' and comfort items are hidden. Trimble only adds BIM and leaves the rest as designed; the
    ''' ToUpper calls make the match case-insensitive.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' Row actions check both that the table has rows and that a current row
                    ' exists, then map the grid index through the view.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootSVAFS(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' An empty clause clears the whole row filter and its label.
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaSVAFS(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    ' The store window opens only when the store already holds rows.
                    If almacenSVAFS.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim doc As frmDocumentos = New frmDocumentos("SVAFS")
                    doc.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Passes every input box whose name starts with txt to the limits window, opened under the
    ''' same MDI parent as this form.
    ''' </summary>
    Public Sub showlimits()
        Dim txts As New List(Of mCaja)
        For Each ctrl As Control In Me.pnCalculo.Controls
            If TypeOf (ctrl) Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then txts.Add(ctrl)
        Next
        Dim showLim As New frmLimitesValvulas(txts, "SVAFS", "Z")
        showLim.MdiParent = Me.ParentForm
        showLim.Show()
    End Sub

    Public Sub resetForm()
        ' Clearing the table empties the grid that is still bound to it before the grid is unbound
        ' a few steps later.
        dtModels.Clear()
        dgModels.Refresh()
        Me.msjTotal.Text = ""
        Me.msjFiltro.Text = ""
        Call FILTRO()
        Me.miNW = 0

        Call Me.iniValues()
        Call Me.IniCmbTipo()
        Call Me.IniCmbPintura()
        Call Me.IniCmbAccesorios()
        ' Brings the start panel back to the front through the button bar.
        Botonera.BontonClick(spnInicio.Tag)
        ' Passing Nothing unbinds the grid but still rebuilds its columns.
        actDatos(dgModels, Nothing)
        ' Limits are set last, after the defaults they apply to.
        Call limitesForm()
    End Sub

    Private Sub InformaSVAFS(ByVal l As DataRow)
        Try
            Dim VW As Control = New frmFichaValvulasOct(l, "SVAFS")
            VW.Show()
            VW.BringToFront()
            VW.Focus()
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Needs an active project: if the stored ID is no longer valid it is reset to 0, the user is
    ''' warned and the project dialog opens, and saving stops if no project is chosen. The line is
    ''' then locked. A lock failure shows error 930. Other errors are rethrown to the menu handler.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If Not (modProyecto.okProyecto(frmContainer.ProActID)) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim avi As New frmAvisoNw(Me.SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                avi.ShowDialog()
                avi.Dispose()
                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Exit Sub
                End If
            End If

            If modLineas.lockLinea(frmContainer.ProActID, Me.linProyecto) Then
                Try
                Dim Modelo As String = Lin("CODIGO")
                Dim Tipo As String = Lin("TEXTO")
                ' Only an edited line keeps its stored price as the base; a new line starts at 0.
                Dim PrecioBase As Double = IIf(Me.linProyecto <> 0, CDbl(Me.precio), 0)
                Using Proyecto As New frmProyectoLinea(Me.Pos1, Me.Pos2, Modelo, Tipo, Me.Observa, Me.Unidades, PrecioBase, False, "SVAFS", Lin)
                Proyecto.ShowDialog()
                If Proyecto.estado Then
                    ' When editing, the user is asked a question; answering Yes releases the lock
                    ' and sets the line number to 0, so FichaLin and setLinea run with 0 instead
                    ' of the edited line.
                    If Me.linProyecto <> 0 Then
                        Using aviso As New frmAvisoNw(Me.SacaError("5211", superFrm.textosTB) + "?", "", 3, 1, Nothing)
                            aviso.ShowDialog()
                            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                                Me.linProyecto = 0
                            End If
                        End Using
                    End If
                    ' Units and price are converted with CDbl from the dialog's text, so
                    ' non-numeric text raises an error that reaches the outer handler. The row
                    ' itself is also stored through filaXML.
                    modLineas.FichaLin(Me.linProyecto, frmContainer.ProActID, Proyecto.txtPos1.Text, Proyecto.txtPos2.Text, Proyecto.txtArticulo.Text, Proyecto.txtDescripcion.Text, CDbl(Proyecto.txtUnidades.Text), CDbl(Proyecto.txtPrecio.Text), Lin("TIPO").ToString.Trim, Proyecto.txtObservaciones.Text, "", filaXML(Lin), "", Proyecto.comercialXML)
                    modLineas.setLinea(Me.linProyecto)
                    Me.cosas.revisaLP(Me, Me.llamado)
                End If
                End Using
                Finally
                ' Runs even when the dialog is cancelled or fails, using whatever line number is
                ' current at that point.
                modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
                End Try
            Else
                Me.msgError(Me.SacaError("930", superFrm.textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim VW As Control = New frmComfort
            VW.Show()
            VW.Focus()
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

#End Region

#Region "Calculo Formatos y Datos"
    Private Sub Calcula()
        Try
            ' Clearing first empties the bound grid, and Refresh paints the wait message before
            ' the calculation starts.
            dtModels.Clear()
            Me.msjTotal.Text = Me.SacaError("5205", superFrm.textosTB)
            Me.Refresh()

            ' Throws on invalid input, which ends the calculation before the calculator is
            ' touched.
            Call fichaRevisada()
            IModel = New BELVOVIA.Calculators.SoldeVo.Valvulas.SVAFS()
            IModel.Idioma = _idioma
            IModel.TIPO = cmbTipo.SelectedValue
            ' miNW and miNwCode are used once and then reset, so later calculations fall back to
            ' no NW and to the combo-built code.
            IModel.NW = miNW
            miNW = 0
            IModel.Separa = txtSepara.Text
            IModel.VZU = Me.txtVZU.Text
            IModel.LWA = Me.txtLWA.Text
            IModel.APT = Me.txtAPT.Text
            IModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            IModel.misModelos()
            ' The filter is read from the old table's view before the table is replaced, then
            ' applied again to the new one; if rFiltro cannot apply it, the filter and its label
            ' are cleared.
            Dim mFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = IModel.getModelos
            If Not rFiltro(mFiltro, dtModels) Then
                Me.msjFiltro.Text = ""
                Me.FILTRO()
            End If
            ' Shows the number of visible rows, so it counts only rows that pass the filter.
            Me.msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)

            ' With no results the message is raised after the count is shown, and the grid stays
            ' bound to the old, already cleared table.
            If dtModels.Rows.Count <= 0 Then
                Throw New Exception(Me.SacaError("5204", superFrm.textosTB))
            End If
            actDatos(dgModels, dtModels)
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "SVAFS"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub shootSVAFS(ByVal l As DataRow)
        Try

            ' Fields come straight from the row's columns, while the air throw is always outtake.
            Dim DP As New SVAFSDataPointDTO With
            {
                .Type = l("CODIGO"),
                .NW = l("NW"),
                .AirThrow = "outtake",
                .AirFlow = l("VZU"),
                .PressureLoss = l("APT"),
                .SoundLevel = l("LWA"),
                .GapWidth = l("SEPARA")
            }

            Dim pjBIM As New SVAFSBimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = DP}

            ' Or evaluates both checks; either one failing stops the export with a message.
            If Not pjBIM.HasGEOLines() Or Not pjBIM.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try
                Dim pjBimC As String = pjBIM.CreateExport(pjBIM.dPoint.Type)
                ' A copy of the export is saved under the temp folder before it is sent on.
                saveBIMtest(pjBIM.dPoint.Type, pjBimC, rutaTemp)
                OutBIM(pjBimC, superFrm.withBIMLinear)
            Catch ex2 As Exception
                ' The message is split by whether it contains BIM; String.Contains is
                ' case-sensitive whatever Option Compare says.
                If ex2.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try

        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Sorting is set only on a non-empty table. Columns are rebuilt before the table is bound, and
    ''' Nothing leaves the grid empty.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Estilo(ByRef df As miDGW)
        ' Columns are cleared and recreated on every bind, so a change to a column here shows up
        ' on the next bind.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim Columnas As New miCol(df, "TIPO", "Mod.", 30, True, alin.izquierda, "", True, True, Nothing, "", False)
        Dim Columnas2 As New miCol(df, "NW", "NW", 30, True, alin.centrado, "", True, True, Nothing, "", False) ' muestra el numero de norma interno
        Dim Columnas4 As New miCol(df, "VZU", "Vab", 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim Columnas5 As New miCol(df, "APT", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
        Dim Columnas8 As New miCol(df, "LWA", "Lwa", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
        ' Fits the column widths to the width of the right-hand panel.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    ''' <summary>
    ''' Keeps the result labels in step with the selected row. Errors are ignored, so a moment with
    ''' no current row while the grid rebinds shows nothing.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            CARGAFICHA(Lin)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Disabled in Linear BIM mode and ignored on header clicks; the row stored is taken from
        ' CurrentRow through the view, not from e.RowIndex.
        If Not superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim aviso As New frmAvisoNw(Me.SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()
            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                almacenSVAFS.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            aviso.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' CInt rounds to the nearest integer, halves to even, so a VZU of 152.5 shows as 152. A DBNull
    ''' cell throws and is wrapped in objError.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub Navegar(ByVal ruta As String)
        Try
            visorHtml.Navigate(If(File.Exists(ruta), ruta, ""))
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Limits are refreshed first, then each nonzero field is checked in order: gap, VZU, LWA, APT.
    ''' The first field out of range takes the focus and raises an error naming it with its limit
    ''' text. Text is compared with 0 as a number, so empty text raises a conversion error instead.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' aqui una vez lanzado hay que mirar todas las casillas que estén en 0 y refrescar los limites
            Call limitesForm()
            If txtSepara.Text <> 0 Then
                If Not txtSepara.LimitesMira(0, 0, False) Then
                    txtSepara.Focus()
                    Throw New Exception(String.Format("{0} S {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, txtSepara.limiteText))
                End If
            End If
            If txtVZU.Text <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, txtVZU.limiteText))
                End If
            End If
            If txtLWA.Text <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, txtLWA.limiteText))
                End If
            End If

            If txtAPT.Text <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, txtAPT.limiteText))
                End If
            End If
            ' A gap alone is not enough; at least one of the three values must be given.
            If txtSepara.Text <> 0 And txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(Me.SacaError("5210", superFrm.textosTB))
            End If

            ' At least one box must also be locked, meaning lockCajas has found enough entered
            ' values to determine some other box.
            If Not isLockAny(allTxt) Then Throw New Exception(Me.SacaError("5210", superFrm.textosTB))
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Called from fichaRevisada before Calcula replaces IModel, so the limits come from the
    ''' calculator instance that existed before that call.
    ''' </summary>
    Private Sub limitesForm()
        Try

            txtSepara.limiteMinimo = 5
            txtSepara.limiteMaximo = 10

            ' Index 0 of each limit array is used as the minimum and index 1 as the maximum.
            txtVZU.limiteMinimo = IModel.VZULim(0)
            txtVZU.limiteMaximo = IModel.VZULim(1)
            txtLWA.limiteMinimo = IModel.LwaLim(0)
            txtLWA.limiteMaximo = IModel.LwaLim(1)
            txtAPT.limiteMinimo = IModel.AptLim(0)
            txtAPT.limiteMaximo = IModel.AptLim(1)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Sub miAlmacen()
        ' Without a project an open store window for SVAFS is brought back, or a new MDI child is
        ' opened. With a project a modal store opens in mode 9 and is disposed on close.
        If Proyecto = 0 Then
            For Each frm As Form In Me.MdiParent.MdiChildren
                If TypeOf frm Is frmAlmDif AndAlso (CType(frm, frmAlmDif)).miProducto = "SVAFS" Then
                    Dim nf As frmAlmDif = DirectCast(frm, frmAlmDif)
                    nf.Show()
                    nf.Focus()
                    nf.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            Dim listado As DataTable = almacenSVAFS.getAlmacen
            Dim nuevaFrm As New frmAlmDif(listado, "SVAFS", 0)
            nuevaFrm.MdiParent = Me.ParentForm
            nuevaFrm.Show()
            nuevaFrm.Focus()
        Else
            Dim listado As DataTable = almacenSVAFS.getAlmacen
            Dim nuevaFrm As New frmAlmDif(listado, "SVAFS", 9)
            nuevaFrm.ShowDialog()
            nuevaFrm.Focus()
            nuevaFrm.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' An empty Valor clears everything; otherwise the clause is ANDed onto the current filter,
    ''' e.g. TIPO='SVAFS' then NW=200 gives TIPO='SVAFS' AND NW=200, and the label text accumulates.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                Me.msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " + Valor
                End If
                dtModels.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            Me.msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub FiltroSi()
        Try
            Dim campoCurrent As DataGridViewCell
            Dim miFiltro As String = ""
            Dim miMicroFiltro As String = ""
            Dim nameColumn As String = ""
            Dim headerColumn As String = ""

            ' Nothing to filter when no rows are visible.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            campoCurrent = dgModels.CurrentCell
            nameColumn = campoCurrent.DataGridView.Columns(campoCurrent.ColumnIndex).Name
            headerColumn = campoCurrent.DataGridView.Columns(campoCurrent.ColumnIndex).HeaderText
            ' Only TIPO and NW can be filtered, and each only once, judged by whether its clause
            ' already appears in the filter string. String cells are quoted and others are not,
            ' giving for example TIPO='SVAFS' or NW=200.
            If Array.Exists(misFiltros, Function(x) x = nameColumn) AndAlso (Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & nameColumn & "=")) Then
                If campoCurrent.ValueType.Name = "String" Then
                    miFiltro = String.Format("{0}='{1}'", nameColumn, Convert.ToString(campoCurrent.Value).Replace("'", "''"))
                Else
                    miFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", nameColumn, campoCurrent.Value)

                End If
                ' The label uses the column header instead of the field, e.g. Mod.=SVAFS followed
                ' by a space.
                miMicroFiltro = String.Format("{0}={1} ", headerColumn, campoCurrent.Value)
            End If

            If miFiltro <> "" Then
                Call FILTRO(miFiltro, miMicroFiltro)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#End Region

#Region "Recibe de..."

    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Values are taken over only when the caller is the project form. A row with an xTipo
            ' column also carries the combo selections and its own CODIGO. A failure here is
            ' shown to the user.
            If llamado.Name = "frmProyecto" Then
                ' NW arrives as text and is converted implicitly to the integer field.
                miNW = l("NW").ToString
                txtSepara.Text = CDbl(l("SEPARA"))
                If l.Table.Columns.Contains("xTipo") Then
                    Me.cmbTipo.SelectedValue = l("xTipo")
                    Me.cmbPintura.SelectedValue = l("xPintura")
                    Me.cmbACCESORIOS.SelectedValue = l("xAccesorios")
                    If l.Table.Columns.Contains("CODIGO") Then
                        miNwCode = l("CODIGO")
                    Else
                        miNwCode = codigoOn()
                    End If
                    _nwCode = False
                End If

                ' Only enabled boxes are filled. Each assignment fires TextChanged and relocks, so
                ' a box locked by the values set before it is skipped.
                If Me.txtVZU.Enabled = True Then Me.txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If Me.txtLWA.Enabled = True Then Me.txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If Me.txtAPT.Enabled = True Then Me.txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                Me.BringToFront()
                ' Calculates at once, consuming the NW and the code set above.
                Call Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Lock state is rebuilt from scratch on every numeric or empty edit, so setting a value back
    ''' to zero releases the boxes it had locked. Other text leaves the locks as they were.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' Each Cuadros entry names a box (CUADRO) and the boxes it depends on (FUNCION,
    ''' comma-separated). The box is locked when it is zero, still enabled, and every box it depends
    ''' on has a value or is locked. For example an entry APT with VZU,LWA disables txtAPT once both
    ''' are nonzero. After each lock the scan restarts, because the new lock may complete another
    ''' entry. This ends because every pass disables one more box.
    ''' </summary>
    Sub lockCajas()
        Try
            For Each t As ObjCuadroFn In Cuadros
                Dim v As List(Of String) = t.FUNCION.Split(",").ToList
                Dim cj As mCaja = FormCtrlByName("txt" + t.CUADRO)
                If cj.valorNumerico = 0 And cj.Enabled = True Then
                    Dim sinValor As Boolean = True
                    For Each c As String In v
                        Dim cTemp As mCaja = FormCtrlByName("txt" + c)
                        sinValor = sinValor And ((cTemp.valorNumerico <> 0) Or cTemp.Enabled = False)
                    Next
                    If sinValor Then
                        cj.Enabled = False
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called once on Load; a second call would add every box again.
    ''' </summary>
    Sub chargeTxtList()
        For Each ctrl As Control In Me.pnCalculo.Controls
            If TypeOf (ctrl) Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then allTxt.Add(ctrl)
        Next
    End Sub

    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each c As Control In cajas
            c.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as one box in the list is disabled, and False for an empty list.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each c As Control In cajas
            If c.Enabled = False Then Return True
        Next
        Return False
    End Function

#Region "Const'r Variables"

    ''' <summary>
    ''' Joins type, a fixed 000 and the two combo values, e.g. SVAFS-000-9010-Z00; an empty
    ''' selection leaves its part empty, and any error returns Nothing.
    ''' </summary>
    Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}", cmbTipo.SelectedValue, "000", cmbPintura.SelectedValue, cmbACCESORIOS.SelectedValue)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region


End Class
