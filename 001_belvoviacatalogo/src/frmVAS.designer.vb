Partial Class frmVAS
    Inherits belvovia.controles.frmBaseA

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picVAS = New System.Windows.Forms.PictureBox()
        Me.pnOpciones = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbModo = New belvovia.controles.FlatComboBox()
        Me.lblModo = New System.Windows.Forms.Label()
        Me.cmbCompuerta = New belvovia.controles.FlatComboBox()
        Me.lblCompuerta = New System.Windows.Forms.Label()
        Me.pnBateria = New System.Windows.Forms.Panel()
        Me.lblAltitud = New System.Windows.Forms.Label()
        Me.txtAltitud = New belvovia.controles.mCaja()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblCalculoAgua = New System.Windows.Forms.Label()
        Me.cmbCalculoAgua = New belvovia.controles.FlatComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtVW = New belvovia.controles.mCaja()
        Me.lblCW = New System.Windows.Forms.Label()
        Me.txtTR = New belvovia.controles.mCaja()
        Me.lblTr = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblTEW = New System.Windows.Forms.Label()
        Me.txtTSW = New belvovia.controles.mCaja()
        Me.txtTEW = New belvovia.controles.mCaja()
        Me.lblTSW = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmbEjecucion = New belvovia.controles.FlatComboBox()
        Me.lblEjecucion = New System.Windows.Forms.Label()
        Me.cmbPiezaUnion = New belvovia.controles.FlatComboBox()
        Me.lblPiezaUnion = New System.Windows.Forms.Label()
        Me.cmbConexion = New belvovia.controles.FlatComboBox()
        Me.lblConexion = New System.Windows.Forms.Label()
        Me.cmbMaterial = New belvovia.controles.FlatComboBox()
        Me.lblMaterial = New System.Windows.Forms.Label()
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
        Me.btnInfoRegler = New System.Windows.Forms.Button()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbTipo = New belvovia.controles.FlatComboBox()
        Me.cmbDS = New belvovia.controles.FlatComboBox()
        Me.cmbMotor = New belvovia.controles.FlatComboBox()
        Me.cmbNW = New belvovia.controles.FlatComboBox()
        Me.lstNW = New System.Windows.Forms.ListBox()
        Me.lblNW = New System.Windows.Forms.Label()
        Me.lblDS = New System.Windows.Forms.Label()
        Me.lblAire = New System.Windows.Forms.Label()
        Me.cmbFlujo = New belvovia.controles.FlatComboBox()
        Me.lblMotor = New System.Windows.Forms.Label()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.cmbCalentador = New belvovia.controles.FlatComboBox()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.lblCalentador = New System.Windows.Forms.Label()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.pnMinimo = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblAtenuacionBis = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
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
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.rVSbis = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.rVZUbis = New System.Windows.Forms.Label()
        Me.pnMaximo = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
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
        Me.pnIL = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.r63il = New System.Windows.Forms.Label()
        Me.r125il = New System.Windows.Forms.Label()
        Me.r250il = New System.Windows.Forms.Label()
        Me.r500il = New System.Windows.Forms.Label()
        Me.r1000il = New System.Windows.Forms.Label()
        Me.r2000il = New System.Windows.Forms.Label()
        Me.r4000il = New System.Windows.Forms.Label()
        Me.r8000il = New System.Windows.Forms.Label()
        Me.lblIL = New System.Windows.Forms.Label()
        Me.pnResAgua = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtQTT_C = New System.Windows.Forms.Label()
        Me.txtCWr_C = New System.Windows.Forms.Label()
        Me.txtTRr_C = New System.Windows.Forms.Label()
        Me.lblQTTr = New System.Windows.Forms.Label()
        Me.txtTEWr_C = New System.Windows.Forms.Label()
        Me.txtTSWr_C = New System.Windows.Forms.Label()
        Me.lblCWr = New System.Windows.Forms.Label()
        Me.txtAPWr_C = New System.Windows.Forms.Label()
        Me.lblTRr = New System.Windows.Forms.Label()
        Me.lblTEWr = New System.Windows.Forms.Label()
        Me.lblAPWr = New System.Windows.Forms.Label()
        Me.lblTSWr = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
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
        Me.pnTotal.SuspendLayout
        Me.pnTitulo.SuspendLayout
        CType(Me.spcGrande,System.ComponentModel.ISupportInitialize).BeginInit
        Me.spcGrande.Panel1.SuspendLayout
        Me.spcGrande.Panel2.SuspendLayout
        Me.spcGrande.SuspendLayout
        Me.spnInicio.SuspendLayout
        CType(Me.picVAS,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnOpciones.SuspendLayout
        Me.pnBateria.SuspendLayout
        Me.pnCalculo.SuspendLayout
        Me.pnDatos.SuspendLayout
        Me.spnResultado.SuspendLayout
        Me.pnMinimo.SuspendLayout
        Me.pnMaximo.SuspendLayout
        Me.pnLim.SuspendLayout
        Me.pnIL.SuspendLayout
        Me.pnResAgua.SuspendLayout
        Me.pnEIK.SuspendLayout
        Me.spnImg.SuspendLayout
        Me.pnGrid.SuspendLayout
        CType(Me.dgSeleccion,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tsMenu.SuspendLayout
        Me.SuspendLayout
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
        Me.miTitulo.Text = "VAS"
        '
        'spcGrande
        '
        Me.spcGrande.IsSplitterFixed = true
        Me.spcGrande.Location = New System.Drawing.Point(0, 0)
        Me.spcGrande.Name = "spcGrande"
        Me.spcGrande.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcGrande.Panel1
        '
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.pnGrid)
        Me.spcGrande.Size = New System.Drawing.Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 0
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picVAS)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(980, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picVAS
        '
        Me.picVAS.BackColor = System.Drawing.Color.White
        Me.picVAS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picVAS.Location = New System.Drawing.Point(3, 3)
        Me.picVAS.Name = "picVAS"
        Me.picVAS.Size = New System.Drawing.Size(200, 282)
        Me.picVAS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picVAS.TabIndex = 375
        Me.picVAS.TabStop = false
        '
        'pnOpciones
        '
        Me.pnOpciones.BackColor = System.Drawing.Color.White
        Me.pnOpciones.borde = true
        Me.pnOpciones.colorBelvovia = true
        Me.pnOpciones.Controls.Add(Me.cmbModo)
        Me.pnOpciones.Controls.Add(Me.lblModo)
        Me.pnOpciones.Controls.Add(Me.cmbCompuerta)
        Me.pnOpciones.Controls.Add(Me.lblCompuerta)
        Me.pnOpciones.Controls.Add(Me.pnBateria)
        Me.pnOpciones.Controls.Add(Me.cmbEjecucion)
        Me.pnOpciones.Controls.Add(Me.lblEjecucion)
        Me.pnOpciones.Controls.Add(Me.cmbPiezaUnion)
        Me.pnOpciones.Controls.Add(Me.lblPiezaUnion)
        Me.pnOpciones.Controls.Add(Me.cmbConexion)
        Me.pnOpciones.Controls.Add(Me.lblConexion)
        Me.pnOpciones.Controls.Add(Me.cmbMaterial)
        Me.pnOpciones.Controls.Add(Me.lblMaterial)
        Me.pnOpciones.donde = belvovia.controles.orientacion.derecha
        Me.pnOpciones.Location = New System.Drawing.Point(722, 3)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Size = New System.Drawing.Size(257, 282)
        Me.pnOpciones.TabIndex = 380
        Me.pnOpciones.tamano = belvovia.controles.tamano.pequeno
        Me.pnOpciones.titulo = "Opciones"
        '
        'cmbModo
        '
        Me.cmbModo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbModo.Location = New System.Drawing.Point(190, 44)
        Me.cmbModo.MaxLength = 4
        Me.cmbModo.Name = "cmbModo"
        Me.cmbModo.Size = New System.Drawing.Size(58, 22)
        Me.cmbModo.TabIndex = 467
        '
        'lblModo
        '
        Me.lblModo.BackColor = System.Drawing.Color.Transparent
        Me.lblModo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblModo.Location = New System.Drawing.Point(36, 44)
        Me.lblModo.Name = "lblModo"
        Me.lblModo.Size = New System.Drawing.Size(153, 22)
        Me.lblModo.TabIndex = 466
        Me.lblModo.Tag = "12"
        Me.lblModo.Text = "Modo"
        Me.lblModo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCompuerta
        '
        Me.cmbCompuerta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompuerta.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbCompuerta.Location = New System.Drawing.Point(190, 107)
        Me.cmbCompuerta.MaxLength = 4
        Me.cmbCompuerta.Name = "cmbCompuerta"
        Me.cmbCompuerta.Size = New System.Drawing.Size(58, 22)
        Me.cmbCompuerta.TabIndex = 465
        '
        'lblCompuerta
        '
        Me.lblCompuerta.BackColor = System.Drawing.Color.Transparent
        Me.lblCompuerta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCompuerta.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblCompuerta.Location = New System.Drawing.Point(36, 107)
        Me.lblCompuerta.Name = "lblCompuerta"
        Me.lblCompuerta.Size = New System.Drawing.Size(153, 22)
        Me.lblCompuerta.TabIndex = 464
        Me.lblCompuerta.Tag = "12"
        Me.lblCompuerta.Text = "Compuerta"
        Me.lblCompuerta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnBateria
        '
        Me.pnBateria.Controls.Add(Me.lblAltitud)
        Me.pnBateria.Controls.Add(Me.txtAltitud)
        Me.pnBateria.Controls.Add(Me.Label34)
        Me.pnBateria.Controls.Add(Me.lblCalculoAgua)
        Me.pnBateria.Controls.Add(Me.cmbCalculoAgua)
        Me.pnBateria.Controls.Add(Me.Label11)
        Me.pnBateria.Controls.Add(Me.txtVW)
        Me.pnBateria.Controls.Add(Me.lblCW)
        Me.pnBateria.Controls.Add(Me.txtTR)
        Me.pnBateria.Controls.Add(Me.lblTr)
        Me.pnBateria.Controls.Add(Me.Label13)
        Me.pnBateria.Controls.Add(Me.Label30)
        Me.pnBateria.Controls.Add(Me.lblTEW)
        Me.pnBateria.Controls.Add(Me.txtTSW)
        Me.pnBateria.Controls.Add(Me.txtTEW)
        Me.pnBateria.Controls.Add(Me.lblTSW)
        Me.pnBateria.Controls.Add(Me.Label32)
        Me.pnBateria.Location = New System.Drawing.Point(37, 132)
        Me.pnBateria.Name = "pnBateria"
        Me.pnBateria.Size = New System.Drawing.Size(215, 145)
        Me.pnBateria.TabIndex = 463
        Me.pnBateria.Visible = false
        '
        'lblAltitud
        '
        Me.lblAltitud.BackColor = System.Drawing.Color.Transparent
        Me.lblAltitud.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAltitud.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblAltitud.Location = New System.Drawing.Point(30, 122)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Size = New System.Drawing.Size(95, 18)
        Me.lblAltitud.TabIndex = 455
        Me.lblAltitud.Tag = "12"
        Me.lblAltitud.Text = "Altitud"
        Me.lblAltitud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAltitud
        '
        Me.txtAltitud.BackColor = System.Drawing.Color.White
        Me.txtAltitud.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltitud.conDecimal = false
        Me.txtAltitud.conNegativo = false
        Me.txtAltitud.conTexto = false
        Me.txtAltitud.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.txtAltitud.limiteMaximo = 0R
        Me.txtAltitud.limiteMinimo = 0R
        Me.txtAltitud.Location = New System.Drawing.Point(127, 121)
        Me.txtAltitud.MaxLength = 6
        Me.txtAltitud.Multiline = true
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Size = New System.Drawing.Size(50, 21)
        Me.txtAltitud.TabIndex = 453
        Me.txtAltitud.Tag = ""
        Me.txtAltitud.Text = "0"
        Me.txtAltitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAltitud.valorExcepcion = 0R
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label34.Location = New System.Drawing.Point(180, 122)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(27, 18)
        Me.Label34.TabIndex = 454
        Me.Label34.Tag = "12"
        Me.Label34.Text = "m"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalculoAgua
        '
        Me.lblCalculoAgua.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblCalculoAgua.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculoAgua.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculoAgua.ForeColor = System.Drawing.Color.White
        Me.lblCalculoAgua.Location = New System.Drawing.Point(21, 0)
        Me.lblCalculoAgua.Name = "lblCalculoAgua"
        Me.lblCalculoAgua.Size = New System.Drawing.Size(193, 14)
        Me.lblCalculoAgua.TabIndex = 451
        Me.lblCalculoAgua.Tag = "12"
        Me.lblCalculoAgua.Text = "Calculo"
        Me.lblCalculoAgua.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCalculoAgua
        '
        Me.cmbCalculoAgua.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculoAgua.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculoAgua.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbCalculoAgua.Location = New System.Drawing.Point(21, 14)
        Me.cmbCalculoAgua.MaxLength = 4
        Me.cmbCalculoAgua.Name = "cmbCalculoAgua"
        Me.cmbCalculoAgua.Size = New System.Drawing.Size(193, 22)
        Me.cmbCalculoAgua.TabIndex = 452
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(180, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 18)
        Me.Label11.TabIndex = 450
        Me.Label11.Tag = "12"
        Me.Label11.Text = "l/h"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVW
        '
        Me.txtVW.BackColor = System.Drawing.Color.White
        Me.txtVW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVW.conDecimal = false
        Me.txtVW.conNegativo = false
        Me.txtVW.conTexto = false
        Me.txtVW.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.txtVW.limiteMaximo = 0R
        Me.txtVW.limiteMinimo = 0R
        Me.txtVW.Location = New System.Drawing.Point(127, 97)
        Me.txtVW.MaxLength = 4
        Me.txtVW.Multiline = true
        Me.txtVW.Name = "txtVW"
        Me.txtVW.Size = New System.Drawing.Size(50, 21)
        Me.txtVW.TabIndex = 449
        Me.txtVW.Tag = ""
        Me.txtVW.Text = "0"
        Me.txtVW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVW.valorExcepcion = 0R
        '
        'lblCW
        '
        Me.lblCW.BackColor = System.Drawing.Color.Transparent
        Me.lblCW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCW.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblCW.Location = New System.Drawing.Point(30, 99)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Size = New System.Drawing.Size(89, 17)
        Me.lblCW.TabIndex = 448
        Me.lblCW.Tag = "12"
        Me.lblCW.Text = "Vw"
        Me.lblCW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTR
        '
        Me.txtTR.BackColor = System.Drawing.Color.White
        Me.txtTR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTR.conDecimal = true
        Me.txtTR.conNegativo = false
        Me.txtTR.conTexto = false
        Me.txtTR.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.txtTR.limiteMaximo = 0R
        Me.txtTR.limiteMinimo = 0R
        Me.txtTR.Location = New System.Drawing.Point(127, 77)
        Me.txtTR.MaxLength = 4
        Me.txtTR.Multiline = true
        Me.txtTR.Name = "txtTR"
        Me.txtTR.Size = New System.Drawing.Size(50, 21)
        Me.txtTR.TabIndex = 447
        Me.txtTR.Tag = ""
        Me.txtTR.Text = "0"
        Me.txtTR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTR.valorExcepcion = 0R
        '
        'lblTr
        '
        Me.lblTr.BackColor = System.Drawing.Color.Transparent
        Me.lblTr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTr.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblTr.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTr.Location = New System.Drawing.Point(30, 79)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Size = New System.Drawing.Size(89, 17)
        Me.lblTr.TabIndex = 446
        Me.lblTr.Tag = "12"
        Me.lblTr.Text = "Tr"
        Me.lblTr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(180, 38)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 18)
        Me.Label13.TabIndex = 439
        Me.Label13.Tag = "12"
        Me.Label13.Text = "ºC"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label30.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Location = New System.Drawing.Point(180, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 18)
        Me.Label30.TabIndex = 445
        Me.Label30.Tag = "12"
        Me.Label30.Text = "ºC"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTEW
        '
        Me.lblTEW.BackColor = System.Drawing.Color.Transparent
        Me.lblTEW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEW.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblTEW.Location = New System.Drawing.Point(30, 39)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Size = New System.Drawing.Size(89, 17)
        Me.lblTEW.TabIndex = 440
        Me.lblTEW.Tag = "12"
        Me.lblTEW.Text = "Tw1"
        Me.lblTEW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSW
        '
        Me.txtTSW.BackColor = System.Drawing.Color.White
        Me.txtTSW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTSW.conDecimal = true
        Me.txtTSW.conNegativo = false
        Me.txtTSW.conTexto = false
        Me.txtTSW.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.txtTSW.limiteMaximo = 0R
        Me.txtTSW.limiteMinimo = 0R
        Me.txtTSW.Location = New System.Drawing.Point(127, 57)
        Me.txtTSW.MaxLength = 4
        Me.txtTSW.Multiline = true
        Me.txtTSW.Name = "txtTSW"
        Me.txtTSW.Size = New System.Drawing.Size(50, 21)
        Me.txtTSW.TabIndex = 444
        Me.txtTSW.Tag = ""
        Me.txtTSW.Text = "0"
        Me.txtTSW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSW.valorExcepcion = 0R
        '
        'txtTEW
        '
        Me.txtTEW.BackColor = System.Drawing.Color.White
        Me.txtTEW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTEW.conDecimal = true
        Me.txtTEW.conNegativo = false
        Me.txtTEW.conTexto = false
        Me.txtTEW.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.txtTEW.limiteMaximo = 0R
        Me.txtTEW.limiteMinimo = 0R
        Me.txtTEW.Location = New System.Drawing.Point(127, 37)
        Me.txtTEW.MaxLength = 4
        Me.txtTEW.Multiline = true
        Me.txtTEW.Name = "txtTEW"
        Me.txtTEW.Size = New System.Drawing.Size(50, 21)
        Me.txtTEW.TabIndex = 441
        Me.txtTEW.Tag = ""
        Me.txtTEW.Text = "0"
        Me.txtTEW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEW.valorExcepcion = 0R
        '
        'lblTSW
        '
        Me.lblTSW.BackColor = System.Drawing.Color.Transparent
        Me.lblTSW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSW.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblTSW.Location = New System.Drawing.Point(30, 59)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Size = New System.Drawing.Size(89, 17)
        Me.lblTSW.TabIndex = 443
        Me.lblTSW.Tag = "12"
        Me.lblTSW.Text = "Tw2"
        Me.lblTSW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label32.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Location = New System.Drawing.Point(180, 58)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 18)
        Me.Label32.TabIndex = 442
        Me.Label32.Tag = "12"
        Me.Label32.Text = "ºC"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbEjecucion
        '
        Me.cmbEjecucion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEjecucion.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEjecucion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbEjecucion.Location = New System.Drawing.Point(190, 23)
        Me.cmbEjecucion.MaxLength = 4
        Me.cmbEjecucion.Name = "cmbEjecucion"
        Me.cmbEjecucion.Size = New System.Drawing.Size(58, 22)
        Me.cmbEjecucion.TabIndex = 462
        '
        'lblEjecucion
        '
        Me.lblEjecucion.BackColor = System.Drawing.Color.Transparent
        Me.lblEjecucion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEjecucion.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEjecucion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblEjecucion.Location = New System.Drawing.Point(36, 23)
        Me.lblEjecucion.Name = "lblEjecucion"
        Me.lblEjecucion.Size = New System.Drawing.Size(153, 22)
        Me.lblEjecucion.TabIndex = 461
        Me.lblEjecucion.Tag = "12"
        Me.lblEjecucion.Text = "Ejecucion"
        Me.lblEjecucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPiezaUnion
        '
        Me.cmbPiezaUnion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPiezaUnion.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPiezaUnion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbPiezaUnion.Location = New System.Drawing.Point(190, 86)
        Me.cmbPiezaUnion.MaxLength = 4
        Me.cmbPiezaUnion.Name = "cmbPiezaUnion"
        Me.cmbPiezaUnion.Size = New System.Drawing.Size(58, 22)
        Me.cmbPiezaUnion.TabIndex = 460
        '
        'lblPiezaUnion
        '
        Me.lblPiezaUnion.BackColor = System.Drawing.Color.Transparent
        Me.lblPiezaUnion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPiezaUnion.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPiezaUnion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblPiezaUnion.Location = New System.Drawing.Point(36, 86)
        Me.lblPiezaUnion.Name = "lblPiezaUnion"
        Me.lblPiezaUnion.Size = New System.Drawing.Size(153, 22)
        Me.lblPiezaUnion.TabIndex = 459
        Me.lblPiezaUnion.Tag = "12"
        Me.lblPiezaUnion.Text = "Pieza de unión"
        Me.lblPiezaUnion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbConexion
        '
        Me.cmbConexion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConexion.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbConexion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbConexion.Location = New System.Drawing.Point(190, 65)
        Me.cmbConexion.MaxLength = 4
        Me.cmbConexion.Name = "cmbConexion"
        Me.cmbConexion.Size = New System.Drawing.Size(58, 22)
        Me.cmbConexion.TabIndex = 456
        '
        'lblConexion
        '
        Me.lblConexion.BackColor = System.Drawing.Color.Transparent
        Me.lblConexion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConexion.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConexion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblConexion.Location = New System.Drawing.Point(36, 65)
        Me.lblConexion.Name = "lblConexion"
        Me.lblConexion.Size = New System.Drawing.Size(153, 22)
        Me.lblConexion.TabIndex = 455
        Me.lblConexion.Tag = "12"
        Me.lblConexion.Text = "Conexion"
        Me.lblConexion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMaterial
        '
        Me.cmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterial.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbMaterial.Location = New System.Drawing.Point(190, 2)
        Me.cmbMaterial.MaxLength = 4
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(58, 22)
        Me.cmbMaterial.TabIndex = 454
        '
        'lblMaterial
        '
        Me.lblMaterial.BackColor = System.Drawing.Color.Transparent
        Me.lblMaterial.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMaterial.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblMaterial.Location = New System.Drawing.Point(36, 2)
        Me.lblMaterial.Name = "lblMaterial"
        Me.lblMaterial.Size = New System.Drawing.Size(153, 22)
        Me.lblMaterial.TabIndex = 453
        Me.lblMaterial.Tag = "12"
        Me.lblMaterial.Text = "Material"
        Me.lblMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = true
        Me.pnCalculo.colorBelvovia = true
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
        Me.pnCalculo.donde = belvovia.controles.orientacion.derecha
        Me.pnCalculo.Location = New System.Drawing.Point(463, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(257, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.pequeno
        Me.pnCalculo.titulo = "Calculos"
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = System.Drawing.Color.White
        Me.lblCalculo.Location = New System.Drawing.Point(59, 61)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Size = New System.Drawing.Size(183, 20)
        Me.lblCalculo.TabIndex = 461
        Me.lblCalculo.Tag = "12"
        Me.lblCalculo.Text = "Calculo"
        Me.lblCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.Transparent
        Me.lblMin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMin.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.lblMin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMin.Location = New System.Drawing.Point(126, 115)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(43, 14)
        Me.lblMin.TabIndex = 547
        Me.lblMin.Tag = "12"
        Me.lblMin.Text = "-Min"
        Me.lblMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalculo
        '
        Me.cmbCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbCalculo.Location = New System.Drawing.Point(59, 80)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(183, 22)
        Me.cmbCalculo.TabIndex = 462
        '
        'lblMax
        '
        Me.lblMax.BackColor = System.Drawing.Color.Transparent
        Me.lblMax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMax.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.lblMax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMax.Location = New System.Drawing.Point(168, 115)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(43, 14)
        Me.lblMax.TabIndex = 546
        Me.lblMax.Tag = "12"
        Me.lblMax.Text = "+Max"
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.Label56.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label56.Location = New System.Drawing.Point(56, 181)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(66, 21)
        Me.Label56.TabIndex = 405
        Me.Label56.Tag = "12"
        Me.Label56.Text = "Δpt"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label58.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label58.Location = New System.Drawing.Point(213, 181)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(39, 21)
        Me.Label58.TabIndex = 404
        Me.Label58.Tag = "12"
        Me.Label58.Text = "Pa"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApt
        '
        Me.txtApt.BackColor = System.Drawing.Color.White
        Me.txtApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApt.conDecimal = false
        Me.txtApt.conNegativo = false
        Me.txtApt.conTexto = false
        Me.txtApt.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.txtApt.limiteMaximo = 0R
        Me.txtApt.limiteMinimo = 0R
        Me.txtApt.Location = New System.Drawing.Point(168, 181)
        Me.txtApt.MaxLength = 5
        Me.txtApt.Multiline = true
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(45, 21)
        Me.txtApt.TabIndex = 403
        Me.txtApt.Tag = ""
        Me.txtApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtApt.valorExcepcion = 0R
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.Label54.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label54.Location = New System.Drawing.Point(56, 229)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(66, 21)
        Me.Label54.TabIndex = 402
        Me.Label54.Tag = "12"
        Me.Label54.Text = "Lwa (ab)"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label55.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label55.Location = New System.Drawing.Point(213, 229)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(39, 21)
        Me.Label55.TabIndex = 401
        Me.Label55.Tag = "12"
        Me.Label55.Text = "dB(A)"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCaudal
        '
        Me.cmbCaudal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaudal.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCaudal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbCaudal.Location = New System.Drawing.Point(59, 33)
        Me.cmbCaudal.MaxLength = 4
        Me.cmbCaudal.Name = "cmbCaudal"
        Me.cmbCaudal.Size = New System.Drawing.Size(183, 22)
        Me.cmbCaudal.TabIndex = 412
        '
        'txtLwaAB
        '
        Me.txtLwaAB.BackColor = System.Drawing.Color.White
        Me.txtLwaAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaAB.conDecimal = false
        Me.txtLwaAB.conNegativo = false
        Me.txtLwaAB.conTexto = false
        Me.txtLwaAB.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaAB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.txtLwaAB.limiteMaximo = 0R
        Me.txtLwaAB.limiteMinimo = 0R
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
