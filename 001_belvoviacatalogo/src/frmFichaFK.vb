' A Windows form that shows a filter datasheet from the Filtro_DTO and ParamsFiltroDTO given to
' its constructor, and lets the user copy it to the clipboard, print it through a report viewer,
' or swap the product texts for ones fetched from the PIM API. On load, FormInit loads the
' language texts, fills the code and text boxes through CARGAmodelo, sets the result labels and
' the image, and saves the original texts. Printing maps the current _ficha into a report DTO and
' builds the viewer only once. seekPIM changes _ficha and clears that cached viewer, so the next
' print is rebuilt with the new texts. Option Compare Text makes string comparisons with = and
' Select Case ignore case.
Option Compare Text

Imports AutoMapper
Imports System.Configuration
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Products
Imports BELVOVIA.Reports.Products.FIL.Win
Imports BELVOVIA.Reports.Products.DTO
Imports BELVOVIA.Reports.Web
Imports BELVOVIA.Reports.Win
Imports BELVOVIA.Calculators.SLDTO.FIL
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.PIM.API.Models

Public Class frmFichaFK
    Inherits belvovia.controles.frmBaseA
    Implements IReportViewerReference

#Region " Campos "
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Source for the screen, the report and PIM lookups; seekPIM overwrites its TEXTO_ fields, so
    ''' later prints use whichever texts are current.
    ''' </summary>
    Protected _ficha As BELVOVIA.Calculators.SLDTO.FIL.Filtro_DTO
    Protected miCodigo As String
    Protected dtRuido As New DataTable
    Private _idioma As String = controles.superFrm.idioma
    Private _reportViewer As frmReportViewer
    Private _configuracion As String
    Private _parametros As ParamsFiltroDTO
    ''' <summary>
    ''' Toggle for the PIM button: True means the next click queries the API. It becomes False after
    ''' any successful lookup, so the following click only restores the original texts.
    ''' </summary>
    Protected CallApi As Boolean = True
    ''' <summary>
    ''' These three hold the texts as loaded in FormInit, so seekPIM can restore them before or
    ''' instead of querying the API.
    ''' </summary>
    Protected TextoInicialCaja As String
    Protected TextoInicialDifusor As String
    Protected TextoInicialFiltro As String
    ''' <summary>
    ''' The base name is the application namespace with every "My" removed, followed by
    ''' "resFiltros". Images in it are looked up by form name without "frm".
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resFiltros", My.Application.GetType().Assembly)


    Protected Friend Property ReportViewer As frmReportViewer Implements IReportViewerReference.ReportViewer
        Get
            Return _reportViewer
        End Get
        Set(value As frmReportViewer)
            _reportViewer = value
        End Set
    End Property

#End Region

#Region " Constructor "
    ''' <summary>
    ''' The parameterless constructor leaves _ficha and _parametros as Nothing, and FormInit
    ''' dereferences both, so the form must be built through this overload before it is shown.
    ''' </summary>
    Public Sub New(ficha As BELVOVIA.Calculators.SLDTO.FIL.Filtro_DTO, parametros As ParamsFiltroDTO)
        MyClass.New()
        _ficha = ficha
        _parametros = parametros
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region " Inicializar Formulario "
    Private Sub frmMemoria_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        FormInit()
    End Sub
    Public Sub FormInit()
        ' Name is set before clsIdiomas is created because the language texts are looked up by
        ' this form name.
        Name = "frmFichaX" '... el nombre 
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Name) '... cargo los textos correspondientes al idioma y al formulario
        CargarIdiomas()
        Location = New System.Drawing.Point(0, 0)

        CARGAmodelo(_ficha)
        lblVersion.Text = "Prg Ver:" & controles.superFrm.version
        lblFecha.Text = Now().Date

        txtTexto.Focus()

        rVzuFil.Text = _ficha.VZU
        rAptFil.Text = _ficha.APT

        ' The total label is hidden when there is no box code, whether the code is empty or only
        ' whitespace.
        If String.IsNullOrEmpty(_ficha.CODIGO_CAJA) Or String.IsNullOrWhiteSpace(_ficha.CODIGO_CAJA) Then
            lblTotal.Visible = False
        End If

        ' The total VZU, APT and LWA fields only make sense with a diffuser. Without a diffuser
        ' code they are hidden and their texts are left unset.
        If String.IsNullOrEmpty(_ficha.CODIGO_DIFUSOR) Or String.IsNullOrWhiteSpace(_ficha.CODIGO_DIFUSOR) Then
            rVzuTotal.Visible = False
            rAptTotal.Visible = False
            rLwaTotal.Visible = False
        Else
            rVzuTotal.Text = _ficha.VZU
            rAptTotal.Text = _ficha.APT + _ficha.APTDIFUSOR
            rLwaTotal.Text = _ficha.LWADIFUSOR
        End If
        lblTotal.Text = _parametros.TotalDes
        lblVzuVab.Text = _parametros.VzuVabDes

        ' For example, a FormName of "frmFK" looks up the resource "FK" and casts it to a Bitmap.
        Me.picFK.Image = CType(rm.GetObject(_parametros.FormName.Replace("frm", "")), Drawing.Bitmap)

        ' These are captured after CARGAmodelo, from _ficha rather than from the text boxes, so
        ' they hold the texts from before any PIM lookup.
        TextoInicialCaja = _ficha.TEXTO_CAJA
        TextoInicialDifusor = _ficha.TEXTO_DIFUSOR
        TextoInicialFiltro = _ficha.TEXTO_FILTRO

        ' AndAlso skips reading the setting when IsPimApiOn is false. Otherwise Boolean.Parse
        ' needs the setting to be "true" or "false", or it throws.
        If IsPimApiOn AndAlso Boolean.Parse(ConfigurationManager.AppSettings("GetCodeTextFromAPI")) = True Then
            tsPIM.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Errors are shown through msgError and not rethrown, so the form still finishes loading with
    ''' whatever texts were set.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT())
            revisaTT(Me, idiomaForm.getListadoDT())
            Me.Text = IdiomaObj("tFK", idiomaForm.getListadoDT())
            miTitulo.Text = Me.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"

            objError.Excepcion = ex
            msgError(objError) : Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' textosTB holds the shared "TEXTO" group, which LoadParameters uses for the report's label
    ''' captions.
    ''' </summary>
    Public Sub cargaTextos()
        textosTB = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, "TEXTO").getListadoDT()
    End Sub
#End Region
#Region " Menu "
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Dim mybtn As String = e.ClickedItem.Name

            ' Dispatch is by the clicked item's Name. Any exception in a branch, including from
            ' seekPIM, is reported by the Catch below.
            Select Case mybtn
                Case "tsPortapapeles"
                    My.Computer.Clipboard.SetImage(CaptureCuadro(pnPrint))
                Case "tsImprimir"
                    ImprimeReportViewer()
                Case "tsPIM"
                    seekPIM(True)
                Case "tsSalir"
                    Me.Close()
            End Select

        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError) : Exit Sub
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' A clsError is rethrown as is, and any other exception is wrapped into objError, so the
    ''' caller always receives a clsError.
    ''' </summary>
    Public Sub CARGAmodelo(ficha As BELVOVIA.Calculators.SLDTO.FIL.Filtro_DTO)

        Try
            lblDLL.Text = "Dll Ver:" & ficha.DLLVERSION

            txtCajaCode.Text = ficha.CODIGO_CAJA
            txtCajaTexto.Text = ficha.TEXTO_CAJA

            txtDifusorCode.Text = ficha.CODIGO_DIFUSOR
            txtDifusorTexto.Text = ficha.TEXTO_DIFUSOR

            txtFiltroCode.Text = ficha.CODIGO_FILTRO
            txtFiltroTexto.Text = ficha.TEXTO_FILTRO

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#Region " Impresion "

    ''' <summary>
    ''' The report data set expects a collection, so the mapped datasheet is wrapped in a one-item
    ''' list. Mapping happens at print time, so texts changed by seekPIM are included.
    ''' </summary>
    Private Function LoadProduct() As List(Of FilDataSheetDTO)
        Dim itemToReport As FilDataSheetDTO = Mapper.Map(Of FilDataSheetDTO)(_ficha)

        Return New List(Of FilDataSheetDTO)() From {itemToReport}
    End Function

    ''' <summary>
    ''' The keys must match the report's parameter names. imageDIFUSOR is the same resource image as
    ''' picFK, turned into bytes and then base64 text.
    ''' </summary>
    Public Overloads Function LoadParameters(rptManager As IReportManagerWinFil) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"tTitulo", miTitulo.Text},
            {"tFecha", DateTime.Now.ToShortDateString},
            {"imageDIFUSOR", rptManager.BitmapToByteArray(rm.GetObject(_parametros.FormName.Replace("frm", ""))).ConvertToBase64String()},
            {"lblEjecucion", IdiomaObj("rptEjecucion", textosTB)},
            {"lblObservaciones", IdiomaObj("rptObservaciones", textosTB)},
            {"lblResultado", IdiomaObj("rptResultado", textosTB)},
            {"lblPagina", IdiomaObj("rptPagina", textosTB)},
            {"lblFecha", IdiomaObj("rptFecha", textosTB)},
            {"legVZU", legVzu.Text},
            {"legAPT", legApt.Text},
            {"legLWA", legLwa.Text},
            {"lblVzuVab", lblVzuVab.Text},
            {"lblTotal", lblTotal.Text}
            }

    End Function

    Private Sub ImprimeReportViewer()
        Try
            ' The viewer is built once and cached. Later clicks only bring it forward until
            ' seekPIM sets it back to Nothing, which makes the next print rebuild it.
            If (IsNothing(_reportViewer)) Then
                _reportViewer = New frmReportViewer(Me, txtCajaCode.Text)
                Dim reportManager As IReportManagerWinFil = New ReportManagerWinFil _
                    With {.LocalReport = _reportViewer.ReportViewer.LocalReport}

                reportManager.
                    WithReportAsAssemblyEmbeddedResource(ReportManagerOptions.Assmebly(eAssembly.ReportingWebV001), ReportManagerOptions.Resource(eResource.Fil)).
                    WithReportDataSources(New List(Of ReportDSource) From
                            {
                                New ReportDSource() With
                                {
                                .DataSource = LoadProduct(),
                                .DataSetName = "dsDATA"
                                }
                            }).
                    WithReportParameters(LoadParameters(reportManager)).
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
            msgError(objError) : Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Picks the code for the filter lookup: "FIL-FKF" by default. FKW is tested last, so it wins
    ''' when both substrings appear. For example, "FIL-FKU-500" gives "FIL-FKU". String.Contains is
    ''' ordinal, so these tests are case-sensitive.
    ''' </summary>
    Private Function ConvertCode(code As String) As String
        Dim filtercode As String = "FIL-FKF"
        If code.Contains("FIL-FKU") Then
            filtercode = "FIL-FKU"
        End If
        If code.Contains("FIL-FKW") Then
            filtercode = "FIL-FKW"
        End If
        Return filtercode

    End Function

    ''' <summary>
    ''' Each call first restores the original texts. It queries the API only when CallApi is True,
    ''' so successive clicks alternate between PIM texts and original texts.
    ''' </summary>
    Private Sub seekPIM(Optional PIM As Boolean = False)

        'para que busque el texto en la api hay que poner:
        ' <!-- If true gets code text from API (GetProductByCode) else from local stored -->

        If Boolean.Parse(ConfigurationManager.AppSettings("GetCodeTextFromAPI")) = True Then

            If PIM = True Then
                txtCajaTexto.Text = TextoInicialCaja
                _ficha.TEXTO_CAJA = TextoInicialCaja

                txtDifusorTexto.Text = TextoInicialDifusor
                _ficha.TEXTO_DIFUSOR = TextoInicialDifusor

                txtFiltroTexto.Text = TextoInicialFiltro
                _ficha.TEXTO_FILTRO = TextoInicialFiltro

                ' Dropping the cached viewer forces ImprimeReportViewer to rebuild the report with
                ' the texts set below.
                _reportViewer = Nothing

                If CallApi Then 'busca el texto en la api
                    ' The second argument is the code's part before its first "-". For example,
                    ' "ABC-123" gives "ABC". The filter lookup uses ConvertCode instead.
                    Dim apiResponse = BelvoviaPIMClient.GetProductByCode(txtCajaCode.Text, _ficha.CODIGO_CAJA.Split("-").First, BelvoviaApplication.ParseLanguage(controles.superFrm.idioma))
                    Dim apiResponse2 = BelvoviaPIMClient.GetProductByCode(txtDifusorCode.Text, _ficha.CODIGO_DIFUSOR.Split("-").First, BelvoviaApplication.ParseLanguage(controles.superFrm.idioma))
                    Dim apiResponse3 = BelvoviaPIMClient.GetProductByCode(txtFiltroCode.Text, ConvertCode(_ficha.CODIGO_FILTRO), BelvoviaApplication.ParseLanguage(controles.superFrm.idioma))

                    ' Each of the three responses is applied on its own. If none returns 200,
                    ' CallApi stays True, so the next click tries the API again.
                    If apiResponse.StatusCode.Equals(200) Then
                        ' The box shows a "PIM:" prefix to mark the source, while _ficha stores
                        ' the bare text used in the report.
                        txtCajaTexto.Text = $"PIM:{apiResponse.CodeText}"
                        _ficha.TEXTO_CAJA = apiResponse.CodeText
                        CallApi = False
                    End If

                    If apiResponse2.StatusCode.Equals(200) Then
                        txtDifusorTexto.Text = $"PIM:{apiResponse2.CodeText}"
                        _ficha.TEXTO_DIFUSOR = apiResponse2.CodeText
                        CallApi = False
                    End If

                    If apiResponse3.StatusCode.Equals(200) Then
                        txtFiltroTexto.Text = $"PIM:{apiResponse3.CodeText}"
                        _ficha.TEXTO_FILTRO = apiResponse3.CodeText
                        CallApi = False
                    End If

                Else 'no busca el texto en la api
                    ' The original texts were already restored above. Setting CallApi back lets
                    ' the next click fetch from the API again.
                    CallApi = True
                End If

            End If

        End If
    End Sub

#End Region

End Class
