<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProyectoNom
    Inherits belvovia.controles.frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents chkFecha As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnLimpia As System.Windows.Forms.Button
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkFecha = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnLimpia = New System.Windows.Forms.Button()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.chkFecha)
        Me.pnTotal.Controls.Add(Me.Button1)
        Me.pnTotal.Controls.Add(Me.btnLimpia)
        Me.pnTotal.Controls.Add(Me.txtNombre)
        Me.pnTotal.Controls.Add(Me.lblNombre)
        Me.pnTotal.Size = New System.Drawing.Size(388, 115)
        Me.pnTotal.Controls.SetChildIndex(Me.lblNombre, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.btnLimpia, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.Button1, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.chkFecha, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'chkFecha
        '
        Me.chkFecha.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFecha.Location = New System.Drawing.Point(10, 52)
        Me.chkFecha.Name = "chkFecha"
        Me.chkFecha.Size = New System.Drawing.Size(368, 24)
        Me.chkFecha.TabIndex = 285
        Me.chkFecha.Text = "¿Cambiar fecha proyecto por fecha actual?"
        Me.chkFecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFecha.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(72, 84)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 22)
        Me.Button1.TabIndex = 284
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnLimpia
        '
        Me.btnLimpia.BackColor = System.Drawing.Color.Gray
        Me.btnLimpia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLimpia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpia.ForeColor = System.Drawing.Color.White
        Me.btnLimpia.Location = New System.Drawing.Point(240, 84)
        Me.btnLimpia.Name = "btnLimpia"
        Me.btnLimpia.Size = New System.Drawing.Size(88, 22)
        Me.btnLimpia.TabIndex = 283
        Me.btnLimpia.Text = "Cancel"
        Me.btnLimpia.UseVisualStyleBackColor = False
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.White
        Me.txtNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.ForeColor = System.Drawing.Color.Blue
        Me.txtNombre.Location = New System.Drawing.Point(155, 25)
        Me.txtNombre.MaxLength = 30
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(223, 21)
        Me.txtNombre.TabIndex = 282
        '
        'lblNombre
        '
        Me.lblNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.Location = New System.Drawing.Point(7, 7)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(376, 15)
        Me.lblNombre.TabIndex = 281
        Me.lblNombre.Text = "Indique un nuevo nombre para ese proyecto"
        '
        'frmProyectoNom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(388, 115)
        Me.Name = "frmProyectoNom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmResPass"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
