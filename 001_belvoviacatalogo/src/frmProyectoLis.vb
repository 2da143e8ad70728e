Imports Microsoft.Reporting.WinForms
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Win
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Catalogo.Manager.Proyecto

''' <summary>
''' Prints a project: header (Tables(0)) and lines (Tables(1)) of clsProyecto.llenaProyecto, in
''' one of three layouts (ProyectoA, ProyectoB, ProyectoTec) chosen on the tool strip.
''' </summary>
Public Class frmProyectoLis
    Inherits belvovia.controles.frmBase

    Private cabecera As String
    Private dsProyecto As DataSet
    Private miDic As New clases.clsDicio(idioma, "")

    Public Sub New(ByVal cabecera As String, ByVal ds As DataSet)
        MyBase.New(False)
        InitializeComponent()
        Me.cabecera = cabecera
        Me.dsProyecto = ds
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            revisaIdioma(Me, New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name).getListadoDT)
            Me.Text = miTitulo.Text
            ' The columns that llenaProyecto leaves for the caller: the header is printed, and each
            ' line carries its code, short text and technical text.
            For Each fila As DataRow In dsProyecto.Tables(0).Rows
                fila("CABECERA") = True
            Next
            For Each fila As DataRow In dsProyecto.Tables(1).Rows
                fila("Codigo") = fila("Articulo")
                fila("TextoCorto") = fila("Descripcion")
                fila("TextoLargo") = forProductos.leeXMl(fila("tecnico").ToString, fila("Grupo").ToString, miDic)
            Next
            Muestra(eResourceCatalogo.ProyectoA)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub ts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsProyectoA.Click, tsProyectoB.Click, tsProyectoTec.Click
        Try
            ' Each button is named ts and the layout it shows.
            Muestra(CType([Enum].Parse(GetType(eResourceCatalogo), CType(sender, ToolStripButton).Name.Substring(2)), eResourceCatalogo))
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Muestra(ByVal informe As eResourceCatalogo)
        ' The viewer keeps the sources of the layout shown before.
        ReportViewer.LocalReport.DataSources.Clear()
        Dim parametros As New Dictionary(Of String, String) From {
            {"Titulo", cabecera},
            {"Fecha", Date.Now.ToShortDateString},
            {"Pagina", SacaError("rptProPagina", textosTB)},
            {"tFecha", SacaError("rptProFecha", textosTB)},
            {"Version", Application.ProductVersion}
        }
        Dim rpt As New ReportManagerWinProyecto() With {.LocalReport = ReportViewer.LocalReport}
        rpt.WithReportAsAssemblyEmbeddedResource(
            ReportManagerOptionsCatalogo.Assembly(eAssembly.ReportingCatalogoV001), ReportManagerOptionsCatalogo.Resource(informe)
        ).WithReportDataSources(New List(Of ReportDataTableSource) From {
            New ReportDataTableSource With {.DataSetName = "dsProyecto", .DataSource = dsProyecto.Tables(0)},
            New ReportDataTableSource With {.DataSetName = "dsLineas", .DataSource = dsProyecto.Tables(1)}
        }).WithReportParameters(parametros)
        rpt.CreateReport()
        ReportViewer.SetDisplayMode(DisplayMode.PrintLayout)
        ReportViewer.RefreshReport()
    End Sub
End Class
