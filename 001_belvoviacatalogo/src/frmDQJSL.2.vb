' Drives a diffuser selection screen. Calcula validates the numeric boxes against the calculator's
' limits, builds a fresh calculator through NuevoModelo, hands it the combos and boxes, and binds
' the model table it returns to dgModels. Moving through the grid fills the result labels, a
' double click stores the row, GrabarLinea writes it to the active project, and shootDQJSL exports
' it as BIM; the last two first pass the row through the code dialog. Typing in a box unlocks
' every box and lockCajas locks again each box whose inputs, per the cuadroFn table, are all
' given. lanzame reloads a project line and carries its NW, accessory and code into exactly one
' following Calcula.
Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles
Imports belvovia.datos

''' <summary>
''' The DQJSL form's fields and constructors, and its calculation, grid, data labels, limits, store,
''' filter, project line, reopening, box locking and BIM export, after the DQJF form.
''' </summary>
Partial Public Class frmDQJSL
    Inherits belvovia.controles.frmBaseA

    Private components As System.ComponentModel.IContainer
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New catalogo.cosas.clsCosas
    ''' <summary>
    ''' Store of chosen rows, built in the session language: the grid's double click adds to it and
    ''' miAlmacen reads it back.
    ''' </summary>
    Protected almacenDQJSL As New clsDIFalmacen(superFrm.idioma)
    ''' <summary>
    ''' Field initializers run after the base constructor and before InitializeComponent, so an
    ''' overriding NuevoModelo, Cuadro or Producto is already called here, before the deriving
    ''' class's own fields are set; overrides must not rely on them.
    ''' </summary>
    Protected iModel As IDifusores = NuevoModelo()
    ''' <summary>
    ''' Read once, at construction, from the first calculator. Each entry names a box (CUADRO) and
    ''' the comma-separated boxes (FUNCION) that, once all are filled, determine it.
    ''' </summary>
    Protected cuadros As List(Of ZenlaTo.DifusoresComun.objCuadroFn) = iModel.cuadroFn(Cuadro)
    ''' <summary>
    ''' The txt-named mCaja boxes that chargeTxtList collects from pnCalculo; unlockAll and
    ''' isLockAny work on this list.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)
    Private dtModels As New DataTable
    ''' <summary>
    ''' NW taken from a project line by lanzame; Calcula hands it to the calculator once and then
    ''' resets it to 0.
    ''' </summary>
    Private miNW As Integer = 0
    ''' <summary>
    ''' Code taken from a project line; Calcula uses it when not empty, otherwise codigoOn, and then
    ''' empties it.
    ''' </summary>
    Private miNwCode As String = ""
    ''' <summary>
    ''' Passed as codeRefresh's second argument; lanzame sets it to False.
    ''' </summary>
    Private _nwCode As Boolean = False
    ''' <summary>
    ''' Accessory code and text from a project line, consumed and emptied by the next Calcula like
    ''' miNW.
    ''' </summary>
    Private _SK As String = ""
    Private _SKTexto As String = ""
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    ''' <summary>
    ''' Values of the project line being edited, given to the constructor; GrabarLinea pre-fills its
    ''' line dialog with them.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    ''' <summary>
    ''' Non-zero means an existing project line is being edited; 0 means a new line.
    ''' </summary>
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow
    ''' <summary>
    ''' The opening form: lanzame acts only when its Name is "frmProyecto", and GrabarLinea passes
    ''' it to revisaLP after saving.
    ''' </summary>
    Private llamado As Form
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLWA", "txtAPT"}
    ''' <summary>
    ''' Resource set named after Producto, so a screen that overrides Producto reads its own texts
    ''' and images.
    ''' </summary>
    Protected rm As New Resources.ResourceManager("belvovia.catalogo.res" & Producto, My.Application.GetType().Assembly)
    ''' <summary>
    ''' Columns the grid is sorted by and the only columns FiltroSi will filter on.
    ''' </summary>
    Private misFiltros() As String = {"TIPO", "NW"}
    ''' <summary>
    ''' Language captured when the form is built; each Calcula passes it to the new calculator.
    ''' </summary>
    Private _idioma As String = superFrm.idioma

    ''' <summary>
    ''' Calls Me.New() first so the controls exist before the project values are stored. With
    ''' Proyecto 0 the store opens as an MDI child; otherwise it opens as a modal dialog.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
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
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The product's code: it names the screen's texts, images, help page, data sheet, limits,
    ''' store and project line. The screens built on this one (frmBDA, frmDHV, ...) give their own,
    ''' with their calculator, the functions of its boxes and what their third combo means.
    ''' </summary>
    Protected Overridable ReadOnly Property Producto As String
        Get
            Return "DQJSL"
        End Get
    End Property

    ''' <summary>The box-function table (cuadroFn) of the product.</summary>
    Protected Overridable ReadOnly Property Cuadro As String
        Get
            Return "DQJ-SL"
        End Get
    End Property

    ''' <summary>
    ''' Called by the field initializer and again at the start of every Calcula, so no state from an
    ''' earlier calculation survives.
    ''' </summary>
    Protected Overridable Function NuevoModelo() As IDifusores
        Return New clsDQJSL()
    End Function

    ''' <summary>The third combo (here the air stream) handed to the calculator.</summary>
    Protected Overridable Sub pasaVena()
        iModel.Vena = cmbVena.SelectedValue
    End Sub

    ''' <summary>The third combo taken back from a project line.</summary>
    Protected Overridable Sub leeVena(ByVal l As DataRow)
        cmbVena.SelectedValue = l("xVenaAire")
    End Sub

    ''' <summary>
    ''' The BIM data point of the product with what only it carries; shootDQJSL adds the code, air,
    ''' flow, pressure drop and sound power that every one carries. The row's LAMAS holds the air
    ''' stream (the calculator copies the pattern's VENA there).
    ''' </summary>
    Protected Overridable Function PuntoBIM(ByVal l As DataRow) As Object
        Dim myDif As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DQJSLDataPointDTO()
        myDif.NW = l("NW")
        myDif.OpenDamper = l("COMPUERTA")
        myDif.AirJet = l("LAMAS")
        myDif.Accesory = l("SK_CODIGO")
        Return myDif
    End Function

    ''' <summary>
    ''' Returned as Object: shootDQJSL sets and calls the service's members late-bound, so each
    ''' product's service only needs members with those names.
    ''' </summary>
    Protected Overridable Function ServicioBIM() As Object
        Return New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DQJSLBimService
    End Function

    ''' <summary>
    ''' Saves the current grid row as a project line. It ensures an active project, lets the user
    ''' confirm the code, locks the line, shows the line dialog and, on acceptance, writes the line.
    ''' The lock is always released in the Finally.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A stored active project that no longer passes okProyecto is dropped, so the prompt
            ' below runs as if there were none.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim aviso As New frmAvisoNw(SacaError("202", controles.superFrm.textosTB))
                aviso.ShowDialog()
                aviso.Dispose()
                cosas.abreProDia(Me)
                ' The user may close the project dialog without choosing; then nothing is saved.
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' Rows are read through DefaultView because the grid shows the sorted, filtered view;
            ' the grid's row index does not match the table's Rows order.
            Dim l As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            ' A cancelled code dialog ends the save before any line is locked.
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim codigo As String, Texto As String, dblPrecio As Double
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) = True Then
                Try
                codigo = Lin.Item("CODIGO")
                Texto = Lin.Item("TEXTO")
                ' The price given to the constructor is kept only when editing an existing line; a
                ' new line starts at 0.
                dblPrecio = IIf(CBool(linProyecto), CDbl(precio), 0)

                Using fichaLin As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, codigo, Texto, Observa, Unidades, dblPrecio, False, Producto, Lin)
                fichaLin.ShowDialog()

                If fichaLin.estado Then
                    ' When editing, the user may save as a new line instead: Yes releases the old
                    ' line's lock and sets linProyecto to 0 before the write.
                    If CBool(linProyecto) Then
                        Using aviso As New frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) + "?", "", 3)
                            aviso.ShowDialog()
                            If aviso.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using

                    End If
                    ' Units and price are read from the dialog's text boxes with CDbl; non-numeric
                    ' text throws and reaches the generic handler below.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, fichaLin.txtPos1.Text, fichaLin.txtPos2.Text, fichaLin.txtArticulo.Text, fichaLin.txtDescripcion.Text, CDbl(fichaLin.txtUnidades.Text), CDbl(fichaLin.txtPrecio.Text), Lin.Item("TIPO").ToString.Trim(), fichaLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", fichaLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' After a Yes above, linProyecto is already 0 and the original line was unlocked
                ' there.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            ' Application errors pass up unchanged; any other exception is wrapped into objError
            ' and thrown.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim conf As Control = New frmComfort
            conf.Show()
            conf.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Runs one selection. A limit or input error thrown by fichaRevisada is caught here, so
    ''' nothing is calculated and the cleared grid stays empty.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            ' Refresh paints the waiting text before the calculation runs.
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB)
            Refresh()
            ' fichaRevisada takes its limits from the calculator in use before the replacement on
            ' the next line.
            fichaRevisada()
            iModel = NuevoModelo()
            iModel.Idioma = _idioma
            iModel.TIPO = cmbTipo.SelectedValue
            iModel.NW = miNW
            miNW = 0
            iModel.NWx = 0
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.Aire = cmbAire.SelectedValue
            pasaVena()
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atoh = txtATH.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' A code carried over by lanzame wins; otherwise the code is built from the current
            ' combos.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.SK = _SK
            _SK = ""
            iModel.SKTexto = _SKTexto
            _SKTexto = ""
            iModel.misModelos()
            ' The filter is kept across the table swap; when rFiltro does not report it re-applied
            ' to the new table, the filter and its text are cleared.
            Dim f As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            Dim modificadores = iModel.getDifusores
            If Not rFiltro(f, dtModels) Then
                msjFiltro.Text = ""
                FILTRO()
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
            ' With no models the message is shown by the handler below. The grid is not rebound,
            ' so it keeps the table cleared at the start and shows no rows.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DQJSL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Exports one row as BIM. After the code dialog, the product's data point gets the values
    ''' every product shares, and the product's service creates the export file, which is saved as a
    ''' test copy and then sent on by OutBIM.
    ''' </summary>
    Protected Overridable Sub shootDQJSL(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim myDif As Object = PuntoBIM(l)
            myDif.Type = l("CODIGO")
            ' Supply air ("Z") is exported as intake; every other AIRE value as outtake.
            myDif.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            myDif.AirFlow = l("VZU")
            myDif.PressureLoss = l("APT")
            myDif.SoundLevel = l("LWA")
            Dim DQJSLService As Object = ServicioBIM()
            DQJSLService.withBIMTrimble = superFrm.withBIMTrimble
            DQJSLService.idioma = superFrm.idioma
            DQJSLService.dPoint = myDif
            With DQJSLService
                ' Both the geometry lines and the limits must exist, or nothing is exported.
                If Not .HasGEOLines Or Not .HasLimits() Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If
                Try
                    Dim rPath As String = .CreateExport(.dPoint.Type)
                    saveBIMtest(.dPoint.Type, rPath, rutaTemp)
                    OutBIM(rPath, superFrm.withBIMLinear)
                Catch ex As Exception
                    ' The message only distinguishes errors whose text mentions BIM from every
                    ' other failure.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If
                End Try
            End With
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts by the filter columns when there are rows, rebuilds the columns, then binds; Estilo
    ''' clears the columns, so it must run before DataSource is set.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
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
    ''' TIPO, NW, VZU, APT and LWA are always shown; every other column appears only when its input
    ''' box is marked visibleGrid.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.left, "", True, True, Nothing, "", False)
        Dim colNw As New miCol(df, "NW", "NW/LBR", 30, True, alin.right, "Nenngröße/Lochbild reduziert", True, True, Nothing, "", False)
        ' The flow header reads Vzu for supply air ("Z") and Vab otherwise.
        Dim colVzu As New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.center, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.center, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.center, "[dB(A)]", True, False, Nothing, "", False)
        If txtX.visibleGrid Then
            Dim colX As New miCol(df, "X", "x", 30, False, alin.center, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.center, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid Then
            Dim colAtk As New miCol(df, "ATOK", "Δtk", 30, False, alin.center, "[k]", True, False, Nothing, "", False)
        End If
        If txtXKR.visibleGrid Then
            Dim colXkr As New miCol(df, "XKR", "xkr", 30, False, alin.center, "[m]", True, False, Nothing, "", False)
        End If
        If txtATH.visibleGrid Then
            Dim colAth As New miCol(df, "ATOH", "Δth", 30, False, alin.center, "[k]", True, False, Nothing, "", False)
        End If
        If txtYH.visibleGrid Then
            Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.center, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.center, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.center, "", True, False, Nothing, "", False)
        End If


        ' Column widths are fitted to the grid panel's current width.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    ''' <summary>
    ''' Fired also while the grid is bound or emptied; any error is ignored, so the labels keep
    ''' their previous values.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Return
            Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            Me.CARGAFICHA(Lin)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Only a real cell counts: the header row and row-header column give index -1. With BIM
        ' linear output on, a double click does nothing.
        If Not belvovia.controles.superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim bim As New frmAvisoNw(MyBase.SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
            bim.ShowDialog()
            If bim.DialogResult = DialogResult.Yes Then
                ' The row stored is the grid's current row, read through DefaultView.
                Me.almacenDQJSL.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            bim.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the result labels from one model row. VZU, LWA and APT are rounded to whole numbers by
    ''' CInt; the other values show with one or two decimals, and a value of 0 leaves its label
    ''' empty. Example: X = 2.36 gives "2.4", X = 0 gives "".
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            If CDbl(Lin.Item("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin.Item("X")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                rVmax.Text = CDbl(Lin.Item("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin.Item("ATOK")) = 0 Then
                rAtk.Text = ""
            Else
                rAtk.Text = CDbl(Lin.Item("ATOK")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("XKR")) = 0 Then
                rXkr.Text = ""
            Else
                rXkr.Text = CDbl(Lin.Item("XKR")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("ATOH")) = 0 Then
                rATH.Text = ""
            Else
                rATH.Text = CDbl(Lin.Item("ATOH")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("YH")) = 0 Then
                rYH.Text = ""
            Else
                rYH.Text = CDbl(Lin.Item("YH")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("I")) = 0 Then
                rI.Text = ""
            Else
                rI.Text = CDbl(Lin.Item("I")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin.Item("TV")).ToString("#0.00")
            End If

        Catch exA As Excepcion.clsError
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError

        End Try

    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' Only an existing file is passed to the viewer.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch exA As Excepcion.clsError
            MyBase.msgError(exA)
        Catch ex As Exception
            MyBase.objError.MsgAnexo = "Configurador"
            MyBase.objError.Excepcion = ex
            MyBase.msgError(MyBase.objError)
        End Try
    End Sub

    ''' <summary>
    ''' Each box holding a non-zero value must lie within its limits; the first one that does not
    ''' gets the focus, and the message names it and shows its allowed range. A box left at 0 counts
    ''' as not given.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            If txtVZU.Text <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then txtVZU.Focus() : Throw New Exception(String.Format("{0} Vzu {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtVZU.limiteText))
            End If
            If txtLWA.Text <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then txtLWA.Focus() : Throw New Exception(String.Format("{0} Lwa {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtLWA.limiteText))
            End If
            If txtAPT.Text <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then txtAPT.Focus() : Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtAPT.limiteText))
            End If
            If txtX.Text <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then txtX.Focus() : Throw New Exception(String.Format("{0} x {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtX.limiteText))
            End If
            If txtVMAX.Text <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then txtVMAX.Focus() : Throw New Exception(String.Format("{0} Vmax {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtVMAX.limiteText))
            End If
            If txtATK.Text <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then txtATK.Focus() : Throw New Exception(String.Format("{0} Δtk {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtATK.limiteText))
            End If
            If txtXKR.Text <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then txtXKR.Focus() : Throw New Exception(String.Format("{0} xkr {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtXKR.limiteText))
            End If
            If txtATH.Text <> 0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then txtATH.Focus() : Throw New Exception(String.Format("{0} Δth {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtATH.limiteText))
            End If
            If txtYH.Text <> 0 Then
                If Not txtYH.LimitesMira(0, 0, False) Then txtYH.Focus() : Throw New Exception(String.Format("{0} Yh {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtYH.limiteText))
            End If
            If txtI.Text <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then txtI.Focus() : Throw New Exception(String.Format("{0} I {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtI.limiteText))
            End If
            If txtTV.Text <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then txtTV.Focus() : Throw New Exception(String.Format("{0} Tv {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtTV.limiteText))
            End If

            ' At least one value is needed.
            If (txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0) Then txtVZU.Focus() : Throw New Exception(MyBase.SacaError("5210", belvovia.controles.superFrm.textosTB))
            ' The values must also be enough to determine at least one other box; with no box
            ' locked by lockCajas the same message is raised.
            If Not isLockAny(allTxt) Then Throw New Exception(MyBase.SacaError("5210", belvovia.controles.superFrm.textosTB))
        Catch exA As Excepcion.clsError
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError
        End Try
    End Sub

    ''' <summary>
    ''' Copies each quantity's limits from the current calculator into its box: index 0 is the
    ''' minimum, index 1 the maximum.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = Me.iModel.VZULim(0)
            txtVZU.limiteMaximo = Me.iModel.VZULim(1)

            txtLWA.limiteMinimo = Me.iModel.LwaLim(0)
            txtLWA.limiteMaximo = Me.iModel.LwaLim(1)

            txtAPT.limiteMinimo = Me.iModel.AptLim(0)
            txtAPT.limiteMaximo = Me.iModel.AptLim(1)

            txtX.limiteMinimo = Me.iModel.XLim(0)
            txtX.limiteMaximo = Me.iModel.XLim(1)

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)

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

        Catch exA As Excepcion.clsError
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError
        End Try
    End Sub

    Public Sub miAlmacen()
        ' Outside a project, only one store window per product is kept open. An existing window
        ' of this product is brought forward instead of opening a second one.
        If (Proyecto = 0) Then
            For Each k As System.Windows.Forms.Form In Me.MdiParent.MdiChildren
                If TypeOf k Is frmAlmDif AndAlso (CType(k, frmAlmDif).miProducto = Producto) Then
                    Dim alm As frmAlmDif = CType(k, frmAlmDif)
                    alm.Show()
                    alm.Focus()
                    alm.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            ' The store table is read afresh each time a window is opened.
            Dim dt As DataTable = Me.almacenDQJSL.getAlmacen()

            Dim frmDIFU As New frmAlmDif(dt, Producto, tipoForm.Normal)
            ' The store window becomes a child of the MDI window that holds this form.
            frmDIFU.MdiParent = Me.ParentForm
            frmDIFU.Show()
            frmDIFU.Focus()
        Else
            Dim dt As DataTable = Me.almacenDQJSL.getAlmacen()

            ' Within a project the store opens modal, in project mode, and is disposed on close.
            Dim frmDIFU2 As New frmAlmDif(dt, Producto, tipoForm.Proyecto)
            frmDIFU2.ShowDialog()
            frmDIFU2.Focus()
            frmDIFU2.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' An empty Valor clears the filter and its text. Otherwise the condition is ANDed onto the
    ''' existing filter and its text appended: "TIPO='A'" plus "NW=300" gives "TIPO='A' AND NW=300".
    ''' The count is refreshed either way.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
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
            msjTotal.Text = String.Format("{0}:{1}", MyBase.SacaError("5203", belvovia.controles.superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            MyBase.msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the grid on the current cell's value, only in a column of misFiltros and only once
    ''' per column.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim i As New ColumnaFiltro
            If dtModels.DefaultView.Count < 1 Then Return
            Dim Valor As String = ""
            Dim ValorText As String = ""
            Dim df As DataGridViewCell = dgModels.CurrentCell
            i.nombre = df.DataGridView.Columns(df.ColumnIndex).Name
            Dim arrText As String = df.DataGridView.Columns(df.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, AddressOf i.esColumna) Then
                ' The leading space keeps a column name from matching the tail of a longer name
                ' already in the filter.
                If Not (" " & dtModels.DefaultView.RowFilter).Contains(" " & i.nombre & "=") Then
                    ' Text values are quoted with inner quotes doubled (O'B gives TIPO='O''B');
                    ' numbers are written in the invariant culture, so decimals always use a
                    ' point.
                    If df.ValueType.Name = "String" Then Valor = String.Format("{0}='{1}'", i.nombre, Convert.ToString(df.Value).Replace("'", "''")) Else Valor = String.Format(Globalization.CultureInfo.InvariantCulture, "{0}={1}", i.nombre, df.Value)
                    ValorText = String.Format("{0}={1} ", arrText, df.Value)
                End If
            End If
            If Valor <> "" Then FILTRO(Valor, ValorText)
        Catch ex As Exception
            MyBase.msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads a project line into the screen and recalculates, but only when the form was opened
    ''' from frmProyecto.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        ' Any failure, such as an empty column making CInt throw, stops filling the
        ' remaining fields and is shown to the user.
        Try
            If llamado.Name = "frmProyecto" Then
                miNW = l("NW").ToString
                _SK = l("SK_CODIGO").ToString
                _SKTexto = l("SK_TEXTO").ToString
                cmbTipo.SelectedValue = l("TIPO")
                cmbAire.SelectedValue = l("AIRE")
                cmbCompuerta.SelectedValue = l("COMPUERTA")
                leeVena(l)
                ' Each Text assignment fires txt_TextChanged, which recomputes the locks, so a box
                ' already locked by the values set before it is left unfilled.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                ' A row carrying its own code keeps it; otherwise the code is built from the
                ' combos just set.
                If l.Table.Columns.Contains("CODIGO") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False
                BringToFront()
                ' Calcula consumes the carried NW, accessory and code.
                Calcula()
            End If
        Catch ex As Exception : msgError(ex.Message) : End Try
    End Sub

    ''' <summary>
    ''' Only numeric or empty text recomputes the locks: every box is unlocked first, so a box whose
    ''' inputs were cleared becomes editable again.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtVMAX.TextChanged, txtATK.TextChanged, txtXKR.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' Locks each box that is empty (0) and enabled when every one of its function boxes is
    ''' non-zero or itself locked, then starts over, since a newly locked box can complete another
    ''' entry. Example: an entry for APT with functions "VZU,LWA" and VZU 300, LWA 35 locks APT.
    ''' Each pass locks one more box, so the recursion ends. Any exception is shown and ends the
    ''' pass.
    ''' </summary>
    Sub lockCajas()
        Try
            For Each cl As ZenlaTo.DifusoresComun.objCuadroFn In cuadros
                Dim funcion As List(Of String) = New List(Of String)(cl.FUNCION.Split(",")) 'funciones de este cuadro
                Dim cuadro As mCaja = FormCtrlByName("txt" & cl.CUADRO)                'extrae el campo cuadro
                If cuadro.valorNumerico = 0 And cuadro.Enabled Then
                    Dim cmp2 As Boolean = True                                           'uso para hacer AND en la validacion
                    For Each cmptexto As String In funcion                      'para cada fucion del cuadro         
                        Dim cmp1 As mCaja = FormCtrlByName("txt" & cmptexto)           'extrae el campo para esta funcion del cuadro actual
                        cmp2 = cmp2 And (cmp1.valorNumerico <> 0 Or Not cmp1.Enabled)  'realiza la operacion AND para ver si cumple o no
                    Next

                    If cmp2 Then 'Si se cumplen todas las condiciones se bloquea la cuadro
                        cuadro.Enabled = False
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception : MsgBox(ex.Message) : End Try

    End Sub

    ''' <summary>
    ''' Looks only at direct children of pnCalculo; each call appends, so a second call would list
    ''' every box twice.
    ''' </summary>
    Sub chargeTxtList()
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf ctr Is mCaja AndAlso ctr.Name.StartsWith("txt") Then
                allTxt.Add(ctr)
            End If
        Next
    End Sub

    Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each caja As Control In cajas
            caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' True as soon as any box is disabled.
    ''' </summary>
    Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each caja As Control In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function

    Overridable Function codigoOn() As String
        Try
            ' Nine dash-joined parts: type, air, size, material, varnish, blade colour, air stream,
            ' mounting and cover. Extract air has unpainted blades.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}",
                      cmbTipo.SelectedValue,
                      cmbAire.SelectedValue,
                      "000",
                      "SB",
                      "9010",
                      If(cmbAire.SelectedValue.Equals("Z"), "L9010", "0000"),
                      cmbVena.SelectedValue,
                      "SM",
                      "A0")
        Catch ex As Exception : Return Nothing : End Try
    End Function

    ''' <summary>
    ''' Shows the code dialog for the row modally; True only when the dialog ends with estado set. A
    ''' cancel or any exception gives False.
    ''' </summary>
    Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try
            Using cod As New frmDQJSLcode(l)
                cod.ShowDialog()
                If Not cod.estado Then Throw New Exception
            End Using
        Catch ex As Exception : Return False : End Try
        Return True
    End Function

End Class
