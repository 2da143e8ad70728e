Option Compare Text

Imports belvovia.datos.Excepcion
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Win

''' <summary>
''' Data sheet of one valve result line: code, text and the calculated values, with copy and print.
''' </summary>
Public Class frmFichaValvulasOct
    Inherits belvovia.controles.frmBaseA
    Implements IReportViewerReference

    ''' <summary>
    ''' Translated texts for this form. It is built in Load after Name is fixed, then read twice by
    ''' CargarIdiomas.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' The valve line on show. CARGAmodelo displays it and LoadProduct copies it into the report
    ''' data, and both read it without a Nothing check.
    ''' </summary>
    Protected miReg As DataRow
    Protected miFam As String
    ''' <summary>
    ''' Language code taken from idioma when the form is constructed.
    ''' </summary>
    Private _idioma As String = idioma
    ''' <summary>
    ''' Empty until the first print. After that it is the single report window, which later prints
    ''' only bring forward.
    ''' </summary>
    Private _reportViewer As frmReportViewer

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to New() so the designer controls exist before the row and family are kept.
    ''' </summary>
    Public Sub New(ByRef l As DataRow, ByVal familia As String)
        Me.New()
        If l Is Nothing Then
            Me.Close()
        End If
        Me.miReg = l
        Me.miFam = familia
    End Sub

    ''' <summary>
    ''' Lets IReportViewerReference read or replace the window. Replacing it with Nothing means the
    ''' next print builds the report again.
    ''' </summary>
    Protected Friend Property ReportViewer As frmReportViewer Implements IReportViewerReference.ReportViewer
        Get
            Return _reportViewer
        End Get
        Set(value As frmReportViewer)
            _reportViewer = value
        End Set
    End Property

    Private Sub frmMemoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set before clsIdiomas is created, because the translated texts are looked up by this form
        ' name.
        Me.Name = "frmFichaValvulasOct"
        idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        ' Comes after CargarIdiomas, so the row's code and text are the last values put into
        ' txtProducto and txtTexto during Load.
        CARGAmodelo(miReg)
        lblVersion.Text = "Prg Ver:" & version
        lblFecha.Text = Now.Date
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' textosTB must be filled before any print, because the report labels are read from
            ' it.
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            ' Errors are shown and swallowed, so Load still goes on to display the row.
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub cargaTextos()
        ' textosTB lives outside this class. Each call replaces it with the TEXTO group in the
        ' current language.
        textosTB = (New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, "TEXTO")).getListadoDT
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsPortapapeles"
                    ' The clipboard gets the pnPrint image that CaptureCuadro produces.
                    My.Computer.Clipboard.SetImage(CaptureCuadro(Me.pnPrint))
                Case "tsImprimir"
                    ImprimeReportViewer()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the code, the text and every value of the line, one field per grid row.
    ''' </summary>
    Sub CARGAmodelo(l As DataRow)
        Try
            ' A missing CODIGO or TEXTO column throws here, and the caller receives the error as
            ' objError.
            txtProducto.Text = l("CODIGO").ToString
            txtTexto.Text = l("TEXTO").ToString
            Dim valores As New DataTable
            valores.Columns.Add("CAMPO", GetType(String))
            valores.Columns.Add("VALOR", GetType(String))
            ' Every column except CODIGO and TEXTO that is not DBNull becomes one CAMPO/VALOR row.
            ' For example, DN = 80 gives the row DN, 80.
            For Each col As DataColumn In l.Table.Columns
                If col.ColumnName <> "CODIGO" AndAlso col.ColumnName <> "TEXTO" AndAlso Not IsDBNull(l(col)) Then
                    valores.Rows.Add(col.ColumnName, l(col).ToString)
                End If
            Next
            dgDatos.DataSource = valores
        Catch ex As clsError
            ' Application errors pass through unchanged. Anything else is wrapped in objError and
            ' thrown on.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Function LoadProduct() As List(Of Object)
        ' The schema-only clone plus ImportRow gives a one-row copy, so the label texts written
        ' next never reach miReg.
        Dim tabla As DataTable = miReg.Table.Clone
        tabla.ImportRow(miReg)
        ' The report shows the code and text as currently displayed, not the stored ones.
        tabla.Rows(0)("CODIGO") = txtProducto.Text
        tabla.Rows(0)("TEXTO") = txtTexto.Text
        ' The list holds one DataRowView, taken from the copy's DefaultView.
        Return tabla.DefaultView.Cast(Of Object).ToList
    End Function

    Private Sub ImprimeReportViewer()
        Try
            ' The report is built on the first print; later prints bring the same window forward.
            If IsNothing(Me._reportViewer) Then
                Me._reportViewer = New frmReportViewer(Me, Me.txtProducto.Text)
                ' The valve manager gets the viewer's LocalReport. The chain then sets the
                ' embedded report, parameters, the dsDATA source and external images, and
                ' CreateReport must come last.
                With CType(New BELVOVIA.Reports.Products.VAL.Win.ReportManagerWinVal() With {
                            .LocalReport = Me._reportViewer.ReportViewer.LocalReport
                          }, BELVOVIA.Reports.Win.IReportManagerWin)
                    .WithReportAsAssemblyEmbeddedResource(ReportManagerOptions.Assmebly(eAssembly.ReportingWebV001), ReportManagerOptions.Resource(eResource.Valvulas)) _
                    .WithReportParameters(New Dictionary(Of String, String) From {
                                              {"tTitulo", miTitulo.Text},
                                              {"tFecha", Date.Now.ToShortDateString},
                                              {"imageDIFUSOR", ""},
                                              {"lblEjecucion", IdiomaObj("rptEjecucion", textosTB)},
                                              {"lblObservaciones", IdiomaObj("rptObservaciones", textosTB)},
                                              {"lblResultado", IdiomaObj("rptResultado", textosTB)},
                                              {"lblPagina", IdiomaObj("rptPagina", textosTB)},
                                              {"lblFecha", IdiomaObj("rptFecha", textosTB)}
                                          }) _
                    .WithReportDataSources(New List(Of ReportDSource) From {
                                              New ReportDSource() With {.DataSource = LoadProduct(), .DataSetName = "dsDATA"}
                                          }) _
                    .WithEnableExternalImages() _
                    .CreateReport()
                End With
                ' The report is shown in page layout before the window opens.
                Me._reportViewer.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                Me._reportViewer.Show()
            Else
                Me._reportViewer.BringToFront()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
