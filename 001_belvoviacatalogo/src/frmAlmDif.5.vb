Option Compare Text

Imports BELVOVIA.Reports.Catalogo.Manager.Dif
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Win
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles

''' <summary>
''' Printing of the diffuser store through the report viewer, and the title of each family.
''' </summary>
Partial Public Class frmAlmDif

    ''' <summary>
    ''' The viewer passed in is closed and disposed first; because form is ByVal, the new viewer is
    ''' kept in _reportViewerDif rather than in the caller's variable.
    ''' </summary>
    Private Sub ImprimeReportViewer(dt As DataTable, valores As ArrayList, mTitulo As String, report As eResourceCatalogo, form As frmReportViewer)
        Try
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            ' Each print opens a new, non-blocking report window; the previous one is closed
            ' above.
            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerDif = form
            ' The data source name "dsDifusor" must match the dataset name in the embedded report
            ' definition, or the report gets no data. LimpiaTabla and CreaParametros both receive
            ' the same valores list.
            _rptDif = New ReportManagerWinDif With {
              .LocalReport = form.ReportViewer.LocalReport
            }.
              WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.Assembly(eAssembly.ReportingCatalogoV001),
                                                   ReportManagerOptionsCatalogo.Resource(report)).
              WithReportDataSources(New List(Of ReportDSource) From {
                                    New ReportDSource With {
                                    .DataSource = ReportManagerWindDifConfiguration.LimpiaTabla(dt, valores),
                                    .DataSetName = "dsDifusor"
                                    }
                                    }).
                                    WithReportParameters(ReportManagerWindDifConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))).
                                    WithEnableExternalImages.CreateReport()
            ' The report opens in print layout rather than in the normal view.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
        Catch dbErr As datos.Excepcion.clsError
            ' A clsError is shown as it is; any other exception is wrapped in objError with the
            ' "Configurador" annex.
            msgError(dbErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report parameters Titulo, Fecha, Pagina, tFecha and Version. The page and date
    ''' labels are read from a copy of the "texto" table in the current language.
    ''' </summary>
    Function LoadParameters(titulo As String) As Generic.Dictionary(Of String, String)
        Dim dtPrep = New clsIdiomas(superFrm.idioma, "texto").getListadoDT.Copy
        ' An empty or Nothing title falls back to the header text.
        If String.IsNullOrEmpty(titulo) Then
            titulo = miTitulo.Text
        End If
        Dim listaPar As New Generic.Dictionary(Of String, String) From
          {
            {"Titulo", titulo},
            {"Fecha", DateTime.Now.ToShortDateString}
          }
        ' First() throws if "rptProPagina" or "rptProFecha" is missing, and ImprimeReportViewer's
        ' handler catches it. Under Option Compare Text this match ignores case.
        listaPar.Add("Pagina", (From dr In dtPrep
                  Where dr.Field(Of String)("obj") = "rptProPagina").First().Item("texto"))
        listaPar.Add("tFecha", (From dr In dtPrep
                                Where dr.Field(Of String)("obj") = "rptProFecha").First().Item("texto"))
        ' Trim removes spaces around the version before it is wrapped in the fixed label.
        listaPar.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(superFrm.version) & ")")
        Return listaPar
    End Function

    ''' <summary>
    ''' The store's title per diffuser family, from the same title texts as the data sheet. An
    ''' unknown family gives an empty title.
    ''' </summary>
    Function titPro(miPro) As String
        ' Several families share one title key. For example, "DSXL" and "DSXW" both give the
        ' "tDSX" text, and under Option Compare Text "dsxl" matches too.
        Select Case miPro
            Case "DQJ", "DQJF", "DQJSL", "DQJSLC", "DQJAR", "DO", "DQF", "DHV", "BDA"
                Return SacaError("tDQJ", superFrm.textosTB)
            Case "PIL"
                Return SacaError("tPIL", superFrm.textosTB)
            Case "DBB", "4DE", "4DF", "IKA", "ZMD", "IDA", "DAV", "IGA", "CDD", "STV"
                Return SacaError("tDBB", superFrm.textosTB)
            Case "DSA"
                Return SacaError("tDSA", superFrm.textosTB)
            Case "DSC", "DSCP", "DSCU", "DSCPL", "DSCL", "DSCXL", "DSCXLS"
                Return SacaError("tDSC", superFrm.textosTB)
            Case "DSX", "DSXL", "DSXW"
                Return SacaError("tDSX", superFrm.textosTB)
            Case "LWD"
                Return SacaError("tLWD", superFrm.textosTB)
            Case "PUSH"
                Return SacaError("tQLL", superFrm.textosTB)
            Case "SARQP", "SIA"
                Return SacaError("tSARSQ", superFrm.textosTB)
            Case "TVO"
                Return SacaError("tTVSV", superFrm.textosTB)
            Case "WDA"
                Return SacaError("tWDA", superFrm.textosTB)
            ' An unknown family gives an empty title.
            Case Else
                Return ""
        End Select
    End Function
End Class
