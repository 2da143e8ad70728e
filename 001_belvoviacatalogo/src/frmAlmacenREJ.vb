' Shows a DataTable handed in by the caller in a read-only grid whose columns depend on a product
' code, lets the user delete the selected row, prints the whole table through a report viewer, and
' on close may empty the table. The constructor keeps the caller's DataTable object itself, so
' every deletion or clear done here is seen by the caller. On Load the language lookup is built
' first, then the toolbar handler is hooked, cargaGrid binds the sorted view and actGrid builds
' the column style. Option Compare Text makes every string comparison in the file
' case-insensitive, so "kg" selects the same branches as "KG". That includes the key lookup in
' LoadParameters.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Reports.Catalogo.Manager.Rej
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Win

Public Class frmAlmacenREJ
    Protected calGen As New catalogo.calculo.clsGeneral
    Protected cosas As New catalogo.cosas.clsCosas
    ''' <summary>
    ''' Product code that chooses the grid columns in actGrid, the printed fields and the report
    ''' title in Imprime. A code matched by no Case gets no product columns in the grid, no product
    ''' fields from the first Select in Imprime, and an empty title.
    ''' </summary>
    Public miProducto As String
    ''' <summary>
    ''' Created in Load from superFrm.idioma and the form's Name, so CargarIdiomas and Imprime must
    ''' not run before Load.
    ''' </summary>
    Protected idiomaForm As Grupos.clsIdiomas
    ''' <summary>
    ''' After the parameterized constructor this refers to the caller's table object, not to the
    ''' empty table created here.
    ''' </summary>
    Protected dtAlmacen As DataTable = New DataTable()
    Protected bloqueo As Integer = 0
    ''' <summary>
    ''' Viewer opened by the last print. The next print closes and disposes it before opening a new
    ''' one, so this form keeps at most one viewer open at a time.
    ''' </summary>
    Private _reportViewerDif As frmReportViewer
    ''' <summary>
    ''' Report manager for the latest viewer, replaced on each print.
    ''' </summary>
    Private _rptDif As IReportManagerWinRej

    ''' <summary>
    ''' ByRef only matters if this constructor reassigned Almacen. Assigning it to dtAlmacen copies
    ''' the reference, so the form and the caller work on one DataTable.
    ''' </summary>
    Public Sub New(ByRef Almacen As DataTable, producto As String, Optional miBloqueo As Integer = 0)
        ' Runs the parameterless constructor first so that InitializeComponent has built the
        ' designer controls before the fields are set.
        MyClass.New()
        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub


    Public Sub New()
        ' Llamada al diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' The order matters: the language table needs the final Name, cargaGrid must bind the data
    ''' before actGrid styles it, and actGrid runs the language pass again once the style exists.
    ''' </summary>
    Private Sub frmMemoria_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The Name is set before clsIdiomas is created because that Name is passed to it together
        ' with the language, and it selects which texts the form gets.
        Me.Name = "frmAlmacenX"
        idiomaForm = New Grupos.clsIdiomas(superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        ' Hooks the toolbar handler once per Load. Calling IniTBLineas a second time would run
        ' each button action twice per click.
        Call IniTBLineas()
        Call cargaGrid()
        Call actGrid()
    End Sub
    ''' <summary>
    ''' Applies the language table to the form's controls and tooltips, then builds the caption from
    ''' the miTitulo control's text and the product code, e.g. "&lt;title&gt; - KG". Any failure is
    ''' reported rather than thrown, so Load continues.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            Call revisaIdioma(Me, idiomaForm.getListadoDT())
            Call revisaTT(Me, idiomaForm.getListadoDT())
            Me.Text = miTitulo.Text + " - " + miProducto
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Binds dtAlmacen to the grid through its DefaultView. The view is sorted by ORD and the user
    ''' cannot add, delete or edit rows through it.
    ''' </summary>
    Public Sub cargaGrid()
        Try

            ' Close does not end this method. The empty table is still bound below, and the Closed
            ' handler prompts only when rows remain, so an empty table closes without a question.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
            ' Marks every row Unchanged before binding, so later Delete plus AcceptChanges calls
            ' remove rows outright instead of leaving them in the Deleted state.
            dtAlmacen.AcceptChanges()
            dgAlmacen.DataSource = dtAlmacen

            ' Because the view is sorted by ORD, a grid row index is a position in DefaultView,
            ' not in dtAlmacen.Rows. BorraLinea relies on this. If the table has no ORD column,
            ' the exception is caught below and reported.
            dgAlmacen.DataSource.DefaultView.Sort = "ORD"
            ' These flags limit only edits made through the view. BorraLinea deletes the
            ' underlying DataRow directly, which these flags do not block.
            dgAlmacen.DataSource.DefaultView.AllowNew = False
            dgAlmacen.DataSource.DefaultView.AllowDelete = False
            dgAlmacen.DataSource.DefaultView.AllowEdit = False
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's single table style for the current product, then reapplies the language
    ''' texts and repaints.
    ''' </summary>
    Protected Sub actGrid()
        Try
            ' Makes sure a RELLENO column exists, added without a type as a string column, so the
            ' table has it before relleno is applied to the style.
            If Not dtAlmacen.Columns.Contains("RELLENO") _
                Then dtAlmacen.Columns.Add("RELLENO")
            dtAlmacen.AcceptChanges()
            ' Clearing first keeps a repeated call from leaving an older style with the same
            ' mapping name next to the new one.
            dgAlmacen.TableStyles.Clear()
            Dim dgt As New DataGridTableStyle
            ' The grid applies a style only to a source whose list name matches MappingName. The
            ' style therefore takes effect only if the bound table is named REJILLAS.
            dgt.MappingName = "REJILLAS"
            dgAlmacen.Stilo(dgt, False, False)

            Select Case miProducto
                Case "KG"
                    ' Each miColColor receives the style, a data column, a header, a width given
                    ' as text, an "I" or "D" code, two empty strings and a 1 or 0 flag. The local
                    ' variable is never read again, so only what the constructor does with dgt
                    ' matters. In most branches flag 1 goes to the leading identifying columns.
                    Dim col1 As New miColColor(dgt, "TIPO", "Mod.", "75", "I", "", "", 1)
                    Dim col2 As New miColColor(dgt, "H", "H", "30", "D", "", "", 1)
                    Dim col3 As New miColColor(dgt, "L", "L", "30", "D", "", "", 1)
                    Dim col4 As New miColColor(dgt, "AIRE", "Z/A", "50", "I", "", "", 0)
                    Dim col5 As New miColColor(dgt, "COMPUERTA", "Dk", "70", "I", "", "", 0)
                    Dim col6 As New miColColor(dgt, "TECHO", "Decke", "75", "I", "", "", 0)
                    Dim col7 As New miColColor(dgt, "VK", "Vk", "25", "D", "", "", 0)
                    Dim col8 As New miColColor(dgt, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    Dim col9 As New miColColor(dgt, "LWA", "Lwa", "35", "D", "", "", 0)
                    Dim col10 As New miColColor(dgt, "APT", "Δpt", "35", "D", "", "", 0)
                    Dim col11 As New miColColor(dgt, "X", "X", "35", "D", "", "", 0)
                    Dim col12 As New miColColor(dgt, "Y", "Y", "35", "D", "", "", 0)
                    Dim col13 As New miColColor(dgt, "VMAX", "Vmax", "35", "D", "", "", 0)
                    Dim col14 As New miColColor(dgt, "ATOH", "Δtoh", "30", "D", "", "", 0)
                    Dim col15 As New miColColor(dgt, "ATOK", "Δtok", "30", "D", "", "", 0)
                    Dim col16 As New miColColor(dgt, "XKR", "Xkr", "30", "D", "", "", 0)
                    Dim col17 As New miColColor(dgt, "YH", "Yh", "30", "D", "", "", 0)
                    Dim col18 As New miColColor(dgt, "I", "I", "30", "D", "", "", 0)
                    Dim col19 As New miColColor(dgt, "TV", "TV", "35", "D", "", "", 0)
                ' PA gets exactly the same columns as KG.
                Case "PA"
                    Dim col20 As New miColColor(dgt, "TIPO", "Mod.", "75", "I", "", "", 1)
                    Dim col21 As New miColColor(dgt, "H", "H", "30", "D", "", "", 1)
                    Dim col22 As New miColColor(dgt, "L", "L", "30", "D", "", "", 1)
                    Dim col23 As New miColColor(dgt, "AIRE", "Z/A", "50", "I", "", "", 0)
                    Dim col24 As New miColColor(dgt, "COMPUERTA", "Dk", "70", "I", "", "", 0)
                    Dim col25 As New miColColor(dgt, "TECHO", "Decke", "75", "I", "", "", 0)
                    Dim col26 As New miColColor(dgt, "VK", "Vk", "25", "D", "", "", 0)
                    Dim col27 As New miColColor(dgt, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    Dim col28 As New miColColor(dgt, "LWA", "Lwa", "35", "D", "", "", 0)
                    Dim col29 As New miColColor(dgt, "APT", "Δpt", "35", "D", "", "", 0)
                    Dim col30 As New miColColor(dgt, "X", "X", "35", "D", "", "", 0)
                    Dim col31 As New miColColor(dgt, "Y", "Y", "35", "D", "", "", 0)
                    Dim col32 As New miColColor(dgt, "VMAX", "Vmax", "35", "D", "", "", 0)
                    Dim col33 As New miColColor(dgt, "ATOH", "Δtoh", "30", "D", "", "", 0)
                    Dim col34 As New miColColor(dgt, "ATOK", "Δtok", "30", "D", "", "", 0)
                    Dim col35 As New miColColor(dgt, "XKR", "Xkr", "30", "D", "", "", 0)
                    Dim col36 As New miColColor(dgt, "YH", "Yh", "30", "D", "", "", 0)
                    Dim col37 As New miColColor(dgt, "I", "I", "30", "D", "", "", 0)
                    Dim col38 As New miColColor(dgt, "TV", "TV", "35", "D", "", "", 0)
                ' WGA matches KG except that CONDUCTO, headed "Xx", takes the place of AIRE.
                Case "WGA"
                    Dim col39 As New miColColor(dgt, "TIPO", "Mod.", "75", "I", "", "", 1)
                    Dim col40 As New miColColor(dgt, "H", "H", "30", "D", "", "", 1)
                    Dim col41 As New miColColor(dgt, "L", "L", "30", "D", "", "", 1)
                    Dim col42 As New miColColor(dgt, "CONDUCTO", "Xx", "70", "I", "", "", 0)
                    Dim col43 As New miColColor(dgt, "COMPUERTA", "Dk", "70", "I", "", "", 0)
                    Dim col44 As New miColColor(dgt, "TECHO", "Decke", "75", "I", "", "", 0)
                    Dim col45 As New miColColor(dgt, "VK", "Vk", "25", "D", "", "", 0)
                    Dim col46 As New miColColor(dgt, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    Dim col47 As New miColColor(dgt, "LWA", "Lwa", "35", "D", "", "", 0)
                    Dim col48 As New miColColor(dgt, "APT", "Δpt", "35", "D", "", "", 0)
                    Dim col49 As New miColColor(dgt, "X", "X", "35", "D", "", "", 0)
                    Dim col50 As New miColColor(dgt, "Y", "Y", "35", "D", "", "", 0)
                    Dim col51 As New miColColor(dgt, "VMAX", "Vmax", "35", "D", "", "", 0)
                    Dim col52 As New miColColor(dgt, "ATOH", "Δtoh", "30", "D", "", "", 0)
                    Dim col53 As New miColColor(dgt, "ATOK", "Δtok", "30", "D", "", "", 0)
                    Dim col54 As New miColColor(dgt, "XKR", "Xkr", "30", "D", "", "", 0)
                    Dim col55 As New miColColor(dgt, "YH", "Yh", "30", "D", "", "", 0)
                    Dim col56 As New miColColor(dgt, "I", "I", "30", "D", "", "", 0)
                    Dim col57 As New miColColor(dgt, "TV", "TV", "35", "D", "", "", 0)
                ' DBB-RR uses NW instead of H, and RANURAS and LAMAS instead of AIRE and TECHO.
                ' COMPUERTA is narrower here, 50 instead of 70.
                Case "DBB-RR"
                    Dim col58 As New miColColor(dgt, "TIPO", "Mod.", "75", "I", "", "", 1)
                    Dim col59 As New miColColor(dgt, "NW", "NW", "30", "D", "", "", 1)
                    Dim col60 As New miColColor(dgt, "L", "L", "30", "D", "", "", 1)
                    Dim col61 As New miColColor(dgt, "RANURAS", "S", "50", "I", "", "", 0)
                    Dim col62 As New miColColor(dgt, "COMPUERTA", "Dk", "50", "I", "", "", 0)
                    Dim col63 As New miColColor(dgt, "LAMAS", "Lm", "50", "I", "", "", 0)
                    Dim col64 As New miColColor(dgt, "VK", "Vk", "25", "D", "", "", 0)
                    Dim col65 As New miColColor(dgt, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    Dim col66 As New miColColor(dgt, "LWA", "Lwa", "35", "D", "", "", 0)
                    Dim col67 As New miColColor(dgt, "APT", "Δpt", "35", "D", "", "", 0)
                    Dim col68 As New miColColor(dgt, "X", "X", "35", "D", "", "", 0)
                    Dim col69 As New miColColor(dgt, "Y", "Y", "35", "D", "", "", 0)
                    Dim col70 As New miColColor(dgt, "VMAX", "Vmax", "35", "D", "", "", 0)
                    Dim col71 As New miColColor(dgt, "ATOH", "Δtoh", "30", "D", "", "", 0)
                    Dim col72 As New miColColor(dgt, "ATOK", "Δtok", "30", "D", "", "", 0)
                    Dim col73 As New miColColor(dgt, "XKR", "Xkr", "30", "D", "", "", 0)
                    Dim col74 As New miColColor(dgt, "YH", "Yh", "30", "D", "", "", 0)
                    Dim col75 As New miColColor(dgt, "I", "I", "30", "D", "", "", 0)
                    Dim col76 As New miColColor(dgt, "TV", "TV", "35", "D", "", "", 0)
                ' KF shows only type, size and four values, with VZU headed "Vab.". Unlike most
                ' branches, TIPO gets flag 0 and width 50.
                Case "KF"
                    Dim col77 As New miColColor(dgt, "TIPO", "Mod.", "50", "I", "", "", 0)
                    Dim col78 As New miColColor(dgt, "H", "H", "30", "D", "", "", 1)
                    Dim col79 As New miColColor(dgt, "L", "L", "30", "D", "", "", 1)
                    Dim col80 As New miColColor(dgt, "VSTIRN", "Vstirn", "35", "D", "", "", 0)
                    Dim col81 As New miColColor(dgt, "VZU", "Vab.", "35", "D", "", "", 0)
                    Dim col82 As New miColColor(dgt, "LWA", "Lwa", "30", "D", "", "", 0)
                    Dim col83 As New miColColor(dgt, "APT", "Δpt", "30", "D", "", "", 0)
                ' These three codes share the KF layout, but H and L are 35 wide and use "I"
                ' instead of "D".
                Case "FDW", "RF", "FGHV"
                    Dim col84 As New miColColor(dgt, "TIPO", "Mod.", "50", "I", "", "", 0)
                    Dim col85 As New miColColor(dgt, "H", "H", "35", "I", "", "", 1)
                    Dim col86 As New miColColor(dgt, "L", "L", "35", "I", "", "", 1)
                    Dim col87 As New miColColor(dgt, "VSTIRN", "Vstirn", "35", "D", "", "", 0)
                    Dim col88 As New miColColor(dgt, "VZU", "Vab.", "35", "D", "", "", 0)
                    Dim col89 As New miColColor(dgt, "LWA", "Lwa", "30", "D", "", "", 0)
                    Dim col90 As New miColColor(dgt, "APT", "Δpt", "30", "D", "", "", 0)
                ' FK has no H or L. It shows NW and FILTRO, both with flag 1, and only the VZU and
                ' APT values.
                Case "FK"
                    Dim col91 As New miColColor(dgt, "TIPO", "Mod.", "50", "I", "", "", 1)
                    Dim col92 As New miColColor(dgt, "NW", "NW", "35", "D", "", "", 1)
                    Dim col93 As New miColColor(dgt, "FILTRO", "FILTER", "60", "I", "", "", 1)
                    Dim col94 As New miColColor(dgt, "VZU", "Vzu.", "35", "D", "", "", 0)
                    Dim col95 As New miColColor(dgt, "APT", "Δpt", "30", "D", "", "", 0)
                ' Like KG, plus LAMAS and an OPCIONES column with a blank header, both placed
                ' before the values.
                Case "AL", "IB", "IB-R"
                    Dim col96 As New miColColor(dgt, "TIPO", "Mod.", "75", "I", "", "", 1)
                    Dim col97 As New miColColor(dgt, "H", "H", "30", "D", "", "", 1)
                    Dim col98 As New miColColor(dgt, "L", "L", "30", "D", "", "", 1)
                    Dim col99 As New miColColor(dgt, "AIRE", "Z/A", "50", "I", "", "", 0)
                    Dim col100 As New miColColor(dgt, "COMPUERTA", "Dk", "70", "I", "", "", 0)
                    Dim col101 As New miColColor(dgt, "TECHO", "Decke", "75", "I", "", "", 0)
                    Dim col102 As New miColColor(dgt, "LAMAS", " º Lm", "75", "I", "", "", 0)
                    Dim col103 As New miColColor(dgt, "OPCIONES", " ", "35", "I", "", "", 0)
                    Dim col104 As New miColColor(dgt, "VK", "Vk", "25", "D", "", "", 0)
                    Dim col105 As New miColColor(dgt, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    Dim col106 As New miColColor(dgt, "LWA", "Lwa", "35", "D", "", "", 0)
                    Dim col107 As New miColColor(dgt, "APT", "Δpt", "35", "D", "", "", 0)
                    Dim col108 As New miColColor(dgt, "X", "X", "35", "D", "", "", 0)
                    Dim col109 As New miColColor(dgt, "Y", "Y", "35", "D", "", "", 0)
                    Dim col110 As New miColColor(dgt, "VMAX", "Vmax", "35", "D", "", "", 0)
                    Dim col111 As New miColColor(dgt, "ATOH", "Δtoh", "30", "D", "", "", 0)
                    Dim col112 As New miColColor(dgt, "ATOK", "Δtok", "30", "D", "", "", 0)
                    Dim col113 As New miColColor(dgt, "XKR", "Xkr", "30", "D", "", "", 0)
                    Dim col114 As New miColColor(dgt, "YH", "Yh", "30", "D", "", "", 0)
                    Dim col115 As New miColColor(dgt, "I", "I", "30", "D", "", "", 0)
                    Dim col116 As New miColColor(dgt, "TV", "TV", "35", "D", "", "", 0)
                ' BSG codes put OPCIONES and MONTAJE, both with empty headers and flag 1, right
                ' after TIPO, and list L before H.
                Case "BSG", "BSG-S-50"
                    Dim col117 As New miColColor(dgt, "TIPO", "Mod.", "75", "I", "", "", 1)
                    Dim col118 As New miColColor(dgt, "OPCIONES", "", "25", "I", "", "", 1)
                    Dim col119 As New miColColor(dgt, "MONTAJE", "", "25", "I", "", "", 1)
                    Dim col120 As New miColColor(dgt, "L", "L", "30", "D", "", "", 1)
                    Dim col121 As New miColColor(dgt, "H", "H", "30", "D", "", "", 1)
                    Dim col122 As New miColColor(dgt, "AIRE", "Z/A", "50", "I", "", "", 0)
                    Dim col123 As New miColColor(dgt, "COMPUERTA", "Dk", "70", "I", "", "", 0)
                    Dim col124 As New miColColor(dgt, "TECHO", "Decke", "75", "I", "", "", 0)
                    Dim col125 As New miColColor(dgt, "LAMAS", " º Lm", "75", "I", "", "", 0)
                    Dim col126 As New miColColor(dgt, "VK", "Vk", "25", "D", "", "", 0)
                    Dim col127 As New miColColor(dgt, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    Dim col128 As New miColColor(dgt, "LWA", "Lwa", "35", "D", "", "", 0)
                    Dim col129 As New miColColor(dgt, "APT", "Δpt", "35", "D", "", "", 0)
                    Dim col130 As New miColColor(dgt, "X", "X", "35", "D", "", "", 0)
                    Dim col131 As New miColColor(dgt, "Y", "Y", "35", "D", "", "", 0)
                    Dim col132 As New miColColor(dgt, "VMAX", "Vmax", "35", "D", "", "", 0)
                    Dim col133 As New miColColor(dgt, "ATOH", "Δtoh", "30", "D", "", "", 0)
                    Dim col134 As New miColColor(dgt, "ATOK", "Δtok", "30", "D", "", "", 0)
                    Dim col135 As New miColColor(dgt, "XKR", "Xkr", "30", "D", "", "", 0)
                    Dim col136 As New miColColor(dgt, "YH", "Yh", "30", "D", "", "", 0)
                    Dim col137 As New miColColor(dgt, "I", "I", "30", "D", "", "", 0)
                    Dim col138 As New miColColor(dgt, "TV", "TV", "35", "D", "", "", 0)
                ' LK has no COMPUERTA and no VK column, but adds LAMAS.
                Case "LK"
                    Dim col139 As New miColColor(dgt, "TIPO", "Mod.", "75", "I", "", "", 1)
                    Dim col140 As New miColColor(dgt, "H", "H", "30", "D", "", "", 1)
                    Dim col141 As New miColColor(dgt, "L", "L", "30", "D", "", "", 1)
                    Dim col142 As New miColColor(dgt, "AIRE", "Z/A", "50", "I", "", "", 0)
                    Dim col143 As New miColColor(dgt, "TECHO", "Decke", "75", "I", "", "", 0)
                    Dim col144 As New miColColor(dgt, "LAMAS", " º Lm", "75", "I", "", "", 0)
                    Dim col145 As New miColColor(dgt, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    Dim col146 As New miColColor(dgt, "LWA", "Lwa", "35", "D", "", "", 0)
                    Dim col147 As New miColColor(dgt, "APT", "Δpt", "35", "D", "", "", 0)
                    Dim col148 As New miColColor(dgt, "X", "X", "35", "D", "", "", 0)
                    Dim col149 As New miColColor(dgt, "Y", "Y", "35", "D", "", "", 0)
                    Dim col150 As New miColColor(dgt, "VMAX", "Vmax", "35", "D", "", "", 0)
                    Dim col151 As New miColColor(dgt, "ATOH", "Δtoh", "30", "D", "", "", 0)
                    Dim col152 As New miColColor(dgt, "ATOK", "Δtok", "30", "D", "", "", 0)
                    Dim col153 As New miColColor(dgt, "XKR", "Xkr", "30", "D", "", "", 0)
                    Dim col154 As New miColColor(dgt, "YH", "Yh", "30", "D", "", "", 0)
                    Dim col155 As New miColColor(dgt, "I", "I", "30", "D", "", "", 0)
                    Dim col156 As New miColColor(dgt, "TV", "TV", "35", "D", "", "", 0)
            End Select

            ' Called after all product columns are on the style and before the style reaches the
            ' grid.
            dgAlmacen.relleno(dgt)
            dgAlmacen.TableStyles.Add(dgt)

            ' Reruns the language pass now that the new style is on the grid. This also rebuilds
            ' the form caption.
            Call CargarIdiomas()
            dgAlmacen.Refresh()


        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Attaches tbDatos_ButtonClick through AddHandler because the method has no Handles clause.
    ''' </summary>
    Public Sub IniTBLineas()
        AddHandler tbDatos.ButtonClick, AddressOf tbDatos_ButtonClick
    End Sub


    ''' <summary>
    ''' The action depends on the clicked button's position in tbDatos.Buttons: 0 deletes, 1 prints,
    ''' 3 closes. Any other position does nothing, so reordering the buttons in the designer changes
    ''' which action each one runs.
    ''' </summary>
    Protected Sub tbDatos_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        Dim boton As ToolBarButton = e.Button
        Select Case tbDatos.Buttons.IndexOf(boton)
            Case 0
                Call BorraLinea()
            Case 1
                Call Imprime()
            Case 3
                Call Me.Close()
        End Select
    End Sub


    ''' <summary>
    ''' Asks for confirmation before removing the selected row from the shared table, then closes
    ''' the form once no rows remain.
    ''' </summary>
    Private Sub BorraLinea()
        Try
            ' CurrentRowIndex is -1 when the grid has no current row. In that case no dialog is
            ' shown, but the empty-table check below still runs.
            If dgAlmacen.CurrentRowIndex >= 0 Then
                Dim dr As frmAvisoNw
                ' The question is entry "104" of superFrm.textosTB, followed by the TIPO value of
                ' the selected row.
                Dim Mensaje As String = SacaError("104", superFrm.textosTB)
                ' The row is read through DefaultView because the grid shows the ORD-sorted view.
                ' Indexing dtAlmacen.Rows instead would pick the wrong row whenever ORD order
                ' differs from insertion order.
                dr = New frmAvisoNw(Mensaje + dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex)("TIPO").ToString(), "Borrar", 1, 1, Nothing)
                dr.ShowDialog()
                If dr.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    ' Delete marks the row as Deleted and AcceptChanges then removes it from the
                    ' table, so the caller's table loses the row immediately.
                    dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex).Row.Delete()
                    dtAlmacen.AcceptChanges()
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here on both answers.
                dr.Dispose()
            End If
            ' Deleting the last row closes the form; the Closed handler asks nothing for the empty
            ' table.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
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
    ''' Builds a field list that describes which columns go to the report and with which labels for
    ''' the current product, then opens a report of the whole table. The notice label is visible
    ''' only while this runs.
    ''' </summary>
    Private Sub Imprime()
        ' Refresh paints the notice now, because the report is built on this same thread before it
        ' could otherwise repaint.
        Me.lblAviso.Visible = True
        Me.Refresh()
        Try
            ' Needs a current grid row to proceed, although the report receives the entire table
            ' and not just that row.
            If dgAlmacen.CurrentRowIndex >= 0 Then
                ' Each entry is an Object array: report item name, data column, label, two numbers
                ' and a kind. The kind is 1 for TIPO or OPCIONES, 2 for the descriptive columns
                ' and 3 for the measured values. A "textoN1" entry has no data column, holds a
                ' unit label and repeats the two numbers of its "campoN" partner.
                Dim campos As New Collections.ArrayList
                Dim texto111(), campo11(), texto121(), campo12(), texto131(), campo13(), texto141(), campo14(), texto151(), campo15(), texto161(), campo16(), texto171(), campo17(),
                texto181(), campo18(), texto191(), campo19(), texto201(), campo20(), campo21(), campo22() As Object
                Dim miTitulo As String
                ' First the descriptive fields for the product. In this list KF is grouped with
                ' FDW, RF and FGHV, unlike in actGrid. An unmatched code adds nothing here.
                Select Case miProducto
                    Case "KG"
                        ' The fifth number grows along the list: TIPO 800, H 1800, L 2500, AIRE
                        ' 3200, COMPUERTA 3800, TECHO 4900.
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        campos.Add(campo1)
                        Dim campo2() As Object = New Object() {"campo2", "H", "H", 600, 1800, 2}
                        campos.Add(campo2)
                        Dim campo3() As Object = New Object() {"campo3", "L", "L", 600, 2500, 2}
                        campos.Add(campo3)
                        Dim campo4() As Object = New Object() {"campo4", "AIRE", "Vz/Va", 450, 3200, 2}
                        campos.Add(campo4)
                        Dim campo5() As Object = New Object() {"campo5", "COMPUERTA", "DK(%)", 1000, 3800, 2}
                        campos.Add(campo5)
                        Dim campo6() As Object = New Object() {"campo6", "TECHO", "Decke", 1400, 4900, 2}
                        campos.Add(campo6)
                    Case "PA"
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        campos.Add(campo1)
                        Dim campo2() As Object = New Object() {"campo2", "H", "H", 600, 1800, 2}
                        campos.Add(campo2)
                        Dim campo3() As Object = New Object() {"campo3", "L", "L", 600, 2500, 2}
                        campos.Add(campo3)
                        Dim campo4() As Object = New Object() {"campo4", "AIRE", "Vz/Va", 450, 3200, 2}
                        campos.Add(campo4)
                        Dim campo5() As Object = New Object() {"campo5", "COMPUERTA", "DK(%)", 1000, 3800, 2}
                        campos.Add(campo5)
                        Dim campo6() As Object = New Object() {"campo6", "TECHO", "Decke", 1400, 4900, 2}
                        campos.Add(campo6)
                    Case "WGA"
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        campos.Add(campo1)
                        Dim campo2() As Object = New Object() {"campo2", "H", "H", 600, 1800, 2}
                        campos.Add(campo2)
                        Dim campo3() As Object = New Object() {"campo3", "L", "L", 600, 2500, 2}
                        campos.Add(campo3)
                        ' WGA skips campo4, and its COMPUERTA field uses 4200 instead of KG's
                        ' 3800.
                        Dim campo5() As Object = New Object() {"campo5", "COMPUERTA", "DK(%)", 1000, 4200, 2}
                        campos.Add(campo5)
                    Case "DBB-RR"
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        campos.Add(campo1)
                        Dim campo2() As Object = New Object() {"campo2", "NW", "NW", 600, 1800, 2}
                        campos.Add(campo2)
                        Dim campo3() As Object = New Object() {"campo3", "L", "L", 600, 2500, 2}
                        campos.Add(campo3)
                        Dim campo4() As Object = New Object() {"campo4", "RANURAS", "S", 1000, 3100, 2}
                        campos.Add(campo4)
                        Dim campo5() As Object = New Object() {"campo5", "COMPUERTA", "DK(%)", 1000, 4200, 2}
                        campos.Add(campo5)
                        Dim campo6() As Object = New Object() {"campo6", "LAMAS", "Lm", 1000, 5300, 2}
                        campos.Add(campo6)
                    Case "FDW", "KF", "RF", "FGHV"
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        campos.Add(campo1)
                        Dim campo2() As Object = New Object() {"campo2", "H", "H", 600, 1800, 2}
                        campos.Add(campo2)
                        Dim campo3() As Object = New Object() {"campo3", "L", "L", 600, 2500, 2}
                        campos.Add(campo3)
                    Case "FK"
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        campos.Add(campo1)
                        Dim campo2() As Object = New Object() {"campo2", "NW", "NW", 600, 1800, 2}
                        campos.Add(campo2)
                        Dim campo3() As Object = New Object() {"campo3", "FILTRO", "FILTER", 3000, 2500, 2}
                        campos.Add(campo3)
                    Case "AL", "IB", "IB-R"
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        campos.Add(campo1)
                        Dim campo2() As Object = New Object() {"campo2", "H", "H", 600, 1800, 2}
                        campos.Add(campo2)
                        Dim campo3() As Object = New Object() {"campo3", "L", "L", 600, 2500, 2}
                        campos.Add(campo3)
                        Dim campo4() As Object = New Object() {"campo4", "AIRE", "Vz/Va", 450, 3200, 2}
                        campos.Add(campo4)
                        Dim campo5() As Object = New Object() {"campo5", "COMPUERTA", "DK(%)", 600, 3800, 2}
                        campos.Add(campo5)
                        Dim campo6() As Object = New Object() {"campo6", "TECHO", "Decke", 600, 4400, 2}
                        campos.Add(campo6)
                        Dim campo7() As Object = New Object() {"campo7", "LAMAS", "LM(º)", 600, 5100, 2}
                        campos.Add(campo7)
                        Dim campo8() As Object = New Object() {"campo8", "OPCIONES", "", 600, 5700, 2}
                        campos.Add(campo8)
                    Case "BSG", "BSG-S-50"
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        campos.Add(campo1)

                        ' For BSG codes the second field is OPCIONES with kind 1, which moves H
                        ' and L to 2200 and 2900. MONTAJE is shown in the grid but not printed.
                        Dim campo2() As Object = New Object() {"campo2", "OPCIONES", "", 300, 1800, 1}
                        campos.Add(campo2)

                        Dim campo3() As Object = New Object() {"campo3", "H", "H", 600, 2200, 2}
                        campos.Add(campo3)
                        Dim campo4() As Object = New Object() {"campo4", "L", "L", 600, 2900, 2}
                        campos.Add(campo4)
                        Dim campo5() As Object = New Object() {"campo5", "AIRE", "Vz/Va", 500, 4000, 2}
                        campos.Add(campo5)
                        Dim campo6() As Object = New Object() {"campo6", "COMPUERTA", "DK(%)", 500, 4600, 2}
                        campos.Add(campo6)
                        Dim campo7() As Object = New Object() {"campo7", "TECHO", "Decke", 500, 5200, 2}
                        campos.Add(campo7)
                        Dim campo8() As Object = New Object() {"campo8", "LAMAS", "LM(º)", 500, 5800, 2}
                        campos.Add(campo8)
                    Case "LK"
                        Dim campo1() As Object = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        campos.Add(campo1)
                        ' LK prints L before H, has no campo5, and TECHO and LAMAS use 1000 with
                        ' 4400 and 5500.
                        Dim campo2() As Object = New Object() {"campo2", "L", "L", 600, 1800, 2}
                        campos.Add(campo2)
                        Dim campo3() As Object = New Object() {"campo3", "H", "H", 600, 2500, 2}
                        campos.Add(campo3)
                        Dim campo4() As Object = New Object() {"campo4", "AIRE", "Vz/Va", 450, 3200, 2}
                        campos.Add(campo4)
                        Dim campo6() As Object = New Object() {"campo6", "TECHO", "Decke", 1000, 4400, 2}
                        campos.Add(campo6)
                        Dim campo7() As Object = New Object() {"campo7", "LAMAS", "LM(º)", 1000, 5500, 2}
                        campos.Add(campo7)
                End Select

                ' Adds the velocity value at 6400 with an "m/s" unit label: VK for the listed
                ' codes, VSTIRN for the filter-style codes. FK, LK and the BSG codes get neither.
                Select Case miProducto
                    Case "KG", "PA", "WGA", "DBB-RR", "IB", "IB-R", "AL"
                        Dim texto25() As Object = New Object() {"texto251", "", "m/s", 500, 6400, 3}
                        campos.Add(texto25)
                        Dim campo25() As Object = New Object() {"campo25", "VK", "Vk", 500, 6400, 3}
                        campos.Add(campo25)
                    Case "FDW", "RF", "KF", "FGHV"
                        Dim texto25() As Object = New Object() {"texto251", "", "m/s", 500, 6400, 3}
                        campos.Add(texto25)
                        Dim campo25() As Object = New Object() {"campo25", "VSTIRN", "Vstirn", 500, 6400, 3}
                        campos.Add(campo25)
                End Select
                ' The "m³/h" label and the VZU value share 650 and 6950 and are added for every
                ' product.
                texto111 = {"texto111", "", "m³/h", 650, 6950, 3}
                campos.Add(texto111)
                ' Only the VZU label differs: "Vab" for FDW, FGHV and RF, "Vzu/Vab" for the listed
                ' codes, and "Vzu" for everything else, including KF, FK, WGA, DBB-RR and the BSG
                ' codes.
                Select Case miProducto
                    Case "FDW", "FGHV", "RF"
                        campo11 = {"campo11", "VZU", "Vab", 650, 6950, 3}
                        campos.Add(campo11)
                    Case "PA", "KG", "IB", "IB-R", "AL", "LK"
                        campo11 = {"campo11", "VZU", "Vzu/Vab", 650, 6950, 3}
                        campos.Add(campo11)
                    Case Else
                        campo11 = {"campo11", "VZU", "Vzu", 650, 6950, 3}
                        campos.Add(campo11)
                End Select
                ' The sound value LWA with "dB(A)" at 7800 is left out only for FK.
                If miProducto <> "FK" Then
                    texto121 = {"texto121", "", "dB(A)", 500, 7800, 3}
                    campos.Add(texto121)

                    campo12 = {"campo12", "LWA", "Lwa", 500, 7800, 3}
                    campos.Add(campo12)
                End If
                ' The pressure value APT with "Pa" at 8400 is added for every product.
                texto131 = {"texto131", "", "Pa", 500, 8400, 3}
                campos.Add(texto131)
                campo13 = {"campo13", "APT", "Δpt", 500, 8400, 3}
                campos.Add(campo13)

                ' The throw and temperature values are added only for products outside the FK and
                ' filter group. Because And evaluates every comparison, all five are checked each
                ' time, which is harmless here because they have no side effects.
                If miProducto <> "FK" And miProducto <> "FDW" And miProducto <> "FGHV" And miProducto <> "RF" And miProducto <> "KF" Then
                    'Cadena de texto y valor asignado para la cadena.
                    If miProducto = "DBB-RR" Then
                        texto141 = {"texto141", "", "m", 500, 9000, 3}
                        campos.Add(texto141)
                        campo14 = {"campo14", "X", "x+y", 500, 9000, 3}
                        campos.Add(campo14)
                    Else
                        texto141 = {"texto141", "", "m", 500, 9000, 3}
                        campos.Add(texto141)
                        texto151 = {"texto151", "", "m", 500, 9600, 3}
                        campos.Add(texto151)
                        campo14 = {"campo14", "X", "X", 500, 9000, 3}
                        campos.Add(campo14)
                        campo15 = {"campo15", "Y", "Y", 500, 9600, 3}
                        campos.Add(campo15)
                    End If
                    ' The unit labels match the value fields below by their fifth number, stepping
                    ' by 600: 10200 m/s, 10800 K, 11400 K, 12000 m, 12600 m.
                    texto161 = {"texto161", "", "m/s", 500, 10200, 3}
                    campos.Add(texto161)
                    texto171 = {"texto171", "", "K", 500, 10800, 3}
                    campos.Add(texto171)
                    texto181 = {"texto181", "", "K", 500, 11400, 3}
                    campos.Add(texto181)
                    texto191 = {"texto191", "", "m", 500, 12000, 3}
                    campos.Add(texto191)
                    texto201 = {"texto201", "", "m", 500, 12600, 3}
                    campos.Add(texto201)

                    campo16 = {"campo16", "VMAX", "Vmax", 500, 10200, 3}
                    campos.Add(campo16)
                    campo17 = {"campo17", "ATOH", "Δtoh", 500, 10800, 3}
                    campos.Add(campo17)
                    campo18 = {"campo18", "ATOK", "Δtok", 500, 11400, 3}
                    campos.Add(campo18)
                    campo19 = {"campo19", "XKR", "Xkr", 500, 12000, 3}
                    campos.Add(campo19)
                    campo20 = {"campo20", "YH", "Yh", 500, 12600, 3}
                    campos.Add(campo20)
                    campo21 = {"campo21", "I", "I", 500, 13200, 3}
                    campos.Add(campo21)
                    campo22 = {"campo22", "TV", "TV", 500, 13800, 3}
                    campos.Add(campo22)
                End If

                ' The title key depends on the product group. For any other code the title stays
                ' empty, and LoadParameters then uses the form's miTitulo label text instead. This
                ' local miTitulo hides the control of the same name.
                miTitulo = ""
                Select Case miProducto
                    Case "FK"
                        miTitulo = IdiomaObj("tFK", idiomaForm.getListadoDT)
                    Case "FD", "FW", "FDW", "KF", "RF", "FGHV"
                        miTitulo = IdiomaObj("tLFIL", idiomaForm.getListadoDT)
                    Case "PA", "DBB-RR", "KG", "AL", "IB", "IB-R", "LK", "BSG", "BSG-S-50"
                        miTitulo = IdiomaObj("tLGIT", idiomaForm.getListadoDT)
                    Case "WGA"
                        miTitulo = IdiomaObj("tWGA", idiomaForm.getListadoDT)
                End Select

                ' The current viewer field is passed ByVal, so ImprimeReportViewer stores the new
                ' viewer back into the field itself.
                ImprimeReportViewer(dtAlmacen, campos, miTitulo, eResourceCatalogo.ListadoRej, _reportViewerDif)
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            ' Hides the notice whether the report opened or an error was reported.
            Me.lblAviso.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens a non-modal viewer with the embedded ListadoRej-style report, filled from the table
    ''' and the field list. On any failure it reports the error and does not store the new viewer.
    ''' </summary>
    Private Sub ImprimeReportViewer(dt As DataTable, valores As ArrayList, mTitulo As String, report As eResourceCatalogo, form As frmReportViewer)
        Try
            ' Closing and disposing the previous viewer keeps a second print from leaving two
            ' report windows open.
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            form = New frmReportViewer(Nothing, Nothing)

            ' Builds the report against the new viewer's LocalReport: the report definition comes
            ' from an assembly resource, the data is a table LimpiaTabla derives from dt and the
            ' field list, and the parameters come from CreaParametros plus LoadParameters. The
            ' name "dsDifusor" must match the dataset name inside the report definition, or the
            ' report finds no data.
            _rptDif = (New ReportManagerWinRej() With {.LocalReport = form.ReportViewer.LocalReport}) _
                .WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.Assembly(eAssembly.ReportingCatalogoV001), ReportManagerOptionsCatalogo.Resource(report)) _
                .WithReportDataSources(New List(Of ReportDSource) From {
                    New ReportDSource With {
                        .dataSource = ReportManagerWindRejConfiguration.LimpiaTabla(dt, valores),
                        .DataSetName = "dsDifusor"
                    }
                }) _
                .WithReportParameters(
                   ReportManagerWindRejConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))) _
                .WithEnableExternalImages() _
                .CreateReport()

            ' Opens in print layout, so the user sees paged output rather than the interactive
            ' view.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
            ' Remembered so the next print in Imprime can close this viewer first.
            _reportViewerDif = form
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the fixed report parameters: title, today's short date in the current culture, the
    ''' page and date captions from the "texto" language table, and a version string.
    ''' </summary>
    Public Function LoadParameters(titulo As String) As Dictionary(Of String, String)
        ' Copy gives this method its own table, so the query below cannot touch the table held by
        ' clsIdiomas.
        Dim dt As DataTable = New Grupos.clsIdiomas(superFrm.idioma, "texto").getListadoDT.Copy()
        ' An empty or missing title falls back to the form's miTitulo label text. Inside this
        ' method, miTitulo refers to that control.
        If String.IsNullOrEmpty(titulo) Then titulo = miTitulo.Text
        ' First throws if the language table has no row whose obj is rptProPagina or rptProFecha.
        ' That error reaches the catch in ImprimeReportViewer and no report opens. Option Compare
        ' Text makes the obj match case-insensitive.
        Dim parametros = New Dictionary(Of String, String) From {
            {"Titulo", titulo},
            {"Fecha", DateTime.Now.ToShortDateString()},
            {"Pagina", dt.AsEnumerable().Where(Function(dr As DataRow) dr.Field(Of String)("obj") = "rptProPagina").First()("texto")},
            {"tFecha", dt.AsEnumerable().Where(Function(dr As DataRow) dr.Field(Of String)("obj") = "rptProFecha").First()("texto")},
            {"Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(superFrm.version) & ")"}
        }
        Return parametros
    End Function

    ''' <summary>
    ''' Moves a running position forward by a width plus a gap and returns the new value. Because
    ''' posicion is ByRef, the caller's variable changes too: 800 with ancho 1000 and the default
    ''' gap of 50 becomes 1850.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional ByVal separa As Integer = 50) As Integer
        posicion = posicion + ancho + separa
        Return posicion
    End Function

    ''' <summary>
    ''' This asks only while the table has rows, so not on the automatic closes when it has none.
    ''' Answering Yes empties the caller's table.
    ''' </summary>
    Private Sub frmAlmacen_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        If dtAlmacen.Rows.Count > 0 Then
            ' The question is entry "107" of superFrm.textosTB. It is asked after the form is
            ' already closed, and any answer other than Yes leaves the rows in place.
            Dim miTexto As String = SacaError("107", superFrm.textosTB)
            Dim dr As New frmAvisoNw(miTexto, "Borrar", 2, 1, Nothing)
            dr.ShowDialog()
            If dr.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            dr.Dispose()
        End If
    End Sub

End Class
