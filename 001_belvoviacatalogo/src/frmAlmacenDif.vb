Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports datos = belvovia.datos
Imports controles = belvovia.controles
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos

Imports Reports = BELVOVIA.Reports
Imports Common = BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Win
Imports Control = belvovia.controles
Imports cosas = belvovia.catalogo.cosas

''' <summary>
''' Lists the diffusers saved for one product family from a DataTable held by reference, shows a
''' family-specific grid, and lets the user delete rows or print them. Option Compare Text makes
''' every string Select Case and = in this file case-insensitive, so "dqj" selects the same branch
''' as "DQJ".
''' </summary>
Public Class frmAlmacenDif
    Inherits controles.frmBase

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    ''' <summary>
    ''' It is public and is read again each time CargarIdiomas, actGrid or Imprime runs, so a value
    ''' assigned after Load shows only at the next caption update, grid rebuild or print. A value
    ''' that matches no Case gets only the shared unit and result entries in the print.
    ''' </summary>
    Public miProducto As String
    ''' <summary>
    ''' Load creates it from the current application language and the form name. CargarIdiomas reads
    ''' it on each call and asks it for the listing table twice.
    ''' </summary>
    Protected idiomaForm As clsIdiomas

    ''' <summary>
    ''' It starts as an empty table, so an object built with the parameterless constructor still has
    ''' a table to work on. The main constructor replaces it with the caller's table. Most steps
    ''' read this field directly, but BorraLinea picks its row through the grid's view.
    ''' </summary>
    Protected dtAlmacen As New DataTable
    Protected bloqueo As Integer = 0
    ''' <summary>
    ''' True while APT includes FK_APT. It also controls the FK columns in the grid and in the print
    ''' layout.
    ''' </summary>
    Protected xFK As Boolean = False

    ''' <summary>
    ''' Only ImprimeReportViewer sets it. Imprime passes it back to ImprimeReportViewer on the next
    ''' print, where it is closed and disposed before the new viewer takes its place.
    ''' </summary>
    Private _reportViewerDif As frmReportViewer

    ''' <summary>
    ''' Holds the report manager from the last print and is replaced on each print.
    ''' </summary>
    Private _rptDif As Reports.Catalogo.Manager.Dif.IReportManagerWinDif

    ''' <summary>
    ''' Almacen needs an ORD column and the columns listed in actGrid for this family. producto
    ''' selects the family and must match one of the Case strings there and in Imprime.
    ''' </summary>
    Public Sub New(ByRef Almacen As DataTable, producto As String, Optional miBloqueo As Integer = 0)
        ' Runs the parameterless constructor first, so InitializeComponent has built the controls
        ' before the fields are set.
        Me.New()
        ' The table is stored as a reference, not copied. Deletions, the APT adjustment, the
        ' RELLENO column and the Clear on close all happen in the caller's DataTable.
        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub

    ''' <summary>
    ''' With this constructor dtAlmacen is an empty table and miProducto is Nothing, so cargaGrid
    ''' closes the form during Load.
    ''' </summary>
    Public Sub New()
        ' The frmBase constructor runs before the designer controls exist. InitializeComponent
        ' then creates dgAlmacen, tbDatos, lblAviso, miTitulo and the other controls this form
        ' uses.
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, ties this method to the form's Load event. The
    ''' steps run in a fixed order: the form name, the language table, the texts and caption, the
    ''' position, the toolbar handler, the data binding with the FK adjustment, and finally the
    ''' family grid layout.
    ''' </summary>
    Private Sub frmMemoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' clsIdiomas looks the texts up under this name, which matches the designer caption.
        ' Changing it changes which texts are loaded.
        Me.Name = "frmAlmacenX"
        ' Me.Name has to be set before this line, because the name is passed here as the lookup
        ' key for the texts.
        idiomaForm = New clsIdiomas(controles.superFrm.idioma, Me.Name)
        ' actGrid runs this again at its end. During Load the texts and the caption are therefore
        ' applied twice: once before the grid is bound and once after its table style exists.
        CargarIdiomas()
        ' This overrides whatever location the designer or the base form set, and it does so on
        ' every load.
        Me.Location = New Point(0, 0)
        ' Load is the only caller in this form, so the toolbar handler is attached once per form
        ' instance.
        IniTBLineas()

        ' cargaGrid must run before actGrid. It calls revisaFK, which sets xFK, and actGrid reads
        ' xFK to decide whether the +FK column exists.
        cargaGrid()
        ' If cargaGrid closed the form because the table was empty, actGrid still runs here. It
        ' then builds the style on the empty table and adds RELLENO to the caller's table.
        actGrid()

    End Sub

    ''' <summary>
    ''' A failure in the language lookup is reported instead of stopping Load. The caption then
    ''' keeps its previous text.
    ''' </summary>
    Private Sub CargarIdiomas()
        ' Any exception from the two language calls or from reading miTitulo skips the rest of the
        ' block. A failure in revisaIdioma therefore also skips the revisaTT call and the caption
        ' update.
        Try
            ' getListadoDT is called once for each of the two passes, and both passes get the text
            ' list of the same form.
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption becomes "<title> - <family>", and Imprime reuses it as the report title.
            Me.Text = miTitulo.Text & " - " & miProducto
        Catch ex As Exception
            ' The Tecnico annex marks language errors. The grid, delete and print handlers in this
            ' form use Configurador instead.
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the caller's table to the grid as a read-only view sorted by ORD, then raises APT by
    ''' FK_APT through revisaFK. The bound view is the table's DefaultView. BorraLinea indexes into
    ''' that same view, both for the delete prompt and for the row it deletes.
    ''' </summary>
    Public Sub cargaGrid()
        Try
            ' An empty list closes the form. The rest of this method still runs and binds the
            ' empty table.
            If dtAlmacen.Rows.Count = 0 Then
                ' When the form closes, the Closed handler finds no rows. It therefore neither
                ' reverses the FK share nor asks whether to empty the list.
                Me.Close()
            End If
            ' Commits pending changes from the caller, so rows start Unchanged. Rows the caller
            ' marked Deleted are removed from the table here.
            dtAlmacen.AcceptChanges()

            ' A DataTable bound as DataSource is shown through its DefaultView. That is why the
            ' Sort and Allow settings that follow, which are set on that view, act on what the
            ' grid displays.
            dgAlmacen.DataSource = dtAlmacen
            ' The grid shows rows in ORD order. DataSource is late-bound under Option Strict Off
            ' and must be a DataTable. If there is no ORD column, setting Sort throws and the
            ' general catch reports it.
            dgAlmacen.DataSource.DefaultView.Sort = "ORD"
            ' These flags restrict only changes made through the view. The grid cannot add, edit
            ' or delete, but BorraLinea still deletes through the table.
            dgAlmacen.DataSource.DefaultView.AllowNew = False
            dgAlmacen.DataSource.DefaultView.AllowDelete = False
            dgAlmacen.DataSource.DefaultView.AllowEdit = False

            ' Runs once per opening to add the FK share. A second call here would subtract it
            ' again.
            revisaFK()

        Catch dbEx As clsError
            ' A clsError is shown as thrown. Any other exception is first wrapped in the shared
            ' objError together with an annex text.
            msgError(dbEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the FK share in APT. The first call adds FK_APT to APT in every row where it is set
    ''' and turns xFK True; the next call subtracts it again and resets xFK. Example: APT 20 with
    ''' FK_APT 5 shows 25 after the first call and is back to 20 after the second. The calls must
    ''' stay paired, once in cargaGrid and once on close, or the caller's table keeps the raised
    ''' values.
    ''' </summary>
    Public Sub revisaFK()
        ' The same variable serves both loops. Each loop reads FK_APT and APT by name, so a table
        ' that lacks either column throws ArgumentException at the first row. Called from
        ' cargaGrid, that exception lands in the general catch; called from the Closed handler,
        ' nothing in this form catches it.
        Dim rw As DataRow
        ' Second call: takes back out exactly what the first call added, which only works if
        ' FK_APT has not changed in between.
        If xFK Then
            For Each rw In dtAlmacen.Rows
                ' Under Option Strict Off, FK_APT is converted to a string for IsNullOrEmpty, so a
                ' blank text value is skipped like DBNull.
                If Not IsDBNull(rw("FK_APT")) AndAlso Not String.IsNullOrEmpty(rw("FK_APT")) Then
                    ' CInt turns both operands into whole numbers with banker's rounding, so APT
                    ' holds an integer after this step. For example, CInt(20.5) is 20, and 20 + 5
                    ' gives 25.
                    rw("APT") = CInt(rw("APT")) - CInt(rw("FK_APT"))
                End If
            Next
            ' xFK is reset even when no row had an FK_APT left to subtract, so the next call takes
            ' the adding branch again.
            xFK = False
        Else
            ' First call: raises APT by the FK share.
            For Each rw In dtAlmacen.Rows
                ' A row that has FK_APT set but a DBNull APT makes CInt throw
                ' InvalidCastException. The loop then stops part-way, and the rows before it have
                ' already been raised.
                If Not IsDBNull(rw("FK_APT")) AndAlso Not String.IsNullOrEmpty(rw("FK_APT")) Then
                    rw("APT") = CInt(rw("APT")) + CInt(rw("FK_APT"))
                    ' xFK becomes True only if at least one row carried an FK_APT. A table with
                    ' none leaves APT unchanged and produces no FK columns in the grid or the
                    ' print.
                    xFK = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid layout from scratch. It ensures the RELLENO column exists, commits the row
    ''' states, replaces all table styles with one DIFUSORES style, creates the family's columns on
    ''' that style, passes the style to relleno and adds it to the grid, then reapplies the language
    ''' texts. It reads xFK, so cargaGrid must have run first.
    ''' </summary>
    Protected Sub actGrid()
        Try
            ' Added only when missing, because DataColumnCollection.Add throws
            ' DuplicateNameException for an existing name. This keeps repeated calls safe.
            If Not dtAlmacen.Columns.Contains("RELLENO") Then
                ' A column added by name only is a String column. It is added to the caller's
                ' table and stays there after this form closes.
                dtAlmacen.Columns.Add("RELLENO")
            End If
            ' This also commits the APT values that revisaFK raised in cargaGrid. The caller's
            ' rows then hold the raised APT as Unchanged data until the Closed handler lowers it
            ' again.
            dtAlmacen.AcceptChanges()

            ' Clearing first keeps a single style. Adding a second style with the same MappingName
            ' throws.
            dgAlmacen.TableStyles.Clear()

            ' A new style is created on every call. The previous one was removed by the
            ' TableStyles.Clear call above.
            Dim dgtsDifusor As New DataGridTableStyle
            ' The style applies only if dtAlmacen.TableName is DIFUSORES. Otherwise the DataGrid
            ' shows every column with default headers.
            dgtsDifusor.MappingName = "DIFUSORES"

            ' The style settings are applied before the family columns are created on it.
            dgAlmacen.Stilo(dgtsDifusor, False, False)

            ' Each family has its own column set. A miProducto that matches no Case gets no family
            ' columns. The x+y header marks families whose X is shown as one combined figure.
            ' Imprime keeps its own list of those families, so a change here must be repeated
            ' there.
            Select Case miProducto
                Case "DQJ"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)

                    ' The +FK column appears only while xFK is True, that is, while at least one
                    ' row has FK_APT added into Δpt.
                    If xFK Then Dim tb_FKCodigo As New controles.miColColor(dgtsDifusor, "FK_CODIGO", "+FK", CInt("120"), "I", "", "", 0)
                    ' The grid header for AIRE is Z/A in this family, while the print labels the
                    ' same column Vz/Va.
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "DS(%)", CInt("70"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "Lm", CInt("70"), "I", "", "", 0)
                    Dim tb_techo As New controles.miColColor(dgtsDifusor, "TECHO", ("Decke"), CInt("75"), "I", "", "", 0)

                    ' From VZU on, every column carries the D code. The print layout places the
                    ' matching result entries from 6900 onward.
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    ' In rows that have an FK_APT, APT already includes it here, because cargaGrid
                    ' raised it before this layout was built.
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)

                ' The two families share one layout. The Lm column is added only for DQJ-SL.
                Case "DQJ-SL", "DQJ-SLC"
                    ' DQJ-SL and DQJ-SLC are in Imprime's x+y list, so the print also shows their
                    ' X as one figure with a single m label, like the x+y header here.
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    ' DQJ-SLC skips this column. The print layout applies the same rule.
                    If miProducto = "DQJ-SL" Then Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "Lm", CInt("70"), "I", "", "", 0)

                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                Case "DQJAR"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "Lm", CInt("50"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                ' DSX shows separate X and Y and the full set of results. DSX-XXL below drops Y,
                ' Δtoh and Yh and merges X into x+y. Both families print the same configuration
                ' entries.
                Case "DSX"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_l As New controles.miColColor(dgtsDifusor, "L", "L", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "Lm", CInt("70"), "I", "", "", 0)
                    Dim tb_ranuras As New controles.miColColor(dgtsDifusor, "RANURAS", "S", CInt("75"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                Case "DSX-XXL"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_l As New controles.miColColor(dgtsDifusor, "L", "L", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "Lm", CInt("70"), "I", "", "", 0)
                    Dim tb_ranuras As New controles.miColColor(dgtsDifusor, "RANURAS", "S", CInt("75"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' The same columns as DSX-XXL without Lm. This family's print layout also leaves
                ' out the LAMAS entry.
                Case "DSX-XXL-W"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_l As New controles.miColColor(dgtsDifusor, "L", "L", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_ranuras As New controles.miColColor(dgtsDifusor, "RANURAS", "S", CInt("75"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' The three families share one layout, including the OPCIONES column with an empty
                ' header.
                Case "DSC", "DSCPL", "DSCU"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_l As New controles.miColColor(dgtsDifusor, "L", "L", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("50"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "Lm", CInt("70"), "I", "", "", 0)
                    Dim tb_ranuras As New controles.miColColor(dgtsDifusor, "RANURAS", "S", CInt("50"), "I", "", "", 0)
                    Dim tb_opciones As New controles.miColColor(dgtsDifusor, "OPCIONES", "", CInt("50"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)

                ' PIL, DQF, DO-SR, 4DE, 4DF and DQJ are the six families with the optional +FK
                ' column. Imprime adds its FK entry for exactly these six.
                Case "PIL"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    ' Same xFK rule as for DQJ.
                    If xFK Then Dim tb_FKCodigo As New controles.miColColor(dgtsDifusor, "FK_CODIGO", "+FK", CInt("120"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' The SAK column has an empty header in this family's grid and in its print.
                Case "4DE"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    ' Same xFK rule as for DQJ.
                    If xFK Then Dim tb_FKCodigo As New controles.miColColor(dgtsDifusor, "FK_CODIGO", "+FK", CInt("120"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "Lm", CInt("70"), "I", "", "", 0)
                    Dim tb_sak As New controles.miColColor(dgtsDifusor, "SAK", "", CInt("50"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' Here the AIRE column has an empty header, while the print still labels it Vz/Va.
                Case "4DF"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    ' Same xFK rule as for DQJ.
                    If xFK Then Dim tb_FKCodigo As New controles.miColColor(dgtsDifusor, "FK_CODIGO", "+FK", CInt("120"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "DK", CInt("70"), "I", "", "", 0)
                    Dim tb_sak As New controles.miColColor(dgtsDifusor, "SAK", "", CInt("50"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "", CInt("50"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' QDS, QVQHQR, ABLA, IVA, IKA, DBB, SV and TV head the TIPO column with the
                ' shorter Mod. In print, every family uses TYP for TIPO.
                Case "QDS"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "Mod.", CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("35"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu.", CInt("35"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("30"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("30"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' L follows NW. Imprime places L at 2500, which is 100 after the end of NW at 1800
                ' + 600 = 2400.
                Case "QVQHQR"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "Mod.", CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("35"), "I", "", "", 0)
                    Dim tb_l As New controles.miColColor(dgtsDifusor, "L", "L", CInt("35"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu.", CInt("35"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("30"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("30"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' OPCIONES sits between Mod. and NW with a width of 10. ABLA is the only family
                ' for which Imprime prints VZU under Vab, which matches the Vab. header here.
                Case "ABLA"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "Mod.", CInt("50"), "I", "", "", 0)
                    Dim tb_opciones As New controles.miColColor(dgtsDifusor, "OPCIONES", "", CInt("10"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("35"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vab.", CInt("35"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("30"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("30"), "D", "", "", 0)
                ' DSA has no NW column. Its print puts RANURAS in the campo2 slot, which most
                ' other families use for NW.
                Case "DSA"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "MODELO", CInt("50"), "I", "", "", 0)
                    Dim tb_opciones As New controles.miColColor(dgtsDifusor, "OPCIONES", "", CInt("20"), "I", "", "", 0)
                    Dim tb_ranuras As New controles.miColColor(dgtsDifusor, "RANURAS", "S", CInt("75"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                Case "IVA"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "Mod.", CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("35"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu.", CInt("35"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("30"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("30"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                Case "IKA"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "Mod.", CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("35"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' DBB's TIPO column is 60 wide, while every other family uses 50. B, L and CARAS,
                ' headed R, take the place of NW.
                Case "DBB"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "Mod.", CInt("60"), "I", "", "", 0)
                    Dim tb_B As New controles.miColColor(dgtsDifusor, "B", "B", CInt("37"), "I", "", "", 0)
                    Dim tb_L As New controles.miColColor(dgtsDifusor, "L", "L", CInt("37"), "I", "", "", 0)
                    Dim tb_caras As New controles.miColColor(dgtsDifusor, "CARAS", "R", CInt("20"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_techo As New controles.miColColor(dgtsDifusor, "TECHO", "Decke", CInt("75"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu.", CInt("35"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("30"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("30"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    ' VMAXS and VMAXM appear only in the DBB grid. The print layout has no entries
                    ' for them.
                    Dim tb_vmaxs As New controles.miColColor(dgtsDifusor, "VMAXS", "VmaxS", CInt("35"), "D", "", "", 0)
                    Dim tb_vmaxm As New controles.miColColor(dgtsDifusor, "VMAXM", "VmaxM", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' Unlike the other five FK families, DO-SR has no AIRE column.
                Case "DO-SR"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    ' Same xFK rule as for DQJ.
                    If xFK Then Dim tb_FKCodigo As New controles.miColColor(dgtsDifusor, "FK_CODIGO", "+FK", CInt("120"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' PUSH is the only family with a DV column. In print, DV appears under DV(%) and
                ' COMPUERTA under DK(º).
                Case "PUSH"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "MODELO", CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "LM", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "DK", CInt("70"), "I", "", "", 0)
                    Dim tb_dv As New controles.miColColor(dgtsDifusor, "DV", "DV", CInt("75"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' KWB labels AIRE Vz/Va in the grid, the same as the print header, where most
                ' families show Z/A.
                Case "KWB"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_ranuras As New controles.miColColor(dgtsDifusor, "RANURAS", "S", CInt("75"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Vz/Va", CInt("50"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "LM", CInt("70"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' DS and RS are shown with empty headers. The print layout has entries for DS and
                ' OPCIONES under a - header, but none for RS.
                Case "WDA"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "DK", CInt("70"), "I", "", "", 0)
                    Dim tb_opciones As New controles.miColColor(dgtsDifusor, "OPCIONES", "", CInt("20"), "I", "", "", 0)
                    Dim tb_ds As New controles.miColColor(dgtsDifusor, "DS", "", CInt("20"), "I", "", "", 0)
                    Dim tb_rs As New controles.miColColor(dgtsDifusor, "RS", "", CInt("20"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    ' The VMAX column carries a combined header for WDA. The print layout uses
                    ' plain Vmax.
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax/Vmit", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' The columns are the same as PIL's, except that the COMPUERTA header is written
                ' DK here and Dk for PIL. The two print layouts use the same positions as well.
                Case "DQF"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    ' Same xFK rule as for DQJ.
                    If xFK Then Dim tb_FKCodigo As New controles.miColColor(dgtsDifusor, "FK_CODIGO", "+FK", CInt("120"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "DK", CInt("70"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                Case "DHV"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_sak As New controles.miColColor(dgtsDifusor, "SAK", "", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "DK", CInt("70"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                ' SEPARA appears only in SV and TV, headed S both in the grid and in print.
                Case "SV"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "Mod.", CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("35"), "I", "", "", 0)
                    Dim tb_separa As New controles.miColColor(dgtsDifusor, "SEPARA", "S", CInt("35"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("35"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("30"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("30"), "D", "", "", 0)
                ' The family name TV is the same as the TV column name, but this family's grid
                ' does not include that column.
                Case "TV"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", "Mod.", CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("35"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "Z/A", CInt("50"), "I", "", "", 0)
                    Dim tb_separa As New controles.miColColor(dgtsDifusor, "SEPARA", "S", CInt("35"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vab.", CInt("35"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("30"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("30"), "D", "", "", 0)
                ' Y is shown with an empty header, and there is no X or Vmax column. The print
                ' still labels X and Y, because BDA is not in the x+y list.
                Case "BDA"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "", CInt("30"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' LAMAS and COMPUERTA have empty headers, and their print entries have empty
                ' headers as well.
                Case "ZMD"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_lamas As New controles.miColColor(dgtsDifusor, "LAMAS", "", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "", CInt("50"), "I", "", "", 0)
                    Dim tb_techo As New controles.miColColor(dgtsDifusor, "TECHO", "Decke", CInt("75"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "X", CInt("35"), "D", "", "", 0)
                    Dim tb_y As New controles.miColColor(dgtsDifusor, "Y", "Y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                Case "SARSAQ"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    ' The header is translated at runtime. Imprime uses the same traTex call for
                    ' this column.
                    Dim tb_ranuras As New controles.miColColor(dgtsDifusor, "RANURAS", traTex("NUMERO"), CInt("35"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' SIA shows L in the place where most families show NW.
                Case "SIA"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_l As New controles.miColColor(dgtsDifusor, "L", "L", CInt("30"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' In this family, Δtoh and Yh come after Xkr.
                Case "IDA"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_techo As New controles.miColColor(dgtsDifusor, "TECHO", "Decke", CInt("75"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    Dim tb_xkr As New controles.miColColor(dgtsDifusor, "XKR", "Xkr", CInt("30"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                ' DAV shows Δtoh and Yh, but not Δtok or Xkr.
                Case "DAV"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "", CInt("50"), "I", "", "", 0)
                    Dim tb_compuerta As New controles.miColColor(dgtsDifusor, "COMPUERTA", "Dk", CInt("70"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atoh As New controles.miColColor(dgtsDifusor, "ATOH", "Δtoh", CInt("30"), "D", "", "", 0)
                    Dim tb_yh As New controles.miColColor(dgtsDifusor, "YH", "Yh", CInt("30"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
                Case "DAV-F"
                    Dim tb_tipo As New controles.miColColor(dgtsDifusor, "TIPO", ("MODELO"), CInt("50"), "I", "", "", 0)
                    Dim tb_nw As New controles.miColColor(dgtsDifusor, "NW", "NW", CInt("30"), "I", "", "", 0)
                    Dim tb_aire As New controles.miColColor(dgtsDifusor, "AIRE", "", CInt("50"), "I", "", "", 0)
                    Dim tb_vzu As New controles.miColColor(dgtsDifusor, "VZU", "Vzu/Vab", CInt("40"), "D", "", "", 0)
                    Dim tb_lwa As New controles.miColColor(dgtsDifusor, "LWA", "Lwa", CInt("35"), "D", "", "", 0)
                    Dim tb_apt As New controles.miColColor(dgtsDifusor, "APT", "Δpt", CInt("35"), "D", "", "", 0)
                    Dim tb_x As New controles.miColColor(dgtsDifusor, "X", "x+y", CInt("35"), "D", "", "", 0)
                    Dim tb_vmax As New controles.miColColor(dgtsDifusor, "VMAX", "Vmax", CInt("35"), "D", "", "", 0)
                    Dim tb_atok As New controles.miColColor(dgtsDifusor, "ATOK", "Δtok", CInt("30"), "D", "", "", 0)
                    ' EH and Xa are shown only for DAV-F and have no entries in the print layout.
                    Dim tb_eh As New controles.miColColor(dgtsDifusor, "EH", "EH", CInt("35"), "D", "", "", 0)
                    Dim tb_xa As New controles.miColColor(dgtsDifusor, "Xa", "Xa", CInt("35"), "D", "", "", 0)
                    Dim tb_i As New controles.miColColor(dgtsDifusor, "I", "I", CInt("30"), "D", "", "", 0)
                    Dim tb_tv As New controles.miColColor(dgtsDifusor, "TV", "TV", CInt("35"), "D", "", "", 0)
            End Select

            ' relleno receives the style after all the family columns are on it and before the
            ' style joins the grid's TableStyles.
            dgAlmacen.relleno(dgtsDifusor)
            dgAlmacen.TableStyles.Add(dgtsDifusor)


            ' Reapplies the language pass and the caption after the table style has been replaced.
            CargarIdiomas()
            ' Repaints the grid so that the new style shows at once.
            dgAlmacen.Refresh()
        Catch dbEx As clsError
            msgError(dbEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniTBLineas()
        ' The handler is attached by code, not through Handles. A second call would attach it
        ' twice and every click would run twice.
        AddHandler tbDatos.ButtonClick, AddressOf tbDatos_ButtonClick
    End Sub

    ''' <summary>
    ''' Receives clicks from tbDatos through the handler attached in IniTBLineas; it has no Handles
    ''' clause of its own.
    ''' </summary>
    Protected Sub tbDatos_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' Dispatches on the button's position in tbDatos.Buttons as set by the designer: 0 Borrar,
        ' 1 Imprimir, 2 the disabled separator j, 3 Salir. Reordering the buttons changes which
        ' action runs.
        Select Case tbDatos.Buttons.IndexOf(e.Button)
            Case 0
                BorraLinea()
            Case 1
                Imprime()
            ' Closing runs frmAlmacen_Closed, which lowers APT again and may offer to empty the
            ' list.
            Case 3
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the current row after a confirmation and closes the form once the table is empty.
    ''' The row is found through the grid's sorted view, so CurrentRowIndex counts positions in ORD
    ''' order, not positions in the table.
    ''' </summary>
    Private Sub BorraLinea()
        Try
            ' CurrentRowIndex is -1 when no row is current, and then nothing is deleted.
            If dgAlmacen.CurrentRowIndex >= 0 Then
                Dim texto As String
                ' SacaError fetches message 104 from the toolbar texts, and the row's TIPO value
                ' is appended directly to that text.
                texto = SacaError("104", controles.superFrm.textosTB)
                ' The prompt is message 104 followed by the TIPO of the row at the current
                ' position in the sorted view.
                Dim frm As New controles.frmAvisoNw(texto & dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex)("TIPO").ToString, "Borrar", 1, 1, Nothing)
                ' The dialog is modal, so the code waits here until it closes.
                frm.ShowDialog()
                ' Any answer other than Yes keeps the row.
                If frm.DialogResult = DialogResult.Yes Then
                    ' Delete followed by AcceptChanges removes the row at once, so the count check
                    ' below already sees the new size.
                    dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex).Row.Delete()
                    ' dtAlmacen is the caller's table, so the deletion is committed there as well.
                    dtAlmacen.AcceptChanges()
                End If
                ' ShowDialog does not dispose the dialog, so it is disposed explicitly.
                frm.Dispose()
            End If

            ' Deleting the last row closes the form, which triggers frmAlmacen_Closed.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
        Catch dbEx As clsError
            msgError(dbEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Region "load Report OLD"

    ''' <summary>
    ''' Builds the report from the embedded frmProducto definition and shows it in a new viewer.
    ''' form is ByVal, so closing it affects the passed viewer, and the new viewer is kept in
    ''' _reportViewerDif so the next print closes it.
    ''' </summary>
    Private Sub ImprimeReportViewer(ByVal dt As DataTable, valores As ArrayList, mTitulo As String, report As Reports.Enums.eResourceCatalogo, ByVal form As frmReportViewer)
        Try
            ' form is Nothing on the first print of this form instance.
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            form = New frmReportViewer(Nothing, Nothing)
            ' The new viewer is stored before the report is built. A viewer left unshown by a
            ' failed build is therefore still closed and disposed by the next print.
            _reportViewerDif = form
            ' dsDifusor must match the dataset name in the report definition, because LocalReport
            ' binds data sources by name. The table and the layout pass through LimpiaTabla before
            ' binding.
            _rptDif = New Reports.Catalogo.Manager.Dif.ReportManagerWinDif() With {.LocalReport = form.ReportViewer.LocalReport} _
                .WithReportAsAssemblyEmbeddedResource(Reports.Options.ReportManagerOptionsCatalogo.Assembly(Reports.Enums.eAssembly.ReportingCatalogoV001), Reports.Options.ReportManagerOptionsCatalogo.Resource(report)) _
                .WithReportDataSources(New List(Of Common.ReportDSource) From _
                                       {
                        New Common.ReportDSource() With {
                            .DataSource = Reports.Catalogo.Manager.Dif.ReportManagerWindDifConfiguration.LimpiaTabla(dt, valores),
                            .DataSetName = "dsDifusor"
                        }
                    }).WithReportParameters(Reports.Catalogo.Manager.Dif.ReportManagerWindDifConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))) _
                    .WithEnableExternalImages() _
                    .CreateReport()
            ' PrintLayout shows the pages as they will print.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            ' Show rather than ShowDialog, so the list form stays usable while the report is open.
            form.Show()
        Catch dbEx As clsError
            msgError(dbEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the fixed report parameters. The keys must match the parameter names in the report
    ''' definition. An empty title falls back to miTitulo.Text.
    ''' </summary>
    Public Function LoadParameters(titulo As String) As Dictionary(Of String, String)
        ' Texts are read from the general texto section rather than from this form's texts; they
        ' supply the report's page and date labels. The Fecha value uses the current culture's
        ' short date format.
        Dim idioma As datos.Aplicacion.Grupos.clsIdiomas
        idioma = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, "texto")
        ' Copy gives the queries below a separate table.
        Dim idiomaDT As DataTable = idioma.getListadoDT.Copy
        ' Imprime passes Me.Text here, so this fallback applies only when the caption is empty.
        ' miTitulo.Text is the title alone, without the family suffix.
        If String.IsNullOrEmpty(titulo) Then titulo = miTitulo.Text
        ' First throws InvalidOperationException if the language table has no rptProPagina or
        ' rptProFecha row, and printing then stops in the caller's catch. The obj comparison is
        ' case-insensitive, and a null obj compares as an empty string instead of throwing.
        Dim paramReport As New Dictionary(Of String, String) From {
            {"Titulo", titulo},
            {"Fecha", Date.Now.ToShortDateString()},
            {"Pagina", idiomaDT.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").First()("texto")},
            {"tFecha", idiomaDT.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").First()("texto")},
            {"Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(controles.superFrm.version) & ")"}
        }
        Return paramReport
    End Function

    ''' <summary>
    ''' Advances posicion past a field of width ancho plus a gap and returns the new value. posicion
    ''' is ByRef, so the caller's variable changes too. Example: 800 with ancho 1000 and the default
    ''' gap of 50 gives 1850.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ancho As Integer, Optional separa As Integer = 50) As Integer
        posicion = posicion + ancho + separa
        Return posicion
    End Function

    ''' <summary>
    ''' Builds the print layout for the current family and passes the whole table to the report, not
    ''' only the selected row. The current-row check is only a guard.
    ''' </summary>
    Private Sub Imprime()
        ' Refresh paints the wait label at once, because the report is built on the UI thread.
        ' Finally hides the label again on every path.
        lblAviso.Visible = True
        Me.Refresh()
        Try
            ' With no current row, nothing is printed and no message appears. The Finally block
            ' still hides the wait label.
            If dgAlmacen.CurrentRowIndex >= 0 Then
                ' Each entry is an Object array, because the literals mix strings and integers.
                ' The ArrayList keeps the entries in the order they are added, and it is passed
                ' together with dtAlmacen to LimpiaTabla and CreaParametros.
                Dim arr As New ArrayList
                ' Each entry is a six-element array: a slot name, a dtAlmacen column (empty for a
                ' fixed unit label), the header text, two numbers and a kind code. Kind 1 is used
                ' for TIPO and FK_CODIGO, 2 for configuration columns, 3 for units and results. In
                ' most families NW starts where TIPO ends: 800 + 1000 = 1800.
                Select Case miProducto
                    Case "DQJ"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        ' DQJ starts NW at 1700, inside the span of TIPO, which ends at 1800. Most
                        ' families start NW at 1800.
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1700, 2}
                        arr.Add(campo2)
                        ' The FK entry takes slot campo3 and spans 2200 + 2400 = 4600, which is
                        ' where the next entry starts. Later entries keep their positions whether
                        ' or not it is added.
                        If xFK Then
                            Dim campo8 = {"campo3", "FK_CODIGO", "FK", 2400, 2200, 1}
                            arr.Add(campo8)
                        End If
                        ' From here on, the entries are spaced like miPos with its default gap of
                        ' 50. AIRE 4600 + 500 + 50 = 5150 for COMPUERTA, 5150 + 550 + 50 = 5750
                        ' for LAMAS, and 5750 + 400 + 50 = 6200 for TECHO, which ends at 6700,
                        ' before the Vzu value at 6900.
                        Dim campo3 = {"campo4", "AIRE", "Vz/Va", 500, 4600, 2}
                        arr.Add(campo3)
                        Dim campo4 = {"campo5", "COMPUERTA", "DS(%)", 550, 5150, 2}
                        arr.Add(campo4)
                        Dim campo5 = {"campo6", "LAMAS", "LM", 400, 5750, 2}
                        arr.Add(campo5)
                        Dim campo6 = {"campo7", "TECHO", "Decke", 500, 6200, 2}
                        arr.Add(campo6)
                    ' Slot names need not be consecutive: DQJ-SL fills campo1, campo2, campo4 and
                    ' campo6.
                    Case "DQJ-SL", "DQJ-SLC"
                        ' NW ends at 2200, COMPUERTA runs from 2800 to 3800, and LAMAS starts 100
                        ' later at 3900 and ends at 5300. For DQJ-SLC, the span from 3900 to 5300
                        ' stays empty.
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campo5 = {"campo4", "COMPUERTA", "DK(%)", 1000, 2800, 2}
                        arr.Add(campo5)
                        If miProducto = "DQJ-SL" Then
                            Dim campo7 = {"campo6", "LAMAS", "LM", 1400, 3900, 2}
                            arr.Add(campo7)
                        End If
                    ' DSX and DSX-XXL share one print layout, although their grid columns differ.
                    Case "DSX", "DSX-XXL"
                        ' Each entry starts at the previous end plus a gap. L ends at 1800 + 600 =
                        ' 2400 and AIRE starts at 2500; AIRE ends at 2950 and COMPUERTA starts at
                        ' 3000; COMPUERTA ends at 4000 and LAMAS starts at 4100; LAMAS ends at
                        ' 5500 and RANURAS starts at 5600.
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "L", "L", 600, 1800, 2}
                        arr.Add(campo2)
                        Dim campoAIRE = {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        arr.Add(campoAIRE)
                        Dim campoC = {"campo4", "COMPUERTA", "DK(%)", 1000, 3000, 2}
                        arr.Add(campoC)
                        Dim campo7 = {"campo6", "LAMAS", "LM", 1400, 4100, 2}
                        arr.Add(campo7)
                        Dim campoR = {"campo7", "RANURAS", "S", 1400, 5600, 2}
                        arr.Add(campoR)
                    ' The positions are those of DSX without the LAMAS entry. Slot campo6 is
                    ' therefore not filled, and the span from 4000 to 5600 stays empty.
                    Case "DSX-XXL-W"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "L", "L", 600, 1800, 2}
                        arr.Add(campo2)
                        Dim campoAIRE = {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        arr.Add(campoAIRE)
                        Dim campoC = {"campo4", "COMPUERTA", "DK(%)", 1000, 3000, 2}
                        arr.Add(campoC)
                        Dim campoR = {"campo7", "RANURAS", "S", 1400, 5600, 2}
                        arr.Add(campoR)
                    ' AIRE at 2500 follows the end of NW at 2200 with a gap of 300. The campo4 and
                    ' campo5 slots stay unused.
                    Case "DQJAR"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campo3 = {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        arr.Add(campo3)
                        Dim campo5 = {"campo6", "LAMAS", "LM", 1400, 3900, 2}
                        arr.Add(campo5)
                    ' COMPUERTA, LAMAS and RANURAS are narrower here, 600 each, which leaves room
                    ' for OPCIONES in campo8. The positions run 3000 + 600 = 3600 then 3700, 4300
                    ' then 4400, and 5000, where OPCIONES starts and runs to 6400.
                    Case "DSC", "DSCPL", "DSCU"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "L", "L", 600, 1800, 2}
                        arr.Add(campo2)
                        Dim campoAIRE = {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        arr.Add(campoAIRE)
                        Dim campoC = {"campo4", "COMPUERTA", "DK(%)", 600, 3000, 2}
                        arr.Add(campoC)
                        Dim campoL = {"campo6", "LAMAS", "LM", 600, 3700, 2}
                        arr.Add(campoL)
                        Dim campoR = {"campo7", "RANURAS", "S", 600, 4400, 2}
                        arr.Add(campoR)
                        Dim campoO = {"campo8", "OPCIONES", "", 1400, 5000, 2}
                        arr.Add(campoO)
                    ' AIRE starts at 4800, 200 after the FK entry ends at 4600. COMPUERTA starts
                    ' at 4800 + 600 + 100 = 5500. These positions stay the same when the FK entry
                    ' is absent.
                    Case "PIL"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        If xFK Then
                            Dim campo8 = {"campo3", "FK_CODIGO", "FK", 2400, 2200, 1}
                            arr.Add(campo8)
                        End If
                        Dim campoAIRE = {"campo4", "AIRE", "Vz/Va", 600, 4800, 2}
                        arr.Add(campoAIRE)
                        Dim campoC = {"campo5", "COMPUERTA", "DK(%)", 600, 5500, 2}
                        arr.Add(campoC)
                    ' From campo3 on, the positions are those of DQJ, with SAK in the campo7 slot
                    ' that DQJ uses for TECHO. NW starts at 1800 here, not 1700.
                    Case "4DE"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        If xFK Then
                            Dim campo8 = {"campo3", "FK_CODIGO", "FK", 2400, 2200, 1}
                            arr.Add(campo8)
                        End If
                        Dim campo3 = {"campo4", "AIRE", "Vz/Va", 500, 4600, 2}
                        arr.Add(campo3)
                        Dim campo4 = {"campo5", "COMPUERTA", "DK(%)", 550, 5150, 2}
                        arr.Add(campo4)
                        Dim campo5 = {"campo6", "LAMAS", "LM", 400, 5750, 2}
                        arr.Add(campo5)
                        Dim campo6 = {"campo7", "SAK", "", 500, 6200, 2}
                        arr.Add(campo6)
                    ' This layout matches 4DE, except that OPCIONES takes the campo6 slot that 4DE
                    ' gives to LAMAS.
                    Case "4DF"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        If xFK Then
                            Dim campo8 = {"campo3", "FK_CODIGO", "FK", 2400, 2200, 1}
                            arr.Add(campo8)
                        End If
                        Dim campo3 = {"campo4", "AIRE", "Vz/Va", 500, 4600, 2}
                        arr.Add(campo3)
                        Dim campo4 = {"campo5", "COMPUERTA", "DK(%)", 550, 5150, 2}
                        arr.Add(campo4)
                        Dim campo5 = {"campo6", "OPCIONES", "", 400, 5750, 2}
                        arr.Add(campo5)
                        Dim campo6 = {"campo7", "SAK", "", 500, 6200, 2}
                        arr.Add(campo6)
                    ' Only TIPO and NW come before the shared entries; the 600-wide NW ends at
                    ' 2400.
                    Case "QDS"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 600, 1800, 2}
                        arr.Add(campo2)
                    Case "ABLA"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 600, 1800, 2}
                        arr.Add(campo2)
                    Case "QVQHQR"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 600, 1800, 2}
                        arr.Add(campo2)
                        Dim campo3 = {"campo3", "L", "L", 600, 2500, 2}
                        arr.Add(campo3)
                    Case "IVA"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 600, 1800, 2}
                        arr.Add(campo2)
                    Case "IKA"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                    Case "DSA"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo3 = {"campo2", "RANURAS", "S", 1400, 1800, 2}
                        arr.Add(campo3)
                    ' B starts at 1600, and the next three entries step by 800: L at 2400, CARAS
                    ' at 3200 and COMPUERTA at 4000, each 600 wide. TECHO takes the campo7 slot at
                    ' 5200 and ends at 6200.
                    Case "DBB"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "B", "B", 600, 1600, 2}
                        arr.Add(campo2)
                        Dim campo3 = {"campo3", "L", "L", 600, 2400, 2}
                        arr.Add(campo3)
                        Dim campo5 = {"campo4", "CARAS", "R", 600, 3200, 2}
                        arr.Add(campo5)
                        Dim campoC = {"campo5", "COMPUERTA", "DK(%)", 600, 4000, 2}
                        arr.Add(campoC)
                        Dim campo4 = {"campo7", "TECHO", "Decke", 1000, 5200, 2}
                        arr.Add(campo4)
                    ' COMPUERTA stays at 4800 when the FK entry is absent, which leaves the span
                    ' from 2200 to 4800 empty.
                    Case "DO-SR"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        If xFK Then
                            Dim campo8 = {"campo3", "FK_CODIGO", "FK", 2400, 2200, 1}
                            arr.Add(campo8)
                        End If
                        Dim campoC = {"campo4", "COMPUERTA", "DK(%)", 1000, 4800, 2}
                        arr.Add(campoC)
                    ' LAMAS at 2300 follows the end of NW at 2200. COMPUERTA runs from 2800 to
                    ' 3800, and DV starts at 3900 in slot campo7.
                    Case "PUSH"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campo3 = {"campo3", "LAMAS", "LM", 400, 2300, 2}
                        arr.Add(campo3)
                        Dim campoC = {"campo4", "COMPUERTA", "DK(º)", 1000, 2800, 2}
                        arr.Add(campoC)
                        Dim campo7 = {"campo7", "DV", "DV(%)", 1000, 3900, 2}
                        arr.Add(campo7)
                    ' Only the campo3, campo4 and campo6 slots are filled after NW. RANURAS ends
                    ' at 2800 + 1000 = 3800, and LAMAS starts at 3900.
                    Case "KWB"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campo5 = {"campo3", "AIRE", "Vz/Va", 450, 2300, 2}
                        arr.Add(campo5)
                        Dim campoR = {"campo4", "RANURAS", "S", 1000, 2800, 2}
                        arr.Add(campoR)
                        Dim campo7 = {"campo6", "LAMAS", "LM", 1400, 3900, 2}
                        arr.Add(campo7)
                    ' In this family, COMPUERTA takes campo3. OPCIONES and DS print under a -
                    ' header at 3400 and 3900.
                    Case "WDA"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campoO = {"campo3", "COMPUERTA", "DK(%)", 1000, 2300, 2}
                        arr.Add(campoO)
                        Dim campoC = {"campo4", "OPCIONES", "-", 400, 3400, 2}
                        arr.Add(campoC)
                        Dim campoL = {"campo5", "DS", "-", 400, 3900, 2}
                        arr.Add(campoL)
                    Case "DQF"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        If xFK Then
                            Dim campo8 = {"campo3", "FK_CODIGO", "FK", 2400, 2200, 1}
                            arr.Add(campo8)
                        End If
                        Dim campoAIRE = {"campo4", "AIRE", "Vz/Va", 600, 4800, 2}
                        arr.Add(campoAIRE)
                        Dim campoC = {"campo5", "COMPUERTA", "DK(%)", 600, 5500, 2}
                        arr.Add(campoC)
                    ' AIRE ends at 2800 and SAK starts at 4800. The span from 2800 to 4800, which
                    ' the FK entry uses in PIL and DQF, stays empty.
                    Case "DHV"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campoZA = {"campo3", "AIRE", "Vz/Va", 500, 2300, 2}
                        arr.Add(campoZA)
                        Dim campo6 = {"campo4", "SAK", "", 600, 4800, 2}
                        arr.Add(campo6)
                        Dim campoC = {"campo5", "COMPUERTA", "DK(%)", 600, 5500, 2}
                        arr.Add(campoC)
                    Case "SV"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 600, 1800, 2}
                        arr.Add(campo2)
                        Dim campo3 = {"campo3", "SEPARA", "S", 600, 2500, 2}
                        arr.Add(campo3)
                    ' AIRE runs from 2300 to 2750, and SEPARA starts at 2800.
                    Case "TV"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 600, 1800, 2}
                        arr.Add(campo2)
                        Dim campoZA = {"campo3", "AIRE", "Vz/Va", 450, 2300, 2}
                        arr.Add(campoZA)
                        Dim campo3 = {"campo4", "SEPARA", "S", 600, 2800, 2}
                        arr.Add(campo3)
                    ' COMPUERTA uses slot campo4 at 2800, and campo3 is not filled for this
                    ' family.
                    Case "BDA"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campoC = {"campo4", "COMPUERTA", "DK(%)", 1000, 2800, 2}
                        arr.Add(campoC)
                    ' LAMAS and COMPUERTA start at 1500 and 2000 with empty headers, and TECHO
                    ' starts at 4500 in slot campo4.
                    Case "ZMD"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campoL = {"campo2", "LAMAS", "", 500, 1500, 2}
                        arr.Add(campoL)
                        Dim campoC = {"campo3", "COMPUERTA", "", 500, 2000, 2}
                        arr.Add(campoC)
                        Dim campo2 = {"campo4", "TECHO", "Decke", 1400, 4500, 2}
                        arr.Add(campo2)
                    Case "SARSAQ"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 600, 1800, 2}
                        arr.Add(campo2)
                        Dim campo8 = {"campo3", "RANURAS", traTex("NUMERO"), 500, 2600, 2}
                        arr.Add(campo8)
                    Case "SIA"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 600, 1800, 2}
                        arr.Add(campo2)
                    ' COMPUERTA runs from 3000 to 4000, then TECHO starts at 4100 in slot campo7
                    ' and ends at 5500.
                    Case "IDA"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campoAIRE = {"campo3", "AIRE", "Vz/Va", 450, 2300, 2}
                        arr.Add(campoAIRE)
                        Dim campoC = {"campo4", "COMPUERTA", "DK(%)", 1000, 3000, 2}
                        arr.Add(campoC)
                        Dim campo6 = {"campo7", "TECHO", "Decke", 1400, 4100, 2}
                        arr.Add(campo6)
                    Case "DAV"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campoAIRE = {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        arr.Add(campoAIRE)
                        Dim campoC = {"campo4", "COMPUERTA", "DK(%)", 1000, 3000, 2}
                        arr.Add(campoC)
                    ' Only three configuration entries are added; AIRE starts at 2500 and ends at
                    ' 2950.
                    Case "DAV-F"
                        Dim campo1 = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        arr.Add(campo1)
                        Dim campo2 = {"campo2", "NW", "NW", 400, 1800, 2}
                        arr.Add(campo2)
                        Dim campoAIRE = {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        arr.Add(campoAIRE)
                End Select
                ' The DSX and DSC families get no m³/h unit label. Every other family places it at
                ' 6950, next to the Vzu value.
                Select Case miProducto
                    ' This Case is empty, so these families add nothing at this step.
                    Case "DSX", "DSC", "DSCPL", "DSCU", "DSX-XXL", "DSX-XXL-W"
                    Case Else
                        ' An empty column name marks a fixed label. The m³/h label spans 6950 to
                        ' 7600, the same span as the narrower Vzu value.
                        Dim campoM() = {"texto111", "", "m³/h", 650, 6950, 3}
                        arr.Add(campoM)
                End Select
                ' Header variants for the VZU result: ABLA prints Vab, this group prints Vzu/Vab,
                ' the rest print Vzu. The wider entry (700 at 6900) and the narrower one (650 at
                ' 6950) end at the same point: 7600.
                Select Case miProducto
                    Case "ABLA"
                        Dim campo11 = {"campo11", "VZU", "Vab", 650, 6950, 3}
                        arr.Add(campo11)
                    Case "DQJ", "DQF", "PIL", "DSX", "DSC", "DSCPL", "DSCU", "4DE", "4DF", "DO-SR", "KWB", "SV", "DAV", "DAV-F", "SIA", "DQJAR", "DHV"
                        Dim campo11 = {"campo11", "VZU", "Vzu/Vab", 700, 6900, 3}
                        arr.Add(campo11)
                    Case Else
                        ' Families not listed in the branch above, such as PUSH, print Vzu even
                        ' when their grid header reads Vzu/Vab.
                        Dim campo11 = {"campo11", "VZU", "Vzu", 650, 6950, 3}
                        arr.Add(campo11)
                End Select

                ' Each unit label shares its position with its value: dB(A) and Lwa at 7800, Pa
                ' and Δpt at 8400. Result entries then step by 600 up to TV at 13800.
                Dim textoLWA = {"texto121", "", "dB(A)", 500, 7800, 3}
                arr.Add(textoLWA)
                Dim textoPA = {"texto131", "", "Pa", 500, 8400, 3}
                arr.Add(textoPA)
                Dim campo12 = {"campo12", "LWA", "Lwa", 500, 7800, 3}
                arr.Add(campo12)
                Dim campo13 = {"campo13", "APT", "Δpt", 500, 8400, 3}
                arr.Add(campo13)
                ' DQJAR prints only Vzu, Lwa and Δpt, the same results its grid shows.
                If Not miProducto = "DQJAR" Then
                    Select Case miProducto
                        ' These families print X as one x+y figure with a single m label. The list
                        ' is matched by family name and is maintained separately from the grid
                        ' headers in actGrid.
                        Case "DSX-XXL", "DSX-XXL-W", "DHV", "DQF", "KWB", "DQJ-SL", "DQJ-SLC", "SAQ", "SAR", "SARSAQ", "IDA", "IKA", "DAV", "DAV-F", "SIA", "PIL"
                            Dim texto141 = {"texto141", "", "m", 500, 9000, 3}
                            arr.Add(texto141)
                            ' Slot campo14 is reused with the x+y header, and no campo15 or second
                            ' m label is added.
                            Dim campoX = {"campo14", "X", "x+y", 500, 9000, 3}
                            arr.Add(campoX)
                        ' All other families print X and Y separately, with m labels at 9000 and
                        ' 9600.
                        Case Else
                            Dim texto141 = {"texto141", "", "m", 500, 9000, 3}
                            arr.Add(texto141)
                            Dim texto151 = {"texto151", "", "m", 500, 9600, 3}
                            arr.Add(texto151)
                            Dim campo14 = {"campo14", "X", "X", 500, 9000, 3}
                            arr.Add(campo14)
                            Dim campo15 = {"campo15", "Y", "Y", 500, 9600, 3}
                            arr.Add(campo15)
                    End Select
                    ' Every result from VMAX to TV is printed for every family except DQJAR,
                    ' whichever of them the grid shows.
                    Dim texto161 = {"texto161", "", "m/s", 500, 10200, 3}
                    arr.Add(texto161)
                    Dim texto171 = {"texto171", "", "K", 500, 10800, 3}
                    arr.Add(texto171)
                    Dim texto181 = {"texto181", "", "K", 500, 11400, 3}
                    arr.Add(texto181)
                    Dim texto191 = {"texto191", "", "m", 500, 12000, 3}
                    arr.Add(texto191)
                    Dim texto201 = {"texto201", "", "m", 500, 12600, 3}
                    arr.Add(texto201)
                    Dim campo16 = {"campo16", "VMAX", "Vmax", 500, 10200, 3}
                    arr.Add(campo16)
                    Dim campo17 = {"campo17", "ATOH", "Δtoh", 500, 10800, 3}
                    arr.Add(campo17)
                    Dim campo18 = {"campo18", "ATOK", "Δtok", 500, 11400, 3}
                    arr.Add(campo18)
                    Dim campo19 = {"campo19", "XKR", "Xkr", 500, 12000, 3}
                    arr.Add(campo19)
                    Dim campo20 = {"campo20", "YH", "Yh", 500, 12600, 3}
                    arr.Add(campo20)
                    Dim campo21 = {"campo21", "I", "I", 500, 13200, 3}
                    arr.Add(campo21)
                    Dim campo22 = {"campo22", "TV", "TV", 500, 13800, 3}
                    arr.Add(campo22)
                End If
                ' Me.Text, in the form "<title> - <family>", becomes the report title.
                ImprimeReportViewer(dtAlmacen, arr, Me.Text, Reports.Enums.eResourceCatalogo.ListadoDif, _reportViewerDif)
            End If

        Catch dbEx As clsError
            msgError(dbEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Runs on every close, including when the form closes itself after the last deletion.
    ''' </summary>
    Private Sub frmAlmacen_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' With an empty table, nothing is reversed and nothing is asked. If no row had an FK_APT,
        ' xFK is still False at this point. revisaFK then takes its adding branch, finds no FK_APT
        ' again and changes nothing.
        If dtAlmacen.Rows.Count > 0 Then
            ' Takes FK_APT back out of APT first, so the caller's table gets its original values
            ' back before it is possibly cleared.
            revisaFK()
            Dim texto As String
            ' Message 107 asks whether to empty the list. Yes removes every row from the caller's
            ' table.
            texto = SacaError("107", controles.superFrm.textosTB)
            Dim frm As New controles.frmAvisoNw(texto, "Borrar", 2, 1, Nothing)
            frm.ShowDialog()
            ' Any other answer leaves the rows in place with APT lowered. The APT writes from
            ' revisaFK stay as pending Modified changes, because no AcceptChanges follows them on
            ' this path.
            If frm.DialogResult = DialogResult.Yes Then
                ' After Clear, AcceptChanges leaves the table with no pending row states.
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            ' ShowDialog does not dispose the dialog, so it is disposed here after DialogResult
            ' has been read.
            frm.Dispose()
        End If
    End Sub
End Class
