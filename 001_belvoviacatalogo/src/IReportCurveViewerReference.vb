''' <summary>
''' Lets a form expose and swap its curve report viewer.
''' </summary>
Public Interface IReportCurveViewerReference
  Property ReportCurveViewer As frmReportViewer
End Interface
