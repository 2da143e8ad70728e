<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProyectoRec
    Inherits belvovia.controles.frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents visorH As System.Windows.Forms.WebBrowser

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents botones As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbProSeek As System.Windows.Forms.ToolBar
    Friend WithEvents btnBusca As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnGraba As System.Windows.Forms.ToolBarButton
    Friend WithEvents s1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolBarButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProyectoRec))
        Me.botones = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbProSeek = New System.Windows.Forms.ToolBar()
        Me.btnBusca = New System.Windows.Forms.ToolBarButton()
        Me.btnGraba = New System.Windows.Forms.ToolBarButton()
        Me.s1 = New System.Windows.Forms.ToolBarButton()
        Me.btnSalir = New System.Windows.Forms.ToolBarButton()
        Me.visorH = New System.Windows.Forms.WebBrowser()
        Me.pnTotal.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.Panel2)
        Me.pnTotal.Controls.Add(Me.visorH)
        Me.pnTotal.Size = New System.Drawing.Size(792, 566)
        Me.pnTotal.Controls.SetChildIndex(Me.visorH, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.Panel2, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'botones
        '
        Me.botones.ImageStream = CType(resources.GetObject("botones.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.botones.TransparentColor = System.Drawing.Color.Transparent
        Me.botones.Images.SetKeyName(0, "")
        Me.botones.Images.SetKeyName(1, "")
        Me.botones.Images.SetKeyName(2, "")
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbProSeek)
        Me.Panel2.Location = New System.Drawing.Point(592, 514)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(141, 40)
        Me.Panel2.TabIndex = 107
        '
        'tbProSeek
        '
        Me.tbProSeek.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbProSeek.AutoSize = False
        Me.tbProSeek.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnBusca, Me.btnGraba, Me.s1, Me.btnSalir})
        Me.tbProSeek.ButtonSize = New System.Drawing.Size(32, 32)
        Me.tbProSeek.Divider = False
        Me.tbProSeek.Dock = System.Windows.Forms.DockStyle.Right
        Me.tbProSeek.DropDownArrows = True
        Me.tbProSeek.ImageList = Me.botones
        Me.tbProSeek.Location = New System.Drawing.Point(11, 0)
        Me.tbProSeek.Name = "tbProSeek"
        Me.tbProSeek.ShowToolTips = True
        Me.tbProSeek.Size = New System.Drawing.Size(128, 38)
        Me.tbProSeek.TabIndex = 105
        '
        'btnBusca
        '
        Me.btnBusca.ImageIndex = 0
        Me.btnBusca.Name = "btnBusca"
        Me.btnBusca.Tag = "Busca"
        '
        'btnGraba
        '
        Me.btnGraba.ImageIndex = 1
        Me.btnGraba.Name = "btnGraba"
        Me.btnGraba.Tag = "Graba"
        '
        's1
        '
        Me.s1.Name = "s1"
        Me.s1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.s1.Tag = "s1"
        '
        'btnSalir
        '
        Me.btnSalir.ImageIndex = 2
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Tag = "Salir"
        '
        'visorH
        '
        Me.visorH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.visorH.Location = New System.Drawing.Point(0, 0)
        Me.visorH.MinimumSize = New System.Drawing.Size(20, 20)
        Me.visorH.Name = "visorH"
        Me.visorH.Size = New System.Drawing.Size(792, 566)
        Me.visorH.TabIndex = 108
        '
        'frmProyectoRec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Name = "frmProyectoRec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nothing"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
