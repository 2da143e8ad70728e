' Lists result items held as ListadoCslDTO objects in a BindingList, with delete, print and exit,
' following the same steps as the table-based store forms but with no DataTable. The grid binds
' straight to the list, and the report receives a copy of it as its data source. The caller's list
' is kept by reference, so removals and the clear on exit change the caller's data. Load runs the
' text setup first, then styles and binds the grid. Each print closes the previous viewer before
' opening a new one.
Option Compare Text

Imports System.ComponentModel
Imports belvovia.catalogo.CargaArchivos
Imports belvovia.catalogo.cosas
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Reports.Win

''' <summary>
''' The store of slim-cassette (CULTRASL) results, after frmAlmacenCTT: list, delete, print.
''' </summary>
Public Class frmAlmacenCSL
    Inherits frmBaseA

    ''' <summary>
    ''' The viewer from the last print. ImprimeReportViewer replaces it, and the next print closes
    ''' it first.
    ''' </summary>
    Private _reportViewerCsl As frmReportViewer
    Private _rptCsl As BELVOVIA.Reports.Catalogo.Manager.Lw.Csl.IReportManagerWinCsl

    Protected cosas As New clsCosas
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)

    Protected idiomaForm As clsIdiomas

    ''' <summary>
    ''' The caller's list, bound directly to dgModels. Load, delete, print and close all call
    ''' members on it, so it must be set by the parameterised constructor before the form loads.
    ''' </summary>
    Protected Almacen As BindingList(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO)
    Protected bloqueo As Integer = 0
    Public miProducto As String

    Public Sub New(ByRef almacen As BindingList(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO), ByVal producto As String, Optional ByVal miBloqueo As Integer = 0)
        Me.New()
        Me.Almacen = almacen
        Me.miProducto = producto
        Me.bloqueo = miBloqueo
    End Sub
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Unlike the DataTable forms, no sort is applied, so items appear in list order.
    ''' </summary>
    Protected Sub actDatos(dgw As miDGW, alm As BindingList(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO))

        Try
            Call Estilo(dgw)
            dgw.DataSource = alm
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' ID comes first as Lfd, then three header-less columns for FAMILIA, GAMA and ALTO, then
    ''' voltage, VZU in percent and in m³/h, power and LWA. The same six measures then appear twice:
    ''' the _K set in blue and the _H set in red. N0, N1 and N2 are standard numeric format strings.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(True, True, Nothing, False)

        Dim colId As New miCol(df, "ID", "Lfd", 35, True, alin.centro, "", True, False, Nothing, "", False)
        Dim colFamilia As New miCol(df, "FAMILIA", "", 20, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colGama As New miCol(df, "GAMA", "", 10, True, alin.derecha, "", True, True, Nothing, "", False)
        Dim colAlto As New miCol(df, "ALTO", "", 25, True, alin.derecha, "", True, True, Nothing, "", False)
        Dim colVelocidad As New miCol(df, "VOLTIOS", "V", 30, True, alin.izquierda, "[V]", True, False, Nothing, "N1", False)

        Dim colVZUtpc As New miCol(df, "VZUtpc", "%VL", 20, True, alin.izquierda, "[%]", True, False, Nothing, "N0", False)
        Dim colVZU As New miCol(df, "VZU", "VL", 30, True, alin.izquierda, "[m³/h]", True, False, Nothing, "N0", False)

        Dim colConsumo As New miCol(df, "Consumo", "W", 20, True, alin.izquierda, "[W]", True, False, Nothing, "N0", False)
        Dim colLWA As New miCol(df, "LWA", "LWA", 30, True, alin.izquierda, "[dB(A)]", True, False, Nothing, "N0", False)

        Dim colQTTK As New miCol(df, "QTT_K", "QT", 30, False, alin.izquierda, "[kW]", True, False, Color.Blue, "N2", False)
        Dim colVWK As New miCol(df, "VW_K", "VW", 30, False, alin.izquierda, "[l/h]", True, False, Color.Blue, "", False)
        Dim colPAWK As New miCol(df, "PAW_K", "∆pW", 30, False, alin.izquierda, "[kPa]", True, False, Color.Blue, "N1", False)
        Dim colTW2K As New miCol(df, "TW2_K", "TW2", 30, False, alin.izquierda, "[°C]", True, False, Color.Blue, "N1", False)
        Dim colTL2K As New miCol(df, "TL2_K", "TL2", 30, False, alin.izquierda, "[°C]", True, False, Color.Blue, "N1", False)
        Dim colHR2K As New miCol(df, "HR2_K", "HR2", 30, False, alin.izquierda, "[%]", True, False, Color.Blue, "", False)
        Dim colQTTH As New miCol(df, "QTT_H", " QT", 30, False, alin.izquierda, "[kW]", True, False, Color.Red, "N2", False)
        Dim colVWH As New miCol(df, "VW_H", "VW", 30, False, alin.izquierda, "[l/h]", True, False, Color.Red, "", False)
        Dim colPAWH As New miCol(df, "PAW_H", "∆pW", 30, False, alin.izquierda, "[kPa]", True, False, Color.Red, "N1", False)
        Dim colTW2H As New miCol(df, "TW2_H", "tW2", 30, False, alin.izquierda, "[°C]", True, False, Color.Red, "N1", False)
        Dim colTL2H As New miCol(df, "TL2_H", "tL2", 30, False, alin.izquierda, "[°C]", True, False, Color.Red, "N1", False)
        Dim colHR2H As New miCol(df, "HR2_H", "HR2", 23, False, alin.izquierda, "[%]", True, False, Color.Red, "", False)

        df.reCol(Panel2.Width - 15)

    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Item names match regardless of case under Option Compare Text.
            Select Case e.ClickedItem.Name
                Case "tsBorrar"
                    Call BorraLinea()
                Case "tsImprimir"
                    Call Imprime()
                Case "tsSalir"
                    Me.Close()
            End Select

        Catch ex As Exception
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub BorraLinea()

        Try

            ' The prompt names the current row's ID, read from its bound ListadoCslDTO, while Yes
            ' removes each selected grid row. Removal goes through the grid, and the count check
            ' afterwards reads Almacen. At zero items the form closes and the Closed prompt is
            ' skipped.
            If Me.dgModels.CurrentRow.Index >= 0 Then
                Dim forma As New frmAvisoNw(Me.SacaError("104", superFrm.textosTB) & CType(dgModels.CurrentRow.DataBoundItem, BELVOVIA.Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO).ID,
                                                    "Borrar", 1, 1, Nothing)
                With forma
                    .ShowDialog()
                    If .DialogResult = Windows.Forms.DialogResult.Yes Then
                        For Each miDr As DataGridViewRow In Me.dgModels.SelectedRows
                            Me.dgModels.Rows.RemoveAt(miDr.Index)

                        Next
                    End If
                    .Dispose()
                End With
            End If
            If Almacen.Count = 0 Then
                Me.Close()
            End If
        Catch clsEx As clsError
            Me.msgError(clsEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Prints only when the list has items. ToList hands the report a separate list, so later
    ''' deletions do not change what the viewer was given.
    ''' </summary>
    Private Sub Imprime()
        lblAviso.Visible = True
        Refresh()
        Try

            If Almacen.Count > 0 Then
                ImprimeReportViewer(Almacen.ToList, miTitulo.Text, BELVOVIA.Reports.Enums.eResourceCatalogo.ListadoCsl, _reportViewerCsl)

            End If
        Catch clsEx As clsError
            Me.msgError(clsEx)

        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)

        Finally
            lblAviso.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' There are no column descriptors or table preparation here. The DTO list itself is the data
    ''' source, and the parameters come straight from LoadParameters.
    ''' </summary>
    Private Sub ImprimeReportViewer(source As List(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO), mTitulo As String, report As BELVOVIA.Reports.Enums.eResourceCatalogo,
                                    form As frmReportViewer)
        Try
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerCsl = form

            ' The data set name "dsCSL" must match the data set declared in the embedded report,
            ' or the report gets no rows.
            _rptCsl = New BELVOVIA.Reports.Catalogo.Manager.Lw.Csl.ReportManagerWinCsl() With {.LocalReport = form.ReportViewer.LocalReport} _
                .WithReportAsAssemblyEmbeddedResource(BELVOVIA.Reports.Options.ReportManagerOptionsCatalogo.Assembly(BELVOVIA.Reports.Enums.eAssembly.ReportingCatalogoV001),
                                  BELVOVIA.Reports.Options.ReportManagerOptionsCatalogo.Resource.Item(report)) _
                .WithReportDataSources(
                                        New List(Of BELVOVIA.Reports.Common.ReportDSource) From
                      {
                        New BELVOVIA.Reports.Common.ReportDSource With _
                          {
                              .DataSource = source,
                              .DataSetName = "dsCSL"
                          }
                              }) _
                .WithReportParameters(LoadParameters(mTitulo)) _
                .WithEnableExternalImages() _
                .CreateReport()

            ' Page layout view, shown non-modally so the store form stays usable.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
        Catch clsEx As clsError
            Me.msgError(clsEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The same parameters as the table-based forms, plus the Frio and Calor captions. Every lookup
    ''' uses First, so a missing obj row throws inside the initialiser and the caller's catch
    ''' reports it. Under Option Compare Text the obj match ignores case.
    ''' </summary>
    Public Function LoadParameters(titulo As String) As Dictionary(Of String, String)
        Dim myTextos As DataTable = New clsIdiomas(superFrm.idioma, "texto").getListadoDT.Copy()

        If String.IsNullOrEmpty(titulo) Then titulo = miTitulo.Text

        Dim reportParameters As New Dictionary(Of String, String) From {
            {"Titulo", titulo},
            {"Frio", myTextos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "Frio").First()("texto")},
            {"Calor", myTextos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "Calor").First()("texto")},
            {"Fecha", Date.Now.ToShortDateString()},
            {"Pagina", myTextos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").First()("texto")},
            {"tFecha", myTextos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").First()("texto")},
            {"Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(superFrm.version) & ")"}
         }
        Return reportParameters
    End Function


    ''' <summary>
    ''' Running offset helper: posicion grows by ancho plus separa, and the new value is returned.
    ''' For example, 0 with ancho 300 gives 350.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ancho As Integer, Optional separa As Integer = 50) As Integer
        posicion += ancho + separa
        Return posicion
    End Function

    ''' <summary>
    ''' Name is set before clsIdiomas is built from it. CargarIdiomas fills superFrm.textosTB, which
    ''' the title and the prompts read, before the grid is bound.
    ''' </summary>
    Private Sub frmMemoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Name = "frmAlmacenX"
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
        Call CargarIdiomas()
        Me.Location = New Point(0, 0)
        actDatos(dgModels, Almacen)

    End Sub

    ''' <summary>
    ''' Runs after the form has closed, so it cannot cancel the close. Yes empties the caller's
    ''' BindingList; any other answer keeps the items.
    ''' </summary>
    Private Sub frmAlmacen_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        If Almacen.Count > 0 Then
            Dim dialog As New frmAvisoNw(Me.SacaError("107", superFrm.textosTB), "Exit", 2, 1, Nothing)
            With dialog
                .ShowDialog()
                If .DialogResult = Windows.Forms.DialogResult.Yes Then
                    Almacen.Clear()
                End If
                .Dispose()
            End With
        End If
    End Sub


    Private Sub CargarIdiomas()
        Try
            Call cargaTextos()
            Call Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Call Me.revisaTT(Me, idiomaForm.getListadoDT)
            ' Order matters: the caption takes the title loaded by revisaIdioma, then the title
            ' label is replaced with the "tCULTRASL" text.
            Me.Text = miTitulo.Text
            miTitulo.Text = Me.SacaError("tCULTRASL", superFrm.textosTB)

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the shared superFrm.textosTB with the TEXTO group for the current language.
    ''' SacaError reads messages 104 and 107 and the tCULTRASL title from this table.
    ''' </summary>
    Public Sub cargaTextos()
        superFrm.textosTB = New clsIdiomas(superFrm.idioma, "TEXTO").getListadoDT
    End Sub


End Class
