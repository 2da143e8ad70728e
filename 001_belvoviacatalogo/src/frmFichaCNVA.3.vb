Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports System.Configuration
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Reports.Win

''' <summary>
''' The data sheet's start, menu, filling and print, as frmFichaCNV's: the row of frmCNVA's grid
''' (CnvaDTO) shown in the sheet's labels, copied, printed through the LW_CNVA report.
''' </summary>
Partial Public Class frmFichaCNVA

    ''' <summary>
    ''' Builds the sheet on first show: translations and title, then miCNVA in the boxes, the
    ''' footer, the text kept for seekPIM, and the PIM button when it is enabled.
    ''' </summary>
    Private Sub frmFichaCNVA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The name must be set before clsIdiomas is created, since the form's texts are looked up
        ' by it.
        Me.Name = "frmFichaCNVA"
        idiomaForm = New clsIdiomas(_idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        ' Runs after CargarIdiomas, which has already set the title that the report prints later.
        CARGAmodelo(miCNVA)

        lblVersion.Text = "Prg Ver:" & version
        lblFecha.Text = Now.Date
        ' Keeps the calculated text so each PIM click can start again from it.
        TextoInicial = miCNVA.TEXTO
        ' AndAlso keeps the setting from being parsed while the PIM API is off; when it is on,
        ' GetCodeTextFromAPI must read "True" or "False" or Boolean.Parse throws.
        If (mGlobals.IsPimApiOn AndAlso System.Boolean.Parse(ConfigurationManager.AppSettings.[Get]("GetCodeTextFromAPI"))) Then
            tsPIM.Visible = True
        End If
    End Sub

    Private Sub CargarIdiomas()
        Try
            Call cargaTextos()
            Call revisaIdioma(Me, idiomaForm.getListadoDT)
            Call revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption is looked up under the key tCNVA in the TEXTO table just loaded, so
            ' cargaTextos has to run first.
            Me.Text = SacaError("tCNVA", textosTB)
            miTitulo.Text = Me.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub cargaTextos()
        ' Stores the TEXTO table in textosTB, read by the title lookup and by the report labels.
        textosTB = (New clsIdiomas(_idioma, "TEXTO")).getListadoDT
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsPortapapeles"
                    My.Computer.Clipboard.SetImage(CaptureCuadro(Me.pnPrint))
                Case "tsImprimir"
                    ImprimeReportViewer()
                Case "tsPIM"
                    ' Passes True, the only value with which seekPIM does anything beyond the
                    ' setting check.
                    seekPIM(True)
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub CARGAmodelo(Lin As SelroLix.CNVA.DTOs.CnvaDTO)
        Try
            ' The DTO's DLL version goes to the footer beside the program version.
            lblDLL.Text = "Dll Ver:" & Lin.DLLVERSION
            txtProducto.Text = Lin.CODIGO
            txtTextoCNVA.Text = Lin.TEXTO
            ' Formats: "#0" rounds to a whole number, "#0.#" and "#0.##" keep up to one or two
            ' decimals and drop trailing zeros, and "#0.00" always shows two; e.g. 3.456 gives
            ' "3", "3.5", "3.46" and "3.46", and 21.0 with "#0.#" gives "21".
            txtAltura.Text = Lin.ALTITUD.ToString("#0")
            txtVMH.Text = Lin.VR.ToString("#0")
            txtVLS.Text = Lin.VRLS.ToString("#0.#")
            txtRPM.Text = Lin.RPM.ToString("#0")
            txtConsumo.Text = Lin.CONSUMO.ToString("#0")
            txtVENTRADA.Text = Lin.VENTRADA.ToString("#0.##")
            txtSpfr.Text = Lin.SFP.ToString("#0.##")
            txtLWA.Text = Lin.LWA.ToString("#0")

            ' The DTO's _F fields fill the _F boxes and its _C fields the _C boxes below, one
            ' block each, with the same formats.
            txtTEW_F.Text = Lin.TEW_F.ToString("#0.#")
            txtTSW_F.Text = Lin.TSW_F.ToString("#0.#")
            txtTR_F.Text = Lin.TR_F.ToString("#0.#")
            txtHR_F.Text = Lin.HRE_F.ToString("#0")
            txtCW_F.Text = Lin.CW_F.ToString("#0")
            txtQT_F.Text = Lin.QT_F.ToString("#0.00")
            txtQS_F.Text = Lin.QS_F.ToString("#0.00")
            txtQTP_F.Text = Lin.QTP_F.ToString("#0.00")
            txtQTT_F.Text = Lin.QTT_F.ToString("#0.00")
            txtAPW_F.Text = Lin.APW_F.ToString("#0.##")
            txtTSA_F.Text = Lin.TSA_F.ToString("#0.#")
            txtHRS_F.Text = Lin.HRS_F.ToString("#0")

            txtTEW_C.Text = Lin.TEW_C.ToString("#0.#")
            txtTSW_C.Text = Lin.TSW_C.ToString("#0.#")
            txtTR_C.Text = Lin.TR_C.ToString("#0.#")
            txtHR_C.Text = Lin.HRE_C.ToString("#0")
            txtCW_C.Text = Lin.CW_C.ToString("#0")
            txtQT_C.Text = Lin.QT_C.ToString("#0.00")
            txtQS_C.Text = Lin.QS_C.ToString("#0.00")
            txtQTP_C.Text = Lin.QTP_C.ToString("#0.00")
            txtQTT_C.Text = Lin.QTT_C.ToString("#0.00")
            txtAPW_C.Text = Lin.APW_C.ToString("#0.##")
            txtTSA_C.Text = Lin.TSA_C.ToString("#0.#")
            txtHRS_C.Text = Lin.HRS_C.ToString("#0")

            ' The primary-air panel only matters when the unit takes primary air.
            pnPrimarioRes.Visible = Lin.VPR > 0
            ' The primary-air values are written whether or not the panel is visible.
            txtVPR.Text = Lin.VPR.ToString("#0")
            txtVPRLS.Text = Lin.VPRLS.ToString("#0.#")
            txtTPR_F.Text = Lin.TPR_F.ToString("#0.#")
            txtHRP_F.Text = Lin.HRP_F.ToString("#0")
            txtTPR_C.Text = Lin.TPR_C.ToString("#0.#")
            txtHRP_C.Text = Lin.HRP_C.ToString("#0")

            ' One box per band, F63 to F8000, each rounded to a whole number.
            txt63st.Text = Lin.F63.ToString("#0")
            txt125st.Text = Lin.F125.ToString("#0")
            txt250st.Text = Lin.F250.ToString("#0")
            txt500st.Text = Lin.F500.ToString("#0")
            txt1000st.Text = Lin.F1000.ToString("#0")
            txt2000st.Text = Lin.F2000.ToString("#0")
            txt4000st.Text = Lin.F4000.ToString("#0")
            txt8000st.Text = Lin.F8000.ToString("#0")

            ' The drawing is made from the code and MEDIDAS at 450 x 250 for the screen; the
            ' report draws it again at 900 x 500.
            Dim CNVA As SLImgLW.ICnvaPic = New SLImgLW.CnvaPic
            CNVA.w = 450
            CNVA.h = 250
            CNVA.Codigo = Lin.CODIGO
            CNVA.Medidas = Lin.MEDIDAS
            picCNVA.Image = CNVA.getImg

        Catch ex As clsError
            ' A clsError passes through; other exceptions become objError, so Load gets a clsError
            ' either way.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Maps miCNVA onto the report's sheet DTO, then overrides the code and text with the boxes and
    ''' adds the remarks box, so the print carries what the user edited.
    ''' </summary>
    Private Function LoadProduct() As List(Of BELVOVIA.Reports.Products.DTO.CnvaDataSheetDTO)
        Dim ficha = AutoMapper.Mapper.Map(Of BELVOVIA.Reports.Products.DTO.CnvaDataSheetDTO)(miCNVA)
        ficha.CODIGO = txtProducto.Text
        ficha.TEXTO = txtTextoCNVA.Text
        ' txtTexto is the remarks box here; the product text comes from txtTextoCNVA.
        ficha.Remarks = txtTexto.Text
        Return New List(Of BELVOVIA.Reports.Products.DTO.CnvaDataSheetDTO) From {ficha}
    End Function

    ''' <summary>
    ''' The first call creates the viewer with the LW_CNVA report and shows it; later calls bring
    ''' that window forward, and seekPIM clears the reference so the next print is rebuilt with the
    ''' new text.
    ''' </summary>
    Private Sub ImprimeReportViewer()
        Try
            If IsNothing(Me._reportViewer) Then
                Me._reportViewer = New frmReportViewer(Me, Me.txtProducto.Text)
                Dim informeLocal As Microsoft.Reporting.WinForms.LocalReport = Me._reportViewer.ReportViewer.LocalReport
                With CType(New BELVOVIA.Reports.Products.LW.Win.ReportManagerWinLW() With {
                            .LocalReport = informeLocal
                          }, BELVOVIA.Reports.Products.LW.Win.IReportManagerWinLW)
                    ' The picture goes into imageDIFUSOR as a Base64 string of a 900 x 500
                    ' drawing, and the label texts as they stand on screen after CargarIdiomas go
                    ' in as report headings, so the print matches the sheet's language.
                    .WithReportAsAssemblyEmbeddedResource(BELVOVIA.Reports.Options.ReportManagerOptions.Assmebly(BELVOVIA.Reports.Enums.eAssembly.ReportingWebV001), BELVOVIA.Reports.Options.ReportManagerOptions.Resource(BELVOVIA.Reports.Enums.eResource.LW_CNVA)) _
                            .WithReportParameters(New Dictionary(Of String, String) _
                                                  From {
                                                      {"tTitulo", miTitulo.Text},
                                                      {"tFecha", Date.Now.ToShortDateString},
                                                      {"imageDIFUSOR", BELVOVIA.Reports.Web.ReportManagerExtensions.ConvertToBase64String(.BitmapToByteArray((New SLImgLW.CnvaPic() With {
                                                            .w = 900,
                                                            .h = 500,
                                                            .Codigo = miCNVA.CODIGO,
                                                            .Medidas = miCNVA.MEDIDAS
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
                ' Print layout shows the pages as they will print.
                Me._reportViewer.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                Me._reportViewer.Show()
            Else
                Me._reportViewer.BringToFront()
            End If

        Catch ex As clsError
            ' Both catch clauses show the error through msgError, so a failed print does not
            ' propagate to the menu handler.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the product text between the calculated one and the one from PIM; CallApi decides
    ''' which way a click goes.
    ''' </summary>
    Private Sub seekPIM(Optional PIM As Boolean = False)
        ' Boolean.Parse throws on a missing or non-boolean setting; called from the menu, that
        ' ends in menu_ItemClicked's handler.
        If Not System.Boolean.Parse(ConfigurationManager.AppSettings("GetCodeTextFromAPI")) Then
            Return
        End If
        If PIM Then
            ' Every click first restores the calculated text and drops the report window, so the
            ' next print is built with whatever text this call leaves.
            txtTextoCNVA.Text = TextoInicial
            miCNVA.TEXTO = TextoInicial
            Me._reportViewer = Nothing
            If Me.CallApi Then
                ' Cleared before the call so the next click only restores; on a non-200 answer it
                ' is set back, so the next click tries the API again.
                Me.CallApi = False
                ' The lookup gets the code box, the part of the code before its first hyphen (e.g.
                ' "AB-12-3" gives "AB") and the program's language.
                Dim code As Object = BelvoviaPIMClient.GetProductByCode(Me.txtProducto.Text, miCNVA.CODIGO.ToString.Split("-"c).First(), BelvoviaApplication.ParseLanguage(idioma))
                If code.StatusCode.Equals(200) Then
                    txtTextoCNVA.Text = code.CodeText
                    miCNVA.TEXTO = code.CodeText
                Else
                    Me.CallApi = True
                End If
                Return
            End If
            ' After a click that only restored the text, the next click fetches again.
            Me.CallApi = True
        End If
    End Sub
End Class
