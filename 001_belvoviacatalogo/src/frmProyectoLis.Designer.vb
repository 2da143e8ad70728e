<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProyectoLis
    Inherits belvovia.controles.frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents tsInformes As System.Windows.Forms.ToolStrip
    Friend WithEvents tsProyectoA As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProyectoB As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProyectoTec As System.Windows.Forms.ToolStripButton
    Public WithEvents ReportViewer As Microsoft.Reporting.WinForms.ReportViewer
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsInformes = New System.Windows.Forms.ToolStrip()
        Me.tsProyectoA = New System.Windows.Forms.ToolStripButton()
        Me.tsProyectoB = New System.Windows.Forms.ToolStripButton()
        Me.tsProyectoTec = New System.Windows.Forms.ToolStripButton()
        Me.ReportViewer = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.pnTotal.SuspendLayout()
        Me.tsInformes.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.ReportViewer)
        Me.pnTotal.Controls.Add(Me.tsInformes)
        Me.pnTotal.Size = New System.Drawing.Size(936, 600)
        '
        'tsInformes
        '
        Me.tsInformes.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsInformes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsProyectoA, Me.tsProyectoB, Me.tsProyectoTec})
        Me.tsInformes.Location = New System.Drawing.Point(0, 0)
        Me.tsInformes.Name = "tsInformes"
        Me.tsInformes.Size = New System.Drawing.Size(936, 25)
        Me.tsInformes.TabIndex = 2
        '
        'tsProyectoA
        '
        Me.tsProyectoA.Name = "tsProyectoA"
        Me.tsProyectoA.Text = "Project"
        '
        'tsProyectoB
        '
        Me.tsProyectoB.Name = "tsProyectoB"
        Me.tsProyectoB.Text = "Project with prices"
        '
        'tsProyectoTec
        '
        Me.tsProyectoTec.Name = "tsProyectoTec"
        Me.tsProyectoTec.Text = "Technical data"
        '
        'ReportViewer
        '
        Me.ReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer.Location = New System.Drawing.Point(0, 25)
        Me.ReportViewer.Name = "ReportViewer"
        Me.ReportViewer.Size = New System.Drawing.Size(936, 575)
        Me.ReportViewer.TabIndex = 1
        '
        'miTitulo
        '
        Me.miTitulo.Text = "Print project"
        '
        'frmProyectoLis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(936, 600)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = True
        Me.Name = "frmProyectoLis"
        Me.Text = "Print project"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.tsInformes.ResumeLayout(False)
        Me.tsInformes.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
