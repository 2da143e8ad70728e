Imports System.Configuration
Imports BELVOVIA.Calculators.ImgAirThrow.Servicios
Imports BELVOVIA.Calculators.SLDTO.DIF
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Win

''' <summary>
''' The diffuser data sheet's start, menu (clipboard, print, PIM text, exit), panel borders, the
''' air-jet picture of the model and the printed report.
''' </summary>
Partial Public Class frmFichaDifusorCompleta

    Private Sub frmFichaDifusorCompleta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, Me.Name)
            miDic = New catalogo.clases.clsDicio(controles.superFrm.idioma, "")
            revisaIdioma(Me, idiomaForm.getListadoDT())
            revisaTT(Me, idiomaForm.getListadoDT())
            Location = New System.Drawing.Point(0, 0)

            Cargamodelo()
            Me.Text = miTitulo.Text
            lblVersion.Text = "Prg Ver:" & controles.superFrm.version
            lblFecha.Text = Now().Date

            ' Kept after Cargamodelo so that seekPIM can always restore the texts the sheet came
            ' with.
            TextoInicial = txtDescripcion.Text
            TextoInicialSK = txtDescripcionSK.Text

            If IsPimApiOn AndAlso Boolean.Parse(ConfigurationManager.AppSettings("GetCodeTextFromAPI")) = True Then
                tsPIM.Visible = True
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsPortapapeles"
                    ' The clipboard gets the panel as it is on screen.
                    My.Computer.Clipboard.SetImage(CaptureCuadro(pnPrint))
                Case "tsImprimir", "tsImprimirPIM"
                    ImprimeReportViewer()
                Case "tsPIM"
                    seekPIM()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub pn_Paint(sender As Object, e As PaintEventArgs) Handles pnPrint.Paint, pnProducto.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, CInt(sender.Width - 2), CInt(sender.Height - 2)))
        End Using
    End Sub

    ''' <summary>
    ''' Draws the air jet of the model (throw, velocity, temperature drops) into picVena: the slot
    ''' picture for the linear families, the diffuser picture for the others. A family or row the
    ''' picture service cannot draw leaves the picture empty. The services write their labels at
    ''' fixed points of a canvas about 1000 pixels wide, so they draw at 2.5 times the box's size and
    ''' the box shrinks the picture to fit.
    ''' </summary>
    Private Sub pintaVena()
        Try
            picVena.Image = Nothing
            Dim lienzo As New Size(picVena.Width * 5 \ 2, picVena.Height * 5 \ 2)
            Dim dto As Difusor_DTO = varios.GetItem(Of Difusor_DTO)(miDif)
            If dto Is Nothing Then Exit Sub
            Dim bytes As Byte()
            If Lineales.Contains(miFam) Then
                Dim vena As New SlotDiffusersAirThrowService With {.picSize = lienzo, .ImgTitle = txtProducto.Text}
                vena.DifusserDto = dto
                vena.creaBMP()
                bytes = vena.MiImageBytes
            Else
                Dim vena As New DifusserAirThrowService With {.KeyFamily = miFam, .picSize = lienzo, .ImgTitle = txtProducto.Text}
                vena.DifusserDto = dto
                vena.creaBMP()
                bytes = vena.MiImageBytes
            End If
            If bytes IsNot Nothing Then picVena.Image = Image.FromStream(New IO.MemoryStream(bytes))
        Catch ex As Exception
            picVena.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The report's "dsDATA" set is this one line, with the code and text as the sheet shows them.
    ''' </summary>
    Private Function LoadProduct() As List(Of Object)
        Dim tabla As DataTable = miDif.Table.Clone
        tabla.ImportRow(miDif)
        tabla.Rows(0)("CODIGO") = txtProducto.Text
        tabla.Rows(0)("TEXTO") = txtDescripcion.Text
        Return tabla.DefaultView.Cast(Of Object).ToList
    End Function

    Private Sub ImprimeReportViewer()
        Try
            ' The report is built on the first print; later prints bring the same window forward.
            If IsNothing(_reportViewer) Then
                _reportViewer = New frmReportViewer(Me, txtProducto.Text)
                Dim imagen As String = ""
                If picProducto.Image IsNot Nothing Then
                    Using ms As New IO.MemoryStream
                        picProducto.Image.Save(ms, Drawing.Imaging.ImageFormat.Png)
                        imagen = Convert.ToBase64String(ms.ToArray)
                    End Using
                End If
                With CType(New BELVOVIA.Reports.Products.DIF.Win.ReportManagerWinDif() With {
                            .LocalReport = _reportViewer.ReportViewer.LocalReport
                          }, BELVOVIA.Reports.Win.IReportManagerWin)
                    .WithReportAsAssemblyEmbeddedResource(ReportManagerOptions.Assmebly(eAssembly.ReportingWebV001), ReportManagerOptions.Resource(eResource.Dif)) _
                    .WithReportParameters(New Dictionary(Of String, String) From {
                                              {"tTitulo", miTitulo.Text},
                                              {"tFecha", Date.Now.ToShortDateString},
                                              {"imageDIFUSOR", imagen},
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

    ''' <summary>
    ''' Each click first restores the stored texts. While CallApi is True it then asks the PIM
    ''' service for the texts of the code and accessory; any 200 answer sets CallApi to False, so the
    ''' next click only restores the stored texts and sets it back to True.
    ''' </summary>
    Private Sub seekPIM()
        txtDescripcion.Text = TextoInicial
        txtDescripcionSK.Text = TextoInicialSK
        ' The next print builds a new report from the changed texts.
        _reportViewer = Nothing
        If CallApi Then
            Dim lengua = BelvoviaApplication.ParseLanguage(controles.superFrm.idioma)
            Dim respuesta = BelvoviaPIMClient.GetProductByCode(txtProducto.Text, txtProducto.Text.Split("-").First, lengua)
            If respuesta.StatusCode.Equals(200) Then
                txtDescripcion.Text = $"PIM:{respuesta.CodeText}"
                CallApi = False
            End If
            If txtSK.Text <> "" Then
                Dim respuestaSK = BelvoviaPIMClient.GetProductByCode(txtSK.Text, txtSK.Text.Split("-").First, lengua)
                If respuestaSK.StatusCode.Equals(200) Then
                    txtDescripcionSK.Text = $"PIM:{respuestaSK.CodeText}"
                    CallApi = False
                End If
            End If
        Else
            CallApi = True
        End If
    End Sub
End Class
