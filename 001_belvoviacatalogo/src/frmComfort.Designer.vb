<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComfort
    Inherits belvovia.controles.frmBaseA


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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComfort))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnMET2 = New System.Windows.Forms.RadioButton()
        Me.btnMET1 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCLO2 = New System.Windows.Forms.RadioButton()
        Me.btnCLO1 = New System.Windows.Forms.RadioButton()
        Me.pnMET1 = New System.Windows.Forms.Panel()
        Me.cmbTatigkeit = New System.Windows.Forms.ComboBox()
        Me.lblActividad = New System.Windows.Forms.Label()
        Me.pnMET2 = New System.Windows.Forms.Panel()
        Me.lblMET = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.trbMET = New System.Windows.Forms.TrackBar()
        Me.pnCLO1 = New System.Windows.Forms.Panel()
        Me.cmbBekleidung = New System.Windows.Forms.ComboBox()
        Me.lblRopa = New System.Windows.Forms.Label()
        Me.pnCLO2 = New System.Windows.Forms.Panel()
        Me.lblCLO = New System.Windows.Forms.Label()
        Me.trbCLO = New System.Windows.Forms.TrackBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.picBelvovia = New System.Windows.Forms.PictureBox()
        Me.lblNorma = New System.Windows.Forms.Label()
        Me.lblGen = New System.Windows.Forms.Label()
        Me.pnMs = New System.Windows.Forms.Panel()
        Me.lblTR = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTempIs = New System.Windows.Forms.Label()
        Me.trbTR = New System.Windows.Forms.TrackBar()
        Me.pnPMV = New System.Windows.Forms.Panel()
        Me.picBarra = New System.Windows.Forms.PictureBox()
        Me.pnRl = New System.Windows.Forms.Panel()
        Me.trbVel = New System.Windows.Forms.TrackBar()
        Me.lblVel = New System.Windows.Forms.Label()
        Me.lblVelAire = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pic = New System.Windows.Forms.PictureBox()
        Me.picFondo = New System.Windows.Forms.PictureBox()
        Me.lblLoc = New System.Windows.Forms.Label()
        Me.pnTLA = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblDR = New System.Windows.Forms.Label()
        Me.txtDR = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblVLMA = New System.Windows.Forms.Label()
        Me.lblTUR = New System.Windows.Forms.Label()
        Me.txtTU = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVLMA = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTLA = New System.Windows.Forms.Label()
        Me.txtTLA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCor = New System.Windows.Forms.Label()
        Me.pnDPC = New System.Windows.Forms.Panel()
        Me.lblPD1 = New System.Windows.Forms.Label()
        Me.txtPDpc = New System.Windows.Forms.TextBox()
        Me.txtPD = New System.Windows.Forms.Label()
        Me.lblDPC = New System.Windows.Forms.Label()
        Me.txtATAV = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDV = New System.Windows.Forms.Label()
        Me.pnSCF = New System.Windows.Forms.Panel()
        Me.lblPD2 = New System.Windows.Forms.Label()
        Me.txtPDsuelo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTF = New System.Windows.Forms.Label()
        Me.txtTF = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSCF = New System.Windows.Forms.Label()
        Me.pnATR = New System.Windows.Forms.Panel()
        Me.lblPD3 = New System.Windows.Forms.Label()
        Me.cmbTipoSUP = New System.Windows.Forms.ComboBox()
        Me.txtpdPR = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPR = New System.Windows.Forms.Label()
        Me.txtPR = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblATR = New System.Windows.Forms.Label()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.pnBotones = New System.Windows.Forms.Panel()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnMET1.SuspendLayout()
        Me.pnMET2.SuspendLayout()
        CType(Me.trbMET, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCLO1.SuspendLayout()
        Me.pnCLO2.SuspendLayout()
        CType(Me.trbCLO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnMs.SuspendLayout()
        CType(Me.trbTR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPMV.SuspendLayout()
        CType(Me.picBarra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnRl.SuspendLayout()
        CType(Me.trbVel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFondo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTLA.SuspendLayout()
        Me.pnDPC.SuspendLayout()
        Me.pnSCF.SuspendLayout()
        Me.pnATR.SuspendLayout()
        Me.pnBotones.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnBotones)
        Me.pnTotal.Controls.Add(Me.Panel3)
        Me.pnTotal.Controls.Add(Me.Panel2)
        Me.pnTotal.Controls.Add(Me.pnMET1)
        Me.pnTotal.Controls.Add(Me.pnMET2)
        Me.pnTotal.Controls.Add(Me.pnCLO1)
        Me.pnTotal.Controls.Add(Me.pnCLO2)
        Me.pnTotal.Controls.Add(Me.picBelvovia)
        Me.pnTotal.Controls.Add(Me.lblNorma)
        Me.pnTotal.Controls.Add(Me.lblGen)
        Me.pnTotal.Controls.Add(Me.pnMs)
        Me.pnTotal.Controls.Add(Me.pnPMV)
        Me.pnTotal.Controls.Add(Me.pnRl)
        Me.pnTotal.Controls.Add(Me.pic)
        Me.pnTotal.Controls.Add(Me.picFondo)
        Me.pnTotal.Controls.Add(Me.lblLoc)
        Me.pnTotal.Controls.Add(Me.pnTLA)
        Me.pnTotal.Controls.Add(Me.pnDPC)
        Me.pnTotal.Controls.Add(Me.pnSCF)
        Me.pnTotal.Controls.Add(Me.pnATR)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.None
        Me.pnTotal.Location = New System.Drawing.Point(0, 33)
        Me.pnTotal.Size = New System.Drawing.Size(984, 643)
        '
        'pnTitulo
        '
        Me.pnTitulo.Size = New System.Drawing.Size(984, 32)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(984, 32)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnMET2)
        Me.Panel3.Controls.Add(Me.btnMET1)
        Me.Panel3.Location = New System.Drawing.Point(4, 138)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(307, 22)
        Me.Panel3.TabIndex = 217
        '
        'btnMET2
        '
        Me.btnMET2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMET2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMET2.Location = New System.Drawing.Point(165, 3)
        Me.btnMET2.Name = "btnMET2"
        Me.btnMET2.Size = New System.Drawing.Size(126, 17)
        Me.btnMET2.TabIndex = 1
        Me.btnMET2.TabStop = True
        Me.btnMET2.Text = "MET2"
        Me.btnMET2.UseVisualStyleBackColor = True
        '
        'btnMET1
        '
        Me.btnMET1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMET1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnMET1.Location = New System.Drawing.Point(12, 3)
        Me.btnMET1.Name = "btnMET1"
        Me.btnMET1.Size = New System.Drawing.Size(140, 17)
        Me.btnMET1.TabIndex = 0
        Me.btnMET1.TabStop = True
        Me.btnMET1.Text = "MET1"
        Me.btnMET1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCLO2)
        Me.Panel2.Controls.Add(Me.btnCLO1)
        Me.Panel2.Location = New System.Drawing.Point(4, 61)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(307, 22)
        Me.Panel2.TabIndex = 216
        '
        'btnCLO2
        '
        Me.btnCLO2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLO2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCLO2.Location = New System.Drawing.Point(165, 3)
        Me.btnCLO2.Name = "btnCLO2"
        Me.btnCLO2.Size = New System.Drawing.Size(126, 17)
        Me.btnCLO2.TabIndex = 1
        Me.btnCLO2.TabStop = True
        Me.btnCLO2.Text = "Clo2"
        Me.btnCLO2.UseVisualStyleBackColor = True
        '
        'btnCLO1
        '
        Me.btnCLO1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLO1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnCLO1.Location = New System.Drawing.Point(12, 3)
        Me.btnCLO1.Name = "btnCLO1"
        Me.btnCLO1.Size = New System.Drawing.Size(140, 17)
        Me.btnCLO1.TabIndex = 0
        Me.btnCLO1.TabStop = True
        Me.btnCLO1.Text = "Clo1"
        Me.btnCLO1.UseVisualStyleBackColor = True
        '
        'pnMET1
        '
        Me.pnMET1.Controls.Add(Me.cmbTatigkeit)
        Me.pnMET1.Controls.Add(Me.lblActividad)
        Me.pnMET1.Location = New System.Drawing.Point(3, 151)
        Me.pnMET1.Name = "pnMET1"
        Me.pnMET1.Size = New System.Drawing.Size(307, 63)
        Me.pnMET1.TabIndex = 215
        '
        'cmbTatigkeit
        '
        Me.cmbTatigkeit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbTatigkeit.FormattingEnabled = True
        Me.cmbTatigkeit.Items.AddRange(New Object() {"angelehnt", "sitzend, entspannt", "stehend, entspannt", "sitzende Tatigkeit", "leichte stehende Tatigkeit", "stehende Tatigkeit", "mittelschwere Tatigkeit"})
        Me.cmbTatigkeit.Location = New System.Drawing.Point(8, 26)
        Me.cmbTatigkeit.Name = "cmbTatigkeit"
        Me.cmbTatigkeit.Size = New System.Drawing.Size(292, 21)
        Me.cmbTatigkeit.TabIndex = 92
        '
        'lblActividad
        '
        Me.lblActividad.AutoSize = True
        Me.lblActividad.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActividad.ForeColor = System.Drawing.Color.DimGray
        Me.lblActividad.Location = New System.Drawing.Point(8, 10)
        Me.lblActividad.Name = "lblActividad"
        Me.lblActividad.Size = New System.Drawing.Size(147, 16)
        Me.lblActividad.TabIndex = 86
        Me.lblActividad.Text = "Bitte Tatigkeit auswahlen:"
        '
        'pnMET2
        '
        Me.pnMET2.BackColor = System.Drawing.Color.White
        Me.pnMET2.Controls.Add(Me.lblMET)
        Me.pnMET2.Controls.Add(Me.Label13)
        Me.pnMET2.Controls.Add(Me.trbMET)
        Me.pnMET2.Location = New System.Drawing.Point(0, 151)
        Me.pnMET2.Name = "pnMET2"
        Me.pnMET2.Size = New System.Drawing.Size(311, 63)
        Me.pnMET2.TabIndex = 213
        Me.pnMET2.Visible = False
        '
        'lblMET
        '
        Me.lblMET.BackColor = System.Drawing.Color.White
        Me.lblMET.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMET.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMET.Location = New System.Drawing.Point(239, 4)
        Me.lblMET.Name = "lblMET"
        Me.lblMET.Size = New System.Drawing.Size(33, 22)
        Me.lblMET.TabIndex = 94
        Me.lblMET.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 16)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "Nivel tasa metabólica"
        '
        'trbMET
        '
        Me.trbMET.AutoSize = False
        Me.trbMET.BackColor = System.Drawing.Color.White
        Me.trbMET.Location = New System.Drawing.Point(11, 27)
        Me.trbMET.Maximum = 200
        Me.trbMET.Minimum = 40
        Me.trbMET.Name = "trbMET"
        Me.trbMET.Size = New System.Drawing.Size(292, 31)
        Me.trbMET.SmallChange = 5
        Me.trbMET.TabIndex = 193
        Me.trbMET.TickFrequency = 5
        Me.trbMET.Value = 200
        '
        'pnCLO1
        '
        Me.pnCLO1.Controls.Add(Me.cmbBekleidung)
        Me.pnCLO1.Controls.Add(Me.lblRopa)
        Me.pnCLO1.Location = New System.Drawing.Point(3, 72)
        Me.pnCLO1.Name = "pnCLO1"
        Me.pnCLO1.Size = New System.Drawing.Size(307, 63)
        Me.pnCLO1.TabIndex = 214
        '
        'cmbBekleidung
        '
        Me.cmbBekleidung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbBekleidung.FormattingEnabled = True
        Me.cmbBekleidung.Items.AddRange(New Object() {"unbekleidet", "Shorts", "tropische Kleidung", "leichte Sommerkleidung", "leichte Arbeitskleidung", "Winterkleidung für Innenraume", "schwere, traditionelle Bürokleidung"})
        Me.cmbBekleidung.Location = New System.Drawing.Point(8, 29)
        Me.cmbBekleidung.Name = "cmbBekleidung"
        Me.cmbBekleidung.Size = New System.Drawing.Size(293, 21)
        Me.cmbBekleidung.TabIndex = 91
        '
        'lblRopa
        '
        Me.lblRopa.AutoSize = True
        Me.lblRopa.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRopa.ForeColor = System.Drawing.Color.DimGray
        Me.lblRopa.Location = New System.Drawing.Point(8, 14)
        Me.lblRopa.Name = "lblRopa"
        Me.lblRopa.Size = New System.Drawing.Size(162, 16)
        Me.lblRopa.TabIndex = 85
        Me.lblRopa.Text = "Bitte Bekleidung auswahlen:"
        '
        'pnCLO2
        '
        Me.pnCLO2.BackColor = System.Drawing.Color.White
        Me.pnCLO2.Controls.Add(Me.lblCLO)
        Me.pnCLO2.Controls.Add(Me.trbCLO)
        Me.pnCLO2.Controls.Add(Me.Label14)
        Me.pnCLO2.Location = New System.Drawing.Point(-1, 72)
        Me.pnCLO2.Name = "pnCLO2"
        Me.pnCLO2.Size = New System.Drawing.Size(311, 63)
        Me.pnCLO2.TabIndex = 212
        Me.pnCLO2.Visible = False
        '
        'lblCLO
        '
        Me.lblCLO.BackColor = System.Drawing.Color.White
        Me.lblCLO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCLO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCLO.Location = New System.Drawing.Point(239, 4)
        Me.lblCLO.Name = "lblCLO"
        Me.lblCLO.Size = New System.Drawing.Size(33, 22)
        Me.lblCLO.TabIndex = 94
        Me.lblCLO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'trbCLO
        '
        Me.trbCLO.AutoSize = False
        Me.trbCLO.BackColor = System.Drawing.Color.White
        Me.trbCLO.LargeChange = 1
        Me.trbCLO.Location = New System.Drawing.Point(7, 21)
        Me.trbCLO.Maximum = 34
        Me.trbCLO.Name = "trbCLO"
        Me.trbCLO.Size = New System.Drawing.Size(292, 39)
        Me.trbCLO.TabIndex = 192
        Me.trbCLO.Value = 34
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 16)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = "Nivel valor CLO"
        '
        'picBelvovia
        '
        Me.picBelvovia.Image = My.Resources.Resources.LogoBelvovia
        Me.picBelvovia.Location = New System.Drawing.Point(788, 3)
        Me.picBelvovia.Name = "picBelvovia"
        Me.picBelvovia.Size = New System.Drawing.Size(190, 52)
        Me.picBelvovia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBelvovia.TabIndex = 209
        Me.picBelvovia.TabStop = False
        '
        'lblNorma
        '
        Me.lblNorma.AutoSize = True
        Me.lblNorma.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNorma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNorma.Location = New System.Drawing.Point(675, 19)
        Me.lblNorma.Name = "lblNorma"
        Me.lblNorma.Size = New System.Drawing.Size(104, 22)
        Me.lblNorma.TabIndex = 202
        Me.lblNorma.Text = "EN ISO 7730 "
        '
        'lblGen
        '
        Me.lblGen.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblGen.Location = New System.Drawing.Point(7, 43)
        Me.lblGen.Name = "lblGen"
        Me.lblGen.Size = New System.Drawing.Size(434, 17)
        Me.lblGen.TabIndex = 211
        Me.lblGen.Text = "General"
        Me.lblGen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnMs
        '
        Me.pnMs.BackColor = System.Drawing.Color.White
        Me.pnMs.Controls.Add(Me.lblTR)
        Me.pnMs.Controls.Add(Me.Label9)
        Me.pnMs.Controls.Add(Me.lblTempIs)
        Me.pnMs.Controls.Add(Me.trbTR)
        Me.pnMs.Location = New System.Drawing.Point(5, 219)
        Me.pnMs.Name = "pnMs"
        Me.pnMs.Size = New System.Drawing.Size(303, 71)
        Me.pnMs.TabIndex = 204
        '
        'lblTR
        '
        Me.lblTR.BackColor = System.Drawing.Color.White
        Me.lblTR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTR.Location = New System.Drawing.Point(239, 4)
        Me.lblTR.Name = "lblTR"
        Me.lblTR.Size = New System.Drawing.Size(33, 22)
        Me.lblTR.TabIndex = 94
        Me.lblTR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.Location = New System.Drawing.Point(279, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 89
        Me.Label9.Text = "°C"
        '
        'lblTempIs
        '
        Me.lblTempIs.AutoSize = True
        Me.lblTempIs.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempIs.ForeColor = System.Drawing.Color.DimGray
        Me.lblTempIs.Location = New System.Drawing.Point(8, 8)
        Me.lblTempIs.Name = "lblTempIs"
        Me.lblTempIs.Size = New System.Drawing.Size(170, 16)
        Me.lblTempIs.TabIndex = 87
        Me.lblTempIs.Text = "mittlere Strahlungstemperatur"
        '
        'trbTR
        '
        Me.trbTR.BackColor = System.Drawing.Color.White
        Me.trbTR.LargeChange = 10
        Me.trbTR.Location = New System.Drawing.Point(6, 25)
        Me.trbTR.Maximum = 300
        Me.trbTR.Minimum = 100
        Me.trbTR.Name = "trbTR"
        Me.trbTR.Size = New System.Drawing.Size(292, 45)
        Me.trbTR.SmallChange = 10
        Me.trbTR.TabIndex = 93
        Me.trbTR.TickFrequency = 10
        Me.trbTR.Value = 100
        '
        'pnPMV
        '
        Me.pnPMV.BackColor = System.Drawing.Color.White
        Me.pnPMV.Controls.Add(Me.picBarra)
        Me.pnPMV.Location = New System.Drawing.Point(5, 363)
        Me.pnPMV.Name = "pnPMV"
        Me.pnPMV.Size = New System.Drawing.Size(305, 128)
        Me.pnPMV.TabIndex = 199
        '
        'picBarra
        '
        Me.picBarra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBarra.Image = CType(resources.GetObject("picBarra.Image"), System.Drawing.Image)
        Me.picBarra.Location = New System.Drawing.Point(0, 0)
        Me.picBarra.Name = "picBarra"
        Me.picBarra.Size = New System.Drawing.Size(305, 128)
        Me.picBarra.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBarra.TabIndex = 0
        Me.picBarra.TabStop = False
        '
        'pnRl
        '
        Me.pnRl.BackColor = System.Drawing.Color.White
        Me.pnRl.Controls.Add(Me.trbVel)
        Me.pnRl.Controls.Add(Me.lblVel)
        Me.pnRl.Controls.Add(Me.lblVelAire)
        Me.pnRl.Controls.Add(Me.Label15)
        Me.pnRl.Location = New System.Drawing.Point(5, 289)
        Me.pnRl.Name = "pnRl"
        Me.pnRl.Size = New System.Drawing.Size(303, 72)
        Me.pnRl.TabIndex = 203
        '
        'trbVel
        '
        Me.trbVel.BackColor = System.Drawing.Color.White
        Me.trbVel.LargeChange = 10
        Me.trbVel.Location = New System.Drawing.Point(5, 25)
        Me.trbVel.Maximum = 100
        Me.trbVel.Minimum = 1
        Me.trbVel.Name = "trbVel"
        Me.trbVel.Size = New System.Drawing.Size(292, 45)
        Me.trbVel.TabIndex = 95
        Me.trbVel.Value = 5
        '
        'lblVel
        '
        Me.lblVel.BackColor = System.Drawing.Color.White
        Me.lblVel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVel.Location = New System.Drawing.Point(224, 4)
        Me.lblVel.Name = "lblVel"
        Me.lblVel.Size = New System.Drawing.Size(33, 22)
        Me.lblVel.TabIndex = 96
        Me.lblVel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVelAire
        '
        Me.lblVelAire.AutoSize = True
        Me.lblVelAire.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelAire.ForeColor = System.Drawing.Color.DimGray
        Me.lblVelAire.Location = New System.Drawing.Point(7, 8)
        Me.lblVelAire.Name = "lblVelAire"
        Me.lblVelAire.Size = New System.Drawing.Size(162, 16)
        Me.lblVelAire.TabIndex = 88
        Me.lblVelAire.Text = "relative Luftgeschwindigkeit"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label15.Location = New System.Drawing.Point(260, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 90
        Me.Label15.Text = "m/s"
        '
        'pic
        '
        Me.pic.BackColor = System.Drawing.Color.White
        Me.pic.Cursor = System.Windows.Forms.Cursors.Cross
        Me.pic.Location = New System.Drawing.Point(316, 65)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(600, 400)
        Me.pic.TabIndex = 201
        Me.pic.TabStop = False
        '
        'picFondo
        '
        Me.picFondo.BackColor = System.Drawing.Color.White
        Me.picFondo.Location = New System.Drawing.Point(314, 61)
        Me.picFondo.Name = "picFondo"
        Me.picFondo.Size = New System.Drawing.Size(657, 451)
        Me.picFondo.TabIndex = 200
        Me.picFondo.TabStop = False
        '
        'lblLoc
        '
        Me.lblLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLoc.Location = New System.Drawing.Point(6, 492)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.Size = New System.Drawing.Size(399, 16)
        Me.lblLoc.TabIndex = 210
        Me.lblLoc.Text = "Local"
        Me.lblLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnTLA
        '
        Me.pnTLA.BackColor = System.Drawing.Color.White
        Me.pnTLA.Controls.Add(Me.Label10)
        Me.pnTLA.Controls.Add(Me.lblDR)
        Me.pnTLA.Controls.Add(Me.txtDR)
        Me.pnTLA.Controls.Add(Me.Label7)
        Me.pnTLA.Controls.Add(Me.lblVLMA)
        Me.pnTLA.Controls.Add(Me.lblTUR)
        Me.pnTLA.Controls.Add(Me.txtTU)
        Me.pnTLA.Controls.Add(Me.Label6)
        Me.pnTLA.Controls.Add(Me.txtVLMA)
        Me.pnTLA.Controls.Add(Me.Label5)
        Me.pnTLA.Controls.Add(Me.lblTLA)
        Me.pnTLA.Controls.Add(Me.txtTLA)
        Me.pnTLA.Controls.Add(Me.Label2)
        Me.pnTLA.Controls.Add(Me.lblCor)
        Me.pnTLA.Location = New System.Drawing.Point(4, 515)
        Me.pnTLA.Name = "pnTLA"
        Me.pnTLA.Size = New System.Drawing.Size(244, 123)
        Me.pnTLA.TabIndex = 205
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(192, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 112
        Me.Label10.Text = "%"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDR
        '
        Me.lblDR.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDR.ForeColor = System.Drawing.Color.DimGray
        Me.lblDR.Location = New System.Drawing.Point(72, 98)
        Me.lblDR.Name = "lblDR"
        Me.lblDR.Size = New System.Drawing.Size(68, 19)
        Me.lblDR.TabIndex = 111
        Me.lblDR.Text = "DR"
        Me.lblDR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDR
        '
        Me.txtDR.BackColor = System.Drawing.Color.White
        Me.txtDR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDR.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDR.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.txtDR.Location = New System.Drawing.Point(146, 97)
        Me.txtDR.Name = "txtDR"
        Me.txtDR.Size = New System.Drawing.Size(41, 20)
        Me.txtDR.TabIndex = 110
        Me.txtDR.Text = "0"
        Me.txtDR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(129, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 13)
        Me.Label7.TabIndex = 109
        '
        'lblVLMA
        '
        Me.lblVLMA.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVLMA.ForeColor = System.Drawing.Color.DimGray
        Me.lblVLMA.Image = CType(resources.GetObject("lblVLMA.Image"), System.Drawing.Image)
        Me.lblVLMA.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVLMA.Location = New System.Drawing.Point(5, 55)
        Me.lblVLMA.Name = "lblVLMA"
        Me.lblVLMA.Size = New System.Drawing.Size(135, 19)
        Me.lblVLMA.TabIndex = 108
        Me.lblVLMA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTUR
        '
        Me.lblTUR.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTUR.ForeColor = System.Drawing.Color.DimGray
        Me.lblTUR.Image = My.Resources.Resources.Tu
        Me.lblTUR.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTUR.Location = New System.Drawing.Point(5, 76)
        Me.lblTUR.Name = "lblTUR"
        Me.lblTUR.Size = New System.Drawing.Size(135, 19)
        Me.lblTUR.TabIndex = 107
        Me.lblTUR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTU
        '
        Me.txtTU.BackColor = System.Drawing.Color.White
        Me.txtTU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTU.Location = New System.Drawing.Point(150, 76)
        Me.txtTU.Name = "txtTU"
        Me.txtTU.Size = New System.Drawing.Size(37, 20)
        Me.txtTU.TabIndex = 106
        Me.txtTU.Text = "0"
        Me.txtTU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(192, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "%"
        '
        'txtVLMA
        '
        Me.txtVLMA.BackColor = System.Drawing.Color.White
        Me.txtVLMA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVLMA.Location = New System.Drawing.Point(150, 57)
        Me.txtVLMA.Name = "txtVLMA"
        Me.txtVLMA.Size = New System.Drawing.Size(37, 20)
        Me.txtVLMA.TabIndex = 104
        Me.txtVLMA.Text = "0"
        Me.txtVLMA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(192, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "m/s"
        '
        'lblTLA
        '
        Me.lblTLA.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTLA.ForeColor = System.Drawing.Color.DimGray
        Me.lblTLA.Image = My.Resources.Resources.Tal
        Me.lblTLA.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTLA.Location = New System.Drawing.Point(5, 38)
        Me.lblTLA.Name = "lblTLA"
        Me.lblTLA.Size = New System.Drawing.Size(135, 19)
        Me.lblTLA.TabIndex = 102
        Me.lblTLA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTLA
        '
        Me.txtTLA.BackColor = System.Drawing.Color.White
        Me.txtTLA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTLA.Location = New System.Drawing.Point(150, 38)
        Me.txtTLA.Name = "txtTLA"
        Me.txtTLA.Size = New System.Drawing.Size(37, 20)
        Me.txtTLA.TabIndex = 101
        Me.txtTLA.Text = "0"
        Me.txtTLA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(192, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "°C"
        '
        'lblCor
        '
        Me.lblCor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCor.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCor.ForeColor = System.Drawing.Color.White
        Me.lblCor.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblCor.Location = New System.Drawing.Point(4, 4)
        Me.lblCor.Name = "lblCor"
        Me.lblCor.Size = New System.Drawing.Size(236, 31)
        Me.lblCor.TabIndex = 87
        Me.lblCor.Text = "Corrientes de aire"
        '
        'pnDPC
        '
        Me.pnDPC.BackColor = System.Drawing.Color.White
        Me.pnDPC.Controls.Add(Me.lblPD1)
        Me.pnDPC.Controls.Add(Me.txtPDpc)
        Me.pnDPC.Controls.Add(Me.txtPD)
        Me.pnDPC.Controls.Add(Me.lblDPC)
        Me.pnDPC.Controls.Add(Me.txtATAV)
        Me.pnDPC.Controls.Add(Me.Label1)
        Me.pnDPC.Controls.Add(Me.lblDV)
        Me.pnDPC.Location = New System.Drawing.Point(247, 515)
        Me.pnDPC.Name = "pnDPC"
        Me.pnDPC.Size = New System.Drawing.Size(244, 123)
        Me.pnDPC.TabIndex = 206
        '
        'lblPD1
        '
        Me.lblPD1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPD1.ForeColor = System.Drawing.Color.DimGray
        Me.lblPD1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPD1.Location = New System.Drawing.Point(72, 98)
        Me.lblPD1.Name = "lblPD1"
        Me.lblPD1.Size = New System.Drawing.Size(68, 19)
        Me.lblPD1.TabIndex = 112
        Me.lblPD1.Text = "PD"
        Me.lblPD1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPDpc
        '
        Me.txtPDpc.BackColor = System.Drawing.Color.White
        Me.txtPDpc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPDpc.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPDpc.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.txtPDpc.Location = New System.Drawing.Point(163, 97)
        Me.txtPDpc.Name = "txtPDpc"
        Me.txtPDpc.Size = New System.Drawing.Size(42, 20)
        Me.txtPDpc.TabIndex = 104
        Me.txtPDpc.Text = "0"
        Me.txtPDpc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPD
        '
        Me.txtPD.AutoSize = True
        Me.txtPD.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPD.ForeColor = System.Drawing.Color.DarkOrange
        Me.txtPD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtPD.Location = New System.Drawing.Point(207, 99)
        Me.txtPD.Name = "txtPD"
        Me.txtPD.Size = New System.Drawing.Size(21, 13)
        Me.txtPD.TabIndex = 103
        Me.txtPD.Text = "%"
        Me.txtPD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDPC
        '
        Me.lblDPC.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblDPC.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPC.ForeColor = System.Drawing.Color.DimGray
        Me.lblDPC.Image = CType(resources.GetObject("lblDPC.Image"), System.Drawing.Image)
        Me.lblDPC.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDPC.Location = New System.Drawing.Point(11, 39)
        Me.lblDPC.Name = "lblDPC"
        Me.lblDPC.Size = New System.Drawing.Size(151, 23)
        Me.lblDPC.TabIndex = 102
        Me.lblDPC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtATAV
        '
        Me.txtATAV.BackColor = System.Drawing.Color.White
        Me.txtATAV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATAV.Location = New System.Drawing.Point(168, 39)
        Me.txtATAV.Name = "txtATAV"
        Me.txtATAV.Size = New System.Drawing.Size(37, 20)
        Me.txtATAV.TabIndex = 101
        Me.txtATAV.Text = "0"
        Me.txtATAV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(207, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "°C"
        '
        'lblDV
        '
        Me.lblDV.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblDV.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDV.ForeColor = System.Drawing.Color.White
        Me.lblDV.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblDV.Location = New System.Drawing.Point(3, 4)
        Me.lblDV.Name = "lblDV"
        Me.lblDV.Size = New System.Drawing.Size(238, 32)
        Me.lblDV.TabIndex = 87
        Me.lblDV.Text = "Diferencia vertical de la temperatura del aire"
        '
        'pnSCF
        '
        Me.pnSCF.BackColor = System.Drawing.Color.White
        Me.pnSCF.Controls.Add(Me.lblPD2)
        Me.pnSCF.Controls.Add(Me.txtPDsuelo)
        Me.pnSCF.Controls.Add(Me.Label3)
        Me.pnSCF.Controls.Add(Me.lblTF)
        Me.pnSCF.Controls.Add(Me.txtTF)
        Me.pnSCF.Controls.Add(Me.Label8)
        Me.pnSCF.Controls.Add(Me.lblSCF)
        Me.pnSCF.Location = New System.Drawing.Point(492, 515)
        Me.pnSCF.Name = "pnSCF"
        Me.pnSCF.Size = New System.Drawing.Size(244, 123)
        Me.pnSCF.TabIndex = 207
        '
        'lblPD2
        '
        Me.lblPD2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPD2.ForeColor = System.Drawing.Color.DimGray
        Me.lblPD2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPD2.Location = New System.Drawing.Point(65, 98)
        Me.lblPD2.Name = "lblPD2"
        Me.lblPD2.Size = New System.Drawing.Size(68, 19)
        Me.lblPD2.TabIndex = 113
        Me.lblPD2.Text = "PD"
        Me.lblPD2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPDsuelo
        '
        Me.txtPDsuelo.BackColor = System.Drawing.Color.White
        Me.txtPDsuelo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPDsuelo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPDsuelo.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.txtPDsuelo.Location = New System.Drawing.Point(161, 97)
        Me.txtPDsuelo.Name = "txtPDsuelo"
        Me.txtPDsuelo.Size = New System.Drawing.Size(37, 20)
        Me.txtPDsuelo.TabIndex = 104
        Me.txtPDsuelo.Text = "0"
        Me.txtPDsuelo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(203, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTF
        '
        Me.lblTF.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTF.ForeColor = System.Drawing.Color.DimGray
        Me.lblTF.Image = CType(resources.GetObject("lblTF.Image"), System.Drawing.Image)
        Me.lblTF.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTF.Location = New System.Drawing.Point(12, 43)
        Me.lblTF.Name = "lblTF"
        Me.lblTF.Size = New System.Drawing.Size(143, 20)
        Me.lblTF.TabIndex = 102
        Me.lblTF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTF
        '
        Me.txtTF.BackColor = System.Drawing.Color.White
        Me.txtTF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTF.Location = New System.Drawing.Point(161, 42)
        Me.txtTF.Name = "txtTF"
        Me.txtTF.Size = New System.Drawing.Size(37, 20)
        Me.txtTF.TabIndex = 101
        Me.txtTF.Text = "0"
        Me.txtTF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(203, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 89
        Me.Label8.Text = "°C"
        '
        'lblSCF
        '
        Me.lblSCF.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSCF.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSCF.ForeColor = System.Drawing.Color.White
        Me.lblSCF.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblSCF.Location = New System.Drawing.Point(2, 3)
        Me.lblSCF.Name = "lblSCF"
        Me.lblSCF.Size = New System.Drawing.Size(238, 31)
        Me.lblSCF.TabIndex = 87
        Me.lblSCF.Text = "Suelos calientes y frios"
        '
        'pnATR
        '
        Me.pnATR.BackColor = System.Drawing.Color.White
        Me.pnATR.Controls.Add(Me.lblPD3)
        Me.pnATR.Controls.Add(Me.cmbTipoSUP)
        Me.pnATR.Controls.Add(Me.txtpdPR)
        Me.pnATR.Controls.Add(Me.Label4)
        Me.pnATR.Controls.Add(Me.lblPR)
        Me.pnATR.Controls.Add(Me.txtPR)
        Me.pnATR.Controls.Add(Me.Label11)
        Me.pnATR.Controls.Add(Me.lblATR)
        Me.pnATR.Location = New System.Drawing.Point(735, 515)
        Me.pnATR.Name = "pnATR"
        Me.pnATR.Size = New System.Drawing.Size(244, 123)
        Me.pnATR.TabIndex = 208
        '
        'lblPD3
        '
        Me.lblPD3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPD3.ForeColor = System.Drawing.Color.DimGray
        Me.lblPD3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPD3.Location = New System.Drawing.Point(69, 98)
        Me.lblPD3.Name = "lblPD3"
        Me.lblPD3.Size = New System.Drawing.Size(68, 19)
        Me.lblPD3.TabIndex = 113
        Me.lblPD3.Text = "PD"
        Me.lblPD3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipoSUP
        '
        Me.cmbTipoSUP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbTipoSUP.FormattingEnabled = True
        Me.cmbTipoSUP.Location = New System.Drawing.Point(5, 40)
        Me.cmbTipoSUP.Name = "cmbTipoSUP"
        Me.cmbTipoSUP.Size = New System.Drawing.Size(221, 21)
        Me.cmbTipoSUP.TabIndex = 105
        '
        'txtpdPR
        '
        Me.txtpdPR.BackColor = System.Drawing.Color.White
        Me.txtpdPR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpdPR.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpdPR.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.txtpdPR.Location = New System.Drawing.Point(158, 97)
        Me.txtpdPR.Name = "txtpdPR"
        Me.txtpdPR.Size = New System.Drawing.Size(43, 20)
        Me.txtpdPR.TabIndex = 104
        Me.txtpdPR.Text = "0"
        Me.txtpdPR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(208, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPR
        '
        Me.lblPR.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPR.ForeColor = System.Drawing.Color.DimGray
        Me.lblPR.Image = CType(resources.GetObject("lblPR.Image"), System.Drawing.Image)
        Me.lblPR.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPR.Location = New System.Drawing.Point(11, 68)
        Me.lblPR.Name = "lblPR"
        Me.lblPR.Size = New System.Drawing.Size(148, 21)
        Me.lblPR.TabIndex = 102
        Me.lblPR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPR
        '
        Me.txtPR.BackColor = System.Drawing.Color.White
        Me.txtPR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPR.Location = New System.Drawing.Point(164, 68)
        Me.txtPR.Name = "txtPR"
        Me.txtPR.Size = New System.Drawing.Size(37, 20)
        Me.txtPR.TabIndex = 101
        Me.txtPR.Text = "0"
        Me.txtPR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(208, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 13)
        Me.Label11.TabIndex = 89
        Me.Label11.Text = "°C"
        '
        'lblATR
        '
        Me.lblATR.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblATR.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATR.ForeColor = System.Drawing.Color.White
        Me.lblATR.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblATR.Location = New System.Drawing.Point(3, 3)
        Me.lblATR.Name = "lblATR"
        Me.lblATR.Size = New System.Drawing.Size(237, 31)
        Me.lblATR.TabIndex = 87
        Me.lblATR.Text = "Asimetria de temperatura radiente."
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.White
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Image = CType(resources.GetObject("btnCopy.Image"), System.Drawing.Image)
        Me.btnCopy.Location = New System.Drawing.Point(62, 0)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(32, 32)
        Me.btnCopy.TabIndex = 222
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'btnAyuda
        '
        Me.btnAyuda.BackColor = System.Drawing.Color.White
        Me.btnAyuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAyuda.Image = CType(resources.GetObject("btnAyuda.Image"), System.Drawing.Image)
        Me.btnAyuda.Location = New System.Drawing.Point(0, 0)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(32, 32)
        Me.btnAyuda.TabIndex = 221
        Me.btnAyuda.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(124, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(32, 32)
        Me.btnClose.TabIndex = 220
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.White
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(93, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(32, 32)
        Me.btnPrint.TabIndex = 218
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.White
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Image = CType(resources.GetObject("btnReset.Image"), System.Drawing.Image)
        Me.btnReset.Location = New System.Drawing.Point(31, 0)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(32, 32)
        Me.btnReset.TabIndex = 219
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'pnBotones
        '
        Me.pnBotones.Controls.Add(Me.btnAyuda)
        Me.pnBotones.Controls.Add(Me.btnCopy)
        Me.pnBotones.Controls.Add(Me.btnReset)
        Me.pnBotones.Controls.Add(Me.btnPrint)
        Me.pnBotones.Controls.Add(Me.btnClose)
        Me.pnBotones.Location = New System.Drawing.Point(6, 5)
        Me.pnBotones.Name = "pnBotones"
        Me.pnBotones.Size = New System.Drawing.Size(156, 32)
        Me.pnBotones.TabIndex = 223
        '
        'frmComfort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(984, 678)
        Me.Name = "frmComfort"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnTitulo.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnMET1.ResumeLayout(False)
        Me.pnMET1.PerformLayout()
        Me.pnMET2.ResumeLayout(False)
        Me.pnMET2.PerformLayout()
        CType(Me.trbMET, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCLO1.ResumeLayout(False)
        Me.pnCLO1.PerformLayout()
        Me.pnCLO2.ResumeLayout(False)
        Me.pnCLO2.PerformLayout()
        CType(Me.trbCLO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnMs.ResumeLayout(False)
        Me.pnMs.PerformLayout()
        CType(Me.trbTR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPMV.ResumeLayout(False)
        CType(Me.picBarra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRl.ResumeLayout(False)
        Me.pnRl.PerformLayout()
        CType(Me.trbVel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFondo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTLA.ResumeLayout(False)
        Me.pnTLA.PerformLayout()
        Me.pnDPC.ResumeLayout(False)
        Me.pnDPC.PerformLayout()
        Me.pnSCF.ResumeLayout(False)
        Me.pnSCF.PerformLayout()
        Me.pnATR.ResumeLayout(False)
        Me.pnATR.PerformLayout()
        Me.pnBotones.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btnMET2 As RadioButton
    Friend WithEvents btnMET1 As RadioButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnCLO2 As RadioButton
    Friend WithEvents btnCLO1 As RadioButton
    Friend WithEvents pnMET1 As Panel
    Friend WithEvents cmbTatigkeit As ComboBox
    Friend WithEvents lblActividad As Label
    Friend WithEvents pnMET2 As Panel
    Friend WithEvents lblMET As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents trbMET As TrackBar
    Friend WithEvents pnCLO1 As Panel
    Friend WithEvents cmbBekleidung As ComboBox
    Friend WithEvents lblRopa As Label
    Friend WithEvents pnCLO2 As Panel
    Friend WithEvents lblCLO As Label
    Friend WithEvents trbCLO As TrackBar
    Friend WithEvents Label14 As Label
    Friend WithEvents picBelvovia As PictureBox
    Friend WithEvents lblNorma As Label
    Friend WithEvents lblGen As Label
    Friend WithEvents pnMs As Panel
    Friend WithEvents lblTR As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents lblTempIs As Label
    Friend WithEvents trbTR As TrackBar
    Friend WithEvents pnPMV As Panel
    Friend WithEvents picBarra As PictureBox
    Friend WithEvents pnRl As Panel
    Friend WithEvents trbVel As TrackBar
    Friend WithEvents lblVel As Label
    Friend WithEvents lblVelAire As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents pic As PictureBox
    Friend WithEvents picFondo As PictureBox
    Friend WithEvents lblLoc As Label
    Friend WithEvents pnTLA As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents lblDR As Label
    Friend WithEvents txtDR As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents lblVLMA As Label
    Friend WithEvents lblTUR As Label
    Friend WithEvents txtTU As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtVLMA As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents lblTLA As Label
    Friend WithEvents txtTLA As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lblCor As Label
    Friend WithEvents pnDPC As Panel
    Friend WithEvents lblPD1 As Label
    Friend WithEvents txtPDpc As TextBox
    Friend WithEvents txtPD As Label
    Friend WithEvents lblDPC As Label
    Friend WithEvents txtATAV As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblDV As Label
    Friend WithEvents pnSCF As Panel
    Friend WithEvents lblPD2 As Label
    Friend WithEvents txtPDsuelo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblTF As Label
    Friend WithEvents txtTF As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents lblSCF As Label
    Friend WithEvents pnATR As Panel
    Friend WithEvents lblPD3 As Label
    Friend WithEvents cmbTipoSUP As ComboBox
    Friend WithEvents txtpdPR As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lblPR As Label
    Friend WithEvents txtPR As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents lblATR As Label
    Friend WithEvents pnBotones As Panel
    Friend WithEvents btnAyuda As Button
    Friend WithEvents btnCopy As Button
    Friend WithEvents btnReset As Button
    Friend WithEvents btnPrint As Button
    Friend WithEvents btnClose As Button
End Class
