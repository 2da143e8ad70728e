' Shows a caller-supplied table of stored grille selections in a grid, lets the user delete rows,
' and prints the table through a report viewer. The product code passed in chooses both the grid
' columns and the printed fields. The caller's DataTable is held by reference, so deletions and
' the clearing offered on close also change the caller's data. Loading sets the form name, builds
' the translation lookups, sets titles and then binds the grid. Text comparison makes every
' product-code match below case-insensitive.
Option Compare Text
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.SLDTO.DTO
Imports belvovia.controles
Imports BELVOVIA.Reports.Win
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Catalogo.Manager.Rej

Public Class frmAlmacenRejillas
    Inherits frmBaseA
    Protected cosas As New cosas.clsCosas
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    ''' <summary>
    ''' Translation lookup for this form, built in the Load handler from the language in superFrm
    ''' and the form name set there. It is Nothing until Load runs.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Rows shown in the grid. The parameterized constructor replaces this empty table with the
    ''' caller's own instance, so every change made here is visible to the caller.
    ''' </summary>
    Protected dtAlmacen As New DataTable
    Protected bloqueo As Integer = 0
    ''' <summary>
    ''' Product code that selects the grid layout in Estilo, the printed fields in Imprime and the
    ''' title in titPro.
    ''' </summary>
    Public miProducto As String
    ''' <summary>
    ''' Viewer opened by the last print, kept so the next print can close it before opening a new
    ''' one.
    ''' </summary>
    Private _reportViewerDif As frmReportViewer
    ''' <summary>
    ''' Report manager built for the viewer in _reportViewerDif; it is replaced on each print.
    ''' </summary>
    Private _rptDif As IReportManagerWinRej
#Region "Declaraciones"
    ''' <summary>
    ''' Calls the parameterless constructor first, so InitializeComponent and the field initializers
    ''' run before the caller's table, product code and miBloqueo overwrite the defaults. Only the
    ''' table reference is stored, so dtAlmacen and the caller's variable refer to one DataTable.
    ''' </summary>
    Sub New(ByRef Almacen As DataTable, ByVal producto As String, Optional ByVal miBloqueo As Integer = 0)
        Me.New()
        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region
#Region "Procedimientos"
    ''' <summary>
    ''' Order matters: the form name must be set before the translation lookup that is keyed by it,
    ''' and the titles must be loaded before the grid is bound. The window is placed at (0,0).
    ''' </summary>
    Private Sub frmMemoria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fixed name used as the key when looking up this form's translations.
        Me.Name = "frmAlmacenX"
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        actDatos(dgModels, dtAlmacen)
    End Sub
    ''' <summary>
    ''' Loads the shared text table, translates controls and tooltips, then sets the captions. Any
    ''' failure is reported as a technical error, and the remaining steps are skipped.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The window caption takes the translated label text before the next line overwrites
            ' that label with the product title. Swapping these two lines would put the product
            ' title in the caption.
            Me.Text = miTitulo.Text
            ' titPro reads superFrm.textosTB, which cargaTextos has just reloaded.
            miTitulo.Text = titPro(miProducto)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the application-wide text table (group "TEXTO") in the current language. SacaError
    ''' lookups in titPro, BorraLinea and the Closed handler read from it.
    ''' </summary>
    Sub cargaTextos()
        superFrm.textosTB = New datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, "TEXTO").getListadoDT
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's columns, then binds the table. The sort on ID is only set when rows
    ''' exist. A Nothing table is bound as is, which leaves the grid without a source.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            Estilo(dgw)
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' A DataGridView bound to a DataTable shows its DefaultView, and BorraLinea
                    ' maps the grid's row index back through dtAlmacen.DefaultView. The sort
                    ' therefore sets both the display order and which row a deletion hits.
                    tabla.DefaultView.Sort = "ID"
                End If
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the grid's columns and recreates them for the product family. Each miCol receives the
    ''' grid in its constructor, and the locals are never read afterwards. The second argument
    ''' matches the table column names that Imprime also uses. A product code matching no Case
    ''' leaves the grid with no columns.
    ''' </summary>
    Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, Nothing, False)
        Select Case miProducto
            ' These five products share one layout: TIPO to OPCIONES left-aligned, then VK to TV
            ' right-aligned, with their units in the seventh argument.
            Case "IB-Q", "IB-R", "KG", "AL", "KGRR"
                Dim colTipo As New miCol(df, "TIPO", "Mod.", 60, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colH As New miCol(df, "H", "H", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colL As New miCol(df, "L", "L", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colAire As New miCol(df, "AIRE", "Z/A", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colCompuerta As New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colTecho As New miCol(df, "TECHO", "Decke", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colLamas As New miCol(df, "xLAMAS", " º Lm", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colOpciones As New miCol(df, "OPCIONES", "", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colVk As New miCol(df, "VK", "Vk", 45, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colVzu As New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.dcha, "m³/h", True, False, Nothing, "", False)
                Dim colLwa As New miCol(df, "LWA", "Lwa", 35, False, alin.dcha, "dB(A)", True, False, Nothing, "", False)
                Dim colApt As New miCol(df, "APT", "Δpt", 35, False, alin.dcha, "Pa", True, False, Nothing, "", False)
                Dim colX As New miCol(df, "X", "X", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colY As New miCol(df, "Y", "Y", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colVmax As New miCol(df, "VMAX", "Vmax", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colAtok As New miCol(df, "ATOK", "Δtok", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colAtoh As New miCol(df, "ATOH", "Δtoh", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colI As New miCol(df, "I", "I", 30, False, alin.dcha, "", True, False, Nothing, "", False)
                Dim colTv As New miCol(df, "TV", "TV", 35, False, alin.dcha, "", True, False, Nothing, "", False)
            ' BSG shows OPCIONES right after TIPO and has no xLAMAS column.
            Case "BSG"
                Dim colTipo As New miCol(df, "TIPO", "Mod.", 60, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colOpciones As New miCol(df, "OPCIONES", "", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colH As New miCol(df, "H", "H", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colL As New miCol(df, "L", "L", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colAire As New miCol(df, "AIRE", "Z/A", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colCompuerta As New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colTecho As New miCol(df, "TECHO", "Decke", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colVk As New miCol(df, "VK", "Vk", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colVzu As New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.dcha, "m³/h", True, False, Nothing, "", False)
                Dim colLwa As New miCol(df, "LWA", "Lwa", 35, False, alin.dcha, "dB(A)", True, False, Nothing, "", False)
                Dim colApt As New miCol(df, "APT", "Δpt", 35, False, alin.dcha, "Pa", True, False, Nothing, "", False)
                Dim colX As New miCol(df, "X", "X", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colY As New miCol(df, "Y", "Y", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colVmax As New miCol(df, "VMAX", "Vmax", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colAtok As New miCol(df, "ATOK", "Δtok", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colAtoh As New miCol(df, "ATOH", "Δtoh", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colI As New miCol(df, "I", "I", 30, False, alin.dcha, "", True, False, Nothing, "", False)
                Dim colTv As New miCol(df, "TV", "TV", 35, False, alin.dcha, "", True, False, Nothing, "", False)
            ' PA matches the first layout without xLAMAS and OPCIONES.
            Case "PA"
                Dim colTipo As New miCol(df, "TIPO", "Mod.", 60, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colH As New miCol(df, "H", "H", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colL As New miCol(df, "L", "L", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colAire As New miCol(df, "AIRE", "Z/A", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colCompuerta As New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colTecho As New miCol(df, "TECHO", "Decke", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colVk As New miCol(df, "VK", "Vk", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colVzu As New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.dcha, "m³/h", True, False, Nothing, "", False)
                Dim colLwa As New miCol(df, "LWA", "Lwa", 35, False, alin.dcha, "dB(A)", True, False, Nothing, "", False)
                Dim colApt As New miCol(df, "APT", "Δpt", 35, False, alin.dcha, "Pa", True, False, Nothing, "", False)
                Dim colX As New miCol(df, "X", "X", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colY As New miCol(df, "Y", "Y", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colVmax As New miCol(df, "VMAX", "Vmax", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colAtok As New miCol(df, "ATOK", "Δtok", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colAtoh As New miCol(df, "ATOH", "Δtoh", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colI As New miCol(df, "I", "I", 30, False, alin.dcha, "", True, False, Nothing, "", False)
                Dim colTv As New miCol(df, "TV", "TV", 35, False, alin.dcha, "", True, False, Nothing, "", False)
            ' LK has no COMPUERTA and no VK column, unlike the layouts above.
            Case "LK"
                Dim colTipo As New miCol(df, "TIPO", "Mod.", 60, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colH As New miCol(df, "H", "H", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colL As New miCol(df, "L", "L", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colAire As New miCol(df, "AIRE", "Z/A", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colTecho As New miCol(df, "TECHO", "Decke", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colLamas As New miCol(df, "xLAMAS", " º Lm", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colVzu As New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.dcha, "m³/h", True, False, Nothing, "", False)
                Dim colLwa As New miCol(df, "LWA", "Lwa", 35, False, alin.dcha, "dB(A)", True, False, Nothing, "", False)
                Dim colApt As New miCol(df, "APT", "Δpt", 35, False, alin.dcha, "Pa", True, False, Nothing, "", False)
                Dim colX As New miCol(df, "X", "X", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colY As New miCol(df, "Y", "Y", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colVmax As New miCol(df, "VMAX", "Vmax", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colAtok As New miCol(df, "ATOK", "Δtok", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colAtoh As New miCol(df, "ATOH", "Δtoh", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colI As New miCol(df, "I", "I", 30, False, alin.dcha, "", True, False, Nothing, "", False)
                Dim colTv As New miCol(df, "TV", "TV", 35, False, alin.dcha, "", True, False, Nothing, "", False)
            ' DBBRR uses NW instead of H, RANURAS instead of AIRE and LAMAS instead of xLAMAS. It
            ' has a wider TIPO column (75), one X column headed "x+y" with no Y, and no ATOK or
            ' XKR.
            Case "DBBRR"
                Dim colTipo As New miCol(df, "TIPO", "Mod.", 75, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colNw As New miCol(df, "NW", "NW", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colL As New miCol(df, "L", "L", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colRanuras As New miCol(df, "RANURAS", "S", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colCompuerta As New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colLamas As New miCol(df, "LAMAS", "Lm", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colVk As New miCol(df, "VK", "Vk", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colVzu As New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.dcha, "m³/h", True, False, Nothing, "", False)
                Dim colLwa As New miCol(df, "LWA", "Lwa", 35, False, alin.dcha, "dB(A)", True, False, Nothing, "", False)
                Dim colApt As New miCol(df, "APT", "Δpt", 35, False, alin.dcha, "Pa", True, False, Nothing, "", False)
                Dim colX As New miCol(df, "X", "x+y", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colVmax As New miCol(df, "VMAX", "Vmax", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colAtoh As New miCol(df, "ATOH", "Δtoh", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colI As New miCol(df, "I", "I", 30, False, alin.dcha, "", True, False, Nothing, "", False)
                Dim colTv As New miCol(df, "TV", "TV", 35, False, alin.dcha, "", True, False, Nothing, "", False)
            ' WGA has no AIRE column.
            Case "WGA"
                Dim colTipo As New miCol(df, "TIPO", "Mod.", 60, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colH As New miCol(df, "H", "H", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colL As New miCol(df, "L", "L", 30, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colCompuerta As New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colTecho As New miCol(df, "TECHO", "Decke", 50, False, alin.izda, "", True, False, Nothing, "", False)
                Dim colVk As New miCol(df, "VK", "Vk", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colVzu As New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.dcha, "m³/h", True, False, Nothing, "", False)
                Dim colLwa As New miCol(df, "LWA", "Lwa", 35, False, alin.dcha, "dB(A)", True, False, Nothing, "", False)
                Dim colApt As New miCol(df, "APT", "Δpt", 35, False, alin.dcha, "Pa", True, False, Nothing, "", False)
                Dim colX As New miCol(df, "X", "X", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colY As New miCol(df, "Y", "Y", 35, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colVmax As New miCol(df, "VMAX", "Vmax", 35, False, alin.dcha, "m/s", True, False, Nothing, "", False)
                Dim colAtok As New miCol(df, "ATOK", "Δtok", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colAtoh As New miCol(df, "ATOH", "Δtoh", 30, False, alin.dcha, "K", True, False, Nothing, "", False)
                Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.dcha, "m", True, False, Nothing, "", False)
                Dim colI As New miCol(df, "I", "I", 30, False, alin.dcha, "", True, False, Nothing, "", False)
                Dim colTv As New miCol(df, "TV", "TV", 35, False, alin.dcha, "", True, False, Nothing, "", False)
        End Select
        ' Passes the panel width less 15 to reCol once all columns exist.
        df.reCol(Me.Panel2.Width - 15)
    End Sub
#End Region
#Region "Workplace"
    ''' <summary>
    ''' Dispatches toolbar clicks by item name. Exceptions go through objError without setting
    ''' MsgAnexo, so it keeps whatever value was last assigned.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBorrar" : BorraLinea()
                Case "tsImprimir" : Imprime()
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the grid's current row after confirmation. The row is found through
    ''' dtAlmacen.DefaultView at the grid's row index, which relies on the grid showing that view in
    ''' the same order.
    ''' </summary>
    Private Sub BorraLinea()
        Try
            If dgModels.CurrentRow.Index >= 0 Then
                ' The confirmation text is message "104" followed by the ID value of the
                ' selected row.
                Dim frmVentana As New frmAvisoNw(SacaError("104", superFrm.textosTB) & dtAlmacen.DefaultView(dgModels.CurrentRow.Index).Row.Item("ID").ToString, "Borrar", 1, 1, Nothing)
                frmVentana.ShowDialog()
                If frmVentana.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                    ' Delete only marks the row. AcceptChanges then removes it from Rows, and the
                    ' Rows.Count check below depends on this, since a row still marked as deleted
                    ' would be counted.
                    dtAlmacen.DefaultView(dgModels.CurrentRow.Index).Row.Delete()
                    dtAlmacen.AcceptChanges()
                End If
                frmVentana.Dispose()
            End If
            ' Deleting the last line closes the window, and the Closed handler then finds no
            ' lines left to clear.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a notice, builds the list of fields to print for the product and hands the table and
    ''' list to ImprimeReportViewer. Each entry is an object array: a report field name, the table
    ''' column (empty for unit labels), the header or unit text, two layout numbers and a group
    ''' number. The second number steps across the page: TIPO sits at 800 with 1200, then H at 2000
    ''' = 800 + 1200. An empty table prints nothing.
    ''' </summary>
    Private Sub Imprime()
        lblAviso.Visible = True
        ' Refresh forces the notice to paint before the report is built on this thread; without it
        ' the label would not appear until the work is done.
        Me.Refresh()
        Try
            If dtAlmacen.Rows.Count > 0 Then
                ' Entries named "texto…" carry only a unit and share the position of the value
                ' they label. For example, texto251 "m/s" and campo25 VK are both at 6400.
                Dim campos As New ArrayList
                Select Case miProducto
                    Case "IB-Q", "IB-R", "KG", "AL", "KGRR"
                        campos.Add(New Object() {"campo1", "TIPO", "MODEL", 1200, 800, 1})
                        campos.Add(New Object() {"campo2", "H", "H", 600, 2000, 2})
                        campos.Add(New Object() {"campo3", "L", "L", 600, 2700, 2})
                        campos.Add(New Object() {"campo4", "AIRE", "Vz/Va", 450, 3400, 2})
                        campos.Add(New Object() {"campo5", "COMPUERTA", "DK(%)", 600, 4000, 2})
                        campos.Add(New Object() {"campo6", "TECHO", "Decke", 600, 4600, 2})
                        campos.Add(New Object() {"campo7", "xLAMAS", "LM(º)", 600, 5300, 2})
                        campos.Add(New Object() {"campo9", "OPCIONES", "", 600, 5900, 2})
                    Case "BSG"
                        campos.Add(New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1})
                        campos.Add(New Object() {"campo2", "OPCIONES", "", 300, 1800, 1})
                        campos.Add(New Object() {"campo3", "H", "H", 600, 2200, 2})
                        campos.Add(New Object() {"campo4", "L", "L", 600, 2900, 2})
                        campos.Add(New Object() {"campo5", "AIRE", "Vz/Va", 500, 4000, 2})
                        campos.Add(New Object() {"campo6", "COMPUERTA", "DK(%)", 500, 4600, 2})
                        campos.Add(New Object() {"campo7", "TECHO", "Decke", 500, 5200, 2})
                    Case "PA"
                        campos.Add(New Object() {"campo1", "TIPO", "MODEL", 1200, 800, 1})
                        campos.Add(New Object() {"campo2", "H", "H", 600, 2000, 2})
                        campos.Add(New Object() {"campo3", "L", "L", 600, 2700, 2})
                        campos.Add(New Object() {"campo4", "AIRE", "Vz/Va", 450, 3400, 2})
                        campos.Add(New Object() {"campo5", "COMPUERTA", "DK(%)", 600, 4000, 2})
                        campos.Add(New Object() {"campo6", "TECHO", "Decke", 600, 4600, 2})
                    Case "PA", "LK"
                        campos.Add(New Object() {"campo1", "TIPO", "MODEL", 1200, 800, 1})
                        campos.Add(New Object() {"campo2", "H", "H", 600, 2000, 2})
                        campos.Add(New Object() {"campo3", "L", "L", 600, 2700, 2})
                        campos.Add(New Object() {"campo4", "AIRE", "Vz/Va", 450, 3400, 2})
                        campos.Add(New Object() {"campo6", "TECHO", "Decke", 600, 4600, 2})
                        campos.Add(New Object() {"campo7", "xLAMAS", "LM(º)", 600, 5300, 2})
                    Case "DBBRR"
                        campos.Add(New Object() {"campo1", "TIPO", "MODEL", 1200, 800, 1})
                        campos.Add(New Object() {"campo2", "NW", "NW", 600, 2000, 2})
                        campos.Add(New Object() {"campo3", "L", "L", 600, 2700, 2})
                        campos.Add(New Object() {"campo4", "RANURAS", "S", 600, 3400, 2})
                        campos.Add(New Object() {"campo6", "COMPUERTA", "Dk", 600, 4100, 2})
                        campos.Add(New Object() {"campo7", "LAMAS", "LM", 600, 4800, 2})
                    Case "WGA"
                        campos.Add(New Object() {"campo1", "TIPO", "MODEL", 1200, 800, 1})
                        campos.Add(New Object() {"campo2", "H", "H", 600, 2000, 2})
                        campos.Add(New Object() {"campo3", "L", "L", 600, 2700, 2})
                        campos.Add(New Object() {"campo6", "COMPUERTA", "Dk", 600, 4100, 2})
                        campos.Add(New Object() {"campo7", "TECHO", "Decke", 600, 4800, 2})
                End Select
                ' VK is printed for every listed product code, including LK, which shows no VK
                ' column in the grid.
                Select Case miProducto
                    Case "IB-Q", "IB-R", "KG", "AL", "PA", "LK", "BSG", "DBBRR", "WGA", "KGRR"
                        campos.Add(New Object() {"texto251", "", "m/s", 500, 6400, 3})
                        campos.Add(New Object() {"campo25", "VK", "Vk", 500, 6400, 3})
                End Select
                ' The m³/h label is added for every product, even one matching no case above.
                campos.Add(New Object() {"texto111", "", "m³/h", 650, 6950, 3})
                ' Only the listed products head the VZU field "Vzu/Vab"; every other code gets
                ' "Vzu".
                Select Case miProducto
                    Case "IB-Q", "IB-R", "KG", "AL", "PA", "LK", "KGRR"
                        campos.Add(New Object() {"campo11", "VZU", "Vzu/Vab", 650, 6950, 3})
                    Case Else
                        campos.Add(New Object() {"campo11", "VZU", "Vzu", 650, 6950, 3})
                End Select
                campos.Add(New Object() {"texto121", "", "dB(A)", 500, 7800, 3})
                campos.Add(New Object() {"campo12", "LWA", "Lwa", 500, 7800, 3})
                campos.Add(New Object() {"texto131", "", "Pa", 500, 8400, 3})
                campos.Add(New Object() {"campo13", "APT", "Δpt", 500, 8400, 3})
                ' DBBRR prints one combined field headed "x+y" at 9000. Every other product prints
                ' X at 9000 and Y at 9600, each with its own "m" label.
                If miProducto = "DBBRR" Then
                    campos.Add(New Object() {"texto141", "", "m", 500, 9000, 3})
                    campos.Add(New Object() {"campo14", "X", "x+y", 500, 9000, 3})
                Else
                    campos.Add(New Object() {"texto141", "", "m", 500, 9000, 3})
                    campos.Add(New Object() {"texto151", "", "m", 500, 9600, 3})
                    campos.Add(New Object() {"campo14", "X", "X", 500, 9000, 3})
                    campos.Add(New Object() {"campo15", "Y", "Y", 500, 9600, 3})
                End If
                ' These labels and values are added for all products. List order differs from
                ' position order: ATOH at 10800 is added after ATOK at 11400. Each "K" or "m"
                ' label pairs with the value at the same position.
                campos.Add(New Object() {"texto161", "", "m/s", 500, 10200, 3})
                campos.Add(New Object() {"texto171", "", "K", 500, 10800, 3})
                campos.Add(New Object() {"texto181", "", "K", 500, 11400, 3})
                campos.Add(New Object() {"texto191", "", "m", 500, 12000, 3})
                campos.Add(New Object() {"texto201", "", "m", 500, 12600, 3})
                campos.Add(New Object() {"campo16", "VMAX", "Vmax", 500, 10200, 3})
                campos.Add(New Object() {"campo18", "ATOK", "Δtok", 500, 11400, 3})
                campos.Add(New Object() {"campo19", "XKR", "Xkr", 500, 12000, 3})
                campos.Add(New Object() {"campo17", "ATOH", "Δtoh", 500, 10800, 3})
                campos.Add(New Object() {"campo20", "YH", "Yh", 500, 12600, 3})
                campos.Add(New Object() {"campo21", "I", "I", 500, 13200, 3})
                campos.Add(New Object() {"campo22", "TV", "TV", 500, 13800, 3})

                ' The current viewer field is passed in so that ImprimeReportViewer can close the
                ' previous viewer.
                ImprimeReportViewer(dtAlmacen, campos, miTitulo.Text, BELVOVIA.Reports.Enums.eResourceCatalogo.ListadoRej, _reportViewerDif)


            End If
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            ' Hides the notice after success, after an error and in the empty-table case alike.
            lblAviso.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Closes and disposes the viewer passed in, opens a new one and builds the report into it. The
    ''' report uses the embedded definition selected by report, the prepared table data and the
    ''' parameters. Because form is passed by value, storing the new viewer in _reportViewerDif is
    ''' what lets the next call close it. On any error, including a missing text in LoadParameters,
    ''' the error is reported and form.Show is skipped.
    ''' </summary>
    Private Sub ImprimeReportViewer(ByVal dt As DataTable, ByVal valores As ArrayList, mTitulo As String, report As BELVOVIA.Reports.Enums.eResourceCatalogo, form As frmReportViewer)
        Try
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If

            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerDif = form
            ' The data source name "dsDifusor" must match the dataset name inside the report
            ' definition, or the report cannot find its data. LimpiaTabla prepares the data from
            ' the table and field list, and CreaParametros merges them with the LoadParameters
            ' values.
            _rptDif = (New ReportManagerWinRej With {.LocalReport = form.ReportViewer.LocalReport}) _
                    .WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.Assembly(BELVOVIA.Reports.Enums.eAssembly.ReportingCatalogoV001), ReportManagerOptionsCatalogo.Resource(report)) _
                                .WithReportDataSources(New List(Of ReportDSource) _
                                    From {New ReportDSource() With
                                         {.DataSource = ReportManagerWindRejConfiguration.LimpiaTabla(dt, valores),
                                          .DataSetName = "dsDifusor"}}) _
                                .WithReportParameters(ReportManagerWindRejConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))) _
                                .WithEnableExternalImages _
                                .CreateReport


            ' Opens the viewer in print layout and non-modally, so this form stays usable while
            ' the report is shown.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the fixed report parameters: title, today's date, translated labels for page and
    ''' date, and the program version. An empty or Nothing title falls back to the label caption.
    ''' </summary>
    Public Function LoadParameters(ByVal titulo As String) As Dictionary(Of String, String)

        ' A copy of the "texto" translation group in the current language; rows are looked up by
        ' their obj key.
        Dim miTextos As DataTable = New datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, "texto").getListadoDT.Copy

        If String.IsNullOrEmpty(titulo) Then
            titulo = miTitulo.Text
        End If

        Dim parameters As New Dictionary(Of String, String) From {
            {"Titulo", titulo}}

        ' Uses the short date format of the current culture.
        parameters.Add("Fecha", DateTime.Now.ToShortDateString())
        ' First throws if no row has the key, so a missing translation stops the print. Under text
        ' comparison the key match ignores case.
        parameters.Add("Pagina", CStr((From dr In miTextos.AsEnumerable Where dr.Field(Of String)("obj") = "rptProPagina").First()("texto")))
        parameters.Add("tFecha", CStr((From dr In miTextos.AsEnumerable Where dr.Field(Of String)("obj") = "rptProFecha").First()("texto")))
        ' Trim strips surrounding spaces from superFrm.version before it is placed inside the
        ' parentheses.
        parameters.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" + Trim(superFrm.version) + ")")

        Return parameters
    End Function

    ''' <summary>
    ''' Advances posicion past a field of width ancho plus a gap and returns the new value. Because
    ''' posicion is ByRef, the caller's variable moves too. For example, 800 and 1200 with the
    ''' default gap of 50 give 2050.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional separa As Integer = 50) As Integer
        posicion += ancho + separa
        Return posicion
    End Function
    ''' <summary>
    ''' If rows remain when the window closes, asks with message 107 whether to discard them. Yes
    ''' empties the shared table; any other answer leaves the rows for the caller.
    ''' </summary>
    Private Sub frmAlmacen_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'Descargamos los datos que pudieran quedar.
        If dtAlmacen.Rows.Count > 0 Then
            Dim frmVentana As New frmAvisoNw(SacaError("107", superFrm.textosTB), "Exit", 2, 1, Nothing)
            frmVentana.ShowDialog()
            If frmVentana.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                ' Clear removes all rows, and AcceptChanges commits the removal so the caller
                ' receives an empty table with no pending changes.
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            frmVentana.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Maps a product code to a translated title: the grille family to "tLGIT", WGA and LWD to
    ''' "tWGA", and any other code to an empty string. miPro has no declared type, so it is compared
    ''' as Object, and text comparison keeps the match case-insensitive.
    ''' </summary>
    Public Function titPro(ByVal miPro) As String
        Select Case miPro
            Case "IB-Q", "IB-R", "KG", "AL", "PA", "LK", "BSG", "DBBRR", "KGRR" : Return SacaError("tLGIT", superFrm.textosTB)
            Case "WGA", "LWD" : Return SacaError("tWGA", superFrm.textosTB)
            Case Else : Return ""
        End Select
    End Function
#End Region
End Class
