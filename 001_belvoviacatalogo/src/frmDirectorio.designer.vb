<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDirectorio
    Inherits controles.frmWhite

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDirectorio))
        Me.pnBusca = New System.Windows.Forms.Panel()
        Me.txtBusca = New System.Windows.Forms.TextBox()
        Me.btnBusca = New System.Windows.Forms.Button()
        Me.lblGrupos = New System.Windows.Forms.Label()
        Me.pnVisor = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.lisFam = New System.Windows.Forms.TreeView()
        Me.btnPrincipal = New System.Windows.Forms.Button()
        Me.btnUno = New System.Windows.Forms.Button()
        Me.btnDos = New System.Windows.Forms.Button()
        Me.pnTotal.SuspendLayout()
        Me.pnBusca.SuspendLayout()
        Me.pnVisor.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.BackColor = System.Drawing.Color.Transparent
        Me.pnTotal.Controls.Add(Me.btnPrincipal)
        Me.pnTotal.Controls.Add(Me.btnDos)
        Me.pnTotal.Controls.Add(Me.btnUno)
        Me.pnTotal.Controls.Add(Me.pnBusca)
        Me.pnTotal.Controls.Add(Me.btnBusca)
        Me.pnTotal.Controls.Add(Me.lblGrupos)
        Me.pnTotal.Controls.Add(Me.pnVisor)
        Me.pnTotal.Controls.Add(Me.lisFam)
        Me.pnTotal.Size = New System.Drawing.Size(800, 500)
        '
        'pnBusca
        '
        Me.pnBusca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnBusca.Controls.Add(Me.txtBusca)
        Me.pnBusca.Location = New System.Drawing.Point(18, 450)
        Me.pnBusca.Name = "pnBusca"
        Me.pnBusca.Size = New System.Drawing.Size(307, 33)
        Me.pnBusca.TabIndex = 132
        '
        'txtBusca
        '
        Me.txtBusca.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBusca.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBusca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.txtBusca.Location = New System.Drawing.Point(5, 5)
        Me.txtBusca.MaxLength = 30
        Me.txtBusca.Multiline = True
        Me.txtBusca.Name = "txtBusca"
        Me.txtBusca.Size = New System.Drawing.Size(293, 21)
        Me.txtBusca.TabIndex = 117
        '
        'btnBusca
        '
        Me.btnBusca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBusca.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBusca.Image = CType(resources.GetObject("btnBusca.Image"), System.Drawing.Image)
        Me.btnBusca.Location = New System.Drawing.Point(324, 450)
        Me.btnBusca.Name = "btnBusca"
        Me.btnBusca.Size = New System.Drawing.Size(33, 33)
        Me.btnBusca.TabIndex = 131
        Me.btnBusca.TabStop = False
        '
        'lblGrupos
        '
        Me.lblGrupos.BackColor = System.Drawing.Color.Transparent
        Me.lblGrupos.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblGrupos.Location = New System.Drawing.Point(10, 6)
        Me.lblGrupos.Name = "lblGrupos"
        Me.lblGrupos.Size = New System.Drawing.Size(346, 24)
        Me.lblGrupos.TabIndex = 130
        Me.lblGrupos.Text = "Productos"
        Me.lblGrupos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnVisor
        '
        Me.pnVisor.Controls.Add(Me.visorHtml)
        Me.pnVisor.Location = New System.Drawing.Point(389, 11)
        Me.pnVisor.Name = "pnVisor"
        Me.pnVisor.Size = New System.Drawing.Size(399, 429)
        Me.pnVisor.TabIndex = 126
        '
        'visorHtml
        '
        Me.visorHtml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.visorHtml.Location = New System.Drawing.Point(0, 0)
        Me.visorHtml.MinimumSize = New System.Drawing.Size(20, 20)
        Me.visorHtml.Name = "visorHtml"
        Me.visorHtml.Size = New System.Drawing.Size(399, 429)
        Me.visorHtml.TabIndex = 0
        '
        'lisFam
        '
        Me.lisFam.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lisFam.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lisFam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lisFam.Location = New System.Drawing.Point(19, 35)
        Me.lisFam.Name = "lisFam"
        Me.lisFam.Size = New System.Drawing.Size(364, 405)
        Me.lisFam.TabIndex = 125
        '
        'btnPrincipal
        '
        Me.btnPrincipal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnPrincipal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrincipal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrincipal.ForeColor = System.Drawing.Color.White
        Me.btnPrincipal.Location = New System.Drawing.Point(508, 457)
        Me.btnPrincipal.Name = "btnPrincipal"
        Me.btnPrincipal.Size = New System.Drawing.Size(222, 22)
        Me.btnPrincipal.TabIndex = 422
        Me.btnPrincipal.Text = "Completo"
        Me.btnPrincipal.UseVisualStyleBackColor = False
        '
        'btnUno
        '
        Me.btnUno.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnUno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUno.ForeColor = System.Drawing.Color.White
        Me.btnUno.Location = New System.Drawing.Point(508, 449)
        Me.btnUno.Name = "btnUno"
        Me.btnUno.Size = New System.Drawing.Size(222, 22)
        Me.btnUno.TabIndex = 423
        Me.btnUno.Text = "Resumido"
        Me.btnUno.UseVisualStyleBackColor = False
        '
        'btnDos
        '
        Me.btnDos.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnDos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDos.ForeColor = System.Drawing.Color.White
        Me.btnDos.Location = New System.Drawing.Point(508, 468)
        Me.btnDos.Name = "btnDos"
        Me.btnDos.Size = New System.Drawing.Size(222, 22)
        Me.btnDos.TabIndex = 424
        Me.btnDos.Text = "Completo"
        Me.btnDos.UseVisualStyleBackColor = False
        '
        'frmDirectorio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.ControlBox = False
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmDirectorio"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.TransparencyKey = System.Drawing.Color.White
        Me.pnTotal.ResumeLayout(False)
        Me.pnBusca.ResumeLayout(False)
        Me.pnBusca.PerformLayout()
        Me.pnVisor.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnBusca As Windows.Forms.Panel
    Friend WithEvents txtBusca As Windows.Forms.TextBox
    Friend WithEvents btnBusca As Windows.Forms.Button
    Friend WithEvents lblGrupos As Windows.Forms.Label
    Friend WithEvents pnVisor As Windows.Forms.Panel
    Friend WithEvents visorHtml As Windows.Forms.WebBrowser
    Friend WithEvents lisFam As Windows.Forms.TreeView
    Friend WithEvents btnPrincipal As Windows.Forms.Button
    Friend WithEvents btnDos As Windows.Forms.Button
    Friend WithEvents btnUno As Windows.Forms.Button
End Class
