Partial Class frmAUDIXcode
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblLARGO = New System.Windows.Forms.Label()
        Me.cmbLARGO = New belvovia.controles.FlatComboBox()
        Me.lblFIJACION = New System.Windows.Forms.Label()
        Me.lblJUNTA = New System.Windows.Forms.Label()
        Me.cmbJUNTA = New belvovia.controles.FlatComboBox()
        Me.cmbMONTAJE = New belvovia.controles.FlatComboBox()
        Me.lblMONTAJE = New System.Windows.Forms.Label()
        Me.lblCOMPUERTA = New System.Windows.Forms.Label()
        Me.cmbCOMPUERTA = New belvovia.controles.FlatComboBox()
        Me.cmbAIRE = New belvovia.controles.FlatComboBox()
        Me.lblAIRE = New System.Windows.Forms.Label()
        Me.lblDIFUSOR = New System.Windows.Forms.Label()
        Me.cmbDIFUSOR = New belvovia.controles.FlatComboBox()
        Me.lblAISLAMIENTOCLASE = New System.Windows.Forms.Label()
        Me.cmbAISLAMIENTOCLASE = New belvovia.controles.FlatComboBox()
        Me.lblTIPO = New System.Windows.Forms.Label()
        Me.cmbTIPO = New belvovia.controles.FlatComboBox()
        Me.lblALTURA = New System.Windows.Forms.Label()
        Me.cmblALTURA = New belvovia.controles.FlatComboBox()
        Me.cmbMATERIAL = New belvovia.controles.FlatComboBox()
        Me.lblMATERIAL = New System.Windows.Forms.Label()
        Me.lblEXTENSION = New System.Windows.Forms.Label()
        Me.cmbEXTENSION = New belvovia.controles.FlatComboBox()
        Me.pnCodeAudix = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblTAPA = New System.Windows.Forms.Label()
        Me.cmbTAPA = New belvovia.controles.FlatComboBox()
        Me.cmbFIJACION = New belvovia.controles.FlatComboBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.xCodeAudix = New System.Windows.Forms.TextBox()
        Me.xDescripcionAudix = New System.Windows.Forms.TextBox()
        Me.xCodeDif = New System.Windows.Forms.TextBox()
        Me.pnCodeADSA = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblAIREADSA = New System.Windows.Forms.Label()
        Me.cmbAIREADSA = New belvovia.controles.FlatComboBox()
        Me.cmbPINTURAADSA = New belvovia.controles.FlatComboBox()
        Me.lblTIPOADSA = New System.Windows.Forms.Label()
        Me.cmbFIJACIONADSA = New belvovia.controles.FlatComboBox()
        Me.cmbCOLORBOQUILLAADSA = New belvovia.controles.FlatComboBox()
        Me.lblFIJACIONADSA = New System.Windows.Forms.Label()
        Me.lblCOLORBOQUILLAADSA = New System.Windows.Forms.Label()
        Me.cmbLINEAADSA = New belvovia.controles.FlatComboBox()
        Me.lblLINEAADSA = New System.Windows.Forms.Label()
        Me.cmbALTURAADSA = New belvovia.controles.FlatComboBox()
        Me.lblALTURAADSA = New System.Windows.Forms.Label()
        Me.lblLONGITUDADSA = New System.Windows.Forms.Label()
        Me.cmbLONGITUDADSA = New belvovia.controles.FlatComboBox()
        Me.lblEJECUCIONADSA = New System.Windows.Forms.Label()
        Me.cmbEJECUCIONADSA = New belvovia.controles.FlatComboBox()
        Me.cmbTIPOADSA = New belvovia.controles.FlatComboBox()
        Me.lblMATERIALADSA = New System.Windows.Forms.Label()
        Me.lblPINTURAADSA = New System.Windows.Forms.Label()
        Me.cmbMATERIALADSA = New belvovia.controles.FlatComboBox()
        Me.pnCodeADSC = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblLAMAPOSADSC = New System.Windows.Forms.Label()
        Me.cmbLAMAPOSADSC = New belvovia.controles.FlatComboBox()
        Me.cmbLINEAADSC = New belvovia.controles.FlatComboBox()
        Me.lblTIPOADSC = New System.Windows.Forms.Label()
        Me.cmbFIJACIONADSC = New belvovia.controles.FlatComboBox()
        Me.cmbLARGOADSC = New belvovia.controles.FlatComboBox()
        Me.lblFIJACIONADSC = New System.Windows.Forms.Label()
        Me.lblLARGOADSC = New System.Windows.Forms.Label()
        Me.cmbMARCOSUPADSC = New belvovia.controles.FlatComboBox()
        Me.lblMARCOSUPADSC = New System.Windows.Forms.Label()
        Me.cmbMARCOPERFILADSC = New belvovia.controles.FlatComboBox()
        Me.lblMARCOPERFILADSC = New System.Windows.Forms.Label()
        Me.lblAIREADSC = New System.Windows.Forms.Label()
        Me.cmbAIREADSC = New belvovia.controles.FlatComboBox()
        Me.lblEJECUCIONADSC = New System.Windows.Forms.Label()
        Me.cmbEJECUCIONADSC = New belvovia.controles.FlatComboBox()
        Me.cmbTIPOADSC = New belvovia.controles.FlatComboBox()
        Me.lblLAMACOLORADSC = New System.Windows.Forms.Label()
        Me.lblLINEAADSC = New System.Windows.Forms.Label()
        Me.cmbLAMACOLORADSC = New belvovia.controles.FlatComboBox()
        Me.pnCodeADSX = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblLAMAPOSADSX = New System.Windows.Forms.Label()
        Me.cmbLAMAPOSADSX = New belvovia.controles.FlatComboBox()
        Me.cmbLINEAADSX = New belvovia.controles.FlatComboBox()
        Me.lblTIPOADSX = New System.Windows.Forms.Label()
        Me.cmbFIJACIONADSX = New belvovia.controles.FlatComboBox()
        Me.cmbLARGOADSX = New belvovia.controles.FlatComboBox()
        Me.lblFIJACIONADSX = New System.Windows.Forms.Label()
        Me.lblLARGOADSX = New System.Windows.Forms.Label()
        Me.cmbMARCOSUPADSX = New belvovia.controles.FlatComboBox()
        Me.lblMARCOSUPADSX = New System.Windows.Forms.Label()
        Me.cmbMARCOPERFILADSX = New belvovia.controles.FlatComboBox()
        Me.lblMARCOPERFILADSX = New System.Windows.Forms.Label()
        Me.lblAIREADSX = New System.Windows.Forms.Label()
        Me.cmbAIREADSX = New belvovia.controles.FlatComboBox()
        Me.lblEJECUCIONADSX = New System.Windows.Forms.Label()
        Me.cmbEJECUCIONADSX = New belvovia.controles.FlatComboBox()
        Me.cmbTIPOADSX = New belvovia.controles.FlatComboBox()
        Me.lblLAMACOLORADSX = New System.Windows.Forms.Label()
        Me.lblLINEAADSX = New System.Windows.Forms.Label()
        Me.cmbLAMACOLORADSX = New belvovia.controles.FlatComboBox()
        Me.xDescripcionDif = New System.Windows.Forms.TextBox()
        Me.pnCodeADSXW = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblLAMAPOSADSXW = New System.Windows.Forms.Label()
        Me.cmbLAMAPOSADSXW = New belvovia.controles.FlatComboBox()
        Me.cmbLINEAADSXW = New belvovia.controles.FlatComboBox()
        Me.lblTIPOADSXW = New System.Windows.Forms.Label()
        Me.cmbFIJACIONADSXW = New belvovia.controles.FlatComboBox()
        Me.cmbLARGOADSXW = New belvovia.controles.FlatComboBox()
        Me.lblFIJACIONADSXW = New System.Windows.Forms.Label()
        Me.lblLARGOADSXW = New System.Windows.Forms.Label()
        Me.cmbMARCOSUPADSXW = New belvovia.controles.FlatComboBox()
        Me.lblMARCOSUPADSXW = New System.Windows.Forms.Label()
        Me.cmbMARCOPERFILADSXW = New belvovia.controles.FlatComboBox()
        Me.lblMARCOPERFILADSXW = New System.Windows.Forms.Label()
        Me.lblAIREADSXW = New System.Windows.Forms.Label()
        Me.cmbAIREADSXW = New belvovia.controles.FlatComboBox()
        Me.lblEJECUCIONADSXW = New System.Windows.Forms.Label()
        Me.cmbEJECUCIONADSXW = New belvovia.controles.FlatComboBox()
        Me.cmbTIPOADSXW = New belvovia.controles.FlatComboBox()
        Me.lblLAMACOLORADSXW = New System.Windows.Forms.Label()
        Me.lblLINEAADSXW = New System.Windows.Forms.Label()
        Me.cmbLAMACOLORADSXW = New belvovia.controles.FlatComboBox()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.pnCodeAudix.SuspendLayout()
        Me.pnCodeADSA.SuspendLayout()
        Me.pnCodeADSC.SuspendLayout()
        Me.pnCodeADSX.SuspendLayout()
        Me.pnCodeADSXW.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnCodeADSA)
        Me.pnTotal.Controls.Add(Me.pnCodeADSC)
        Me.pnTotal.Controls.Add(Me.pnCodeADSX)
        Me.pnTotal.Controls.Add(Me.pnCodeADSXW)
        Me.pnTotal.Controls.Add(Me.xDescripcionDif)
        Me.pnTotal.Controls.Add(Me.xCodeDif)
        Me.pnTotal.Controls.Add(Me.xDescripcionAudix)
        Me.pnTotal.Controls.Add(Me.btnOK)
        Me.pnTotal.Controls.Add(Me.btnExit)
        Me.pnTotal.Controls.Add(Me.pnCodeAudix)
        Me.pnTotal.Controls.Add(Me.xCodeAudix)
        Me.pnTotal.Location = New System.Drawing.Point(0, -28)
        Me.pnTotal.Size = New System.Drawing.Size(894, 582)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        '
        'lblLARGO
        '
        Me.lblLARGO.AutoEllipsis = True
        Me.lblLARGO.BackColor = System.Drawing.Color.Transparent
        Me.lblLARGO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLARGO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLARGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLARGO.Location = New System.Drawing.Point(41, 126)
        Me.lblLARGO.Name = "lblLARGO"
        Me.lblLARGO.Size = New System.Drawing.Size(195, 22)
        Me.lblLARGO.TabIndex = 469
        Me.lblLARGO.Tag = "12"
        Me.lblLARGO.Text = "Longitud"
        Me.lblLARGO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLARGO
        '
        Me.cmbLARGO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLARGO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLARGO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLARGO.Location = New System.Drawing.Point(242, 126)
        Me.cmbLARGO.MaxLength = 4
        Me.cmbLARGO.Name = "cmbLARGO"
        Me.cmbLARGO.Size = New System.Drawing.Size(76, 22)
        Me.cmbLARGO.TabIndex = 468
        '
        'lblFIJACION
        '
        Me.lblFIJACION.AutoEllipsis = True
        Me.lblFIJACION.BackColor = System.Drawing.Color.Transparent
        Me.lblFIJACION.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFIJACION.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFIJACION.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFIJACION.Location = New System.Drawing.Point(41, 150)
        Me.lblFIJACION.Name = "lblFIJACION"
        Me.lblFIJACION.Size = New System.Drawing.Size(195, 22)
        Me.lblFIJACION.TabIndex = 467
        Me.lblFIJACION.Tag = "12"
        Me.lblFIJACION.Text = "Fijacion"
        Me.lblFIJACION.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblJUNTA
        '
        Me.lblJUNTA.AutoEllipsis = True
        Me.lblJUNTA.BackColor = System.Drawing.Color.Transparent
        Me.lblJUNTA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblJUNTA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJUNTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblJUNTA.Location = New System.Drawing.Point(41, 225)
        Me.lblJUNTA.Name = "lblJUNTA"
        Me.lblJUNTA.Size = New System.Drawing.Size(195, 22)
        Me.lblJUNTA.TabIndex = 465
        Me.lblJUNTA.Tag = "12"
        Me.lblJUNTA.Text = "Junta"
        Me.lblJUNTA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbJUNTA
        '
        Me.cmbJUNTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJUNTA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJUNTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbJUNTA.Location = New System.Drawing.Point(242, 225)
        Me.cmbJUNTA.MaxLength = 4
        Me.cmbJUNTA.Name = "cmbJUNTA"
        Me.cmbJUNTA.Size = New System.Drawing.Size(76, 22)
        Me.cmbJUNTA.TabIndex = 464
        '
        'cmbMONTAJE
        '
        Me.cmbMONTAJE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMONTAJE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMONTAJE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMONTAJE.Location = New System.Drawing.Point(242, 274)
        Me.cmbMONTAJE.MaxLength = 4
        Me.cmbMONTAJE.Name = "cmbMONTAJE"
        Me.cmbMONTAJE.Size = New System.Drawing.Size(76, 22)
        Me.cmbMONTAJE.TabIndex = 454
        '
        'lblMONTAJE
        '
        Me.lblMONTAJE.AutoEllipsis = True
        Me.lblMONTAJE.BackColor = System.Drawing.Color.Transparent
        Me.lblMONTAJE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMONTAJE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMONTAJE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMONTAJE.Location = New System.Drawing.Point(41, 274)
        Me.lblMONTAJE.Name = "lblMONTAJE"
        Me.lblMONTAJE.Size = New System.Drawing.Size(195, 22)
        Me.lblMONTAJE.TabIndex = 455
        Me.lblMONTAJE.Tag = "12"
        Me.lblMONTAJE.Text = "Montaje"
        Me.lblMONTAJE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCOMPUERTA
        '
        Me.lblCOMPUERTA.AutoEllipsis = True
        Me.lblCOMPUERTA.BackColor = System.Drawing.Color.Transparent
        Me.lblCOMPUERTA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCOMPUERTA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOMPUERTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCOMPUERTA.Location = New System.Drawing.Point(41, 200)
        Me.lblCOMPUERTA.Name = "lblCOMPUERTA"
        Me.lblCOMPUERTA.Size = New System.Drawing.Size(195, 22)
        Me.lblCOMPUERTA.TabIndex = 453
        Me.lblCOMPUERTA.Tag = "12"
        Me.lblCOMPUERTA.Text = "Compuerta"
        Me.lblCOMPUERTA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCOMPUERTA
        '
        Me.cmbCOMPUERTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCOMPUERTA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCOMPUERTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCOMPUERTA.Location = New System.Drawing.Point(242, 200)
        Me.cmbCOMPUERTA.MaxLength = 4
        Me.cmbCOMPUERTA.Name = "cmbCOMPUERTA"
        Me.cmbCOMPUERTA.Size = New System.Drawing.Size(76, 22)
        Me.cmbCOMPUERTA.TabIndex = 452
        '
        'cmbAIRE
        '
        Me.cmbAIRE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAIRE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAIRE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAIRE.Location = New System.Drawing.Point(242, 76)
        Me.cmbAIRE.MaxLength = 4
        Me.cmbAIRE.Name = "cmbAIRE"
        Me.cmbAIRE.Size = New System.Drawing.Size(76, 22)
        Me.cmbAIRE.TabIndex = 479
        '
        'lblAIRE
        '
        Me.lblAIRE.AutoEllipsis = True
        Me.lblAIRE.BackColor = System.Drawing.Color.Transparent
        Me.lblAIRE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAIRE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAIRE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAIRE.Location = New System.Drawing.Point(39, 76)
        Me.lblAIRE.Name = "lblAIRE"
        Me.lblAIRE.Size = New System.Drawing.Size(195, 22)
        Me.lblAIRE.TabIndex = 478
        Me.lblAIRE.Tag = "12"
        Me.lblAIRE.Text = "Aire"
        Me.lblAIRE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDIFUSOR
        '
        Me.lblDIFUSOR.AutoEllipsis = True
        Me.lblDIFUSOR.BackColor = System.Drawing.Color.Transparent
        Me.lblDIFUSOR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDIFUSOR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDIFUSOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblDIFUSOR.Location = New System.Drawing.Point(41, 51)
        Me.lblDIFUSOR.Name = "lblDIFUSOR"
        Me.lblDIFUSOR.Size = New System.Drawing.Size(195, 22)
        Me.lblDIFUSOR.TabIndex = 477
        Me.lblDIFUSOR.Tag = "12"
        Me.lblDIFUSOR.Text = "Difusor"
        Me.lblDIFUSOR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDIFUSOR
        '
        Me.cmbDIFUSOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDIFUSOR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDIFUSOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbDIFUSOR.Location = New System.Drawing.Point(242, 51)
        Me.cmbDIFUSOR.MaxLength = 4
        Me.cmbDIFUSOR.Name = "cmbDIFUSOR"
        Me.cmbDIFUSOR.Size = New System.Drawing.Size(76, 22)
        Me.cmbDIFUSOR.TabIndex = 476
        '
        'lblAISLAMIENTOCLASE
        '
        Me.lblAISLAMIENTOCLASE.AutoEllipsis = True
        Me.lblAISLAMIENTOCLASE.BackColor = System.Drawing.Color.Transparent
        Me.lblAISLAMIENTOCLASE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAISLAMIENTOCLASE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAISLAMIENTOCLASE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAISLAMIENTOCLASE.Location = New System.Drawing.Point(41, 27)
        Me.lblAISLAMIENTOCLASE.Name = "lblAISLAMIENTOCLASE"
        Me.lblAISLAMIENTOCLASE.Size = New System.Drawing.Size(195, 22)
        Me.lblAISLAMIENTOCLASE.TabIndex = 475
        Me.lblAISLAMIENTOCLASE.Tag = "12"
        Me.lblAISLAMIENTOCLASE.Text = "Aislamiento Clase"
        Me.lblAISLAMIENTOCLASE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAISLAMIENTOCLASE
        '
        Me.cmbAISLAMIENTOCLASE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAISLAMIENTOCLASE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAISLAMIENTOCLASE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAISLAMIENTOCLASE.Location = New System.Drawing.Point(242, 27)
        Me.cmbAISLAMIENTOCLASE.MaxLength = 4
        Me.cmbAISLAMIENTOCLASE.Name = "cmbAISLAMIENTOCLASE"
        Me.cmbAISLAMIENTOCLASE.Size = New System.Drawing.Size(76, 22)
        Me.cmbAISLAMIENTOCLASE.TabIndex = 474
        '
        'lblTIPO
        '
        Me.lblTIPO.AutoEllipsis = True
        Me.lblTIPO.BackColor = System.Drawing.Color.Transparent
        Me.lblTIPO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTIPO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTIPO.Location = New System.Drawing.Point(41, 2)
        Me.lblTIPO.Name = "lblTIPO"
        Me.lblTIPO.Size = New System.Drawing.Size(195, 22)
        Me.lblTIPO.TabIndex = 473
        Me.lblTIPO.Tag = "12"
        Me.lblTIPO.Text = "Tipo"
        Me.lblTIPO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTIPO
        '
        Me.cmbTIPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTIPO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTIPO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTIPO.Location = New System.Drawing.Point(242, 2)
        Me.cmbTIPO.MaxLength = 4
        Me.cmbTIPO.Name = "cmbTIPO"
        Me.cmbTIPO.Size = New System.Drawing.Size(76, 22)
        Me.cmbTIPO.TabIndex = 472
        '
        'lblALTURA
        '
        Me.lblALTURA.AutoEllipsis = True
        Me.lblALTURA.BackColor = System.Drawing.Color.Transparent
        Me.lblALTURA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblALTURA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblALTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblALTURA.Location = New System.Drawing.Point(40, 101)
        Me.lblALTURA.Name = "lblALTURA"
        Me.lblALTURA.Size = New System.Drawing.Size(195, 22)
        Me.lblALTURA.TabIndex = 480
        Me.lblALTURA.Tag = "12"
        Me.lblALTURA.Text = "Altura"
        Me.lblALTURA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmblALTURA
        '
        Me.cmblALTURA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblALTURA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmblALTURA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmblALTURA.Location = New System.Drawing.Point(242, 101)
        Me.cmblALTURA.MaxLength = 4
        Me.cmblALTURA.Name = "cmblALTURA"
        Me.cmblALTURA.Size = New System.Drawing.Size(76, 22)
        Me.cmblALTURA.TabIndex = 481
        '
        'cmbMATERIAL
        '
        Me.cmbMATERIAL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMATERIAL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMATERIAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMATERIAL.Location = New System.Drawing.Point(242, 175)
        Me.cmbMATERIAL.MaxLength = 4
        Me.cmbMATERIAL.Name = "cmbMATERIAL"
        Me.cmbMATERIAL.Size = New System.Drawing.Size(76, 22)
        Me.cmbMATERIAL.TabIndex = 483
        '
        'lblMATERIAL
        '
        Me.lblMATERIAL.AutoEllipsis = True
        Me.lblMATERIAL.BackColor = System.Drawing.Color.Transparent
        Me.lblMATERIAL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMATERIAL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMATERIAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMATERIAL.Location = New System.Drawing.Point(41, 175)
        Me.lblMATERIAL.Name = "lblMATERIAL"
        Me.lblMATERIAL.Size = New System.Drawing.Size(195, 22)
        Me.lblMATERIAL.TabIndex = 482
        Me.lblMATERIAL.Tag = "12"
        Me.lblMATERIAL.Text = "Material"
        Me.lblMATERIAL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEXTENSION
        '
        Me.lblEXTENSION.AutoEllipsis = True
        Me.lblEXTENSION.BackColor = System.Drawing.Color.Transparent
        Me.lblEXTENSION.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEXTENSION.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEXTENSION.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEXTENSION.Location = New System.Drawing.Point(44, 249)
        Me.lblEXTENSION.Name = "lblEXTENSION"
        Me.lblEXTENSION.Size = New System.Drawing.Size(195, 22)
        Me.lblEXTENSION.TabIndex = 485
        Me.lblEXTENSION.Tag = "12"
        Me.lblEXTENSION.Text = "Extension"
        Me.lblEXTENSION.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEXTENSION
        '
        Me.cmbEXTENSION.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEXTENSION.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEXTENSION.Location = New System.Drawing.Point(242, 249)
        Me.cmbEXTENSION.MaxLength = 3
        Me.cmbEXTENSION.Name = "cmbEXTENSION"
        Me.cmbEXTENSION.Size = New System.Drawing.Size(76, 22)
        Me.cmbEXTENSION.TabIndex = 484
        '
        'pnCodeAudix
        '
        Me.pnCodeAudix.BackColor = System.Drawing.Color.White
        Me.pnCodeAudix.borde = False
        Me.pnCodeAudix.colorBelvovia = True
        Me.pnCodeAudix.Controls.Add(Me.lblTAPA)
        Me.pnCodeAudix.Controls.Add(Me.cmbTAPA)
        Me.pnCodeAudix.Controls.Add(Me.cmbFIJACION)
        Me.pnCodeAudix.Controls.Add(Me.lblEXTENSION)
        Me.pnCodeAudix.Controls.Add(Me.lblTIPO)
        Me.pnCodeAudix.Controls.Add(Me.cmbEXTENSION)
        Me.pnCodeAudix.Controls.Add(Me.cmbCOMPUERTA)
        Me.pnCodeAudix.Controls.Add(Me.cmbMATERIAL)
        Me.pnCodeAudix.Controls.Add(Me.lblCOMPUERTA)
        Me.pnCodeAudix.Controls.Add(Me.lblMATERIAL)
        Me.pnCodeAudix.Controls.Add(Me.lblMONTAJE)
        Me.pnCodeAudix.Controls.Add(Me.cmblALTURA)
        Me.pnCodeAudix.Controls.Add(Me.cmbMONTAJE)
        Me.pnCodeAudix.Controls.Add(Me.lblALTURA)
        Me.pnCodeAudix.Controls.Add(Me.cmbAIRE)
        Me.pnCodeAudix.Controls.Add(Me.lblAIRE)
        Me.pnCodeAudix.Controls.Add(Me.lblDIFUSOR)
        Me.pnCodeAudix.Controls.Add(Me.cmbDIFUSOR)
        Me.pnCodeAudix.Controls.Add(Me.lblAISLAMIENTOCLASE)
        Me.pnCodeAudix.Controls.Add(Me.cmbAISLAMIENTOCLASE)
        Me.pnCodeAudix.Controls.Add(Me.cmbTIPO)
        Me.pnCodeAudix.Controls.Add(Me.cmbJUNTA)
        Me.pnCodeAudix.Controls.Add(Me.lblJUNTA)
        Me.pnCodeAudix.Controls.Add(Me.lblLARGO)
        Me.pnCodeAudix.Controls.Add(Me.lblFIJACION)
        Me.pnCodeAudix.Controls.Add(Me.cmbLARGO)
        Me.pnCodeAudix.donde = belvovia.controles.orientacion.abajo
        Me.pnCodeAudix.lin = 13
        Me.pnCodeAudix.Location = New System.Drawing.Point(5, 226)
        Me.pnCodeAudix.Name = "pnCodeAudix"
        Me.pnCodeAudix.Size = New System.Drawing.Size(442, 322)
        Me.pnCodeAudix.TabIndex = 210
        Me.pnCodeAudix.tamano = belvovia.controles.tamano.pequeño
        Me.pnCodeAudix.titulo = ""
        '
        'lblTAPA
        '
        Me.lblTAPA.AutoEllipsis = True
        Me.lblTAPA.BackColor = System.Drawing.Color.Transparent
        Me.lblTAPA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTAPA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAPA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTAPA.Location = New System.Drawing.Point(44, 299)
        Me.lblTAPA.Name = "lblTAPA"
        Me.lblTAPA.Size = New System.Drawing.Size(195, 22)
        Me.lblTAPA.TabIndex = 488
        Me.lblTAPA.Tag = "12"
        Me.lblTAPA.Text = "Tapa"
        Me.lblTAPA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTAPA
        '
        Me.cmbTAPA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTAPA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTAPA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTAPA.Location = New System.Drawing.Point(242, 299)
        Me.cmbTAPA.MaxLength = 4
        Me.cmbTAPA.Name = "cmbTAPA"
        Me.cmbTAPA.Size = New System.Drawing.Size(76, 22)
        Me.cmbTAPA.TabIndex = 487
        '
        'cmbFIJACION
        '
        Me.cmbFIJACION.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFIJACION.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFIJACION.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFIJACION.Location = New System.Drawing.Point(242, 150)
        Me.cmbFIJACION.MaxLength = 4
        Me.cmbFIJACION.Name = "cmbFIJACION"
        Me.cmbFIJACION.Size = New System.Drawing.Size(76, 22)
        Me.cmbFIJACION.TabIndex = 486
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(4, 552)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(432, 27)
        Me.btnExit.TabIndex = 231
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(450, 550)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(432, 27)
        Me.btnOK.TabIndex = 232
        Me.btnOK.Text = "Continuar"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'xCodeAudix
        '
        Me.xCodeAudix.BackColor = System.Drawing.Color.Gray
        Me.xCodeAudix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xCodeAudix.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xCodeAudix.ForeColor = System.Drawing.Color.White
        Me.xCodeAudix.Location = New System.Drawing.Point(4, 66)
        Me.xCodeAudix.Multiline = True
        Me.xCodeAudix.Name = "xCodeAudix"
        Me.xCodeAudix.ReadOnly = True
        Me.xCodeAudix.Size = New System.Drawing.Size(442, 20)
        Me.xCodeAudix.TabIndex = 209
        Me.xCodeAudix.Tag = "12"
        '
        'xDescripcionAudix
        '
        Me.xDescripcionAudix.BackColor = System.Drawing.Color.White
        Me.xDescripcionAudix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xDescripcionAudix.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xDescripcionAudix.ForeColor = System.Drawing.Color.DimGray
        Me.xDescripcionAudix.Location = New System.Drawing.Point(8, 87)
        Me.xDescripcionAudix.Multiline = True
        Me.xDescripcionAudix.Name = "xDescripcionAudix"
        Me.xDescripcionAudix.ReadOnly = True
        Me.xDescripcionAudix.Size = New System.Drawing.Size(428, 135)
        Me.xDescripcionAudix.TabIndex = 233
        Me.xDescripcionAudix.Text = "Descripcion"
        '
        'xCodeDif
        '
        Me.xCodeDif.BackColor = System.Drawing.Color.Gray
        Me.xCodeDif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xCodeDif.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xCodeDif.ForeColor = System.Drawing.Color.White
        Me.xCodeDif.Location = New System.Drawing.Point(450, 66)
        Me.xCodeDif.Multiline = True
        Me.xCodeDif.Name = "xCodeDif"
        Me.xCodeDif.ReadOnly = True
        Me.xCodeDif.Size = New System.Drawing.Size(439, 20)
        Me.xCodeDif.TabIndex = 234
        Me.xCodeDif.Tag = "12"
        '
        'pnCodeADSA
        '
        Me.pnCodeADSA.BackColor = System.Drawing.Color.White
        Me.pnCodeADSA.borde = False
        Me.pnCodeADSA.colorBelvovia = True
        Me.pnCodeADSA.Controls.Add(Me.lblAIREADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbAIREADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbPINTURAADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblTIPOADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbFIJACIONADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbCOLORBOQUILLAADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblFIJACIONADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblCOLORBOQUILLAADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbLINEAADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblLINEAADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbALTURAADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblALTURAADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblLONGITUDADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbLONGITUDADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblEJECUCIONADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbEJECUCIONADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbTIPOADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblMATERIALADSA)
        Me.pnCodeADSA.Controls.Add(Me.lblPINTURAADSA)
        Me.pnCodeADSA.Controls.Add(Me.cmbMATERIALADSA)
        Me.pnCodeADSA.donde = belvovia.controles.orientacion.abajo
        Me.pnCodeADSA.lin = 13
        Me.pnCodeADSA.Location = New System.Drawing.Point(148, 71)
        Me.pnCodeADSA.Name = "pnCodeADSA"
        Me.pnCodeADSA.Size = New System.Drawing.Size(310, 344)
        Me.pnCodeADSA.TabIndex = 489
        Me.pnCodeADSA.tamano = belvovia.controles.tamano.pequeño
        Me.pnCodeADSA.titulo = ""
        '
        'lblAIREADSA
        '
        Me.lblAIREADSA.AutoEllipsis = True
        Me.lblAIREADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblAIREADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAIREADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAIREADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAIREADSA.Location = New System.Drawing.Point(14, 55)
        Me.lblAIREADSA.Name = "lblAIREADSA"
        Me.lblAIREADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblAIREADSA.TabIndex = 488
        Me.lblAIREADSA.Tag = "12"
        Me.lblAIREADSA.Text = "Aire"
        Me.lblAIREADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAIREADSA
        '
        Me.cmbAIREADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAIREADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAIREADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAIREADSA.Location = New System.Drawing.Point(195, 55)
        Me.cmbAIREADSA.MaxLength = 4
        Me.cmbAIREADSA.Name = "cmbAIREADSA"
        Me.cmbAIREADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbAIREADSA.TabIndex = 487
        '
        'cmbPINTURAADSA
        '
        Me.cmbPINTURAADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPINTURAADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPINTURAADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPINTURAADSA.Location = New System.Drawing.Point(195, 187)
        Me.cmbPINTURAADSA.MaxLength = 4
        Me.cmbPINTURAADSA.Name = "cmbPINTURAADSA"
        Me.cmbPINTURAADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbPINTURAADSA.TabIndex = 486
        '
        'lblTIPOADSA
        '
        Me.lblTIPOADSA.AutoEllipsis = True
        Me.lblTIPOADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblTIPOADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTIPOADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIPOADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTIPOADSA.Location = New System.Drawing.Point(14, 3)
        Me.lblTIPOADSA.Name = "lblTIPOADSA"
        Me.lblTIPOADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblTIPOADSA.TabIndex = 473
        Me.lblTIPOADSA.Tag = "12"
        Me.lblTIPOADSA.Text = "Tipo"
        Me.lblTIPOADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFIJACIONADSA
        '
        Me.cmbFIJACIONADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFIJACIONADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFIJACIONADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFIJACIONADSA.Location = New System.Drawing.Point(195, 241)
        Me.cmbFIJACIONADSA.MaxLength = 4
        Me.cmbFIJACIONADSA.Name = "cmbFIJACIONADSA"
        Me.cmbFIJACIONADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbFIJACIONADSA.TabIndex = 452
        '
        'cmbCOLORBOQUILLAADSA
        '
        Me.cmbCOLORBOQUILLAADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCOLORBOQUILLAADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCOLORBOQUILLAADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCOLORBOQUILLAADSA.Location = New System.Drawing.Point(195, 213)
        Me.cmbCOLORBOQUILLAADSA.MaxLength = 4
        Me.cmbCOLORBOQUILLAADSA.Name = "cmbCOLORBOQUILLAADSA"
        Me.cmbCOLORBOQUILLAADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbCOLORBOQUILLAADSA.TabIndex = 483
        '
        'lblFIJACIONADSA
        '
        Me.lblFIJACIONADSA.AutoEllipsis = True
        Me.lblFIJACIONADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblFIJACIONADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFIJACIONADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFIJACIONADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFIJACIONADSA.Location = New System.Drawing.Point(14, 241)
        Me.lblFIJACIONADSA.Name = "lblFIJACIONADSA"
        Me.lblFIJACIONADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblFIJACIONADSA.TabIndex = 453
        Me.lblFIJACIONADSA.Tag = "12"
        Me.lblFIJACIONADSA.Text = "Fijacion"
        Me.lblFIJACIONADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCOLORBOQUILLAADSA
        '
        Me.lblCOLORBOQUILLAADSA.AutoEllipsis = True
        Me.lblCOLORBOQUILLAADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblCOLORBOQUILLAADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCOLORBOQUILLAADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOLORBOQUILLAADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCOLORBOQUILLAADSA.Location = New System.Drawing.Point(14, 213)
        Me.lblCOLORBOQUILLAADSA.Name = "lblCOLORBOQUILLAADSA"
        Me.lblCOLORBOQUILLAADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblCOLORBOQUILLAADSA.TabIndex = 482
        Me.lblCOLORBOQUILLAADSA.Tag = "12"
        Me.lblCOLORBOQUILLAADSA.Text = "Boquillas"
        Me.lblCOLORBOQUILLAADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLINEAADSA
        '
        Me.cmbLINEAADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLINEAADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLINEAADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLINEAADSA.Location = New System.Drawing.Point(195, 134)
        Me.cmbLINEAADSA.MaxLength = 4
        Me.cmbLINEAADSA.Name = "cmbLINEAADSA"
        Me.cmbLINEAADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbLINEAADSA.TabIndex = 481
        '
        'lblLINEAADSA
        '
        Me.lblLINEAADSA.AutoEllipsis = True
        Me.lblLINEAADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblLINEAADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLINEAADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLINEAADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLINEAADSA.Location = New System.Drawing.Point(13, 134)
        Me.lblLINEAADSA.Name = "lblLINEAADSA"
        Me.lblLINEAADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblLINEAADSA.TabIndex = 480
        Me.lblLINEAADSA.Tag = "12"
        Me.lblLINEAADSA.Text = "En linea"
        Me.lblLINEAADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbALTURAADSA
        '
        Me.cmbALTURAADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbALTURAADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbALTURAADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbALTURAADSA.Location = New System.Drawing.Point(195, 108)
        Me.cmbALTURAADSA.MaxLength = 4
        Me.cmbALTURAADSA.Name = "cmbALTURAADSA"
        Me.cmbALTURAADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbALTURAADSA.TabIndex = 479
        '
        'lblALTURAADSA
        '
        Me.lblALTURAADSA.AutoEllipsis = True
        Me.lblALTURAADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblALTURAADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblALTURAADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblALTURAADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblALTURAADSA.Location = New System.Drawing.Point(13, 108)
        Me.lblALTURAADSA.Name = "lblALTURAADSA"
        Me.lblALTURAADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblALTURAADSA.TabIndex = 478
        Me.lblALTURAADSA.Tag = "12"
        Me.lblALTURAADSA.Text = "Altura"
        Me.lblALTURAADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLONGITUDADSA
        '
        Me.lblLONGITUDADSA.AutoEllipsis = True
        Me.lblLONGITUDADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblLONGITUDADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLONGITUDADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLONGITUDADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLONGITUDADSA.Location = New System.Drawing.Point(14, 82)
        Me.lblLONGITUDADSA.Name = "lblLONGITUDADSA"
        Me.lblLONGITUDADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblLONGITUDADSA.TabIndex = 477
        Me.lblLONGITUDADSA.Tag = "12"
        Me.lblLONGITUDADSA.Text = "Longitud"
        Me.lblLONGITUDADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLONGITUDADSA
        '
        Me.cmbLONGITUDADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLONGITUDADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLONGITUDADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLONGITUDADSA.Location = New System.Drawing.Point(195, 82)
        Me.cmbLONGITUDADSA.MaxLength = 4
        Me.cmbLONGITUDADSA.Name = "cmbLONGITUDADSA"
        Me.cmbLONGITUDADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbLONGITUDADSA.TabIndex = 476
        '
        'lblEJECUCIONADSA
        '
        Me.lblEJECUCIONADSA.AutoEllipsis = True
        Me.lblEJECUCIONADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblEJECUCIONADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEJECUCIONADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEJECUCIONADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEJECUCIONADSA.Location = New System.Drawing.Point(14, 29)
        Me.lblEJECUCIONADSA.Name = "lblEJECUCIONADSA"
        Me.lblEJECUCIONADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblEJECUCIONADSA.TabIndex = 475
        Me.lblEJECUCIONADSA.Tag = "12"
        Me.lblEJECUCIONADSA.Text = "Ejecución"
        Me.lblEJECUCIONADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEJECUCIONADSA
        '
        Me.cmbEJECUCIONADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEJECUCIONADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEJECUCIONADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEJECUCIONADSA.Location = New System.Drawing.Point(195, 29)
        Me.cmbEJECUCIONADSA.MaxLength = 4
        Me.cmbEJECUCIONADSA.Name = "cmbEJECUCIONADSA"
        Me.cmbEJECUCIONADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbEJECUCIONADSA.TabIndex = 474
        '
        'cmbTIPOADSA
        '
        Me.cmbTIPOADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTIPOADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTIPOADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTIPOADSA.Location = New System.Drawing.Point(195, 3)
        Me.cmbTIPOADSA.MaxLength = 4
        Me.cmbTIPOADSA.Name = "cmbTIPOADSA"
        Me.cmbTIPOADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbTIPOADSA.TabIndex = 472
        '
        'lblMATERIALADSA
        '
        Me.lblMATERIALADSA.AutoEllipsis = True
        Me.lblMATERIALADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblMATERIALADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMATERIALADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMATERIALADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMATERIALADSA.Location = New System.Drawing.Point(14, 161)
        Me.lblMATERIALADSA.Name = "lblMATERIALADSA"
        Me.lblMATERIALADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblMATERIALADSA.TabIndex = 469
        Me.lblMATERIALADSA.Tag = "12"
        Me.lblMATERIALADSA.Text = "Material"
        Me.lblMATERIALADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPINTURAADSA
        '
        Me.lblPINTURAADSA.AutoEllipsis = True
        Me.lblPINTURAADSA.BackColor = System.Drawing.Color.Transparent
        Me.lblPINTURAADSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPINTURAADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPINTURAADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPINTURAADSA.Location = New System.Drawing.Point(14, 187)
        Me.lblPINTURAADSA.Name = "lblPINTURAADSA"
        Me.lblPINTURAADSA.Size = New System.Drawing.Size(176, 22)
        Me.lblPINTURAADSA.TabIndex = 467
        Me.lblPINTURAADSA.Tag = "12"
        Me.lblPINTURAADSA.Text = "Barniz"
        Me.lblPINTURAADSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMATERIALADSA
        '
        Me.cmbMATERIALADSA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMATERIALADSA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMATERIALADSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMATERIALADSA.Location = New System.Drawing.Point(195, 161)
        Me.cmbMATERIALADSA.MaxLength = 4
        Me.cmbMATERIALADSA.Name = "cmbMATERIALADSA"
        Me.cmbMATERIALADSA.Size = New System.Drawing.Size(72, 22)
        Me.cmbMATERIALADSA.TabIndex = 468
        '
        'pnCodeADSC
        '
        Me.pnCodeADSC.BackColor = System.Drawing.Color.White
        Me.pnCodeADSC.borde = False
        Me.pnCodeADSC.colorBelvovia = True
        Me.pnCodeADSC.Controls.Add(Me.lblLAMAPOSADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbLAMAPOSADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbLINEAADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblTIPOADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbFIJACIONADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbLARGOADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblFIJACIONADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblLARGOADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbMARCOSUPADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblMARCOSUPADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbMARCOPERFILADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblMARCOPERFILADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblAIREADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbAIREADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblEJECUCIONADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbEJECUCIONADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbTIPOADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblLAMACOLORADSC)
        Me.pnCodeADSC.Controls.Add(Me.lblLINEAADSC)
        Me.pnCodeADSC.Controls.Add(Me.cmbLAMACOLORADSC)
        Me.pnCodeADSC.donde = belvovia.controles.orientacion.abajo
        Me.pnCodeADSC.lin = 13
        Me.pnCodeADSC.Location = New System.Drawing.Point(267, 71)
        Me.pnCodeADSC.Name = "pnCodeADSC"
        Me.pnCodeADSC.Size = New System.Drawing.Size(348, 327)
        Me.pnCodeADSC.TabIndex = 490
        Me.pnCodeADSC.tamano = belvovia.controles.tamano.pequeño
        Me.pnCodeADSC.titulo = ""
        '
        'lblLAMAPOSADSC
        '
        Me.lblLAMAPOSADSC.AutoEllipsis = True
        Me.lblLAMAPOSADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblLAMAPOSADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLAMAPOSADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAMAPOSADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLAMAPOSADSC.Location = New System.Drawing.Point(15, 161)
        Me.lblLAMAPOSADSC.Name = "lblLAMAPOSADSC"
        Me.lblLAMAPOSADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblLAMAPOSADSC.TabIndex = 488
        Me.lblLAMAPOSADSC.Tag = "12"
        Me.lblLAMAPOSADSC.Text = "Lamas Posicion"
        Me.lblLAMAPOSADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLAMAPOSADSC
        '
        Me.cmbLAMAPOSADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLAMAPOSADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLAMAPOSADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLAMAPOSADSC.Location = New System.Drawing.Point(196, 161)
        Me.cmbLAMAPOSADSC.MaxLength = 4
        Me.cmbLAMAPOSADSC.Name = "cmbLAMAPOSADSC"
        Me.cmbLAMAPOSADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbLAMAPOSADSC.TabIndex = 487
        '
        'cmbLINEAADSC
        '
        Me.cmbLINEAADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLINEAADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLINEAADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLINEAADSC.Location = New System.Drawing.Point(195, 187)
        Me.cmbLINEAADSC.MaxLength = 4
        Me.cmbLINEAADSC.Name = "cmbLINEAADSC"
        Me.cmbLINEAADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbLINEAADSC.TabIndex = 486
        '
        'lblTIPOADSC
        '
        Me.lblTIPOADSC.AutoEllipsis = True
        Me.lblTIPOADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblTIPOADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTIPOADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIPOADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTIPOADSC.Location = New System.Drawing.Point(14, 3)
        Me.lblTIPOADSC.Name = "lblTIPOADSC"
        Me.lblTIPOADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblTIPOADSC.TabIndex = 473
        Me.lblTIPOADSC.Tag = "12"
        Me.lblTIPOADSC.Text = "Tipo"
        Me.lblTIPOADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFIJACIONADSC
        '
        Me.cmbFIJACIONADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFIJACIONADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFIJACIONADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFIJACIONADSC.Location = New System.Drawing.Point(195, 240)
        Me.cmbFIJACIONADSC.MaxLength = 4
        Me.cmbFIJACIONADSC.Name = "cmbFIJACIONADSC"
        Me.cmbFIJACIONADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbFIJACIONADSC.TabIndex = 452
        '
        'cmbLARGOADSC
        '
        Me.cmbLARGOADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLARGOADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLARGOADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLARGOADSC.Location = New System.Drawing.Point(195, 213)
        Me.cmbLARGOADSC.MaxLength = 4
        Me.cmbLARGOADSC.Name = "cmbLARGOADSC"
        Me.cmbLARGOADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbLARGOADSC.TabIndex = 483
        '
        'lblFIJACIONADSC
        '
        Me.lblFIJACIONADSC.AutoEllipsis = True
        Me.lblFIJACIONADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblFIJACIONADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFIJACIONADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFIJACIONADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFIJACIONADSC.Location = New System.Drawing.Point(14, 240)
        Me.lblFIJACIONADSC.Name = "lblFIJACIONADSC"
        Me.lblFIJACIONADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblFIJACIONADSC.TabIndex = 453
        Me.lblFIJACIONADSC.Tag = "12"
        Me.lblFIJACIONADSC.Text = "Fijacion"
        Me.lblFIJACIONADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLARGOADSC
        '
        Me.lblLARGOADSC.AutoEllipsis = True
        Me.lblLARGOADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblLARGOADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLARGOADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLARGOADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLARGOADSC.Location = New System.Drawing.Point(14, 213)
        Me.lblLARGOADSC.Name = "lblLARGOADSC"
        Me.lblLARGOADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblLARGOADSC.TabIndex = 482
        Me.lblLARGOADSC.Tag = "12"
        Me.lblLARGOADSC.Text = "Largo"
        Me.lblLARGOADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMARCOSUPADSC
        '
        Me.cmbMARCOSUPADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMARCOSUPADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMARCOSUPADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMARCOSUPADSC.Location = New System.Drawing.Point(195, 108)
        Me.cmbMARCOSUPADSC.MaxLength = 4
        Me.cmbMARCOSUPADSC.Name = "cmbMARCOSUPADSC"
        Me.cmbMARCOSUPADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbMARCOSUPADSC.TabIndex = 481
        '
        'lblMARCOSUPADSC
        '
        Me.lblMARCOSUPADSC.AutoEllipsis = True
        Me.lblMARCOSUPADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblMARCOSUPADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMARCOSUPADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMARCOSUPADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMARCOSUPADSC.Location = New System.Drawing.Point(13, 108)
        Me.lblMARCOSUPADSC.Name = "lblMARCOSUPADSC"
        Me.lblMARCOSUPADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblMARCOSUPADSC.TabIndex = 480
        Me.lblMARCOSUPADSC.Tag = "12"
        Me.lblMARCOSUPADSC.Text = "Marco Superficie"
        Me.lblMARCOSUPADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMARCOPERFILADSC
        '
        Me.cmbMARCOPERFILADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMARCOPERFILADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMARCOPERFILADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMARCOPERFILADSC.Location = New System.Drawing.Point(195, 82)
        Me.cmbMARCOPERFILADSC.MaxLength = 4
        Me.cmbMARCOPERFILADSC.Name = "cmbMARCOPERFILADSC"
        Me.cmbMARCOPERFILADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbMARCOPERFILADSC.TabIndex = 479
        '
        'lblMARCOPERFILADSC
        '
        Me.lblMARCOPERFILADSC.AutoEllipsis = True
        Me.lblMARCOPERFILADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblMARCOPERFILADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMARCOPERFILADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMARCOPERFILADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMARCOPERFILADSC.Location = New System.Drawing.Point(13, 82)
        Me.lblMARCOPERFILADSC.Name = "lblMARCOPERFILADSC"
        Me.lblMARCOPERFILADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblMARCOPERFILADSC.TabIndex = 478
        Me.lblMARCOPERFILADSC.Tag = "12"
        Me.lblMARCOPERFILADSC.Text = "Marco Perfil"
        Me.lblMARCOPERFILADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAIREADSC
        '
        Me.lblAIREADSC.AutoEllipsis = True
        Me.lblAIREADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblAIREADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAIREADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAIREADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAIREADSC.Location = New System.Drawing.Point(14, 56)
        Me.lblAIREADSC.Name = "lblAIREADSC"
        Me.lblAIREADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblAIREADSC.TabIndex = 477
        Me.lblAIREADSC.Tag = "12"
        Me.lblAIREADSC.Text = "Aire"
        Me.lblAIREADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAIREADSC
        '
        Me.cmbAIREADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAIREADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAIREADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAIREADSC.Location = New System.Drawing.Point(195, 56)
        Me.cmbAIREADSC.MaxLength = 4
        Me.cmbAIREADSC.Name = "cmbAIREADSC"
        Me.cmbAIREADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbAIREADSC.TabIndex = 476
        '
        'lblEJECUCIONADSC
        '
        Me.lblEJECUCIONADSC.AutoEllipsis = True
        Me.lblEJECUCIONADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblEJECUCIONADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEJECUCIONADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEJECUCIONADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEJECUCIONADSC.Location = New System.Drawing.Point(14, 29)
        Me.lblEJECUCIONADSC.Name = "lblEJECUCIONADSC"
        Me.lblEJECUCIONADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblEJECUCIONADSC.TabIndex = 475
        Me.lblEJECUCIONADSC.Tag = "12"
        Me.lblEJECUCIONADSC.Text = "Ejecución"
        Me.lblEJECUCIONADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEJECUCIONADSC
        '
        Me.cmbEJECUCIONADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEJECUCIONADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEJECUCIONADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEJECUCIONADSC.Location = New System.Drawing.Point(195, 29)
        Me.cmbEJECUCIONADSC.MaxLength = 4
        Me.cmbEJECUCIONADSC.Name = "cmbEJECUCIONADSC"
        Me.cmbEJECUCIONADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbEJECUCIONADSC.TabIndex = 474
        '
        'cmbTIPOADSC
        '
        Me.cmbTIPOADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTIPOADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTIPOADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTIPOADSC.Location = New System.Drawing.Point(195, 3)
        Me.cmbTIPOADSC.MaxLength = 4
        Me.cmbTIPOADSC.Name = "cmbTIPOADSC"
        Me.cmbTIPOADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbTIPOADSC.TabIndex = 472
        '
        'lblLAMACOLORADSC
        '
        Me.lblLAMACOLORADSC.AutoEllipsis = True
        Me.lblLAMACOLORADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblLAMACOLORADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLAMACOLORADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAMACOLORADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLAMACOLORADSC.Location = New System.Drawing.Point(14, 135)
        Me.lblLAMACOLORADSC.Name = "lblLAMACOLORADSC"
        Me.lblLAMACOLORADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblLAMACOLORADSC.TabIndex = 469
        Me.lblLAMACOLORADSC.Tag = "12"
        Me.lblLAMACOLORADSC.Text = "Lamas Color"
        Me.lblLAMACOLORADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLINEAADSC
        '
        Me.lblLINEAADSC.AutoEllipsis = True
        Me.lblLINEAADSC.BackColor = System.Drawing.Color.Transparent
        Me.lblLINEAADSC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLINEAADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLINEAADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLINEAADSC.Location = New System.Drawing.Point(14, 187)
        Me.lblLINEAADSC.Name = "lblLINEAADSC"
        Me.lblLINEAADSC.Size = New System.Drawing.Size(176, 22)
        Me.lblLINEAADSC.TabIndex = 467
        Me.lblLINEAADSC.Tag = "12"
        Me.lblLINEAADSC.Text = "En linea"
        Me.lblLINEAADSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLAMACOLORADSC
        '
        Me.cmbLAMACOLORADSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLAMACOLORADSC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLAMACOLORADSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLAMACOLORADSC.Location = New System.Drawing.Point(195, 135)
        Me.cmbLAMACOLORADSC.MaxLength = 4
        Me.cmbLAMACOLORADSC.Name = "cmbLAMACOLORADSC"
        Me.cmbLAMACOLORADSC.Size = New System.Drawing.Size(72, 22)
        Me.cmbLAMACOLORADSC.TabIndex = 468
        '
        'pnCodeADSX
        '
        Me.pnCodeADSX.BackColor = System.Drawing.Color.White
        Me.pnCodeADSX.borde = False
        Me.pnCodeADSX.colorBelvovia = True
        Me.pnCodeADSX.Controls.Add(Me.lblLAMAPOSADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbLAMAPOSADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbLINEAADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblTIPOADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbFIJACIONADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbLARGOADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblFIJACIONADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblLARGOADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbMARCOSUPADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblMARCOSUPADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbMARCOPERFILADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblMARCOPERFILADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblAIREADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbAIREADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblEJECUCIONADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbEJECUCIONADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbTIPOADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblLAMACOLORADSX)
        Me.pnCodeADSX.Controls.Add(Me.lblLINEAADSX)
        Me.pnCodeADSX.Controls.Add(Me.cmbLAMACOLORADSX)
        Me.pnCodeADSX.donde = belvovia.controles.orientacion.abajo
        Me.pnCodeADSX.lin = 13
        Me.pnCodeADSX.Location = New System.Drawing.Point(47, 116)
        Me.pnCodeADSX.Name = "pnCodeADSX"
        Me.pnCodeADSX.Size = New System.Drawing.Size(362, 317)
        Me.pnCodeADSX.TabIndex = 490
        Me.pnCodeADSX.tamano = belvovia.controles.tamano.pequeño
        Me.pnCodeADSX.titulo = ""
        '
        'lblLAMAPOSADSX
        '
        Me.lblLAMAPOSADSX.AutoEllipsis = True
        Me.lblLAMAPOSADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblLAMAPOSADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLAMAPOSADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAMAPOSADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLAMAPOSADSX.Location = New System.Drawing.Point(13, 162)
        Me.lblLAMAPOSADSX.Name = "lblLAMAPOSADSX"
        Me.lblLAMAPOSADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblLAMAPOSADSX.TabIndex = 508
        Me.lblLAMAPOSADSX.Tag = "12"
        Me.lblLAMAPOSADSX.Text = "Lamas Posicion"
        Me.lblLAMAPOSADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLAMAPOSADSX
        '
        Me.cmbLAMAPOSADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLAMAPOSADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLAMAPOSADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLAMAPOSADSX.Location = New System.Drawing.Point(194, 162)
        Me.cmbLAMAPOSADSX.MaxLength = 4
        Me.cmbLAMAPOSADSX.Name = "cmbLAMAPOSADSX"
        Me.cmbLAMAPOSADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbLAMAPOSADSX.TabIndex = 507
        '
        'cmbLINEAADSX
        '
        Me.cmbLINEAADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLINEAADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLINEAADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLINEAADSX.Location = New System.Drawing.Point(193, 188)
        Me.cmbLINEAADSX.MaxLength = 4
        Me.cmbLINEAADSX.Name = "cmbLINEAADSX"
        Me.cmbLINEAADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbLINEAADSX.TabIndex = 506
        '
        'lblTIPOADSX
        '
        Me.lblTIPOADSX.AutoEllipsis = True
        Me.lblTIPOADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblTIPOADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTIPOADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIPOADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTIPOADSX.Location = New System.Drawing.Point(12, 4)
        Me.lblTIPOADSX.Name = "lblTIPOADSX"
        Me.lblTIPOADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblTIPOADSX.TabIndex = 495
        Me.lblTIPOADSX.Tag = "12"
        Me.lblTIPOADSX.Text = "Tipo"
        Me.lblTIPOADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFIJACIONADSX
        '
        Me.cmbFIJACIONADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFIJACIONADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFIJACIONADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFIJACIONADSX.Location = New System.Drawing.Point(193, 241)
        Me.cmbFIJACIONADSX.MaxLength = 4
        Me.cmbFIJACIONADSX.Name = "cmbFIJACIONADSX"
        Me.cmbFIJACIONADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbFIJACIONADSX.TabIndex = 489
        '
        'cmbLARGOADSX
        '
        Me.cmbLARGOADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLARGOADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLARGOADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLARGOADSX.Location = New System.Drawing.Point(193, 214)
        Me.cmbLARGOADSX.MaxLength = 4
        Me.cmbLARGOADSX.Name = "cmbLARGOADSX"
        Me.cmbLARGOADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbLARGOADSX.TabIndex = 505
        '
        'lblFIJACIONADSX
        '
        Me.lblFIJACIONADSX.AutoEllipsis = True
        Me.lblFIJACIONADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblFIJACIONADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFIJACIONADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFIJACIONADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFIJACIONADSX.Location = New System.Drawing.Point(12, 241)
        Me.lblFIJACIONADSX.Name = "lblFIJACIONADSX"
        Me.lblFIJACIONADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblFIJACIONADSX.TabIndex = 490
        Me.lblFIJACIONADSX.Tag = "12"
        Me.lblFIJACIONADSX.Text = "Fijacion"
        Me.lblFIJACIONADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLARGOADSX
        '
        Me.lblLARGOADSX.AutoEllipsis = True
        Me.lblLARGOADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblLARGOADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLARGOADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLARGOADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLARGOADSX.Location = New System.Drawing.Point(12, 214)
        Me.lblLARGOADSX.Name = "lblLARGOADSX"
        Me.lblLARGOADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblLARGOADSX.TabIndex = 504
        Me.lblLARGOADSX.Tag = "12"
        Me.lblLARGOADSX.Text = "Largo"
        Me.lblLARGOADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMARCOSUPADSX
        '
        Me.cmbMARCOSUPADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMARCOSUPADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMARCOSUPADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMARCOSUPADSX.Location = New System.Drawing.Point(193, 109)
        Me.cmbMARCOSUPADSX.MaxLength = 4
        Me.cmbMARCOSUPADSX.Name = "cmbMARCOSUPADSX"
        Me.cmbMARCOSUPADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbMARCOSUPADSX.TabIndex = 503
        '
        'lblMARCOSUPADSX
        '
        Me.lblMARCOSUPADSX.AutoEllipsis = True
        Me.lblMARCOSUPADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblMARCOSUPADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMARCOSUPADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMARCOSUPADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMARCOSUPADSX.Location = New System.Drawing.Point(11, 109)
        Me.lblMARCOSUPADSX.Name = "lblMARCOSUPADSX"
        Me.lblMARCOSUPADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblMARCOSUPADSX.TabIndex = 502
        Me.lblMARCOSUPADSX.Tag = "12"
        Me.lblMARCOSUPADSX.Text = "Marco Superficie"
        Me.lblMARCOSUPADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMARCOPERFILADSX
        '
        Me.cmbMARCOPERFILADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMARCOPERFILADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMARCOPERFILADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMARCOPERFILADSX.Location = New System.Drawing.Point(193, 83)
        Me.cmbMARCOPERFILADSX.MaxLength = 4
        Me.cmbMARCOPERFILADSX.Name = "cmbMARCOPERFILADSX"
        Me.cmbMARCOPERFILADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbMARCOPERFILADSX.TabIndex = 501
        '
        'lblMARCOPERFILADSX
        '
        Me.lblMARCOPERFILADSX.AutoEllipsis = True
        Me.lblMARCOPERFILADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblMARCOPERFILADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMARCOPERFILADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMARCOPERFILADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMARCOPERFILADSX.Location = New System.Drawing.Point(11, 83)
        Me.lblMARCOPERFILADSX.Name = "lblMARCOPERFILADSX"
        Me.lblMARCOPERFILADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblMARCOPERFILADSX.TabIndex = 500
        Me.lblMARCOPERFILADSX.Tag = "12"
        Me.lblMARCOPERFILADSX.Text = "Marco Perfil"
        Me.lblMARCOPERFILADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAIREADSX
        '
        Me.lblAIREADSX.AutoEllipsis = True
        Me.lblAIREADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblAIREADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAIREADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAIREADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAIREADSX.Location = New System.Drawing.Point(12, 57)
        Me.lblAIREADSX.Name = "lblAIREADSX"
        Me.lblAIREADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblAIREADSX.TabIndex = 499
        Me.lblAIREADSX.Tag = "12"
        Me.lblAIREADSX.Text = "Aire"
        Me.lblAIREADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAIREADSX
        '
        Me.cmbAIREADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAIREADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAIREADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAIREADSX.Location = New System.Drawing.Point(193, 57)
        Me.cmbAIREADSX.MaxLength = 4
        Me.cmbAIREADSX.Name = "cmbAIREADSX"
        Me.cmbAIREADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbAIREADSX.TabIndex = 498
        '
        'lblEJECUCIONADSX
        '
        Me.lblEJECUCIONADSX.AutoEllipsis = True
        Me.lblEJECUCIONADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblEJECUCIONADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEJECUCIONADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEJECUCIONADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEJECUCIONADSX.Location = New System.Drawing.Point(12, 30)
        Me.lblEJECUCIONADSX.Name = "lblEJECUCIONADSX"
        Me.lblEJECUCIONADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblEJECUCIONADSX.TabIndex = 497
        Me.lblEJECUCIONADSX.Tag = "12"
        Me.lblEJECUCIONADSX.Text = "Ejecución"
        Me.lblEJECUCIONADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEJECUCIONADSX
        '
        Me.cmbEJECUCIONADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEJECUCIONADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEJECUCIONADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEJECUCIONADSX.Location = New System.Drawing.Point(193, 30)
        Me.cmbEJECUCIONADSX.MaxLength = 4
        Me.cmbEJECUCIONADSX.Name = "cmbEJECUCIONADSX"
        Me.cmbEJECUCIONADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbEJECUCIONADSX.TabIndex = 496
        '
        'cmbTIPOADSX
        '
        Me.cmbTIPOADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTIPOADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTIPOADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTIPOADSX.Location = New System.Drawing.Point(193, 4)
        Me.cmbTIPOADSX.MaxLength = 4
        Me.cmbTIPOADSX.Name = "cmbTIPOADSX"
        Me.cmbTIPOADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbTIPOADSX.TabIndex = 494
        '
        'lblLAMACOLORADSX
        '
        Me.lblLAMACOLORADSX.AutoEllipsis = True
        Me.lblLAMACOLORADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblLAMACOLORADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLAMACOLORADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAMACOLORADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLAMACOLORADSX.Location = New System.Drawing.Point(12, 136)
        Me.lblLAMACOLORADSX.Name = "lblLAMACOLORADSX"
        Me.lblLAMACOLORADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblLAMACOLORADSX.TabIndex = 493
        Me.lblLAMACOLORADSX.Tag = "12"
        Me.lblLAMACOLORADSX.Text = "Lamas Color"
        Me.lblLAMACOLORADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLINEAADSX
        '
        Me.lblLINEAADSX.AutoEllipsis = True
        Me.lblLINEAADSX.BackColor = System.Drawing.Color.Transparent
        Me.lblLINEAADSX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLINEAADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLINEAADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLINEAADSX.Location = New System.Drawing.Point(12, 188)
        Me.lblLINEAADSX.Name = "lblLINEAADSX"
        Me.lblLINEAADSX.Size = New System.Drawing.Size(176, 22)
        Me.lblLINEAADSX.TabIndex = 491
        Me.lblLINEAADSX.Tag = "12"
        Me.lblLINEAADSX.Text = "En linea"
        Me.lblLINEAADSX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLAMACOLORADSX
        '
        Me.cmbLAMACOLORADSX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLAMACOLORADSX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLAMACOLORADSX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLAMACOLORADSX.Location = New System.Drawing.Point(193, 136)
        Me.cmbLAMACOLORADSX.MaxLength = 4
        Me.cmbLAMACOLORADSX.Name = "cmbLAMACOLORADSX"
        Me.cmbLAMACOLORADSX.Size = New System.Drawing.Size(72, 22)
        Me.cmbLAMACOLORADSX.TabIndex = 492
        '
        'xDescripcionDif
        '
        Me.xDescripcionDif.BackColor = System.Drawing.Color.White
        Me.xDescripcionDif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xDescripcionDif.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xDescripcionDif.ForeColor = System.Drawing.Color.DimGray
        Me.xDescripcionDif.Location = New System.Drawing.Point(454, 87)
        Me.xDescripcionDif.Multiline = True
        Me.xDescripcionDif.Name = "xDescripcionDif"
        Me.xDescripcionDif.ReadOnly = True
        Me.xDescripcionDif.Size = New System.Drawing.Size(428, 141)
        Me.xDescripcionDif.TabIndex = 235
        Me.xDescripcionDif.Text = "Descripcion"
        '
        'pnCodeADSXW
        '
        Me.pnCodeADSXW.BackColor = System.Drawing.Color.White
        Me.pnCodeADSXW.borde = False
        Me.pnCodeADSXW.colorBelvovia = True
        Me.pnCodeADSXW.Controls.Add(Me.lblLAMAPOSADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbLAMAPOSADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbLINEAADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblTIPOADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbFIJACIONADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbLARGOADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblFIJACIONADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblLARGOADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbMARCOSUPADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblMARCOSUPADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbMARCOPERFILADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblMARCOPERFILADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblAIREADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbAIREADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblEJECUCIONADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbEJECUCIONADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbTIPOADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblLAMACOLORADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.lblLINEAADSXW)
        Me.pnCodeADSXW.Controls.Add(Me.cmbLAMACOLORADSXW)
        Me.pnCodeADSXW.donde = belvovia.controles.orientacion.abajo
        Me.pnCodeADSXW.lin = 13
        Me.pnCodeADSXW.Location = New System.Drawing.Point(329, 73)
        Me.pnCodeADSXW.Name = "pnCodeADSXW"
        Me.pnCodeADSXW.Size = New System.Drawing.Size(358, 276)
        Me.pnCodeADSXW.TabIndex = 509
        Me.pnCodeADSXW.tamano = belvovia.controles.tamano.pequeño
        Me.pnCodeADSXW.titulo = ""
        '
        'lblLAMAPOSADSXW
        '
        Me.lblLAMAPOSADSXW.AutoEllipsis = True
        Me.lblLAMAPOSADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblLAMAPOSADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLAMAPOSADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAMAPOSADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLAMAPOSADSXW.Location = New System.Drawing.Point(13, 162)
        Me.lblLAMAPOSADSXW.Name = "lblLAMAPOSADSXW"
        Me.lblLAMAPOSADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblLAMAPOSADSXW.TabIndex = 508
        Me.lblLAMAPOSADSXW.Tag = "12"
        Me.lblLAMAPOSADSXW.Text = "Lamas Posicion"
        Me.lblLAMAPOSADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLAMAPOSADSXW
        '
        Me.cmbLAMAPOSADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLAMAPOSADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLAMAPOSADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLAMAPOSADSXW.Location = New System.Drawing.Point(194, 162)
        Me.cmbLAMAPOSADSXW.MaxLength = 4
        Me.cmbLAMAPOSADSXW.Name = "cmbLAMAPOSADSXW"
        Me.cmbLAMAPOSADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbLAMAPOSADSXW.TabIndex = 507
        '
        'cmbLINEAADSXW
        '
        Me.cmbLINEAADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLINEAADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLINEAADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLINEAADSXW.Location = New System.Drawing.Point(193, 188)
        Me.cmbLINEAADSXW.MaxLength = 4
        Me.cmbLINEAADSXW.Name = "cmbLINEAADSXW"
        Me.cmbLINEAADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbLINEAADSXW.TabIndex = 506
        '
        'lblTIPOADSXW
        '
        Me.lblTIPOADSXW.AutoEllipsis = True
        Me.lblTIPOADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblTIPOADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTIPOADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIPOADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTIPOADSXW.Location = New System.Drawing.Point(12, 4)
        Me.lblTIPOADSXW.Name = "lblTIPOADSXW"
        Me.lblTIPOADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblTIPOADSXW.TabIndex = 495
        Me.lblTIPOADSXW.Tag = "12"
        Me.lblTIPOADSXW.Text = "Tipo"
        Me.lblTIPOADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFIJACIONADSXW
        '
        Me.cmbFIJACIONADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFIJACIONADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFIJACIONADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFIJACIONADSXW.Location = New System.Drawing.Point(193, 241)
        Me.cmbFIJACIONADSXW.MaxLength = 4
        Me.cmbFIJACIONADSXW.Name = "cmbFIJACIONADSXW"
        Me.cmbFIJACIONADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbFIJACIONADSXW.TabIndex = 489
        '
        'cmbLARGOADSXW
        '
        Me.cmbLARGOADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLARGOADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLARGOADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLARGOADSXW.Location = New System.Drawing.Point(193, 214)
        Me.cmbLARGOADSXW.MaxLength = 4
        Me.cmbLARGOADSXW.Name = "cmbLARGOADSXW"
        Me.cmbLARGOADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbLARGOADSXW.TabIndex = 505
        '
        'lblFIJACIONADSXW
        '
        Me.lblFIJACIONADSXW.AutoEllipsis = True
        Me.lblFIJACIONADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblFIJACIONADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFIJACIONADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFIJACIONADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFIJACIONADSXW.Location = New System.Drawing.Point(12, 241)
        Me.lblFIJACIONADSXW.Name = "lblFIJACIONADSXW"
        Me.lblFIJACIONADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblFIJACIONADSXW.TabIndex = 490
        Me.lblFIJACIONADSXW.Tag = "12"
        Me.lblFIJACIONADSXW.Text = "Fijacion"
        Me.lblFIJACIONADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLARGOADSXW
        '
        Me.lblLARGOADSXW.AutoEllipsis = True
        Me.lblLARGOADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblLARGOADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLARGOADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLARGOADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLARGOADSXW.Location = New System.Drawing.Point(12, 214)
        Me.lblLARGOADSXW.Name = "lblLARGOADSXW"
        Me.lblLARGOADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblLARGOADSXW.TabIndex = 504
        Me.lblLARGOADSXW.Tag = "12"
        Me.lblLARGOADSXW.Text = "Largo"
        Me.lblLARGOADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMARCOSUPADSXW
        '
        Me.cmbMARCOSUPADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMARCOSUPADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMARCOSUPADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMARCOSUPADSXW.Location = New System.Drawing.Point(193, 109)
        Me.cmbMARCOSUPADSXW.MaxLength = 4
        Me.cmbMARCOSUPADSXW.Name = "cmbMARCOSUPADSXW"
        Me.cmbMARCOSUPADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbMARCOSUPADSXW.TabIndex = 503
        '
        'lblMARCOSUPADSXW
        '
        Me.lblMARCOSUPADSXW.AutoEllipsis = True
        Me.lblMARCOSUPADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblMARCOSUPADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMARCOSUPADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMARCOSUPADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMARCOSUPADSXW.Location = New System.Drawing.Point(11, 109)
        Me.lblMARCOSUPADSXW.Name = "lblMARCOSUPADSXW"
        Me.lblMARCOSUPADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblMARCOSUPADSXW.TabIndex = 502
        Me.lblMARCOSUPADSXW.Tag = "12"
        Me.lblMARCOSUPADSXW.Text = "Marco Superficie"
        Me.lblMARCOSUPADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMARCOPERFILADSXW
        '
        Me.cmbMARCOPERFILADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMARCOPERFILADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMARCOPERFILADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMARCOPERFILADSXW.Location = New System.Drawing.Point(193, 83)
        Me.cmbMARCOPERFILADSXW.MaxLength = 4
        Me.cmbMARCOPERFILADSXW.Name = "cmbMARCOPERFILADSXW"
        Me.cmbMARCOPERFILADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbMARCOPERFILADSXW.TabIndex = 501
        '
        'lblMARCOPERFILADSXW
        '
        Me.lblMARCOPERFILADSXW.AutoEllipsis = True
        Me.lblMARCOPERFILADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblMARCOPERFILADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMARCOPERFILADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMARCOPERFILADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMARCOPERFILADSXW.Location = New System.Drawing.Point(11, 83)
        Me.lblMARCOPERFILADSXW.Name = "lblMARCOPERFILADSXW"
        Me.lblMARCOPERFILADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblMARCOPERFILADSXW.TabIndex = 500
        Me.lblMARCOPERFILADSXW.Tag = "12"
        Me.lblMARCOPERFILADSXW.Text = "Marco Perfil"
        Me.lblMARCOPERFILADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAIREADSXW
        '
        Me.lblAIREADSXW.AutoEllipsis = True
        Me.lblAIREADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblAIREADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAIREADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAIREADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAIREADSXW.Location = New System.Drawing.Point(12, 57)
        Me.lblAIREADSXW.Name = "lblAIREADSXW"
        Me.lblAIREADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblAIREADSXW.TabIndex = 499
        Me.lblAIREADSXW.Tag = "12"
        Me.lblAIREADSXW.Text = "Aire"
        Me.lblAIREADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAIREADSXW
        '
        Me.cmbAIREADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAIREADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAIREADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAIREADSXW.Location = New System.Drawing.Point(193, 57)
        Me.cmbAIREADSXW.MaxLength = 4
        Me.cmbAIREADSXW.Name = "cmbAIREADSXW"
        Me.cmbAIREADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbAIREADSXW.TabIndex = 498
        '
        'lblEJECUCIONADSXW
        '
        Me.lblEJECUCIONADSXW.AutoEllipsis = True
        Me.lblEJECUCIONADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblEJECUCIONADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEJECUCIONADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEJECUCIONADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEJECUCIONADSXW.Location = New System.Drawing.Point(12, 30)
        Me.lblEJECUCIONADSXW.Name = "lblEJECUCIONADSXW"
        Me.lblEJECUCIONADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblEJECUCIONADSXW.TabIndex = 497
        Me.lblEJECUCIONADSXW.Tag = "12"
        Me.lblEJECUCIONADSXW.Text = "Ejecución"
        Me.lblEJECUCIONADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEJECUCIONADSXW
        '
        Me.cmbEJECUCIONADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEJECUCIONADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEJECUCIONADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEJECUCIONADSXW.Location = New System.Drawing.Point(193, 30)
        Me.cmbEJECUCIONADSXW.MaxLength = 4
        Me.cmbEJECUCIONADSXW.Name = "cmbEJECUCIONADSXW"
        Me.cmbEJECUCIONADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbEJECUCIONADSXW.TabIndex = 496
        '
        'cmbTIPOADSXW
        '
        Me.cmbTIPOADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTIPOADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTIPOADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTIPOADSXW.Location = New System.Drawing.Point(193, 4)
        Me.cmbTIPOADSXW.MaxLength = 4
        Me.cmbTIPOADSXW.Name = "cmbTIPOADSXW"
        Me.cmbTIPOADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbTIPOADSXW.TabIndex = 494
        '
        'lblLAMACOLORADSXW
        '
        Me.lblLAMACOLORADSXW.AutoEllipsis = True
        Me.lblLAMACOLORADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblLAMACOLORADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLAMACOLORADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAMACOLORADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLAMACOLORADSXW.Location = New System.Drawing.Point(12, 136)
        Me.lblLAMACOLORADSXW.Name = "lblLAMACOLORADSXW"
        Me.lblLAMACOLORADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblLAMACOLORADSXW.TabIndex = 493
        Me.lblLAMACOLORADSXW.Tag = "12"
        Me.lblLAMACOLORADSXW.Text = "Lamas Color"
        Me.lblLAMACOLORADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLINEAADSXW
        '
        Me.lblLINEAADSXW.AutoEllipsis = True
        Me.lblLINEAADSXW.BackColor = System.Drawing.Color.Transparent
        Me.lblLINEAADSXW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLINEAADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLINEAADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLINEAADSXW.Location = New System.Drawing.Point(12, 188)
        Me.lblLINEAADSXW.Name = "lblLINEAADSXW"
        Me.lblLINEAADSXW.Size = New System.Drawing.Size(176, 22)
        Me.lblLINEAADSXW.TabIndex = 491
        Me.lblLINEAADSXW.Tag = "12"
        Me.lblLINEAADSXW.Text = "En linea"
        Me.lblLINEAADSXW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLAMACOLORADSXW
        '
        Me.cmbLAMACOLORADSXW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLAMACOLORADSXW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLAMACOLORADSXW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLAMACOLORADSXW.Location = New System.Drawing.Point(193, 136)
        Me.cmbLAMACOLORADSXW.MaxLength = 4
        Me.cmbLAMACOLORADSXW.Name = "cmbLAMACOLORADSXW"
        Me.cmbLAMACOLORADSXW.Size = New System.Drawing.Size(72, 22)
        Me.cmbLAMACOLORADSXW.TabIndex = 492
        '
        'frmAUDIXcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(894, 554)
        Me.Name = "frmAUDIXcode"
        Me.ShowIcon = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AUDIX Code"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnTitulo.ResumeLayout(False)
        Me.pnCodeAudix.ResumeLayout(False)
        Me.pnCodeADSA.ResumeLayout(False)
        Me.pnCodeADSC.ResumeLayout(False)
        Me.pnCodeADSX.ResumeLayout(False)
        Me.pnCodeADSXW.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
