' Shows a caller's DataTable of result rows in a grid, deletes one line at a time on request and
' prints the whole list as a report. The form keeps the caller's table by reference, so deletions
' and the clear on exit act on the caller's data. On load the texts are set up before the grid is
' styled and bound, because the title and the prompts read textosTB. Printing builds column
' descriptors whose offsets come from miPos. ImprimeReportViewer then closes any earlier viewer
' and opens a new non-modal one.
Option Compare Text

Imports Belvovia.clases
Imports belvovia.clases.clsDatos.tVent
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Reports.Catalogo.Manager.Obt
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Win

''' <summary>
''' Keeps a reference to the caller's DataTable of lines and shows it in dgModels, sorted by ID.
''' tsMenu offers delete, print and exit. Closing the form while rows remain asks whether to clear
''' the caller's table.
''' </summary>
Public Class frmAlmSD

    Protected cosas As New cosas.clsCosas
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Protected idiomaForm As clsIdiomas
    ''' <summary>
    ''' After the parameterised constructor this field points at the caller's table. That is what
    ''' lets deletions and the clear on exit reach the caller.
    ''' </summary>
    Protected dtAlmacen As New DataTable
    Protected bloqueo As Integer = 0
    Public miProducto As String
    ''' <summary>
    ''' The last report window opened by ImprimeReportViewer, kept so the next print can close it
    ''' first.
    ''' </summary>
    Private _reportViewerSd As frmReportViewer
    Private _rptSd As IReportManagerWinObt

    Public Sub New(ByRef Almacen As DataTable, ByVal producto As String, Optional ByVal miBloqueo As Integer = 0)
        Me.New
        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Name must be set before clsIdiomas is built from it. CargarIdiomas fills textosTB before the
    ''' grid binds, because the title and the later prompts read that table.
    ''' </summary>
    Private Sub frmMemoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Name = "frmAlmacenX"
        idiomaForm = New clsIdiomas(idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        actDatos(dgModels, dtAlmacen)
    End Sub

    Private Sub CargarIdiomas()
        Try
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption takes the title as revisaIdioma left it, before the title is replaced by
            ' the "tSD" text.
            Me.Text = miTitulo.Text
            'acceso con idioma
            miTitulo.Text = SacaError("tSD", textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Sub cargaTextos()
        'textos aviso
        textosTB = New clsIdiomas(idioma, "TEXTO").getListadoDT
    End Sub

    ''' <summary>
    ''' A bound DataTable is shown through its DefaultView, so after the ID sort the grid row
    ''' indexes match view positions, which BorraLinea uses. An empty table is bound unsorted.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal tabla As DataTable)
        Try
            Estilo(dgw)
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = "ID"
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the columns. ID comes first as Lfd, then model and cell size, then B, H,
    ''' L and NW in mm, then VZU, VC, APT and LWA with their units. reCol gets the panel width less
    ''' 15.
    ''' </summary>
    Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo()
        Dim colFiltro As New controles.miCol(df, "ID", "Lfd", 35)
        Dim Modelo As New controles.miCol(df, "MODELO", "Mod.", 45)
        Dim Celda As New controles.miCol(df, "TAMCELDA", "Cel.", 30, , controles.alin.derecha)
        Dim B As New controles.miCol(df, "BASE", "B", 35, , controles.alin.derecha, "[mm]")
        Dim H As New controles.miCol(df, "ALTURA", "H", 35, , controles.alin.derecha, "[mm]")
        Dim L As New controles.miCol(df, "LONGITUD", "L", 35, , controles.alin.derecha, "[mm]")
        Dim D As New controles.miCol(df, "DIAMETRO", "NW", 35, , controles.alin.derecha, "[mm]")
        Dim Vzu As New controles.miCol(df, "VZU", "Vzu", 40, False, controles.alin.derecha, "[m³/h]")
        Dim Vc As New controles.miCol(df, "VC", "Vc", 35, False, controles.alin.derecha, "[m/s]")
        Dim Apt As New controles.miCol(df, "APT", "Δpt", 35, False, controles.alin.derecha, "[Pa]")
        Dim Lwa As New controles.miCol(df, "LWA", "Lwa", 35, False, controles.alin.derecha, "[dB(A)]")
        df.reCol(Panel2.Width - 15)
    End Sub

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' These item-name matches ignore case under Option Compare Text.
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

    Private Sub BorraLinea()
        Try
            If dgModels.CurrentRow.Index >= 0 Then
                ' The prompt is message 104 plus the current row's ID. Yes deletes that row
                ' through the sorted view, and AcceptChanges removes it from Rows so Rows.Count
                ' falls. At zero the form closes without the exit prompt.
                Dim frm As New controles.frmAvisoNw(SacaError("104", textosTB) & dtAlmacen.DefaultView(dgModels.CurrentRow.Index).Row("ID").ToString, "Borrar", 1)
                frm.ShowDialog()
                If frm.DialogResult = DialogResult.Yes Then
                    dtAlmacen.DefaultView(dgModels.CurrentRow.Index).Row.Delete()
                    dtAlmacen.AcceptChanges()
                End If
                frm.Dispose()
            End If
            If dtAlmacen.Rows.Count = 0 Then Me.Close()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Imprime()
        lblAviso.Visible = True
        Me.Refresh()
        Try
            If dtAlmacen.Rows.Count > 0 Then
                ' Each entry is {report field, column, header, width, offset, integer code}. Each
                ' miPos call receives the previous entry's width, so Posicion runs 150, 1550,
                ' 2800, 3450, 4100, 4750, 5400, 6350, 6900. VC appears in the grid but not in this
                ' list.
                Dim arrValores As New ArrayList()
                Dim Posicion As Integer = 0
                arrValores.Add(New Object() {"campo14", "ID", "Lfd", 1350, miPos(Posicion, 100, 50), 1})
                arrValores.Add(New Object() {"campo1", "MODELO", "Mod", 1200, miPos(Posicion, 1350, 50), 1})
                arrValores.Add(New Object() {"campo3", "BASE", "B", 600, miPos(Posicion, 1200, 50), 3})
                arrValores.Add(New Object() {"campo4", "ALTURA", "H", 600, miPos(Posicion, 600, 50), 3})
                arrValores.Add(New Object() {"campo5", "LONGITUD", "L", 600, miPos(Posicion, 600, 50), 3})
                arrValores.Add(New Object() {"campo6", "DIAMETRO", "NW", 600, miPos(Posicion, 600, 50), 3})
                arrValores.Add(New Object() {"campo8", "VZU", "Vzu", 900, miPos(Posicion, 600, 50), 3})
                arrValores.Add(New Object() {"campo9", "APT", "Δpt", 500, miPos(Posicion, 900, 50), 3})
                arrValores.Add(New Object() {"campo10", "LWA", "Lwa", 500, miPos(Posicion, 500, 50), 3})
                ImprimeReportViewer(dtAlmacen, arrValores, miTitulo.Text, eResourceCatalogo.ListadoSd, _reportViewerSd)
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try
    End Sub
    Private Sub ImprimeReportViewer(ByVal dt As DataTable, ByVal valores As ArrayList,
                           ByVal mTitulo As String, ByVal report As eResourceCatalogo,
                           ByVal form As frmReportViewer)

        Try
            ' The passed viewer is ByVal, so the new viewer created below is kept in
            ' _reportViewerSd instead of the caller's variable.
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            ' A new viewer is made on every print. The table and valores go through
            ' ReportManagerWinObtConfiguration twice: once for the data source, named dsDifusor,
            ' and once for the report parameters.
            form = New frmReportViewer
            _reportViewerSd = form
            _rptSd = New ReportManagerWinObt() With {.LocalReport = form.ReportViewer.LocalReport} _
                           .WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.Assembly(eAssembly.ReportingCatalogoV001), ReportManagerOptionsCatalogo.Resource(report)) _
                           .WithReportDataSources(New List(Of ReportDSource) From {
                                New ReportDSource() With {.DataSource = ReportManagerWinObtConfiguration.LimpiaTabla(dt, valores), .DataSetName = "dsDifusor"}
                            }) _
                           .WithReportParameters(ReportManagerWinObtConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))) _
                           .WithEnableExternalImages() _
                           .CreateReport()
            ' The report opens in page layout. Show is non-modal, so the store form stays usable
            ' while the report is open.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Title (the label text when titulo is empty), the short date, the page and date captions from
    ''' a copy of the language text table, and the version line. First throws when a caption row is
    ''' missing, and the caller's catch reports it.
    ''' </summary>
    Function LoadParameters(ByVal titulo As String) As Dictionary(Of String, String)
        Dim dt As DataTable = New clsIdiomas(idioma, "texto").getListadoDT.Copy

        If String.IsNullOrEmpty(titulo) Then
            titulo = miTitulo.Text
        End If
        Dim prmReport As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
                           {"Titulo", titulo}
                           }
        prmReport.Add("Fecha", Date.Now.ToShortDateString)
        prmReport.Add("Pagina", dt.AsEnumerable.Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").First.Item("texto"))
        prmReport.Add("tFecha", dt.AsEnumerable.Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").First.Item("texto"))
        prmReport.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(version) & ")")
        Return prmReport
    End Function

    ''' <summary>
    ''' Adds ancho and separa to posicion in place and returns the sum. Imprime passes the previous
    ''' column's width, so each call yields the next start offset; for example, 150 with ancho 1350
    ''' gives 1550.
    ''' </summary>
    Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional ByVal separa As Integer = 50) As Integer
        posicion += ancho + separa
        Return posicion
    End Function

    Private Sub frmAlmacen_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' The prompt appears only while the list has rows. Clearing acts on the caller's table.
        If dtAlmacen.Rows.Count > 0 Then
            ' Closed cannot be cancelled, so the answer only decides whether the caller's rows are
            ' cleared and committed.
            Dim frm As New controles.frmAvisoNw(SacaError("107", textosTB), "Exit", 2)
            frm.ShowDialog()
            If frm.DialogResult = DialogResult.Yes Then
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            frm.Dispose()
        End If
    End Sub

End Class
