Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports System.Configuration
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Reports.Win

''' <summary>
''' The data sheet's start, menu, filling and print, as frmFichaCNV's: the row of frmCTT's grid
''' (CttDTO, K = cooling, H = heating) shown in the sheet's labels, copied, printed through the
''' LW_CTT report.
''' </summary>
Partial Public Class frmFichaCTT

    ''' <summary>
    ''' On first show: language texts and title, then _CTT into the boxes, the footer, the text
    ''' saved for seekPIM, and the PIM button when it is enabled.
    ''' </summary>
    Private Sub frmFichaCTT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Name = "frmFichaCTT"
        ' Me.Name already holds frmFichaCTT here, the key clsIdiomas uses for this form's texts.
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        ' Fills the boxes only after translation, with the title already set for the report.
        CARGAmodelo(_CTT)

        lblVersion.Text = "Prg Ver:" & version
        lblFecha.Text = Now.Date
        ' The calculated text is kept so seekPIM can put it back on each click.
        TextoInicial = _CTT.TEXTO
        ' Evaluated left to right: the setting is parsed only when the PIM API is on, and must
        ' then read "True" or "False" or Parse throws.
        If (mGlobals.IsPimApiOn AndAlso System.Boolean.Parse(ConfigurationManager.AppSettings.[Get]("GetCodeTextFromAPI"))) Then
            tsPIM.Visible = True
        End If
    End Sub

    Private Sub CargarIdiomas()
        Try
            Call cargaTextos()
            Call revisaIdioma(Me, idiomaForm.getListadoDT)
            Call revisaTT(Me, idiomaForm.getListadoDT)
            ' Title from key tCTT in the TEXTO table, which cargaTextos must have filled first;
            ' the title label gets the same text for the report.
            Me.Text = SacaError("tCTT", textosTB)
            miTitulo.Text = Me.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub cargaTextos()
        textosTB = (New datos.Aplicacion.Grupos.clsIdiomas(_idioma, "TEXTO")).getListadoDT
    End Sub

    ''' <summary>
    ''' Menu items are matched by their Name; only the four names listed do anything.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsPortapapeles"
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

    Sub CARGAmodelo(Lin As SelroLix.CTT.DTOs.CttDTO)
        Try
            lblDLL.Text = "Dll Ver:" & Lin.DLLVERSION
            txtProducto.Text = Lin.CODIGO
            txtTextoCTT.Text = Lin.TEXTO
            txtAltura.Text = Lin.Altitud.ToString("#0")
            ' VZU and VLS fill the same airflow boxes that the CNVA sheet fills from VR and VRLS.
            txtVMH.Text = Lin.VZU.ToString("#0")
            txtVLS.Text = Lin.VLS.ToString("#0.#")
            ' The fan is driven by a 0-10 V signal: the row carries the signal, not a speed.
            txtVENTRADA.Text = Lin.Velocidad.ToString("#0.#")
            ' Nothing is written to the RPM box, so it and its label are hidden instead of showing
            ' the designer's text.
            lblRPM.Visible = False
            txtRPM.Visible = False
            txtConsumo.Text = Lin.Consumo.ToString("#0")
            txtSFP.Text = Lin.SFP.ToString("#0.##")
            txtLWA.Text = Lin.LWA.ToString("#0")

            ' The _K fields fill the _F boxes and the _H fields the _C boxes; e.g. QT_K of 2.5
            ' with "#0.00" shows "2.50".
            txtTEW_F.Text = Lin.TW1_K.ToString("#0.#")
            txtTSW_F.Text = Lin.TW2_K.ToString("#0.#")
            txtTR_F.Text = Lin.TR_K.ToString("#0.#")
            txtHR_F.Text = Lin.HR_K.ToString("#0")
            txtCW_F.Text = Lin.VW_K.ToString("#0")
            txtQT_F.Text = Lin.QT_K.ToString("#0.00")
            txtQS_F.Text = Lin.QS_K.ToString("#0.00")
            txtQTT_F.Text = Lin.QTT_K.ToString("#0.00")
            txtAPW_F.Text = Lin.PAW_K.ToString("#0.##")
            txtTSA_F.Text = Lin.TL2_K.ToString("#0.#")
            txtHRS_F.Text = Lin.HR2_K.ToString("#0")

            txtTEW_C.Text = Lin.TW1_H.ToString("#0.#")
            txtTSW_C.Text = Lin.TW2_H.ToString("#0.#")
            txtTR_C.Text = Lin.TR_H.ToString("#0.#")
            txtHR_C.Text = Lin.HR_H.ToString("#0")
            txtCW_C.Text = Lin.VW_H.ToString("#0")
            txtQT_C.Text = Lin.QT_H.ToString("#0.00")
            txtQTT_C.Text = Lin.QTT_H.ToString("#0.00")
            txtAPW_C.Text = Lin.PAW_H.ToString("#0.##")
            txtTSA_C.Text = Lin.TL2_H.ToString("#0.#")
            txtHRS_C.Text = Lin.HR2_H.ToString("#0")

            ' The primary-air panel only matters when the unit takes primary air.
            pnPrimarioRes.Visible = Lin.VP > 0
            ' Values are written whether or not the panel shows; the primary-air capacities QTP_K
            ' and QTP_H are set here rather than in the blocks above.
            txtVPR.Text = Lin.VP.ToString("#0")
            txtVPRLS.Text = Lin.VPls.ToString("#0.#")
            txtTPR_F.Text = Lin.TP_K.ToString("#0.#")
            txtHRP_F.Text = Lin.HRP_K.ToString("#0")
            txtQTP_F.Text = Lin.QTP_K.ToString("#0.00")
            txtTPR_C.Text = Lin.TP_H.ToString("#0.#")
            txtHRP_C.Text = Lin.HRP_H.ToString("#0")
            txtQTP_C.Text = Lin.QTP_H.ToString("#0.00")

            ' Sound per band, F63 to F8000, each as a whole number.
            txt63st.Text = Lin.F63.ToString("#0")
            txt125st.Text = Lin.F125.ToString("#0")
            txt250st.Text = Lin.F250.ToString("#0")
            txt500st.Text = Lin.F500.ToString("#0")
            txt1000st.Text = Lin.F1000.ToString("#0")
            txt2000st.Text = Lin.F2000.ToString("#0")
            txt4000st.Text = Lin.F4000.ToString("#0")
            txt8000st.Text = Lin.F8000.ToString("#0")

            ' The picture is the bitmap stored under CTT in rm, the same one the report prints.
            picCTT.Image = CType(rm.GetObject("CTT"), Bitmap)

        Catch ex As datos.Excepcion.clsError
            ' A clsError passes through; other exceptions are wrapped in objError, so Load
            ' receives a clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' The first call builds the LW_CTT report in a new viewer and shows it in print layout; later
    ''' calls bring that viewer forward until seekPIM clears it.
    ''' </summary>
    Private Sub ImprimeReportViewer()
        Try
            If IsNothing(Me._reportViewer) Then
                Me._reportViewer = New frmReportViewer(Me, Me.txtProducto.Text)
                Dim informeLocal As Microsoft.Reporting.WinForms.LocalReport = Me._reportViewer.ReportViewer.LocalReport
                With CType(New BELVOVIA.Reports.Products.LW.Win.ReportManagerWinLW() With {
                            .LocalReport = informeLocal
                          }, BELVOVIA.Reports.Products.LW.Win.IReportManagerWinLW)
                    ' The data source is _CTT itself, so the report prints the calculated values
                    ' and whatever TEXTO seekPIM left, not edits made in the boxes; the picture is
                    ' the CTT resource sent as Base64.
                    .WithReportAsAssemblyEmbeddedResource(BELVOVIA.Reports.Options.ReportManagerOptions.Assmebly(BELVOVIA.Reports.Enums.eAssembly.ReportingWebV001), BELVOVIA.Reports.Options.ReportManagerOptions.Resource(BELVOVIA.Reports.Enums.eResource.LW_CTT)) _
                            .WithReportParameters(New Dictionary(Of String, String) _
                                                  From {
                                                      {"tTitulo", miTitulo.Text},
                                                      {"tFecha", Date.Now.ToShortDateString},
                                                      {"imageDIFUSOR", BELVOVIA.Reports.Web.ReportManagerExtensions.ConvertToBase64String(.BitmapToByteArray(CType(rm.GetObject("CTT"), Bitmap)))},
                                                      {"lblEjecucion", IdiomaObj("rptEjecucion", textosTB)},
                                                      {"lblObservaciones", IdiomaObj("rptObservaciones", textosTB)},
                                                      {"lblResultado", IdiomaObj("rptResultado", textosTB)},
                                                      {"lblPagina", IdiomaObj("rptPagina", textosTB)},
                                                      {"lblFecha", IdiomaObj("rptFecha", textosTB)}
                                                  }) _
                            .WithReportDataSources(New List(Of BELVOVIA.Reports.Common.ReportDSource) From {
                                                   New BELVOVIA.Reports.Common.ReportDSource() With {
                                                     .DataSource = New List(Of SelroLix.CTT.DTOs.CttDTO) From {_CTT},
                                                     .DataSetName = "dsCTT"
                                                   }
                                                   }) _
                            .WithEnableExternalImages() _
                            .CreateReport()
                End With
                Me._reportViewer.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                Me._reportViewer.Show()
            Else
                Me._reportViewer.BringToFront()
            End If

        Catch ex As datos.Excepcion.clsError
            ' Errors from the report are shown through msgError rather than passed back to the
            ' menu handler.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Same switch as frmFichaCNVA's seekPIM, on _CTT and txtTextoCTT: each click restores the
    ''' calculated text, and CallApi decides whether the PIM text is then fetched.
    ''' </summary>
    Private Sub seekPIM(Optional PIM As Boolean = False)
        If Not System.Boolean.Parse(ConfigurationManager.AppSettings("GetCodeTextFromAPI")) Then
            Return
        End If
        If PIM Then
            txtTextoCTT.Text = TextoInicial
            _CTT.TEXTO = TextoInicial
            ' Dropping the viewer matters here because the report reads _CTT.TEXTO directly, so a
            ' rebuilt report shows the text this call leaves.
            Me._reportViewer = Nothing
            If Me.CallApi Then
                ' Cleared first so the next click only restores; a non-200 reply sets it back so
                ' the next click retries.
                Me.CallApi = False
                ' Sends the code box, the part of the code before its first hyphen (e.g. "AB-12"
                ' gives "AB") and the program's language.
                Dim code As Object = BelvoviaPIMClient.GetProductByCode(Me.txtProducto.Text, _CTT.CODIGO.ToString.Split("-"c).First(), BelvoviaApplication.ParseLanguage(idioma))
                If code.StatusCode.Equals(200) Then
                    txtTextoCTT.Text = code.CodeText
                    _CTT.TEXTO = code.CodeText
                Else
                    Me.CallApi = True
                End If
                Return
            End If
            ' A click that only restored the text makes the next one fetch.
            Me.CallApi = True
        End If
    End Sub
End Class
