' Shows a list of fan-performance records in a styled grid, lets the user delete rows or print
' them as a report, and hands the list back to the calling form on close. The caller passes the
' list through the constructor, and the load handler then loads translated texts and binds the
' grid. Edits in the grid reach the list because the binding wraps it rather than copying it. Text
' comparison is case-insensitive, which affects the menu dispatch and the language-table lookups.
Option Compare Text
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports System.Data.SqlClient
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Catalogo.Manager.Lw.Nbs
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Nbs
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.paramRPT
Imports System.ComponentModel
Imports BELVOVIA.Reports.Win
Partial Public Class frmAlmacenNBS
    Inherits frmBaseA

    ''' <summary>
    ''' Viewer opened by the last print; the next print closes and disposes it before creating a new
    ''' one.
    ''' </summary>
    Private _reportViewerNBS As frmReportViewer
    Private _rptNbs As IReportManagerWinNbs


    ''' <summary>
    ''' Chains to the parameterless constructor first, so InitializeComponent has built the controls
    ''' before the fields are set.
    ''' </summary>
    Public Sub New(ByRef alma As List(Of ListadoNbsDTO), ByVal producto As String, Optional miBloqueo As Integer = 0)
        Me.New()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Almacen = alma
        miProducto = producto
        bloqueo = miBloqueo
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub


    Protected cosas As New clsCosas
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)

    ''' <summary>
    ''' Almacen is the list shown in the grid and later returned to FrmNBS.
    ''' </summary>
    Protected idiomaForm As clsIdiomas, Almacen As List(Of ListadoNbsDTO), bloqueo As Integer = 0

    Public miProducto As String
    ''' <summary>
    ''' Must be assigned by the caller before this form closes, because the Closed handler writes to
    ''' it.
    ''' </summary>
    Public FrmNBS As frmNBS

    Protected Sub actDatos(dgw As miDGW)


        Try

            Estilo(dgw)
            ' Sorting by ID replaces Almacen with a new sorted list, so from here on it is no
            ' longer the caller's list object.
            If Not IsNothing(Almacen) AndAlso Almacen.Count > 0 Then Almacen = Almacen.OrderBy(Function(x) x.ID).ToList()

            ' BindingList wraps Almacen instead of copying it, so rows removed from the grid are
            ' also removed from Almacen. If Almacen is Nothing, the constructor throws and the
            ' catch below shows the message.
            Dim auxSource = New BindingSource(New BindingList(Of ListadoNbsDTO)(Almacen), Nothing)
            dgw.DataSource = auxSource

            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Public Sub Estilo(ByRef df As miDGW)
        ' Columns are cleared and rebuilt on every call, so the grid is restyled from scratch
        ' before binding.
        df.Columns.Clear()

        df.colorBelvovia = True
        df.miStilo(True, True, Nothing, False)

        ' Each miCol receives the grid as its first argument, and the local variables are never
        ' read again. Creating the column is the whole effect.
        Dim colId As New miCol(df, "ID", "Lfd", 35, True, alin.Centro, "", True, False, Nothing, "", False)
        Dim colCodigo As New miCol(df, "CODIGOGRID", "Mod", 86, False, alin.Izquierda, "", True, False, Nothing, "", False)
        Dim colVelocidad As New miCol(df, "VELOCIDAD", "v", 20, False, alin.Izquierda, "", True, False, Nothing, "", False)
        Dim colVzu As New miCol(df, "VZU", "VL", 25, False, alin.Izquierda, "[m³/h]", True, False, Nothing, "", False)
        Dim colPs As New miCol(df, "PS", "ps", 25, False, alin.Izquierda, "[Pa]", True, False, Nothing, "", False)
        Dim colPotencia As New miCol(df, "POTENCIA", "W", 25, False, alin.Izquierda, "[W]", True, False, Nothing, "", False)
        Dim colSfp As New miCol(df, "SFP", "SFP", 30, False, alin.Izquierda, "[kW/(m³/s)]", True, False, Nothing, "N3", False)
        Dim colLwa As New miCol(df, "LWA", "Lwa", 35, False, alin.Izquierda, "[dB(A)]", True, False, Nothing, "", False)

        ' Columns ending in _K are drawn in blue and those ending in _H in red, giving two groups
        ' with the same measures.
        Dim colTw1Frio As New miCol(df, "TW1_K", "tW1", 30, False, alin.Izquierda, "[°C]", True, False, Color.Blue, "N1", False)
        Dim colTw2Frio As New miCol(df, "TW2_K", "tW2", 30, False, alin.Izquierda, "[°C]", True, False, Color.Blue, "N1", False)
        Dim colTrFrio As New miCol(df, "TR_K", "TR", 25, False, alin.Izquierda, "[%]", True, False, Color.Blue, "", False)
        Dim colHrFrio As New miCol(df, "HR_K", "HR", 25, False, alin.Izquierda, "[%]", True, False, Color.Blue, "", False)

        Dim colVwFrio As New miCol(df, "VW_K", "VW", 28, False, alin.Izquierda, "[l/h]", True, False, Color.Blue, "", False)
        Dim colQtFrio As New miCol(df, "QT_K", " QT", 30, False, alin.Izquierda, "[kW]", True, False, Color.Blue, "N2", False)
        Dim colQsFrio As New miCol(df, "QS_K", " QS", 30, False, alin.Izquierda, "[kW]", True, False, Color.Blue, "N2", False)
        Dim colPawFrio As New miCol(df, "PAW_K", "∆pW", 35, False, alin.Izquierda, "[kPa]", True, False, Color.Blue, "N1", False)
        Dim colTl2Frio As New miCol(df, "TL2_K", "tL2", 30, False, alin.Izquierda, "[°C]", True, False, Color.Blue, "N1", False)
        Dim colHr2Frio As New miCol(df, "HR2_K", "HR2", 35, False, alin.Izquierda, "[%]", True, False, Color.Blue, "", False)

        Dim colTw1Calor As New miCol(df, "TW1_H", "tW1", 30, False, alin.Izquierda, "[°C]", True, False, Color.Red, "N1", False)
        Dim colTw2Calor As New miCol(df, "TW2_H", "tW2", 30, False, alin.Izquierda, "[°C]", True, False, Color.Red, "N1", False)
        Dim colTrCalor As New miCol(df, "TR_H", "TR", 25, False, alin.Izquierda, "[%]", True, False, Color.Red, "", False)
        Dim colHrCalor As New miCol(df, "HR_H", "HR", 25, False, alin.Izquierda, "[%]", True, False, Color.Red, "", False)
        Dim colVwCalor As New miCol(df, "VW_H", "VW", 28, False, alin.Izquierda, "[l/h]", True, False, Color.Red, "", False)
        Dim colQtCalor As New miCol(df, "QT_H", " QT", 28, False, alin.Izquierda, "[kW]", True, False, Color.Red, "N2", False)
        Dim colPawCalor As New miCol(df, "PAW_H", "∆pW", 35, False, alin.Izquierda, "[kPa]", True, False, Color.Red, "N1", False)
        Dim colTl2Calor As New miCol(df, "TL2_H", "tL2", 30, False, alin.Izquierda, "[°C]", True, False, Color.Red, "N1", False)
        Dim colHr2Calor As New miCol(df, "HR2_H", "HR2", 35, False, alin.Izquierda, "[%]", True, False, Color.Red, "", False)

        ' Called after all columns exist, with the panel width less a 15-pixel margin.
        df.reCol(Panel2.Width - 15)

    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Dispatches on the item's Name. Unmatched names fall through silently, and exceptions
            ' from any action go to the shared error dialog.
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
            msgError(objError)

        End Try

    End Sub

    Private Sub BorraLinea()
        Dim item As System.Windows.Forms.DataGridViewRow
        Try

            If Me.dgModels.CurrentRow.Index >= 0 Then
                ' The confirmation text is message 104 followed by the ID of the current row.
                Dim aviso = New frmAvisoNw(SacaError("104", superFrm.textosTB) & CType(Me.dgModels.CurrentRow.DataBoundItem, ListadoNbsDTO).ID, "Borrar", 1, 1, Nothing)
                aviso.ShowDialog()
                If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then

                    For Each item In Me.dgModels.SelectedRows
                        Me.dgModels.Rows.RemoveAt(item.Index)
                    Next
                End If
                aviso.Dispose()
            End If

            ' Deletions shrink Almacen through the binding, so emptying the grid closes the form
            ' and triggers the Closed handler.
            If Almacen.Count = 0 Then Me.Close()

        Catch err As clsError

            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Private Sub Imprime()
        ' The label is shown and the form repainted before the report is built, so the notice is
        ' visible while the UI thread is busy. Finally hides it again even if printing fails.
        lblAviso.Visible = True
        Me.Refresh()
        Try
            ' The 10 is converted to the report-resource enum that selects which embedded report
            ' definition is loaded. Nothing is printed for an empty list.
            If Almacen.Count > 0 Then ImprimeReportViewer(Almacen, miTitulo.Text, 10, _reportViewerNBS)

        Catch err As clsError
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try


    End Sub
    Private Sub ImprimeReportViewer(source As List(Of ListadoNbsDTO), mTitulo As String, report As BELVOVIA.Reports.Enums.eResourceCatalogo, form As frmReportViewer)
        Try

            If Not IsNothing(form) Then


                form.Close()
                form.Dispose()
            End If


            form = New frmReportViewer(Nothing, Nothing)
            ' Stored in the field so the next print can find and close this viewer.
            _reportViewerNBS = form

            ' Binds the report to the viewer's LocalReport and loads the definition from the
            ' catalogue reporting assembly. It supplies the list under the dataset name "dsNBS",
            ' adds the text parameters, and enables external images before the report is created.
            _rptNbs = New BELVOVIA.Reports.Catalogo.Manager.Lw.Nbs.ReportManagerWinNbs() With {
                                                        .LocalReport = form.ReportViewer.LocalReport
                                                    }.WithReportAsAssemblyEmbeddedResource(Options.ReportManagerOptionsCatalogo.Assembly(BELVOVIA.Reports.Enums.eAssembly.ReportingCatalogoV001), Options.ReportManagerOptionsCatalogo.Resource(report)).WithReportDataSources(New List(Of BELVOVIA.Reports.Common.ReportDSource) From {New BELVOVIA.Reports.Common.ReportDSource() With {
                                                                                                                                                                                                                                                         .DataSource = source,
                                                                                                                                                                                                                                                         .DataSetName = "dsNBS"
                                                                                                                                                                                                                                                     }}).WithReportParameters(LoadParameters(mTitulo)).WithEnableExternalImages().CreateReport()
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)


            ' Shown modelessly, so the user can keep working in this form while the report is
            ' open.
            form.Show()
        Catch err As clsError
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    Public Function LoadParameters(ByVal titulo As String) As Dictionary(Of String, String)
        ' Copies the "texto" language table and looks up each label by its obj column. First
        ' throws if a key is missing, and the callers' catch blocks report that failure.
        Dim auxidioma = New clsIdiomas(superFrm.idioma, "texto").getListadoDT().Copy()
        ' An empty or Nothing title falls back to the form's heading text.
        If String.IsNullOrEmpty(titulo) Then titulo = miTitulo.Text
        Dim reportParameters = New Dictionary(Of String, String) From {
                {"Titulo", titulo},
                {"Frio", auxidioma.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "Frio").First()("texto")},
                {"Calor", auxidioma.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "Calor").First()("texto")},
                {"Fecha", Date.Now.ToShortDateString()},
                {"Pagina", auxidioma.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").First()("texto")},
                {"tFecha", auxidioma.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").First()("texto")},
                {"Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(superFrm.version) & ")"}
                }

        Return reportParameters
    End Function
    ''' <summary>
    ''' Advances the caller's position by width plus gap, because the parameter is ByRef, and
    ''' returns the new value. For example, posicion 100 with ancho 30 and the default gap gives
    ''' 180.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ancho As Integer, Optional separa As Integer = 50) As Integer
        posicion += ancho + separa
        Return posicion
    End Function


    Private Sub frmMemoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The name is changed before clsIdiomas is created, so translations are loaded for
        ' "frmAlmacenX" regardless of the designer name.
        Me.Name = "frmAlmacenX"
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        ' Binding happens last, after the texts are loaded.
        actDatos(dgModels)

    End Sub

    Private Sub frmAlmacen_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If Almacen.Count >= 0 Then
            Dim aviso = New belvovia.controles.frmAvisoNw(SacaError("107", superFrm.textosTB), "Exit", 2, 1, Nothing)

            ' The list is handed back before the question is asked. Answering Yes clears that same
            ' list, which is now FrmNBS.AlmacenNBS.
            FrmNBS.AlmacenNBS = Almacen
            aviso.ShowDialog()
            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then FrmNBS.AlmacenNBS.Clear()
            aviso.Dispose()
        End If
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' Must run first, because SacaError below reads superFrm.textosTB.
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT())
            revisaTT(Me, idiomaForm.getListadoDT())
            ' The caption takes miTitulo's text after translation but before miTitulo is
            ' overwritten with the tNBS text, so the caption and the heading can differ.
            Me.Text = miTitulo.Text
            miTitulo.Text = SacaError("tNBS", superFrm.textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex

            msgError(objError)
        End Try
    End Sub
    Public Sub cargaTextos()
        ' Reloads the shared TEXTO table for the current language on the global form, replacing
        ' what other forms read from it.
        superFrm.textosTB = New clsIdiomas(superFrm.idioma, "TEXTO").getListadoDT()
    End Sub
End Class
