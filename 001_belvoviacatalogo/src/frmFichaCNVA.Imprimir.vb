Partial Public Class frmFichaCNVA

    ''' <summary>
    ''' Exposes the cached report window; when it is Nothing, the next print rebuilds the report.
    ''' </summary>
    Protected Friend Property ReportViewer As frmReportViewer Implements IReportViewerReference.ReportViewer
        Get
            Return _reportViewer
        End Get
        Set(value As frmReportViewer)
            _reportViewer = value
        End Set
    End Property

End Class
