Option Compare Text

Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Win

''' <summary>
''' Data sheet of a grille line (KG, KGRR, IB-Q, IB-R, AL, PA, BSG, LK, DBBRR, WGA): the line's
''' code, text and calculated values, printed through the product report of its family. The
''' combi, mino and RF sheets are the same sheet with their own report and data object.
''' </summary>
Public Class frmFichaRejillaOctAK
    Inherits belvovia.controles.frmBaseA
    Implements IReportViewerReference

    Protected miReg As DataRow
    Protected miFam As String
    Private _reportViewer As frmReportViewer

    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tsImprimir As ToolStripButton
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents txtTexto As TextBox
    Friend WithEvents dgDatos As DataGridView

    Protected Friend Property ReportViewer As frmReportViewer Implements IReportViewerReference.ReportViewer
        Get
            Return _reportViewer
        End Get
        Set(value As frmReportViewer)
            _reportViewer = value
        End Set
    End Property

    Public Sub New(ByVal l As DataRow, ByVal familia As String)
        MyBase.New()
        miReg = l
        miFam = familia
        Me.Name = "frmFicha" & familia.Replace("-", "")
        Me.ClientSize = New Size(620, 560)
        tsMenu = New ToolStrip With {.Name = "tsMenu", .Dock = DockStyle.Bottom}
        tsImprimir = New ToolStripButton With {.Name = "tsImprimir", .Text = "Print", .Image = My.Resources._24imprimir}
        tsSalir = New ToolStripButton With {.Name = "tsSalir", .Text = "Exit", .Image = My.Resources._24salir}
        tsMenu.Items.AddRange(New ToolStripItem() {tsImprimir, tsSalir})
        txtCodigo = New TextBox With {.Name = "txtCodigo", .ReadOnly = True, .Location = New Point(12, 48), .Size = New Size(596, 22)}
        txtTexto = New TextBox With {.Name = "txtTexto", .ReadOnly = True, .Multiline = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(12, 76), .Size = New Size(596, 90)}
        dgDatos = New DataGridView With {.Name = "dgDatos", .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
            .Location = New Point(12, 172), .Size = New Size(596, 340), .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        dgDatos.Columns.Add("Campo", "")
        dgDatos.Columns.Add("Valor", "")
        pnTotal.Controls.AddRange(New Control() {txtCodigo, txtTexto, dgDatos})
        Me.Controls.Add(tsMenu)
    End Sub

    Private Sub frmFicha_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If miReg Is Nothing Then Me.Close() : Exit Sub
            Me.Text = miFam & " " & miReg("CODIGO").ToString
            miTitulo.Text = Me.Text
            txtCodigo.Text = miReg("CODIGO").ToString
            txtTexto.Text = miReg("TEXTO").ToString
            For Each c As DataColumn In miReg.Table.Columns
                If c.ColumnName <> "CODIGO" AndAlso c.ColumnName <> "TEXTO" Then dgDatos.Rows.Add(c.ColumnName, miReg(c).ToString)
            Next
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsImprimir" : ImprimeReportViewer()
            Case "tsSalir" : Me.Close()
        End Select
    End Sub

    ''' <summary>The report of the family; the grille report unless a sheet names another.</summary>
    Protected Overridable ReadOnly Property Informe As eResource
        Get
            Return eResource.Git
        End Get
    End Property

    ''' <summary>The report's "dsDATA" set: the line as the family's data object.</summary>
    Protected Overridable Function Datos() As IEnumerable(Of Object)
        Return New List(Of Object) From {llenaDTO(New BELVOVIA.Reports.Products.DTO.GitDataSheetDTO)}
    End Function

    ''' <summary>Copies every column of the line into the data object's property of the same name.</summary>
    Protected Function llenaDTO(dto As Object) As Object
        For Each p In dto.GetType().GetProperties()
            If p.CanWrite AndAlso miReg.Table.Columns.Contains(p.Name) AndAlso Not IsDBNull(miReg(p.Name)) Then
                Try
                    p.SetValue(dto, Convert.ChangeType(miReg(p.Name), p.PropertyType))
                Catch ex As Exception
                End Try
            End If
        Next
        Return dto
    End Function

    Private Sub ImprimeReportViewer()
        Try
            If IsNothing(_reportViewer) Then
                _reportViewer = New frmReportViewer(Me, txtCodigo.Text)
                Dim reportManager As New ReportManagerWinGenerico With {.LocalReport = _reportViewer.ReportViewer.LocalReport}
                reportManager.
                    WithReportAsAssemblyEmbeddedResource(ReportManagerOptions.Assmebly(eAssembly.ReportingWebV001), ReportManagerOptions.Resource(Informe)).
                    WithReportDataSources(New List(Of ReportDSource) From {New ReportDSource() With {.DataSource = Datos(), .DataSetName = "dsDATA"}}).
                    WithReportParameters(New Dictionary(Of String, String) From {
                        {"tTitulo", Me.Text},
                        {"tFecha", DateTime.Now.ToShortDateString}}).
                    WithEnableExternalImages().
                    CreateReport()
                _reportViewer.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                _reportViewer.Show()
            Else
                _reportViewer.BringToFront()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>The plain report manager of the desktop reports, with no setup of its own.</summary>
    Private Class ReportManagerWinGenerico
        Inherits ReportManagerWin
        Public Overrides Sub Config()
        End Sub
    End Class
End Class

''' <summary>
''' Data sheet of an RF-generation line (frmRF, frmFDW, frmFGHV, frmALA, frmUK): the line carries no
''' code or text, so the sheet takes them from its store's creaCd, as the project line does.
''' </summary>
Public Class frmFichaREJ
    Inherits frmFichaRejillaOctAK

    Public Sub New(ByVal l As DataRow, ByVal familia As String)
        MyBase.New(l, familia)
        If l.Table.Columns.Contains("CODIGO") Then Exit Sub
        Dim cd As String()
        Select Case familia
            Case "ALA", "ALA-S", "ALA-SO", "ALAS-F", "UK", "UK-U" : cd = New clsOBTalmacen(belvovia.controles.superFrm.idioma).creaCd(l)
            Case Else : cd = New clsREJalmacen(belvovia.controles.superFrm.idioma).creaCd(l)
        End Select
        Dim t As DataTable = l.Table.Clone
        t.Columns.Add("CODIGO", GetType(String))
        t.Columns.Add("TEXTO", GetType(String))
        t.ImportRow(l)
        miReg = t.Rows(0)
        miReg("CODIGO") = cd(0)
        miReg("TEXTO") = cd(1)
    End Sub
End Class

''' <summary>Data sheet of a combi line (COMBIDQJ, COMBIPIL, COMBIDSC, KWB), on the combi report.</summary>
Public Class frmFichaCombiCompleta
    Inherits frmFichaRejillaOctAK

    Public Sub New(ByVal l As DataRow, ByVal familia As String)
        MyBase.New(l, familia)
    End Sub

    Protected Overrides ReadOnly Property Informe As eResource
        Get
            Return eResource.Combi
        End Get
    End Property

    Protected Overrides Function Datos() As IEnumerable(Of Object)
        Dim dto As Object = If(miFam = "COMBIPIL", New BELVOVIA.Calculators.SLDTO.COMBI.CombiPIL_DTO, New BELVOVIA.Calculators.SLDTO.COMBI.CombiDQJ_DTO)
        Return New List(Of Object) From {llenaDTO(dto)}
    End Function
End Class

''' <summary>Data sheet of a mino line (MINODSA, MINODSX, MINOPAB), on the mino report.</summary>
Public Class frmFichaMINO
    Inherits frmFichaRejillaOctAK

    Public Sub New(ByVal l As DataRow, ByVal familia As String)
        MyBase.New(l, familia)
    End Sub

    Protected Overrides ReadOnly Property Informe As eResource
        Get
            Return eResource.Mino
        End Get
    End Property

    Protected Overrides Function Datos() As IEnumerable(Of Object)
        Dim dto As Object
        Select Case miFam
            Case "MINODSX" : dto = New BELVOVIA.Calculators.SLDTO.MINO.MinoDSX_DTO
            Case "MINOPAB" : dto = New BELVOVIA.Calculators.SLDTO.MINO.MinoPAB_DTO
            Case Else : dto = New BELVOVIA.Calculators.SLDTO.MINO.MinoDSA_DTO
        End Select
        Return New List(Of Object) From {llenaDTO(dto)}
    End Function
End Class
