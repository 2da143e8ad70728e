' Drives one product configurator form. The user picks type, execution, sizes, gate and
' connection, and types target values. Those values are checked against limits taken from the IHK
' model. Calcula then builds a fresh HK model, asks it for matching models, and binds the result
' table dtModels to the grid. Every row action (technical sheet, project line, BIM export, store,
' filter) reads the current grid row through dtModels.DefaultView, so sorting and filtering never
' misalign the selection. The input boxes lock each other through the cuadros rules. On Load,
' allTxt must be filled before resetForm runs. A preset row, if given, is applied last through
' lanzame. With Option Compare Text, every string "=" comparison in the file ignores case.
Option Compare Text

Imports System.IO
Imports belvovia.controles
Imports QuaviLia.Clapetas
Imports QuaviLia.Clapetas.CuadroFN.DTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Clapetas
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs

Public Class frmHK
    Inherits controles.frmBaseA


#Region "DECLARACIONES"

  Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
  Protected cosas As New belvovia.catalogo.cosas.clsCosas
  ''' <summary>
  ''' Holds the rows the user confirms by double-clicking the grid (cargaUno); miAlmacen later shows
  ''' them, and the menu opens it only when it has rows.
  ''' </summary>
  Protected almacenHK As New clsClapetaAlmacen(controles.superFrm.idioma)                                   'Objeto almacen
  ''' <summary>
  ''' Both fields get an initial model here, but Load replaces them and Calcula replaces iModel on
  ''' every run, so limitesForm always reads the most recent instance.
  ''' </summary>
  Protected iModel As IHK = New HK
  Protected cuadros As List(Of ObjCuadroFn) = iModel.cuadroFN("HK")
  ''' <summary>
  ''' Filled once on Load by chargeTxtList with the mCaja boxes of pnCalculo whose names start with
  ''' "txt"; unlockAll and isLockAny iterate it.
  ''' </summary>
  Protected allTxt As New List(Of controles.mCaja)

  ''' <summary>
  ''' Result table of the last calculation; grid indexes are always mapped through its DefaultView,
  ''' because sorting and filtering reorder rows relative to the table.
  ''' </summary>
  Private dtModels As New DataTable
  Private miModelo As String = ""
  Private miH As String = 0
  Private miB As String = 0
  ''' <summary>
  ''' One-shot code set by lanzame; the next Calcula uses it instead of codigoOn and then clears it.
  ''' </summary>
  Private miNwCode As String = ""
  Private _nwCode As Boolean = False

  Protected modProyecto As New clsProyecto(disco)
  Protected modLineas As New clsLineas(disco)

  ''' <summary>
  ''' Project-line context from the long constructor; a nonzero linProyecto means an existing line
  ''' is being edited, which changes price, locking and confirmation in GrabarLinea.
  ''' </summary>
  Private Pos1 As String = ""
  Private Pos2 As String = ""
  Private Observa As String = ""
  ''' <summary>
  ''' Nonzero Proyecto makes miAlmacen open the store as a modal dialog instead of an MDI child.
  ''' </summary>
  Private Proyecto As Integer = 0
  Private linProyecto As Integer = 0
  Private Unidades As Integer = 0
  Private precio As Integer = 0

  ''' <summary>
  ''' Row to preload and the calling form; Load applies datosIni through lanzame, which only acts
  ''' when the caller's Name is "frmProyecto".
  ''' </summary>
  Private datosIni As DataRow
  Private llamado As Form

  ''' <summary>
  ''' Control names handed to Tabulame on Load; control_Enter runs Calcula when Enter is pressed.
  ''' </summary>
  Private kTabControles() As String = {"txtVZU", "txtLwa", "txtAPT"}
  ''' <summary>
  ''' Resource set in this assembly that supplies every picture swapped into picHK, picLibre and
  ''' picConducto.
  ''' </summary>
  Protected rm As New Resources.ResourceManager("belvovia.catalogo.resHK", My.Application.GetType().Assembly)

  ''' <summary>
  ''' Chaining to the parameterless constructor makes InitializeComponent run before any field is
  ''' assigned.
  ''' </summary>
  Public Sub New(modelo As String)
    Me.New()
    miModelo = modelo
  End Sub

  ''' <summary>
  ''' Only stores the values; nothing touches controls until Load, where datosIni is applied once
  ''' the combos exist.
  ''' </summary>
  Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0,
                 Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "",
                 Optional Pos2 As String = "", Optional Observa As String = "")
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

  Public Sub New()
    InitializeComponent()
  End Sub

#End Region

#Region "FORMULARIO"


  ''' <summary>
  ''' Columns used as the grid sort order in actDatos, as grid filter columns in Estilo, and as the
  ''' only columns FiltroSi accepts.
  ''' </summary>
  Dim misFiltros As String() = {"TIPO", "B", "H"}
  ''' <summary>
  ''' Language code read once at construction; used for idiomaForm and copied into each new model in
  ''' Calcula.
  ''' </summary>
  Private _idioma As String = superFrm.idioma

  ''' <summary>
  ''' Carga del formulario
  ''' </summary>
  Private Sub frmHK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Order matters: chargeTxtList must precede resetForm, whose iniValues unlocks allTxt, and
    ' CargarIdiomas must precede it because IniCompuerta and IniConexion take their labels from
    ' idiomaForm.
    Try
      ' Passes a mode string according to which BIM flag of superFrm is set, the first one taking
      ' precedence; with neither set, the BIM button is hidden.
      tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
      ' The name is fixed before clsIdiomas is built, since that object receives Me.Name to pick
      ' this form's texts.
      Me.Name = "frmHK"
      'Rellenar Lista de Textbox calculo
      chargeTxtList()

      'Nuevo Modelo
      iModel = New HK
      cuadros = iModel.cuadroFN("HK")

      spcGrande.Panel2MinSize = 240

      'IDIOMAS
      Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
      Me.CargarIdiomas()

      'Funciones
      iniciaCapas(spcGrande.Panel1)                                 'Establece Tamaño de spnInicio y spnImg
      Botonera.VB_Load()                                            'Gestor de capas
      Tabulame(kTabControles)                                       'Activa el control de lanzador-tabulador

      resetForm()                                                   'Resetea el formulario
      Navegar(superFrm.rutaGaleria & "HELP\HK.mht")                 'Texto Ayuda -> Html


      ' A preset row is applied only after everything else is initialised, and then deleted so the
      ' caller's table no longer holds it.
      If datosIni IsNot Nothing Then
        lanzame(datosIni)
        datosIni.Delete()
      End If

    Catch ex As datos.Excepcion.clsError
      ' clsError is shown as raised; any other exception is wrapped in the shared objError tagged
      ' "HK" before display.
      Me.msgError(ex)
    Catch ex As Exception
      objError.MsgAnexo = "HK"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' Carga el Idioma
  ''' </summary>
  Private Sub CargarIdiomas()
    Try
      ' Translates control texts and tooltips from the language table; the window title is taken
      ' from miTitulo only after it has been translated.
      Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
      Me.revisaTT(Me, Me.idiomaForm.getListadoDT)
      Me.Text = miTitulo.Text
    Catch ex As Exception
      objError.MsgAnexo = "Tecnico"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' Layer panels are the direct Panel children with a non-empty Tag; all are stacked at (4,22),
  ''' with spnImg 550 high and the rest 290.
  ''' </summary>
  Private Sub iniciaCapas(pnl As Control)
    For Each ctrl As Control In pnl.Controls
      If TypeOf ctrl Is Panel AndAlso ctrl.Tag <> "" Then
        ctrl.Location = New Point(4, 22)
        If TryCast(ctrl, Panel).Name = "spnImg" Then
          ctrl.Size = New Size(729, 550)
        Else
          ctrl.Size = New Size(729, 290)
        End If
      End If
    Next
  End Sub

  ''' <summary>
  ''' When the image layer shows, the minimum of Panel2 is dropped before widening Panel1 to 572; on
  ''' hide, the distance goes back to 314 before the 240 minimum is restored, so the minimum never
  ''' conflicts with the distance being set.
  ''' </summary>
  Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
    If spnImg.Visible = True Then
      spcGrande.Panel2MinSize = 0
      spcGrande.SplitterDistance = 572
    Else
      spcGrande.SplitterDistance = 314
      spcGrande.Panel2MinSize = 240
    End If
  End Sub

  ''' <summary>
  ''' Draws a 2-pixel dark gray frame inset by one pixel on each listed control; Width and Height
  ''' are read late-bound from sender.
  ''' </summary>
  Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint,
                                                                       spnImg.Paint,
                                                                       picHK.Paint,
                                                                       picLibre.Paint,
                                                                       picConducto.Paint
    Dim drawPen As New Pen(Color.DarkGray, 2)
    e.Graphics.DrawRectangle(drawPen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
    drawPen.Dispose()
  End Sub

  ''' <summary>
  ''' Hovering over the angle box shows the angle picture; leaving restores the default picture.
  ''' </summary>
  Private Sub separa_In(sender As Object, e As EventArgs) Handles txtGRADOS.MouseHover
    picHK.Image = CType(rm.GetObject("grados"), Bitmap)
  End Sub

  Private Sub separa_Out(sender As Object, e As EventArgs) Handles txtGRADOS.MouseLeave
    picHK.Image = CType(rm.GetObject("HK"), Bitmap)
  End Sub

  Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
    If e.KeyCode = Keys.Enter Then Calcula()
  End Sub


  ''' <summary>
  ''' Inicializa valores Caja texto
  ''' </summary>
  Sub iniValues()
    ' Each Text assignment fires txt_TextChanged. The final unlockAll re-enables every box, so no
    ' lock from an earlier state survives a reset.
    Try
      txtVSTIRN.Text = 0.ToString("#0.0")
      txtVZU.Text = 0.ToString("#0")
      txtVLECK.Text = 0.ToString("#0")
      txtLWA.Text = 0.ToString("#0")
      txtAPT.Text = 0.ToString("#0")
      txtGRADOS.Text = 40.ToString("#0")

      rVstirn.Text = 0.ToString("#0.0")
      rVzu.Text = 0.ToString("#0")
      rVleck.Text = 0.ToString("#0")
      rLwa.Text = 0.ToString("#0")
      rApt.Text = 0.ToString("#0")
      rGrados.Text = 0.ToString("#0")

      unlockAll(allTxt)

    Catch ex As Exception
      objError.MsgAnexo = "HK"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub
  ''' <summary>
  ''' The single "HK" item is what codigoOn places in the first code segment.
  ''' </summary>
  Sub IniCmbTipo()
    Try
      Dim L As New List(Of controles.comun.cmbItems)
      L.Add(New controles.comun.cmbItems("HK"))
      IniCombo(cmbTipo, L)
    Catch ex As Exception
      objError.MsgAnexo = "HK"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub
  ''' <summary>
  ''' Filling this combo fires cmbEjecucion_SelectedValueChanged, which reloads the B and H lists
  ''' and the gate options for the chosen execution.
  ''' </summary>
  Sub IniCmbEjecucion()
    Try
      Dim L As New List(Of controles.comun.cmbItems)
      L.Add(New controles.comun.cmbItems("P"))
      L.Add(New controles.comun.cmbItems("U"))
      L.Add(New controles.comun.cmbItems("K"))
      IniCombo(cmbEjecucion, L)
    Catch ex As Exception
      objError.MsgAnexo = "HK"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub
  ''' <summary>
  ''' The "0" option exists only outside BIM mode and when execution is not "K"; "100" is always
  ''' present and preselected.
  ''' </summary>
  Sub IniCompuerta()
    Try
      Dim L As New List(Of controles.comun.cmbItems)
      L.Add(New controles.comun.cmbItems("100", Me.IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
      If Not superFrm.withBIM AndAlso Not cmbEjecucion.SelectedValue.Equals("K") Then
        L.Add(New controles.comun.cmbItems("0", Me.IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))
      End If
      controles.frmBaseA.IniCombo(cmbCompuerta, L, "100")
    Catch ex As Exception

    End Try
  End Sub
  ''' <summary>
  ''' "L" is offered only outside BIM mode; "C" is always present and preselected, so BIM mode
  ''' always uses "C".
  ''' </summary>
  Sub IniConexion()
    Try
      Dim L As New List(Of controles.comun.cmbItems)
      If Not superFrm.withBIM Then
        L.Add(New controles.comun.cmbItems("L", Me.IdiomaObj("btnLibre", idiomaForm.getListadoDT)))
      End If
      L.Add(New controles.comun.cmbItems("C", Me.IdiomaObj("btnConducto", idiomaForm.getListadoDT)))
      IniCombo(cmbConexion, L, "C")
    Catch ex As Exception
      objError.MsgAnexo = "HK"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub
  ''' <summary>
  ''' Sizes are reloaded before the gate, because the gate handler ends in limitesForm, which needs
  ''' the current combos.
  ''' </summary>
  Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
    Try
      IniCmbB()
      IniCmbH()
      IniCompuerta()
    Catch ex As Exception

    End Try
  End Sub
  ''' <summary>
  ''' Gate "0" disables the connection choice. Any other value re-enables it and refills it, which
  ''' resets the selection to "C". Visibility, pictures and limits follow in that order.
  ''' </summary>
  Private Sub cmbCompueta_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCompuerta.SelectedValueChanged
    Try
      If cmbCompuerta.SelectedValue = "0" Then
        cmbConexion.Enabled = False
      Else
        cmbConexion.Enabled = True
        IniConexion()
      End If
      checkVar()
      checkPic()
      limitesForm()
    Catch ex As Exception

    End Try
  End Sub
  Private Sub cmbConexion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbConexion.SelectedValueChanged
    checkVar()
    checkPic()
    limitesForm()
  End Sub
  ''' <summary>
  ''' Hides all six value groups, then shows only those that apply. Gate "100" shows angle, Vstirn,
  ''' Vzu and Δpt, plus Lwa only for connection "C". Any other gate shows Vleck and Δpt. Hidden
  ''' boxes return to their defaults (angle 40, others 0), so stale values never reach validation.
  ''' Visible boxes rerun txt_TextChanged to rebuild the locking.
  ''' </summary>
  Sub checkVar()
    Dim gradosVars As String() = {"lblGrados", "lblGrados_U", "txtGRADOS", "rGrados"}
    Dim vstirnvars As String() = {"lblVstirn", "lblVstirn_U", "txtVSTIRN", "rVstirn"}
    Dim vzuVars As String() = {"lblVzu", "lblVzu_U", "txtVZU", "rVzu"}
    Dim vleckVars As String() = {"lblVleck", "lblVleck_U", "txtVLECK", "rVleck"}
    Dim aptvars As String() = {"lblApt", "lblApt_U", "txtAPT", "rApt"}
    Dim lwavars As String() = {"lblLwa", "lblLwa_U", "txtLWA", "rLwa"}

    saCam(gradosVars, False)
    saCam(vstirnvars, False)
    saCam(vzuVars, False)
    saCam(vleckVars, False)
    saCam(aptvars, False)
    saCam(lwavars, False)
    If cmbCompuerta.SelectedValue = "100" Then
      saCam(gradosVars, True)
      saCam(vstirnvars, True)
      saCam(vzuVars, True)
      saCam(aptvars, True)
      If cmbConexion.SelectedValue = "C" Then
        saCam(lwavars, True)
      End If
    Else
      saCam(vleckVars, True)
      saCam(aptvars, True)
    End If
    If Not txtGRADOS.Visible Then
      txtGRADOS.Text = 40.ToString("#0")
    Else
      txt_TextChanged(txtGRADOS, EventArgs.Empty)
    End If
    If Not txtVSTIRN.Visible Then
      txtVSTIRN.Text = 0.ToString("#0.0")
    Else
      txt_TextChanged(txtVSTIRN, EventArgs.Empty)
    End If
    If Not txtVZU.Visible Then
      txtVZU.Text = 0.ToString("#0")
    Else
      txt_TextChanged(txtVZU, EventArgs.Empty)
    End If
    If Not txtVLECK.Visible Then
      txtVLECK.Text = 0.ToString("#0")
    Else
      txt_TextChanged(txtVLECK, EventArgs.Empty)
    End If
    If Not txtAPT.Visible Then
      txtAPT.Text = 0.ToString("#0")
    Else
      txt_TextChanged(txtAPT, EventArgs.Empty)
    End If
    If Not txtLWA.Visible Then
      txtLWA.Text = 0.ToString("#0")
    Else
      txt_TextChanged(txtLWA, EventArgs.Empty)
    End If
  End Sub
  ''' <summary>
  ''' Connection "L" shows the active free-connection picture and the crossed duct picture; any
  ''' other value shows the reverse.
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
  ''' Width choices come from the model for the selected execution, and the first one is selected.
  ''' </summary>
  Sub IniCmbB()
    Try
      cmbB.Items.Clear()
      cmbB.Items.AddRange(iModel.Bases(cmbEjecucion.SelectedValue))
      cmbB.SelectedIndex = 0
    Catch ex As Exception

    End Try
  End Sub
  ''' <summary>
  ''' Height choices come from the model, but only the text is set to "0", so no item is selected
  ''' until the user picks one.
  ''' </summary>
  Sub IniCmbH()
    Try
      cmbH.Items.Clear()
      cmbH.Items.AddRange(iModel.Alturas(cmbEjecucion.SelectedValue))
      cmbH.Text = "0"
    Catch ex As Exception

    End Try
  End Sub
  ''' <summary>
  ''' Each click advances the selection and wraps around: with 3 items, index 2 goes to 0, and index
  ''' 0 goes to 1.
  ''' </summary>
  Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstB.Click, lstH.Click
    If sender.SelectedIndex + 1 = sender.Items.Count Then
      sender.SelectedIndex = 0
    Else
      sender.SelectedIndex += 1
    End If
    limitesForm()
  End Sub
  Private Sub lst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstB.SelectedIndexChanged, lstH.SelectedIndexChanged, cmbB.SelectedIndexChanged, cmbH.SelectedIndexChanged
    limitesForm()
  End Sub
#End Region

#Region "MENU"
  ''' <summary>
  ''' llamada desde onload
  ''' </summary>
  Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
    Select Case TipoBIM.ToUpper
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
      Case Else
        tsBIM.Visible = False
    End Select
  End Sub


  ''' <summary>
  ''' objeto que lanza el evento
  ''' </summary>
  Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
    Try
      Select Case e.ClickedItem.Name
        Case "tsBIM"
          If Not dtModels.Rows.Count <= 0 Then
            shootHK(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
          End If
        Case "tsInfo"
          showlimits()
        Case "tsCalculo"
          Calcula()
        Case "tsReset"
          resetForm()
        Case "tsFiltroSi"
          FiltroSi()
        Case "tsFiltroNo"
          FILTRO()
        Case "tsConfor"
          reLanza()
        Case "tsProyecto"
          If Not dtModels.Rows.Count <= 0 Then
            GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
          End If
        Case "tsFicha"
          If Not dtModels.Rows.Count <= 0 Then
            Call InformaHK(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
          End If
        Case "tsAlmacen"
          ' The store window opens only when the store already holds rows.
          If Not almacenHK.getAlmacen.Rows.Count <= 0 Then miAlmacen()
        Case "tsDocumentos"
          Dim documentosAlm As New frmDocumentos("HK")
          documentosAlm.Show()
        Case "tsSalir"
          Me.Close()
      End Select
    Catch ex As datos.Excepcion.clsError
      Me.msgError(ex)
    Catch ex As Exception
      objError.MsgAnexo = "DISA"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' Muestra los límites de cálculo de las cajas de texto
  ''' </summary>
  Sub showlimits()
    Dim txtList As New List(Of controles.mCaja)
    For Each ctrl As Control In pnCalculo.Controls
      If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
        txtList.Add(CType(ctrl, controles.mCaja))
      End If
    Next
    Dim frmLimits As New frmLimitesClapeta(txtList, "HK", "Z")
    frmLimits.MdiParent = ParentForm
    frmLimits.Show()
  End Sub


  ''' <summary>
  ''' Resetea el formulario
  ''' </summary>
  Sub resetForm()
    ' Clears results and filters before resetting inputs, then refills the type and execution
    ' combos; the execution change cascades into sizes, gate, connection and limits.
    dtModels.Clear()
    dgModels.Refresh()
    msjTotal.Text = ""
    msjFiltro.Text = ""
    FILTRO()
    miB = 0
    miH = 0
    iniValues()

    IniCmbTipo()
    IniCmbEjecucion()

    picHK.Image = CType(rm.GetObject("HK"), Bitmap)
    Botonera.BontonClick(spnInicio.Tag)
    ' Binding Nothing skips sorting and leaves the grid with freshly styled, empty columns.
    actDatos(dgModels, Nothing)
    limitesForm()

  End Sub

  ''' <summary>
  ''' Informa Ficha Técnica HK
  ''' </summary>
  ''' <param name="l">Datos del modelo</param>
  Private Sub InformaHK(ByVal l As DataRow)
    Try
      If Not codeRefresh(l, _nwCode) Then Exit Sub
      Dim docFicha = New frmFichaClapetaOct(l, "HK")
      docFicha.Show()
      docFicha.BringToFront()
      docFicha.Focus()
    Catch ex As datos.Excepcion.clsError
      Me.msgError(ex)
    Catch ex As Exception
      objError.MsgAnexo = "Configurador"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub


  ''' <summary>
  ''' Incluye una linea en un Proyecto disponible
  ''' </summary>
  ''' <param name="Lin">Datos del modelo</param>
  Private Sub GrabarLinea(ByVal Lin As DataRow)
    Try
      If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
      If frmContainer.ProActID = 0 Then
        Dim frmAviso As New belvovia.controles.frmAvisoNw(Me.SacaError("202", textosTB), "", 0, 1, Nothing)
        frmAviso.ShowDialog()
        frmAviso.Dispose()
        cosas.abreProDia(Me)
        If frmContainer.ProActID = 0 Then Exit Sub
      End If

      'modelo seleccionado en la lista
      Dim linSel As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
      If Not codeRefresh(linSel, _nwCode) Then Exit Sub

      If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
        Try
        Dim Articulo As String = Lin.Item("CODIGO")
        Dim Descrip As String = Lin.Item("TEXTO")
        ' Only an edited existing line keeps its stored price: linProyecto 5 with precio 120 gives
        ' 120.0, while a new line starts at 0.
        Dim precioLinea As Double = IIf(linProyecto <> 0, CDbl(precio), 0)

        Using Linea As New frmProyectoLinea(Pos1, Pos2, Articulo, Descrip, Observa, Unidades, precioLinea, False, "HK", Lin)

        Linea.ShowDialog()
        If Linea.estado Then
          'Llamada desde proyecto para que confirme el cambio
          If linProyecto <> 0 Then
            ' Answering Yes releases the original line and sets linProyecto to 0, so FichaLin and
            ' the final unlock receive 0 instead of the original line number.
            Using frmaviso As New controles.frmAvisoNw(Me.SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
              frmaviso.ShowDialog()
              If frmaviso.DialogResult = DialogResult.Yes Then
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                linProyecto = 0
              End If
            End Using
          End If
          'Grabación en Proyecto
          modLineas.FichaLin(linProyecto, frmContainer.ProActID, Linea.txtPos1.Text, Linea.txtPos2.Text, Linea.txtArticulo.Text,
                             Linea.txtDescripcion.Text, CDbl(Linea.txtUnidades.Text), CDbl(Linea.txtPrecio.Text),
                             Lin.Item("TIPO").ToString.Trim, Linea.txtObservaciones.Text, "", varios.filaXML(Lin), "", Linea.comercialXML)

          modLineas.setLinea(linProyecto)
          Me.cosas.revisaLP(Me, llamado)
        End If

        'Liberamos posición
        End Using
        Finally
        modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
        End Try
      Else
        ' The line could not be locked, so only a message is shown and nothing is saved.
        Me.msgError(Me.SacaError("930", textosTB))
      End If
    Catch ex As belvovia.datos.Excepcion.clsError
      Throw ex
    Catch ex As System.Exception
      objError.Excepcion = ex
      Throw objError
    End Try
  End Sub

  ''' <summary>
  ''' Lanzador MDI de un configurador
  ''' </summary>
  Private Sub reLanza()
    Try
      Dim formu = New frmComfort
      formu.Show()
      formu.Focus()
    Catch ex As datos.Excepcion.clsError
      Me.msgError(ex)
    Catch ex As Exception
      objError.MsgAnexo = "Configurador"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' Calcula los modelos
  ''' </summary>
  Private Sub Calcula()
    Try
      dtModels.Clear()
      msjTotal.Text = Me.SacaError("5205", textosTB)
      Me.Refresh()

      fichaRevisada()

      iModel = New HK
      iModel.Idioma = _idioma
      ' The model type joins the fixed prefix and execution, for example "HK-P".
      iModel.TIPO = "HK" & "-" & cmbEjecucion.SelectedValue
      iModel.B = cmbB.SelectedItem
      iModel.H = cmbH.SelectedItem
      ' A list without a selection (index -1) is sent as 0.
      iModel.Bx = IIf(lstB.SelectedIndex < 0, 0, lstB.SelectedIndex)
      iModel.Hx = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)
      iModel.Compuerta = cmbCompuerta.SelectedValue
      iModel.Opciones = cmbConexion.SelectedValue
      ' The angle is sent only with gate "100"; with any other gate the model receives 0 even
      ' though the box shows 40.
      iModel.Angulo = If(cmbCompuerta.SelectedValue.Equals("100"), txtGRADOS.Text, 0)
      iModel.VSTIRN = txtVSTIRN.Text
      iModel.VZU = txtVZU.Text
      iModel.Vleck = txtVLECK.Text
      iModel.LWA = txtLWA.Text
      iModel.APT = txtAPT.Text


      ' Example: lanzame stores the row's code, this run uses it and clears it, and the next
      ' manual run builds a fresh code with codigoOn.
      iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
      miNwCode = ""

      iModel.misModelos()

      dtModels = iModel.getModelos

      msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", textosTB), dtModels.DefaultView.Count)

      ' On an empty result the grid stays bound to the previous table, which was cleared at the
      ' start, so it shows no rows.
      If dtModels.Rows.Count <= 0 Then Throw New Exception(Me.SacaError("5204", textosTB))

      actDatos(dgModels, dtModels)

    Catch ex As datos.Excepcion.clsError
      Me.msgError(ex)
    Catch ex As Exception
      objError.MsgAnexo = "HK"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub

#End Region

#Region "BIM"
  ''' <summary>
  ''' Builds the BIM data point from the row. AIRE "Z" maps to "intake" and anything else to
  ''' "outtake", and CInt rounds the numeric columns. The export is created only when the service
  ''' reports both geometry lines and limits; with Or, both checks always run. The content is saved
  ''' under rutaTemp and then sent.
  ''' </summary>
  Private Sub shootHK(ByVal l As DataRow)
    Try
      If Not codeRefresh(l) Then Exit Sub
      Dim hkDataPoint As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.HKDataPointDTO With {
          .Type = l.Item("CODIGO"),
          .B = CInt(l.Item("B")),
          .H = CInt(l.Item("H")),
          .AirThrow = If(l.Item("AIRE") = "Z", "intake", "outtake"),
          .OpenDamper = CInt(l.Item("ANGULO")),
          .AirFlow = CInt(l.Item("VZU")),
          .PressureLoss = CInt(l.Item("APT")),
          .SoundLevel = CInt(l.Item("LWA"))
      }

      With New HKBimService With
            {
              .withBIMTrimble = superFrm.withBIMTrimble,
              .idioma = superFrm.idioma,
              .dPoint = hkDataPoint
            }

        If .HasGEOLines() = False Or .HasLimits() = False Then
          MsgBox("Not available BIM data for this product")
          Exit Sub
        End If
        Try
          Dim clapetaContent = .CreateExport(.dPoint.Type)
          saveBIMtest(.dPoint.Type, clapetaContent, rutaTemp)
          OutBIM(clapetaContent, superFrm.withBIMLinear)
        Catch ex As Exception
          ' Exception messages containing "BIM" are reported as data problems; all others as
          ' communication problems.
          If ex.Message.Contains("BIM") Then
            MsgBox("Data BIM problems for this product")
          Else
            MsgBox("Net PIPE Communication problems")
          End If
        End Try
      End With
    Catch ex As datos.Excepcion.clsError
      Me.msgError(ex)
    Catch ex As Exception
      objError.MsgAnexo = "Configurador"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try

  End Sub

#End Region
#Region "DATOS"

  ''' <summary>
  ''' Actualiza Información
  ''' </summary>
  Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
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
  ''' Estilo Grid
  ''' </summary>
  Sub Estilo(ByRef df As controles.miDGW)
    df.Columns.Clear()
    df.colorBelvovia = True
    df.miStilo(filtros:=misFiltros)
    With df
      Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 30, True, 1, "", True, True, Nothing, "", False)
      Dim colB As New controles.miCol(df, "B", "B", 30, True, 2, "", True, True, Nothing, "", False)
      Dim colH As New controles.miCol(df, "H", "H", 30, True, 2, "", True, True, Nothing, "", False)
      If txtGRADOS.visibleGrid Then
        Dim colAngulo As New controles.miCol(df, "ANGULO", "α", 30, False, 0, "[°]", True, False, Nothing, "", False)
      End If
      If txtVSTIRN.visibleGrid Then
        Dim colVstirn As New controles.miCol(df, "VSTIRN", "Vstirn", 30, False, 0, "[m/s]", True, False, Nothing, "", False)
      End If
      If txtVZU.visibleGrid Then
        Dim colVzu As New controles.miCol(df, "VZU", "Vzu", 30, False, 0, "[m³/h]", True, False, Nothing, "", False)
      End If
      If txtVLECK.visibleGrid Then
        Dim colVleck As New controles.miCol(df, "VLECK", "Vleck", 30, False, 0, "[m³/h]", True, False, Nothing, "", False)
      End If
      If txtAPT.visibleGrid Then
        Dim colApt As New controles.miCol(df, "APT", "Δpt", 30, False, 0, "[Pa]", True, False, Nothing, "", False)
      End If
      If txtLWA.visibleGrid Then
        Dim colLwa As New controles.miCol(df, "LWA", "Lwa", 30, False, 0, "[dB(A)]", True, False, Nothing, "", False)
      End If
      .reCol(spcGrande.Panel2.Width - 7)
    End With
  End Sub

  ''' <summary>
  ''' Each current-cell change loads the selected row into the result labels; errors, such as no
  ''' current row, are ignored.
  ''' </summary>
  Private Sub Gd_move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgModels.CurrentCellChanged
    Try
      If dtModels.Rows.Count <= 0 Then Exit Sub
      Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
      CARGAFICHA(Lin)
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Ignored in the first BIM mode and on header cells (index -1); after confirmation the current
  ''' row is added to the store.
  ''' </summary>
  Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
    If superFrm.withBIMLinear Then Exit Sub
    If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
      Dim frmAviso As New controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
      frmAviso.ShowDialog()
      If frmAviso.DialogResult = DialogResult.Yes Then almacenHK.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
      frmAviso.Dispose()
    End If
  End Sub

  ''' <summary>
  ''' Zero values are shown as empty text. Vstirn keeps one decimal and the rest are integers, so
  ''' VSTIRN 2.46 shows "2.5" and ANGULO 0 shows "".
  ''' </summary>
  Sub CARGAFICHA(ByVal Lin As DataRow)
    Try

      'GRADOS
      If CDbl(Lin.Item("ANGULO")) = 0 Then
        rGrados.Text = ""
      Else
        rGrados.Text = CInt(Lin.Item("ANGULO")).ToString("#0")
      End If
      'VSTIRN
      If CDbl(Lin.Item("VSTIRN")) = 0 Then
        rVstirn.Text = ""
      Else
        rVstirn.Text = CDbl(Lin.Item("VSTIRN")).ToString("#0.0")
      End If
      'VZU
      If CDbl(Lin.Item("VZU")) = 0 Then
        rVzu.Text = ""
      Else
        rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
      End If
      'VLECK
      If CDbl(Lin.Item("VLECK")) = 0 Then
        rVleck.Text = ""
      Else
        rVleck.Text = CInt(Lin.Item("VLECK")).ToString("#0")
      End If
      'LWA
      If CDbl(Lin.Item("LWA")) = 0 Then
        rLwa.Text = ""
      Else
        rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
      End If
      'APT
      If CDbl(Lin.Item("APT")) = 0 Then
        rApt.Text = ""
      Else
        rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
      End If
    Catch ex As belvovia.datos.Excepcion.clsError
      Throw ex
    Catch ex As System.Exception
      objError.Excepcion = ex
      Throw objError
    End Try
  End Sub


  ''' <param name="file">ruta archivo</param>
  Private Sub Navegar(ByVal file As String)
    Try
      ' A missing help file navigates to an empty address instead of raising an error.
      visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
    Catch ex As datos.Excepcion.clsError
      Me.msgError(ex)
    Catch ex As Exception
      objError.MsgAnexo = "Configurador"
      objError.Excepcion = ex
      Me.msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' Valida datosIni disponibles
  '''  y organiza datos en función de la información disponible
  ''' </summary>
  Private Sub fichaRevisada()
    Try

      Call limitesForm()
      If txtGRADOS.Text <> 0 AndAlso Not txtGRADOS.LimitesMira Then
        txtGRADOS.Focus()
        Throw New Exception(String.Format("{0} α {1}{2}", Me.SacaError("5201", textosTB), vbCrLf & vbCrLf, txtGRADOS.limiteText))
      End If
      If txtVSTIRN.Text <> 0 AndAlso Not txtVSTIRN.LimitesMira Then
        txtVSTIRN.Focus()
        Throw New Exception(String.Format("{0} Vstirn {1}{2}", Me.SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVSTIRN.limiteText))
      End If
      If txtVZU.Text <> 0 AndAlso Not txtVZU.LimitesMira Then
        txtVZU.Focus()
        Throw New Exception(String.Format("{0} Vzu {1}{2}", Me.SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
      End If
      If txtVLECK.Text <> 0 AndAlso Not txtVLECK.LimitesMira Then
        txtVLECK.Focus()
        Throw New Exception(String.Format("{0} Vleck {1}{2}", Me.SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVLECK.limiteText))
      End If
      If txtLWA.Text <> 0 AndAlso Not txtLWA.LimitesMira Then
        txtLWA.Focus()
        Throw New Exception(String.Format("{0} Lwa {1}{2}", Me.SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
      End If
      If txtAPT.Text <> 0 AndAlso Not txtAPT.LimitesMira Then
        txtAPT.Focus()
        Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", Me.SacaError("5201", textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
      End If
      'la suma de varios campos a 0 no funciona cuando hay decimales
      If txtGRADOS.Text = 0 And txtVSTIRN.Text = 0 And txtVZU.Text = 0 And txtVLECK.Text = 0 And _
         txtAPT.Text = 0 And txtLWA.Text = 0 Then
        txtVZU.Focus()
        Throw New Exception(Me.SacaError("5210", textosTB))
      End If

      If Not isLockAny(allTxt) Then Throw New Exception(Me.SacaError("5210", textosTB))

    Catch ex As datos.Excepcion.clsError
      Throw ex
    Catch ex As Exception
      objError.Excepcion = ex
      Throw objError
    End Try
  End Sub

  ''' <summary>
  ''' The angle range is fixed at 1..80. Every other range comes from the current model, with index
  ''' 0 as the minimum and index 1 as the maximum.
  ''' </summary>
  Private Sub limitesForm()
    Try
      txtGRADOS.limiteMinimo = 1
      txtGRADOS.limiteMaximo = 80

      txtVSTIRN.limiteMinimo = iModel.VSTIRNLim(0)
      txtVSTIRN.limiteMaximo = iModel.VSTIRNLim(1)

      txtVZU.limiteMinimo = iModel.VZULim(0)
      txtVZU.limiteMaximo = iModel.VZULim(1)

      txtVLECK.limiteMinimo = iModel.VLECKLim(0)
      txtVLECK.limiteMaximo = iModel.VLECKLim(1)

      txtLWA.limiteMinimo = iModel.LwaLim(0)
      txtLWA.limiteMaximo = iModel.LwaLim(1)

      txtAPT.limiteMinimo = iModel.AptLim(0)
      txtAPT.limiteMaximo = iModel.AptLim(1)
    Catch ex As datos.Excepcion.clsError
      Throw ex
    Catch ex As Exception
      objError.Excepcion = ex
      Throw objError
    End Try
  End Sub

#End Region

#Region "ALMACEN"

  ''' <summary>
  ''' Genera/Lanza almacen
  ''' </summary>
  Public Sub miAlmacen()
    If Proyecto = 0 Then
      For Each Nelem As Form In Me.MdiParent.MdiChildren
        If TypeOf Nelem Is frmAlmacenClapeta AndAlso CType(Nelem, frmAlmacenClapeta).miProducto = "HK" Then
          Dim miform As frmAlmacenClapeta = CType(Nelem, frmAlmacenClapeta)
          miform.Show()
          miform.Focus()
          miform.WindowState = FormWindowState.Normal
          Exit Sub
        End If
      Next

      Dim dtAlm As DataTable = almacenHK.getAlmacen
      Dim varColumnas As New frmAlmacenClapeta(dtAlm, "HK", 0)
      varColumnas.MdiParent = Me.ParentForm
      varColumnas.Show()
      varColumnas.Focus()


    Else
      Dim dtAlm As DataTable = almacenHK.getAlmacen
      Dim Almacen As New frmAlmacenClapeta(dtAlm, "HK", 9)
      Almacen.ShowDialog()
      Almacen.Focus()
      Almacen.Dispose()
    End If
  End Sub


#End Region

#Region "Filtros"
  ''' <summary>
  ''' An empty Valor clears both the filter and its description. Otherwise the clause is appended
  ''' with AND: "B=300" then "H=200" gives "B=300 AND H=200". The count always reflects the filtered
  ''' view.
  ''' </summary>
  Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
    Try
      If Valor = "" Then
        msjFiltro.Text = ""
        dtModels.DefaultView.RowFilter = ""
      Else
        'añadimos filtro
        If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
        dtModels.DefaultView.RowFilter += Valor
        msjFiltro.Text += Texto
      End If
      msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", textosTB), dtModels.DefaultView.Count)
    Catch ex As System.Exception
      Me.msgError(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Filters on the current cell's value only for a column in misFiltros that is not filtered yet.
  ''' Prefixing the existing filter with " AND " lets the check match the first clause too:
  ''' "TIPO='X'" contains " AND TIPO=". Strings are quoted with apostrophes doubled; numbers use the
  ''' invariant culture, so decimals always use a dot.
  ''' </summary>
  Private Sub FiltroSi()
    Try
      If dtModels.DefaultView.Count < 1 Then Exit Sub
      Dim vFiltro As String = ""
      Dim vTexto As String = ""
      Dim df As DataGridViewCell = dgModels.CurrentCell
      Dim sCol As String = df.DataGridView.Columns(df.ColumnIndex).Name
      Dim Head As String = df.DataGridView.Columns(df.ColumnIndex).HeaderText
      If Array.Exists(misFiltros, Function(x) x = sCol) AndAlso (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & sCol & "=") = False Then
        If df.ValueType.Name = "String" Then
          vFiltro = String.Format("{0}='{1}'", sCol, Convert.ToString(df.Value).Replace("'", "''"))
        Else
          vFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", sCol, df.Value)
        End If
        vTexto = String.Format("{0}={1} ", Head, df.Value)
      End If
      If vFiltro <> "" Then FILTRO(vFiltro, vTexto)
    Catch ex As System.Exception
      Me.msgError(ex.Message)
    End Try
  End Sub
#End Region

#Region "Funciones"
  ''' <summary>
  ''' Lanzamiento desde Conf
  ''' </summary>
  Public Sub lanzame(ByVal l As DataRow)
    Try

      If llamado.Name = "frmProyecto" Then

        'Trabajando con una tabla filtrada
        If l.Table.Columns.Contains("xTipo") Then
          cmbEjecucion.SelectedValue = l("xEjecucion")

        ElseIf l.Item("TIPO").ToString = "HKP 180" Or l.Item("TIPO").ToString = "HKP 200" Then
          cmbEjecucion.SelectedValue = "P"
        ElseIf l.Item("TIPO").ToString = "HKU 180" Or l.Item("TIPO").ToString = "HKU 200" Then
          cmbEjecucion.SelectedValue = "U"
        ElseIf l.Item("TIPO").ToString = "HKU 180-K" Then
          cmbEjecucion.SelectedValue = "U"
        End If

        cmbB.Text = l.Item("B").ToString
        cmbH.Text = l.Item("H").ToString
        cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
        cmbConexion.SelectedValue = l.Item("OPCIONES")
        ' The angle is assigned unconditionally first, so it carries the row value even when its
        ' box is disabled.
        txtGRADOS.Text = CInt(l.Item("ANGULO"))
        If txtGRADOS.Enabled Then txtGRADOS.Text = Format$(CInt(l.Item("ANGULO").ToString), "#0")
        If txtVZU.Enabled Then txtVZU.Text = Format$(CInt(l.Item("VZU").ToString), "#,##0")
        If txtVSTIRN.Enabled Then txtVSTIRN.Text = Format$(CDbl(l.Item("VSTIRN").ToString), "#0.0")
        If txtVLECK.Enabled Then txtVLECK.Text = Format$(CInt(l.Item("VLECK").ToString), "#,##0")
        If txtLWA.Enabled Then txtLWA.Text = Format$(CInt(l.Item("LWA").ToString), "#0")
        If txtAPT.Enabled Then txtAPT.Text = Format$(CInt(l.Item("APT").ToString), "#0")

        If l.Table.Columns.Contains("xTipo") Then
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
  ''' Only numeric or empty text triggers this. Every box is re-enabled and the locking is rebuilt from
  ''' scratch, so clearing a value frees the boxes that depended on it.
  ''' </summary>
  Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged,
                                                                         txtVLECK.TextChanged, txtVSTIRN.TextChanged, txtGRADOS.TextChanged
    ' Partial entries that are not numeric, such as "-", leave the current locking untouched.
    If IsNumeric(sender.Text) OrElse sender.Text = "" Then
      unlockAll(allTxt)
      lockCajas()
    End If
  End Sub
  ''' <summary>
  ''' For each cuadro rule, an enabled box with value 0 is disabled when every box named in its
  ''' FUNCION list has a value or is already disabled. The scan then restarts recursively, because
  ''' that new lock may satisfy another rule. For example, with FUNCION "VZU,LWA", VZU filled and
  ''' LWA disabled, an empty enabled target box is disabled.
  ''' </summary>
  Sub lockCajas()
    Try
      For Each Hand As ObjCuadroFn In cuadros
        Dim Funcs As New List(Of String)(Hand.FUNCION.Split(CChar(",")))
        ' Boxes are found by prefixing "txt" to the rule's CUADRO and FUNCION names.
        Dim ctxt As controles.mCaja = FormCtrlByName("txt" & Hand.CUADRO)
        If ctxt.valorNumerico = 0 And ctxt.Enabled Then   'Caja con valor 0 y activada
          Dim allcero As Boolean = True
          For Each func In Funcs
            Dim cajafunc As controles.mCaja = FormCtrlByName("txt" & func)
            allcero = allcero And (Not cajafunc.valorNumerico = 0 Or Not cajafunc.Enabled)
          Next
          If allcero Then   'Todas las cajas relacionadas tienen valor o están desactivadas
            ctxt.Enabled = False
            lockCajas()
          End If
        End If
      Next
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Inicializa una lista con los textBox del panel
  ''' </summary>
  Sub chargeTxtList()
    For Each ctrl As Control In pnCalculo.Controls
      If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
        allTxt.Add(ctrl)
      End If
    Next
  End Sub
  ''' <summary>
  ''' Desbloquea todas las cajas de la lista
  ''' </summary>
  Sub unlockAll(cajas As List(Of controles.mCaja))
    For Each caja In cajas
      caja.Enabled = True
    Next
  End Sub
  ''' <summary>
  ''' Returns True at the first disabled box; fichaRevisada requires one.
  ''' </summary>
  Function isLockAny(cajas As List(Of controles.mCaja)) As Boolean
    For Each caja In cajas
      If Not caja.Enabled Then Return True
    Next
    Return False
  End Function

  ''' <summary>
  ''' Codigona
  ''' </summary>
  Function codigoOn() As String
    'Adjuntar al código estándar final la ejecución
    Try
      ' Only the type and execution segments vary; every other segment is a fixed literal, so the
      ' result is "HK-P-0000-0000-SV-..." for execution "P". Nothing is returned on any exception.
      Dim strCode As String = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", _
                                            cmbTipo.SelectedValue, _
                                            cmbEjecucion.SelectedValue, _
                                            "0000", "0000", _
                                            "SV", "W01", "R", _
                                            "E000", "AU", "NA", "ER0", "RB0", "ES0")
      Return strCode
    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  ''' <summary>
  ''' Shows the code dialog modally for the row. It returns True only when the dialog ends with
  ''' estado set; a cancel raises an exception internally and yields False.
  ''' </summary>
  Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
    Try
      Using frm As New frmHKcode(l)
        frm.ShowDialog()
        If Not frm.estado Then Throw New Exception
      End Using
    Catch ex As Exception
      Return False
    End Try
    Return True
  End Function
#End Region

End Class
