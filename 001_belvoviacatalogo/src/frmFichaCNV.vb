' Shows one CnvDTO record as a localized data sheet: the constructor stores the record, then Load
' localizes the controls, fills the text boxes and a preview image from the record, and remembers
' its original text. The toolbar copies the printable panel to the clipboard, opens a report built
' from the current field values, or swaps the product text for one fetched from the PIM API. The
' report viewer is built once and reused until a PIM swap discards it, so the next print picks up
' the new text. Option Compare Text makes string comparisons here ignore case, including the menu
' Select Case.
Option Compare Text

Imports belvovia.datos.Excepcion
Imports SelroLix.DTOs
Imports BELVOVIA.Calculators.SLDTO
Imports System.Configuration
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Reports.Win


Public Class frmFichaCNV
  Inherits belvovia.controles.frmBaseA
  Implements IReportViewerReference

  Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas

  ''' <summary>
  ''' Record being shown; seekPIM overwrites its TEXTO, and both previews and reports read CODIGO
  ''' and MEDIDAS from it.
  ''' </summary>
  Protected miCNV As CnvDTO
  Protected miCodigo As String
  Protected dtRuido As DataTable = New DataTable()
  ''' <summary>
  ''' Toggle for seekPIM: True means the next PIM click fetches from the API, False means it
  ''' restores TextoInicial.
  ''' </summary>
  Protected CallApi As Boolean = True
  ''' <summary>
  ''' Product text as loaded, captured after CARGAmodelo so seekPIM can always return to it.
  ''' </summary>
  Protected TextoInicial As String
  Private _idioma As String = idioma

  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub

  Public Sub New(CNV As CnvDTO, codigo As String)
    Me.New
    If CNV Is Nothing Then
      Me.Close
    End If

    Me.miCNV = CNV
    Me.miCodigo = codigo

  End Sub

  ''' <summary>
  ''' Auto-implemented, so its backing field _reportViewer is what ImprimeReportViewer and seekPIM
  ''' test and reset.
  ''' </summary>
  Protected Friend Property ReportViewer As frmReportViewer Implements IReportViewerReference.ReportViewer

  Private Sub frmMemoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Name must be set first because clsIdiomas uses it as the key for this form's texts.
    Me.Name = "frmFichaCNV"
    idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
    CargarIdiomas()
    Me.Location = New Point(0, 0)
    CARGAmodelo(miCNV)

    lblVersion.Text = "Prg Ver:" & version
    lblFecha.Text = Now.Date
    TextoInicial = miCNV.TEXTO
    ' The PIM button appears only when the global flag is on and the GetCodeTextFromAPI setting
    ' parses as True; the setting must hold a value Boolean.Parse accepts.
    If (mGlobals.IsPimApiOn AndAlso System.Boolean.Parse(System.Configuration.ConfigurationManager.AppSettings.[Get]("GetCodeTextFromAPI"))) Then
            tsPIM.Visible = True
    End If

  End Sub

  Private Sub CargarIdiomas()
    Try
      ' textosTB has to be loaded before SacaError reads the title key from it.
      Call cargaTextos()
      Call revisaIdioma(Me, idiomaForm.getListadoDT)
      Call revisaTT(Me, idiomaForm.getListadoDT)
      Me.Text = SacaError("tCNV", textosTB)
      miTitulo.Text = Me.Text
    Catch ex As Exception
      objError.MsgAnexo = "Tecnico"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  Sub cargaTextos()
    textosTB = (New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, "TEXTO")).getListadoDT
  End Sub

  Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
    Try
      Select Case e.ClickedItem.Name
        Case "tsPortapapeles"
          ' Copies only pnPrint as a bitmap, not the whole form.
          My.Computer.Clipboard.SetImage(CaptureCuadro(Me.pnPrint))
        Case "tsImprimir"
          ImprimeReportViewer()
        Case "tsPIM"
          seekPIM(True)
        Case "tsSalir"
          Me.Close()

      End Select
    Catch ex As Exception
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub
  ''' <summary>
  ''' Reads back the displayed, already rounded text box values, so the report shows what the user
  ''' sees or edited; text that CInt or CDbl cannot convert throws, and the print handler's generic
  ''' catch reports it.
  ''' </summary>
  Private Function LoadProduct() As List(Of BELVOVIA.Reports.Products.DTO.CnvaDataSheetDTO)
    Dim listProduct As New List(Of BELVOVIA.Reports.Products.DTO.CnvaDataSheetDTO)()
    listProduct.Add(New BELVOVIA.Reports.Products.DTO.CnvaDataSheetDTO() With {
      .CODIGO = txtProducto.Text,
      .TEXTO = txtTextoCNVA.Text,
      .DLLVERSION = miCNV.DLLVERSION,
      .Remarks = txtTexto.Text,
      .ALTITUD = CInt(txtAltura.Text),
      .TEW_C = CDbl(txtTew_c.Text),
      .TSW_C = CDbl(txtTsw_c.Text),
      .TR_C = CDbl(txtTr_c.Text),
      .CW_C = CInt(txtCW_C.Text),
      .APW_C = CDbl(txtAPW_C.Text),
      .QTT_C = CDbl(txtQTT_C.Text)
    })

    Return listProduct
  End Function

  Private Sub ImprimeReportViewer()
    Try
      ' The report is built only on the first print; later prints just raise the existing window
      ' until seekPIM clears the field.
      If IsNothing(Me._reportViewer) Then
        Me._reportViewer = New frmReportViewer(Me, Me.txtProducto.Text)
        Dim informeLocal As Microsoft.Reporting.WinForms.LocalReport = Me._reportViewer.ReportViewer.LocalReport
        With CType(New BELVOVIA.Reports.Products.LW.Win.ReportManagerWinLW() With {
                    .LocalReport = informeLocal
                  }, BELVOVIA.Reports.Products.LW.Win.IReportManagerWinLW)
          ' The report image is drawn at 900x500, twice the 450x250 preview, and passed as a
          ' Base64 string parameter; label parameters come from textosTB or from the form's
          ' already localized labels.
          .WithReportAsAssemblyEmbeddedResource(BELVOVIA.Reports.Options.ReportManagerOptions.Assmebly(BELVOVIA.Reports.Enums.eAssembly.ReportingWebV001), BELVOVIA.Reports.Options.ReportManagerOptions.Resource(BELVOVIA.Reports.Enums.eResource.LW_CNVA)) _
                    .WithReportParameters(New Dictionary(Of String, String) _
                                          From {
                                              {"tTitulo", miTitulo.Text},
                                              {"tFecha", Date.Now.ToShortDateString},
                                              {"imageDIFUSOR", BELVOVIA.Reports.Web.ReportManagerExtensions.ConvertToBase64String(.BitmapToByteArray((New SLImgLW.cnvPic() With {
                                                    .w = 900,
                                                    .h = 500,
                                                    .Codigo = miCNV.CODIGO,
                                                    .Medidas = miCNV.MEDIDAS
                                                  }).getImg))},
                                              {"lblEjecucion", IdiomaObj("rptEjecucion", textosTB)},
                                              {"lblObservaciones", IdiomaObj("rptObservaciones", textosTB)},
                                              {"lblResultado", IdiomaObj("rptResultado", textosTB)},
                                              {"lblPagina", IdiomaObj("rptPagina", textosTB)},
                                              {"lblFecha", IdiomaObj("rptFecha", textosTB)},
                                              {"lblAltitud", lblAltitud.Text},
                                              {"lblTEW", lblTEW.Text},
                                              {"lblTSW", lblTSW.Text},
                                              {"lblCW", lblCW.Text},
                                              {"lblAPW", lblAPW.Text},
                                              {"lblTR", lblTR.Text},
                                              {"lblQTT", lblQTT.Text}
                                          }) _
                    .WithReportDataSources(New List(Of BELVOVIA.Reports.Common.ReportDSource) From {
                                                           New BELVOVIA.Reports.Common.ReportDSource() With {
                                                             .DataSource = LoadProduct(),
                                                             .DataSetName = "dsCNVA"
                                                           }
                                                           }) _
                    .WithEnableExternalImages() _
                    .CreateReport()

        End With
        ' PrintLayout shows the report as printed pages rather than the interactive view.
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

  ''' <summary>
  ''' Fills the form from a record; the format strings round for display, e.g. "#0.#" turns 12.34
  ''' into "12.3" and "#0" turns 12.6 into "13".
  ''' </summary>
  Sub CARGAmodelo(Lin As CnvDTO)
    Try
      lblDLL.Text = "Dll Ver:" & Lin.DLLVERSION
      txtProducto.Text = Lin.CODIGO
      txtTextoCNVA.Text = Lin.TEXTO
      txtAltura.Text = Lin.ALTITUD.ToString("#0")
      txtTew_c.Text = CDbl(Lin.TEW_C).ToString("#0.#")
      txtTsw_c.Text = CDbl(Lin.TSW_C).ToString("#0.#")
      txtTr_c.Text = CDbl(Lin.TRAUM_C).ToString("#0.#")
      txtCW_C.Text = CDbl(Lin.VW_C).ToString("#0")
      txtAPW_C.Text = CDbl(Lin.APW_C).ToString("#0.##")
      txtQTT_C.Text = CDbl(Lin.QK_C).ToString("#0")
      Dim CNV As SLImgLW.ICnvPic = New SLImgLW.cnvPic
      CNV.w = 450
      CNV.h = 250
      CNV.Codigo = Lin.CODIGO
      CNV.Medidas = Lin.MEDIDAS

      picCNVA.Image = CNV.getImg

    Catch ex As clsError
      ' clsError passes through unchanged; any other exception is wrapped in objError and rethrown
      ' to the caller.
      Throw ex
    Catch ex As Exception
      objError.Excepcion = ex
      Throw objError
    End Try
  End Sub

  Private Sub seekPIM(Optional PIM As Boolean = False)
    ' Does nothing unless the same setting checked in Load is True.
    If Not System.Boolean.Parse(ConfigurationManager.AppSettings("GetCodeTextFromAPI")) Then
      Return
    End If
    If PIM Then
      ' Each click first restores the original text, so the form starts from a known state before
      ' optionally replacing it.
      txtTextoCNVA.Text = TextoInicial
      miCNV.TEXTO = TextoInicial
      ' Discards the cached viewer so the next print rebuilds the report with the new text.
      Me._reportViewer = Nothing
      If Me.CallApi Then
        Me.CallApi = False
        ' Looks up the product by the part of CODIGO before the first hyphen, e.g. "AB12-3" gives
        ' "AB12"; code is Object, so StatusCode and CodeText are resolved at run time.
        Dim code As Object = BelvoviaPIMClient.GetProductByCode(Me.txtProducto.Text, miCNV.CODIGO.ToString.Split("-"c).First(), BelvoviaApplication.ParseLanguage(idioma))
        If code.StatusCode.Equals(200) Then
          txtTextoCNVA.Text = code.CodeText
          miCNV.TEXTO = code.CodeText
        Else
          ' On a non-200 reply CallApi goes back to True, so the next click retries the API
          ' instead of only restoring.
          Me.CallApi = True
        End If
        Return
      End If
      ' Second click after a successful fetch: the original text is already restored above, and
      ' the flag is rearmed for another fetch.
      Me.CallApi = True
    End If
  End Sub
End Class
