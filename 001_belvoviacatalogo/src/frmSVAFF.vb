' Lets the user size an SVAFF unit from airflow (VZU), sound power (LWA), pressure loss (APT) and
' a gap value, and acts on the rows the model returns. Typed values are checked against the
' model's limits in fichaRevisada, then passed to a fresh SVAFF model in Calcula. The result table
' dtModels is bound to dgModels through its DefaultView, so every grid action reads its row
' through that view. The view is sorted and optionally filtered by FILTRO/FiltroSi. The three
' input boxes lock one another from the model's cuadroFN table, and a calculation needs at least
' one box locked. Load must run chargeTxtList and set IModel before resetForm, because resetting
' unlocks allTxt and reads limits from IModel.
Option Compare Text
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Valvulas
Imports BELVOVIA.Calculators.SoldeVo.Valvulas
Imports BELVOVIA.Calculators.SoldeVo.Valvulas.CuadroFN.DTOs
''' <summary>
''' Option Compare Text makes every = and Select Case on strings here case-insensitive, including
''' the menu item names and the caller form name.
''' </summary>
Public Class frmSVAFF
 Inherits frmBaseA
 Protected idiomaForm As clsIdiomas
 Protected cosas As New cosas.clsCosas
 ''' <summary>
 ''' Store of picked SVAFF rows. Rows are added on a grid double-click and shown by miAlmacen.
 ''' </summary>
 Protected almacenSVAFF As New clsDIFalmacen(superFrm.idioma)

#Region "propiedades"
 Protected IModel As ISVAFF = New SVAFF
 ''' <summary>
 ''' Lock rules used by lockCajas. Load replaces the list after setting the model language.
 ''' </summary>
 Protected Cuadros As List(Of ObjCuadroFn) = CType(IModel, IValvulas).cuadroFN("X")
 Protected allTxt As New List(Of mCaja)
 Private dtModels As New DataTable
 Private miModelo As String = ""
 ''' <summary>
 ''' NW value taken from a project row by lanzame. Calcula hands it to the model once and then
 ''' resets it to 0.
 ''' </summary>
 Private miNW As Integer = 0
 ''' <summary>
 ''' One-shot product code for the next Calcula. When empty, codigoOn builds the code from the
 ''' combos.
 ''' </summary>
 Private miNwCode As String = ""
 Private _nwCode As Boolean = False
#End Region

#Region "declaraciones"
 Protected modProyecto As New clsProyecto(superFrm.disco)
 Protected modLineas As New clsLineas(superFrm.disco)
 Private Pos1 As String = ""
 Private Pos2 As String = ""
 Private Observa As String = ""
 Private Proyecto As Integer = 0
 Private linProyecto As Integer = 0
 Private Unidades As Integer = 0
 Private miPrecio As Integer = 0
 Private datosIni As DataRow
 Private llamado As Form
 Private kTabControles As String() = New String() {
  "txtVZU",
  "txtLwa",
  "txtAPT"}
 Protected rm As New System.Resources.ResourceManager("belvovia.catalogo.resSVA", My.Application.GetType.Assembly)
 ''' <summary>
 ''' Columns the user may filter on in FiltroSi. Joined as "TIPO,NW", they are also the sort order
 ''' the grid view uses in actDatos.
 ''' </summary>
 Private misFiltros() As String = New String() {
  "TIPO",
  "NW"
 }
 Private _idioma As String = superFrm.idioma
#End Region

#Region "Constructores"

 ''' <summary>
 ''' Keeps the model name only; no project context is set, so lanzame is never reached from here.
 ''' </summary>
 Public Sub New(ByVal modelo As String)
  MyClass.New()
  miModelo = modelo
 End Sub

 ''' <summary>
 ''' Keeps the project context and a row to reload. The row is applied in Load after the form has
 ''' been reset.
 ''' </summary>
 Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form,
                Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0,
                Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0,
                Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "",
                Optional ByVal Observa As String = "")
  MyClass.New()
  Me.datosIni = datosIni
  Me.llamado = formu
  Me.Proyecto = Proyecto
  Me.linProyecto = linProyecto
  Me.Unidades = Unidades
  Me.miPrecio = Precio
  Me.Pos1 = Pos1
  Me.Pos2 = Pos2
  Me.Observa = Observa

 End Sub

 Public Sub New()
  InitializeComponent()
 End Sub

#End Region

#Region "Controles"

 ''' <summary>
 ''' Order matters here. The BIM menu is set first, allTxt is built before resetForm unlocks it, and
 ''' limits are read from the new IModel. Incoming data is loaded last so reset values do not
 ''' overwrite it.
 ''' </summary>
 Private Sub frmSVAFF_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
  Try
   ' When both BIM flags are set, Linear wins.
   tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
   Me.Name = "frmSVAFF"
   chargeTxtList()
   IModel = New SVAFF
   CType(IModel, IValvulas).Idioma = _idioma
   Cuadros = CType(IModel, IValvulas).cuadroFN("X")

   ' Same minimum that siFoco restores when the image panel hides.
   spcGrande.Panel2MinSize = 240
   idiomaForm = New clsIdiomas(_idioma, Me.Name)
   CargarIdiomas()
   iniciaCapas(spcGrande.Panel1)
   Botonera.VB_Load()
   Tabulame(kTabControles)
   resetForm()
   Navegar(rutaGaleria & "HELP\SVAFF.mht")
   picSVAFF.Image = CType(rm.GetObject("SVAFF"), Bitmap)
   picApertura.Image = CType(rm.GetObject("SVAFF_a"), Bitmap)
   If Not datosIni Is Nothing Then
    lanzame(datosIni)
    ' Marks the caller's row as deleted once its values have been loaded into the form.
    datosIni.Delete()
   End If
  Catch ex As clsError
   msgError(ex)
  Catch ex As Exception
   objError.MsgAnexo = "SVAFF"
   objError.Excepcion = ex
   msgError(objError)
  End Try
 End Sub

#Region "Idiomas"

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

#End Region

 ''' <summary>
 ''' Stacks every tagged panel at the same spot so only the visible one shows. spnImg gets a taller
 ''' size than the others.
 ''' </summary>
 Private Sub iniciaCapas(ByVal pnl As Control)
  For Each ctr As Control In pnl.Controls
   If TypeOf ctr Is Panel Then
    If CType(ctr, Panel).Tag <> "" Then
     CType(ctr, Panel).Location = New Point(4, 22)
     If CType(ctr, Panel).Name = "spnImg" Then
      CType(ctr, Panel).Size = New Size(729, 550)
     Else
      CType(ctr, Panel).Size = New Size(729, 290)
     End If
    End If
   End If
  Next
 End Sub

 ''' <summary>
 ''' When the image panel shows, the minimum is dropped before the splitter moves to 572 so the
 ''' larger distance fits. When it hides, the distance goes back to 314 before the 240 minimum
 ''' returns.
 ''' </summary>
 Private Sub siFoco(ByVal sender As Object, ByVal e As EventArgs) Handles spnImg.VisibleChanged
  If spnImg.Visible Then
   spcGrande.Panel2MinSize = 0
   spcGrande.SplitterDistance = 572
  Else
   spcGrande.SplitterDistance = 314
   spcGrande.Panel2MinSize = 240
  End If
 End Sub

 ''' <summary>
 ''' Draws a 2-pixel dark gray frame inset by one pixel. Width and Height are read late-bound from
 ''' whichever control raised the event.
 ''' </summary>
 Private Sub frm_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint, picSVAFF.Paint
  Using borde As New Pen(Color.DarkGray, 2)
    e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
  End Using
 End Sub

 ''' <summary>
 ''' Pressing Return in any input runs the calculation.
 ''' </summary>
 Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As KeyEventArgs)
  If e.KeyCode = Keys.Return Then Calcula()
 End Sub

 ''' <summary>
 ''' All three inputs go to 0, which counts as "not given", so every box is re-enabled. The gap
 ''' starts at 6, shown with one decimal in the current culture.
 ''' </summary>
 Public Sub iniValues()
  Try
   txtVZU.Text = 0.ToString("#0")
   txtLWA.Text = 0.ToString("#0")
   txtAPT.Text = 0.ToString("#0")
   txtSepara.Text = Format(6, "#0.0")

   rVzu.Text = 0.ToString("#0")
   rLwa.Text = 0.ToString("#0")
   rApt.Text = 0.ToString("#0")
   unlockAll(allTxt)
  Catch ex As Exception
   objError.MsgAnexo = "SVAFF"
   objError.Excepcion = ex
   msgError(objError)
  End Try
 End Sub
 Public Sub IniCmbTipo()
  Try
   Dim tipos As New List(Of cmbItems)
   tipos.Add(New cmbItems("SVAFF", ""))
   IniCombo(cmbTipo, tipos, "")
  Catch ex As Exception
   objError.MsgAnexo = "SVAFF"
   objError.Excepcion = ex
   msgError(objError)
  End Try
 End Sub

 ''' <summary>
 ''' These values feed codigoOn, e.g. "SVAFF-000-9010".
 ''' </summary>
 Public Sub IniCmbPintura()
  Try

   Dim tipos As New List(Of cmbItems)
   tipos.Add(New cmbItems("9010", ""))
   tipos.Add(New cmbItems("xxxx", ""))
   IniCombo(cmbPintura, tipos, "")
  Catch ex As Exception
   objError.MsgAnexo = "SVAFF"
   objError.Excepcion = ex
   msgError(objError)
  End Try
 End Sub

 ''' <summary>
 ''' Linear mode shows BIM export and the ER option and hides project, store, documents and comfort.
 ''' Trimble only shows BIM and ER. Any other value hides BIM.
 ''' </summary>
 Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
  Select Case TipoBIM.ToUpper
   Case "Linear".ToUpper
    btnER.Visible = True
    tsBIM.Visible = True
    tsConfor.Visible = False
    tsProyecto.Visible = False
    tsAlmacen.Visible = False
    tsDocumentos.Visible = False
   Case "Trimble".ToUpper
    tsBIM.Visible = True
    btnER.Visible = True
   Case Else : tsBIM.Visible = False
  End Select
 End Sub

 Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) _
  Handles tsMenu.ItemClicked

  Try
   Dim txt As String = e.ClickedItem.Name
   Select Case txt
    ' The row comes through DefaultView because the grid shows the sorted, filtered view. A grid
    ' index points into that view, not into dtModels.Rows.
    Case "tsBIM" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootSVAFF(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
    Case "tsInfo" : showlimits()
    Case "tsCalculo" : Calcula()
    Case "tsReset" : resetForm()
    Case "tsFiltroSi" : FiltroSi()
    Case "tsFiltroNo" : FILTRO("", "")
    Case "tsConfor" : reLanza()
    Case "tsProyecto" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
    Case "tsFicha" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaSVAFF(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
    ' The store form opens only when something has been stored.
    Case "tsAlmacen" : If almacenSVAFF.getAlmacen.Rows.Count > 0 Then miAlmacen()

    Case "tsDocumentos"
     Dim nvo As frmDocumentos = New frmDocumentos("SVAFF")
     nvo.Show()
    Case "tsSalir" : Me.Close()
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
 ''' Passes only the boxes whose names start with "txt" to the limits window, which opens as a
 ''' sibling MDI child.
 ''' </summary>
 Public Sub showlimits()
  Dim ctrs As New List(Of mCaja)
  For Each ctr As Control In pnCalculo.Controls
   If TypeOf ctr Is mCaja Then
    If ctr.Name.StartsWith("txt") Then ctrs.Add(CType(ctr, mCaja))
   End If
  Next
  Dim frmL As New frmLimitesValvulas(ctrs, "SVAFF", "Z")
  frmL.MdiParent = Me.ParentForm
  frmL.Show()
 End Sub
 ''' <summary>
 ''' Clears results, filter and the pending NW, then restores defaults. The grid is unbound with
 ''' Nothing, and limits are reapplied from the current model.
 ''' </summary>
 Public Sub resetForm()
  dtModels.Clear()
  dgModels.Refresh()
  msjTotal.Text = ""
  msjFiltro.Text = ""
  FILTRO("", "")
  miNW = 0
  btnER.Checked = False

  iniValues()
  IniCmbTipo()
  IniCmbPintura()
  Botonera.BontonClick(CStr(spnInicio.Tag))
  actDatos(dgModels, Nothing)
  limitesForm()
 End Sub


#End Region



 Private Sub InformaSVAFF(ByVal l As DataRow)
  Try
   Dim nvo As Control = New frmFichaValvulasOct(l, "SVAFF")
   nvo.Show()
   nvo.BringToFront()
   nvo.Focus()

  Catch ex As clsError
   msgError(ex)
  Catch ex As Exception
   objError.MsgAnexo = "Configurador"
   objError.Excepcion = ex
   msgError(objError)
  End Try
 End Sub

 ''' <summary>
 ''' Saves the selected row as a project line. If no valid active project exists, the user is warned
 ''' and offered a project dialog; if none is chosen, nothing is saved. The line is locked for the
 ''' whole edit and unlocked in Finally. Errors are rethrown for the menu handler to report.
 ''' </summary>
 Private Sub GrabarLinea(ByVal Lin As DataRow)
  Try
   If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
   If frmContainer.ProActID = 0 Then
    Dim frmA As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
    frmA.ShowDialog()
    frmA.Dispose()
    cosas.abreProDia(Me)
    If frmContainer.ProActID = 0 Then Exit Sub
   End If
   If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
    Try
    Dim codigo As String = CStr(Lin("CODIGO"))
    Dim texto As String = CStr(Lin("TEXTO"))
    ' A price is carried over only when editing an existing line (linProyecto <> 0); a new line
    ' starts at 0.
    Dim vPrecio As Double = CDbl(IIf(linProyecto <> 0, CDbl(miPrecio), 0))
    Using frmP As New frmProyectoLinea(Pos1, Pos2, codigo, texto, Observa, Unidades,
                                     vPrecio, False, "SVAFF", Lin)
    frmP.ShowDialog()
    If frmP.estado Then
     ' For an existing line the user is asked a yes/no question. Yes releases the lock and sets
     ' linProyecto to 0, so the following FichaLin and setLinea calls use line number 0 instead of
     ' the edited line.
     If linProyecto <> 0 Then
      Using frmA As New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
       frmA.ShowDialog()
       If frmA.DialogResult = Windows.Forms.DialogResult.Yes Then
        modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
        linProyecto = 0
       End If
      End Using
     End If
     ' nro, proyecto, pos1, pos2, modelo, texto, unidades, precio, tipo,observa, cerrada, otros, documento, comercialxml
     modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmP.txtPos1.Text, frmP.txtPos2.Text,
                        frmP.txtArticulo.Text, frmP.txtDescripcion.Text,
                        CDbl(frmP.txtUnidades.Text), CDbl(frmP.txtPrecio.Text),
                        Lin("TIPO").ToString.Trim,
                        frmP.txtObservaciones.Text, "",
                        varios.filaXML(Lin), "", frmP.comercialXML)
     modLineas.setLinea(linProyecto)
     cosas.revisaLP(Me, llamado)
    End If
    End Using
    Finally
    ' Runs on every path. It uses linProyecto as it stands, which may be 0 by now.
    modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
    End Try
   Else
    msgError(SacaError("930", superFrm.textosTB))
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
   Dim nvo As Control = New frmComfort()
   nvo.Show()
   nvo.Focus()
  Catch ex As clsError
   msgError(ex)
  Catch ex As Exception
   objError.MsgAnexo = "Configurador"
   objError.Excepcion = ex
   msgError(objError)
  End Try
 End Sub

 ''' <summary>
 ''' Full calculation pass. It validates (throwing stops everything), builds a new model from the
 ''' inputs, and swaps in the model's table while keeping the user's filter if it still applies.
 ''' Then it binds the grid.
 ''' </summary>
 Private Sub Calcula()
  Try
   dtModels.Clear()
   msjTotal.Text = SacaError("5205", superFrm.textosTB)
   ' Paints the "calculating" message before the model work starts.
   Me.Refresh()
   fichaRevisada()
   IModel = New SVAFF()
   CType(IModel, IValvulas).Idioma = _idioma
   CType(IModel, IValvulas).TIPO = CStr(cmbTipo.SelectedValue)
   CType(IModel, IValvulas).NW = miNW
   ' NW and the preset code are used for one calculation only, so later runs fall back to user
   ' input.
   miNW = 0
   CType(IModel, IValvulas).Separa = CDbl(txtSepara.Text)
   ' ER is sent only when the button is both visible (BIM mode) and checked.
   CType(IModel, IValvulas).OPC = If(btnER.Visible And btnER.Checked, "ER", "")
   CType(IModel, IValvulas).VZU = CInt(txtVZU.Text)
   CType(IModel, IValvulas).LWA = CDbl(txtLWA.Text)
   CType(IModel, IValvulas).APT = CDbl(txtAPT.Text)
   CType(IModel, IValvulas).NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
   miNwCode = ""
   CType(IModel, IValvulas).misModelos()
   ' The filter is read before dtModels is replaced, because the new table's view starts
   ' unfiltered.
   Dim miFiltro As String = dtModels.DefaultView.RowFilter
   dtModels = CType(IModel, IValvulas).getModelos
   If Not rFiltro(miFiltro, dtModels) Then
    msjFiltro.Text = ""
    FILTRO("", "")
   End If
   msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{dtModels.DefaultView.Count}"
   ' An empty result is reported through the catch below. actDatos is skipped, so the grid is not
   ' bound to the new table.
   If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))
   actDatos(dgModels, dtModels)

  Catch ex As clsError
   msgError(ex)
  Catch ex As Exception
   objError.MsgAnexo = "SVAFF"
   objError.Excepcion = ex
   msgError(objError)
  End Try
 End Sub

 ''' <summary>
 ''' Builds a BIM data point from the row, with a fixed "outtake" air throw. It stops with a message
 ''' when the service reports no geometry or limits. Otherwise it exports, saves a test copy under
 ''' the temp path and sends the export out. Export failures whose message mentions "BIM" are shown
 ''' as data problems; all others as communication problems.
 ''' </summary>
 Private Sub shootSVAFF(l As DataRow)
  Try

   Dim dPoint As SVAFFDataPointDTO = New SVAFFDataPointDTO With
                                     {
                                      .Type = CStr(l("CODIGO")),
                                      .NW = CInt(l("NW")),
                                      .AirThrow = "outtake",
                                      .AirFlow = CInt(l("VZU")),
                                      .PressureLoss = CInt(l("APT")),
                                      .SoundLevel = CInt(l("LWA")),
                                      .GapWidth = CDbl(l("SEPARA")),
                                      .Options = CStr(l("OPCIONES"))
                                     }

   Dim bim As New SVAFFBimService With
    {
     .withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = dPoint
    }
   If Not bim.HasGEOLines() Or Not bim.HasLimits() Then
    MsgBox("Not available BIM data for this product")
    Exit Sub
   End If
   Try
    Dim gl As String = bim.CreateExport(bim.dPoint.Type)
    ServicioGlobal.saveBIMtest(bim.dPoint.Type, gl, rutaTemp)
    ServicioGlobal.OutBIM(gl, withBIMLinear)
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

 ''' <summary>
 ''' Sorts by TIPO,NW only when there are rows, then rebuilds the columns and binds. Passing Nothing
 ''' clears the grid.
 ''' </summary>
 Protected Sub actDatos(dgw As miDGW, Optional tabla As DataTable = Nothing)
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
 ''' Columns are cleared and rebuilt on each bind. Widths are then fitted to the right-hand panel.
 ''' </summary>
 Sub Estilo(ByRef df As miDGW)
  df.Columns.Clear()
  df.colorBelvovia = True
  df.miStilo(False, True, misFiltros, False)
  Dim miColumna As miCol
  miColumna = New miCol(df, "TIPO", "Mod.", 30, True, alin.centro, "", True, True, Nothing, "", False)
  miColumna = New miCol(df, "NW", "NW", 30, True, alin.derecha, "", True, True, Nothing, "", False)
  miColumna = New miCol(df, "VZU", "Vab", 30, False, alin.izquierda, "[m³/h]", True, False, Nothing, "", False)
  miColumna = New miCol(df, "APT", "Δpt", 30, False, alin.izquierda, "[Pa]", True, False, Nothing, "", False)
  miColumna = New miCol(df, "LP10A", "Lp10a", 30, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
  miColumna = New miCol(df, "LWA", "Lwa", 30, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
  df.reCol(spcGrande.Panel2.Width)
 End Sub
 ''' <summary>
 ''' Any move in the grid refreshes the result labels. Errors here are ignored, so moving through
 ''' the grid never raises a message.
 ''' </summary>
 Private Sub Gd_move(ByVal sender As Object, ByVal e As EventArgs) Handles dgModels.CurrentCellChanged
  Try
   If dtModels.Rows.Count <= 0 Then Exit Sub
   Dim fila As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
   CARGAFICHA(fila)
  Catch ex As Exception
  End Try
 End Sub

 Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) _
  Handles dgModels.CellMouseDoubleClick

  ' Storing by double-click is off in Linear mode, and clicks on headers (index -1) are ignored.
  ' The user must confirm before the row is stored.
  If Not withBIMLinear Then
   If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
    Dim frmA As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
    frmA.ShowDialog()
    If frmA.DialogResult = Windows.Forms.DialogResult.Yes Then
     almacenSVAFF.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
    End If
    frmA.Dispose()
   End If
  End If

 End Sub
 ''' <summary>
 ''' CInt rounds half to even, so 34.5 shows as 34 and 35.5 as 36.
 ''' </summary>
 Public Sub CARGAFICHA(ByVal Lin As DataRow)
  Try

   rVzu.Text = CInt(Lin("VZU")).ToString("#0")
   rLwa.Text = CInt(Lin("LWA")).ToString("#0")
   rApt.Text = CInt(Lin("APT")).ToString("#0")

  Catch ex As clsError
   Throw ex
  Catch ex As Exception
   objError.Excepcion = ex
   Throw objError
  End Try
 End Sub

 ''' <summary>
 ''' A missing help file leaves the viewer blank instead of failing.
 ''' </summary>
 Private Sub Navegar(ByVal file As String)
  Try
   If IO.File.Exists(file) Then
    visorHtml.Navigate(file)
   Else
    visorHtml.Navigate("")
   End If
  Catch ex As clsError
   msgError(ex)
  Catch ex As Exception
   objError.MsgAnexo = "Configurador"
   objError.Excepcion = ex
   msgError(objError)
  End Try
 End Sub

 ''' <summary>
 ''' Throws to abort Calcula. A zero field counts as "not given" and is not range-checked. The gap
 ''' may be negative within its -15..20 range.
 ''' </summary>
 Private Sub fichaRevisada()
  Try
   limitesForm()

   If CDbl(txtSepara.Text) <> 0 Then
    If Not txtSepara.LimitesMira(0, 0, False) Then
     txtSepara.Focus()
     Throw New Exception($"{SacaError("5201", superFrm.textosTB)} S {vbCrLf}{vbCrLf}{txtSepara.limiteText}")
    End If
   End If
   If CDbl(txtVZU.Text) <> 0 Then
    If Not txtVZU.LimitesMira(0, 0, False) Then
     txtVZU.Focus()
     Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Vzu {vbCrLf}{vbCrLf}{txtVZU.limiteText}")
    End If
   End If

   If CDbl(txtLWA.Text) <> 0 Then
    If Not txtLWA.LimitesMira(0, 0, False) Then
     txtLWA.Focus()
     Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Lwa {vbCrLf}{vbCrLf}{txtLWA.limiteText}")
    End If
   End If

   If CDbl(txtAPT.Text) <> 0 Then
    If Not txtAPT.LimitesMira(0, 0, False) Then
     txtAPT.Focus()
     Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Δpt {vbCrLf}{vbCrLf}{txtAPT.limiteText}")
    End If
   End If
   ' Not applies only to the gap test. This rejects a nonzero gap when all three inputs are zero.
   If Not (CDbl(txtSepara.Text) = 0) And
      CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 Then
    txtVZU.Focus()
    Throw New Exception(SacaError("5210", superFrm.textosTB))
   End If
   ' At least one box must have been disabled by lockCajas. That only happens once enough values
   ' are given to fix the rest.
   If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", superFrm.textosTB))
  Catch ex As clsError
   Throw ex
  Catch ex As Exception
   objError.Excepcion = ex
   Throw objError
  End Try
 End Sub

 ''' <summary>
 ''' Index 0 of each model array is the minimum and index 1 the maximum. Only the gap range is fixed
 ''' in this form.
 ''' </summary>
 Private Sub limitesForm()
  Try
   txtSepara.limiteMinimo = -15
   txtSepara.limiteMaximo = 20

   txtVZU.limiteMinimo = CType(IModel, IValvulas).VZULim(0)
   txtVZU.limiteMaximo = CType(IModel, IValvulas).VZULim(1)

   txtLWA.limiteMinimo = CType(IModel, IValvulas).LwaLim(0)
   txtLWA.limiteMaximo = CType(IModel, IValvulas).LwaLim(1)

   txtAPT.limiteMinimo = CType(IModel, IValvulas).AptLim(0)
   txtAPT.limiteMaximo = CType(IModel, IValvulas).AptLim(1)
  Catch ex As clsError
   Throw ex
  Catch ex As Exception
   objError.Excepcion = ex
   Throw objError
  End Try
 End Sub

#Region "Filtros"

 ''' <summary>
 ''' Outside a project, an open SVAFF store window among the MDI siblings is brought forward, or a
 ''' new one is opened. Inside a project, the store opens modally with mode 9.
 ''' </summary>
 Public Sub miAlmacen()
  If Proyecto = 0 Then
   For Each mForm As Form In Me.MdiParent.MdiChildren
    If TypeOf mForm Is frmAlmDif AndAlso CType(mForm, frmAlmDif).miProducto = "SVAFF" Then
     Dim frmDif As frmAlmDif = CType(mForm, frmAlmDif)
     frmDif.Show()
     frmDif.Focus()
     frmDif.WindowState = FormWindowState.Normal
     Exit Sub
    End If
   Next
   Dim tabla As DataTable = almacenSVAFF.getAlmacen
   Dim frmD As frmAlmDif = New frmAlmDif(tabla, "SVAFF", 0)
   frmD.MdiParent = Me.ParentForm
   frmD.Show()
   frmD.Focus()
  Else
   Dim tabla As DataTable = almacenSVAFF.getAlmacen

   Dim frmD As New frmAlmDif(tabla, "SVAFF", 9)
   frmD.ShowDialog()
   frmD.Focus()
   frmD.Dispose()
  End If
 End Sub

 ''' <summary>
 ''' An empty Valor clears the filter. Otherwise the condition is ANDed on: "TIPO='SVAFF'" followed
 ''' by "NW=200" gives "TIPO='SVAFF' AND NW=200", and the description text is appended the same way.
 ''' </summary>
 Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
  Try
   If Valor = "" Then
    msjFiltro.Text = ""
    dtModels.DefaultView.RowFilter = ""
   Else
    If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
    dtModels.DefaultView.RowFilter += Valor
    msjFiltro.Text += Texto
   End If
   msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{dtModels.DefaultView.Count}"
  Catch ex As Exception
   msgError(ex.Message)
  End Try
 End Sub

 ''' <summary>
 ''' Filters on the current cell's value, but only for columns in misFiltros that are not already
 ''' filtered.
 ''' </summary>
 Private Sub FiltroSi()
  Try
   Dim columna As String
   If dtModels.DefaultView.Count < 1 Then Exit Sub
   Dim miFiltro As String = ""
   Dim meaning As String = ""
   Dim celda As DataGridViewCell = dgModels.CurrentCell
   columna = celda.DataGridView.Columns(celda.ColumnIndex).Name
   Dim c As String = celda.DataGridView.Columns(celda.ColumnIndex).HeaderText
   ' Prefixing " AND " lets a condition at the very start of the filter match the same test as
   ' later ones.
   If Array.Exists(misFiltros, Function(x As String) x = columna) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & columna & "=") Then
    If celda.ValueType.Name = "String" Then
     ' Apostrophes are doubled for the filter syntax. Numbers are written in invariant culture so
     ' decimals use a point.
     miFiltro = $"{columna}='{Convert.ToString(celda.Value).Replace("'", "''")}'"
    Else
     miFiltro = $"{columna}={Convert.ToString(celda.Value, System.Globalization.CultureInfo.InvariantCulture)}"
    End If
    meaning = $"{c}={celda.Value} "
   End If

   If miFiltro <> "" Then FILTRO(miFiltro, meaning)
  Catch ex As Exception
   msgError(ex.Message)
  End Try
 End Sub

#End Region
 ''' <summary>
 ''' Reloads a saved project row, but only when the caller is the project form. It restores NW, the
 ''' gap and, when the row has an xTipo column, the type, paint and stored code. Values go only into
 ''' boxes still enabled, since each assignment re-runs the locking. It then calculates.
 ''' </summary>
 Public Sub lanzame(l As DataRow)
  Try
   If llamado.Name = "frmProyecto" Then
    miNW = CInt(l("NW").ToString)

    txtSepara.Text = CStr(CDbl(l("SEPARA")))

    If l.Table.Columns.Contains("xTipo") Then
     cmbTipo.SelectedValue = l("xTipo")
     cmbPintura.SelectedValue = l("xPintura")

     If l.Table.Columns.Contains("xTipo") Then
      miNwCode = CStr(l("CODIGO"))
     Else
      miNwCode = codigoOn()
     End If
     _nwCode = False
    End If

    ' VZU is shown with thousands grouping, the others without.
    If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
    If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
    If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")

    Me.BringToFront()
    Calcula()
   End If
  Catch ex As Exception
      msgError(ex.Message)
  End Try
 End Sub

 ''' <summary>
 ''' Only numeric or empty text re-evaluates the locks. Every box is unlocked first so a box locked by an
 ''' older combination can be locked again or freed.
 ''' </summary>
 Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtVZU.TextChanged, txtLWA.TextChanged,
                                                                                   txtAPT.TextChanged
  If IsNumeric(sender.Text) OrElse sender.Text = "" Then
   unlockAll(allTxt)
   lockCajas()
  End If
 End Sub

#Region "LockUnclok"

 ''' <summary>
 ''' For each rule row, the box named "txt"+CUADRO is disabled when it is empty and enabled, and
 ''' every box listed in FUNCION is filled or disabled. E.g. with CUADRO "VZU" and FUNCION
 ''' "LWA,APT", LWA 35 and APT 50 disable txtVZU. After each disable, the scan restarts so rules
 ''' that depend on that box are met. This ends because each restart disables one more box.
 ''' </summary>
 Public Sub lockCajas()
  Try
   Dim alguno As Boolean
   Dim otros As List(Of String)
   Dim txt As mCaja

   For Each cuadro As ObjCuadroFn In Cuadros

    otros = New List(Of String)(cuadro.FUNCION.Split(New Char() {","c}))
    txt = CType(FormCtrlByName("txt" & cuadro.CUADRO), mCaja)
    If txt.valorNumerico = 0 And txt.Enabled Then
     alguno = True
     For Each otro As String In otros
      Dim txtOtro As mCaja = CType(FormCtrlByName("txt" & otro), mCaja)
      alguno = alguno And (txtOtro.valorNumerico <> 0 Or Not txtOtro.Enabled)
     Next
     If alguno Then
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
 ''' Called once from Load. A second call would add each box again.
 ''' </summary>
 Public Sub chargeTxtList()
  For Each ctr As Control In pnCalculo.Controls
   If TypeOf ctr Is mCaja Then
    If ctr.Name.StartsWith("txt") Then allTxt.Add(CType(ctr, mCaja))
   End If
  Next
 End Sub

 Public Sub unlockAll(ByVal cajas As List(Of mCaja))
  For Each caja As mCaja In cajas
   caja.Enabled = True
  Next
 End Sub

 ''' <summary>
 ''' True when any box is disabled. An empty list gives False.
 ''' </summary>
 Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
  For Each caja As mCaja In cajas
   If Not caja.Enabled Then Return True
  Next
  Return False
 End Function

#End Region

#Region "CodigoConstruc"

 ''' <summary>
 ''' Builds type-000-paint, e.g. "SVAFF-000-9010". Returns Nothing if the combos cannot be read.
 ''' </summary>
 Public Function codigoOn() As String
  Try
   Return $"{cmbTipo.SelectedValue}-{"000"}-{cmbPintura.SelectedValue}"
  Catch
   Return Nothing
  End Try
 End Function

#End Region

End Class
