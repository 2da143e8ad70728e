''' <summary>
''' Lets a form expose and swap its report viewer instance.
''' </summary>
Public Interface IReportViewerReference
  Property ReportViewer As frmReportViewer
End Interface
