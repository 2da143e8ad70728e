<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProyectoLinea
    Inherits belvovia.controles.frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblPos1 As System.Windows.Forms.Label
    Friend WithEvents txtPos1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPos2 As System.Windows.Forms.Label
    Friend WithEvents txtPos2 As System.Windows.Forms.TextBox
    Friend WithEvents lblArticulo As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblUnidades As System.Windows.Forms.Label
    Friend WithEvents txtUnidades As System.Windows.Forms.TextBox
    Friend WithEvents lblPrecio As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents lblObservaciones As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPos1 = New System.Windows.Forms.Label()
        Me.txtPos1 = New System.Windows.Forms.TextBox()
        Me.lblPos2 = New System.Windows.Forms.Label()
        Me.txtPos2 = New System.Windows.Forms.TextBox()
        Me.lblArticulo = New System.Windows.Forms.Label()
        Me.txtArticulo = New System.Windows.Forms.TextBox()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.lblUnidades = New System.Windows.Forms.Label()
        Me.txtUnidades = New System.Windows.Forms.TextBox()
        Me.lblPrecio = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.lblObservaciones = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.pnTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.lblPos1)
        Me.pnTotal.Controls.Add(Me.txtPos1)
        Me.pnTotal.Controls.Add(Me.lblPos2)
        Me.pnTotal.Controls.Add(Me.txtPos2)
        Me.pnTotal.Controls.Add(Me.lblArticulo)
        Me.pnTotal.Controls.Add(Me.txtArticulo)
        Me.pnTotal.Controls.Add(Me.lblDescripcion)
        Me.pnTotal.Controls.Add(Me.txtDescripcion)
        Me.pnTotal.Controls.Add(Me.lblUnidades)
        Me.pnTotal.Controls.Add(Me.txtUnidades)
        Me.pnTotal.Controls.Add(Me.lblPrecio)
        Me.pnTotal.Controls.Add(Me.txtPrecio)
        Me.pnTotal.Controls.Add(Me.lblObservaciones)
        Me.pnTotal.Controls.Add(Me.txtObservaciones)
        Me.pnTotal.Controls.Add(Me.btnAceptar)
        Me.pnTotal.Controls.Add(Me.btnCancelar)
        Me.pnTotal.Size = New System.Drawing.Size(500, 337)
        '
        'lblPos1
        '
        Me.lblPos1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPos1.Location = New System.Drawing.Point(10, 33)
        Me.lblPos1.Name = "lblPos1"
        Me.lblPos1.Size = New System.Drawing.Size(110, 15)
        Me.lblPos1.TabIndex = 101
        Me.lblPos1.Text = "Pos. 1"
        '
        'txtPos1
        '
        Me.txtPos1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPos1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPos1.ForeColor = System.Drawing.Color.Blue
        Me.txtPos1.Location = New System.Drawing.Point(125, 30)
        Me.txtPos1.Name = "txtPos1"
        Me.txtPos1.Size = New System.Drawing.Size(100, 21)
        Me.txtPos1.TabIndex = 1
        Me.txtPos1.MaxLength = 20
        '
        'lblPos2
        '
        Me.lblPos2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPos2.Location = New System.Drawing.Point(10, 62)
        Me.lblPos2.Name = "lblPos2"
        Me.lblPos2.Size = New System.Drawing.Size(110, 15)
        Me.lblPos2.TabIndex = 102
        Me.lblPos2.Text = "Pos. 2"
        '
        'txtPos2
        '
        Me.txtPos2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPos2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPos2.ForeColor = System.Drawing.Color.Blue
        Me.txtPos2.Location = New System.Drawing.Point(125, 59)
        Me.txtPos2.Name = "txtPos2"
        Me.txtPos2.Size = New System.Drawing.Size(100, 21)
        Me.txtPos2.TabIndex = 2
        Me.txtPos2.MaxLength = 20
        '
        'lblArticulo
        '
        Me.lblArticulo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArticulo.Location = New System.Drawing.Point(10, 91)
        Me.lblArticulo.Name = "lblArticulo"
        Me.lblArticulo.Size = New System.Drawing.Size(110, 15)
        Me.lblArticulo.TabIndex = 103
        Me.lblArticulo.Text = "Article"
        '
        'txtArticulo
        '
        Me.txtArticulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArticulo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticulo.ForeColor = System.Drawing.Color.Blue
        Me.txtArticulo.Location = New System.Drawing.Point(125, 88)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(360, 21)
        Me.txtArticulo.TabIndex = 3
        '
        'lblDescripcion
        '
        Me.lblDescripcion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.Location = New System.Drawing.Point(10, 120)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(110, 15)
        Me.lblDescripcion.TabIndex = 104
        Me.lblDescripcion.Text = "Description"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.ForeColor = System.Drawing.Color.Blue
        Me.txtDescripcion.Location = New System.Drawing.Point(125, 117)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(360, 54)
        Me.txtDescripcion.TabIndex = 4
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'lblUnidades
        '
        Me.lblUnidades.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnidades.Location = New System.Drawing.Point(10, 182)
        Me.lblUnidades.Name = "lblUnidades"
        Me.lblUnidades.Size = New System.Drawing.Size(110, 15)
        Me.lblUnidades.TabIndex = 105
        Me.lblUnidades.Text = "Units"
        '
        'txtUnidades
        '
        Me.txtUnidades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnidades.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidades.ForeColor = System.Drawing.Color.Blue
        Me.txtUnidades.Location = New System.Drawing.Point(125, 179)
        Me.txtUnidades.Name = "txtUnidades"
        Me.txtUnidades.Size = New System.Drawing.Size(100, 21)
        Me.txtUnidades.TabIndex = 5
        Me.txtUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPrecio
        '
        Me.lblPrecio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrecio.Location = New System.Drawing.Point(10, 211)
        Me.lblPrecio.Name = "lblPrecio"
        Me.lblPrecio.Size = New System.Drawing.Size(110, 15)
        Me.lblPrecio.TabIndex = 106
        Me.lblPrecio.Text = "Price"
        '
        'txtPrecio
        '
        Me.txtPrecio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrecio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio.ForeColor = System.Drawing.Color.Blue
        Me.txtPrecio.Location = New System.Drawing.Point(125, 208)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(100, 21)
        Me.txtPrecio.TabIndex = 6
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblObservaciones
        '
        Me.lblObservaciones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservaciones.Location = New System.Drawing.Point(10, 240)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(110, 15)
        Me.lblObservaciones.TabIndex = 107
        Me.lblObservaciones.Text = "Notes"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservaciones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.ForeColor = System.Drawing.Color.Blue
        Me.txtObservaciones.Location = New System.Drawing.Point(125, 237)
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(360, 54)
        Me.txtObservaciones.TabIndex = 7
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.Gray
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.White
        Me.btnAceptar.Location = New System.Drawing.Point(125, 305)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 22)
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "Ok"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Gray
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.White
        Me.btnCancelar.Location = New System.Drawing.Point(300, 305)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 22)
        Me.btnCancelar.TabIndex = 9
        Me.btnCancelar.Text = "Cancel"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'miTitulo
        '
        Me.miTitulo.Text = "Project line"
        '
        'frmProyectoLinea
        '
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(500, 337)
        Me.Name = "frmProyectoLinea"
        Me.Text = "Project line"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
