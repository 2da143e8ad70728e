<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContainer
    Inherits controles.superFrm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: the Windows Form Designer requires the following procedure
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContainer))
        Me.ssTotal = New System.Windows.Forms.StatusStrip()
        Me.btnProyecto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.belvovia = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnDoc = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnPrincipal = New System.Windows.Forms.MenuStrip()
        Me.ssTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssTotal
        '
        Me.ssTotal.AllowMerge = False
        Me.ssTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.ssTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ssTotal.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ssTotal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnProyecto, Me.belvovia, Me.btnDoc})
        Me.ssTotal.Location = New System.Drawing.Point(0, 679)
        Me.ssTotal.Name = "ssTotal"
        Me.ssTotal.Size = New System.Drawing.Size(1024, 22)
        Me.ssTotal.TabIndex = 3
        Me.ssTotal.Text = "ssTotal"
        '
        'btnProyecto
        '
        Me.btnProyecto.ActiveLinkColor = System.Drawing.Color.White
        Me.btnProyecto.AutoSize = False
        Me.btnProyecto.AutoToolTip = True
        Me.btnProyecto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnProyecto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProyecto.ForeColor = System.Drawing.Color.White
        Me.btnProyecto.Image = Global.belvovia.catalogo.My.Resources.Resources._24proyecto
        Me.btnProyecto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProyecto.IsLink = True
        Me.btnProyecto.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.btnProyecto.LinkColor = System.Drawing.Color.White
        Me.btnProyecto.Name = "btnProyecto"
        Me.btnProyecto.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.btnProyecto.Size = New System.Drawing.Size(336, 17)
        Me.btnProyecto.Spring = True
        Me.btnProyecto.Text = "Proyectos"
        Me.btnProyecto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProyecto.VisitedLinkColor = System.Drawing.Color.White
        '
        'belvovia
        '
        Me.belvovia.ActiveLinkColor = System.Drawing.Color.Gray
        Me.belvovia.AutoSize = False
        Me.belvovia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.belvovia.ForeColor = System.Drawing.Color.White
        Me.belvovia.IsLink = True
        Me.belvovia.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.belvovia.LinkColor = System.Drawing.Color.White
        Me.belvovia.Name = "belvovia"
        Me.belvovia.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.belvovia.Size = New System.Drawing.Size(336, 17)
        Me.belvovia.Spring = True
        Me.belvovia.Text = "belvovia.com"
        Me.belvovia.VisitedLinkColor = System.Drawing.Color.White
        '
        'btnDoc
        '
        Me.btnDoc.ActiveLinkColor = System.Drawing.Color.White
        Me.btnDoc.AutoSize = False
        Me.btnDoc.AutoToolTip = True
        Me.btnDoc.ForeColor = System.Drawing.Color.White
        Me.btnDoc.Image = Global.belvovia.catalogo.My.Resources.Resources._24documentos
        Me.btnDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDoc.IsLink = True
        Me.btnDoc.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.btnDoc.LinkColor = System.Drawing.Color.White
        Me.btnDoc.Name = "btnDoc"
        Me.btnDoc.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.btnDoc.Size = New System.Drawing.Size(336, 17)
        Me.btnDoc.Spring = True
        Me.btnDoc.Text = "Documentacion"
        Me.btnDoc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDoc.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnDoc.VisitedLinkColor = System.Drawing.Color.White
        '
        'mnPrincipal
        '
        Me.mnPrincipal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnPrincipal.Name = "mnPrincipal"
        Me.mnPrincipal.Size = New System.Drawing.Size(1024, 24)
        Me.mnPrincipal.TabIndex = 5
        '
        'frmContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 701)
        Me.Controls.Add(Me.mnPrincipal)
        Me.Controls.Add(Me.ssTotal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmContainer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BELVOVIA Auslegungsprogramm"
        Me.ssTotal.ResumeLayout(False)
        Me.ssTotal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents ssTotal As System.Windows.Forms.StatusStrip
    Protected WithEvents btnProyecto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnPrincipal As System.Windows.Forms.MenuStrip
    Protected WithEvents btnDoc As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents belvovia As System.Windows.Forms.ToolStripStatusLabel
End Class
