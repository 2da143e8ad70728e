''' <summary>
''' Hosts a report viewer in its own window and tells the form that opened it when the window goes
''' away. The constructor stores the optional parent before InitializeComponent and uses the given
''' title as the caption. Loading the form refreshes the report. On close, the parent's ReportViewer
''' reference is set to Nothing. When the parent also implements IReportCurveViewerReference, its
''' ReportCurveViewer reference is cleared as well.
''' </summary>
Public Class frmReportViewer

    Sub New(Optional ByVal parent As Form = Nothing, Optional tittle As String = "")

        ' This call is required by the designer.
        Me._parent = parent
        InitializeComponent()

        Me.Text = tittle

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private _parent As Form

    Private Sub frmReportViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ReportViewer.RefreshReport()
    End Sub

    Private Sub frmReportViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim changProjectWindow As IReportViewerReference = CType(_parent, IReportViewerReference)
        If Not IsNothing(_parent) Then
            changProjectWindow.ReportViewer = Nothing
        End If

        If Not IsNothing(_parent) AndAlso GetType(IReportCurveViewerReference).IsAssignableFrom(_parent.GetType) Then
            Dim changCurveWindow As IReportCurveViewerReference = CType(_parent, IReportCurveViewerReference)
            If Not IsNothing(_parent) Then
                changCurveWindow.ReportCurveViewer = Nothing
            End If
        End If

    End Sub
End Class
