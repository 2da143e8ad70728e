Partial Class frmVREX
	Inherits belvovia.controles.frmBaseA

	'Nota: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.  
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVREX))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.spcGrande = New System.Windows.Forms.SplitContainer()
		Me.spnInicio = New System.Windows.Forms.Panel()
		Me.picVREX = New System.Windows.Forms.PictureBox()
		Me.pnOpciones = New belvovia.controles.miPanelTitulo(Me.components)
		Me.cmbMaterial = New belvovia.controles.FlatComboBox()
		Me.lblMaterial = New System.Windows.Forms.Label()
		Me.cmbModo = New belvovia.controles.FlatComboBox()
		Me.lblModo = New System.Windows.Forms.Label()
		Me.cmbConexion = New belvovia.controles.FlatComboBox()
		Me.lblConexion = New System.Windows.Forms.Label()
		Me.cmbCompuerta = New belvovia.controles.FlatComboBox()
		Me.lblCompuerta = New System.Windows.Forms.Label()
		Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
		Me.lblCalculo = New System.Windows.Forms.Label()
		Me.lblMin = New System.Windows.Forms.Label()
		Me.cmbCalculo = New belvovia.controles.FlatComboBox()
		Me.lblMax = New System.Windows.Forms.Label()
		Me.Label56 = New System.Windows.Forms.Label()
		Me.Label58 = New System.Windows.Forms.Label()
		Me.txtApt = New belvovia.controles.mCaja()
		Me.Label54 = New System.Windows.Forms.Label()
		Me.Label55 = New System.Windows.Forms.Label()
		Me.cmbCaudal = New belvovia.controles.FlatComboBox()
		Me.txtLwaAB = New belvovia.controles.mCaja()
		Me.Label52 = New System.Windows.Forms.Label()
		Me.Label53 = New System.Windows.Forms.Label()
		Me.lblCaudal = New System.Windows.Forms.Label()
		Me.txtLwaST = New belvovia.controles.mCaja()
		Me.lblVs = New System.Windows.Forms.Label()
		Me.lblVs_u = New System.Windows.Forms.Label()
		Me.txtVs = New belvovia.controles.mCaja()
		Me.txtVsBis = New belvovia.controles.mCaja()
		Me.lblVzu = New System.Windows.Forms.Label()
		Me.lblVzu_u = New System.Windows.Forms.Label()
		Me.txtVzu = New belvovia.controles.mCaja()
		Me.txtVzuBis = New belvovia.controles.mCaja()
		Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
		Me.cmbDS = New belvovia.controles.FlatComboBox()
		Me.lblDS = New System.Windows.Forms.Label()
		Me.cmbMotor = New belvovia.controles.FlatComboBox()
		Me.cmbNW = New belvovia.controles.FlatComboBox()
		Me.lstNW = New System.Windows.Forms.ListBox()
		Me.lblNW = New System.Windows.Forms.Label()
		Me.lblMotor = New System.Windows.Forms.Label()
		Me.lblTipo = New System.Windows.Forms.Label()
		Me.cmbModelo = New belvovia.controles.FlatComboBox()
		Me.spnResultado = New System.Windows.Forms.Panel()
		Me.pnMinimo = New belvovia.controles.miPanelRayas(Me.components)
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.lblAtenuacionBis = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.rLwaAbBis = New System.Windows.Forms.Label()
		Me.rLwaStBis = New System.Windows.Forms.Label()
		Me.r63AbBis = New System.Windows.Forms.Label()
		Me.r125AbBis = New System.Windows.Forms.Label()
		Me.r250AbBis = New System.Windows.Forms.Label()
		Me.r500AbBis = New System.Windows.Forms.Label()
		Me.r1000AbBis = New System.Windows.Forms.Label()
		Me.r2000AbBis = New System.Windows.Forms.Label()
		Me.r4000AbBis = New System.Windows.Forms.Label()
		Me.r8000AbBis = New System.Windows.Forms.Label()
		Me.rLPAbBis = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.r63StBis = New System.Windows.Forms.Label()
		Me.r125StBis = New System.Windows.Forms.Label()
		Me.r250StBis = New System.Windows.Forms.Label()
		Me.r500StBis = New System.Windows.Forms.Label()
		Me.r1000StBis = New System.Windows.Forms.Label()
		Me.r2000StBis = New System.Windows.Forms.Label()
		Me.r4000StBis = New System.Windows.Forms.Label()
		Me.r8000StBis = New System.Windows.Forms.Label()
		Me.rLPStBis = New System.Windows.Forms.Label()
		Me.rAPTbis = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.rVSbis = New System.Windows.Forms.Label()
		Me.Label28 = New System.Windows.Forms.Label()
		Me.rVZUbis = New System.Windows.Forms.Label()
		Me.pnMaximo = New belvovia.controles.miPanelRayas(Me.components)
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label29 = New System.Windows.Forms.Label()
		Me.Label30 = New System.Windows.Forms.Label()
		Me.lblAtenuacion = New System.Windows.Forms.Label()
		Me.Lpa = New System.Windows.Forms.Label()
		Me.rLWAAb = New System.Windows.Forms.Label()
		Me.rLWASt = New System.Windows.Forms.Label()
		Me.r63Ab = New System.Windows.Forms.Label()
		Me.r125Ab = New System.Windows.Forms.Label()
		Me.r250Ab = New System.Windows.Forms.Label()
		Me.r500Ab = New System.Windows.Forms.Label()
		Me.r1000Ab = New System.Windows.Forms.Label()
		Me.r2000Ab = New System.Windows.Forms.Label()
		Me.r4000Ab = New System.Windows.Forms.Label()
		Me.r8000Ab = New System.Windows.Forms.Label()
		Me.rLPAb = New System.Windows.Forms.Label()
		Me.Label76 = New System.Windows.Forms.Label()
		Me.Label77 = New System.Windows.Forms.Label()
		Me.Label78 = New System.Windows.Forms.Label()
		Me.Label79 = New System.Windows.Forms.Label()
		Me.Label80 = New System.Windows.Forms.Label()
		Me.Label81 = New System.Windows.Forms.Label()
		Me.Label82 = New System.Windows.Forms.Label()
		Me.Label83 = New System.Windows.Forms.Label()
		Me.Label84 = New System.Windows.Forms.Label()
		Me.Label85 = New System.Windows.Forms.Label()
		Me.r63St = New System.Windows.Forms.Label()
		Me.r125St = New System.Windows.Forms.Label()
		Me.r250St = New System.Windows.Forms.Label()
		Me.r500St = New System.Windows.Forms.Label()
		Me.r1000St = New System.Windows.Forms.Label()
		Me.r2000St = New System.Windows.Forms.Label()
		Me.r4000St = New System.Windows.Forms.Label()
		Me.r8000St = New System.Windows.Forms.Label()
		Me.rLPSt = New System.Windows.Forms.Label()
		Me.rAPT = New System.Windows.Forms.Label()
		Me.Label96 = New System.Windows.Forms.Label()
		Me.Label97 = New System.Windows.Forms.Label()
		Me.Label98 = New System.Windows.Forms.Label()
		Me.Label99 = New System.Windows.Forms.Label()
		Me.Label100 = New System.Windows.Forms.Label()
		Me.Label101 = New System.Windows.Forms.Label()
		Me.Label102 = New System.Windows.Forms.Label()
		Me.Label92 = New System.Windows.Forms.Label()
		Me.rVS = New System.Windows.Forms.Label()
		Me.Label90 = New System.Windows.Forms.Label()
		Me.rVZU = New System.Windows.Forms.Label()
		Me.pnLim = New belvovia.controles.miPanelTitulo(Me.components)
		Me.pnEIK = New System.Windows.Forms.Panel()
		Me.lblEK = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.txtTPmax = New System.Windows.Forms.Label()
		Me.lblTPmin_r = New System.Windows.Forms.Label()
		Me.txtTPmin = New System.Windows.Forms.Label()
		Me.txtCNmin = New System.Windows.Forms.Label()
		Me.lblCNom = New System.Windows.Forms.Label()
		Me.txtCNmax = New System.Windows.Forms.Label()
		Me.Label35 = New System.Windows.Forms.Label()
		Me.Label33 = New System.Windows.Forms.Label()
		Me.txtCN12 = New System.Windows.Forms.Label()
		Me.txtEK = New System.Windows.Forms.Label()
		Me.Label31 = New System.Windows.Forms.Label()
		Me.lblTPmin_rr = New System.Windows.Forms.Label()
		Me.lblTPmax = New System.Windows.Forms.Label()
		Me.lblTPmin = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.lblVZUmin = New System.Windows.Forms.Label()
		Me.lblVZUmax = New System.Windows.Forms.Label()
		Me.lblIntervalo = New System.Windows.Forms.Label()
		Me.txtVZUmin = New System.Windows.Forms.Label()
		Me.txtVZUMax = New System.Windows.Forms.Label()
		Me.spnImg = New System.Windows.Forms.Panel()
		Me.visorHtml = New System.Windows.Forms.WebBrowser()
		Me.Botonera = New belvovia.controles.miVector()
		Me.pnGrid = New System.Windows.Forms.Panel()
		Me.dgSeleccion = New belvovia.controles.miDGW()
		Me.tsMenu = New System.Windows.Forms.ToolStrip()
		Me.tsPB = New System.Windows.Forms.ToolStripProgressBar()
		Me.msjTotal = New System.Windows.Forms.ToolStripLabel()
		Me.btnInfo = New System.Windows.Forms.ToolStripButton()
		Me.s1 = New System.Windows.Forms.ToolStripSeparator()
		Me.tsBIM = New System.Windows.Forms.ToolStripButton()
		Me.tsCalculo = New System.Windows.Forms.ToolStripButton()
		Me.tsReset = New System.Windows.Forms.ToolStripButton()
		Me.s2 = New System.Windows.Forms.ToolStripSeparator()
		Me.tsFiltroSi = New System.Windows.Forms.ToolStripButton()
		Me.msjFiltro = New System.Windows.Forms.ToolStripLabel()
		Me.tsFiltroNo = New System.Windows.Forms.ToolStripButton()
		Me.s3 = New System.Windows.Forms.ToolStripSeparator()
		Me.tsSD = New System.Windows.Forms.ToolStripButton()
		Me.tsProyecto = New System.Windows.Forms.ToolStripButton()
		Me.tsFicha = New System.Windows.Forms.ToolStripButton()
		Me.tsAlmacen = New System.Windows.Forms.ToolStripButton()
		Me.tsDocumentos = New System.Windows.Forms.ToolStripButton()
		Me.s4 = New System.Windows.Forms.ToolStripSeparator()
		Me.tsSalir = New System.Windows.Forms.ToolStripButton()
		Me.pnTotal.SuspendLayout()
		Me.pnTitulo.SuspendLayout()
		CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.spcGrande.Panel1.SuspendLayout()
		Me.spcGrande.Panel2.SuspendLayout()
		Me.spcGrande.SuspendLayout()
		Me.spnInicio.SuspendLayout()
		CType(Me.picVREX, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnOpciones.SuspendLayout()
		Me.pnCalculo.SuspendLayout()
		Me.pnDatos.SuspendLayout()
		Me.spnResultado.SuspendLayout()
		Me.pnMinimo.SuspendLayout()
		Me.pnMaximo.SuspendLayout()
		Me.pnLim.SuspendLayout()
		Me.pnEIK.SuspendLayout()
		Me.spnImg.SuspendLayout()
		Me.pnGrid.SuspendLayout()
		CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tsMenu.SuspendLayout()
		Me.SuspendLayout()
		'pnTotal
		Me.pnTotal.Controls.Add(Me.spcGrande)
		Me.pnTotal.Location = New System.Drawing.Point(0, 35)
		Me.pnTotal.Size = New System.Drawing.Size(989, 577)
		'pnTitulo
		Me.pnTitulo.Controls.Add(Me.tsMenu)
		Me.pnTitulo.Size = New System.Drawing.Size(989, 32)
		Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
		Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
		'miTitulo
		Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
		Me.miTitulo.Size = New System.Drawing.Size(989, 32)
		Me.miTitulo.Text = "VPEX"
		'spcGrande
		Me.spcGrande.IsSplitterFixed = True
		Me.spcGrande.Location = New System.Drawing.Point(0, 0)
		Me.spcGrande.Name = "spcGrande"
		Me.spcGrande.Orientation = System.Windows.Forms.Orientation.Horizontal
		'spcGrande.Panel1
		Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
		Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
		Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
		Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
		'spcGrande.Panel2
		Me.spcGrande.Panel2.Controls.Add(Me.pnGrid)
		Me.spcGrande.Size = New System.Drawing.Size(989, 577)
		Me.spcGrande.SplitterDistance = 314
		Me.spcGrande.TabIndex = 0
		'spnInicio
		Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
		Me.spnInicio.Controls.Add(Me.picVREX)
		Me.spnInicio.Controls.Add(Me.pnOpciones)
		Me.spnInicio.Controls.Add(Me.pnCalculo)
		Me.spnInicio.Controls.Add(Me.pnDatos)
		Me.spnInicio.Location = New System.Drawing.Point(4, 22)
		Me.spnInicio.Name = "spnInicio"
		Me.spnInicio.Size = New System.Drawing.Size(980, 290)
		Me.spnInicio.TabIndex = 348
		Me.spnInicio.Tag = "Datos Iniciales"
		'picVREX
		Me.picVREX.BackColor = System.Drawing.Color.White
		Me.picVREX.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picVREX.Location = New System.Drawing.Point(3, 3)
		Me.picVREX.Name = "picVREX"
		Me.picVREX.Size = New System.Drawing.Size(200, 282)
		Me.picVREX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
		Me.picVREX.TabIndex = 375
		Me.picVREX.TabStop = False
		'pnOpciones
		Me.pnOpciones.BackColor = System.Drawing.Color.White
		Me.pnOpciones.borde = True
		Me.pnOpciones.colorBelvovia = True
		Me.pnOpciones.Controls.Add(Me.cmbMaterial)
		Me.pnOpciones.Controls.Add(Me.lblMaterial)
		Me.pnOpciones.Controls.Add(Me.cmbModo)
		Me.pnOpciones.Controls.Add(Me.lblModo)
		Me.pnOpciones.Controls.Add(Me.cmbConexion)
		Me.pnOpciones.Controls.Add(Me.lblConexion)
		Me.pnOpciones.Controls.Add(Me.cmbCompuerta)
		Me.pnOpciones.Controls.Add(Me.lblCompuerta)
		Me.pnOpciones.donde = CType(1, belvovia.controles.orientacion)
		Me.pnOpciones.Location = New System.Drawing.Point(722, 3)
		Me.pnOpciones.Name = "pnOpciones"
		Me.pnOpciones.Size = New System.Drawing.Size(257, 282)
		Me.pnOpciones.TabIndex = 380
		Me.pnOpciones.tamano = CType(2, belvovia.controles.tamano)
		Me.pnOpciones.titulo = "Opciones"
		'cmbMaterial
		Me.cmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbMaterial.Location = New System.Drawing.Point(193, 12)
		Me.cmbMaterial.MaxLength = 4
		Me.cmbMaterial.Name = "cmbMaterial"
		Me.cmbMaterial.Size = New System.Drawing.Size(58, 22)
		Me.cmbMaterial.TabIndex = 462
		'lblMaterial
		Me.lblMaterial.BackColor = System.Drawing.Color.Transparent
		Me.lblMaterial.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblMaterial.Location = New System.Drawing.Point(37, 16)
		Me.lblMaterial.Name = "lblMaterial"
		Me.lblMaterial.Size = New System.Drawing.Size(153, 15)
		Me.lblMaterial.TabIndex = 461
		Me.lblMaterial.Tag = "12"
		Me.lblMaterial.Text = "Material"
		Me.lblMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'cmbModo
		Me.cmbModo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbModo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbModo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbModo.Location = New System.Drawing.Point(193, 39)
		Me.cmbModo.MaxLength = 4
		Me.cmbModo.Name = "cmbModo"
		Me.cmbModo.Size = New System.Drawing.Size(58, 22)
		Me.cmbModo.TabIndex = 460
		'lblModo
		Me.lblModo.BackColor = System.Drawing.Color.Transparent
		Me.lblModo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblModo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblModo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblModo.Location = New System.Drawing.Point(37, 43)
		Me.lblModo.Name = "lblModo"
		Me.lblModo.Size = New System.Drawing.Size(153, 15)
		Me.lblModo.TabIndex = 459
		Me.lblModo.Tag = "12"
		Me.lblModo.Text = "Modo"
		Me.lblModo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'cmbConexion
		Me.cmbConexion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbConexion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbConexion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbConexion.Location = New System.Drawing.Point(193, 66)
		Me.cmbConexion.MaxLength = 4
		Me.cmbConexion.Name = "cmbConexion"
		Me.cmbConexion.Size = New System.Drawing.Size(58, 22)
		Me.cmbConexion.TabIndex = 456
		'lblConexion
		Me.lblConexion.BackColor = System.Drawing.Color.Transparent
		Me.lblConexion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblConexion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblConexion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblConexion.Location = New System.Drawing.Point(37, 70)
		Me.lblConexion.Name = "lblConexion"
		Me.lblConexion.Size = New System.Drawing.Size(153, 15)
		Me.lblConexion.TabIndex = 455
		Me.lblConexion.Tag = "12"
		Me.lblConexion.Text = "Conexion"
		Me.lblConexion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'cmbCompuerta
		Me.cmbCompuerta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbCompuerta.Location = New System.Drawing.Point(193, 93)
		Me.cmbCompuerta.MaxLength = 4
		Me.cmbCompuerta.Name = "cmbCompuerta"
		Me.cmbCompuerta.Size = New System.Drawing.Size(58, 22)
		Me.cmbCompuerta.TabIndex = 454
		'lblCompuerta
		Me.lblCompuerta.BackColor = System.Drawing.Color.Transparent
		Me.lblCompuerta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblCompuerta.Location = New System.Drawing.Point(37, 97)
		Me.lblCompuerta.Name = "lblCompuerta"
		Me.lblCompuerta.Size = New System.Drawing.Size(153, 15)
		Me.lblCompuerta.TabIndex = 453
		Me.lblCompuerta.Tag = "12"
		Me.lblCompuerta.Text = "Compuerta"
		Me.lblCompuerta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'pnCalculo
		Me.pnCalculo.BackColor = System.Drawing.Color.White
		Me.pnCalculo.borde = True
		Me.pnCalculo.colorBelvovia = True
		Me.pnCalculo.Controls.Add(Me.lblCalculo)
		Me.pnCalculo.Controls.Add(Me.lblMin)
		Me.pnCalculo.Controls.Add(Me.cmbCalculo)
		Me.pnCalculo.Controls.Add(Me.lblMax)
		Me.pnCalculo.Controls.Add(Me.Label56)
		Me.pnCalculo.Controls.Add(Me.Label58)
		Me.pnCalculo.Controls.Add(Me.txtApt)
		Me.pnCalculo.Controls.Add(Me.Label54)
		Me.pnCalculo.Controls.Add(Me.Label55)
		Me.pnCalculo.Controls.Add(Me.cmbCaudal)
		Me.pnCalculo.Controls.Add(Me.txtLwaAB)
		Me.pnCalculo.Controls.Add(Me.Label52)
		Me.pnCalculo.Controls.Add(Me.Label53)
		Me.pnCalculo.Controls.Add(Me.lblCaudal)
		Me.pnCalculo.Controls.Add(Me.txtLwaST)
		Me.pnCalculo.Controls.Add(Me.lblVs)
		Me.pnCalculo.Controls.Add(Me.lblVs_u)
		Me.pnCalculo.Controls.Add(Me.txtVs)
		Me.pnCalculo.Controls.Add(Me.txtVsBis)
		Me.pnCalculo.Controls.Add(Me.lblVzu)
		Me.pnCalculo.Controls.Add(Me.lblVzu_u)
		Me.pnCalculo.Controls.Add(Me.txtVzu)
		Me.pnCalculo.Controls.Add(Me.txtVzuBis)
		Me.pnCalculo.donde = CType(1, belvovia.controles.orientacion)
		Me.pnCalculo.Location = New System.Drawing.Point(463, 3)
		Me.pnCalculo.Name = "pnCalculo"
		Me.pnCalculo.Size = New System.Drawing.Size(257, 282)
		Me.pnCalculo.TabIndex = 378
		Me.pnCalculo.tamano = CType(2, belvovia.controles.tamano)
		Me.pnCalculo.titulo = "Calculos"
		'lblCalculo
		Me.lblCalculo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCalculo.ForeColor = System.Drawing.Color.White
		Me.lblCalculo.Location = New System.Drawing.Point(59, 61)
		Me.lblCalculo.Name = "lblCalculo"
		Me.lblCalculo.Size = New System.Drawing.Size(183, 20)
		Me.lblCalculo.TabIndex = 461
		Me.lblCalculo.Tag = "12"
		Me.lblCalculo.Text = "Calculo"
		Me.lblCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'lblMin
		Me.lblMin.BackColor = System.Drawing.Color.Transparent
		Me.lblMin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblMin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblMin.Location = New System.Drawing.Point(126, 115)
		Me.lblMin.Name = "lblMin"
		Me.lblMin.Size = New System.Drawing.Size(43, 14)
		Me.lblMin.TabIndex = 547
		Me.lblMin.Tag = "12"
		Me.lblMin.Text = "-Min"
		Me.lblMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'cmbCalculo
		Me.cmbCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbCalculo.Location = New System.Drawing.Point(59, 80)
		Me.cmbCalculo.MaxLength = 4
		Me.cmbCalculo.Name = "cmbCalculo"
		Me.cmbCalculo.Size = New System.Drawing.Size(183, 22)
		Me.cmbCalculo.TabIndex = 462
		'lblMax
		Me.lblMax.BackColor = System.Drawing.Color.Transparent
		Me.lblMax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblMax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblMax.Location = New System.Drawing.Point(168, 115)
		Me.lblMax.Name = "lblMax"
		Me.lblMax.Size = New System.Drawing.Size(43, 14)
		Me.lblMax.TabIndex = 546
		Me.lblMax.Tag = "12"
		Me.lblMax.Text = "+Max"
		Me.lblMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label56
		Me.Label56.BackColor = System.Drawing.Color.Transparent
		Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label56.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label56.Location = New System.Drawing.Point(56, 181)
		Me.Label56.Name = "Label56"
		Me.Label56.Size = New System.Drawing.Size(66, 21)
		Me.Label56.TabIndex = 405
		Me.Label56.Tag = "12"
		Me.Label56.Text = "Δpt"
		Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label58
		Me.Label58.BackColor = System.Drawing.Color.Transparent
		Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label58.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label58.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label58.Location = New System.Drawing.Point(213, 181)
		Me.Label58.Name = "Label58"
		Me.Label58.Size = New System.Drawing.Size(39, 21)
		Me.Label58.TabIndex = 404
		Me.Label58.Tag = "12"
		Me.Label58.Text = "Pa"
		Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'txtApt
		Me.txtApt.BackColor = System.Drawing.Color.White
		Me.txtApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtApt.conDecimal = False
		Me.txtApt.conNegativo = False
		Me.txtApt.conTexto = False
		Me.txtApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtApt.limiteMaximo = 0R
		Me.txtApt.limiteMinimo = 0R
		Me.txtApt.Location = New System.Drawing.Point(168, 181)
		Me.txtApt.MaxLength = 5
		Me.txtApt.Multiline = True
		Me.txtApt.Name = "txtApt"
		Me.txtApt.Size = New System.Drawing.Size(45, 21)
		Me.txtApt.TabIndex = 403
		Me.txtApt.Tag = ""
		Me.txtApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtApt.valorExcepcion = 0R
		'Label54
		Me.Label54.BackColor = System.Drawing.Color.Transparent
		Me.Label54.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label54.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label54.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label54.Location = New System.Drawing.Point(56, 229)
		Me.Label54.Name = "Label54"
		Me.Label54.Size = New System.Drawing.Size(66, 21)
		Me.Label54.TabIndex = 402
		Me.Label54.Tag = "12"
		Me.Label54.Text = "Lwa (ab)"
		Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label55
		Me.Label55.BackColor = System.Drawing.Color.Transparent
		Me.Label55.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label55.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label55.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label55.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label55.Location = New System.Drawing.Point(213, 229)
		Me.Label55.Name = "Label55"
		Me.Label55.Size = New System.Drawing.Size(39, 21)
		Me.Label55.TabIndex = 401
		Me.Label55.Tag = "12"
		Me.Label55.Text = "dB(A)"
		Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'cmbCaudal
		Me.cmbCaudal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbCaudal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbCaudal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbCaudal.Location = New System.Drawing.Point(59, 33)
		Me.cmbCaudal.MaxLength = 4
		Me.cmbCaudal.Name = "cmbCaudal"
		Me.cmbCaudal.Size = New System.Drawing.Size(183, 22)
		Me.cmbCaudal.TabIndex = 412
		'txtLwaAB
		Me.txtLwaAB.BackColor = System.Drawing.Color.White
		Me.txtLwaAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLwaAB.conDecimal = False
		Me.txtLwaAB.conNegativo = False
		Me.txtLwaAB.conTexto = False
		Me.txtLwaAB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLwaAB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtLwaAB.limiteMaximo = 0R
		Me.txtLwaAB.limiteMinimo = 0R
		Me.txtLwaAB.Location = New System.Drawing.Point(168, 229)
		Me.txtLwaAB.MaxLength = 5
		Me.txtLwaAB.Multiline = True
		Me.txtLwaAB.Name = "txtLwaAB"
		Me.txtLwaAB.Size = New System.Drawing.Size(45, 21)
		Me.txtLwaAB.TabIndex = 400
		Me.txtLwaAB.Tag = ""
		Me.txtLwaAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtLwaAB.valorExcepcion = 0R
		'Label52
		Me.Label52.BackColor = System.Drawing.Color.Transparent
		Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label52.Location = New System.Drawing.Point(56, 209)
		Me.Label52.Name = "Label52"
		Me.Label52.Size = New System.Drawing.Size(66, 21)
		Me.Label52.TabIndex = 399
		Me.Label52.Tag = "12"
		Me.Label52.Text = "Lwa (st)"
		Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label53
		Me.Label53.BackColor = System.Drawing.Color.Transparent
		Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label53.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label53.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label53.Location = New System.Drawing.Point(213, 209)
		Me.Label53.Name = "Label53"
		Me.Label53.Size = New System.Drawing.Size(39, 21)
		Me.Label53.TabIndex = 398
		Me.Label53.Tag = "12"
		Me.Label53.Text = "dB(A)"
		Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'lblCaudal
		Me.lblCaudal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblCaudal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblCaudal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCaudal.ForeColor = System.Drawing.Color.White
		Me.lblCaudal.Location = New System.Drawing.Point(59, 13)
		Me.lblCaudal.Name = "lblCaudal"
		Me.lblCaudal.Size = New System.Drawing.Size(183, 21)
		Me.lblCaudal.TabIndex = 407
		Me.lblCaudal.Tag = "12"
		Me.lblCaudal.Text = "Caudal"
		Me.lblCaudal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'txtLwaST
		Me.txtLwaST.BackColor = System.Drawing.Color.White
		Me.txtLwaST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLwaST.conDecimal = False
		Me.txtLwaST.conNegativo = False
		Me.txtLwaST.conTexto = False
		Me.txtLwaST.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLwaST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtLwaST.limiteMaximo = 0R
		Me.txtLwaST.limiteMinimo = 0R
		Me.txtLwaST.Location = New System.Drawing.Point(168, 209)
		Me.txtLwaST.MaxLength = 5
		Me.txtLwaST.Multiline = True
		Me.txtLwaST.Name = "txtLwaST"
		Me.txtLwaST.Size = New System.Drawing.Size(45, 21)
		Me.txtLwaST.TabIndex = 397
		Me.txtLwaST.Tag = ""
		Me.txtLwaST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtLwaST.valorExcepcion = 0R
		'lblVs
		Me.lblVs.BackColor = System.Drawing.Color.Transparent
		Me.lblVs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblVs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblVs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblVs.Location = New System.Drawing.Point(56, 152)
		Me.lblVs.Name = "lblVs"
		Me.lblVs.Size = New System.Drawing.Size(66, 21)
		Me.lblVs.TabIndex = 396
		Me.lblVs.Tag = "12"
		Me.lblVs.Text = "vk"
		Me.lblVs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblVs_u
		Me.lblVs_u.BackColor = System.Drawing.Color.Transparent
		Me.lblVs_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblVs_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVs_u.ForeColor = System.Drawing.Color.DarkOrange
		Me.lblVs_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblVs_u.Location = New System.Drawing.Point(213, 152)
		Me.lblVs_u.Name = "lblVs_u"
		Me.lblVs_u.Size = New System.Drawing.Size(39, 21)
		Me.lblVs_u.TabIndex = 395
		Me.lblVs_u.Tag = "12"
		Me.lblVs_u.Text = "m/s"
		Me.lblVs_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'txtVs
		Me.txtVs.BackColor = System.Drawing.Color.White
		Me.txtVs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtVs.conDecimal = True
		Me.txtVs.conNegativo = False
		Me.txtVs.conTexto = False
		Me.txtVs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtVs.limiteMaximo = 0R
		Me.txtVs.limiteMinimo = 0R
		Me.txtVs.Location = New System.Drawing.Point(168, 152)
		Me.txtVs.MaxLength = 5
		Me.txtVs.Multiline = True
		Me.txtVs.Name = "txtVs"
		Me.txtVs.Size = New System.Drawing.Size(45, 21)
		Me.txtVs.TabIndex = 394
		Me.txtVs.Tag = ""
		Me.txtVs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtVs.valorExcepcion = 0R
		'txtVsBis
		Me.txtVsBis.BackColor = System.Drawing.Color.White
		Me.txtVsBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtVsBis.conDecimal = True
		Me.txtVsBis.conNegativo = False
		Me.txtVsBis.conTexto = False
		Me.txtVsBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVsBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtVsBis.limiteMaximo = 0R
		Me.txtVsBis.limiteMinimo = 0R
		Me.txtVsBis.Location = New System.Drawing.Point(126, 152)
		Me.txtVsBis.MaxLength = 5
		Me.txtVsBis.Multiline = True
		Me.txtVsBis.Name = "txtVsBis"
		Me.txtVsBis.Size = New System.Drawing.Size(45, 21)
		Me.txtVsBis.TabIndex = 391
		Me.txtVsBis.Tag = ""
		Me.txtVsBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtVsBis.valorExcepcion = 0R
		'lblVzu
		Me.lblVzu.BackColor = System.Drawing.Color.Transparent
		Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblVzu.Location = New System.Drawing.Point(56, 132)
		Me.lblVzu.Name = "lblVzu"
		Me.lblVzu.Size = New System.Drawing.Size(66, 21)
		Me.lblVzu.TabIndex = 390
		Me.lblVzu.Tag = "12"
		Me.lblVzu.Text = "V"
		Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblVzu_u
		Me.lblVzu_u.BackColor = System.Drawing.Color.Transparent
		Me.lblVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVzu_u.ForeColor = System.Drawing.Color.DarkOrange
		Me.lblVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblVzu_u.Location = New System.Drawing.Point(213, 132)
		Me.lblVzu_u.Name = "lblVzu_u"
		Me.lblVzu_u.Size = New System.Drawing.Size(39, 21)
		Me.lblVzu_u.TabIndex = 389
		Me.lblVzu_u.Tag = "12"
		Me.lblVzu_u.Text = "m³/h"
		Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'txtVzu
		Me.txtVzu.BackColor = System.Drawing.Color.White
		Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtVzu.conDecimal = False
		Me.txtVzu.conNegativo = False
		Me.txtVzu.conTexto = False
		Me.txtVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtVzu.limiteMaximo = 0R
		Me.txtVzu.limiteMinimo = 0R
		Me.txtVzu.Location = New System.Drawing.Point(168, 132)
		Me.txtVzu.MaxLength = 5
		Me.txtVzu.Multiline = True
		Me.txtVzu.Name = "txtVzu"
		Me.txtVzu.Size = New System.Drawing.Size(45, 21)
		Me.txtVzu.TabIndex = 388
		Me.txtVzu.Tag = ""
		Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtVzu.valorExcepcion = 0R
		'txtVzuBis
		Me.txtVzuBis.BackColor = System.Drawing.Color.White
		Me.txtVzuBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtVzuBis.conDecimal = False
		Me.txtVzuBis.conNegativo = False
		Me.txtVzuBis.conTexto = False
		Me.txtVzuBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVzuBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtVzuBis.limiteMaximo = 0R
		Me.txtVzuBis.limiteMinimo = 0R
		Me.txtVzuBis.Location = New System.Drawing.Point(126, 132)
		Me.txtVzuBis.MaxLength = 5
		Me.txtVzuBis.Multiline = True
		Me.txtVzuBis.Name = "txtVzuBis"
		Me.txtVzuBis.Size = New System.Drawing.Size(45, 21)
		Me.txtVzuBis.TabIndex = 385
		Me.txtVzuBis.Tag = ""
		Me.txtVzuBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtVzuBis.valorExcepcion = 0R
		'pnDatos
		Me.pnDatos.BackColor = System.Drawing.Color.White
		Me.pnDatos.borde = True
		Me.pnDatos.colorBelvovia = True
		Me.pnDatos.Controls.Add(Me.cmbDS)
		Me.pnDatos.Controls.Add(Me.lblDS)
		Me.pnDatos.Controls.Add(Me.cmbMotor)
		Me.pnDatos.Controls.Add(Me.cmbNW)
		Me.pnDatos.Controls.Add(Me.lstNW)
		Me.pnDatos.Controls.Add(Me.lblNW)
		Me.pnDatos.Controls.Add(Me.lblMotor)
		Me.pnDatos.Controls.Add(Me.lblTipo)
		Me.pnDatos.Controls.Add(Me.cmbModelo)
		Me.pnDatos.donde = CType(1, belvovia.controles.orientacion)
		Me.pnDatos.Location = New System.Drawing.Point(206, 3)
		Me.pnDatos.Name = "pnDatos"
		Me.pnDatos.Size = New System.Drawing.Size(257, 282)
		Me.pnDatos.TabIndex = 377
		Me.pnDatos.tamano = CType(2, belvovia.controles.tamano)
		Me.pnDatos.titulo = "Datos"
		'cmbDS
		Me.cmbDS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbDS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbDS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbDS.Location = New System.Drawing.Point(146, 114)
		Me.cmbDS.MaxLength = 4
		Me.cmbDS.Name = "cmbDS"
		Me.cmbDS.Size = New System.Drawing.Size(103, 22)
		Me.cmbDS.TabIndex = 465
		'lblDS
		Me.lblDS.BackColor = System.Drawing.Color.Transparent
		Me.lblDS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblDS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblDS.Location = New System.Drawing.Point(38, 118)
		Me.lblDS.Name = "lblDS"
		Me.lblDS.Size = New System.Drawing.Size(106, 18)
		Me.lblDS.TabIndex = 464
		Me.lblDS.Tag = "12"
		Me.lblDS.Text = "DS"
		Me.lblDS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'cmbMotor
		Me.cmbMotor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbMotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbMotor.Location = New System.Drawing.Point(146, 80)
		Me.cmbMotor.MaxLength = 4
		Me.cmbMotor.Name = "cmbMotor"
		Me.cmbMotor.Size = New System.Drawing.Size(103, 22)
		Me.cmbMotor.TabIndex = 420
		'cmbNW
		Me.cmbNW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbNW.Location = New System.Drawing.Point(146, 47)
		Me.cmbNW.MaxLength = 4
		Me.cmbNW.Name = "cmbNW"
		Me.cmbNW.Size = New System.Drawing.Size(103, 22)
		Me.cmbNW.TabIndex = 419
		'lstNW
		Me.lstNW.BackColor = System.Drawing.Color.White
		Me.lstNW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstNW.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lstNW.ItemHeight = 19
		Me.lstNW.Items.AddRange(New Object() {"=", "<", ">"})
		Me.lstNW.Location = New System.Drawing.Point(131, 48)
		Me.lstNW.Name = "lstNW"
		Me.lstNW.Size = New System.Drawing.Size(32, 21)
		Me.lstNW.TabIndex = 418
		'lblNW
		Me.lblNW.BackColor = System.Drawing.Color.Transparent
		Me.lblNW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblNW.Location = New System.Drawing.Point(38, 49)
		Me.lblNW.Name = "lblNW"
		Me.lblNW.Size = New System.Drawing.Size(89, 18)
		Me.lblNW.TabIndex = 416
		Me.lblNW.Tag = "12"
		Me.lblNW.Text = "NW"
		Me.lblNW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblMotor
		Me.lblMotor.BackColor = System.Drawing.Color.Transparent
		Me.lblMotor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblMotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblMotor.Location = New System.Drawing.Point(38, 82)
		Me.lblMotor.Name = "lblMotor"
		Me.lblMotor.Size = New System.Drawing.Size(106, 18)
		Me.lblMotor.TabIndex = 360
		Me.lblMotor.Tag = "12"
		Me.lblMotor.Text = "Motor"
		Me.lblMotor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblTipo
		Me.lblTipo.BackColor = System.Drawing.Color.Transparent
		Me.lblTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblTipo.Location = New System.Drawing.Point(38, 15)
		Me.lblTipo.Name = "lblTipo"
		Me.lblTipo.Size = New System.Drawing.Size(106, 18)
		Me.lblTipo.TabIndex = 358
		Me.lblTipo.Tag = "12"
		Me.lblTipo.Text = "Modelo"
		Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'cmbModelo
		Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.cmbModelo.Location = New System.Drawing.Point(146, 12)
		Me.cmbModelo.MaxLength = 4
		Me.cmbModelo.Name = "cmbModelo"
		Me.cmbModelo.Size = New System.Drawing.Size(103, 22)
		Me.cmbModelo.TabIndex = 357
		'spnResultado
		Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
		Me.spnResultado.Controls.Add(Me.pnMinimo)
		Me.spnResultado.Controls.Add(Me.pnMaximo)
		Me.spnResultado.Controls.Add(Me.pnLim)
		Me.spnResultado.Location = New System.Drawing.Point(4, 22)
		Me.spnResultado.Name = "spnResultado"
		Me.spnResultado.Size = New System.Drawing.Size(989, 290)
		Me.spnResultado.TabIndex = 349
		Me.spnResultado.Tag = "Resultado"
		'pnMinimo
		Me.pnMinimo.BackColor = System.Drawing.Color.White
		Me.pnMinimo.borde = True
		Me.pnMinimo.colorBelvovia = True
		Me.pnMinimo.Controls.Add(Me.Label7)
		Me.pnMinimo.Controls.Add(Me.Label1)
		Me.pnMinimo.Controls.Add(Me.Label5)
		Me.pnMinimo.Controls.Add(Me.lblAtenuacionBis)
		Me.pnMinimo.Controls.Add(Me.Label6)
		Me.pnMinimo.Controls.Add(Me.rLwaAbBis)
		Me.pnMinimo.Controls.Add(Me.rLwaStBis)
		Me.pnMinimo.Controls.Add(Me.r63AbBis)
		Me.pnMinimo.Controls.Add(Me.r125AbBis)
		Me.pnMinimo.Controls.Add(Me.r250AbBis)
		Me.pnMinimo.Controls.Add(Me.r500AbBis)
		Me.pnMinimo.Controls.Add(Me.r1000AbBis)
		Me.pnMinimo.Controls.Add(Me.r2000AbBis)
		Me.pnMinimo.Controls.Add(Me.r4000AbBis)
		Me.pnMinimo.Controls.Add(Me.r8000AbBis)
		Me.pnMinimo.Controls.Add(Me.rLPAbBis)
		Me.pnMinimo.Controls.Add(Me.Label10)
		Me.pnMinimo.Controls.Add(Me.Label11)
		Me.pnMinimo.Controls.Add(Me.Label12)
		Me.pnMinimo.Controls.Add(Me.Label13)
		Me.pnMinimo.Controls.Add(Me.Label14)
		Me.pnMinimo.Controls.Add(Me.Label15)
		Me.pnMinimo.Controls.Add(Me.Label16)
		Me.pnMinimo.Controls.Add(Me.Label17)
		Me.pnMinimo.Controls.Add(Me.Label18)
		Me.pnMinimo.Controls.Add(Me.Label19)
		Me.pnMinimo.Controls.Add(Me.r63StBis)
		Me.pnMinimo.Controls.Add(Me.r125StBis)
		Me.pnMinimo.Controls.Add(Me.r250StBis)
		Me.pnMinimo.Controls.Add(Me.r500StBis)
		Me.pnMinimo.Controls.Add(Me.r1000StBis)
		Me.pnMinimo.Controls.Add(Me.r2000StBis)
		Me.pnMinimo.Controls.Add(Me.r4000StBis)
		Me.pnMinimo.Controls.Add(Me.r8000StBis)
		Me.pnMinimo.Controls.Add(Me.rLPStBis)
		Me.pnMinimo.Controls.Add(Me.rAPTbis)
		Me.pnMinimo.Controls.Add(Me.Label20)
		Me.pnMinimo.Controls.Add(Me.Label21)
		Me.pnMinimo.Controls.Add(Me.Label22)
		Me.pnMinimo.Controls.Add(Me.Label23)
		Me.pnMinimo.Controls.Add(Me.Label24)
		Me.pnMinimo.Controls.Add(Me.Label25)
		Me.pnMinimo.Controls.Add(Me.Label26)
		Me.pnMinimo.Controls.Add(Me.Label27)
		Me.pnMinimo.Controls.Add(Me.rVSbis)
		Me.pnMinimo.Controls.Add(Me.Label28)
		Me.pnMinimo.Controls.Add(Me.rVZUbis)
		Me.pnMinimo.donde = CType(1, belvovia.controles.orientacion)
		Me.pnMinimo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnMinimo.lin = 9
		Me.pnMinimo.Location = New System.Drawing.Point(3, 113)
		Me.pnMinimo.Name = "pnMinimo"
		Me.pnMinimo.Size = New System.Drawing.Size(488, 174)
		Me.pnMinimo.TabIndex = 557
		Me.pnMinimo.tamano = CType(2, belvovia.controles.tamano)
		Me.pnMinimo.titulo = "Minimo"
		'Label7
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label7.Location = New System.Drawing.Point(350, 81)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(38, 18)
		Me.Label7.TabIndex = 499
		Me.Label7.Tag = "12"
		Me.Label7.Text = "Lwa"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label1
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label1.Location = New System.Drawing.Point(435, 99)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(39, 18)
		Me.Label1.TabIndex = 498
		Me.Label1.Tag = "12"
		Me.Label1.Text = "dB(A)"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label5
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label5.Location = New System.Drawing.Point(99, 116)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(21, 18)
		Me.Label5.TabIndex = 497
		Me.Label5.Tag = "12"
		Me.Label5.Text = "dB"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'lblAtenuacionBis
		Me.lblAtenuacionBis.BackColor = System.Drawing.Color.Transparent
		Me.lblAtenuacionBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblAtenuacionBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAtenuacionBis.ForeColor = System.Drawing.Color.DimGray
		Me.lblAtenuacionBis.Location = New System.Drawing.Point(126, 137)
		Me.lblAtenuacionBis.Name = "lblAtenuacionBis"
		Me.lblAtenuacionBis.Size = New System.Drawing.Size(344, 18)
		Me.lblAtenuacionBis.TabIndex = 496
		Me.lblAtenuacionBis.Text = "(Atenuacion segun VDI2081)"
		Me.lblAtenuacionBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label6
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label6.Location = New System.Drawing.Point(396, 81)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(37, 18)
		Me.Label6.TabIndex = 495
		Me.Label6.Tag = "12"
		Me.Label6.Text = "Lpa"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rLwaAbBis
		Me.rLwaAbBis.BackColor = System.Drawing.Color.Transparent
		Me.rLwaAbBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rLwaAbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rLwaAbBis.ForeColor = System.Drawing.Color.DimGray
		Me.rLwaAbBis.Location = New System.Drawing.Point(350, 116)
		Me.rLwaAbBis.Name = "rLwaAbBis"
		Me.rLwaAbBis.Size = New System.Drawing.Size(38, 18)
		Me.rLwaAbBis.TabIndex = 494
		Me.rLwaAbBis.Text = "0"
		Me.rLwaAbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rLwaStBis
		Me.rLwaStBis.BackColor = System.Drawing.Color.Transparent
		Me.rLwaStBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rLwaStBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rLwaStBis.ForeColor = System.Drawing.Color.DimGray
		Me.rLwaStBis.Location = New System.Drawing.Point(350, 99)
		Me.rLwaStBis.Name = "rLwaStBis"
		Me.rLwaStBis.Size = New System.Drawing.Size(38, 18)
		Me.rLwaStBis.TabIndex = 493
		Me.rLwaStBis.Text = "0"
		Me.rLwaStBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r63AbBis
		Me.r63AbBis.BackColor = System.Drawing.Color.White
		Me.r63AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r63AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r63AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r63AbBis.Location = New System.Drawing.Point(124, 116)
		Me.r63AbBis.Name = "r63AbBis"
		Me.r63AbBis.Size = New System.Drawing.Size(30, 18)
		Me.r63AbBis.TabIndex = 477
		Me.r63AbBis.Tag = ""
		Me.r63AbBis.Text = "0"
		Me.r63AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r125AbBis
		Me.r125AbBis.BackColor = System.Drawing.Color.White
		Me.r125AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r125AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r125AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r125AbBis.Location = New System.Drawing.Point(151, 116)
		Me.r125AbBis.Name = "r125AbBis"
		Me.r125AbBis.Size = New System.Drawing.Size(30, 18)
		Me.r125AbBis.TabIndex = 475
		Me.r125AbBis.Tag = ""
		Me.r125AbBis.Text = "0"
		Me.r125AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r250AbBis
		Me.r250AbBis.BackColor = System.Drawing.Color.White
		Me.r250AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r250AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r250AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r250AbBis.Location = New System.Drawing.Point(178, 116)
		Me.r250AbBis.Name = "r250AbBis"
		Me.r250AbBis.Size = New System.Drawing.Size(30, 18)
		Me.r250AbBis.TabIndex = 476
		Me.r250AbBis.Tag = ""
		Me.r250AbBis.Text = "0"
		Me.r250AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r500AbBis
		Me.r500AbBis.BackColor = System.Drawing.Color.White
		Me.r500AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r500AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r500AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r500AbBis.Location = New System.Drawing.Point(205, 116)
		Me.r500AbBis.Name = "r500AbBis"
		Me.r500AbBis.Size = New System.Drawing.Size(30, 18)
		Me.r500AbBis.TabIndex = 478
		Me.r500AbBis.Tag = ""
		Me.r500AbBis.Text = "0"
		Me.r500AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r1000AbBis
		Me.r1000AbBis.BackColor = System.Drawing.Color.White
		Me.r1000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r1000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r1000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r1000AbBis.Location = New System.Drawing.Point(232, 116)
		Me.r1000AbBis.Name = "r1000AbBis"
		Me.r1000AbBis.Size = New System.Drawing.Size(30, 18)
		Me.r1000AbBis.TabIndex = 479
		Me.r1000AbBis.Tag = ""
		Me.r1000AbBis.Text = "0"
		Me.r1000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r2000AbBis
		Me.r2000AbBis.BackColor = System.Drawing.Color.White
		Me.r2000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r2000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r2000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r2000AbBis.Location = New System.Drawing.Point(260, 116)
		Me.r2000AbBis.Name = "r2000AbBis"
		Me.r2000AbBis.Size = New System.Drawing.Size(30, 18)
		Me.r2000AbBis.TabIndex = 480
		Me.r2000AbBis.Tag = ""
		Me.r2000AbBis.Text = "0"
		Me.r2000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r4000AbBis
		Me.r4000AbBis.BackColor = System.Drawing.Color.White
		Me.r4000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r4000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r4000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r4000AbBis.Location = New System.Drawing.Point(287, 116)
		Me.r4000AbBis.Name = "r4000AbBis"
		Me.r4000AbBis.Size = New System.Drawing.Size(30, 18)
		Me.r4000AbBis.TabIndex = 481
		Me.r4000AbBis.Tag = ""
		Me.r4000AbBis.Text = "0"
		Me.r4000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r8000AbBis
		Me.r8000AbBis.BackColor = System.Drawing.Color.White
		Me.r8000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r8000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r8000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r8000AbBis.Location = New System.Drawing.Point(314, 116)
		Me.r8000AbBis.Name = "r8000AbBis"
		Me.r8000AbBis.Size = New System.Drawing.Size(30, 18)
		Me.r8000AbBis.TabIndex = 482
		Me.r8000AbBis.Tag = ""
		Me.r8000AbBis.Text = "0"
		Me.r8000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rLPAbBis
		Me.rLPAbBis.BackColor = System.Drawing.Color.Transparent
		Me.rLPAbBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rLPAbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rLPAbBis.ForeColor = System.Drawing.Color.DimGray
		Me.rLPAbBis.Location = New System.Drawing.Point(396, 116)
		Me.rLPAbBis.Name = "rLPAbBis"
		Me.rLPAbBis.Size = New System.Drawing.Size(37, 18)
		Me.rLPAbBis.TabIndex = 474
		Me.rLPAbBis.Text = "0"
		Me.rLPAbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label10
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label10.Location = New System.Drawing.Point(99, 99)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(21, 18)
		Me.Label10.TabIndex = 472
		Me.Label10.Tag = "12"
		Me.Label10.Text = "dB"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label11
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.Color.White
		Me.Label11.Location = New System.Drawing.Point(151, 82)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(30, 18)
		Me.Label11.TabIndex = 465
		Me.Label11.Tag = "12"
		Me.Label11.Text = "125"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label12
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.White
		Me.Label12.Location = New System.Drawing.Point(205, 82)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(30, 18)
		Me.Label12.TabIndex = 466
		Me.Label12.Tag = "12"
		Me.Label12.Text = "500"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label13
		Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.Color.White
		Me.Label13.Location = New System.Drawing.Point(178, 82)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(30, 18)
		Me.Label13.TabIndex = 464
		Me.Label13.Tag = "12"
		Me.Label13.Text = "250"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label14
		Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.White
		Me.Label14.Location = New System.Drawing.Point(314, 82)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(30, 18)
		Me.Label14.TabIndex = 470
		Me.Label14.Tag = "12"
		Me.Label14.Text = "8k"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label15
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.White
		Me.Label15.Location = New System.Drawing.Point(287, 82)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(30, 18)
		Me.Label15.TabIndex = 469
		Me.Label15.Tag = "12"
		Me.Label15.Text = "4k"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label16
		Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.Color.White
		Me.Label16.Location = New System.Drawing.Point(260, 82)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(30, 18)
		Me.Label16.TabIndex = 468
		Me.Label16.Tag = "12"
		Me.Label16.Text = "2k"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label17
		Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.Color.White
		Me.Label17.Location = New System.Drawing.Point(232, 82)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(30, 18)
		Me.Label17.TabIndex = 467
		Me.Label17.Tag = "12"
		Me.Label17.Text = "1k"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label18
		Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.Color.White
		Me.Label18.Location = New System.Drawing.Point(124, 82)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(30, 18)
		Me.Label18.TabIndex = 463
		Me.Label18.Tag = "12"
		Me.Label18.Text = "63"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label19
		Me.Label19.BackColor = System.Drawing.Color.Transparent
		Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label19.Location = New System.Drawing.Point(99, 82)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(21, 18)
		Me.Label19.TabIndex = 471
		Me.Label19.Tag = ""
		Me.Label19.Text = "Hz"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'r63StBis
		Me.r63StBis.BackColor = System.Drawing.Color.White
		Me.r63StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r63StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r63StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r63StBis.Location = New System.Drawing.Point(124, 99)
		Me.r63StBis.Name = "r63StBis"
		Me.r63StBis.Size = New System.Drawing.Size(30, 18)
		Me.r63StBis.TabIndex = 457
		Me.r63StBis.Tag = ""
		Me.r63StBis.Text = "0"
		Me.r63StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r125StBis
		Me.r125StBis.BackColor = System.Drawing.Color.White
		Me.r125StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r125StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r125StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r125StBis.Location = New System.Drawing.Point(151, 99)
		Me.r125StBis.Name = "r125StBis"
		Me.r125StBis.Size = New System.Drawing.Size(30, 18)
		Me.r125StBis.TabIndex = 455
		Me.r125StBis.Tag = ""
		Me.r125StBis.Text = "0"
		Me.r125StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r250StBis
		Me.r250StBis.BackColor = System.Drawing.Color.White
		Me.r250StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r250StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r250StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r250StBis.Location = New System.Drawing.Point(178, 99)
		Me.r250StBis.Name = "r250StBis"
		Me.r250StBis.Size = New System.Drawing.Size(30, 18)
		Me.r250StBis.TabIndex = 456
		Me.r250StBis.Tag = ""
		Me.r250StBis.Text = "0"
		Me.r250StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r500StBis
		Me.r500StBis.BackColor = System.Drawing.Color.White
		Me.r500StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r500StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r500StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r500StBis.Location = New System.Drawing.Point(205, 99)
		Me.r500StBis.Name = "r500StBis"
		Me.r500StBis.Size = New System.Drawing.Size(30, 18)
		Me.r500StBis.TabIndex = 458
		Me.r500StBis.Tag = ""
		Me.r500StBis.Text = "0"
		Me.r500StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r1000StBis
		Me.r1000StBis.BackColor = System.Drawing.Color.White
		Me.r1000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r1000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r1000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r1000StBis.Location = New System.Drawing.Point(232, 99)
		Me.r1000StBis.Name = "r1000StBis"
		Me.r1000StBis.Size = New System.Drawing.Size(30, 18)
		Me.r1000StBis.TabIndex = 459
		Me.r1000StBis.Tag = ""
		Me.r1000StBis.Text = "0"
		Me.r1000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r2000StBis
		Me.r2000StBis.BackColor = System.Drawing.Color.White
		Me.r2000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r2000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r2000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r2000StBis.Location = New System.Drawing.Point(260, 99)
		Me.r2000StBis.Name = "r2000StBis"
		Me.r2000StBis.Size = New System.Drawing.Size(30, 18)
		Me.r2000StBis.TabIndex = 460
		Me.r2000StBis.Tag = ""
		Me.r2000StBis.Text = "0"
		Me.r2000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r4000StBis
		Me.r4000StBis.BackColor = System.Drawing.Color.White
		Me.r4000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r4000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r4000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r4000StBis.Location = New System.Drawing.Point(287, 99)
		Me.r4000StBis.Name = "r4000StBis"
		Me.r4000StBis.Size = New System.Drawing.Size(30, 18)
		Me.r4000StBis.TabIndex = 461
		Me.r4000StBis.Tag = ""
		Me.r4000StBis.Text = "0"
		Me.r4000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r8000StBis
		Me.r8000StBis.BackColor = System.Drawing.Color.White
		Me.r8000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r8000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r8000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r8000StBis.Location = New System.Drawing.Point(314, 99)
		Me.r8000StBis.Name = "r8000StBis"
		Me.r8000StBis.Size = New System.Drawing.Size(30, 18)
		Me.r8000StBis.TabIndex = 462
		Me.r8000StBis.Tag = ""
		Me.r8000StBis.Text = "0"
		Me.r8000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rLPStBis
		Me.rLPStBis.BackColor = System.Drawing.Color.Transparent
		Me.rLPStBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rLPStBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rLPStBis.ForeColor = System.Drawing.Color.DimGray
		Me.rLPStBis.Location = New System.Drawing.Point(396, 99)
		Me.rLPStBis.Name = "rLPStBis"
		Me.rLPStBis.Size = New System.Drawing.Size(37, 18)
		Me.rLPStBis.TabIndex = 416
		Me.rLPStBis.Text = "0"
		Me.rLPStBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rAPTbis
		Me.rAPTbis.BackColor = System.Drawing.Color.Transparent
		Me.rAPTbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rAPTbis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rAPTbis.ForeColor = System.Drawing.Color.DimGray
		Me.rAPTbis.Location = New System.Drawing.Point(119, 42)
		Me.rAPTbis.Name = "rAPTbis"
		Me.rAPTbis.Size = New System.Drawing.Size(51, 15)
		Me.rAPTbis.TabIndex = 415
		Me.rAPTbis.Text = "0"
		Me.rAPTbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label20
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label20.Location = New System.Drawing.Point(56, 42)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(57, 15)
		Me.Label20.TabIndex = 414
		Me.Label20.Tag = "12"
		Me.Label20.Text = "Δpt"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label21
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label21.Location = New System.Drawing.Point(35, 116)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(61, 18)
		Me.Label21.TabIndex = 413
		Me.Label21.Tag = "12"
		Me.Label21.Text = "Lw (ab)"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label22
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label22.Location = New System.Drawing.Point(42, 99)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(54, 18)
		Me.Label22.TabIndex = 412
		Me.Label22.Tag = "12"
		Me.Label22.Text = "Lw (st)"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label23
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label23.Location = New System.Drawing.Point(175, 42)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(36, 15)
		Me.Label23.TabIndex = 411
		Me.Label23.Tag = "12"
		Me.Label23.Text = "Pa"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label24
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label24.Location = New System.Drawing.Point(435, 116)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(39, 18)
		Me.Label24.TabIndex = 409
		Me.Label24.Tag = "12"
		Me.Label24.Text = "dB(A)"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label25
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label25.Location = New System.Drawing.Point(369, 22)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(36, 15)
		Me.Label25.TabIndex = 408
		Me.Label25.Tag = "12"
		Me.Label25.Text = "m/s"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label26
		Me.Label26.BackColor = System.Drawing.Color.Transparent
		Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label26.Location = New System.Drawing.Point(175, 22)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(36, 15)
		Me.Label26.TabIndex = 406
		Me.Label26.Tag = "12"
		Me.Label26.Text = "m³/h"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label27
		Me.Label27.BackColor = System.Drawing.Color.Transparent
		Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label27.Location = New System.Drawing.Point(252, 22)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(57, 15)
		Me.Label27.TabIndex = 350
		Me.Label27.Tag = "12"
		Me.Label27.Text = "vk"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rVSbis
		Me.rVSbis.BackColor = System.Drawing.Color.Transparent
		Me.rVSbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rVSbis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rVSbis.ForeColor = System.Drawing.Color.DimGray
		Me.rVSbis.Location = New System.Drawing.Point(313, 22)
		Me.rVSbis.Name = "rVSbis"
		Me.rVSbis.Size = New System.Drawing.Size(51, 15)
		Me.rVSbis.TabIndex = 352
		Me.rVSbis.Text = "0"
		Me.rVSbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label28
		Me.Label28.BackColor = System.Drawing.Color.Transparent
		Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label28.Location = New System.Drawing.Point(56, 22)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(57, 15)
		Me.Label28.TabIndex = 344
		Me.Label28.Tag = "12"
		Me.Label28.Text = "V"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rVZUbis
		Me.rVZUbis.BackColor = System.Drawing.Color.Transparent
		Me.rVZUbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rVZUbis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rVZUbis.ForeColor = System.Drawing.Color.DimGray
		Me.rVZUbis.Location = New System.Drawing.Point(119, 22)
		Me.rVZUbis.Name = "rVZUbis"
		Me.rVZUbis.Size = New System.Drawing.Size(51, 15)
		Me.rVZUbis.TabIndex = 346
		Me.rVZUbis.Text = "0"
		Me.rVZUbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'pnMaximo
		Me.pnMaximo.BackColor = System.Drawing.Color.White
		Me.pnMaximo.borde = True
		Me.pnMaximo.colorBelvovia = True
		Me.pnMaximo.Controls.Add(Me.Label8)
		Me.pnMaximo.Controls.Add(Me.Label29)
		Me.pnMaximo.Controls.Add(Me.Label30)
		Me.pnMaximo.Controls.Add(Me.lblAtenuacion)
		Me.pnMaximo.Controls.Add(Me.Lpa)
		Me.pnMaximo.Controls.Add(Me.rLWAAb)
		Me.pnMaximo.Controls.Add(Me.rLWASt)
		Me.pnMaximo.Controls.Add(Me.r63Ab)
		Me.pnMaximo.Controls.Add(Me.r125Ab)
		Me.pnMaximo.Controls.Add(Me.r250Ab)
		Me.pnMaximo.Controls.Add(Me.r500Ab)
		Me.pnMaximo.Controls.Add(Me.r1000Ab)
		Me.pnMaximo.Controls.Add(Me.r2000Ab)
		Me.pnMaximo.Controls.Add(Me.r4000Ab)
		Me.pnMaximo.Controls.Add(Me.r8000Ab)
		Me.pnMaximo.Controls.Add(Me.rLPAb)
		Me.pnMaximo.Controls.Add(Me.Label76)
		Me.pnMaximo.Controls.Add(Me.Label77)
		Me.pnMaximo.Controls.Add(Me.Label78)
		Me.pnMaximo.Controls.Add(Me.Label79)
		Me.pnMaximo.Controls.Add(Me.Label80)
		Me.pnMaximo.Controls.Add(Me.Label81)
		Me.pnMaximo.Controls.Add(Me.Label82)
		Me.pnMaximo.Controls.Add(Me.Label83)
		Me.pnMaximo.Controls.Add(Me.Label84)
		Me.pnMaximo.Controls.Add(Me.Label85)
		Me.pnMaximo.Controls.Add(Me.r63St)
		Me.pnMaximo.Controls.Add(Me.r125St)
		Me.pnMaximo.Controls.Add(Me.r250St)
		Me.pnMaximo.Controls.Add(Me.r500St)
		Me.pnMaximo.Controls.Add(Me.r1000St)
		Me.pnMaximo.Controls.Add(Me.r2000St)
		Me.pnMaximo.Controls.Add(Me.r4000St)
		Me.pnMaximo.Controls.Add(Me.r8000St)
		Me.pnMaximo.Controls.Add(Me.rLPSt)
		Me.pnMaximo.Controls.Add(Me.rAPT)
		Me.pnMaximo.Controls.Add(Me.Label96)
		Me.pnMaximo.Controls.Add(Me.Label97)
		Me.pnMaximo.Controls.Add(Me.Label98)
		Me.pnMaximo.Controls.Add(Me.Label99)
		Me.pnMaximo.Controls.Add(Me.Label100)
		Me.pnMaximo.Controls.Add(Me.Label101)
		Me.pnMaximo.Controls.Add(Me.Label102)
		Me.pnMaximo.Controls.Add(Me.Label92)
		Me.pnMaximo.Controls.Add(Me.rVS)
		Me.pnMaximo.Controls.Add(Me.Label90)
		Me.pnMaximo.Controls.Add(Me.rVZU)
		Me.pnMaximo.donde = CType(1, belvovia.controles.orientacion)
		Me.pnMaximo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnMaximo.lin = 9
		Me.pnMaximo.Location = New System.Drawing.Point(494, 113)
		Me.pnMaximo.Name = "pnMaximo"
		Me.pnMaximo.Size = New System.Drawing.Size(488, 174)
		Me.pnMaximo.TabIndex = 556
		Me.pnMaximo.tamano = CType(2, belvovia.controles.tamano)
		Me.pnMaximo.titulo = "Max"
		'Label8
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label8.Location = New System.Drawing.Point(350, 81)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(38, 18)
		Me.Label8.TabIndex = 500
		Me.Label8.Tag = "12"
		Me.Label8.Text = "Lwa"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label29
		Me.Label29.BackColor = System.Drawing.Color.Transparent
		Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label29.Location = New System.Drawing.Point(436, 99)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(39, 18)
		Me.Label29.TabIndex = 498
		Me.Label29.Tag = "12"
		Me.Label29.Text = "dB(A)"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label30
		Me.Label30.BackColor = System.Drawing.Color.Transparent
		Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label30.Location = New System.Drawing.Point(99, 116)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(21, 18)
		Me.Label30.TabIndex = 497
		Me.Label30.Tag = "12"
		Me.Label30.Text = "dB"
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'lblAtenuacion
		Me.lblAtenuacion.BackColor = System.Drawing.Color.Transparent
		Me.lblAtenuacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblAtenuacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAtenuacion.ForeColor = System.Drawing.Color.DimGray
		Me.lblAtenuacion.Location = New System.Drawing.Point(125, 137)
		Me.lblAtenuacion.Name = "lblAtenuacion"
		Me.lblAtenuacion.Size = New System.Drawing.Size(350, 18)
		Me.lblAtenuacion.TabIndex = 496
		Me.lblAtenuacion.Text = "(Atenuacion segun VDI2081)"
		Me.lblAtenuacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Lpa
		Me.Lpa.BackColor = System.Drawing.Color.Transparent
		Me.Lpa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Lpa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lpa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Lpa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Lpa.Location = New System.Drawing.Point(393, 81)
		Me.Lpa.Name = "Lpa"
		Me.Lpa.Size = New System.Drawing.Size(37, 18)
		Me.Lpa.TabIndex = 495
		Me.Lpa.Tag = "12"
		Me.Lpa.Text = "Lpa"
		Me.Lpa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rLWAAb
		Me.rLWAAb.BackColor = System.Drawing.Color.Transparent
		Me.rLWAAb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rLWAAb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rLWAAb.ForeColor = System.Drawing.Color.DimGray
		Me.rLWAAb.Location = New System.Drawing.Point(357, 117)
		Me.rLWAAb.Name = "rLWAAb"
		Me.rLWAAb.Size = New System.Drawing.Size(31, 18)
		Me.rLWAAb.TabIndex = 494
		Me.rLWAAb.Text = "0"
		Me.rLWAAb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rLWASt
		Me.rLWASt.BackColor = System.Drawing.Color.Transparent
		Me.rLWASt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rLWASt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rLWASt.ForeColor = System.Drawing.Color.DimGray
		Me.rLWASt.Location = New System.Drawing.Point(357, 100)
		Me.rLWASt.Name = "rLWASt"
		Me.rLWASt.Size = New System.Drawing.Size(31, 18)
		Me.rLWASt.TabIndex = 493
		Me.rLWASt.Text = "0"
		Me.rLWASt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r63Ab
		Me.r63Ab.BackColor = System.Drawing.Color.White
		Me.r63Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r63Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r63Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r63Ab.Location = New System.Drawing.Point(124, 116)
		Me.r63Ab.Name = "r63Ab"
		Me.r63Ab.Size = New System.Drawing.Size(30, 18)
		Me.r63Ab.TabIndex = 477
		Me.r63Ab.Tag = ""
		Me.r63Ab.Text = "0"
		Me.r63Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r125Ab
		Me.r125Ab.BackColor = System.Drawing.Color.White
		Me.r125Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r125Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r125Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r125Ab.Location = New System.Drawing.Point(151, 116)
		Me.r125Ab.Name = "r125Ab"
		Me.r125Ab.Size = New System.Drawing.Size(30, 18)
		Me.r125Ab.TabIndex = 475
		Me.r125Ab.Tag = ""
		Me.r125Ab.Text = "0"
		Me.r125Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r250Ab
		Me.r250Ab.BackColor = System.Drawing.Color.White
		Me.r250Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r250Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r250Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r250Ab.Location = New System.Drawing.Point(178, 116)
		Me.r250Ab.Name = "r250Ab"
		Me.r250Ab.Size = New System.Drawing.Size(30, 18)
		Me.r250Ab.TabIndex = 476
		Me.r250Ab.Tag = ""
		Me.r250Ab.Text = "0"
		Me.r250Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r500Ab
		Me.r500Ab.BackColor = System.Drawing.Color.White
		Me.r500Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r500Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r500Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r500Ab.Location = New System.Drawing.Point(205, 116)
		Me.r500Ab.Name = "r500Ab"
		Me.r500Ab.Size = New System.Drawing.Size(30, 18)
		Me.r500Ab.TabIndex = 478
		Me.r500Ab.Tag = ""
		Me.r500Ab.Text = "0"
		Me.r500Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r1000Ab
		Me.r1000Ab.BackColor = System.Drawing.Color.White
		Me.r1000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r1000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r1000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r1000Ab.Location = New System.Drawing.Point(232, 116)
		Me.r1000Ab.Name = "r1000Ab"
		Me.r1000Ab.Size = New System.Drawing.Size(30, 18)
		Me.r1000Ab.TabIndex = 479
		Me.r1000Ab.Tag = ""
		Me.r1000Ab.Text = "0"
		Me.r1000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r2000Ab
		Me.r2000Ab.BackColor = System.Drawing.Color.White
		Me.r2000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r2000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r2000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r2000Ab.Location = New System.Drawing.Point(260, 116)
		Me.r2000Ab.Name = "r2000Ab"
		Me.r2000Ab.Size = New System.Drawing.Size(30, 18)
		Me.r2000Ab.TabIndex = 480
		Me.r2000Ab.Tag = ""
		Me.r2000Ab.Text = "0"
		Me.r2000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r4000Ab
		Me.r4000Ab.BackColor = System.Drawing.Color.White
		Me.r4000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r4000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r4000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r4000Ab.Location = New System.Drawing.Point(287, 116)
		Me.r4000Ab.Name = "r4000Ab"
		Me.r4000Ab.Size = New System.Drawing.Size(30, 18)
		Me.r4000Ab.TabIndex = 481
		Me.r4000Ab.Tag = ""
		Me.r4000Ab.Text = "0"
		Me.r4000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r8000Ab
		Me.r8000Ab.BackColor = System.Drawing.Color.White
		Me.r8000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r8000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r8000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r8000Ab.Location = New System.Drawing.Point(314, 116)
		Me.r8000Ab.Name = "r8000Ab"
		Me.r8000Ab.Size = New System.Drawing.Size(30, 18)
		Me.r8000Ab.TabIndex = 482
		Me.r8000Ab.Tag = ""
		Me.r8000Ab.Text = "0"
		Me.r8000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rLPAb
		Me.rLPAb.BackColor = System.Drawing.Color.Transparent
		Me.rLPAb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rLPAb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rLPAb.ForeColor = System.Drawing.Color.DimGray
		Me.rLPAb.Location = New System.Drawing.Point(393, 116)
		Me.rLPAb.Name = "rLPAb"
		Me.rLPAb.Size = New System.Drawing.Size(37, 18)
		Me.rLPAb.TabIndex = 474
		Me.rLPAb.Text = "0"
		Me.rLPAb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label76
		Me.Label76.BackColor = System.Drawing.Color.Transparent
		Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label76.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label76.Location = New System.Drawing.Point(99, 99)
		Me.Label76.Name = "Label76"
		Me.Label76.Size = New System.Drawing.Size(21, 18)
		Me.Label76.TabIndex = 472
		Me.Label76.Tag = "12"
		Me.Label76.Text = "dB"
		Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label77
		Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label77.ForeColor = System.Drawing.Color.White
		Me.Label77.Location = New System.Drawing.Point(151, 82)
		Me.Label77.Name = "Label77"
		Me.Label77.Size = New System.Drawing.Size(30, 18)
		Me.Label77.TabIndex = 465
		Me.Label77.Tag = "12"
		Me.Label77.Text = "125"
		Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label78
		Me.Label78.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label78.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label78.ForeColor = System.Drawing.Color.White
		Me.Label78.Location = New System.Drawing.Point(205, 82)
		Me.Label78.Name = "Label78"
		Me.Label78.Size = New System.Drawing.Size(30, 18)
		Me.Label78.TabIndex = 466
		Me.Label78.Tag = "12"
		Me.Label78.Text = "500"
		Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label79
		Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label79.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label79.ForeColor = System.Drawing.Color.White
		Me.Label79.Location = New System.Drawing.Point(178, 82)
		Me.Label79.Name = "Label79"
		Me.Label79.Size = New System.Drawing.Size(30, 18)
		Me.Label79.TabIndex = 464
		Me.Label79.Tag = "12"
		Me.Label79.Text = "250"
		Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label80
		Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label80.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label80.ForeColor = System.Drawing.Color.White
		Me.Label80.Location = New System.Drawing.Point(314, 82)
		Me.Label80.Name = "Label80"
		Me.Label80.Size = New System.Drawing.Size(30, 18)
		Me.Label80.TabIndex = 470
		Me.Label80.Tag = "12"
		Me.Label80.Text = "8k"
		Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label81
		Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label81.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label81.ForeColor = System.Drawing.Color.White
		Me.Label81.Location = New System.Drawing.Point(287, 82)
		Me.Label81.Name = "Label81"
		Me.Label81.Size = New System.Drawing.Size(30, 18)
		Me.Label81.TabIndex = 469
		Me.Label81.Tag = "12"
		Me.Label81.Text = "4k"
		Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label82
		Me.Label82.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label82.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label82.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label82.ForeColor = System.Drawing.Color.White
		Me.Label82.Location = New System.Drawing.Point(260, 82)
		Me.Label82.Name = "Label82"
		Me.Label82.Size = New System.Drawing.Size(30, 18)
		Me.Label82.TabIndex = 468
		Me.Label82.Tag = "12"
		Me.Label82.Text = "2k"
		Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label83
		Me.Label83.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label83.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label83.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label83.ForeColor = System.Drawing.Color.White
		Me.Label83.Location = New System.Drawing.Point(232, 82)
		Me.Label83.Name = "Label83"
		Me.Label83.Size = New System.Drawing.Size(30, 18)
		Me.Label83.TabIndex = 467
		Me.Label83.Tag = "12"
		Me.Label83.Text = "1k"
		Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label84
		Me.Label84.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label84.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label84.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label84.ForeColor = System.Drawing.Color.White
		Me.Label84.Location = New System.Drawing.Point(124, 82)
		Me.Label84.Name = "Label84"
		Me.Label84.Size = New System.Drawing.Size(30, 18)
		Me.Label84.TabIndex = 463
		Me.Label84.Tag = "12"
		Me.Label84.Text = "63"
		Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label85
		Me.Label85.BackColor = System.Drawing.Color.Transparent
		Me.Label85.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label85.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label85.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label85.Location = New System.Drawing.Point(99, 82)
		Me.Label85.Name = "Label85"
		Me.Label85.Size = New System.Drawing.Size(21, 18)
		Me.Label85.TabIndex = 471
		Me.Label85.Tag = ""
		Me.Label85.Text = "Hz"
		Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'r63St
		Me.r63St.BackColor = System.Drawing.Color.White
		Me.r63St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r63St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r63St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r63St.Location = New System.Drawing.Point(124, 99)
		Me.r63St.Name = "r63St"
		Me.r63St.Size = New System.Drawing.Size(30, 18)
		Me.r63St.TabIndex = 457
		Me.r63St.Tag = ""
		Me.r63St.Text = "0"
		Me.r63St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r125St
		Me.r125St.BackColor = System.Drawing.Color.White
		Me.r125St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r125St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r125St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r125St.Location = New System.Drawing.Point(151, 99)
		Me.r125St.Name = "r125St"
		Me.r125St.Size = New System.Drawing.Size(30, 18)
		Me.r125St.TabIndex = 455
		Me.r125St.Tag = ""
		Me.r125St.Text = "0"
		Me.r125St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r250St
		Me.r250St.BackColor = System.Drawing.Color.White
		Me.r250St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r250St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r250St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r250St.Location = New System.Drawing.Point(178, 99)
		Me.r250St.Name = "r250St"
		Me.r250St.Size = New System.Drawing.Size(30, 18)
		Me.r250St.TabIndex = 456
		Me.r250St.Tag = ""
		Me.r250St.Text = "0"
		Me.r250St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r500St
		Me.r500St.BackColor = System.Drawing.Color.White
		Me.r500St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r500St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r500St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r500St.Location = New System.Drawing.Point(205, 99)
		Me.r500St.Name = "r500St"
		Me.r500St.Size = New System.Drawing.Size(30, 18)
		Me.r500St.TabIndex = 458
		Me.r500St.Tag = ""
		Me.r500St.Text = "0"
		Me.r500St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r1000St
		Me.r1000St.BackColor = System.Drawing.Color.White
		Me.r1000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r1000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r1000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r1000St.Location = New System.Drawing.Point(232, 99)
		Me.r1000St.Name = "r1000St"
		Me.r1000St.Size = New System.Drawing.Size(30, 18)
		Me.r1000St.TabIndex = 459
		Me.r1000St.Tag = ""
		Me.r1000St.Text = "0"
		Me.r1000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r2000St
		Me.r2000St.BackColor = System.Drawing.Color.White
		Me.r2000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r2000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r2000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r2000St.Location = New System.Drawing.Point(260, 99)
		Me.r2000St.Name = "r2000St"
		Me.r2000St.Size = New System.Drawing.Size(30, 18)
		Me.r2000St.TabIndex = 460
		Me.r2000St.Tag = ""
		Me.r2000St.Text = "0"
		Me.r2000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r4000St
		Me.r4000St.BackColor = System.Drawing.Color.White
		Me.r4000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r4000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r4000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r4000St.Location = New System.Drawing.Point(287, 99)
		Me.r4000St.Name = "r4000St"
		Me.r4000St.Size = New System.Drawing.Size(30, 18)
		Me.r4000St.TabIndex = 461
		Me.r4000St.Tag = ""
		Me.r4000St.Text = "0"
		Me.r4000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'r8000St
		Me.r8000St.BackColor = System.Drawing.Color.White
		Me.r8000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.r8000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.r8000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.r8000St.Location = New System.Drawing.Point(314, 99)
		Me.r8000St.Name = "r8000St"
		Me.r8000St.Size = New System.Drawing.Size(30, 18)
		Me.r8000St.TabIndex = 462
		Me.r8000St.Tag = ""
		Me.r8000St.Text = "0"
		Me.r8000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rLPSt
		Me.rLPSt.BackColor = System.Drawing.Color.Transparent
		Me.rLPSt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rLPSt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rLPSt.ForeColor = System.Drawing.Color.DimGray
		Me.rLPSt.Location = New System.Drawing.Point(393, 99)
		Me.rLPSt.Name = "rLPSt"
		Me.rLPSt.Size = New System.Drawing.Size(37, 18)
		Me.rLPSt.TabIndex = 416
		Me.rLPSt.Text = "0"
		Me.rLPSt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rAPT
		Me.rAPT.BackColor = System.Drawing.Color.Transparent
		Me.rAPT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rAPT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rAPT.ForeColor = System.Drawing.Color.DimGray
		Me.rAPT.Location = New System.Drawing.Point(119, 42)
		Me.rAPT.Name = "rAPT"
		Me.rAPT.Size = New System.Drawing.Size(51, 15)
		Me.rAPT.TabIndex = 415
		Me.rAPT.Text = "0"
		Me.rAPT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label96
		Me.Label96.BackColor = System.Drawing.Color.Transparent
		Me.Label96.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label96.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label96.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label96.Location = New System.Drawing.Point(56, 42)
		Me.Label96.Name = "Label96"
		Me.Label96.Size = New System.Drawing.Size(57, 15)
		Me.Label96.TabIndex = 414
		Me.Label96.Tag = "12"
		Me.Label96.Text = "Δpt"
		Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label97
		Me.Label97.BackColor = System.Drawing.Color.Transparent
		Me.Label97.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label97.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label97.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label97.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label97.Location = New System.Drawing.Point(35, 116)
		Me.Label97.Name = "Label97"
		Me.Label97.Size = New System.Drawing.Size(61, 18)
		Me.Label97.TabIndex = 413
		Me.Label97.Tag = "12"
		Me.Label97.Text = "Lw (ab)"
		Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label98
		Me.Label98.BackColor = System.Drawing.Color.Transparent
		Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label98.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label98.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label98.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label98.Location = New System.Drawing.Point(42, 99)
		Me.Label98.Name = "Label98"
		Me.Label98.Size = New System.Drawing.Size(54, 18)
		Me.Label98.TabIndex = 412
		Me.Label98.Tag = "12"
		Me.Label98.Text = "Lw (st)"
		Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label99
		Me.Label99.BackColor = System.Drawing.Color.Transparent
		Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label99.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label99.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label99.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label99.Location = New System.Drawing.Point(175, 42)
		Me.Label99.Name = "Label99"
		Me.Label99.Size = New System.Drawing.Size(36, 15)
		Me.Label99.TabIndex = 411
		Me.Label99.Tag = "12"
		Me.Label99.Text = "Pa"
		Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label100
		Me.Label100.BackColor = System.Drawing.Color.Transparent
		Me.Label100.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label100.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label100.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label100.Location = New System.Drawing.Point(436, 116)
		Me.Label100.Name = "Label100"
		Me.Label100.Size = New System.Drawing.Size(39, 18)
		Me.Label100.TabIndex = 409
		Me.Label100.Tag = "12"
		Me.Label100.Text = "dB(A)"
		Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label101
		Me.Label101.BackColor = System.Drawing.Color.Transparent
		Me.Label101.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label101.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label101.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label101.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label101.Location = New System.Drawing.Point(369, 22)
		Me.Label101.Name = "Label101"
		Me.Label101.Size = New System.Drawing.Size(36, 15)
		Me.Label101.TabIndex = 408
		Me.Label101.Tag = "12"
		Me.Label101.Text = "m/s"
		Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label102
		Me.Label102.BackColor = System.Drawing.Color.Transparent
		Me.Label102.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label102.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label102.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label102.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label102.Location = New System.Drawing.Point(175, 22)
		Me.Label102.Name = "Label102"
		Me.Label102.Size = New System.Drawing.Size(36, 15)
		Me.Label102.TabIndex = 406
		Me.Label102.Tag = "12"
		Me.Label102.Text = "m³/h"
		Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label92
		Me.Label92.BackColor = System.Drawing.Color.Transparent
		Me.Label92.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label92.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label92.Location = New System.Drawing.Point(252, 22)
		Me.Label92.Name = "Label92"
		Me.Label92.Size = New System.Drawing.Size(57, 15)
		Me.Label92.TabIndex = 350
		Me.Label92.Tag = "12"
		Me.Label92.Text = "vk"
		Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rVS
		Me.rVS.BackColor = System.Drawing.Color.Transparent
		Me.rVS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rVS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rVS.ForeColor = System.Drawing.Color.DimGray
		Me.rVS.Location = New System.Drawing.Point(313, 22)
		Me.rVS.Name = "rVS"
		Me.rVS.Size = New System.Drawing.Size(51, 15)
		Me.rVS.TabIndex = 352
		Me.rVS.Text = "0"
		Me.rVS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label90
		Me.Label90.BackColor = System.Drawing.Color.Transparent
		Me.Label90.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label90.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label90.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.Label90.Location = New System.Drawing.Point(56, 22)
		Me.Label90.Name = "Label90"
		Me.Label90.Size = New System.Drawing.Size(57, 15)
		Me.Label90.TabIndex = 344
		Me.Label90.Tag = "12"
		Me.Label90.Text = "V"
		Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'rVZU
		Me.rVZU.BackColor = System.Drawing.Color.Transparent
		Me.rVZU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rVZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rVZU.ForeColor = System.Drawing.Color.DimGray
		Me.rVZU.Location = New System.Drawing.Point(119, 22)
		Me.rVZU.Name = "rVZU"
		Me.rVZU.Size = New System.Drawing.Size(51, 15)
		Me.rVZU.TabIndex = 346
		Me.rVZU.Text = "0"
		Me.rVZU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'pnLim
		Me.pnLim.BackColor = System.Drawing.Color.White
		Me.pnLim.borde = True
		Me.pnLim.colorBelvovia = True
		Me.pnLim.Controls.Add(Me.pnEIK)
		Me.pnLim.Controls.Add(Me.Label3)
		Me.pnLim.Controls.Add(Me.Label2)
		Me.pnLim.Controls.Add(Me.lblVZUmin)
		Me.pnLim.Controls.Add(Me.lblVZUmax)
		Me.pnLim.Controls.Add(Me.lblIntervalo)
		Me.pnLim.Controls.Add(Me.txtVZUmin)
		Me.pnLim.Controls.Add(Me.txtVZUMax)
		Me.pnLim.donde = CType(1, belvovia.controles.orientacion)
		Me.pnLim.Location = New System.Drawing.Point(5, 6)
		Me.pnLim.Name = "pnLim"
		Me.pnLim.Size = New System.Drawing.Size(972, 102)
		Me.pnLim.TabIndex = 419
		Me.pnLim.tamano = CType(0, belvovia.controles.tamano)
		Me.pnLim.titulo = ""
		'pnEIK
		Me.pnEIK.Controls.Add(Me.lblEK)
		Me.pnEIK.Controls.Add(Me.Label4)
		Me.pnEIK.Controls.Add(Me.txtTPmax)
		Me.pnEIK.Controls.Add(Me.lblTPmin_r)
		Me.pnEIK.Controls.Add(Me.txtTPmin)
		Me.pnEIK.Controls.Add(Me.txtCNmin)
		Me.pnEIK.Controls.Add(Me.lblCNom)
		Me.pnEIK.Controls.Add(Me.txtCNmax)
		Me.pnEIK.Controls.Add(Me.Label35)
		Me.pnEIK.Controls.Add(Me.Label33)
		Me.pnEIK.Controls.Add(Me.txtCN12)
		Me.pnEIK.Controls.Add(Me.txtEK)
		Me.pnEIK.Controls.Add(Me.Label31)
		Me.pnEIK.Controls.Add(Me.lblTPmin_rr)
		Me.pnEIK.Controls.Add(Me.lblTPmax)
		Me.pnEIK.Controls.Add(Me.lblTPmin)
		Me.pnEIK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnEIK.Location = New System.Drawing.Point(43, 4)
		Me.pnEIK.Name = "pnEIK"
		Me.pnEIK.Size = New System.Drawing.Size(443, 91)
		Me.pnEIK.TabIndex = 553
		Me.pnEIK.Visible = False
		'lblEK
		Me.lblEK.BackColor = System.Drawing.Color.Transparent
		Me.lblEK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblEK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEK.ForeColor = System.Drawing.Color.DarkOrange
		Me.lblEK.Location = New System.Drawing.Point(4, 7)
		Me.lblEK.Name = "lblEK"
		Me.lblEK.Size = New System.Drawing.Size(32, 14)
		Me.lblEK.TabIndex = 537
		Me.lblEK.Tag = "12"
		Me.lblEK.Text = "EK"
		Me.lblEK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label4
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label4.Location = New System.Drawing.Point(210, 53)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(36, 14)
		Me.Label4.TabIndex = 552
		Me.Label4.Tag = "12"
		Me.Label4.Text = "m³/h"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'txtTPmax
		Me.txtTPmax.BackColor = System.Drawing.Color.White
		Me.txtTPmax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtTPmax.Location = New System.Drawing.Point(247, 53)
		Me.txtTPmax.Name = "txtTPmax"
		Me.txtTPmax.Size = New System.Drawing.Size(29, 14)
		Me.txtTPmax.TabIndex = 535
		Me.txtTPmax.Tag = ""
		Me.txtTPmax.Text = "0"
		Me.txtTPmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblTPmin_r
		Me.lblTPmin_r.BackColor = System.Drawing.Color.Transparent
		Me.lblTPmin_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblTPmin_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTPmin_r.ForeColor = System.Drawing.Color.DarkOrange
		Me.lblTPmin_r.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblTPmin_r.Location = New System.Drawing.Point(210, 30)
		Me.lblTPmin_r.Name = "lblTPmin_r"
		Me.lblTPmin_r.Size = New System.Drawing.Size(36, 14)
		Me.lblTPmin_r.TabIndex = 551
		Me.lblTPmin_r.Tag = "12"
		Me.lblTPmin_r.Text = "m³/h"
		Me.lblTPmin_r.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'txtTPmin
		Me.txtTPmin.BackColor = System.Drawing.Color.White
		Me.txtTPmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtTPmin.Location = New System.Drawing.Point(247, 30)
		Me.txtTPmin.Name = "txtTPmin"
		Me.txtTPmin.Size = New System.Drawing.Size(29, 14)
		Me.txtTPmin.TabIndex = 534
		Me.txtTPmin.Tag = ""
		Me.txtTPmin.Text = "0"
		Me.txtTPmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'txtCNmin
		Me.txtCNmin.BackColor = System.Drawing.Color.White
		Me.txtCNmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCNmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtCNmin.Location = New System.Drawing.Point(154, 30)
		Me.txtCNmin.Name = "txtCNmin"
		Me.txtCNmin.Size = New System.Drawing.Size(56, 14)
		Me.txtCNmin.TabIndex = 550
		Me.txtCNmin.Tag = ""
		Me.txtCNmin.Text = "0"
		Me.txtCNmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblCNom
		Me.lblCNom.BackColor = System.Drawing.Color.Transparent
		Me.lblCNom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblCNom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCNom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblCNom.Location = New System.Drawing.Point(95, 7)
		Me.lblCNom.Name = "lblCNom"
		Me.lblCNom.Size = New System.Drawing.Size(58, 14)
		Me.lblCNom.TabIndex = 530
		Me.lblCNom.Tag = "12"
		Me.lblCNom.Text = "Vnenn"
		Me.lblCNom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'txtCNmax
		Me.txtCNmax.BackColor = System.Drawing.Color.White
		Me.txtCNmax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCNmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtCNmax.Location = New System.Drawing.Point(154, 53)
		Me.txtCNmax.Name = "txtCNmax"
		Me.txtCNmax.Size = New System.Drawing.Size(56, 14)
		Me.txtCNmax.TabIndex = 549
		Me.txtCNmax.Tag = ""
		Me.txtCNmax.Text = "0"
		Me.txtCNmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label35
		Me.Label35.BackColor = System.Drawing.Color.Transparent
		Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label35.Location = New System.Drawing.Point(210, 7)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(46, 14)
		Me.Label35.TabIndex = 536
		Me.Label35.Tag = "12"
		Me.Label35.Text = "m³/h"
		Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label33
		Me.Label33.BackColor = System.Drawing.Color.Transparent
		Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label33.Location = New System.Drawing.Point(63, 7)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(39, 14)
		Me.Label33.TabIndex = 539
		Me.Label33.Tag = "12"
		Me.Label33.Text = "m/s"
		Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'txtCN12
		Me.txtCN12.BackColor = System.Drawing.Color.White
		Me.txtCN12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCN12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtCN12.Location = New System.Drawing.Point(162, 7)
		Me.txtCN12.Name = "txtCN12"
		Me.txtCN12.Size = New System.Drawing.Size(48, 14)
		Me.txtCN12.TabIndex = 533
		Me.txtCN12.Tag = ""
		Me.txtCN12.Text = "0"
		Me.txtCN12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'txtEK
		Me.txtEK.BackColor = System.Drawing.Color.Transparent
		Me.txtEK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.txtEK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtEK.Location = New System.Drawing.Point(36, 7)
		Me.txtEK.Name = "txtEK"
		Me.txtEK.Size = New System.Drawing.Size(26, 14)
		Me.txtEK.TabIndex = 538
		Me.txtEK.Tag = "12"
		Me.txtEK.Text = "12"
		Me.txtEK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label31
		Me.Label31.BackColor = System.Drawing.Color.Transparent
		Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label31.Location = New System.Drawing.Point(290, 53)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(74, 14)
		Me.Label31.TabIndex = 541
		Me.Label31.Tag = "12"
		Me.Label31.Text = "% Max"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'lblTPmin_rr
		Me.lblTPmin_rr.BackColor = System.Drawing.Color.Transparent
		Me.lblTPmin_rr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblTPmin_rr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTPmin_rr.ForeColor = System.Drawing.Color.DarkOrange
		Me.lblTPmin_rr.Location = New System.Drawing.Point(290, 30)
		Me.lblTPmin_rr.Name = "lblTPmin_rr"
		Me.lblTPmin_rr.Size = New System.Drawing.Size(74, 14)
		Me.lblTPmin_rr.TabIndex = 540
		Me.lblTPmin_rr.Tag = "12"
		Me.lblTPmin_rr.Text = "% Min"
		Me.lblTPmin_rr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'lblTPmax
		Me.lblTPmax.BackColor = System.Drawing.Color.Transparent
		Me.lblTPmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblTPmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblTPmax.Location = New System.Drawing.Point(95, 53)
		Me.lblTPmax.Name = "lblTPmax"
		Me.lblTPmax.Size = New System.Drawing.Size(58, 14)
		Me.lblTPmax.TabIndex = 532
		Me.lblTPmax.Tag = "12"
		Me.lblTPmax.Text = "Vmax"
		Me.lblTPmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblTPmin
		Me.lblTPmin.BackColor = System.Drawing.Color.Transparent
		Me.lblTPmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblTPmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblTPmin.Location = New System.Drawing.Point(95, 30)
		Me.lblTPmin.Name = "lblTPmin"
		Me.lblTPmin.Size = New System.Drawing.Size(58, 14)
		Me.lblTPmin.TabIndex = 531
		Me.lblTPmin.Tag = "12"
		Me.lblTPmin.Text = "Vmin"
		Me.lblTPmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'Label3
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label3.Location = New System.Drawing.Point(642, 54)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(36, 14)
		Me.Label3.TabIndex = 548
		Me.Label3.Tag = "12"
		Me.Label3.Text = "m³/h"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'Label2
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
		Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label2.Location = New System.Drawing.Point(642, 31)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(36, 14)
		Me.Label2.TabIndex = 547
		Me.Label2.Tag = "12"
		Me.Label2.Text = "m³/h"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'lblVZUmin
		Me.lblVZUmin.BackColor = System.Drawing.Color.Transparent
		Me.lblVZUmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblVZUmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVZUmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblVZUmin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblVZUmin.Location = New System.Drawing.Point(528, 31)
		Me.lblVZUmin.Name = "lblVZUmin"
		Me.lblVZUmin.Size = New System.Drawing.Size(58, 14)
		Me.lblVZUmin.TabIndex = 545
		Me.lblVZUmin.Tag = "12"
		Me.lblVZUmin.Text = "Min."
		Me.lblVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblVZUmax
		Me.lblVZUmax.BackColor = System.Drawing.Color.Transparent
		Me.lblVZUmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblVZUmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVZUmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblVZUmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblVZUmax.Location = New System.Drawing.Point(528, 54)
		Me.lblVZUmax.Name = "lblVZUmax"
		Me.lblVZUmax.Size = New System.Drawing.Size(58, 14)
		Me.lblVZUmax.TabIndex = 544
		Me.lblVZUmax.Tag = "12"
		Me.lblVZUmax.Text = "Max."
		Me.lblVZUmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'lblIntervalo
		Me.lblIntervalo.BackColor = System.Drawing.Color.Transparent
		Me.lblIntervalo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblIntervalo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblIntervalo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.lblIntervalo.Location = New System.Drawing.Point(514, 9)
		Me.lblIntervalo.Name = "lblIntervalo"
		Me.lblIntervalo.Size = New System.Drawing.Size(230, 14)
		Me.lblIntervalo.TabIndex = 546
		Me.lblIntervalo.Tag = "12"
		Me.lblIntervalo.Text = "Intervalo"
		Me.lblIntervalo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'txtVZUmin
		Me.txtVZUmin.BackColor = System.Drawing.Color.White
		Me.txtVZUmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVZUmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtVZUmin.Location = New System.Drawing.Point(586, 31)
		Me.txtVZUmin.Name = "txtVZUmin"
		Me.txtVZUmin.Size = New System.Drawing.Size(56, 14)
		Me.txtVZUmin.TabIndex = 543
		Me.txtVZUmin.Tag = ""
		Me.txtVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'txtVZUMax
		Me.txtVZUMax.BackColor = System.Drawing.Color.White
		Me.txtVZUMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVZUMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
		Me.txtVZUMax.Location = New System.Drawing.Point(586, 54)
		Me.txtVZUMax.Name = "txtVZUMax"
		Me.txtVZUMax.Size = New System.Drawing.Size(56, 14)
		Me.txtVZUMax.TabIndex = 542
		Me.txtVZUMax.Tag = ""
		Me.txtVZUMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'spnImg
		Me.spnImg.BackColor = System.Drawing.Color.WhiteSmoke
		Me.spnImg.Controls.Add(Me.visorHtml)
		Me.spnImg.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.spnImg.Location = New System.Drawing.Point(443, 35)
		Me.spnImg.Name = "spnImg"
		Me.spnImg.Padding = New System.Windows.Forms.Padding(5)
		Me.spnImg.Size = New System.Drawing.Size(97, 44)
		Me.spnImg.TabIndex = 347
		Me.spnImg.Tag = "Imagenes"
		'visorHtml
		Me.visorHtml.Dock = System.Windows.Forms.DockStyle.Fill
		Me.visorHtml.Location = New System.Drawing.Point(5, 5)
		Me.visorHtml.MinimumSize = New System.Drawing.Size(20, 20)
		Me.visorHtml.Name = "visorHtml"
		Me.visorHtml.Size = New System.Drawing.Size(87, 34)
		Me.visorHtml.TabIndex = 1
		'Botonera
		Me.Botonera.BackColor = System.Drawing.Color.White
		Me.Botonera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Botonera.ForeColor = System.Drawing.Color.White
		Me.Botonera.Location = New System.Drawing.Point(4, 2)
		Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
		Me.Botonera.Name = "Botonera"
		Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Botonera.Size = New System.Drawing.Size(607, 24)
		Me.Botonera.TabIndex = 351
		Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
		'pnGrid
		Me.pnGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnGrid.Controls.Add(Me.dgSeleccion)
		Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnGrid.Location = New System.Drawing.Point(0, 0)
		Me.pnGrid.Name = "pnGrid"
		Me.pnGrid.Size = New System.Drawing.Size(989, 259)
		Me.pnGrid.TabIndex = 271
		'dgSeleccion
		Me.dgSeleccion.AllowUserToAddRows = False
		Me.dgSeleccion.AllowUserToDeleteRows = False
		Me.dgSeleccion.AllowUserToOrderColumns = True
		Me.dgSeleccion.AllowUserToResizeColumns = False
		Me.dgSeleccion.AllowUserToResizeRows = False
		DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
		Me.dgSeleccion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Me.dgSeleccion.autoajuste = True
		Me.dgSeleccion.BackgroundColor = System.Drawing.Color.White
		Me.dgSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.dgSeleccion.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
		Me.dgSeleccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgSeleccion.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dgSeleccion.EnableHeadersVisualStyles = False
		Me.dgSeleccion.GridColor = System.Drawing.Color.DimGray
		Me.dgSeleccion.Location = New System.Drawing.Point(0, 0)
		Me.dgSeleccion.MultiSelect = False
		Me.dgSeleccion.Name = "dgSeleccion"
		Me.dgSeleccion.ReadOnly = True
		Me.dgSeleccion.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
		Me.dgSeleccion.RowHeadersVisible = False
		Me.dgSeleccion.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
		Me.dgSeleccion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dgSeleccion.Size = New System.Drawing.Size(987, 257)
		Me.dgSeleccion.TabIndex = 477
		'tsMenu
		Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
		Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.btnInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsSD, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
		Me.tsMenu.Location = New System.Drawing.Point(643, 1)
		Me.tsMenu.Name = "tsMenu"
		Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
		Me.tsMenu.Size = New System.Drawing.Size(340, 31)
		Me.tsMenu.TabIndex = 383
		'tsPB
		Me.tsPB.BackColor = System.Drawing.Color.White
		Me.tsPB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.tsPB.Margin = New System.Windows.Forms.Padding(1)
		Me.tsPB.Name = "tsPB"
		Me.tsPB.Size = New System.Drawing.Size(200, 29)
		Me.tsPB.Step = 1
		Me.tsPB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
		Me.tsPB.Visible = False
		'msjTotal
		Me.msjTotal.ActiveLinkColor = System.Drawing.Color.White
		Me.msjTotal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.msjTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.msjTotal.ForeColor = System.Drawing.Color.White
		Me.msjTotal.LinkColor = System.Drawing.Color.White
		Me.msjTotal.Name = "msjTotal"
		Me.msjTotal.Size = New System.Drawing.Size(0, 28)
		Me.msjTotal.VisitedLinkColor = System.Drawing.Color.White
		'btnInfo
		Me.btnInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
		Me.btnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnInfo.Image = My.Resources.Resources._24informacion
		Me.btnInfo.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnInfo.Name = "btnInfo"
		Me.btnInfo.Size = New System.Drawing.Size(28, 28)
		Me.btnInfo.Visible = False
		's1
		Me.s1.Name = "s1"
		Me.s1.Size = New System.Drawing.Size(6, 31)
		'tsBIM
		Me.tsBIM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsBIM.Image = CType(resources.GetObject("tsBIM.Image"), System.Drawing.Image)
		Me.tsBIM.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsBIM.Name = "tsBIM"
		Me.tsBIM.Size = New System.Drawing.Size(28, 28)
		Me.tsBIM.ToolTipText = "BIM"
		'tsCalculo
		Me.tsCalculo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsCalculo.Image = My.Resources.Resources._24calcular
		Me.tsCalculo.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsCalculo.Name = "tsCalculo"
		Me.tsCalculo.Size = New System.Drawing.Size(28, 28)
		'tsReset
		Me.tsReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsReset.Image = My.Resources.Resources._24nuevo
		Me.tsReset.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsReset.Name = "tsReset"
		Me.tsReset.Size = New System.Drawing.Size(28, 28)
		's2
		Me.s2.Name = "s2"
		Me.s2.Size = New System.Drawing.Size(6, 31)
		'tsFiltroSi
		Me.tsFiltroSi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsFiltroSi.Image = My.Resources.Resources._24filtrar_1
		Me.tsFiltroSi.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsFiltroSi.Name = "tsFiltroSi"
		Me.tsFiltroSi.Size = New System.Drawing.Size(28, 28)
		'msjFiltro
		Me.msjFiltro.ActiveLinkColor = System.Drawing.Color.White
		Me.msjFiltro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.msjFiltro.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.msjFiltro.ForeColor = System.Drawing.Color.White
		Me.msjFiltro.LinkColor = System.Drawing.Color.White
		Me.msjFiltro.Name = "msjFiltro"
		Me.msjFiltro.Size = New System.Drawing.Size(0, 28)
		Me.msjFiltro.VisitedLinkColor = System.Drawing.Color.White
		'tsFiltroNo
		Me.tsFiltroNo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsFiltroNo.Image = My.Resources.Resources._24filtrar_
		Me.tsFiltroNo.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsFiltroNo.Name = "tsFiltroNo"
		Me.tsFiltroNo.Size = New System.Drawing.Size(28, 28)
		's3
		Me.s3.Name = "s3"
		Me.s3.Size = New System.Drawing.Size(6, 31)
		'tsSD
		Me.tsSD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsSD.Image = My.Resources.Resources._24silenciador
		Me.tsSD.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsSD.Name = "tsSD"
		Me.tsSD.Size = New System.Drawing.Size(28, 28)
		Me.tsSD.Text = "ToolStripButton6"
		Me.tsSD.ToolTipText = "silenciador"
		'tsProyecto
		Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsProyecto.Image = My.Resources.Resources._24proyecto
		Me.tsProyecto.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsProyecto.Name = "tsProyecto"
		Me.tsProyecto.Size = New System.Drawing.Size(28, 28)
		'tsFicha
		Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsFicha.Image = My.Resources.Resources._24ficha
		Me.tsFicha.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsFicha.Name = "tsFicha"
		Me.tsFicha.Size = New System.Drawing.Size(28, 28)
		'tsAlmacen
		Me.tsAlmacen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsAlmacen.Image = My.Resources.Resources._24tabla
		Me.tsAlmacen.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsAlmacen.Name = "tsAlmacen"
		Me.tsAlmacen.Size = New System.Drawing.Size(28, 28)
		'tsDocumentos
		Me.tsDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsDocumentos.Image = My.Resources.Resources._24documentos
		Me.tsDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsDocumentos.Name = "tsDocumentos"
		Me.tsDocumentos.Size = New System.Drawing.Size(28, 28)
		's4
		Me.s4.Name = "s4"
		Me.s4.Size = New System.Drawing.Size(6, 31)
		'tsSalir
		Me.tsSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsSalir.Image = My.Resources.Resources._24salir
		Me.tsSalir.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsSalir.Name = "tsSalir"
		Me.tsSalir.Size = New System.Drawing.Size(28, 28)
		Me.tsSalir.ToolTipText = "Exit"
		'frmVREX
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.ClientSize = New System.Drawing.Size(989, 612)
		Me.Name = "frmVREX"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.pnTotal.ResumeLayout(False)
		Me.pnTitulo.ResumeLayout(False)
		Me.pnTitulo.PerformLayout()
		Me.spcGrande.Panel1.ResumeLayout(False)
		Me.spcGrande.Panel2.ResumeLayout(False)
		CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
		Me.spcGrande.ResumeLayout(False)
		Me.spnInicio.ResumeLayout(False)
		CType(Me.picVREX, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnOpciones.ResumeLayout(False)
		Me.pnCalculo.ResumeLayout(False)
		Me.pnCalculo.PerformLayout()
		Me.pnDatos.ResumeLayout(False)
		Me.spnResultado.ResumeLayout(False)
		Me.pnMinimo.ResumeLayout(False)
		Me.pnMaximo.ResumeLayout(False)
		Me.pnLim.ResumeLayout(False)
		Me.pnEIK.ResumeLayout(False)
		Me.spnImg.ResumeLayout(False)
		Me.pnGrid.ResumeLayout(False)
		CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tsMenu.ResumeLayout(False)
		Me.tsMenu.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
End Class
