<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIdioma
    Inherits belvovia.controles.frmBaseA

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lisPic As System.Windows.Forms.ImageList
    Friend WithEvents btnES As belvovia.controles.miBoton
    Friend WithEvents btnDE As belvovia.controles.miBoton
    Friend WithEvents lblTexto As System.Windows.Forms.Label
    Friend WithEvents btnFR As belvovia.controles.miBoton
    Friend WithEvents btnHU As belvovia.controles.miBoton
    Friend WithEvents btnIT As belvovia.controles.miBoton
    Friend WithEvents btnNL As belvovia.controles.miBoton
    Friend WithEvents btnPL As belvovia.controles.miBoton
    Friend WithEvents btnEN As belvovia.controles.miBoton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIdioma))
        Me.lisPic = New System.Windows.Forms.ImageList(Me.components)
        Me.btnES = New belvovia.controles.miBoton()
        Me.btnDE = New belvovia.controles.miBoton()
        Me.lblTexto = New System.Windows.Forms.Label()
        Me.btnEN = New belvovia.controles.miBoton()
        Me.btnHU = New belvovia.controles.miBoton()
        Me.btnFR = New belvovia.controles.miBoton()
        Me.btnIT = New belvovia.controles.miBoton()
        Me.btnNL = New belvovia.controles.miBoton()
        Me.btnPL = New belvovia.controles.miBoton()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.btnPL)
        Me.pnTotal.Controls.Add(Me.btnNL)
        Me.pnTotal.Controls.Add(Me.btnIT)
        Me.pnTotal.Controls.Add(Me.btnFR)
        Me.pnTotal.Controls.Add(Me.btnHU)
        Me.pnTotal.Controls.Add(Me.btnEN)
        Me.pnTotal.Controls.Add(Me.btnES)
        Me.pnTotal.Controls.Add(Me.btnDE)
        Me.pnTotal.Controls.Add(Me.lblTexto)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(400, 165)
        '
        'pnTitulo
        '
        Me.pnTitulo.Size = New System.Drawing.Size(400, 32)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(400, 32)
        '
        'ttForm
        '
        Me.ttForm.Active = False
        '
        'lisPic
        '
        Me.lisPic.ImageStream = CType(resources.GetObject("lisPic.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.lisPic.TransparentColor = System.Drawing.Color.Transparent
        Me.lisPic.Images.SetKeyName(0, "Alemania_on.gif")
        Me.lisPic.Images.SetKeyName(1, "Alemania.gif")
        Me.lisPic.Images.SetKeyName(2, "inglaterra_on.gif")
        Me.lisPic.Images.SetKeyName(3, "inglaterra.gif")
        Me.lisPic.Images.SetKeyName(4, "españa_on.gif")
        Me.lisPic.Images.SetKeyName(5, "españa.gif")
        Me.lisPic.Images.SetKeyName(6, "francia_on.gif")
        Me.lisPic.Images.SetKeyName(7, "francia.gif")
        Me.lisPic.Images.SetKeyName(8, "italia_on.gif")
        Me.lisPic.Images.SetKeyName(9, "italia.gif")
        Me.lisPic.Images.SetKeyName(10, "Polonia_on.gif")
        Me.lisPic.Images.SetKeyName(11, "Polonia.gif")
        Me.lisPic.Images.SetKeyName(12, "hungria_on.gif")
        Me.lisPic.Images.SetKeyName(13, "hungria.gif")
        Me.lisPic.Images.SetKeyName(14, "dinamarca_on.gif")
        Me.lisPic.Images.SetKeyName(15, "dinamarca.gif")
        Me.lisPic.Images.SetKeyName(16, "holanda_on.gif")
        Me.lisPic.Images.SetKeyName(17, "holanda.gif")
        Me.lisPic.Images.SetKeyName(18, "chekia_on.gif")
        Me.lisPic.Images.SetKeyName(19, "chekia.gif")
        Me.lisPic.Images.SetKeyName(20, "rusia_on.gif")
        Me.lisPic.Images.SetKeyName(21, "rusia.gif")
        Me.lisPic.Images.SetKeyName(22, "turkia.gif")
        Me.lisPic.Images.SetKeyName(23, "turkia_on.gif")
        '
        'btnES
        '
        Me.btnES.BackColor = System.Drawing.SystemColors.Control
        Me.btnES.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnES.Location = New System.Drawing.Point(228, 14)
        Me.btnES.Name = "btnES"
        Me.hpForm.SetShowHelp(Me.btnES, False)
        Me.btnES.Size = New System.Drawing.Size(50, 30)
        Me.btnES.TabIndex = 58
        Me.ttForm.SetToolTip(Me.btnES, "ES")
        '
        'btnDE
        '
        Me.btnDE.BackColor = System.Drawing.SystemColors.Control
        Me.btnDE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDE.Location = New System.Drawing.Point(120, 14)
        Me.btnDE.Name = "btnDE"
        Me.hpForm.SetShowHelp(Me.btnDE, False)
        Me.btnDE.Size = New System.Drawing.Size(50, 30)
        Me.btnDE.TabIndex = 57
        Me.ttForm.SetToolTip(Me.btnDE, "DE")
        '
        'lblTexto
        '
        Me.lblTexto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTexto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTexto.Location = New System.Drawing.Point(13, 111)
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Size = New System.Drawing.Size(376, 43)
        Me.lblTexto.TabIndex = 59
        '
        'btnEN
        '
        Me.btnEN.BackColor = System.Drawing.SystemColors.Control
        Me.btnEN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEN.Location = New System.Drawing.Point(12, 14)
        Me.btnEN.Name = "btnEN"
        Me.hpForm.SetShowHelp(Me.btnEN, False)
        Me.btnEN.Size = New System.Drawing.Size(50, 30)
        Me.btnEN.TabIndex = 60
        Me.ttForm.SetToolTip(Me.btnEN, "EN")
        '
        'btnHU
        '
        Me.btnHU.BackColor = System.Drawing.SystemColors.Control
        Me.btnHU.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHU.Location = New System.Drawing.Point(120, 63)
        Me.btnHU.Name = "btnHU"
        Me.hpForm.SetShowHelp(Me.btnHU, False)
        Me.btnHU.Size = New System.Drawing.Size(50, 30)
        Me.btnHU.TabIndex = 62
        Me.ttForm.SetToolTip(Me.btnHU, "HU")
        '
        'btnFR
        '
        Me.btnFR.BackColor = System.Drawing.SystemColors.Control
        Me.btnFR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFR.Location = New System.Drawing.Point(336, 14)
        Me.btnFR.Name = "btnFR"
        Me.hpForm.SetShowHelp(Me.btnFR, False)
        Me.btnFR.Size = New System.Drawing.Size(50, 30)
        Me.btnFR.TabIndex = 63
        Me.ttForm.SetToolTip(Me.btnFR, "FR")
        '
        'btnIT
        '
        Me.btnIT.BackColor = System.Drawing.SystemColors.Control
        Me.btnIT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIT.Location = New System.Drawing.Point(12, 63)
        Me.btnIT.Name = "btnIT"
        Me.hpForm.SetShowHelp(Me.btnIT, False)
        Me.btnIT.Size = New System.Drawing.Size(50, 30)
        Me.btnIT.TabIndex = 64
        Me.ttForm.SetToolTip(Me.btnIT, "IT")
        '
        'btnNL
        '
        Me.btnNL.BackColor = System.Drawing.SystemColors.Control
        Me.btnNL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNL.Location = New System.Drawing.Point(228, 63)
        Me.btnNL.Name = "btnNL"
        Me.hpForm.SetShowHelp(Me.btnNL, False)
        Me.btnNL.Size = New System.Drawing.Size(50, 30)
        Me.btnNL.TabIndex = 66
        Me.ttForm.SetToolTip(Me.btnNL, "NL")
        '
        'btnPL
        '
        Me.btnPL.BackColor = System.Drawing.SystemColors.Control
        Me.btnPL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPL.Location = New System.Drawing.Point(336, 63)
        Me.btnPL.Name = "btnPL"
        Me.hpForm.SetShowHelp(Me.btnPL, False)
        Me.btnPL.Size = New System.Drawing.Size(50, 30)
        Me.btnPL.TabIndex = 67
        Me.ttForm.SetToolTip(Me.btnPL, "PL")
        '
        'frmIdioma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.MinimizeBox = False
        Me.Name = "frmIdioma"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmInicio"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
