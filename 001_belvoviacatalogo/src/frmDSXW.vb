' Runs a selection screen for DSXW models. The user fills numeric input boxes and three combos,
' and Calcula checks the boxes against limits taken from iModel. It then copies the inputs into a
' fresh iModel and binds the returned model table, dtModels, to dgModels. Moving through the grid
' fills the r* result labels, and the menu sends the current grid row to a detail sheet, a project
' line, the store or a BIM export. Each of those routes first passes the row through the
' codeRefresh dialog. Shared state (dtModels and its DefaultView filter, iModel, allTxt, cuadros,
' miRa) ties the steps together, and Load must fill allTxt and idiomaForm before resetForm runs.
' Option Compare Text makes the string comparisons in this file, such as the "Z"/"A" air tests and
' menu names, ignore case.
Option Compare Text

Imports System.IO
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports ZenlaTo
Imports ZenlaTo.DifusoresComun
Imports System.Linq.Enumerable
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs

Public Class frmDSXW

#Region "Variables globales"
    Protected idiomaForm As clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Built with the global idioma. Rows are added to it by the grid double-click, and its table
    ''' feeds tsAlmacen and miAlmacen.
    ''' </summary>
    Protected almacenDSXW As New clsDIFalmacen(idioma)
    ''' <summary>
    ''' Replaced in Load once _idioma is set, and again on every Calcula, so limitesForm always
    ''' reads whatever instance is current.
    ''' </summary>
    Protected iModel As Difusores.IDifusores = New Difusores.clsDSXW
    ''' <summary>
    ''' Each objCuadroFn pairs a box name (CUADRO) with a comma-separated list of box names
    ''' (FUNCION). lockCajas uses these pairs to decide which boxes to disable.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("DSXW")
    ''' <summary>
    ''' Filled once by chargeTxtList at load with every mCaja in pnCalculo whose name starts with
    ''' "txt". unlockAll and isLockAny walk it.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)
    ''' <summary>
    ''' When non-empty it is used as iModel.NuevoCodigo instead of codigoOn(). Calcula clears it
    ''' right after, so it applies to a single calculation.
    ''' </summary>
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    ''' <summary>
    ''' Holds the current result table. Grid rows index into its DefaultView, which carries the sort
    ''' and the RowFilter, not into Rows, so the same row index can point to different DataRows once
    ''' a filter or sort is active.
    ''' </summary>
    Dim dtModels As New DataTable

#End Region

#Region "Variables proyectos"
    ''' <summary>
    ''' These project fields come from the long constructor. A non-zero linProyecto means an
    ''' existing project line is being edited, and GrabarLinea then locks it and pre-fills its
    ''' price.
    ''' </summary>
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
#End Region
    Dim datosIni As DataRow
    Dim llamado As Form
    ''' <summary>
    ''' Slot value restored by lanzame from a project row. Calcula hands it to iModel.Ranura once
    ''' and then resets it to 0, so later calculations send 0.
    ''' </summary>
    Private miRa As Integer = 0
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Supplies the "lamas" and "DSXW" bitmaps shown in picVena and picDSXW.
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager("belvovia.catalogo.resDSXW", My.Application.GetType().Assembly)
    ''' <summary>
    ''' Columns the user may filter on with FiltroSi. Joined with commas, they also give the grid
    ''' sort order "TIPO,RANURAS,LAMAS".
    ''' </summary>
    Private misFiltros() As String = {"TIPO", "RANURAS", "LAMAS"}
    ''' <summary>
    ''' Captured from the global idioma when the form is built. Load and Calcula pass it to every
    ''' new iModel.
    ''' </summary>
    Private _idioma As String = idioma

    ''' <summary>
    ''' Me.New() runs InitializeComponent first, so the controls exist before Load. A non-null
    ''' datosIni makes Load replay that row through lanzame and run a calculation at once.
    ''' </summary>
    Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0,
            Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "",
            Optional Observa As String = "")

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
        ' Required by the Windows Form Designer
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The order matters here. chargeTxtList must fill allTxt before resetForm, whose iniValues
    ''' unlocks it. idiomaForm must exist before resetForm, because IniCmbAire reads its texts.
    ''' iModel and cuadros are rebuilt with _idioma before any limits are read. clsError is shown as
    ''' raised, and any other exception is wrapped in objError.
    ''' </summary>
    Private Sub frmDSXWnew_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.Name = "frmDSX"
            ' withBIMLinear wins when both BIM flags are set. With neither flag set, "" hides the
            ' BIM items.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            ''2023.04.04 Carga listado Valores
            chargeTxtList()
            iModel = New Difusores.clsDSXW
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFn("DSXW")

            ' 240 is the same minimum that siFoco restores when the image panel hides.
            spcGrande.Panel2MinSize = 240
            'Definimos la clase para el lenguaje seleccionado
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()

            Tabulame(kTabControles)
            resetForm()
            ' Navegar loads an empty page when the help file does not exist.
            Navegar(rutaGaleria & "HELP\DSXW.mht")
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                ' The row has already been replayed by lanzame, so it is deleted from its table
                ' here and is not picked up again.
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
            'Asigna los textos en el idioma seleccionado
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            Me.miTitulo.Text = "DSXW"
            Me.Text = Me.miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct Panel children with a non-empty Tag are moved to (4,22). spnImg gets 980x550 and
    ''' every other tagged panel 980x290. A panel whose Tag is Nothing compares equal to "" and
    ''' keeps its designer layout.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        Dim ctrl As Control
        For Each ctrl In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If ctrl.Tag <> "" Then
                    ctrl.Location = New Drawing.Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        ctrl.Size = New Drawing.Size(980, 550)
                    Else
                        ctrl.Size = New Drawing.Size(980, 290)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The order of the two assignments keeps SplitterDistance and Panel2MinSize compatible at each
    ''' step. When the image shows, the minimum drops to 0 before the splitter moves down to 572.
    ''' When it hides, the splitter moves back to 314 before the 240 minimum is restored.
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
    ''' Draws a 2-pixel dark gray frame just inside the painted panel. sender is late-bound for
    ''' Width and Height.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Pressing Enter in a control routed to this override starts a calculation, just like the
    ''' tsCalculo item.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

#Region "CAMBIO DE AIRE"
    ''' <summary>
    ''' Zeroes every input box and result label, using the same formats CARGAFICHA writes. Each
    ''' assignment to an input fires txt_TextChanged, which can lock boxes along the way, so the
    ''' final unlockAll is what leaves every box enabled.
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
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rATK.Text = 0.ToString("#0.0")
            rXKR.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            unlockAll(allTxt)

        Catch ex As Exception
            objError.MsgAnexo = "DSXW"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Offers Z and A, captioned from the language table, with Z preselected. Both iModel.Aire and
    ''' the label and column texts depend on this value.
    ''' </summary>
    Public Sub IniCmbAire()
        Try
            Dim listitem As New List(Of cmbItems)
            listitem.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            listitem.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))

            frmBaseA.IniCombo(cmbAire, listitem, "Z")

        Catch ex As Exception
            objError.MsgAnexo = "DSXW"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The values "100" and "0" are what Calcula copies into iModel.Compuerta. "100" is the
    ''' default.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim listitem As New List(Of cmbItems)
            listitem.Add(New cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            listitem.Add(New cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))

            frmBaseA.IniCombo(cmbCompuerta, listitem, "100")

        Catch ex As Exception
            objError.MsgAnexo = "DSXW"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Exceptions are swallowed, so a failure here does not stop the combo from changing.
    ''' </summary>
    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        Try
            controlAire(cmbAire.SelectedValue)
            checkVar()
            limitesForm()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Six groups of labels, boxes and result labels are first switched off, then switched on only
    ''' when the air value is Z. With A, only the Vzu, Lwa and Δpt inputs remain in use.
    ''' </summary>
    Public Sub checkVar()
        'VISIBLES PULSION
        Dim PVX() As String = {"lblX", "lblX_U", "txtX", "rX"},
            PVMAX() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"},
            PATK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"},
            PXKR() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"},
            PNI() As String = {"lblI", "txtI", "rI"},
            PNTV() As String = {"lblTv", "txtTv", "rTv"}

        saCam(PVX, False)
        saCam(PVMAX, False)
        saCam(PATK, False)
        saCam(PXKR, False)
        saCam(PNI, False)
        saCam(PNTV, False)

        If cmbAire.SelectedValue = "Z" Then
            saCam(PVX, True)
            saCam(PVMAX, True)
            saCam(PATK, True)
            saCam(PXKR, True)
            saCam(PNI, True)
            saCam(PNTV, True)
        End If

        ' A hidden box is forced back to zero, so it feeds neither Calcula nor lockCajas. A
        ' visible box re-runs the lock logic through txt_TextChanged, just as if the user had
        ' typed into it.
        If txtX.Visible = False Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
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

    ''' <summary>
    ''' The picture follows cmbAire.SelectedValue: A clears it and any other value shows "lamas".
    ''' The label follows the aire argument instead: Z gives "Vzu" and anything else "Vab", the same
    ''' rule Estilo uses for the grid header.
    ''' </summary>
    Public Sub controlAire(aire As String)

        If cmbAire.SelectedValue.Equals("A") Then
            picVena.Image = Nothing
        Else
            picVena.Image = CType(rm.GetObject("lamas"), Bitmap)
        End If

        checkVar()
        limitesForm()

        'gestiona texto Vzu/VAB
        lblVzu.Text = If(aire = "Z", "Vzu", "Vab")
    End Sub
    ''' <summary>
    ''' Five length options with empty captions, 400 preselected. Calcula reads cmbL.Text through
    ''' CInt, and codigoOn pads SelectedValue to five digits, so 400 becomes "00400".
    ''' </summary>
    Public Sub IniCmbL()
        Try
            Dim listitem As New List(Of cmbItems)


            listitem.Add(New cmbItems("400", ""))
            listitem.Add(New cmbItems("500", ""))
            listitem.Add(New cmbItems("600", ""))
            listitem.Add(New cmbItems("800", ""))
            listitem.Add(New cmbItems("1000", ""))

            frmBaseA.IniCombo(cmbL, listitem, "400")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each click moves the selection one step and wraps around. With three items, index 2 goes
    ''' back to 0. The index is what Calcula sends as iModel.Lx.
    ''' </summary>
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstL.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub

#End Region

#Region "Funcionalidades propias"
    ''' <summary>
    ''' In Linear mode the BIM item and label show, while the configurator, project, store and
    ''' documents items hide. Trimble shows the BIM items and leaves the others as they are. Any
    ''' other value hides the BIM items.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Dim TBimCheck As String = TipoBIM.ToUpper


        If TBimCheck = "Linear".ToUpper Then
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", textosTB)

        ElseIf TBimCheck = "Trimble".ToUpper Then
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name. The row-based actions take the grid's current row
    ''' from dtModels.DefaultView, and they run only when the table has rows. GrabarLinea rethrows
    ''' its errors, which are reported by the Catch blocks below.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Dim Cual As String = e.ClickedItem.Name

            Select Case Cual
                Case "tsInfo"    ' "ayuda"
                    showlimits()
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then    ' solo en solapa datos técnicos
                        shootDSXW(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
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
                    If dtModels.Rows.Count > 0 Then    ' solo en solapa datos técnicos
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then    ' solo en solapa datos técnicos
                        Informa(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsAlmacen"
                    If almacenDSXW.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim documentos As New frmDocumentos("DSXW")
                    documentos.Show()
                Case "tsSalir"
                    Me.Close()
            End Select

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Hands every txt-prefixed mCaja in pnCalculo to a limits window, together with the current
    ''' air value. The window opens as an MDI child of this form's parent.
    ''' </summary>
    Public Sub showlimits()
        Dim txtList As New List(Of mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja Then
                If ctrl.Name.StartsWith("txt") Then
                    txtList.Add(CType(ctrl, mCaja))
                End If
            End If
        Next
        Dim formu As New frmLimitesNew(txtList, "DSXW", cmbAire.SelectedValue)
        formu.MdiParent = ParentForm
        formu.Show()
    End Sub

    Private Sub lanzaPL(estalinea As DataRow, Optional disposicion As String = "")
    End Sub
    ''' <summary>
    ''' Clears results and filter, reloads images, zeroes the inputs and reinitialises the combos,
    ''' the length list and the start panel. actDatos with Nothing then rebuilds empty grid columns,
    ''' and the limits are loaded last so they follow the fresh state.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")

        picDSXW.Image = CType(rm.GetObject("DSXW"), Bitmap)

        iniValues()
        IniCmbAire()

        IniCmbCompuerta()
        IniCmbL()

        lstL.SelectedIndex = 0

        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)

        limitesForm()
    End Sub

    ''' <summary>
    ''' ficha completa
    ''' </summary>
    Private Sub Informa(l As DataRow)
        Try

            If codeRefresh(l, _nwCode) = False Then Exit Sub

            Dim formu As Form = New frmFichaDifusorCompleta(l, "DSXW")
            formu.Show()
            formu.BringToFront()
            formu.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Captura proyecto Activo
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                Dim av As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                av.ShowDialog()
                av.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The code check runs on the grid's current row, while the line form and the saved XML
            ' use the Lin argument. From the menu both come from the same DefaultView index.
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If codeRefresh(l, _nwCode) = False Then Exit Sub

            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Articulo As String = Lin("CODIGO")
                Dim Descripcion As String = Lin("TEXTO")
                ' The stored price is carried over only when an existing line is being edited. A
                ' new line starts at 0.
                Dim precioLinea As Double = CType(IIf(linProyecto <> 0, CType(Me.precio, Double), 0), Double)

                Using lineas As New frmProyectoLinea(Pos1, Pos2, Articulo, Descripcion, Observa, Unidades, precioLinea, False, "DSXW", Lin)
                lineas.ShowDialog()
                If lineas.estado Then
                    'en caso de estar modificando, revisar si articulo es igual o distinto...
                    If linProyecto <> 0 Then
                        Using av As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            av.ShowDialog()
                            If av.DialogResult = Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, lineas.txtPos1.Text, lineas.txtPos2.Text, lineas.txtArticulo.Text,
                                       lineas.txtDescripcion.Text, CType(lineas.txtUnidades.Text, Double),
                                       CType(lineas.txtPrecio.Text, Double), "DSXW", lineas.txtObservaciones.Text,
                                       "", varios.filaXML(Lin), "", lineas.comercialXML)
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

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' vuelve a lanzar, sin datos, el configurador
    ''' </summary>
    Private Sub reLanza()
        Try
            ' 2020.08.13
            Dim formu As Form = New frmComfort()
            formu.Show()
            formu.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Calls are made in this order: clear results, show the working message, Refresh to paint it
    ''' before the long call, validate, then build a new iModel from the controls. fichaRevisada
    ''' throws on bad input, which leaves the table empty and the message showing. A result with
    ''' zero rows is reported as an error, and the grid is not rebound.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Me.Refresh()
            fichaRevisada()
            iModel = New Difusores.clsDSXW
            iModel.Idioma = _idioma
            iModel.TIPO = "DSXW"

            iModel.L = CInt(cmbL.Text)
            iModel.Lx = lstL.SelectedIndex
            iModel.Aire = cmbAire.SelectedValue
            iModel.Ranura = miRa
            ' The slot value from lanzame is used for one calculation only.
            miRa = 0
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.VZU = CInt(txtVZU.Text)
            iModel.LWA = CDbl(txtLWA.Text)
            iModel.APT = CDbl(txtAPT.Text)
            iModel.X = CDbl(txtX.Text)
            iModel.Vmax = CDbl(txtVMAX.Text)
            iModel.Atok = CDbl(txtATK.Text)
            iModel.Xkr = CDbl(txtXKR.Text)
            iModel.I = CDbl(txtI.Text)
            iModel.Tv = CDbl(txtTV.Text)

            ' An empty miNwCode falls back to the default code built from the air and length
            ' combos.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.misModelos()
            ' The new table comes with its own, unfiltered DefaultView, so the old RowFilter is
            ' saved first. rFiltro then tries to apply it again, and a failure clears the filter
            ' and its caption.
            Dim filTMP As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(filTMP, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            msjTotal.Text = String.Format("{0}: {1}", SacaError("5203", textosTB), CStr(dtModels.DefaultView.Count))

            If dtModels.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", textosTB))
            End If

            actDatos(dgModels, dtModels)


        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DSXW-"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

#Region "BIM START"
    ''' <summary>
    ''' Runs only after the codeRefresh dialog is confirmed. The DTO is filled from the row: AIRE Z
    ''' maps to "intake" and any other value to "outtake", and VZU, APT and LWA go through CInt.
    ''' Without geometry lines or limits it stops with a message.
    ''' </summary>
    Private Sub shootDSXW(l As DataRow)
        Try
            If codeRefresh(l, _nwCode) = False Then Exit Sub
            Dim dPoint As New DSXWDataPointDTO() With {
                .Type = l("CODIGO"),
                .L = CInt(l("L")),
                .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                .OpenDamper = l("DS"),
                .Slot = l("RANURAS"),
                .Blade = l("LAMAS"),
                .Accesory = l("SK_CODIGO"),
                .AirFlow = CInt(l("VZU")),
                .PressureLoss = CInt(l("APT")),
                .SoundLevel = CInt(l("LWA"))
            }
            Dim bimService = New DSXWBimService With {.withBIMTrimble = withBIMTrimble, .idioma = idioma, .dPoint = dPoint}

            ' Or is not short-circuiting, so HasLimits is called even when HasGEOLines already
            ' returned False.
            If bimService.HasGEOLines() = False Or bimService.HasLimits() = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            ' The export string is saved as a test copy under rutaTemp before it is sent. An
            ' exception whose message contains "BIM" is reported as a data problem, and any other
            ' as a communication problem.
            Try
                Dim bimline As String = bimService.CreateExport(bimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, bimline, rutaTemp)
                ServicioGlobal.OutBIM(bimline, withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The TIPO, RANURAS, LAMAS sort is applied only to a table that has rows. Columns are rebuilt
    ''' by Estilo before binding, so the grid always matches the current visibility rules. Errors
    ''' appear as a plain message box.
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
    ''' Clears and rebuilds the grid columns on every bind. Six columns are always added. Each
    ''' optional column appears when its input box's visibleGrid is set or when its values in
    ''' dtModels sum to more than zero. For example, with every X equal to 0 and txtX.visibleGrid
    ''' false, there is no "x+y" column.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)

        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        'Ínicio del forEach por cada propiedad del objeto
        'Si el DataGridView No está vacío

        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colRanuras As New miCol(df, "RANURAS", "S", 20, True, alin.centro, SacaError("RANURAS", textosTB), True, True, Nothing, "", False)
        Dim colL As New miCol(df, "L", "L", 20, True, alin.centro, SacaError("L", textosTB), True, True, Nothing, "", False)
        Dim colVzu As New miCol(df, "VZU", If(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
        ' The sums read dtModels, not the table being bound, and they need Double columns. On an
        ' empty table the sum is 0, so the optional columns then depend only on visibleGrid.
        If txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            Dim colX As New miCol(df, "X", "x+y", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If

        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)
        End If

        If txtATK.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
            Dim colATK As New miCol(df, "ATOK", "ΔtK", 30, False, alin.derecha, "[K]", True, False, Nothing, "", False)
        End If

        If txtXKR.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
            Dim colXKR As New miCol(df, "XKR", "Xkr", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If

        If txtI.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim colNI As New miCol(df, "I", "I", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If

        If txtTV.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim colNTV As New miCol(df, "TV", "TV", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If

        df.reCol(spcGrande.Panel2.Width)

    End Sub

    ''' <summary>
    ''' Each move of the current cell copies that row into the r* result labels. Any error, such as
    ''' a missing current row, is ignored.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count > 0 Then
                Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
                CARGAFICHA(l)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only clicks on data cells count, not headers. After a Yes, the grid's current row is added
    ''' to the store.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If (e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0) Then
            Dim av As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            av.ShowDialog()
            If av.DialogResult = Windows.Forms.DialogResult.Yes Then
                almacenDSXW.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            End If
            av.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The integer fields are converted with CType, which rounds halves to even: 12.5 becomes 12
    ''' and 13.5 becomes 14. Errors are rethrown as clsError for the caller.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            rVzu.Text = CType(Lin("VZU"), Integer).ToString("#0")
            rLwa.Text = CType(Lin("LWA"), Integer).ToString("#0")
            rApt.Text = CType(Lin("APT"), Integer).ToString("#0")
            rX.Text = CType(Lin("X"), Double).ToString("#0.0")
            rVmax.Text = CType(Lin("VMAX"), Double).ToString("#0.00")
            rATK.Text = CType(Lin("ATOK"), Double).ToString("#0.0")
            rXKR.Text = CType(Lin("XKR"), Double).ToString("#0.0")
            rI.Text = CType(Lin("I"), Double).ToString("#0.0")
            rTv.Text = CType(Lin("TV"), Double).ToString("#0.00")

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' A missing file navigates to an empty address, not to a path that does not exist.
    ''' </summary>
    Private Sub Navegar(ruta As String)
        Try
            Me.visorHtml.Navigate(If(File.Exists(ruta), ruta, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' prepara temperaturas y listas desplegables para lanzar la petición
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            limitesForm()
            If CType(Me.txtVZU.Text, Double) <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    Me.txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtVZU.limiteText))
                End If
            End If
            If CType(Me.txtLWA.Text, Double) <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    Me.txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtLWA.limiteText))
                End If
            End If
            If CType(Me.txtAPT.Text, Double) <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    Me.txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtAPT.limiteText))
                End If
            End If
            If CType(Me.txtX.Text, Double) <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    Me.txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtX.limiteText))
                End If
            End If
            If CType(Me.txtVMAX.Text, Double) <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    Me.txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtVMAX.limiteText))
                End If
            End If
            If CType(Me.txtATK.Text, Double) <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    Me.txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtATK.limiteText))
                End If
            End If
            If CType(Me.txtXKR.Text, Double) <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    Me.txtXKR.Focus()
                    Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtXKR.limiteText))
                End If
            End If
            If CType(Me.txtI.Text, Double) <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    Me.txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtI.limiteText))
                End If
            End If
            If CType(Me.txtTV.Text, Double) <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    Me.txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtTV.limiteText))
                End If
            End If

            ' And evaluates every conversion. If every box is zero, nothing was asked for and
            ' error 5210 is raised.
            If CType(txtVZU.Text, Double) = 0 And
               CType(txtAPT.Text, Double) = 0 And
               CType(txtLWA.Text, Double) = 0 And
               CType(txtX.Text, Double) = 0 And
               CType(txtVMAX.Text, Double) = 0 And
               CType(txtATK.Text, Double) = 0 And
               CType(txtXKR.Text, Double) = 0 And
               CType(txtI.Text, Double) = 0 And
               CType(txtTV.Text, Double) = 0 Then
                Me.txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' At least one box must have been disabled by lockCajas, meaning enough values were
            ' given to fix some other one. Otherwise the same 5210 error is raised.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", textosTB))
            End If


        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Each Lim function returns a pair, with index 0 as minimum and index 1 as maximum, and each
    ''' is called twice. The combo values reach iModel only in Calcula, so the limits reflect the
    ''' model state from the last calculation, or just the language after Load.
    ''' </summary>
    Private Sub limitesForm()
        Try

            Dim minV As Integer = iModel.VZULim()(0)
            Dim maxV As Integer = iModel.VZULim()(1)

            txtVZU.limiteMinimo = CType(minV, Double)
            txtVZU.limiteMaximo = CType(maxV, Double)

            txtLWA.limiteMinimo = CType(iModel.LwaLim()(0), Double)
            txtLWA.limiteMaximo = CType(iModel.LwaLim()(1), Double)

            txtAPT.limiteMinimo = CType(iModel.AptLim()(0), Double)
            txtAPT.limiteMaximo = CType(iModel.AptLim()(1), Double)

            txtX.limiteMinimo = CType(iModel.XLim()(0), Double)
            txtX.limiteMaximo = CType(iModel.XLim()(1), Double)

            txtVMAX.limiteMinimo = CType(iModel.VmaxLim()(0), Double)
            txtVMAX.limiteMaximo = CType(iModel.VmaxLim()(1), Double)

            txtATK.limiteMinimo = CType(iModel.AtkLim()(0), Double)
            txtATK.limiteMaximo = CType(iModel.AtkLim()(1), Double)

            txtXKR.limiteMinimo = CType(iModel.XkrLim()(0), Double)
            txtXKR.limiteMaximo = CType(iModel.XkrLim()(1), Double)

            txtI.limiteMinimo = CType(iModel.ILim()(0), Double)
            txtI.limiteMaximo = CType(iModel.ILim()(1), Double)

            txtTV.limiteMinimo = CType(iModel.TvLim()(0), Double)
            txtTV.limiteMaximo = CType(iModel.TvLim()(1), Double)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Without a project, an already open DSXW store window among the MDI children is brought back,
    ''' and otherwise a new MDI child is opened with mode 0. Inside a project, a modal window opens
    ''' with mode 9 and is disposed when closed.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            Dim listadosHijos() As Form = MdiParent.MdiChildren
            For Each frm As Form In listadosHijos
                If TypeOf frm Is frmAlmDif Then
                    If CType(frm, frmAlmDif).miProducto = "DSXW" Then
                        With CType(frm, frmAlmDif)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If
                End If
            Next
            Dim data As DataTable = almacenDSXW.getAlmacen
            Dim AlmacenDsxr As New frmAlmDif(data, "DSXW", 0)
            AlmacenDsxr.MdiParent = ParentForm
            AlmacenDsxr.Show()
            AlmacenDsxr.Focus()
        Else
            Dim data As DataTable = almacenDSXW.getAlmacen
            Dim AlmacenDsxr As New frmAlmDif(data, "DSXW", 9)
            AlmacenDsxr.ShowDialog()
            AlmacenDsxr.Focus()
            AlmacenDsxr.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' An empty Valor clears both the filter and its caption. Any other value is appended with AND,
    ''' and the caption grows by Texto. For example, "TIPO='A'" followed by "RANURAS=2" gives
    ''' "TIPO='A' AND RANURAS=2". The count shown always reflects the filtered view.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text += Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter += Valor
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), CStr(dtModels.DefaultView.Count))

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one clause taken from the current cell, only for a column listed in misFiltros and only
    ''' if that column is not filtered yet.
    ''' </summary>
    Private Sub FiltroSi()
        Try

            If dtModels.DefaultView.Count < 1 Then
                Exit Sub
            End If
            Dim col As String = "", nomCol As String = ""
            Dim celCorriente As DataGridViewCell = dgModels.CurrentCell

            Dim columna As String = celCorriente.DataGridView.Columns().Item(celCorriente.ColumnIndex).Name
            Dim header As String = celCorriente.DataGridView.Columns().Item(celCorriente.ColumnIndex).HeaderText
            ' Putting " AND " in front of the existing filter lets the check also match the first
            ' clause, which has no leading AND.
            If Array.Exists(misFiltros, Function(x) x = columna) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & columna & "=") Then
                ' A string value is quoted, with embedded quotes doubled, so O'K becomes
                ' TIPO='O''K'. A number is formatted with the invariant culture, so a decimal
                ' value always uses a dot inside the filter.
                If celCorriente.ValueType.Name = "String" Then
                    col = $"{columna}='{Convert.ToString(celCorriente.Value).Replace("'", "''")}'"
                Else
                    col = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna, celCorriente.Value)
                End If
                nomCol = $"{header}={celCorriente.Value} "
            End If
            If col <> "" Then FILTRO(col, nomCol)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Acts only when the caller is the project form. Setting the air combo first runs checkVar,
    ''' which zeroes the boxes it hides. Each following Text assignment fires the lock logic, which
    ''' can disable later boxes, hence the Enabled checks. The calculation runs at the end.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                cmbAire.SelectedValue = l("AIRE")
                cmbCompuerta.SelectedValue = l("COMPUERTA")
                cmbL.Text = l("L").ToString
                miRa = l("RANURAS")

                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region "BIM Validar"

    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged
        If IsNumeric(sender.Text()) OrElse sender.Text() = "" Then
            ' Every box is re-enabled before the locks are worked out again. Clearing a value
            ' therefore frees the boxes that depended on it. Other non-numeric text leaves the
            ' current locks as they are.
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' bloquea una caja si las que le requieren, todas están a cero
    ''' </summary>
    ''' <remarks>al dar algun valor, mirar si hay que volver a filtrar</remarks>
    Public Sub lockCajas()

        Try
            For Each kf As objCuadroFn In cuadros
                Dim kc As List(Of String) = New List(Of String)(kf.FUNCION.Split(","c))
                Dim available As Boolean = False
                Dim mytxt As mCaja = FormCtrlByName("txt" & kf.CUADRO)
                If mytxt.valorNumerico = 0 And mytxt.Enabled Then

                    available = True
                    For Each ls As String In kc
                        Dim chk As mCaja = FormCtrlByName("txt" & ls)
                        available = available And (chk.valorNumerico <> 0 Or Not chk.Enabled)
                    Next
                    If available Then
                        mytxt.Enabled = False
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' carga en los array las cajas de texto y las posibles listas desplegables
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja Then
                If ctrl.Name.StartsWith("txt") Then allTxt.Add(CType(ctrl, mCaja))
            End If
        Next
    End Sub

    ''' <summary>
    ''' desbloquea todas las cajas de texto
    ''' </summary>
    ''' <param name="cajas"></param>
    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each kf As mCaja In cajas
            kf.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' comprueba si alguna caja de texto está disabilitada
    ''' </summary>
    ''' <param name="cajas"></param>
    ''' <returns></returns>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each kc As mCaja In cajas
            If Not kc.Enabled Then Return True
        Next
        isLockAny = False
    End Function
#End Region

#End Region

    ''' <summary>
    ''' With air Z and length 400 the result is "DSXW-1-Z-S0-ELOX-L9005-L-N-00400-VM-E0-B0". Any
    ''' failure while building it, for example an empty combo, returns Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            codigoOn = $"DSXW-1-{cmbAire.SelectedValue}-S0-ELOX-L9005-L-N-{cmbL.SelectedValue.PadLeft(5, "0")}-VM-E0-B0"
        Catch ex As Exception
            codigoOn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows frmDSXWcode modally for the row. Closing it without estado set throws inside the Try,
    ''' which turns into False, and Using disposes the dialog either way. Only a confirmed dialog
    ''' returns True, and every caller stops when the result is False.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using fc As New frmDSXWcode(l)
                fc.ShowDialog()
                If Not fc.estado Then Throw New Exception
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function
End Class
