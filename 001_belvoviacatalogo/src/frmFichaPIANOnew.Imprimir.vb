Partial Public Class frmFichaPIANOnew

    ''' <summary>
    ''' Gives IReportViewerReference the stored viewer window. This sheet's menu prints with
    ''' Print_Cuadro instead.
    ''' </summary>
    Protected Friend Property ReportViewer As frmReportViewer Implements IReportViewerReference.ReportViewer
        Get
            Return _reportViewer
        End Get
        Set(value As frmReportViewer)
            _reportViewer = value
        End Set
    End Property

    ''' <summary>
    ''' The sheet shows the row it was opened with; the family names the texts and the picture.
    ''' </summary>
    Private Sub frmFichaPIANOnew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, Me.Name)
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption and title come from the family, not from the row.
            Me.Text = miFam
            miTitulo.Text = Me.Text
            lblVersion.Text = "Prg Ver:" & controles.superFrm.version
            lblFecha.Text = Now().Date
            ' With no row, the sheet keeps only its translated texts, title, version and date.
            If miReg Is Nothing Then Exit Sub
            llenaFicha(Me, miReg)
            ' miCod is set only when the row has a CODIGO column; otherwise it keeps its earlier
            ' value.
            If miReg.Table.Columns.Contains("CODIGO") Then miCod = miReg("CODIGO").ToString
            ' Taken after llenaFicha, so it holds the text the row put in txtTexto.
            TextoInicial = txtTexto.Text
            ' The regulation panel is shown only for rows that carry a regulation range.
            pnEIK.Visible = miReg.Table.Columns.Contains("rVZUnom")
        Catch ex As Exception
            ' Errors are shown, not rethrown, so the form still opens with whatever was filled
            ' before the failure.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsPortapapeles"
                    My.Computer.Clipboard.SetImage(CaptureCuadro(pnPrint))
                Case "tsImprimir"
                    ' Prints the panel as drawn on screen, not through a report.
                    Print_Cuadro(pnPrint)
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
