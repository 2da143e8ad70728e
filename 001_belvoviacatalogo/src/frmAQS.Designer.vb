Partial Class frmAQS
    Inherits controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAQS))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.spcGrande = New System.Windows.Forms.SplitContainer
        Me.spnInicio = New System.Windows.Forms.Panel
        Me.pnOpciones = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbActuador = New belvovia.controles.FlatComboBox
        Me.lblActuador = New System.Windows.Forms.Label
        Me.cmbVALCL = New belvovia.controles.FlatComboBox
        Me.lblVALCL = New System.Windows.Forms.Label
        Me.cmbVALFR = New belvovia.controles.FlatComboBox
        Me.lblVALFR = New System.Windows.Forms.Label
        Me.cmbRegulacion = New belvovia.controles.FlatComboBox
        Me.lblRegulacion = New System.Windows.Forms.Label
        Me.cmbAspiracion = New belvovia.controles.FlatComboBox
        Me.lblAspiracion = New System.Windows.Forms.Label
        Me.cmbMarcoBoca = New belvovia.controles.FlatComboBox
        Me.lblMarcoBoca = New System.Windows.Forms.Label
        Me.cmbBomba = New belvovia.controles.FlatComboBox
        Me.lblBomba = New System.Windows.Forms.Label
        Me.cmbBandeja = New belvovia.controles.FlatComboBox
        Me.lblBandeja = New System.Windows.Forms.Label
        Me.cmbPosCnxElec = New belvovia.controles.FlatComboBox
        Me.lblPosCnxElec = New System.Windows.Forms.Label
        Me.cmbMontajeVa = New belvovia.controles.FlatComboBox
        Me.lblMontajeVa = New System.Windows.Forms.Label
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.btnCurva = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPs = New belvovia.controles.mCaja
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblPresion = New System.Windows.Forms.Label
        Me.lblVelocidad = New System.Windows.Forms.Label
        Me.lblVolumen = New System.Windows.Forms.Label
        Me.lblCalculo = New System.Windows.Forms.Label
        Me.cmbCalculo = New belvovia.controles.FlatComboBox
        Me.txtVzu = New belvovia.controles.mCaja
        Me.LblCalor01 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.lblFrio01 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtVolt = New belvovia.controles.mCaja
        Me.txtCW_C = New belvovia.controles.mCaja
        Me.lblCW = New System.Windows.Forms.Label
        Me.txtCW_F = New belvovia.controles.mCaja
        Me.cmbEntra = New belvovia.controles.FlatComboBox
        Me.txtHR_C = New belvovia.controles.mCaja
        Me.lblHR = New System.Windows.Forms.Label
        Me.txtHR_F = New belvovia.controles.mCaja
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTEA_C = New belvovia.controles.mCaja
        Me.lblTEA = New System.Windows.Forms.Label
        Me.txtTEA_F = New belvovia.controles.mCaja
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTSW_C = New belvovia.controles.mCaja
        Me.lblTSW = New System.Windows.Forms.Label
        Me.txtTSW_F = New belvovia.controles.mCaja
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTEW_C = New belvovia.controles.mCaja
        Me.lblTEW = New System.Windows.Forms.Label
        Me.txtTEW_F = New belvovia.controles.mCaja
        Me.Label11 = New System.Windows.Forms.Label
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbTipo = New belvovia.controles.FlatComboBox
        Me.lblFamilia = New System.Windows.Forms.Label
        Me.cmbConfiguracion = New belvovia.controles.FlatComboBox
        Me.lblConfiguracion = New System.Windows.Forms.Label
        Me.txtAltitud = New belvovia.controles.mCaja
        Me.cmbMontaje = New belvovia.controles.FlatComboBox
        Me.cmbTamano = New belvovia.controles.FlatComboBox
        Me.cmbFiltros = New belvovia.controles.FlatComboBox
        Me.cmbInstalacion = New belvovia.controles.FlatComboBox
        Me.cmbPosCnxW = New belvovia.controles.FlatComboBox
        Me.cmbUso = New belvovia.controles.FlatComboBox
        Me.lblAltitud = New System.Windows.Forms.Label
        Me.lblFiltros = New System.Windows.Forms.Label
        Me.lblPosCnxW = New System.Windows.Forms.Label
        Me.lblMontaje = New System.Windows.Forms.Label
        Me.lblInstalacion = New System.Windows.Forms.Label
        Me.lblTamano = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblUso = New System.Windows.Forms.Label
        Me.picDibu = New System.Windows.Forms.PictureBox
        Me.picAquaris = New System.Windows.Forms.PictureBox
        Me.spnResultado = New System.Windows.Forms.Panel
        Me.pnRes1 = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblAltitudr = New System.Windows.Forms.Label
        Me.txtALTITUDr = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtSpfr = New System.Windows.Forms.Label
        Me.lblSpfr = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtPowr = New System.Windows.Forms.Label
        Me.lblPowr = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblVmotor = New System.Windows.Forms.Label
        Me.txtVmotor = New System.Windows.Forms.Label
        Me.lblVolr = New System.Windows.Forms.Label
        Me.lblVolr_u = New System.Windows.Forms.Label
        Me.txtHRr_C = New System.Windows.Forms.Label
        Me.lblHRr = New System.Windows.Forms.Label
        Me.txtHRr_F = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblCalor03 = New System.Windows.Forms.Label
        Me.lblFrio03 = New System.Windows.Forms.Label
        Me.txtCWr_C = New System.Windows.Forms.Label
        Me.txtTEAr_C = New System.Windows.Forms.Label
        Me.txtTEWr_C = New System.Windows.Forms.Label
        Me.txtTSWr_C = New System.Windows.Forms.Label
        Me.lblCWr = New System.Windows.Forms.Label
        Me.lblTEAr = New System.Windows.Forms.Label
        Me.lblTEWR = New System.Windows.Forms.Label
        Me.lblPED = New System.Windows.Forms.Label
        Me.lblTSWr = New System.Windows.Forms.Label
        Me.lblCAPls = New System.Windows.Forms.Label
        Me.txtCWr_F = New System.Windows.Forms.Label
        Me.txtTEAr_F = New System.Windows.Forms.Label
        Me.txtTEWr_F = New System.Windows.Forms.Label
        Me.txtTSWr_F = New System.Windows.Forms.Label
        Me.txtVMHr = New System.Windows.Forms.Label
        Me.txtVLSr = New System.Windows.Forms.Label
        Me.txtPSr = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnRes2 = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblLWAr = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.pnRuidos = New System.Windows.Forms.Panel
        Me.dgRuidos = New belvovia.controles.miDGW
        Me.lblCalor02 = New System.Windows.Forms.Label
        Me.lblFrio02 = New System.Windows.Forms.Label
        Me.txtTSAr_C = New System.Windows.Forms.Label
        Me.txtHRSr_C = New System.Windows.Forms.Label
        Me.txtAPWr_C = New System.Windows.Forms.Label
        Me.txtQT_C = New System.Windows.Forms.Label
        Me.lblTSAr = New System.Windows.Forms.Label
        Me.lblAPWr = New System.Windows.Forms.Label
        Me.lblQS = New System.Windows.Forms.Label
        Me.lblHRSr = New System.Windows.Forms.Label
        Me.lblQT = New System.Windows.Forms.Label
        Me.txtTSAr_F = New System.Windows.Forms.Label
        Me.txtHRSr_F = New System.Windows.Forms.Label
        Me.txtAPWr_F = New System.Windows.Forms.Label
        Me.txtQT_F = New System.Windows.Forms.Label
        Me.txtQS_F = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.spnPlenum = New System.Windows.Forms.Panel
        Me.lblLWAPLr = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.pnRuidoFinal = New System.Windows.Forms.Panel
        Me.dgRuidoFinal = New belvovia.controles.miDGW
        Me.pnRetorno = New belvovia.controles.miPanelTitulo(Me.components)
        Me.pnPR = New System.Windows.Forms.Panel
        Me.lblAptUPR = New System.Windows.Forms.Label
        Me.txtAptPR = New System.Windows.Forms.Label
        Me.lblAptPR = New System.Windows.Forms.Label
        Me.txtTextoPLr = New System.Windows.Forms.Label
        Me.txtModeloPLr = New System.Windows.Forms.Label
        Me.btnPRreset = New System.Windows.Forms.Button
        Me.btnPR = New System.Windows.Forms.Button
        Me.pnImpulsion = New belvovia.controles.miPanelTitulo(Me.components)
        Me.pnPI = New System.Windows.Forms.Panel
        Me.lblAptUPI = New System.Windows.Forms.Label
        Me.txtAptPI = New System.Windows.Forms.Label
        Me.lblAptPI = New System.Windows.Forms.Label
        Me.txtTextoPLi = New System.Windows.Forms.Label
        Me.txtModeloPLi = New System.Windows.Forms.Label
        Me.btnPI = New System.Windows.Forms.Button
        Me.btnPIReset = New System.Windows.Forms.Button
        Me.spnImg = New System.Windows.Forms.Panel
        Me.visorHtml = New System.Windows.Forms.WebBrowser
        Me.Botonera = New belvovia.controles.miVector
        Me.dgModels = New belvovia.controles.miDGW
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsPB = New System.Windows.Forms.ToolStripProgressBar
        Me.msjTotal = New System.Windows.Forms.ToolStripLabel
        Me.tsInfo = New System.Windows.Forms.ToolStripButton
        Me.s1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsBIM = New System.Windows.Forms.ToolStripButton
        Me.tsCalculo = New System.Windows.Forms.ToolStripButton
        Me.tsReset = New System.Windows.Forms.ToolStripButton
        Me.s2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsFiltroSi = New System.Windows.Forms.ToolStripButton
        Me.msjFiltro = New System.Windows.Forms.ToolStripLabel
        Me.tsFiltroNo = New System.Windows.Forms.ToolStripButton
        Me.s3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsConfor = New System.Windows.Forms.ToolStripButton
        Me.tsProyecto = New System.Windows.Forms.ToolStripButton
        Me.tsFicha = New System.Windows.Forms.ToolStripButton
        Me.tsAlmacen = New System.Windows.Forms.ToolStripButton
        Me.tsDocumentos = New System.Windows.Forms.ToolStripButton
        Me.s4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsSalir = New System.Windows.Forms.ToolStripButton
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcGrande.Panel1.SuspendLayout()
        Me.spcGrande.Panel2.SuspendLayout()
        Me.spcGrande.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        Me.pnOpciones.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAquaris, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        Me.pnRes1.SuspendLayout()
        Me.pnRes2.SuspendLayout()
        Me.pnRuidos.SuspendLayout()
        CType(Me.dgRuidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnPlenum.SuspendLayout()
        Me.pnRuidoFinal.SuspendLayout()
        CType(Me.dgRuidoFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnRetorno.SuspendLayout()
        Me.pnPR.SuspendLayout()
        Me.pnImpulsion.SuspendLayout()
        Me.pnPI.SuspendLayout()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(989, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(989, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(989, 32)
        Me.miTitulo.Text = "AQS"
        '
        'spcGrande
        '
        Me.spcGrande.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcGrande.IsSplitterFixed = True
        Me.spcGrande.Location = New System.Drawing.Point(0, 0)
        Me.spcGrande.Name = "spcGrande"
        Me.spcGrande.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcGrande.Panel1
        '
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
        Me.spcGrande.Panel1.Controls.Add(Me.spnPlenum)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.spcGrande.Size = New System.Drawing.Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 0
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picDibu)
        Me.spnInicio.Controls.Add(Me.picAquaris)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(980, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'pnOpciones
        '
        Me.pnOpciones.BackColor = System.Drawing.Color.White
        Me.pnOpciones.borde = True
        Me.pnOpciones.colorBelvovia = True
        Me.pnOpciones.Controls.Add(Me.cmbActuador)
        Me.pnOpciones.Controls.Add(Me.lblActuador)
        Me.pnOpciones.Controls.Add(Me.cmbVALCL)
        Me.pnOpciones.Controls.Add(Me.lblVALCL)
        Me.pnOpciones.Controls.Add(Me.cmbVALFR)
        Me.pnOpciones.Controls.Add(Me.lblVALFR)
        Me.pnOpciones.Controls.Add(Me.cmbRegulacion)
        Me.pnOpciones.Controls.Add(Me.lblRegulacion)
        Me.pnOpciones.Controls.Add(Me.cmbAspiracion)
        Me.pnOpciones.Controls.Add(Me.lblAspiracion)
        Me.pnOpciones.Controls.Add(Me.cmbMarcoBoca)
        Me.pnOpciones.Controls.Add(Me.lblMarcoBoca)
        Me.pnOpciones.Controls.Add(Me.cmbBomba)
        Me.pnOpciones.Controls.Add(Me.lblBomba)
        Me.pnOpciones.Controls.Add(Me.cmbBandeja)
        Me.pnOpciones.Controls.Add(Me.lblBandeja)
        Me.pnOpciones.Controls.Add(Me.cmbPosCnxElec)
        Me.pnOpciones.Controls.Add(Me.lblPosCnxElec)
        Me.pnOpciones.Controls.Add(Me.cmbMontajeVa)
        Me.pnOpciones.Controls.Add(Me.lblMontajeVa)
        Me.pnOpciones.donde = belvovia.controles.orientacion.derecha
        Me.pnOpciones.Location = New System.Drawing.Point(684, 3)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Size = New System.Drawing.Size(290, 282)
        Me.pnOpciones.TabIndex = 379
        Me.pnOpciones.tamano = belvovia.controles.tamano.medio
        Me.pnOpciones.titulo = "Opciones"
        '
        'cmbActuador
        '
        Me.cmbActuador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbActuador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbActuador.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbActuador.Location = New System.Drawing.Point(235, 106)
        Me.cmbActuador.MaxLength = 4
        Me.cmbActuador.Name = "cmbActuador"
        Me.cmbActuador.Size = New System.Drawing.Size(49, 22)
        Me.cmbActuador.TabIndex = 454
        '
        'lblActuador
        '
        Me.lblActuador.AutoEllipsis = True
        Me.lblActuador.BackColor = System.Drawing.Color.Transparent
        Me.lblActuador.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblActuador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActuador.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblActuador.Location = New System.Drawing.Point(29, 106)
        Me.lblActuador.Name = "lblActuador"
        Me.lblActuador.Size = New System.Drawing.Size(203, 22)
        Me.lblActuador.TabIndex = 455
        Me.lblActuador.Tag = "12"
        Me.lblActuador.Text = "Actuador"
        Me.lblActuador.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbVALCL
        '
        Me.cmbVALCL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVALCL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVALCL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbVALCL.Location = New System.Drawing.Point(235, 81)
        Me.cmbVALCL.MaxLength = 4
        Me.cmbVALCL.Name = "cmbVALCL"
        Me.cmbVALCL.Size = New System.Drawing.Size(49, 22)
        Me.cmbVALCL.TabIndex = 452
        '
        'lblVALCL
        '
        Me.lblVALCL.AutoEllipsis = True
        Me.lblVALCL.BackColor = System.Drawing.Color.Transparent
        Me.lblVALCL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVALCL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVALCL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVALCL.Location = New System.Drawing.Point(29, 81)
        Me.lblVALCL.Name = "lblVALCL"
        Me.lblVALCL.Size = New System.Drawing.Size(203, 22)
        Me.lblVALCL.TabIndex = 453
        Me.lblVALCL.Tag = "12"
        Me.lblVALCL.Text = "Valvula Calor"
        Me.lblVALCL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbVALFR
        '
        Me.cmbVALFR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVALFR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVALFR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbVALFR.Location = New System.Drawing.Point(235, 56)
        Me.cmbVALFR.MaxLength = 4
        Me.cmbVALFR.Name = "cmbVALFR"
        Me.cmbVALFR.Size = New System.Drawing.Size(49, 22)
        Me.cmbVALFR.TabIndex = 450
        '
        'lblVALFR
        '
        Me.lblVALFR.AutoEllipsis = True
        Me.lblVALFR.BackColor = System.Drawing.Color.Transparent
        Me.lblVALFR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVALFR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVALFR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVALFR.Location = New System.Drawing.Point(29, 56)
        Me.lblVALFR.Name = "lblVALFR"
        Me.lblVALFR.Size = New System.Drawing.Size(203, 22)
        Me.lblVALFR.TabIndex = 451
        Me.lblVALFR.Tag = "12"
        Me.lblVALFR.Text = "Valvula Frio"
        Me.lblVALFR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRegulacion
        '
        Me.cmbRegulacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegulacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRegulacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbRegulacion.Location = New System.Drawing.Point(235, 156)
        Me.cmbRegulacion.MaxLength = 4
        Me.cmbRegulacion.Name = "cmbRegulacion"
        Me.cmbRegulacion.Size = New System.Drawing.Size(49, 22)
        Me.cmbRegulacion.TabIndex = 448
        '
        'lblRegulacion
        '
        Me.lblRegulacion.AutoEllipsis = True
        Me.lblRegulacion.BackColor = System.Drawing.Color.Transparent
        Me.lblRegulacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRegulacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegulacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRegulacion.Location = New System.Drawing.Point(29, 156)
        Me.lblRegulacion.Name = "lblRegulacion"
        Me.lblRegulacion.Size = New System.Drawing.Size(203, 22)
        Me.lblRegulacion.TabIndex = 449
        Me.lblRegulacion.Tag = "12"
        Me.lblRegulacion.Text = "Regulacion"
        Me.lblRegulacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAspiracion
        '
        Me.cmbAspiracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAspiracion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAspiracion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAspiracion.Location = New System.Drawing.Point(235, 6)
        Me.cmbAspiracion.MaxLength = 4
        Me.cmbAspiracion.Name = "cmbAspiracion"
        Me.cmbAspiracion.Size = New System.Drawing.Size(49, 22)
        Me.cmbAspiracion.TabIndex = 446
        '
        'lblAspiracion
        '
        Me.lblAspiracion.AutoEllipsis = True
        Me.lblAspiracion.BackColor = System.Drawing.Color.Transparent
        Me.lblAspiracion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAspiracion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAspiracion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAspiracion.Location = New System.Drawing.Point(29, 6)
        Me.lblAspiracion.Name = "lblAspiracion"
        Me.lblAspiracion.Size = New System.Drawing.Size(203, 22)
        Me.lblAspiracion.TabIndex = 447
        Me.lblAspiracion.Tag = "12"
        Me.lblAspiracion.Text = "Aspiracion"
        Me.lblAspiracion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMarcoBoca
        '
        Me.cmbMarcoBoca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarcoBoca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarcoBoca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMarcoBoca.Location = New System.Drawing.Point(235, 31)
        Me.cmbMarcoBoca.MaxLength = 4
        Me.cmbMarcoBoca.Name = "cmbMarcoBoca"
        Me.cmbMarcoBoca.Size = New System.Drawing.Size(49, 22)
        Me.cmbMarcoBoca.TabIndex = 434
        '
        'lblMarcoBoca
        '
        Me.lblMarcoBoca.AutoEllipsis = True
        Me.lblMarcoBoca.BackColor = System.Drawing.Color.Transparent
        Me.lblMarcoBoca.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMarcoBoca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarcoBoca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMarcoBoca.Location = New System.Drawing.Point(29, 31)
        Me.lblMarcoBoca.Name = "lblMarcoBoca"
        Me.lblMarcoBoca.Size = New System.Drawing.Size(203, 22)
        Me.lblMarcoBoca.TabIndex = 435
        Me.lblMarcoBoca.Tag = "12"
        Me.lblMarcoBoca.Text = "MarcoBoca"
        Me.lblMarcoBoca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBomba
        '
        Me.cmbBomba.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBomba.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBomba.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBomba.Location = New System.Drawing.Point(235, 206)
        Me.cmbBomba.MaxLength = 4
        Me.cmbBomba.Name = "cmbBomba"
        Me.cmbBomba.Size = New System.Drawing.Size(49, 22)
        Me.cmbBomba.TabIndex = 432
        '
        'lblBomba
        '
        Me.lblBomba.AutoEllipsis = True
        Me.lblBomba.BackColor = System.Drawing.Color.Transparent
        Me.lblBomba.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBomba.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBomba.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBomba.Location = New System.Drawing.Point(29, 206)
        Me.lblBomba.Name = "lblBomba"
        Me.lblBomba.Size = New System.Drawing.Size(203, 22)
        Me.lblBomba.TabIndex = 433
        Me.lblBomba.Tag = "12"
        Me.lblBomba.Text = "Bomba"
        Me.lblBomba.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBandeja
        '
        Me.cmbBandeja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBandeja.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBandeja.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBandeja.Location = New System.Drawing.Point(235, 181)
        Me.cmbBandeja.MaxLength = 4
        Me.cmbBandeja.Name = "cmbBandeja"
        Me.cmbBandeja.Size = New System.Drawing.Size(49, 22)
        Me.cmbBandeja.TabIndex = 430
        '
        'lblBandeja
        '
        Me.lblBandeja.AutoEllipsis = True
        Me.lblBandeja.BackColor = System.Drawing.Color.Transparent
        Me.lblBandeja.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBandeja.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBandeja.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBandeja.Location = New System.Drawing.Point(29, 181)
        Me.lblBandeja.Name = "lblBandeja"
        Me.lblBandeja.Size = New System.Drawing.Size(203, 22)
        Me.lblBandeja.TabIndex = 431
        Me.lblBandeja.Tag = "12"
        Me.lblBandeja.Text = "Bandeja"
        Me.lblBandeja.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPosCnxElec
        '
        Me.cmbPosCnxElec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosCnxElec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPosCnxElec.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPosCnxElec.Location = New System.Drawing.Point(235, 131)
        Me.cmbPosCnxElec.MaxLength = 4
        Me.cmbPosCnxElec.Name = "cmbPosCnxElec"
        Me.cmbPosCnxElec.Size = New System.Drawing.Size(49, 22)
        Me.cmbPosCnxElec.TabIndex = 428
        '
        'lblPosCnxElec
        '
        Me.lblPosCnxElec.AutoEllipsis = True
        Me.lblPosCnxElec.BackColor = System.Drawing.Color.Transparent
        Me.lblPosCnxElec.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosCnxElec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosCnxElec.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPosCnxElec.Location = New System.Drawing.Point(29, 131)
        Me.lblPosCnxElec.Name = "lblPosCnxElec"
        Me.lblPosCnxElec.Size = New System.Drawing.Size(203, 22)
        Me.lblPosCnxElec.TabIndex = 429
        Me.lblPosCnxElec.Tag = "12"
        Me.lblPosCnxElec.Text = "PosCnxElec"
        Me.lblPosCnxElec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMontajeVa
        '
        Me.cmbMontajeVa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMontajeVa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMontajeVa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMontajeVa.Location = New System.Drawing.Point(235, 256)
        Me.cmbMontajeVa.MaxLength = 4
        Me.cmbMontajeVa.Name = "cmbMontajeVa"
        Me.cmbMontajeVa.Size = New System.Drawing.Size(49, 22)
        Me.cmbMontajeVa.TabIndex = 426
        Me.cmbMontajeVa.Visible = False
        '
        'lblMontajeVa
        '
        Me.lblMontajeVa.AutoEllipsis = True
        Me.lblMontajeVa.BackColor = System.Drawing.Color.Transparent
        Me.lblMontajeVa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMontajeVa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontajeVa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMontajeVa.Location = New System.Drawing.Point(29, 256)
        Me.lblMontajeVa.Name = "lblMontajeVa"
        Me.lblMontajeVa.Size = New System.Drawing.Size(203, 22)
        Me.lblMontajeVa.TabIndex = 427
        Me.lblMontajeVa.Tag = "12"
        Me.lblMontajeVa.Text = "MontajeVa"
        Me.lblMontajeVa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMontajeVa.Visible = False
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.btnCurva)
        Me.pnCalculo.Controls.Add(Me.Label5)
        Me.pnCalculo.Controls.Add(Me.txtPs)
        Me.pnCalculo.Controls.Add(Me.Label13)
        Me.pnCalculo.Controls.Add(Me.lblPresion)
        Me.pnCalculo.Controls.Add(Me.lblVelocidad)
        Me.pnCalculo.Controls.Add(Me.lblVolumen)
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.pnCalculo.Controls.Add(Me.txtVzu)
        Me.pnCalculo.Controls.Add(Me.LblCalor01)
        Me.pnCalculo.Controls.Add(Me.Label52)
        Me.pnCalculo.Controls.Add(Me.lblFrio01)
        Me.pnCalculo.Controls.Add(Me.Label1)
        Me.pnCalculo.Controls.Add(Me.txtVolt)
        Me.pnCalculo.Controls.Add(Me.txtCW_C)
        Me.pnCalculo.Controls.Add(Me.lblCW)
        Me.pnCalculo.Controls.Add(Me.txtCW_F)
        Me.pnCalculo.Controls.Add(Me.cmbEntra)
        Me.pnCalculo.Controls.Add(Me.txtHR_C)
        Me.pnCalculo.Controls.Add(Me.lblHR)
        Me.pnCalculo.Controls.Add(Me.txtHR_F)
        Me.pnCalculo.Controls.Add(Me.Label6)
        Me.pnCalculo.Controls.Add(Me.txtTEA_C)
        Me.pnCalculo.Controls.Add(Me.lblTEA)
        Me.pnCalculo.Controls.Add(Me.txtTEA_F)
        Me.pnCalculo.Controls.Add(Me.Label4)
        Me.pnCalculo.Controls.Add(Me.txtTSW_C)
        Me.pnCalculo.Controls.Add(Me.lblTSW)
        Me.pnCalculo.Controls.Add(Me.txtTSW_F)
        Me.pnCalculo.Controls.Add(Me.Label2)
        Me.pnCalculo.Controls.Add(Me.txtTEW_C)
        Me.pnCalculo.Controls.Add(Me.lblTEW)
        Me.pnCalculo.Controls.Add(Me.txtTEW_F)
        Me.pnCalculo.Controls.Add(Me.Label11)
        Me.pnCalculo.donde = belvovia.controles.orientacion.derecha
        Me.pnCalculo.Location = New System.Drawing.Point(449, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(236, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.medio
        Me.pnCalculo.titulo = "Calculos"
        '
        'btnCurva
        '
        Me.btnCurva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCurva.AutoSize = True
        Me.btnCurva.BackColor = System.Drawing.Color.White
        Me.btnCurva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCurva.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnCurva.Location = New System.Drawing.Point(51, 97)
        Me.btnCurva.Name = "btnCurva"
        Me.btnCurva.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCurva.Size = New System.Drawing.Size(173, 18)
        Me.btnCurva.TabIndex = 451
        Me.btnCurva.Tag = ""
        Me.btnCurva.Text = "Courbe système 2...10 V"
        Me.btnCurva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCurva.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(188, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 18)
        Me.Label5.TabIndex = 450
        Me.Label5.Tag = "12"
        Me.Label5.Text = "m³/h"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPs
        '
        Me.txtPs.BackColor = System.Drawing.Color.White
        Me.txtPs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPs.conDecimal = False
        Me.txtPs.conNegativo = False
        Me.txtPs.conTexto = False
        Me.txtPs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPs.ForeColor = System.Drawing.Color.Black
        Me.txtPs.limiteMaximo = 0
        Me.txtPs.limiteMinimo = 0
        Me.txtPs.Location = New System.Drawing.Point(140, 54)
        Me.txtPs.MaxLength = 6
        Me.txtPs.Multiline = True
        Me.txtPs.Name = "txtPs"
        Me.txtPs.Size = New System.Drawing.Size(43, 21)
        Me.txtPs.TabIndex = 431
        Me.txtPs.Tag = ""
        Me.txtPs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPs.valorExcepcion = 0
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(189, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 18)
        Me.Label13.TabIndex = 432
        Me.Label13.Tag = "12"
        Me.Label13.Text = "Pa"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPresion
        '
        Me.lblPresion.AutoEllipsis = True
        Me.lblPresion.BackColor = System.Drawing.Color.Transparent
        Me.lblPresion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPresion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPresion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPresion.Location = New System.Drawing.Point(41, 57)
        Me.lblPresion.Name = "lblPresion"
        Me.lblPresion.Size = New System.Drawing.Size(96, 14)
        Me.lblPresion.TabIndex = 448
        Me.lblPresion.Tag = "12"
        Me.lblPresion.Text = "ps"
        Me.lblPresion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVelocidad
        '
        Me.lblVelocidad.AutoEllipsis = True
        Me.lblVelocidad.BackColor = System.Drawing.Color.Transparent
        Me.lblVelocidad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVelocidad.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVelocidad.Location = New System.Drawing.Point(41, 77)
        Me.lblVelocidad.Name = "lblVelocidad"
        Me.lblVelocidad.Size = New System.Drawing.Size(96, 14)
        Me.lblVelocidad.TabIndex = 447
        Me.lblVelocidad.Tag = "12"
        Me.lblVelocidad.Text = "V"
        Me.lblVelocidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVolumen
        '
        Me.lblVolumen.AutoEllipsis = True
        Me.lblVolumen.BackColor = System.Drawing.Color.Transparent
        Me.lblVolumen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVolumen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVolumen.Location = New System.Drawing.Point(41, 37)
        Me.lblVolumen.Name = "lblVolumen"
        Me.lblVolumen.Size = New System.Drawing.Size(96, 14)
        Me.lblVolumen.TabIndex = 449
        Me.lblVolumen.Tag = "12"
        Me.lblVolumen.Text = "VL"
        Me.lblVolumen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = System.Drawing.Color.White
        Me.lblCalculo.Location = New System.Drawing.Point(38, 118)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Size = New System.Drawing.Size(193, 14)
        Me.lblCalculo.TabIndex = 429
        Me.lblCalculo.Tag = "12"
        Me.lblCalculo.Text = "Calculo"
        Me.lblCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCalculo
        '
        Me.cmbCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCalculo.Location = New System.Drawing.Point(38, 132)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(193, 22)
        Me.cmbCalculo.TabIndex = 438
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.White
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.conDecimal = False
        Me.txtVzu.conNegativo = False
        Me.txtVzu.conTexto = False
        Me.txtVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.Black
        Me.txtVzu.limiteMaximo = 0
        Me.txtVzu.limiteMinimo = 0
        Me.txtVzu.Location = New System.Drawing.Point(140, 34)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(43, 21)
        Me.txtVzu.TabIndex = 430
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0
        '
        'LblCalor01
        '
        Me.LblCalor01.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.LblCalor01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblCalor01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCalor01.ForeColor = System.Drawing.Color.White
        Me.LblCalor01.Location = New System.Drawing.Point(144, 158)
        Me.LblCalor01.Name = "LblCalor01"
        Me.LblCalor01.Size = New System.Drawing.Size(85, 21)
        Me.LblCalor01.TabIndex = 427
        Me.LblCalor01.Tag = "12"
        Me.LblCalor01.Text = "Calor"
        Me.LblCalor01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label52.Location = New System.Drawing.Point(189, 75)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(35, 18)
        Me.Label52.TabIndex = 446
        Me.Label52.Tag = "12"
        Me.Label52.Text = "V"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio01
        '
        Me.lblFrio01.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio01.ForeColor = System.Drawing.Color.White
        Me.lblFrio01.Location = New System.Drawing.Point(59, 158)
        Me.lblFrio01.Name = "lblFrio01"
        Me.lblFrio01.Size = New System.Drawing.Size(85, 21)
        Me.lblFrio01.TabIndex = 426
        Me.lblFrio01.Tag = "12"
        Me.lblFrio01.Text = "Frio"
        Me.lblFrio01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(197, 181)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 18)
        Me.Label1.TabIndex = 425
        Me.Label1.Tag = "12"
        Me.Label1.Text = "l/h"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVolt
        '
        Me.txtVolt.BackColor = System.Drawing.Color.White
        Me.txtVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVolt.conDecimal = True
        Me.txtVolt.conNegativo = False
        Me.txtVolt.conTexto = False
        Me.txtVolt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolt.ForeColor = System.Drawing.Color.Black
        Me.txtVolt.limiteMaximo = 0
        Me.txtVolt.limiteMinimo = 0
        Me.txtVolt.Location = New System.Drawing.Point(140, 74)
        Me.txtVolt.MaxLength = 4
        Me.txtVolt.Multiline = True
        Me.txtVolt.Name = "txtVolt"
        Me.txtVolt.Size = New System.Drawing.Size(43, 21)
        Me.txtVolt.TabIndex = 423
        Me.txtVolt.Tag = ""
        Me.txtVolt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVolt.valorExcepcion = 0
        '
        'txtCW_C
        '
        Me.txtCW_C.BackColor = System.Drawing.Color.White
        Me.txtCW_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCW_C.conDecimal = False
        Me.txtCW_C.conNegativo = False
        Me.txtCW_C.conTexto = False
        Me.txtCW_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW_C.ForeColor = System.Drawing.Color.Black
        Me.txtCW_C.limiteMaximo = 0
        Me.txtCW_C.limiteMinimo = 0
        Me.txtCW_C.Location = New System.Drawing.Point(145, 178)
        Me.txtCW_C.MaxLength = 4
        Me.txtCW_C.Multiline = True
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtCW_C.TabIndex = 424
        Me.txtCW_C.Tag = ""
        Me.txtCW_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCW_C.valorExcepcion = 0
        '
        'lblCW
        '
        Me.lblCW.BackColor = System.Drawing.Color.Transparent
        Me.lblCW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCW.Location = New System.Drawing.Point(43, 180)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Size = New System.Drawing.Size(53, 17)
        Me.lblCW.TabIndex = 423
        Me.lblCW.Tag = "12"
        Me.lblCW.Text = "VW"
        Me.lblCW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCW_F
        '
        Me.txtCW_F.BackColor = System.Drawing.Color.White
        Me.txtCW_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCW_F.conDecimal = False
        Me.txtCW_F.conNegativo = False
        Me.txtCW_F.conTexto = False
        Me.txtCW_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW_F.ForeColor = System.Drawing.Color.Black
        Me.txtCW_F.limiteMaximo = 0
        Me.txtCW_F.limiteMinimo = 0
        Me.txtCW_F.Location = New System.Drawing.Point(101, 178)
        Me.txtCW_F.MaxLength = 4
        Me.txtCW_F.Multiline = True
        Me.txtCW_F.Name = "txtCW_F"
        Me.txtCW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtCW_F.TabIndex = 421
        Me.txtCW_F.Tag = ""
        Me.txtCW_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCW_F.valorExcepcion = 0
        '
        'cmbEntra
        '
        Me.cmbEntra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEntra.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEntra.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEntra.Items.AddRange(New Object() {"Ps", "V"})
        Me.cmbEntra.Location = New System.Drawing.Point(38, 11)
        Me.cmbEntra.MaxLength = 4
        Me.cmbEntra.Name = "cmbEntra"
        Me.cmbEntra.Size = New System.Drawing.Size(193, 22)
        Me.cmbEntra.TabIndex = 440
        '
        'txtHR_C
        '
        Me.txtHR_C.BackColor = System.Drawing.Color.White
        Me.txtHR_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHR_C.conDecimal = False
        Me.txtHR_C.conNegativo = False
        Me.txtHR_C.conTexto = False
        Me.txtHR_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHR_C.ForeColor = System.Drawing.Color.Black
        Me.txtHR_C.limiteMaximo = 0
        Me.txtHR_C.limiteMinimo = 0
        Me.txtHR_C.Location = New System.Drawing.Point(145, 258)
        Me.txtHR_C.MaxLength = 4
        Me.txtHR_C.Multiline = True
        Me.txtHR_C.Name = "txtHR_C"
        Me.txtHR_C.Size = New System.Drawing.Size(45, 21)
        Me.txtHR_C.TabIndex = 420
        Me.txtHR_C.Tag = ""
        Me.txtHR_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHR_C.valorExcepcion = 0
        '
        'lblHR
        '
        Me.lblHR.BackColor = System.Drawing.Color.Transparent
        Me.lblHR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHR.Location = New System.Drawing.Point(43, 260)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(53, 17)
        Me.lblHR.TabIndex = 419
        Me.lblHR.Tag = "12"
        Me.lblHR.Text = "HR"
        Me.lblHR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHR_F
        '
        Me.txtHR_F.BackColor = System.Drawing.Color.White
        Me.txtHR_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHR_F.conDecimal = False
        Me.txtHR_F.conNegativo = False
        Me.txtHR_F.conTexto = False
        Me.txtHR_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHR_F.ForeColor = System.Drawing.Color.Black
        Me.txtHR_F.limiteMaximo = 0
        Me.txtHR_F.limiteMinimo = 0
        Me.txtHR_F.Location = New System.Drawing.Point(101, 258)
        Me.txtHR_F.MaxLength = 4
        Me.txtHR_F.Multiline = True
        Me.txtHR_F.Name = "txtHR_F"
        Me.txtHR_F.Size = New System.Drawing.Size(45, 21)
        Me.txtHR_F.TabIndex = 417
        Me.txtHR_F.Tag = ""
        Me.txtHR_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHR_F.valorExcepcion = 0
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(195, 261)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 18)
        Me.Label6.TabIndex = 418
        Me.Label6.Tag = "12"
        Me.Label6.Text = "%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTEA_C
        '
        Me.txtTEA_C.BackColor = System.Drawing.Color.White
        Me.txtTEA_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTEA_C.conDecimal = True
        Me.txtTEA_C.conNegativo = False
        Me.txtTEA_C.conTexto = False
        Me.txtTEA_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEA_C.ForeColor = System.Drawing.Color.Black
        Me.txtTEA_C.limiteMaximo = 0
        Me.txtTEA_C.limiteMinimo = 0
        Me.txtTEA_C.Location = New System.Drawing.Point(145, 238)
        Me.txtTEA_C.MaxLength = 4
        Me.txtTEA_C.Multiline = True
        Me.txtTEA_C.Name = "txtTEA_C"
        Me.txtTEA_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTEA_C.TabIndex = 416
        Me.txtTEA_C.Tag = ""
        Me.txtTEA_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEA_C.valorExcepcion = 0
        '
        'lblTEA
        '
        Me.lblTEA.BackColor = System.Drawing.Color.Transparent
        Me.lblTEA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTEA.Location = New System.Drawing.Point(43, 238)
        Me.lblTEA.Name = "lblTEA"
        Me.lblTEA.Size = New System.Drawing.Size(53, 17)
        Me.lblTEA.TabIndex = 415
        Me.lblTEA.Tag = "12"
        Me.lblTEA.Text = "tR"
        Me.lblTEA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEA_F
        '
        Me.txtTEA_F.BackColor = System.Drawing.Color.White
        Me.txtTEA_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTEA_F.conDecimal = True
        Me.txtTEA_F.conNegativo = True
        Me.txtTEA_F.conTexto = False
        Me.txtTEA_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEA_F.ForeColor = System.Drawing.Color.Black
        Me.txtTEA_F.limiteMaximo = 0
        Me.txtTEA_F.limiteMinimo = 0
        Me.txtTEA_F.Location = New System.Drawing.Point(101, 238)
        Me.txtTEA_F.MaxLength = 4
        Me.txtTEA_F.Multiline = True
        Me.txtTEA_F.Name = "txtTEA_F"
        Me.txtTEA_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTEA_F.TabIndex = 413
        Me.txtTEA_F.Tag = ""
        Me.txtTEA_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEA_F.valorExcepcion = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(195, 241)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 18)
        Me.Label4.TabIndex = 414
        Me.Label4.Tag = "12"
        Me.Label4.Text = "ºC"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTSW_C
        '
        Me.txtTSW_C.BackColor = System.Drawing.Color.White
        Me.txtTSW_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTSW_C.conDecimal = True
        Me.txtTSW_C.conNegativo = False
        Me.txtTSW_C.conTexto = False
        Me.txtTSW_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSW_C.ForeColor = System.Drawing.Color.Black
        Me.txtTSW_C.limiteMaximo = 0
        Me.txtTSW_C.limiteMinimo = 0
        Me.txtTSW_C.Location = New System.Drawing.Point(145, 218)
        Me.txtTSW_C.MaxLength = 4
        Me.txtTSW_C.Multiline = True
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTSW_C.TabIndex = 412
        Me.txtTSW_C.Tag = ""
        Me.txtTSW_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSW_C.valorExcepcion = 0
        '
        'lblTSW
        '
        Me.lblTSW.BackColor = System.Drawing.Color.Transparent
        Me.lblTSW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTSW.Location = New System.Drawing.Point(43, 219)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Size = New System.Drawing.Size(53, 17)
        Me.lblTSW.TabIndex = 411
        Me.lblTSW.Tag = "12"
        Me.lblTSW.Text = "tW2"
        Me.lblTSW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSW_F
        '
        Me.txtTSW_F.BackColor = System.Drawing.Color.White
        Me.txtTSW_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTSW_F.conDecimal = True
        Me.txtTSW_F.conNegativo = False
        Me.txtTSW_F.conTexto = False
        Me.txtTSW_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSW_F.ForeColor = System.Drawing.Color.Black
        Me.txtTSW_F.limiteMaximo = 0
        Me.txtTSW_F.limiteMinimo = 0
        Me.txtTSW_F.Location = New System.Drawing.Point(101, 218)
        Me.txtTSW_F.MaxLength = 4
        Me.txtTSW_F.Multiline = True
        Me.txtTSW_F.Name = "txtTSW_F"
        Me.txtTSW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTSW_F.TabIndex = 409
        Me.txtTSW_F.Tag = ""
        Me.txtTSW_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSW_F.valorExcepcion = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(195, 221)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 18)
        Me.Label2.TabIndex = 410
        Me.Label2.Tag = "12"
        Me.Label2.Text = "ºC"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTEW_C
        '
        Me.txtTEW_C.BackColor = System.Drawing.Color.White
        Me.txtTEW_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTEW_C.conDecimal = True
        Me.txtTEW_C.conNegativo = False
        Me.txtTEW_C.conTexto = False
        Me.txtTEW_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEW_C.ForeColor = System.Drawing.Color.Black
        Me.txtTEW_C.limiteMaximo = 0
        Me.txtTEW_C.limiteMinimo = 0
        Me.txtTEW_C.Location = New System.Drawing.Point(145, 198)
        Me.txtTEW_C.MaxLength = 4
        Me.txtTEW_C.Multiline = True
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTEW_C.TabIndex = 408
        Me.txtTEW_C.Tag = ""
        Me.txtTEW_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEW_C.valorExcepcion = 0
        '
        'lblTEW
        '
        Me.lblTEW.BackColor = System.Drawing.Color.Transparent
        Me.lblTEW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTEW.Location = New System.Drawing.Point(43, 200)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Size = New System.Drawing.Size(53, 17)
        Me.lblTEW.TabIndex = 407
        Me.lblTEW.Tag = "12"
        Me.lblTEW.Text = "tW1"
        Me.lblTEW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEW_F
        '
        Me.txtTEW_F.BackColor = System.Drawing.Color.White
        Me.txtTEW_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTEW_F.conDecimal = True
        Me.txtTEW_F.conNegativo = False
        Me.txtTEW_F.conTexto = False
        Me.txtTEW_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEW_F.ForeColor = System.Drawing.Color.Black
        Me.txtTEW_F.limiteMaximo = 0
        Me.txtTEW_F.limiteMinimo = 0
        Me.txtTEW_F.Location = New System.Drawing.Point(101, 198)
        Me.txtTEW_F.MaxLength = 4
        Me.txtTEW_F.Multiline = True
        Me.txtTEW_F.Name = "txtTEW_F"
        Me.txtTEW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTEW_F.TabIndex = 405
        Me.txtTEW_F.Tag = ""
        Me.txtTEW_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEW_F.valorExcepcion = 0
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(195, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 18)
        Me.Label11.TabIndex = 406
        Me.Label11.Tag = "12"
        Me.Label11.Text = "ºC"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.lblFamilia)
        Me.pnDatos.Controls.Add(Me.cmbConfiguracion)
        Me.pnDatos.Controls.Add(Me.lblConfiguracion)
        Me.pnDatos.Controls.Add(Me.txtAltitud)
        Me.pnDatos.Controls.Add(Me.cmbMontaje)
        Me.pnDatos.Controls.Add(Me.cmbTamano)
        Me.pnDatos.Controls.Add(Me.cmbFiltros)
        Me.pnDatos.Controls.Add(Me.cmbInstalacion)
        Me.pnDatos.Controls.Add(Me.cmbPosCnxW)
        Me.pnDatos.Controls.Add(Me.cmbUso)
        Me.pnDatos.Controls.Add(Me.lblAltitud)
        Me.pnDatos.Controls.Add(Me.lblFiltros)
        Me.pnDatos.Controls.Add(Me.lblPosCnxW)
        Me.pnDatos.Controls.Add(Me.lblMontaje)
        Me.pnDatos.Controls.Add(Me.lblInstalacion)
        Me.pnDatos.Controls.Add(Me.lblTamano)
        Me.pnDatos.Controls.Add(Me.Label3)
        Me.pnDatos.Controls.Add(Me.lblUso)
        Me.pnDatos.donde = belvovia.controles.orientacion.derecha
        Me.pnDatos.Location = New System.Drawing.Point(205, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(245, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.medio
        Me.pnDatos.titulo = "Datos"
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTipo.Location = New System.Drawing.Point(168, 11)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(74, 22)
        Me.cmbTipo.TabIndex = 357
        '
        'lblFamilia
        '
        Me.lblFamilia.BackColor = System.Drawing.Color.Transparent
        Me.lblFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFamilia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamilia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFamilia.Location = New System.Drawing.Point(29, 11)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(136, 22)
        Me.lblFamilia.TabIndex = 425
        Me.lblFamilia.Tag = "12"
        Me.lblFamilia.Text = "Tipo"
        Me.lblFamilia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbConfiguracion
        '
        Me.cmbConfiguracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConfiguracion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbConfiguracion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbConfiguracion.Location = New System.Drawing.Point(45, 152)
        Me.cmbConfiguracion.MaxLength = 4
        Me.cmbConfiguracion.Name = "cmbConfiguracion"
        Me.cmbConfiguracion.Size = New System.Drawing.Size(197, 22)
        Me.cmbConfiguracion.TabIndex = 424
        '
        'lblConfiguracion
        '
        Me.lblConfiguracion.AutoEllipsis = True
        Me.lblConfiguracion.BackColor = System.Drawing.Color.Transparent
        Me.lblConfiguracion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfiguracion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfiguracion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblConfiguracion.Location = New System.Drawing.Point(46, 135)
        Me.lblConfiguracion.Name = "lblConfiguracion"
        Me.lblConfiguracion.Size = New System.Drawing.Size(196, 17)
        Me.lblConfiguracion.TabIndex = 423
        Me.lblConfiguracion.Tag = "12"
        Me.lblConfiguracion.Text = "Configuracion"
        Me.lblConfiguracion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAltitud
        '
        Me.txtAltitud.BackColor = System.Drawing.Color.White
        Me.txtAltitud.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltitud.conDecimal = False
        Me.txtAltitud.conNegativo = False
        Me.txtAltitud.conTexto = False
        Me.txtAltitud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltitud.ForeColor = System.Drawing.Color.Black
        Me.txtAltitud.limiteMaximo = 0
        Me.txtAltitud.limiteMinimo = 0
        Me.txtAltitud.Location = New System.Drawing.Point(176, 253)
        Me.txtAltitud.MaxLength = 6
        Me.txtAltitud.Multiline = True
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Size = New System.Drawing.Size(66, 22)
        Me.txtAltitud.TabIndex = 400
        Me.txtAltitud.Tag = ""
        Me.txtAltitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAltitud.valorExcepcion = 0
        '
        'cmbMontaje
        '
        Me.cmbMontaje.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMontaje.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMontaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMontaje.Location = New System.Drawing.Point(192, 180)
        Me.cmbMontaje.MaxLength = 4
        Me.cmbMontaje.Name = "cmbMontaje"
        Me.cmbMontaje.Size = New System.Drawing.Size(50, 22)
        Me.cmbMontaje.TabIndex = 419
        '
        'cmbTamano
        '
        Me.cmbTamano.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTamano.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTamano.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTamano.Location = New System.Drawing.Point(168, 32)
        Me.cmbTamano.MaxLength = 4
        Me.cmbTamano.Name = "cmbTamano"
        Me.cmbTamano.Size = New System.Drawing.Size(74, 22)
        Me.cmbTamano.TabIndex = 418
        '
        'cmbFiltros
        '
        Me.cmbFiltros.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltros.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFiltros.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFiltros.Location = New System.Drawing.Point(192, 222)
        Me.cmbFiltros.MaxLength = 4
        Me.cmbFiltros.Name = "cmbFiltros"
        Me.cmbFiltros.Size = New System.Drawing.Size(50, 22)
        Me.cmbFiltros.TabIndex = 414
        '
        'cmbInstalacion
        '
        Me.cmbInstalacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInstalacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInstalacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbInstalacion.Location = New System.Drawing.Point(168, 64)
        Me.cmbInstalacion.MaxLength = 4
        Me.cmbInstalacion.Name = "cmbInstalacion"
        Me.cmbInstalacion.Size = New System.Drawing.Size(74, 22)
        Me.cmbInstalacion.TabIndex = 415
        '
        'cmbPosCnxW
        '
        Me.cmbPosCnxW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosCnxW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPosCnxW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPosCnxW.Location = New System.Drawing.Point(192, 201)
        Me.cmbPosCnxW.MaxLength = 4
        Me.cmbPosCnxW.Name = "cmbPosCnxW"
        Me.cmbPosCnxW.Size = New System.Drawing.Size(50, 22)
        Me.cmbPosCnxW.TabIndex = 422
        '
        'cmbUso
        '
        Me.cmbUso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUso.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbUso.Location = New System.Drawing.Point(45, 103)
        Me.cmbUso.MaxLength = 4
        Me.cmbUso.Name = "cmbUso"
        Me.cmbUso.Size = New System.Drawing.Size(197, 22)
        Me.cmbUso.TabIndex = 359
        '
        'lblAltitud
        '
        Me.lblAltitud.BackColor = System.Drawing.Color.Transparent
        Me.lblAltitud.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAltitud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAltitud.Location = New System.Drawing.Point(36, 253)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Size = New System.Drawing.Size(118, 22)
        Me.lblAltitud.TabIndex = 402
        Me.lblAltitud.Tag = "12"
        Me.lblAltitud.Text = "Altitud"
        Me.lblAltitud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFiltros
        '
        Me.lblFiltros.AutoEllipsis = True
        Me.lblFiltros.BackColor = System.Drawing.Color.Transparent
        Me.lblFiltros.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFiltros.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltros.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFiltros.Location = New System.Drawing.Point(29, 222)
        Me.lblFiltros.Name = "lblFiltros"
        Me.lblFiltros.Size = New System.Drawing.Size(163, 22)
        Me.lblFiltros.TabIndex = 413
        Me.lblFiltros.Tag = "12"
        Me.lblFiltros.Text = "Filtros"
        Me.lblFiltros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosCnxW
        '
        Me.lblPosCnxW.AutoEllipsis = True
        Me.lblPosCnxW.BackColor = System.Drawing.Color.Transparent
        Me.lblPosCnxW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosCnxW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosCnxW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPosCnxW.Location = New System.Drawing.Point(29, 201)
        Me.lblPosCnxW.Name = "lblPosCnxW"
        Me.lblPosCnxW.Size = New System.Drawing.Size(163, 22)
        Me.lblPosCnxW.TabIndex = 421
        Me.lblPosCnxW.Tag = "12"
        Me.lblPosCnxW.Text = "Conexiones H"
        Me.lblPosCnxW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMontaje
        '
        Me.lblMontaje.AutoEllipsis = True
        Me.lblMontaje.BackColor = System.Drawing.Color.Transparent
        Me.lblMontaje.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMontaje.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMontaje.Location = New System.Drawing.Point(29, 180)
        Me.lblMontaje.Name = "lblMontaje"
        Me.lblMontaje.Size = New System.Drawing.Size(163, 22)
        Me.lblMontaje.TabIndex = 420
        Me.lblMontaje.Tag = "12"
        Me.lblMontaje.Text = "Montaje"
        Me.lblMontaje.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInstalacion
        '
        Me.lblInstalacion.BackColor = System.Drawing.Color.Transparent
        Me.lblInstalacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblInstalacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstalacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblInstalacion.Location = New System.Drawing.Point(29, 64)
        Me.lblInstalacion.Name = "lblInstalacion"
        Me.lblInstalacion.Size = New System.Drawing.Size(136, 22)
        Me.lblInstalacion.TabIndex = 374
        Me.lblInstalacion.Tag = "12"
        Me.lblInstalacion.Text = "Instalacion"
        Me.lblInstalacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTamano
        '
        Me.lblTamano.BackColor = System.Drawing.Color.Transparent
        Me.lblTamano.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTamano.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamano.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTamano.Location = New System.Drawing.Point(29, 32)
        Me.lblTamano.Name = "lblTamano"
        Me.lblTamano.Size = New System.Drawing.Size(136, 22)
        Me.lblTamano.TabIndex = 358
        Me.lblTamano.Tag = "12"
        Me.lblTamano.Text = "Tamaño"
        Me.lblTamano.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(153, 255)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 18)
        Me.Label3.TabIndex = 401
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUso
        '
        Me.lblUso.BackColor = System.Drawing.Color.Transparent
        Me.lblUso.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUso.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblUso.Location = New System.Drawing.Point(48, 88)
        Me.lblUso.Name = "lblUso"
        Me.lblUso.Size = New System.Drawing.Size(192, 17)
        Me.lblUso.TabIndex = 360
        Me.lblUso.Tag = "12"
        Me.lblUso.Text = "Utilizacion"
        Me.lblUso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picDibu
        '
        Me.picDibu.BackColor = System.Drawing.Color.White
        Me.picDibu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picDibu.Location = New System.Drawing.Point(3, 145)
        Me.picDibu.Name = "picDibu"
        Me.picDibu.Size = New System.Drawing.Size(200, 140)
        Me.picDibu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picDibu.TabIndex = 376
        Me.picDibu.TabStop = False
        '
        'picAquaris
        '
        Me.picAquaris.BackColor = System.Drawing.Color.White
        Me.picAquaris.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAquaris.Location = New System.Drawing.Point(3, 3)
        Me.picAquaris.Name = "picAquaris"
        Me.picAquaris.Size = New System.Drawing.Size(200, 140)
        Me.picAquaris.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picAquaris.TabIndex = 375
        Me.picAquaris.TabStop = False
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnRes1)
        Me.spnResultado.Controls.Add(Me.pnRes2)
        Me.spnResultado.Location = New System.Drawing.Point(4, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(980, 280)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnRes1
        '
        Me.pnRes1.BackColor = System.Drawing.Color.White
        Me.pnRes1.borde = True
        Me.pnRes1.colorBelvovia = True
        Me.pnRes1.Controls.Add(Me.lblAltitudr)
        Me.pnRes1.Controls.Add(Me.txtALTITUDr)
        Me.pnRes1.Controls.Add(Me.Label46)
        Me.pnRes1.Controls.Add(Me.txtSpfr)
        Me.pnRes1.Controls.Add(Me.lblSpfr)
        Me.pnRes1.Controls.Add(Me.Label57)
        Me.pnRes1.Controls.Add(Me.txtPowr)
        Me.pnRes1.Controls.Add(Me.lblPowr)
        Me.pnRes1.Controls.Add(Me.Label8)
        Me.pnRes1.Controls.Add(Me.lblVmotor)
        Me.pnRes1.Controls.Add(Me.txtVmotor)
        Me.pnRes1.Controls.Add(Me.lblVolr)
        Me.pnRes1.Controls.Add(Me.lblVolr_u)
        Me.pnRes1.Controls.Add(Me.txtHRr_C)
        Me.pnRes1.Controls.Add(Me.lblHRr)
        Me.pnRes1.Controls.Add(Me.txtHRr_F)
        Me.pnRes1.Controls.Add(Me.Label22)
        Me.pnRes1.Controls.Add(Me.lblCalor03)
        Me.pnRes1.Controls.Add(Me.lblFrio03)
        Me.pnRes1.Controls.Add(Me.txtCWr_C)
        Me.pnRes1.Controls.Add(Me.txtTEAr_C)
        Me.pnRes1.Controls.Add(Me.txtTEWr_C)
        Me.pnRes1.Controls.Add(Me.txtTSWr_C)
        Me.pnRes1.Controls.Add(Me.lblCWr)
        Me.pnRes1.Controls.Add(Me.lblTEAr)
        Me.pnRes1.Controls.Add(Me.lblTEWR)
        Me.pnRes1.Controls.Add(Me.lblPED)
        Me.pnRes1.Controls.Add(Me.lblTSWr)
        Me.pnRes1.Controls.Add(Me.lblCAPls)
        Me.pnRes1.Controls.Add(Me.txtCWr_F)
        Me.pnRes1.Controls.Add(Me.txtTEAr_F)
        Me.pnRes1.Controls.Add(Me.txtTEWr_F)
        Me.pnRes1.Controls.Add(Me.txtTSWr_F)
        Me.pnRes1.Controls.Add(Me.txtVMHr)
        Me.pnRes1.Controls.Add(Me.txtVLSr)
        Me.pnRes1.Controls.Add(Me.txtPSr)
        Me.pnRes1.Controls.Add(Me.Label16)
        Me.pnRes1.Controls.Add(Me.Label10)
        Me.pnRes1.Controls.Add(Me.Label19)
        Me.pnRes1.Controls.Add(Me.Label18)
        Me.pnRes1.Controls.Add(Me.Label15)
        Me.pnRes1.Controls.Add(Me.Label12)
        Me.pnRes1.Controls.Add(Me.Label14)
        Me.pnRes1.donde = belvovia.controles.orientacion.derecha
        Me.pnRes1.lin = 12
        Me.pnRes1.Location = New System.Drawing.Point(4, 3)
        Me.pnRes1.Name = "pnRes1"
        Me.pnRes1.Size = New System.Drawing.Size(471, 281)
        Me.pnRes1.TabIndex = 326
        Me.pnRes1.tamano = belvovia.controles.tamano.medio
        Me.pnRes1.titulo = "Parametros Calculo"
        '
        'lblAltitudr
        '
        Me.lblAltitudr.BackColor = System.Drawing.Color.Transparent
        Me.lblAltitudr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAltitudr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltitudr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAltitudr.Location = New System.Drawing.Point(39, 120)
        Me.lblAltitudr.Name = "lblAltitudr"
        Me.lblAltitudr.Size = New System.Drawing.Size(247, 21)
        Me.lblAltitudr.TabIndex = 651
        Me.lblAltitudr.Tag = "12"
        Me.lblAltitudr.Text = "Alt"
        Me.lblAltitudr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtALTITUDr
        '
        Me.txtALTITUDr.BackColor = System.Drawing.Color.Transparent
        Me.txtALTITUDr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtALTITUDr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALTITUDr.ForeColor = System.Drawing.Color.DimGray
        Me.txtALTITUDr.Location = New System.Drawing.Point(293, 120)
        Me.txtALTITUDr.Name = "txtALTITUDr"
        Me.txtALTITUDr.Size = New System.Drawing.Size(55, 15)
        Me.txtALTITUDr.TabIndex = 653
        Me.txtALTITUDr.Text = "0"
        Me.txtALTITUDr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label46.Location = New System.Drawing.Point(350, 120)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(56, 15)
        Me.Label46.TabIndex = 652
        Me.Label46.Tag = "12"
        Me.Label46.Text = "m"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSpfr
        '
        Me.txtSpfr.BackColor = System.Drawing.Color.Transparent
        Me.txtSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpfr.ForeColor = System.Drawing.Color.DimGray
        Me.txtSpfr.Location = New System.Drawing.Point(293, 28)
        Me.txtSpfr.Name = "txtSpfr"
        Me.txtSpfr.Size = New System.Drawing.Size(55, 15)
        Me.txtSpfr.TabIndex = 463
        Me.txtSpfr.Text = "0"
        Me.txtSpfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpfr
        '
        Me.lblSpfr.BackColor = System.Drawing.Color.Transparent
        Me.lblSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpfr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSpfr.Location = New System.Drawing.Point(39, 25)
        Me.lblSpfr.Name = "lblSpfr"
        Me.lblSpfr.Size = New System.Drawing.Size(247, 21)
        Me.lblSpfr.TabIndex = 461
        Me.lblSpfr.Tag = "12"
        Me.lblSpfr.Text = "Specific Fan Power "
        Me.lblSpfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label57.Location = New System.Drawing.Point(350, 28)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(83, 15)
        Me.Label57.TabIndex = 462
        Me.Label57.Tag = "12"
        Me.Label57.Text = "kW/[m³/s]"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPowr
        '
        Me.txtPowr.BackColor = System.Drawing.Color.Transparent
        Me.txtPowr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtPowr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowr.ForeColor = System.Drawing.Color.DimGray
        Me.txtPowr.Location = New System.Drawing.Point(293, 4)
        Me.txtPowr.Name = "txtPowr"
        Me.txtPowr.Size = New System.Drawing.Size(55, 15)
        Me.txtPowr.TabIndex = 460
        Me.txtPowr.Text = "0"
        Me.txtPowr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPowr
        '
        Me.lblPowr.BackColor = System.Drawing.Color.Transparent
        Me.lblPowr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPowr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPowr.Location = New System.Drawing.Point(39, 1)
        Me.lblPowr.Name = "lblPowr"
        Me.lblPowr.Size = New System.Drawing.Size(247, 21)
        Me.lblPowr.TabIndex = 458
        Me.lblPowr.Tag = "12"
        Me.lblPowr.Text = "Potencia electrica"
        Me.lblPowr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.Location = New System.Drawing.Point(350, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 15)
        Me.Label8.TabIndex = 459
        Me.Label8.Tag = "12"
        Me.Label8.Text = "W"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVmotor
        '
        Me.lblVmotor.BackColor = System.Drawing.Color.Transparent
        Me.lblVmotor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVmotor.Location = New System.Drawing.Point(39, 50)
        Me.lblVmotor.Name = "lblVmotor"
        Me.lblVmotor.Size = New System.Drawing.Size(247, 21)
        Me.lblVmotor.TabIndex = 366
        Me.lblVmotor.Tag = "12"
        Me.lblVmotor.Text = "Velocidad del motor"
        Me.lblVmotor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVmotor
        '
        Me.txtVmotor.BackColor = System.Drawing.Color.Transparent
        Me.txtVmotor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVmotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmotor.ForeColor = System.Drawing.Color.DimGray
        Me.txtVmotor.Location = New System.Drawing.Point(293, 51)
        Me.txtVmotor.Name = "txtVmotor"
        Me.txtVmotor.Size = New System.Drawing.Size(55, 15)
        Me.txtVmotor.TabIndex = 367
        Me.txtVmotor.Text = "0"
        Me.txtVmotor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVolr
        '
        Me.lblVolr.BackColor = System.Drawing.Color.Transparent
        Me.lblVolr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVolr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVolr.Location = New System.Drawing.Point(39, 52)
        Me.lblVolr.Name = "lblVolr"
        Me.lblVolr.Size = New System.Drawing.Size(247, 21)
        Me.lblVolr.TabIndex = 363
        Me.lblVolr.Tag = "12"
        Me.lblVolr.Text = "Voltios"
        Me.lblVolr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVolr_u
        '
        Me.lblVolr_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVolr_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVolr_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolr_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVolr_u.Location = New System.Drawing.Point(350, 51)
        Me.lblVolr_u.Name = "lblVolr_u"
        Me.lblVolr_u.Size = New System.Drawing.Size(37, 15)
        Me.lblVolr_u.TabIndex = 364
        Me.lblVolr_u.Tag = "12"
        Me.lblVolr_u.Text = "V"
        Me.lblVolr_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHRr_C
        '
        Me.txtHRr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRr_C.Location = New System.Drawing.Point(360, 236)
        Me.txtHRr_C.Name = "txtHRr_C"
        Me.txtHRr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtHRr_C.TabIndex = 362
        Me.txtHRr_C.Text = "0"
        Me.txtHRr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHRr
        '
        Me.lblHRr.BackColor = System.Drawing.Color.Transparent
        Me.lblHRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRr.Location = New System.Drawing.Point(42, 236)
        Me.lblHRr.Name = "lblHRr"
        Me.lblHRr.Size = New System.Drawing.Size(225, 15)
        Me.lblHRr.TabIndex = 359
        Me.lblHRr.Tag = "12"
        Me.lblHRr.Text = "Humedad relativa"
        Me.lblHRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRr_F
        '
        Me.txtHRr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRr_F.Location = New System.Drawing.Point(277, 236)
        Me.txtHRr_F.Name = "txtHRr_F"
        Me.txtHRr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtHRr_F.TabIndex = 361
        Me.txtHRr_F.Text = "0"
        Me.txtHRr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label22.Location = New System.Drawing.Point(437, 236)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 15)
        Me.Label22.TabIndex = 360
        Me.Label22.Tag = "12"
        Me.Label22.Text = "%"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalor03
        '
        Me.lblCalor03.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor03.ForeColor = System.Drawing.Color.White
        Me.lblCalor03.Location = New System.Drawing.Point(351, 147)
        Me.lblCalor03.Name = "lblCalor03"
        Me.lblCalor03.Size = New System.Drawing.Size(102, 15)
        Me.lblCalor03.TabIndex = 358
        Me.lblCalor03.Tag = "12"
        Me.lblCalor03.Text = "Calor"
        Me.lblCalor03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio03
        '
        Me.lblFrio03.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio03.ForeColor = System.Drawing.Color.White
        Me.lblFrio03.Location = New System.Drawing.Point(249, 147)
        Me.lblFrio03.Name = "lblFrio03"
        Me.lblFrio03.Size = New System.Drawing.Size(102, 15)
        Me.lblFrio03.TabIndex = 357
        Me.lblFrio03.Tag = "12"
        Me.lblFrio03.Text = "Frio"
        Me.lblFrio03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCWr_C
        '
        Me.txtCWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtCWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtCWr_C.Location = New System.Drawing.Point(360, 260)
        Me.txtCWr_C.Name = "txtCWr_C"
        Me.txtCWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtCWr_C.TabIndex = 356
        Me.txtCWr_C.Text = "0"
        Me.txtCWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEAr_C
        '
        Me.txtTEAr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTEAr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEAr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEAr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTEAr_C.Location = New System.Drawing.Point(360, 213)
        Me.txtTEAr_C.Name = "txtTEAr_C"
        Me.txtTEAr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTEAr_C.TabIndex = 355
        Me.txtTEAr_C.Text = "0"
        Me.txtTEAr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEWr_C
        '
        Me.txtTEWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTEWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTEWr_C.Location = New System.Drawing.Point(360, 166)
        Me.txtTEWr_C.Name = "txtTEWr_C"
        Me.txtTEWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTEWr_C.TabIndex = 354
        Me.txtTEWr_C.Text = "0"
        Me.txtTEWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSWr_C
        '
        Me.txtTSWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTSWr_C.Location = New System.Drawing.Point(360, 190)
        Me.txtTSWr_C.Name = "txtTSWr_C"
        Me.txtTSWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTSWr_C.TabIndex = 353
        Me.txtTSWr_C.Text = "0"
        Me.txtTSWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCWr
        '
        Me.lblCWr.BackColor = System.Drawing.Color.Transparent
        Me.lblCWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCWr.Location = New System.Drawing.Point(42, 260)
        Me.lblCWr.Name = "lblCWr"
        Me.lblCWr.Size = New System.Drawing.Size(225, 15)
        Me.lblCWr.TabIndex = 330
        Me.lblCWr.Tag = "12"
        Me.lblCWr.Text = "Caudal Liquido"
        Me.lblCWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEAr
        '
        Me.lblTEAr.BackColor = System.Drawing.Color.Transparent
        Me.lblTEAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEAr.Location = New System.Drawing.Point(42, 213)
        Me.lblTEAr.Name = "lblTEAr"
        Me.lblTEAr.Size = New System.Drawing.Size(225, 15)
        Me.lblTEAr.TabIndex = 329
        Me.lblTEAr.Tag = "12"
        Me.lblTEAr.Text = "Entrada aire"
        Me.lblTEAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEWR
        '
        Me.lblTEWR.BackColor = System.Drawing.Color.Transparent
        Me.lblTEWR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEWR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEWR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEWR.Location = New System.Drawing.Point(42, 166)
        Me.lblTEWR.Name = "lblTEWR"
        Me.lblTEWR.Size = New System.Drawing.Size(225, 15)
        Me.lblTEWR.TabIndex = 328
        Me.lblTEWR.Tag = "12"
        Me.lblTEWR.Text = "Entrada Liquido"
        Me.lblTEWR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPED
        '
        Me.lblPED.BackColor = System.Drawing.Color.Transparent
        Me.lblPED.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPED.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPED.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPED.Location = New System.Drawing.Point(39, 73)
        Me.lblPED.Name = "lblPED"
        Me.lblPED.Size = New System.Drawing.Size(247, 21)
        Me.lblPED.TabIndex = 326
        Me.lblPED.Tag = "12"
        Me.lblPED.Text = "Presion estatica disponible"
        Me.lblPED.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSWr
        '
        Me.lblTSWr.BackColor = System.Drawing.Color.Transparent
        Me.lblTSWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSWr.Location = New System.Drawing.Point(42, 190)
        Me.lblTSWr.Name = "lblTSWr"
        Me.lblTSWr.Size = New System.Drawing.Size(225, 15)
        Me.lblTSWr.TabIndex = 325
        Me.lblTSWr.Tag = "12"
        Me.lblTSWr.Text = "Salida Liquido"
        Me.lblTSWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCAPls
        '
        Me.lblCAPls.BackColor = System.Drawing.Color.Transparent
        Me.lblCAPls.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCAPls.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCAPls.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCAPls.Location = New System.Drawing.Point(39, 95)
        Me.lblCAPls.Name = "lblCAPls"
        Me.lblCAPls.Size = New System.Drawing.Size(247, 21)
        Me.lblCAPls.TabIndex = 324
        Me.lblCAPls.Tag = "12"
        Me.lblCAPls.Text = "Caudal aire primario"
        Me.lblCAPls.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCWr_F
        '
        Me.txtCWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtCWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtCWr_F.Location = New System.Drawing.Point(277, 260)
        Me.txtCWr_F.Name = "txtCWr_F"
        Me.txtCWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtCWr_F.TabIndex = 349
        Me.txtCWr_F.Text = "0"
        Me.txtCWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEAr_F
        '
        Me.txtTEAr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTEAr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEAr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEAr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTEAr_F.Location = New System.Drawing.Point(277, 213)
        Me.txtTEAr_F.Name = "txtTEAr_F"
        Me.txtTEAr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTEAr_F.TabIndex = 348
        Me.txtTEAr_F.Text = "0"
        Me.txtTEAr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEWr_F
        '
        Me.txtTEWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTEWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTEWr_F.Location = New System.Drawing.Point(277, 166)
        Me.txtTEWr_F.Name = "txtTEWr_F"
        Me.txtTEWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTEWr_F.TabIndex = 345
        Me.txtTEWr_F.Text = "0"
        Me.txtTEWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSWr_F
        '
        Me.txtTSWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTSWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTSWr_F.Location = New System.Drawing.Point(277, 190)
        Me.txtTSWr_F.Name = "txtTSWr_F"
        Me.txtTSWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTSWr_F.TabIndex = 344
        Me.txtTSWr_F.Text = "0"
        Me.txtTSWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVMHr
        '
        Me.txtVMHr.BackColor = System.Drawing.Color.Transparent
        Me.txtVMHr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVMHr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVMHr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVMHr.Location = New System.Drawing.Point(293, 98)
        Me.txtVMHr.Name = "txtVMHr"
        Me.txtVMHr.Size = New System.Drawing.Size(55, 15)
        Me.txtVMHr.TabIndex = 343
        Me.txtVMHr.Text = "0"
        Me.txtVMHr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVLSr
        '
        Me.txtVLSr.BackColor = System.Drawing.Color.Transparent
        Me.txtVLSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVLSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVLSr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVLSr.Location = New System.Drawing.Point(388, 98)
        Me.txtVLSr.Name = "txtVLSr"
        Me.txtVLSr.Size = New System.Drawing.Size(47, 15)
        Me.txtVLSr.TabIndex = 342
        Me.txtVLSr.Text = "0"
        Me.txtVLSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPSr
        '
        Me.txtPSr.BackColor = System.Drawing.Color.Transparent
        Me.txtPSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtPSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPSr.ForeColor = System.Drawing.Color.DimGray
        Me.txtPSr.Location = New System.Drawing.Point(293, 76)
        Me.txtPSr.Name = "txtPSr"
        Me.txtPSr.Size = New System.Drawing.Size(55, 15)
        Me.txtPSr.TabIndex = 341
        Me.txtPSr.Text = "0"
        Me.txtPSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label16.Location = New System.Drawing.Point(437, 213)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 15)
        Me.Label16.TabIndex = 340
        Me.Label16.Tag = "12"
        Me.Label16.Text = "ºC"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(437, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 15)
        Me.Label10.TabIndex = 339
        Me.Label10.Tag = "12"
        Me.Label10.Text = "ºC"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label19.Location = New System.Drawing.Point(437, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 15)
        Me.Label19.TabIndex = 338
        Me.Label19.Tag = "12"
        Me.Label19.Text = "l/s"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label18.Location = New System.Drawing.Point(437, 166)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 15)
        Me.Label18.TabIndex = 337
        Me.Label18.Tag = "12"
        Me.Label18.Text = "ºC"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label15.Location = New System.Drawing.Point(437, 260)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 15)
        Me.Label15.TabIndex = 334
        Me.Label15.Tag = "12"
        Me.Label15.Text = "l/h"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label12.Location = New System.Drawing.Point(351, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 15)
        Me.Label12.TabIndex = 331
        Me.Label12.Tag = "12"
        Me.Label12.Text = "m³/h"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label14.Location = New System.Drawing.Point(350, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 15)
        Me.Label14.TabIndex = 332
        Me.Label14.Tag = "12"
        Me.Label14.Text = "Pa"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnRes2
        '
        Me.pnRes2.BackColor = System.Drawing.Color.White
        Me.pnRes2.borde = True
        Me.pnRes2.colorBelvovia = True
        Me.pnRes2.Controls.Add(Me.lblLWAr)
        Me.pnRes2.Controls.Add(Me.Label9)
        Me.pnRes2.Controls.Add(Me.Label23)
        Me.pnRes2.Controls.Add(Me.pnRuidos)
        Me.pnRes2.Controls.Add(Me.lblCalor02)
        Me.pnRes2.Controls.Add(Me.lblFrio02)
        Me.pnRes2.Controls.Add(Me.txtTSAr_C)
        Me.pnRes2.Controls.Add(Me.txtHRSr_C)
        Me.pnRes2.Controls.Add(Me.txtAPWr_C)
        Me.pnRes2.Controls.Add(Me.txtQT_C)
        Me.pnRes2.Controls.Add(Me.lblTSAr)
        Me.pnRes2.Controls.Add(Me.lblAPWr)
        Me.pnRes2.Controls.Add(Me.lblQS)
        Me.pnRes2.Controls.Add(Me.lblHRSr)
        Me.pnRes2.Controls.Add(Me.lblQT)
        Me.pnRes2.Controls.Add(Me.txtTSAr_F)
        Me.pnRes2.Controls.Add(Me.txtHRSr_F)
        Me.pnRes2.Controls.Add(Me.txtAPWr_F)
        Me.pnRes2.Controls.Add(Me.txtQT_F)
        Me.pnRes2.Controls.Add(Me.txtQS_F)
        Me.pnRes2.Controls.Add(Me.Label34)
        Me.pnRes2.Controls.Add(Me.Label35)
        Me.pnRes2.Controls.Add(Me.Label36)
        Me.pnRes2.Controls.Add(Me.Label38)
        Me.pnRes2.Controls.Add(Me.Label39)
        Me.pnRes2.donde = belvovia.controles.orientacion.derecha
        Me.pnRes2.lin = 12
        Me.pnRes2.Location = New System.Drawing.Point(474, 3)
        Me.pnRes2.Name = "pnRes2"
        Me.pnRes2.Size = New System.Drawing.Size(503, 281)
        Me.pnRes2.TabIndex = 327
        Me.pnRes2.tamano = belvovia.controles.tamano.medio
        Me.pnRes2.titulo = "Datos Tecnicos"
        '
        'lblLWAr
        '
        Me.lblLWAr.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAr.Location = New System.Drawing.Point(38, 27)
        Me.lblLWAr.Name = "lblLWAr"
        Me.lblLWAr.Size = New System.Drawing.Size(280, 15)
        Me.lblLWAr.TabIndex = 640
        Me.lblLWAr.Tag = "12"
        Me.lblLWAr.Text = "Nivel de potencia acústica"
        Me.lblLWAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(454, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 15)
        Me.Label9.TabIndex = 639
        Me.Label9.Tag = "12"
        Me.Label9.Text = "dB(A)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Location = New System.Drawing.Point(326, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 15)
        Me.Label23.TabIndex = 638
        Me.Label23.Tag = "12"
        Me.Label23.Text = "dB"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnRuidos
        '
        Me.pnRuidos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnRuidos.Controls.Add(Me.dgRuidos)
        Me.pnRuidos.Location = New System.Drawing.Point(36, 43)
        Me.pnRuidos.Name = "pnRuidos"
        Me.pnRuidos.Size = New System.Drawing.Size(465, 80)
        Me.pnRuidos.TabIndex = 628
        '
        'dgRuidos
        '
        Me.dgRuidos.AllowUserToAddRows = False
        Me.dgRuidos.AllowUserToDeleteRows = False
        Me.dgRuidos.AllowUserToOrderColumns = True
        Me.dgRuidos.AllowUserToResizeColumns = False
        Me.dgRuidos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgRuidos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgRuidos.BackgroundColor = System.Drawing.Color.White
        Me.dgRuidos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgRuidos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRuidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRuidos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgRuidos.EnableHeadersVisualStyles = False
        Me.dgRuidos.GridColor = System.Drawing.Color.DimGray
        Me.dgRuidos.Location = New System.Drawing.Point(0, 0)
        Me.dgRuidos.MultiSelect = False
        Me.dgRuidos.Name = "dgRuidos"
        Me.dgRuidos.ReadOnly = True
        Me.dgRuidos.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRuidos.RowHeadersVisible = False
        Me.dgRuidos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgRuidos.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgRuidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgRuidos.Size = New System.Drawing.Size(463, 78)
        Me.dgRuidos.TabIndex = 479
        '
        'lblCalor02
        '
        Me.lblCalor02.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor02.ForeColor = System.Drawing.Color.White
        Me.lblCalor02.Location = New System.Drawing.Point(357, 148)
        Me.lblCalor02.Name = "lblCalor02"
        Me.lblCalor02.Size = New System.Drawing.Size(102, 18)
        Me.lblCalor02.TabIndex = 360
        Me.lblCalor02.Tag = "12"
        Me.lblCalor02.Text = "Calor"
        Me.lblCalor02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio02
        '
        Me.lblFrio02.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio02.ForeColor = System.Drawing.Color.White
        Me.lblFrio02.Location = New System.Drawing.Point(255, 148)
        Me.lblFrio02.Name = "lblFrio02"
        Me.lblFrio02.Size = New System.Drawing.Size(102, 18)
        Me.lblFrio02.TabIndex = 359
        Me.lblFrio02.Tag = "12"
        Me.lblFrio02.Text = "Frio"
        Me.lblFrio02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSAr_C
        '
        Me.txtTSAr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSAr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSAr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSAr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTSAr_C.Location = New System.Drawing.Point(367, 237)
        Me.txtTSAr_C.Name = "txtTSAr_C"
        Me.txtTSAr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTSAr_C.TabIndex = 353
        Me.txtTSAr_C.Text = "0"
        Me.txtTSAr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRSr_C
        '
        Me.txtHRSr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRSr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRSr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRSr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRSr_C.Location = New System.Drawing.Point(367, 260)
        Me.txtHRSr_C.Name = "txtHRSr_C"
        Me.txtHRSr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtHRSr_C.TabIndex = 352
        Me.txtHRSr_C.Text = "0"
        Me.txtHRSr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPWr_C
        '
        Me.txtAPWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtAPWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtAPWr_C.Location = New System.Drawing.Point(367, 214)
        Me.txtAPWr_C.Name = "txtAPWr_C"
        Me.txtAPWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtAPWr_C.TabIndex = 351
        Me.txtAPWr_C.Text = "0"
        Me.txtAPWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_C
        '
        Me.txtQT_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQT_C.Location = New System.Drawing.Point(366, 190)
        Me.txtQT_C.Name = "txtQT_C"
        Me.txtQT_C.Size = New System.Drawing.Size(70, 15)
        Me.txtQT_C.TabIndex = 350
        Me.txtQT_C.Text = "0"
        Me.txtQT_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSAr
        '
        Me.lblTSAr.BackColor = System.Drawing.Color.Transparent
        Me.lblTSAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSAr.Location = New System.Drawing.Point(42, 237)
        Me.lblTSAr.Name = "lblTSAr"
        Me.lblTSAr.Size = New System.Drawing.Size(225, 15)
        Me.lblTSAr.TabIndex = 328
        Me.lblTSAr.Tag = "12"
        Me.lblTSAr.Text = "Temp. salida aire"
        Me.lblTSAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPWr
        '
        Me.lblAPWr.BackColor = System.Drawing.Color.Transparent
        Me.lblAPWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPWr.Location = New System.Drawing.Point(42, 214)
        Me.lblAPWr.Name = "lblAPWr"
        Me.lblAPWr.Size = New System.Drawing.Size(225, 15)
        Me.lblAPWr.TabIndex = 327
        Me.lblAPWr.Tag = "12"
        Me.lblAPWr.Text = "Perdida Carga"
        Me.lblAPWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQS
        '
        Me.lblQS.BackColor = System.Drawing.Color.Transparent
        Me.lblQS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQS.Location = New System.Drawing.Point(42, 167)
        Me.lblQS.Name = "lblQS"
        Me.lblQS.Size = New System.Drawing.Size(225, 15)
        Me.lblQS.TabIndex = 326
        Me.lblQS.Tag = "12"
        Me.lblQS.Text = "Potencia Sensible"
        Me.lblQS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHRSr
        '
        Me.lblHRSr.BackColor = System.Drawing.Color.Transparent
        Me.lblHRSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRSr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRSr.Location = New System.Drawing.Point(42, 260)
        Me.lblHRSr.Name = "lblHRSr"
        Me.lblHRSr.Size = New System.Drawing.Size(225, 15)
        Me.lblHRSr.TabIndex = 325
        Me.lblHRSr.Tag = "12"
        Me.lblHRSr.Text = "HR salida"
        Me.lblHRSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQT
        '
        Me.lblQT.BackColor = System.Drawing.Color.Transparent
        Me.lblQT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQT.Location = New System.Drawing.Point(42, 190)
        Me.lblQT.Name = "lblQT"
        Me.lblQT.Size = New System.Drawing.Size(225, 15)
        Me.lblQT.TabIndex = 324
        Me.lblQT.Tag = "12"
        Me.lblQT.Text = "Potencia lado aire"
        Me.lblQT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSAr_F
        '
        Me.txtTSAr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTSAr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSAr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSAr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTSAr_F.Location = New System.Drawing.Point(282, 237)
        Me.txtTSAr_F.Name = "txtTSAr_F"
        Me.txtTSAr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTSAr_F.TabIndex = 345
        Me.txtTSAr_F.Text = "0"
        Me.txtTSAr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRSr_F
        '
        Me.txtHRSr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRSr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRSr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRSr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRSr_F.Location = New System.Drawing.Point(282, 260)
        Me.txtHRSr_F.Name = "txtHRSr_F"
        Me.txtHRSr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtHRSr_F.TabIndex = 344
        Me.txtHRSr_F.Text = "0"
        Me.txtHRSr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPWr_F
        '
        Me.txtAPWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtAPWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtAPWr_F.Location = New System.Drawing.Point(282, 214)
        Me.txtAPWr_F.Name = "txtAPWr_F"
        Me.txtAPWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtAPWr_F.TabIndex = 343
        Me.txtAPWr_F.Text = "0"
        Me.txtAPWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_F
        '
        Me.txtQT_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQT_F.Location = New System.Drawing.Point(281, 190)
        Me.txtQT_F.Name = "txtQT_F"
        Me.txtQT_F.Size = New System.Drawing.Size(70, 15)
        Me.txtQT_F.TabIndex = 342
        Me.txtQT_F.Text = "0"
        Me.txtQT_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQS_F
        '
        Me.txtQS_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQS_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQS_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQS_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQS_F.Location = New System.Drawing.Point(281, 167)
        Me.txtQS_F.Name = "txtQS_F"
        Me.txtQS_F.Size = New System.Drawing.Size(70, 15)
        Me.txtQS_F.TabIndex = 341
        Me.txtQS_F.Text = "0"
        Me.txtQS_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label34.Location = New System.Drawing.Point(442, 260)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 15)
        Me.Label34.TabIndex = 339
        Me.Label34.Tag = "12"
        Me.Label34.Text = "%"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label35.Location = New System.Drawing.Point(441, 190)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 15)
        Me.Label35.TabIndex = 338
        Me.Label35.Tag = "12"
        Me.Label35.Text = "kW"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label36.Location = New System.Drawing.Point(442, 237)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 15)
        Me.Label36.TabIndex = 337
        Me.Label36.Tag = "12"
        Me.Label36.Text = "ºC"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label38.Location = New System.Drawing.Point(442, 214)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 15)
        Me.Label38.TabIndex = 331
        Me.Label38.Tag = "12"
        Me.Label38.Text = "kPa"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label39.Location = New System.Drawing.Point(441, 167)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 15)
        Me.Label39.TabIndex = 332
        Me.Label39.Tag = "12"
        Me.Label39.Text = "kW"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spnPlenum
        '
        Me.spnPlenum.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnPlenum.Controls.Add(Me.lblLWAPLr)
        Me.spnPlenum.Controls.Add(Me.Label17)
        Me.spnPlenum.Controls.Add(Me.Label20)
        Me.spnPlenum.Controls.Add(Me.pnRuidoFinal)
        Me.spnPlenum.Controls.Add(Me.pnRetorno)
        Me.spnPlenum.Controls.Add(Me.pnImpulsion)
        Me.spnPlenum.Location = New System.Drawing.Point(4, 22)
        Me.spnPlenum.Name = "spnPlenum"
        Me.spnPlenum.Size = New System.Drawing.Size(980, 290)
        Me.spnPlenum.TabIndex = 352
        Me.spnPlenum.Tag = "Plenum"
        '
        'lblLWAPLr
        '
        Me.lblLWAPLr.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAPLr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAPLr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAPLr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAPLr.Location = New System.Drawing.Point(497, 32)
        Me.lblLWAPLr.Name = "lblLWAPLr"
        Me.lblLWAPLr.Size = New System.Drawing.Size(280, 15)
        Me.lblLWAPLr.TabIndex = 643
        Me.lblLWAPLr.Tag = "12"
        Me.lblLWAPLr.Text = "Nivel de potencia acústica"
        Me.lblLWAPLr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(925, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 15)
        Me.Label17.TabIndex = 642
        Me.Label17.Tag = "12"
        Me.Label17.Text = "dB(A)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Location = New System.Drawing.Point(797, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 15)
        Me.Label20.TabIndex = 641
        Me.Label20.Tag = "12"
        Me.Label20.Text = "dB"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnRuidoFinal
        '
        Me.pnRuidoFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnRuidoFinal.Controls.Add(Me.dgRuidoFinal)
        Me.pnRuidoFinal.Location = New System.Drawing.Point(493, 48)
        Me.pnRuidoFinal.Name = "pnRuidoFinal"
        Me.pnRuidoFinal.Size = New System.Drawing.Size(480, 175)
        Me.pnRuidoFinal.TabIndex = 629
        '
        'dgRuidoFinal
        '
        Me.dgRuidoFinal.AllowUserToAddRows = False
        Me.dgRuidoFinal.AllowUserToDeleteRows = False
        Me.dgRuidoFinal.AllowUserToOrderColumns = True
        Me.dgRuidoFinal.AllowUserToResizeColumns = False
        Me.dgRuidoFinal.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgRuidoFinal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgRuidoFinal.BackgroundColor = System.Drawing.Color.White
        Me.dgRuidoFinal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgRuidoFinal.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRuidoFinal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRuidoFinal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgRuidoFinal.EnableHeadersVisualStyles = False
        Me.dgRuidoFinal.GridColor = System.Drawing.Color.DimGray
        Me.dgRuidoFinal.Location = New System.Drawing.Point(0, 0)
        Me.dgRuidoFinal.MultiSelect = False
        Me.dgRuidoFinal.Name = "dgRuidoFinal"
        Me.dgRuidoFinal.ReadOnly = True
        Me.dgRuidoFinal.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRuidoFinal.RowHeadersVisible = False
        Me.dgRuidoFinal.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgRuidoFinal.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgRuidoFinal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgRuidoFinal.Size = New System.Drawing.Size(478, 173)
        Me.dgRuidoFinal.TabIndex = 479
        '
        'pnRetorno
        '
        Me.pnRetorno.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnRetorno.borde = True
        Me.pnRetorno.colorBelvovia = True
        Me.pnRetorno.Controls.Add(Me.pnPR)
        Me.pnRetorno.Controls.Add(Me.btnPRreset)
        Me.pnRetorno.Controls.Add(Me.btnPR)
        Me.pnRetorno.donde = belvovia.controles.orientacion.derecha
        Me.pnRetorno.Location = New System.Drawing.Point(6, 145)
        Me.pnRetorno.Name = "pnRetorno"
        Me.pnRetorno.Size = New System.Drawing.Size(480, 144)
        Me.pnRetorno.TabIndex = 378
        Me.pnRetorno.tamano = belvovia.controles.tamano.medio
        Me.pnRetorno.titulo = ""
        '
        'pnPR
        '
        Me.pnPR.BackColor = System.Drawing.Color.White
        Me.pnPR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPR.Controls.Add(Me.lblAptUPR)
        Me.pnPR.Controls.Add(Me.txtAptPR)
        Me.pnPR.Controls.Add(Me.lblAptPR)
        Me.pnPR.Controls.Add(Me.txtTextoPLr)
        Me.pnPR.Controls.Add(Me.txtModeloPLr)
        Me.pnPR.Location = New System.Drawing.Point(39, 6)
        Me.pnPR.Name = "pnPR"
        Me.pnPR.Size = New System.Drawing.Size(433, 109)
        Me.pnPR.TabIndex = 247
        Me.pnPR.Visible = False
        '
        'lblAptUPR
        '
        Me.lblAptUPR.BackColor = System.Drawing.Color.Transparent
        Me.lblAptUPR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptUPR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptUPR.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAptUPR.Location = New System.Drawing.Point(138, 87)
        Me.lblAptUPR.Name = "lblAptUPR"
        Me.lblAptUPR.Size = New System.Drawing.Size(51, 18)
        Me.lblAptUPR.TabIndex = 295
        Me.lblAptUPR.Tag = ""
        Me.lblAptUPR.Text = "Pa"
        Me.lblAptUPR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptUPR.Visible = False
        '
        'txtAptPR
        '
        Me.txtAptPR.BackColor = System.Drawing.Color.Transparent
        Me.txtAptPR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptPR.ForeColor = System.Drawing.Color.DimGray
        Me.txtAptPR.Location = New System.Drawing.Point(76, 87)
        Me.txtAptPR.Name = "txtAptPR"
        Me.txtAptPR.Size = New System.Drawing.Size(56, 18)
        Me.txtAptPR.TabIndex = 294
        Me.txtAptPR.Tag = ""
        Me.txtAptPR.Text = "0"
        Me.txtAptPR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAptPR.Visible = False
        '
        'lblAptPR
        '
        Me.lblAptPR.BackColor = System.Drawing.Color.Transparent
        Me.lblAptPR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptPR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptPR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAptPR.Image = My.Resources.Resources.ΔPt
        Me.lblAptPR.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAptPR.Location = New System.Drawing.Point(18, 87)
        Me.lblAptPR.Name = "lblAptPR"
        Me.lblAptPR.Size = New System.Drawing.Size(52, 18)
        Me.lblAptPR.TabIndex = 293
        Me.lblAptPR.Tag = "12"
        Me.lblAptPR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAptPR.Visible = False
        '
        'txtTextoPLr
        '
        Me.txtTextoPLr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTextoPLr.ForeColor = System.Drawing.Color.DimGray
        Me.txtTextoPLr.Location = New System.Drawing.Point(18, 20)
        Me.txtTextoPLr.Name = "txtTextoPLr"
        Me.txtTextoPLr.Size = New System.Drawing.Size(376, 60)
        Me.txtTextoPLr.TabIndex = 0
        Me.txtTextoPLr.Text = "Descripcion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6"
        '
        'txtModeloPLr
        '
        Me.txtModeloPLr.BackColor = System.Drawing.Color.Transparent
        Me.txtModeloPLr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtModeloPLr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModeloPLr.ForeColor = System.Drawing.Color.DimGray
        Me.txtModeloPLr.Location = New System.Drawing.Point(18, 2)
        Me.txtModeloPLr.Name = "txtModeloPLr"
        Me.txtModeloPLr.Size = New System.Drawing.Size(376, 18)
        Me.txtModeloPLr.TabIndex = 205
        Me.txtModeloPLr.Tag = "12"
        Me.txtModeloPLr.Text = "PL"
        Me.txtModeloPLr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPRreset
        '
        Me.btnPRreset.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnPRreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPRreset.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnPRreset.ForeColor = System.Drawing.Color.White
        Me.btnPRreset.Location = New System.Drawing.Point(41, 117)
        Me.btnPRreset.Name = "btnPRreset"
        Me.btnPRreset.Size = New System.Drawing.Size(159, 22)
        Me.btnPRreset.TabIndex = 248
        Me.btnPRreset.Tag = "A"
        Me.btnPRreset.Text = "Reset Plenum"
        Me.btnPRreset.UseVisualStyleBackColor = False
        Me.btnPRreset.Visible = False
        '
        'btnPR
        '
        Me.btnPR.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnPR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnPR.ForeColor = System.Drawing.Color.White
        Me.btnPR.Location = New System.Drawing.Point(218, 117)
        Me.btnPR.Name = "btnPR"
        Me.btnPR.Size = New System.Drawing.Size(252, 22)
        Me.btnPR.TabIndex = 246
        Me.btnPR.Tag = "A"
        Me.btnPR.Text = "Plenum"
        Me.btnPR.UseVisualStyleBackColor = False
        '
        'pnImpulsion
        '
        Me.pnImpulsion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnImpulsion.borde = True
        Me.pnImpulsion.colorBelvovia = True
        Me.pnImpulsion.Controls.Add(Me.pnPI)
        Me.pnImpulsion.Controls.Add(Me.btnPI)
        Me.pnImpulsion.Controls.Add(Me.btnPIReset)
        Me.pnImpulsion.donde = belvovia.controles.orientacion.derecha
        Me.pnImpulsion.Location = New System.Drawing.Point(6, 4)
        Me.pnImpulsion.Name = "pnImpulsion"
        Me.pnImpulsion.Size = New System.Drawing.Size(480, 144)
        Me.pnImpulsion.TabIndex = 377
        Me.pnImpulsion.tamano = belvovia.controles.tamano.medio
        Me.pnImpulsion.titulo = ""
        '
        'pnPI
        '
        Me.pnPI.BackColor = System.Drawing.Color.White
        Me.pnPI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPI.Controls.Add(Me.lblAptUPI)
        Me.pnPI.Controls.Add(Me.txtAptPI)
        Me.pnPI.Controls.Add(Me.lblAptPI)
        Me.pnPI.Controls.Add(Me.txtTextoPLi)
        Me.pnPI.Controls.Add(Me.txtModeloPLi)
        Me.pnPI.Location = New System.Drawing.Point(39, 6)
        Me.pnPI.Name = "pnPI"
        Me.pnPI.Size = New System.Drawing.Size(434, 109)
        Me.pnPI.TabIndex = 246
        Me.pnPI.Visible = False
        '
        'lblAptUPI
        '
        Me.lblAptUPI.BackColor = System.Drawing.Color.Transparent
        Me.lblAptUPI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptUPI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptUPI.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAptUPI.Location = New System.Drawing.Point(135, 87)
        Me.lblAptUPI.Name = "lblAptUPI"
        Me.lblAptUPI.Size = New System.Drawing.Size(51, 18)
        Me.lblAptUPI.TabIndex = 295
        Me.lblAptUPI.Tag = ""
        Me.lblAptUPI.Text = "Pa"
        Me.lblAptUPI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptUPI.Visible = False
        '
        'txtAptPI
        '
        Me.txtAptPI.BackColor = System.Drawing.Color.Transparent
        Me.txtAptPI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptPI.ForeColor = System.Drawing.Color.DimGray
        Me.txtAptPI.Location = New System.Drawing.Point(73, 87)
        Me.txtAptPI.Name = "txtAptPI"
        Me.txtAptPI.Size = New System.Drawing.Size(56, 18)
        Me.txtAptPI.TabIndex = 294
        Me.txtAptPI.Tag = ""
        Me.txtAptPI.Text = "0"
        Me.txtAptPI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAptPI.Visible = False
        '
        'lblAptPI
        '
        Me.lblAptPI.BackColor = System.Drawing.Color.Transparent
        Me.lblAptPI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptPI.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptPI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAptPI.Image = My.Resources.Resources.ΔPt
        Me.lblAptPI.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAptPI.Location = New System.Drawing.Point(18, 87)
        Me.lblAptPI.Name = "lblAptPI"
        Me.lblAptPI.Size = New System.Drawing.Size(53, 18)
        Me.lblAptPI.TabIndex = 293
        Me.lblAptPI.Tag = "12"
        Me.lblAptPI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAptPI.Visible = False
        '
        'txtTextoPLi
        '
        Me.txtTextoPLi.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTextoPLi.ForeColor = System.Drawing.Color.DimGray
        Me.txtTextoPLi.Location = New System.Drawing.Point(18, 20)
        Me.txtTextoPLi.Name = "txtTextoPLi"
        Me.txtTextoPLi.Size = New System.Drawing.Size(376, 60)
        Me.txtTextoPLi.TabIndex = 0
        Me.txtTextoPLi.Text = "Descripcion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6"
        '
        'txtModeloPLi
        '
        Me.txtModeloPLi.BackColor = System.Drawing.Color.Transparent
        Me.txtModeloPLi.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtModeloPLi.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModeloPLi.ForeColor = System.Drawing.Color.DimGray
        Me.txtModeloPLi.Location = New System.Drawing.Point(18, 2)
        Me.txtModeloPLi.Name = "txtModeloPLi"
        Me.txtModeloPLi.Size = New System.Drawing.Size(376, 18)
        Me.txtModeloPLi.TabIndex = 205
        Me.txtModeloPLi.Tag = "12"
        Me.txtModeloPLi.Text = "PL"
        Me.txtModeloPLi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPI
        '
        Me.btnPI.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnPI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnPI.ForeColor = System.Drawing.Color.White
        Me.btnPI.Location = New System.Drawing.Point(217, 117)
        Me.btnPI.Name = "btnPI"
        Me.btnPI.Size = New System.Drawing.Size(252, 22)
        Me.btnPI.TabIndex = 245
        Me.btnPI.Tag = "Z"
        Me.btnPI.Text = "Plenum"
        Me.btnPI.UseVisualStyleBackColor = False
        '
        'btnPIReset
        '
        Me.btnPIReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnPIReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPIReset.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnPIReset.ForeColor = System.Drawing.Color.White
        Me.btnPIReset.Location = New System.Drawing.Point(40, 117)
        Me.btnPIReset.Name = "btnPIReset"
        Me.btnPIReset.Size = New System.Drawing.Size(159, 22)
        Me.btnPIReset.TabIndex = 247
        Me.btnPIReset.Tag = "Z"
        Me.btnPIReset.Text = "Reset Plenum"
        Me.btnPIReset.UseVisualStyleBackColor = False
        Me.btnPIReset.Visible = False
        '
        'spnImg
        '
        Me.spnImg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnImg.Controls.Add(Me.visorHtml)
        Me.spnImg.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnImg.Location = New System.Drawing.Point(443, 35)
        Me.spnImg.Name = "spnImg"
        Me.spnImg.Padding = New System.Windows.Forms.Padding(5)
        Me.spnImg.Size = New System.Drawing.Size(97, 44)
        Me.spnImg.TabIndex = 347
        Me.spnImg.Tag = "Imagenes"
        '
        'visorHtml
        '
        Me.visorHtml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.visorHtml.Location = New System.Drawing.Point(5, 5)
        Me.visorHtml.MinimumSize = New System.Drawing.Size(20, 20)
        Me.visorHtml.Name = "visorHtml"
        Me.visorHtml.Size = New System.Drawing.Size(87, 34)
        Me.visorHtml.TabIndex = 1
        '
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.White
        Me.Botonera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = System.Drawing.Color.White
        Me.Botonera.Location = New System.Drawing.Point(4, 2)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(627, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'dgModels
        '
        Me.dgModels.AllowUserToAddRows = False
        Me.dgModels.AllowUserToDeleteRows = False
        Me.dgModels.AllowUserToOrderColumns = True
        Me.dgModels.AllowUserToResizeColumns = False
        Me.dgModels.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgModels.BackgroundColor = System.Drawing.Color.White
        Me.dgModels.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgModels.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgModels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgModels.EnableHeadersVisualStyles = False
        Me.dgModels.GridColor = System.Drawing.Color.DimGray
        Me.dgModels.Location = New System.Drawing.Point(0, 0)
        Me.dgModels.MultiSelect = False
        Me.dgModels.Name = "dgModels"
        Me.dgModels.ReadOnly = True
        Me.dgModels.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModels.RowHeadersVisible = False
        Me.dgModels.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgModels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.hpForm.SetShowHelp(Me.dgModels, True)
        Me.dgModels.Size = New System.Drawing.Size(989, 259)
        Me.dgModels.TabIndex = 479
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.tsInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsConfor, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(616, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(368, 31)
        Me.tsMenu.TabIndex = 383
        '
        'tsPB
        '
        Me.tsPB.BackColor = System.Drawing.Color.White
        Me.tsPB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsPB.Margin = New System.Windows.Forms.Padding(1)
        Me.tsPB.Name = "tsPB"
        Me.tsPB.Size = New System.Drawing.Size(200, 29)
        Me.tsPB.Step = 1
        Me.tsPB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.tsPB.Visible = False
        '
        'msjTotal
        '
        Me.msjTotal.ActiveLinkColor = System.Drawing.Color.White
        Me.msjTotal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.msjTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msjTotal.ForeColor = System.Drawing.Color.White
        Me.msjTotal.LinkColor = System.Drawing.Color.White
        Me.msjTotal.Name = "msjTotal"
        Me.msjTotal.Size = New System.Drawing.Size(0, 28)
        Me.msjTotal.VisitedLinkColor = System.Drawing.Color.White
        '
        'tsInfo
        '
        Me.tsInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsInfo.Image = My.Resources.Resources._24informacion
        Me.tsInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsInfo.Name = "tsInfo"
        Me.tsInfo.Size = New System.Drawing.Size(28, 28)
        '
        's1
        '
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(6, 31)
        '
        'tsBIM
        '
        Me.tsBIM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBIM.Image = CType(resources.GetObject("tsBIM.Image"), System.Drawing.Image)
        Me.tsBIM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBIM.Name = "tsBIM"
        Me.tsBIM.Size = New System.Drawing.Size(28, 28)
        Me.tsBIM.ToolTipText = "BIM"
        '
        'tsCalculo
        '
        Me.tsCalculo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCalculo.Image = My.Resources.Resources._24calcular
        Me.tsCalculo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCalculo.Name = "tsCalculo"
        Me.tsCalculo.Size = New System.Drawing.Size(28, 28)
        '
        'tsReset
        '
        Me.tsReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = My.Resources.Resources._24nuevo
        Me.tsReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReset.Name = "tsReset"
        Me.tsReset.Size = New System.Drawing.Size(28, 28)
        '
        's2
        '
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(6, 31)
        '
        'tsFiltroSi
        '
        Me.tsFiltroSi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFiltroSi.Image = My.Resources.Resources._24filtrar_1
        Me.tsFiltroSi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFiltroSi.Name = "tsFiltroSi"
        Me.tsFiltroSi.Size = New System.Drawing.Size(28, 28)
        '
        'msjFiltro
        '
        Me.msjFiltro.ActiveLinkColor = System.Drawing.Color.White
        Me.msjFiltro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.msjFiltro.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msjFiltro.ForeColor = System.Drawing.Color.White
        Me.msjFiltro.LinkColor = System.Drawing.Color.White
        Me.msjFiltro.Name = "msjFiltro"
        Me.msjFiltro.Size = New System.Drawing.Size(0, 28)
        Me.msjFiltro.VisitedLinkColor = System.Drawing.Color.White
        '
        'tsFiltroNo
        '
        Me.tsFiltroNo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFiltroNo.Image = My.Resources.Resources._24filtrar_
        Me.tsFiltroNo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFiltroNo.Name = "tsFiltroNo"
        Me.tsFiltroNo.Size = New System.Drawing.Size(28, 28)
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(6, 31)
        '
        'tsConfor
        '
        Me.tsConfor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfor.Image = My.Resources.Resources._24confor
        Me.tsConfor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfor.Name = "tsConfor"
        Me.tsConfor.Size = New System.Drawing.Size(28, 28)
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = My.Resources.Resources._24proyecto
        Me.tsProyecto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New System.Drawing.Size(28, 28)
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = My.Resources.Resources._24ficha
        Me.tsFicha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New System.Drawing.Size(28, 28)
        '
        'tsAlmacen
        '
        Me.tsAlmacen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = My.Resources.Resources._24tabla
        Me.tsAlmacen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Size = New System.Drawing.Size(28, 28)
        '
        'tsDocumentos
        '
        Me.tsDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Image = My.Resources.Resources._24documentos
        Me.tsDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDocumentos.Name = "tsDocumentos"
        Me.tsDocumentos.Size = New System.Drawing.Size(28, 28)
        '
        's4
        '
        Me.s4.Name = "s4"
        Me.s4.Size = New System.Drawing.Size(6, 31)
        '
        'tsSalir
        '
        Me.tsSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSalir.Image = My.Resources.Resources._24salir
        Me.tsSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSalir.Name = "tsSalir"
        Me.tsSalir.Size = New System.Drawing.Size(28, 28)
        Me.tsSalir.ToolTipText = "Exit"
        '
        'frmAQS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(989, 612)
        Me.Name = "frmAQS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        Me.pnOpciones.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAquaris, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRes1.ResumeLayout(False)
        Me.pnRes2.ResumeLayout(False)
        Me.pnRuidos.ResumeLayout(False)
        CType(Me.dgRuidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnPlenum.ResumeLayout(False)
        Me.pnRuidoFinal.ResumeLayout(False)
        CType(Me.dgRuidoFinal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRetorno.ResumeLayout(False)
        Me.pnPR.ResumeLayout(False)
        Me.pnImpulsion.ResumeLayout(False)
        Me.pnPI.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
