' Shows a table of product rows handed in by the caller, lets the user delete rows one at a time,
' and prints the whole table as an embedded report. The main constructor keeps a reference to the
' caller's DataTable, so deletions and the optional clear on close change the caller's data. On
' load the form applies translated texts, hooks the toolbar, binds the grid sorted by ORD and
' builds column styles chosen by the product code. Printing builds per-product field descriptors,
' then ImprimeReportViewer replaces any open viewer and feeds it the table, the descriptors and
' the parameters from LoadParameters. Option Compare Text makes every product-code comparison
' below case-insensitive, so "hkp" matches "HKP".
Option Compare Text

Imports System.ComponentModel
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Table
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Win
Imports BELVOVIA.Reports.Catalogo.Manager.Obt

Public Class frmAlmacenOBT
    Inherits frmBase

#Region "Declaraciones"
    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Product code that selects the grid columns, the printed fields and the report title, and is
    ''' appended to the window caption.
    ''' </summary>
    Public miProducto As String
    Protected idiomaForm As clsIdiomas
    ''' <summary>
    ''' Replaced by the caller's table in the main constructor. The grid, the print path and the
    ''' close handler all work on this same object.
    ''' </summary>
    Protected dtAlmacen As DataTable = New DataTable
    Protected bloqueo As Integer = 0
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Chains to the designer constructor first, so the controls exist before the fields are set.
    ''' miBloqueo defaults to 0.
    ''' </summary>
    Public Sub New(ByRef Almacen As DataTable, ByVal producto As String, Optional ByVal miBloqueo As Integer = 0)
        Me.New()
        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub
    Public Sub New()
        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
#End Region

#Region "Variables"

    ''' <summary>
    ''' Viewer opened by the last print. It is closed and replaced on the next print.
    ''' </summary>
    Private _reportViewerDif As frmReportViewer
    ''' <summary>
    ''' Report object returned by CreateReport for the current viewer.
    ''' </summary>
    Private _rptDif As IReportManagerWinObt
#End Region

    ''' <summary>
    ''' Order matters here. Name is overwritten before clsIdiomas is built because that name is its
    ''' lookup key. The grid is bound before actGrid builds the style that depends on the bound
    ''' table.
    ''' </summary>
    Private Sub frmMemoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Name = "frmAlmacenX"
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New System.Drawing.Point(0, 0)
        IniTBLineas()
        cargaGrid()
        actGrid()
    End Sub
    ''' <summary>
    ''' Applies texts and tooltips from the language table, then builds the caption. If miTitulo
    ''' shows X and the product is HKP, the caption becomes "X - HKP".
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text + " - " + miProducto
        Catch excepcion As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = excepcion
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Binds through the DataSource property, which is typed Object, so the DefaultView calls below
    ''' are late-bound. AcceptChanges first clears any pending row states. A table without an ORD
    ''' column fails at the Sort line and is reported through the generic handler.
    ''' </summary>
    Public Sub cargaGrid()
        Try
            ' An empty table closes the form before binding.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
            dtAlmacen.AcceptChanges()
            dgAlmacen.DataSource = dtAlmacen
            dgAlmacen.DataSource.DefaultView.Sort = "ORD"
            ' The view allows no new, edit or delete actions through the grid. BorraLinea is the
            ' only way rows leave, and it deletes on the row itself.
            dgAlmacen.DataSource.DefaultView.AllowNew = False
            dgAlmacen.DataSource.DefaultView.AllowDelete = False
            dgAlmacen.DataSource.DefaultView.AllowEdit = False
        Catch ex As clsError
            msgError(ex)
        Catch excepcion As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = excepcion
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's single table style. The DataGrid applies a style only when its
    ''' MappingName equals the bound table's TableName, so the caller's table must be named
    ''' OBTURADORES for these columns to show.
    ''' </summary>
    Protected Sub actGrid()
        Try
            ' Adds RELLENO as a string column when it is missing. The column is kept in the
            ' caller's table afterwards.
            If Not dtAlmacen.Columns.Contains("RELLENO") = True Then
                dtAlmacen.Columns.Add("RELLENO")
            End If
            dtAlmacen.AcceptChanges()
            dgAlmacen.TableStyles.Clear()
            Dim miEstiloTabla As New DataGridTableStyle
            miEstiloTabla.MappingName = "OBTURADORES"
            dgAlmacen.Stilo(miEstiloTabla, False, False)
            Dim miColumna As controles.miColColor

            ' Column sets differ by product. ALA-SO has no LWA column, UK and UK-U drop OPCIONES,
            ' JK-LP adds ANGULO, and HKP adds ANGULO, COMPUERTA and VLECK. Any other code adds no
            ' data columns. The variable is overwritten each time and not read afterwards.
            Select Case miProducto
                Case "ALA-SO"
                    miColumna = New controles.miColColor(miEstiloTabla, "TIPO", "Mod.", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "H", "H", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "B", "B", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "OPCIONES", "", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VSTIRN", "Vstirn", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "APT", "Δpt", "30", "D", "", "", 0)
                Case "ALA", "ALAS-F", "ALA-S"
                    miColumna = New controles.miColColor(miEstiloTabla, "TIPO", "Mod.", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "H", "H", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "B", "B", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "OPCIONES", "", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VSTIRN", "Vstirn", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "LWA", "Lwa", "30", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "APT", "Δpt", "30", "D", "", "", 0)
                Case "HKV"
                    miColumna = New controles.miColColor(miEstiloTabla, "TIPO", "Mod.", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "H", "H", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "B", "B", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "OPCIONES", "", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VSTIRN", "Vstirn", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "LWA", "Lwa", "30", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "APT", "Δpt", "30", "D", "", "", 0)
                Case "UK", "UK-U"
                    miColumna = New controles.miColColor(miEstiloTabla, "TIPO", "Mod.", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "H", "H", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "B", "B", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VSTIRN", "Vstirn", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VZU", "Vzu/Vab", "40", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "LWA", "Lwa", "30", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "APT", "Δpt", "30", "D", "", "", 0)
                Case "HKP"
                    miColumna = New controles.miColColor(miEstiloTabla, "TIPO", "Mod.", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "H", "H", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "B", "B", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "ANGULO", "º", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "COMPUERTA", "Dk", "70", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VSTIRN", "Vstirn", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VZU", "Vzu", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VLECK", "Vleck", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "LWA", "Lwa", "30", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "APT", "Δpt", "30", "D", "", "", 0)
                Case "JK-LP"
                    miColumna = New controles.miColColor(miEstiloTabla, "TIPO", "Mod.", "50", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "H", "H", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "B", "B", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "ANGULO", "º", "35", "I", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VSTIRN", "Vstirn", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "VZU", "Vzu", "35", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "LWA", "Lwa", "30", "D", "", "", 0)
                    miColumna = New controles.miColColor(miEstiloTabla, "APT", "Δpt", "30", "D", "", "", 0)
            End Select
            ' Called after the data columns are set up, with RELLENO guaranteed to exist in the
            ' table.
            dgAlmacen.relleno(miEstiloTabla)
            ' TableStyles was cleared above, so this is the grid's only style.
            dgAlmacen.TableStyles.Add(miEstiloTabla)
            ' Texts are applied again once the new style exists.
            CargarIdiomas()
            dgAlmacen.Refresh()
        Catch ex As clsError
            msgError(ex)
        Catch excepcion As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = excepcion
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Each call attaches another handler, so a second call would run every button action twice.
    ''' </summary>
    Public Sub IniTBLineas()
        AddHandler tbDatos.ButtonClick, AddressOf tbDatos_ButtonClick
    End Sub
    ''' <summary>
    ''' Buttons are identified by position: 0 deletes, 1 prints, 3 closes. Index 2 and any other
    ''' index do nothing.
    ''' </summary>
    Protected Sub tbDatos_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        Select Case tbDatos.Buttons.IndexOf(e.Button)
            Case 0
                BorraLinea()
            Case 1
                Imprime()
            Case 2
            Case 3
                Me.Close()
        End Select
    End Sub
    Private Sub BorraLinea()
        Try
            ' CurrentRowIndex is -1 when the grid has no current row, and then nothing is asked.
            If dgAlmacen.CurrentRowIndex >= 0 Then
                ' The prompt is text 104 followed by the TIPO of the current sorted row.
                Dim texto As String = SacaError("104", superFrm.textosTB) 'Desea borrar esta línea
                Dim frmaviso = New frmAvisoNw(texto & dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex)("TIPO").ToString, "Borrar", 1, 1, Nothing)
                frmaviso.ShowDialog()
                If frmaviso.DialogResult = DialogResult.Yes Then
                    ' The row is taken from the sorted view, the same one the prompt above reads,
                    ' so the deleted row is the one shown in the grid.
                    dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex).Row.Delete()
                    ' AcceptChanges turns the Deleted row into a removed one, so Rows.Count drops.
                    ' Without this step, the count still includes the deleted row and the
                    ' empty-table close below never happens.
                    dtAlmacen.AcceptChanges()
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                frmaviso.Dispose()
            End If
            ' After the last row is deleted the form closes by itself.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch excepcion As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = excepcion
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The notice is shown and Refresh forces a repaint before the slow report build. Finally hides
    ''' it again even when printing fails. The current row only gates printing, because the whole
    ''' table is sent.
    ''' </summary>
    Private Sub Imprime()
        lblAviso.Visible = True
        Me.Refresh()
        Try

            If dgAlmacen.CurrentRowIndex >= 0 Then

                ' Each descriptor is an Object array holding a report field name, a table column,
                ' a header and three numbers. LimpiaTabla and CreaParametros read these
                ' descriptors.
                Dim arrayPropiedades As New ArrayList
                'Da igual el idioma ya que es el mismo q el de las cabeceras de las columnas
                Dim linea As Object()
                Dim linea1 As Object()
                Dim linea2 As Object()
                Dim linea3 As Object()
                Select Case miProducto
                    ' The ALA family and HKV get the same four fields, and UK and UK-U get the
                    ' first three. JK-LP uses ANGULO as campo4, and HKP adds COMPUERTA as campo5.
                    ' Other codes get no fields from this block.
                    Case "ALA-SO", "ALA", "ALAS-F", "ALA-S"
                        linea = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo2", "B", "B", 600, 1800, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo3", "H", "H", 600, 2500, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo4", "OPCIONES", "", 1000, 3200, 2}
                        arrayPropiedades.Add(linea)
                    Case "HKV"
                        linea = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo2", "B", "B", 600, 1800, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo3", "H", "H", 600, 2500, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo4", "OPCIONES", "", 1000, 3200, 2}
                        arrayPropiedades.Add(linea)
                    Case "UK", "UK-U"
                        linea = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo2", "B", "B", 600, 1800, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo3", "H", "H", 600, 2500, 2}
                        arrayPropiedades.Add(linea)
                    Case "JK-LP"
                        linea = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo2", "B", "B", 600, 1800, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo3", "H", "H", 600, 2500, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo4", "ANGULO", "(º)", 1000, 3200, 2}
                        arrayPropiedades.Add(linea)
                    Case "HKP"
                        linea = New Object() {"campo1", "TIPO", "MODEL", 1000, 800, 1}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo2", "B", "B", 600, 1800, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo3", "H", "H", 600, 2500, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo4", "ANGULO", "(º)", 1000, 3200, 2}
                        arrayPropiedades.Add(linea)
                        linea = New Object() {"campo5", "COMPUERTA", "DK(%)", 1000, 4300, 2}
                        arrayPropiedades.Add(linea)
                End Select


                ' Unit labels use an empty column name. Each label shares its fifth number with
                ' one campo1x field below: 6400, 6950, 7600, 8250 and 8900. HKP gets all five
                ' pairs, while ALA-SO gets only the 6400, 6950 and 8900 pairs.
                linea1 = New Object() {"texto111", "", "m/s", 650, 6400, 3}
                arrayPropiedades.Add(linea1)
                linea2 = New Object() {"texto121", "", "m³/h", 650, 6950, 3}
                arrayPropiedades.Add(linea2)
                If miProducto = "HKP" Then
                    linea2 = New Object() {"texto131", "", "m³/h", 650, 7600, 3}
                    arrayPropiedades.Add(linea2)
                End If
                If miProducto <> "ALA-SO" Then
                    linea3 = New Object() {"texto141", "", "dB(A)", 650, 8250, 3}
                    arrayPropiedades.Add(linea3)
                End If
                Dim linea4 As Object() = New Object() {"texto151", "", "Pa", 660, 8900, 3}
                arrayPropiedades.Add(linea4)


                ' Cuadro de datos. 
                linea1 = New Object() {"campo11", "VSTIRN", "Vstirn", 500, 6400, 3}
                arrayPropiedades.Add(linea1)
                linea2 = New Object() {"campo12", "VZU", "Vzu/Vab", 650, 6950, 3}
                arrayPropiedades.Add(linea2)
                If miProducto = "HKP" Then
                    linea3 = New Object() {"campo13", "VLECK", "Vleck", 650, 7600, 3}
                    arrayPropiedades.Add(linea3)
                End If
                If miProducto <> "ALA-SO" Then
                    linea4 = New Object() {"campo14", "LWA", "Lwa", 650, 8250, 3}
                    arrayPropiedades.Add(linea4)
                End If
                Dim linea5 As Object() = New Object() {"campo15", "APT", "Δpt", 650, 8900, 3}
                arrayPropiedades.Add(linea5)

                ' Picks the report title by product family through the SacaError keys. An
                ' unmatched code leaves this empty, and LoadParameters then falls back to the
                ' miTitulo text.
                Dim miTipo As String = ""
                Select Case miProducto
                    Case "HKV", "ALA", "ALA-SO", "ALAS-F", "ALA-S"
                        miTipo = SacaError("tALA", superFrm.textosTB)
                    Case "HKP", "JK-LP"
                        miTipo = SacaError("tHJK", superFrm.textosTB)
                    Case "UK", "UK-U"
                        miTipo = SacaError("tUK", superFrm.textosTB)
                End Select
                ' Passes the current viewer field so the open viewer can be replaced.
                ImprimeReportViewer(dtAlmacen, arrayPropiedades, miTipo, Enums.eResourceCatalogo.ListadoObt, _reportViewerDif)
            End If
        Catch ex As clsError
            msgError(ex)
        Catch excepcion As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = excepcion
            msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' The form parameter is ByVal, so the new viewer is stored in _reportViewerDif explicitly. The
    ''' next print can then close this viewer, leaving at most one open at a time.
    ''' </summary>
    Private Sub ImprimeReportViewer(ByVal dt As DataTable, valores As ArrayList, ByVal mTitulo As String, report As Enums.eResourceCatalogo, form As frmReportViewer)
        Try
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerDif = form
            ' The chain loads the embedded report from the catalogue assembly and binds the table
            ' filtered by LimpiaTabla. The data source name "dsDifusor" must match the dataset
            ' name in the report definition. CreaParametros gets the table, the descriptors and
            ' the dictionary from LoadParameters.
            Dim miManager As New ReportManagerWinObt() With {.LocalReport = form.ReportViewer.LocalReport}
            _rptDif = miManager.
                WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.Assembly(Enums.eAssembly.ReportingCatalogoV001), ReportManagerOptionsCatalogo.Resource(report)).
                WithReportDataSources(New List(Of ReportDSource) From {New ReportDSource() With {.DataSource = ReportManagerWinObtConfiguration.LimpiaTabla(dt, valores), .DataSetName = "dsDifusor"}}).
                WithReportParameters(ReportManagerWinObtConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))).
                WithEnableExternalImages().CreateReport()

            ' The viewer opens in page layout and is shown modeless, so this form stays usable.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()

        Catch ex As clsError
            msgError(ex)
        Catch excepcion As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = excepcion
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a copy of the "texto" language table and looks up labels by their obj key. First
    ''' throws if rptProPagina or rptProFecha is missing, and the caller's generic handler then
    ''' reports the error.
    ''' </summary>
    Public Function LoadParameters(titulo As String) As Dictionary(Of String, String)
        Dim dt As DataTable = New clsIdiomas(superFrm.idioma, "texto").getListadoDT.Copy
        ' An empty or Nothing title falls back to the form's title label.
        If String.IsNullOrEmpty(titulo) Then titulo = miTitulo.Text

        Dim parameters As Dictionary(Of String, String) = New Dictionary(Of String, String)
        parameters.Add("Titulo", titulo)
        ' The date uses the current culture's short date format.
        parameters.Add("Fecha", DateTime.Now.ToShortDateString)
        parameters.Add("Pagina", dt.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").First()("texto"))
        parameters.Add("tFecha", dt.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").First()("texto"))
        ' Trim removes spaces around the version text before it goes into the fixed version label.
        parameters.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" + Trim(superFrm.version) + ")")
        Return parameters
    End Function

    ''' <summary>
    ''' Moves posicion past a field of width ancho plus a gap, writes the result back through ByRef
    ''' and returns it. With posicion 800, ancho 1000 and the default gap of 50, both the variable
    ''' and the result become 1850.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional ByVal separa As Integer = 50) As Integer
        posicion = posicion + ancho + separa
        Return posicion
    End Function

    ''' <summary>
    ''' Asks whether to empty the caller's table on close while it has rows, so not on the close
    ''' triggered when the last line is deleted. Clear plus AcceptChanges leaves the table with no
    ''' rows and no pending changes.
    ''' </summary>
    Private Sub frmAlmacen_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Dim frmaviso As frmAvisoNw
        If dtAlmacen.Rows.Count > 0 Then
            ' Text 107 is the question. Because dtAlmacen is the caller's table, answering Yes
            ' empties it for the caller too.
            frmaviso = New frmAvisoNw(SacaError("107", superFrm.textosTB), "Borrar", 2, 1, Nothing)
            frmaviso.ShowDialog()
            If frmaviso.DialogResult = DialogResult.Yes Then
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            frmaviso.Dispose()
        End If
    End Sub
End Class
