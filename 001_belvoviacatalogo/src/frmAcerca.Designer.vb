<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcerca
    Inherits belvovia.controles.frmTras

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents web As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtPrograma As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblPrograma As System.Windows.Forms.Label
    Friend WithEvents lblLicencia As System.Windows.Forms.Label
    Friend WithEvents txtVersionDB As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtVersionDbNet As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDLL As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVersionApp As System.Windows.Forms.Label


    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcerca))
        Me.web = New System.Windows.Forms.LinkLabel()
        Me.txtPrograma = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblPrograma = New System.Windows.Forms.Label()
        Me.txtVersionApp = New System.Windows.Forms.Label()
        Me.lblLicencia = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtVersionDB = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVersionDbNet = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDLL = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'web
        '
        Me.web.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.web.BackColor = System.Drawing.Color.White
        Me.web.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.web.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.web.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.web.ForeColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.web.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.web.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.web.LinkVisited = True
        Me.web.Location = New System.Drawing.Point(355, 482)
        Me.web.Name = "web"
        Me.web.Size = New System.Drawing.Size(157, 23)
        Me.web.TabIndex = 74
        Me.web.TabStop = True
        Me.web.Text = "vendor.example"
        Me.web.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.web.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(102, Byte), Integer))
        '
        'txtPrograma
        '
        Me.txtPrograma.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.txtPrograma.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtPrograma.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrograma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtPrograma.Location = New System.Drawing.Point(191, 293)
        Me.txtPrograma.Name = "txtPrograma"
        Me.txtPrograma.Size = New System.Drawing.Size(348, 36)
        Me.txtPrograma.TabIndex = 81
        Me.txtPrograma.Text = "Programa catalago para la seleccion o calculo de productos de aire."
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.White
        Me.lblVersion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVersion.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(9, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(77, 450)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(112, 15)
        Me.lblVersion.TabIndex = 82
        Me.lblVersion.Text = "Version:"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPrograma
        '
        Me.lblPrograma.BackColor = System.Drawing.Color.White
        Me.lblPrograma.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPrograma.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrograma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(9, Byte), Integer))
        Me.lblPrograma.Location = New System.Drawing.Point(77, 293)
        Me.lblPrograma.Name = "lblPrograma"
        Me.lblPrograma.Size = New System.Drawing.Size(112, 16)
        Me.lblPrograma.TabIndex = 83
        Me.lblPrograma.Text = "Programa:"
        Me.lblPrograma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVersionApp
        '
        Me.txtVersionApp.BackColor = System.Drawing.Color.White
        Me.txtVersionApp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVersionApp.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersionApp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtVersionApp.Location = New System.Drawing.Point(191, 450)
        Me.txtVersionApp.Name = "txtVersionApp"
        Me.txtVersionApp.Size = New System.Drawing.Size(154, 15)
        Me.txtVersionApp.TabIndex = 84
        Me.txtVersionApp.Text = "200.12.11.0"
        '
        'lblLicencia
        '
        Me.lblLicencia.BackColor = System.Drawing.Color.White
        Me.lblLicencia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLicencia.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicencia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLicencia.Location = New System.Drawing.Point(50, 145)
        Me.lblLicencia.Name = "lblLicencia"
        Me.lblLicencia.Size = New System.Drawing.Size(499, 143)
        Me.lblLicencia.TabIndex = 85
        Me.lblLicencia.Text = resources.GetString("lblLicencia.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(620, 520)
        Me.PictureBox1.TabIndex = 80
        Me.PictureBox1.TabStop = False
        '
        'txtVersionDB
        '
        Me.txtVersionDB.BackColor = System.Drawing.Color.White
        Me.txtVersionDB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVersionDB.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersionDB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtVersionDB.Location = New System.Drawing.Point(191, 466)
        Me.txtVersionDB.Name = "txtVersionDB"
        Me.txtVersionDB.Size = New System.Drawing.Size(154, 15)
        Me.txtVersionDB.TabIndex = 87
        Me.txtVersionDB.Text = "200.12.11.0"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(9, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(65, 466)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 15)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "DB Version:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVersionDbNet
        '
        Me.txtVersionDbNet.BackColor = System.Drawing.Color.White
        Me.txtVersionDbNet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVersionDbNet.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersionDbNet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtVersionDbNet.Location = New System.Drawing.Point(191, 482)
        Me.txtVersionDbNet.Name = "txtVersionDbNet"
        Me.txtVersionDbNet.Size = New System.Drawing.Size(154, 15)
        Me.txtVersionDbNet.TabIndex = 89
        Me.txtVersionDbNet.Text = "200.12.11.0"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(9, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(24, 482)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 15)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Net DB compatible Version:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDLL
        '
        Me.lblDLL.BackColor = System.Drawing.Color.White
        Me.lblDLL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDLL.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDLL.Location = New System.Drawing.Point(191, 334)
        Me.lblDLL.Name = "lblDLL"
        Me.lblDLL.Size = New System.Drawing.Size(388, 110)
        Me.lblDLL.TabIndex = 90
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(9, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(65, 342)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 15)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "DLL Version:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAcerca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(620, 520)
        Me.Controls.Add(Me.lblLicencia)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDLL)
        Me.Controls.Add(Me.txtVersionDbNet)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtVersionDB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtVersionApp)
        Me.Controls.Add(Me.lblPrograma)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.txtPrograma)
        Me.Controls.Add(Me.web)
        Me.Controls.Add(Me.PictureBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcerca"
        Me.Text = "frmAcerca"
        Me.TransparencyKey = System.Drawing.Color.White
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
