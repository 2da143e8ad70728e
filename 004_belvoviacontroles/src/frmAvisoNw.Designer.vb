<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvisoNw
    Inherits superFrm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAvisoNw))
        Me.pnTotal = New System.Windows.Forms.Panel()
        Me.btnModifica = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnNO = New System.Windows.Forms.Button()
        Me.btnSi = New System.Windows.Forms.Button()
        Me.picCartel = New System.Windows.Forms.PictureBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.txtMensaje = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        CType(Me.picCartel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.BackColor = System.Drawing.Color.White
        Me.pnTotal.Controls.Add(Me.btnModifica)
        Me.pnTotal.Controls.Add(Me.btnNuevo)
        Me.pnTotal.Controls.Add(Me.btnNO)
        Me.pnTotal.Controls.Add(Me.btnSi)
        Me.pnTotal.Controls.Add(Me.picCartel)
        Me.pnTotal.Controls.Add(Me.btnCancelar)
        Me.pnTotal.Controls.Add(Me.btnAceptar)
        Me.pnTotal.Controls.Add(Me.txtMensaje)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTotal.Location = New System.Drawing.Point(0, 0)
        Me.pnTotal.Name = "pnTotal"
        Me.pnTotal.Size = New System.Drawing.Size(414, 144)
        Me.pnTotal.TabIndex = 0
        '
        'btnModifica
        '
        Me.btnModifica.BackColor = System.Drawing.Color.Gray
        Me.btnModifica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModifica.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModifica.ForeColor = System.Drawing.Color.White
        Me.btnModifica.Location = New System.Drawing.Point(362, 101)
        Me.btnModifica.Name = "btnModifica"
        Me.btnModifica.Size = New System.Drawing.Size(40, 25)
        Me.btnModifica.TabIndex = 37
        Me.btnModifica.Text = "Modificar"
        Me.btnModifica.UseVisualStyleBackColor = False
        Me.btnModifica.Visible = False
        '
        'btnNuevo
        '
        Me.btnNuevo.BackColor = System.Drawing.Color.Gray
        Me.btnNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.ForeColor = System.Drawing.Color.White
        Me.btnNuevo.Location = New System.Drawing.Point(21, 101)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(40, 25)
        Me.btnNuevo.TabIndex = 36
        Me.btnNuevo.Text = "Añadir"
        Me.btnNuevo.UseVisualStyleBackColor = False
        Me.btnNuevo.Visible = False
        '
        'btnNO
        '
        Me.btnNO.BackColor = System.Drawing.Color.Gray
        Me.btnNO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNO.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNO.ForeColor = System.Drawing.Color.White
        Me.btnNO.Location = New System.Drawing.Point(316, 101)
        Me.btnNO.Name = "btnNO"
        Me.btnNO.Size = New System.Drawing.Size(40, 25)
        Me.btnNO.TabIndex = 35
        Me.btnNO.Text = "No"
        Me.btnNO.UseVisualStyleBackColor = False
        Me.btnNO.Visible = False
        '
        'btnSi
        '
        Me.btnSi.BackColor = System.Drawing.Color.Gray
        Me.btnSi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSi.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSi.ForeColor = System.Drawing.Color.White
        Me.btnSi.Location = New System.Drawing.Point(67, 101)
        Me.btnSi.Name = "btnSi"
        Me.btnSi.Size = New System.Drawing.Size(40, 25)
        Me.btnSi.TabIndex = 34
        Me.btnSi.Text = "Si"
        Me.btnSi.UseVisualStyleBackColor = False
        Me.btnSi.Visible = False
        '
        'picCartel
        '
        Me.picCartel.BackColor = System.Drawing.Color.Transparent
        Me.picCartel.Location = New System.Drawing.Point(12, 12)
        Me.picCartel.Name = "picCartel"
        Me.picCartel.Size = New System.Drawing.Size(64, 64)
        Me.picCartel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCartel.TabIndex = 33
        Me.picCartel.TabStop = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Gray
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.White
        Me.btnCancelar.Location = New System.Drawing.Point(270, 101)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(40, 25)
        Me.btnCancelar.TabIndex = 32
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        Me.btnCancelar.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.Gray
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.White
        Me.btnAceptar.Location = New System.Drawing.Point(113, 101)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(40, 25)
        Me.btnAceptar.TabIndex = 31
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = False
        Me.btnAceptar.Visible = False
        '
        'txtMensaje
        '
        Me.txtMensaje.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMensaje.AutoSize = True
        Me.txtMensaje.BackColor = System.Drawing.Color.Transparent
        Me.txtMensaje.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMensaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtMensaje.Location = New System.Drawing.Point(99, 12)
        Me.txtMensaje.MaximumSize = New System.Drawing.Size(300, 0)
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.Size = New System.Drawing.Size(8, 32)
        Me.txtMensaje.TabIndex = 30
        Me.txtMensaje.Text = dSalto
        Me.txtMensaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAvisoNw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 144)
        Me.Controls.Add(Me.pnTotal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAvisoNw"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mensaje"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        CType(Me.picCartel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnTotal As System.Windows.Forms.Panel
    Friend WithEvents picCartel As System.Windows.Forms.PictureBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents txtMensaje As System.Windows.Forms.Label
    Friend WithEvents btnModifica As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnNO As System.Windows.Forms.Button
    Friend WithEvents btnSi As System.Windows.Forms.Button
End Class
