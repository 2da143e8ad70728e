' Window that lists the stored rows handed in by a caller, lets the user delete rows and prints
' them through a report viewer. The caller's DataTable is kept by reference in dtAlmacen, so
' deleting rows or emptying the list also changes the caller's data. On load it fetches the
' localized texts, builds the grid columns from the MODELO of the first row and binds the table
' sorted by ID. The toolbar sends each click to deletion, printing or closing. Printing builds a
' column layout that follows the grid's model-dependent columns and passes it, with localized
' parameters, to a report manager that fills a new viewer window.
Option Compare Text

Imports belvovia.datos
Imports Microsoft.Reporting.WinForms
Imports belvovia.Reports
Imports belvovia.Reports.Options
Imports belvovia.Reports.Win

Public Class frmAlmacenBK

    ''' <summary>
    ''' Option Compare Text makes the = comparisons in this file case-insensitive, including the
    ''' lookups in LoadParameters. String.Equals and String.Contains, used for the model checks,
    ''' still compare case-sensitively.
    ''' </summary>
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Holds the same table object the caller passed in, not a copy, so any row removed here is
    ''' gone from the caller's table as well.
    ''' </summary>
    Protected dtAlmacen As New DataTable
    Protected bloqueo As Integer = 0
    Public miProducto As String
    ''' <summary>
    ''' Taken from the MODELO of the first row when the grid is built. Estilo and Imprime both
    ''' branch on it.
    ''' </summary>
    Protected _modelo As String = String.Empty

    'reportes
    Private _reportViewerDif As frmReportViewer
    ''' <summary>
    ''' The report manager for the viewer most recently opened. It is replaced on every print.
    ''' </summary>
    Private _rptDif As BELVOVIA.Reports.Catalogo.Manager.Comp.IReportManagerWinComp

    ''' <summary>
    ''' Me.New() runs InitializeComponent first, so the controls already exist before the caller's
    ''' table and values are stored.
    ''' </summary>
    Sub New(ByRef Almacen As DataTable, producto As String, Optional miBloqueo As Integer = 0)
        Me.New()
        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub
    Private Sub frmMemoria_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The name is set before clsIdiomas is built, because the name is passed as the group
        ' whose texts the form looks up.
        Me.Name = "frmAlmacenBK"
        idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)

        actDatos(dgModels, dtAlmacen)

    End Sub

    ''' <summary>
    ''' The order matters. cargaTextos fills the shared textosTB that SacaError reads below, and the
    ''' window caption is copied from miTitulo after translation but before miTitulo is overwritten
    ''' with the "tBK" text.
    ''' </summary>
    Private Sub CargarIdiomas()

        Try
            Me.cargaTextos()
            Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            Me.revisaTT(Me, Me.idiomaForm.getListadoDT)

            Me.Text = miTitulo.Text

            miTitulo.Text = Me.SacaError("tBK", controles.superFrm.textosTB)

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the shared textosTB with the "TEXTO" group in the current language. Every SacaError
    ''' call in this form reads message codes from it.
    ''' </summary>
    Sub cargaTextos()
        belvovia.controles.superFrm.textosTB = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, "TEXTO").getListadoDT
    End Sub

    ''' <summary>
    ''' The model is read from row 0 of dtAlmacen, not from the tabla argument. An empty table makes
    ''' that read throw, and the catch only shows the message, so the grid is left unbound.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)

        Try
            _modelo = dtAlmacen.Rows(0).Item("MODELO").ToString

            Call Estilo(dgw)

            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' Sorting is set on DefaultView, which the grid binds through. That is why
                    ' BorraLinea maps the grid's row index through DefaultView instead of Rows.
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
    ''' Clears and recreates every column on each call. The model branches here must stay in step
    ''' with the ones in Imprime, or the printed columns will differ from the ones on screen.
    ''' </summary>
    Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, Nothing, False)

        Dim colModelo As New controles.miCol(df, "MODELO", "", 40, False, controles.alin.centro, "", True, False, Nothing, "", False)

        ' Equals and Contains compare ordinally. Contains checks for a substring of the "@"-joined
        ' list, so a model matches when it is any part of that text.
        If _modelo.Equals("BSKRPR") OrElse _modelo.Equals("BSKRPREU") Then
            'pulgadas 
            If Not "BKAEN@BKPEN".Contains(_modelo) Then
                Dim colNW As New controles.miCol(df, "NW", "NW", 35, False, controles.alin.centro, "", True, False, Nothing, "", False)
            End If
        Else
            'dim en cm 
            If Not "BKAEN@BKPEN@BSK-EN".Contains(_modelo) Then
                Dim colD As New controles.miCol(df, "D", "NW", 35, False, controles.alin.centro, "", True, False, Nothing, "", False)
            End If

            If Not _modelo.Equals("BSK-RPR-EU") Then

                Dim colB As New controles.miCol(df, "B", "B", 35, False, controles.alin.centro, "", True, False, Nothing, "", False)
                Dim colH As New controles.miCol(df, "H", "H", 35, False, controles.alin.centro, "", True, False, Nothing, "", False)

            End If

        End If

        Dim colL As New controles.miCol(df, "L", "L", 40, False, controles.alin.centro, "", True, False, Nothing, "", False)

        Dim colArea As New controles.miCol(df, "AREA", "S", 40, False, controles.alin.derecha, "[m²]", True, False, Nothing, "", False)
        Dim colPeso As New controles.miCol(df, "PESO", "Kg", 40, False, controles.alin.derecha, "[Kg]", True, False, Nothing, "", False)
        Dim colVzu As New controles.miCol(df, "VZU", "Vzu", 45, False, controles.alin.derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim colVs As New controles.miCol(df, "VS", "Vstirn", 45, False, controles.alin.derecha, "[m/s]", True, False, Nothing, "", False)
        Dim colAp As New controles.miCol(df, "AP", "Δpts", 45, False, controles.alin.derecha, "[Pa]", True, False, Nothing, "", False)
        Dim colLwaStr As New controles.miCol(df, "LWAstr", "Lwa[st]", 45, False, controles.alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
        Dim colLwaAb As New controles.miCol(df, "LWAab", "Lwa[ab]", 45, False, controles.alin.derecha, "[dB(A)]", True, False, Nothing, "", False)

        ' Column widths are fitted to the panel width less 15.
        df.reCol(Panel2.Width - 15)

    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked

        Try
            Select Case e.ClickedItem.Name
                Case "tsBorrar"

                    BorraLinea()

                Case "tsImprimir"

                    Imprime()

                Case "tsSalir"

                    Me.Close()

            End Select

        Catch ex As Exception
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' CurrentRow is Nothing when the grid has no rows. Reading Index then throws, and the general
    ''' handler reports the error.
    ''' </summary>
    Private Sub BorraLinea()

        Try
            If dgModels.CurrentRow.Index >= 0 Then
                Dim frmAvisoNw As New controles.frmAvisoNw(Me.SacaError("104", controles.superFrm.textosTB) & dtAlmacen.DefaultView.Item(dgModels.CurrentRow.Index).Row("LINEA").ToString, "Borrar", 1, 1, Nothing)
                frmAvisoNw.ShowDialog()
                If frmAvisoNw.DialogResult = DialogResult.Yes Then
                    ' The row is reached through DefaultView because the grid shows the ID-sorted
                    ' view. Calling AcceptChanges right after Delete removes the row at once
                    ' instead of leaving it marked as deleted.
                    dtAlmacen.DefaultView.Item(dgModels.CurrentRow.Index).Row.Delete()
                    dtAlmacen.AcceptChanges()
                End If
                frmAvisoNw.Dispose()
            End If

            ' Deleting the last row closes the form. The Closed handler then finds no rows and
            ' shows no prompt.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The notice is made visible and Refresh forces it to paint before the report work starts.
    ''' Finally hides it again on success or on error.
    ''' </summary>
    Private Sub Imprime()
        lblAviso.Visible = True
        Refresh()

        Try
            If dtAlmacen.Rows.Count > 0 Then
                ' Each entry holds a report field name, a data column, a header text, a width, an
                ' X position and a trailing number. The whole list goes to both LimpiaTabla and
                ' CreaParametros.
                Dim _valores As New ArrayList

                Dim size As Integer = 600
                Dim espacio As Integer = 0

                _valores.Add({"campo1", "MODELO", "Model", 1300, 800, 1})

                If _modelo.Equals("BSKRPR") OrElse _modelo.Equals("BSKRPREU") Then
                    If Not "BKAEN@BKPEN".Contains(_modelo) Then
                        _valores.Add({"campo2", "NW", "NW", 600, 2100, 2})
                    End If
                Else
                    If Not "BKAEN@BKPEN@BSK-EN".Contains(_modelo) Then
                        _valores.Add({"campo2", "D", "NW", 600, 2100, 2})
                    End If

                    If Not _modelo.Equals("BSK-RPR-EU") Then

                        _valores.Add({"campo3", "B", "B", 600, 2800, 3})
                        _valores.Add({"campo4", "H", "H", 600, 3500, 3})
                    End If

                End If
                _valores.Add({"campo5", "L", "L", 600, 4200, 3})

                _valores.Add({"campo7", "AREA", "S(m²)", 700, 6000, 3})
                _valores.Add({"campo8", "PESO", "Kg.", 700, 6800, 3})
                _valores.Add({"campo10", "VZU", "Vzu", 1000, 9000, 3})
                _valores.Add({"campo11", "VS", "Vstirn", 700, 10100, 3})
                _valores.Add({"campo12", "AP", "∆pts", 700, 10900, 3})

                ' Each band of octave columns starts at a fixed 8625. A literal passed ByRef is
                ' not written back, so espacio only advances through the miPos(espacio, size)
                ' calls.
                _valores.Add({"f63str", "f63str", "f63", size, miPos(8625, 0, 0), 3})
                _valores.Add({"f125str", "f125str", "f125", size, miPos(espacio, size), 3})
                _valores.Add({"f250str", "f250str", "f250", size, miPos(espacio, size), 3})
                _valores.Add({"f500str", "f500str", "f500", size, miPos(espacio, size), 3})
                _valores.Add({"f1000str", "f1000str", "f1K", size, miPos(espacio, size), 3})
                _valores.Add({"f2000str", "f2000str", "f2K", size, miPos(espacio, size), 3})
                _valores.Add({"f4000str", "f4000str", "f4K", size, miPos(espacio, size), 3})
                _valores.Add({"f8000str", "f8000str", "f8K", size, miPos(espacio, size), 3})
                _valores.Add({"LWAstr", "LWAstr", "Lwa[ST]", size, miPos(espacio, size), 3})

                _valores.Add({"f63ab", "f63ab", "f63", size, miPos(8625, 0, 0), 3})
                _valores.Add({"f125ab", "f125ab", "f125", size, miPos(espacio, size), 3})
                _valores.Add({"f250ab", "f250ab", "f250", size, miPos(espacio, size), 3})
                _valores.Add({"f500ab", "f500ab", "f500", size, miPos(espacio, size), 3})
                _valores.Add({"f1000ab", "f1000ab", "f1K", size, miPos(espacio, size), 3})
                _valores.Add({"f2000ab", "f2000ab", "f2K", size, miPos(espacio, size), 3})
                _valores.Add({"f4000ab", "f4000ab", "f4K", size, miPos(espacio, size), 3})
                _valores.Add({"f8000ab", "f8000ab", "f8K", size, miPos(espacio, size), 3})
                _valores.Add({"LWAab", "LWAab", "Lwa[AB]", size, miPos(espacio, size), 3})

                ImprimeReportViewer(dtAlmacen, _valores, miTitulo.Text, Reports.Enums.eResourceCatalogo.ListadoComp, _reportViewerDif)
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' form arrives by value, so the viewer opened here is saved in _reportViewerDif. The next
    ''' print can then close and dispose this one before opening a new one.
    ''' </summary>
    Private Sub ImprimeReportViewer(
                                   dt As DataTable,
                                   valores As ArrayList, mTitulo As String,
                                   report As Reports.Enums.eResourceCatalogo,
                                   form As frmReportViewer
                                   )
        Try
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If

            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerDif = form

            ' The report definition is loaded from the catalogue assembly as an embedded resource.
            ' Its single data source must be named "dsCompuerta", and the data table and
            ' parameters are both derived from the same valores layout.
            _rptDif = New BELVOVIA.Reports.Catalogo.Manager.Comp.ReportManagerWinComp() With {
                .LocalReport = form.ReportViewer.LocalReport
            }.WithReportAsAssemblyEmbeddedResource(
                ReportManagerOptionsCatalogo.Assembly(Reports.Enums.eAssembly.ReportingCatalogoV001), ReportManagerOptionsCatalogo.Resource(report)
            ).WithReportDataSources(New List(Of Reports.Common.ReportDSource) From {
                New Reports.Common.ReportDSource With {
                    .DataSource = BELVOVIA.Reports.Catalogo.Manager.Comp.ReportManagerWindCompConfiguration.LimpiaTabla(dt, valores),
                    .DataSetName = "dsCompuerta"
                }
            }).WithReportParameters(
                BELVOVIA.Reports.Catalogo.Manager.Comp.ReportManagerWindCompConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))
            ).WithEnableExternalImages().CreateReport()

            ' The viewer is switched to print layout before it is shown, so the report opens as
            ' paged output.
            form.ReportViewer.SetDisplayMode(DisplayMode.PrintLayout)
            form.Show()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Each First call throws InvalidOperationException when a key is missing from the "texto"
    ''' group. Callers inside ImprimeReportViewer report that through their general handler. Because
    ''' of Option Compare Text, the "obj" keys match regardless of case.
    ''' </summary>
    Public Function LoadParameters(titulo As String) As Dictionary(Of String, String)

        Dim textos As DataTable = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, "texto").getListadoDT.Copy

        ' An empty or Nothing title falls back to the text currently shown in miTitulo.
        If String.IsNullOrEmpty(titulo) Then
            titulo = Me.miTitulo.Text
        End If

        Dim parameters As New Dictionary(Of String, String) From {
                {"Titulo", titulo}
            }

        parameters.Add("RFlujo", (textos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "Rflujo").First)("texto"))
        parameters.Add("RRadiado", (textos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "Rradiado").First)("texto"))

        parameters.Add("Fecha", Date.Now.ToShortDateString)

        parameters.Add("Pagina", (textos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").First)("texto"))
        parameters.Add("tFecha", (textos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").First)("texto"))
        parameters.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(belvovia.controles.superFrm.version) & ")")

        Return parameters

    End Function

    ''' <summary>
    ''' Adds the width and the gap to posicion, writes the sum back through ByRef and returns it.
    ''' For example, with espacio at 0, miPos(espacio, 600) returns 650 and leaves espacio at 650,
    ''' and the next call gives 1300.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ancho As Integer, Optional separa As Integer = 50) As Integer
        posicion += ancho + separa
        Return posicion
    End Function

    Private Sub frmAlmacen_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        If dtAlmacen.Rows.Count > 0 Then
            ' The prompt is shown on close while the list has rows. Answering Yes empties the
            ' caller's table as well.
            Dim frmAvisoNw As New controles.frmAvisoNw(Me.SacaError("107", controles.superFrm.textosTB), "Exit", 2, 1, Nothing)
            frmAvisoNw.ShowDialog()
            If frmAvisoNw.DialogResult = DialogResult.Yes Then

                ' Clear followed by AcceptChanges leaves the caller's table with no rows and no
                ' pending changes.
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()

            End If
            frmAvisoNw.Dispose()
        End If
    End Sub

End Class
