Partial Class frmPIANONew
    Inherits controles.frmBaseA

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPIANONew))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.spcGrande = New SplitContainer()
        Me.spnInicio = New Panel()
        Me.picPIANO = New PictureBox()
        Me.pnOpciones = New controles.miPanelTitulo(Me.components)
        Me.cmbModo = New controles.FlatComboBox()
        Me.lblModo = New Label()
        Me.cmbCompuerta = New controles.FlatComboBox()
        Me.lblCompuerta = New Label()
        Me.pnBateria = New Panel()
        Me.lblAltitud = New Label()
        Me.txtAltitud = New controles.mCaja()
        Me.Label34 = New Label()
        Me.lblCalculoAgua = New Label()
        Me.cmbCalculoAgua = New controles.FlatComboBox()
        Me.Label11 = New Label()
        Me.txtVW_C = New controles.mCaja()
        Me.lblCW = New Label()
        Me.txtTR_C = New controles.mCaja()
        Me.lblTr = New Label()
        Me.Label13 = New Label()
        Me.Label30 = New Label()
        Me.lblTEW = New Label()
        Me.txtTSW_C = New controles.mCaja()
        Me.txtTEW_C = New controles.mCaja()
        Me.lblTSW = New Label()
        Me.Label32 = New Label()
        Me.cmbMaterial = New controles.FlatComboBox()
        Me.lblMaterial = New Label()
        Me.pnCalculo = New controles.miPanelTitulo(Me.components)
        Me.lblCalculo = New Label()
        Me.lblMin = New Label()
        Me.cmbCalculo = New controles.FlatComboBox()
        Me.lblMax = New Label()
        Me.Label56 = New Label()
        Me.Label58 = New Label()
        Me.txtApt = New controles.mCaja()
        Me.Label54 = New Label()
        Me.Label55 = New Label()
        Me.cmbCaudal = New controles.FlatComboBox()
        Me.txtLwaAB = New controles.mCaja()
        Me.Label52 = New Label()
        Me.Label53 = New Label()
        Me.lblCaudal = New Label()
        Me.txtLwaST = New controles.mCaja()
        Me.lblVs = New Label()
        Me.lblVs_u = New Label()
        Me.txtVs = New controles.mCaja()
        Me.txtVsBis = New controles.mCaja()
        Me.lblVzu = New Label()
        Me.lblVzu_u = New Label()
        Me.txtVzu = New controles.mCaja()
        Me.txtVzuBis = New controles.mCaja()
        Me.pnDatos = New controles.miPanelTitulo(Me.components)
        Me.btnInfoRegler = New Button()
        Me.cmbBateria = New controles.FlatComboBox()
        Me.lblBateria = New Label()
        Me.lblTipo = New Label()
        Me.cmbTipo = New controles.FlatComboBox()
        Me.cmbDS = New controles.FlatComboBox()
        Me.cmbMotor = New controles.FlatComboBox()
        Me.cmbNW = New controles.FlatComboBox()
        Me.lstNW = New ListBox()
        Me.lblNW = New Label()
        Me.lblDS = New Label()
        Me.lblAire = New Label()
        Me.cmbAire = New controles.FlatComboBox()
        Me.lblMotor = New Label()
        Me.lblEjecucion = New Label()
        Me.cmbEjecucion = New controles.FlatComboBox()
        Me.spnResultado = New Panel()
        Me.pnMinimo = New controles.miPanelRayas(Me.components)
        Me.Label7 = New Label()
        Me.Label1 = New Label()
        Me.Label5 = New Label()
        Me.lblAtenuacionBis = New Label()
        Me.Label8 = New Label()
        Me.rLwaAbBis = New Label()
        Me.rLwaStBis = New Label()
        Me.r63AbBis = New Label()
        Me.r125AbBis = New Label()
        Me.r250AbBis = New Label()
        Me.r500AbBis = New Label()
        Me.r1000AbBis = New Label()
        Me.r2000AbBis = New Label()
        Me.r4000AbBis = New Label()
        Me.r8000AbBis = New Label()
        Me.rLPAbBis = New Label()
        Me.Label10 = New Label()
        Me.Label9 = New Label()
        Me.Label12 = New Label()
        Me.Label14 = New Label()
        Me.Label15 = New Label()
        Me.Label16 = New Label()
        Me.Label17 = New Label()
        Me.Label18 = New Label()
        Me.Label19 = New Label()
        Me.Label20 = New Label()
        Me.r63StBis = New Label()
        Me.r125StBis = New Label()
        Me.r250StBis = New Label()
        Me.r500StBis = New Label()
        Me.r1000StBis = New Label()
        Me.r2000StBis = New Label()
        Me.r4000StBis = New Label()
        Me.r8000StBis = New Label()
        Me.rLPStBis = New Label()
        Me.rAPTbis = New Label()
        Me.Label21 = New Label()
        Me.Label22 = New Label()
        Me.Label23 = New Label()
        Me.Label24 = New Label()
        Me.Label25 = New Label()
        Me.Label26 = New Label()
        Me.Label27 = New Label()
        Me.Label28 = New Label()
        Me.rVSbis = New Label()
        Me.Label29 = New Label()
        Me.rVZUbis = New Label()
        Me.pnMaximo = New controles.miPanelRayas(Me.components)
        Me.Label36 = New Label()
        Me.Label37 = New Label()
        Me.Label40 = New Label()
        Me.lblAtenuacion = New Label()
        Me.Lpa = New Label()
        Me.rLWAAb = New Label()
        Me.rLWASt = New Label()
        Me.r63Ab = New Label()
        Me.r125Ab = New Label()
        Me.r250Ab = New Label()
        Me.r500Ab = New Label()
        Me.r1000Ab = New Label()
        Me.r2000Ab = New Label()
        Me.r4000Ab = New Label()
        Me.r8000Ab = New Label()
        Me.rLPAb = New Label()
        Me.Label76 = New Label()
        Me.Label77 = New Label()
        Me.Label78 = New Label()
        Me.Label79 = New Label()
        Me.Label80 = New Label()
        Me.Label81 = New Label()
        Me.Label82 = New Label()
        Me.Label83 = New Label()
        Me.Label84 = New Label()
        Me.Label85 = New Label()
        Me.r63St = New Label()
        Me.r125St = New Label()
        Me.r250St = New Label()
        Me.r500St = New Label()
        Me.r1000St = New Label()
        Me.r2000St = New Label()
        Me.r4000St = New Label()
        Me.r8000St = New Label()
        Me.rLPSt = New Label()
        Me.rAPT = New Label()
        Me.Label96 = New Label()
        Me.Label97 = New Label()
        Me.Label98 = New Label()
        Me.Label99 = New Label()
        Me.Label100 = New Label()
        Me.Label101 = New Label()
        Me.Label102 = New Label()
        Me.Label92 = New Label()
        Me.rVS = New Label()
        Me.Label90 = New Label()
        Me.rVZU = New Label()
        Me.pnLim = New controles.miPanelTitulo(Me.components)
        Me.pnIL = New controles.miPanelRayas(Me.components)
        Me.Label6 = New Label()
        Me.Label38 = New Label()
        Me.Label41 = New Label()
        Me.Label42 = New Label()
        Me.Label43 = New Label()
        Me.Label44 = New Label()
        Me.Label45 = New Label()
        Me.Label46 = New Label()
        Me.Label47 = New Label()
        Me.Label48 = New Label()
        Me.r63il = New Label()
        Me.r125il = New Label()
        Me.r250il = New Label()
        Me.r500il = New Label()
        Me.r1000il = New Label()
        Me.r2000il = New Label()
        Me.r4000il = New Label()
        Me.r8000il = New Label()
        Me.lblIL = New Label()
        Me.pnEIK = New Panel()
        Me.lblEK = New Label()
        Me.Label4 = New Label()
        Me.txtTPmax = New Label()
        Me.lblTPmin_r = New Label()
        Me.txtTPmin = New Label()
        Me.txtCNmin = New Label()
        Me.lblCNom = New Label()
        Me.txtCNmax = New Label()
        Me.Label35 = New Label()
        Me.Label33 = New Label()
        Me.txtCN12 = New Label()
        Me.txtEK = New Label()
        Me.Label31 = New Label()
        Me.lblTPmin_rr = New Label()
        Me.lblTPmax = New Label()
        Me.lblTPmin = New Label()
        Me.Label3 = New Label()
        Me.Label2 = New Label()
        Me.lblVZUmin = New Label()
        Me.lblVZUmax = New Label()
        Me.lblIntervalo = New Label()
        Me.txtVZUmin = New Label()
        Me.txtVZUMax = New Label()
        Me.spnImg = New Panel()
        Me.visorHtml = New WebBrowser()
        Me.Botonera = New controles.miVector()
        Me.pnGrid = New Panel()
        Me.dgSeleccion = New controles.miDGW()
        Me.tsMenu = New ToolStrip()
        Me.tsPB = New ToolStripProgressBar()
        Me.msjTotal = New ToolStripLabel()
        Me.btnInfo = New ToolStripButton()
        Me.s1 = New ToolStripSeparator()
        Me.tsBIM = New ToolStripButton()
        Me.tsCalculo = New ToolStripButton()
        Me.tsReset = New ToolStripButton()
        Me.s2 = New ToolStripSeparator()
        Me.tsFiltroSi = New ToolStripButton()
        Me.msjFiltro = New ToolStripLabel()
        Me.tsFiltroNo = New ToolStripButton()
        Me.s3 = New ToolStripSeparator()
        Me.tsSD = New ToolStripButton()
        Me.tsProyecto = New ToolStripButton()
        Me.tsFicha = New ToolStripButton()
        Me.tsAlmacen = New ToolStripButton()
        Me.tsDocumentos = New ToolStripButton()
        Me.s4 = New ToolStripSeparator()
        Me.tsSalir = New ToolStripButton()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcGrande.Panel1.SuspendLayout()
        Me.spcGrande.Panel2.SuspendLayout()
        Me.spcGrande.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        CType(Me.picPIANO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnOpciones.SuspendLayout()
        Me.pnBateria.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.spnResultado.SuspendLayout()
        Me.pnMinimo.SuspendLayout()
        Me.pnMaximo.SuspendLayout()
        Me.pnLim.SuspendLayout()
        Me.pnIL.SuspendLayout()
        Me.pnEIK.SuspendLayout()
        Me.spnImg.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New Point(0, 35)
        Me.pnTotal.Size = New Size(989, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New Size(989, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New Font("Tahoma", 14.0!, FontStyle.Bold)
        Me.miTitulo.Size = New Size(989, 32)
        Me.miTitulo.Text = "PIANO New"
        '
        'spcGrande
        '
        Me.spcGrande.IsSplitterFixed = True
        Me.spcGrande.Location = New Point(0, 0)
        Me.spcGrande.Name = "spcGrande"
        Me.spcGrande.Orientation = Orientation.Horizontal
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        Me.spcGrande.Panel2.Controls.Add(Me.pnGrid)
        Me.spcGrande.Size = New Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 0
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picPIANO)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Location = New Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New Size(980, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picPIANO
        '
        Me.picPIANO.BackColor = Color.White
        Me.picPIANO.Font = New Font("Verdana", 6.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.picPIANO.Location = New Point(3, 3)
        Me.picPIANO.Name = "picPIANO"
        Me.picPIANO.Size = New Size(200, 282)
        Me.picPIANO.SizeMode = PictureBoxSizeMode.CenterImage
        Me.picPIANO.TabIndex = 375
        Me.picPIANO.TabStop = False
        '
        'pnOpciones
        '
        Me.pnOpciones.BackColor = Color.White
        Me.pnOpciones.borde = True
        Me.pnOpciones.colorBelvovia = True
        Me.pnOpciones.Controls.Add(Me.cmbModo)
        Me.pnOpciones.Controls.Add(Me.lblModo)
        Me.pnOpciones.Controls.Add(Me.cmbCompuerta)
        Me.pnOpciones.Controls.Add(Me.lblCompuerta)
        Me.pnOpciones.Controls.Add(Me.pnBateria)
        Me.pnOpciones.Controls.Add(Me.cmbMaterial)
        Me.pnOpciones.Controls.Add(Me.lblMaterial)
        Me.pnOpciones.donde = controles.orientacion.vertical
        Me.pnOpciones.Location = New Point(722, 3)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Size = New Size(257, 282)
        Me.pnOpciones.TabIndex = 380
        Me.pnOpciones.tamano = controles.tamano.grande
        Me.pnOpciones.titulo = "Opciones"
        '
        'cmbModo
        '
        Me.cmbModo.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbModo.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModo.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbModo.Location = New Point(190, 42)
        Me.cmbModo.MaxLength = 4
        Me.cmbModo.Name = "cmbModo"
        Me.cmbModo.Size = New Size(58, 22)
        Me.cmbModo.TabIndex = 467
        '
        'lblModo
        '
        Me.lblModo.BackColor = Color.Transparent
        Me.lblModo.FlatStyle = FlatStyle.Popup
        Me.lblModo.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblModo.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblModo.Location = New Point(36, 42)
        Me.lblModo.Name = "lblModo"
        Me.lblModo.Size = New Size(153, 22)
        Me.lblModo.TabIndex = 466
        Me.lblModo.Tag = "12"
        Me.lblModo.Text = "Regulacion"
        Me.lblModo.TextAlign = ContentAlignment.MiddleRight
        '
        'cmbCompuerta
        '
        Me.cmbCompuerta.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbCompuerta.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCompuerta.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbCompuerta.Location = New Point(190, 67)
        Me.cmbCompuerta.MaxLength = 4
        Me.cmbCompuerta.Name = "cmbCompuerta"
        Me.cmbCompuerta.Size = New Size(58, 22)
        Me.cmbCompuerta.TabIndex = 465
        '
        'lblCompuerta
        '
        Me.lblCompuerta.AutoEllipsis = True
        Me.lblCompuerta.BackColor = Color.Transparent
        Me.lblCompuerta.FlatStyle = FlatStyle.Popup
        Me.lblCompuerta.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompuerta.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblCompuerta.Location = New Point(36, 67)
        Me.lblCompuerta.Name = "lblCompuerta"
        Me.lblCompuerta.Size = New Size(153, 22)
        Me.lblCompuerta.TabIndex = 464
        Me.lblCompuerta.Tag = "12"
        Me.lblCompuerta.Text = "Compuerta"
        Me.lblCompuerta.TextAlign = ContentAlignment.MiddleRight
        '
        'pnBateria
        '
        Me.pnBateria.Controls.Add(Me.lblAltitud)
        Me.pnBateria.Controls.Add(Me.txtAltitud)
        Me.pnBateria.Controls.Add(Me.Label34)
        Me.pnBateria.Controls.Add(Me.lblCalculoAgua)
        Me.pnBateria.Controls.Add(Me.cmbCalculoAgua)
        Me.pnBateria.Controls.Add(Me.Label11)
        Me.pnBateria.Controls.Add(Me.txtVW_C)
        Me.pnBateria.Controls.Add(Me.lblCW)
        Me.pnBateria.Controls.Add(Me.txtTR_C)
        Me.pnBateria.Controls.Add(Me.lblTr)
        Me.pnBateria.Controls.Add(Me.Label13)
        Me.pnBateria.Controls.Add(Me.Label30)
        Me.pnBateria.Controls.Add(Me.lblTEW)
        Me.pnBateria.Controls.Add(Me.txtTSW_C)
        Me.pnBateria.Controls.Add(Me.txtTEW_C)
        Me.pnBateria.Controls.Add(Me.lblTSW)
        Me.pnBateria.Controls.Add(Me.Label32)
        Me.pnBateria.Location = New Point(38, 123)
        Me.pnBateria.Name = "pnBateria"
        Me.pnBateria.Size = New Size(217, 152)
        Me.pnBateria.TabIndex = 463
        Me.pnBateria.Visible = False
        '
        'lblAltitud
        '
        Me.lblAltitud.BackColor = Color.Transparent
        Me.lblAltitud.FlatStyle = FlatStyle.Popup
        Me.lblAltitud.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltitud.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblAltitud.Location = New Point(8, 127)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Size = New Size(95, 18)
        Me.lblAltitud.TabIndex = 455
        Me.lblAltitud.Tag = "12"
        Me.lblAltitud.Text = "Altitud"
        Me.lblAltitud.TextAlign = ContentAlignment.MiddleRight
        '
        'txtAltitud
        '
        Me.txtAltitud.BackColor = Color.White
        Me.txtAltitud.BorderStyle = BorderStyle.FixedSingle
        Me.txtAltitud.conDecimal = False
        Me.txtAltitud.conNegativo = False
        Me.txtAltitud.conTexto = False
        Me.txtAltitud.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltitud.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtAltitud.limiteMaximo = 0R
        Me.txtAltitud.limiteMinimo = 0R
        Me.txtAltitud.Location = New Point(106, 127)
        Me.txtAltitud.MaxLength = 6
        Me.txtAltitud.Multiline = True
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Size = New Size(71, 21)
        Me.txtAltitud.TabIndex = 453
        Me.txtAltitud.Tag = ""
        Me.txtAltitud.Text = "0"
        Me.txtAltitud.TextAlign = HorizontalAlignment.Right
        Me.txtAltitud.valorExcepcion = 0R
        '
        'Label34
        '
        Me.Label34.BackColor = Color.Transparent
        Me.Label34.FlatStyle = FlatStyle.Popup
        Me.Label34.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = Color.DarkOrange
        Me.Label34.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label34.Location = New Point(180, 127)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New Size(27, 18)
        Me.Label34.TabIndex = 454
        Me.Label34.Tag = "12"
        Me.Label34.Text = "m"
        Me.Label34.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblCalculoAgua
        '
        Me.lblCalculoAgua.BackColor = Color.FromArgb(0, 159, 89)
        Me.lblCalculoAgua.FlatStyle = FlatStyle.Popup
        Me.lblCalculoAgua.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculoAgua.ForeColor = Color.White
        Me.lblCalculoAgua.Location = New Point(21, 3)
        Me.lblCalculoAgua.Name = "lblCalculoAgua"
        Me.lblCalculoAgua.Size = New Size(193, 14)
        Me.lblCalculoAgua.TabIndex = 451
        Me.lblCalculoAgua.Tag = "12"
        Me.lblCalculoAgua.Text = "Calculo"
        Me.lblCalculoAgua.TextAlign = ContentAlignment.MiddleCenter
        '
        'cmbCalculoAgua
        '
        Me.cmbCalculoAgua.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbCalculoAgua.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculoAgua.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbCalculoAgua.Location = New Point(21, 17)
        Me.cmbCalculoAgua.MaxLength = 4
        Me.cmbCalculoAgua.Name = "cmbCalculoAgua"
        Me.cmbCalculoAgua.Size = New Size(193, 22)
        Me.cmbCalculoAgua.TabIndex = 452
        '
        'Label11
        '
        Me.Label11.BackColor = Color.Transparent
        Me.Label11.FlatStyle = FlatStyle.Popup
        Me.Label11.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = Color.DarkOrange
        Me.Label11.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label11.Location = New Point(180, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New Size(27, 18)
        Me.Label11.TabIndex = 450
        Me.Label11.Tag = "12"
        Me.Label11.Text = "l/h"
        Me.Label11.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtVW_C
        '
        Me.txtVW_C.BackColor = Color.White
        Me.txtVW_C.BorderStyle = BorderStyle.FixedSingle
        Me.txtVW_C.conDecimal = False
        Me.txtVW_C.conNegativo = False
        Me.txtVW_C.conTexto = False
        Me.txtVW_C.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVW_C.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVW_C.limiteMaximo = 0R
        Me.txtVW_C.limiteMinimo = 0R
        Me.txtVW_C.Location = New Point(132, 100)
        Me.txtVW_C.MaxLength = 4
        Me.txtVW_C.Multiline = True
        Me.txtVW_C.Name = "txtVW_C"
        Me.txtVW_C.Size = New Size(45, 21)
        Me.txtVW_C.TabIndex = 449
        Me.txtVW_C.Tag = ""
        Me.txtVW_C.Text = "0"
        Me.txtVW_C.TextAlign = HorizontalAlignment.Right
        Me.txtVW_C.valorExcepcion = 0R
        '
        'lblCW
        '
        Me.lblCW.BackColor = Color.Transparent
        Me.lblCW.FlatStyle = FlatStyle.Popup
        Me.lblCW.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblCW.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblCW.Location = New Point(14, 102)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Size = New Size(89, 17)
        Me.lblCW.TabIndex = 448
        Me.lblCW.Tag = "12"
        Me.lblCW.Text = "Vw"
        Me.lblCW.TextAlign = ContentAlignment.MiddleRight
        '
        'txtTR_C
        '
        Me.txtTR_C.BackColor = Color.White
        Me.txtTR_C.BorderStyle = BorderStyle.FixedSingle
        Me.txtTR_C.conDecimal = True
        Me.txtTR_C.conNegativo = False
        Me.txtTR_C.conTexto = False
        Me.txtTR_C.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtTR_C.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtTR_C.limiteMaximo = 0R
        Me.txtTR_C.limiteMinimo = 0R
        Me.txtTR_C.Location = New Point(132, 80)
        Me.txtTR_C.MaxLength = 4
        Me.txtTR_C.Multiline = True
        Me.txtTR_C.Name = "txtTR_C"
        Me.txtTR_C.Size = New Size(45, 21)
        Me.txtTR_C.TabIndex = 447
        Me.txtTR_C.Tag = ""
        Me.txtTR_C.Text = "0"
        Me.txtTR_C.TextAlign = HorizontalAlignment.Right
        Me.txtTR_C.valorExcepcion = 0R
        '
        'lblTr
        '
        Me.lblTr.BackColor = Color.Transparent
        Me.lblTr.FlatStyle = FlatStyle.Popup
        Me.lblTr.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTr.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblTr.ImageAlign = ContentAlignment.MiddleRight
        Me.lblTr.Location = New Point(14, 82)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Size = New Size(89, 17)
        Me.lblTr.TabIndex = 446
        Me.lblTr.Tag = "12"
        Me.lblTr.Text = "Tr"
        Me.lblTr.TextAlign = ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = Color.Transparent
        Me.Label13.FlatStyle = FlatStyle.Popup
        Me.Label13.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = Color.DarkOrange
        Me.Label13.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label13.Location = New Point(180, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New Size(27, 18)
        Me.Label13.TabIndex = 439
        Me.Label13.Tag = "12"
        Me.Label13.Text = "°C"
        Me.Label13.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.BackColor = Color.Transparent
        Me.Label30.FlatStyle = FlatStyle.Popup
        Me.Label30.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = Color.DarkOrange
        Me.Label30.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label30.Location = New Point(180, 83)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New Size(27, 18)
        Me.Label30.TabIndex = 445
        Me.Label30.Tag = "12"
        Me.Label30.Text = "°C"
        Me.Label30.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblTEW
        '
        Me.lblTEW.BackColor = Color.Transparent
        Me.lblTEW.FlatStyle = FlatStyle.Popup
        Me.lblTEW.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEW.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblTEW.Location = New Point(14, 42)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Size = New Size(89, 17)
        Me.lblTEW.TabIndex = 440
        Me.lblTEW.Tag = "12"
        Me.lblTEW.Text = "Tw1"
        Me.lblTEW.TextAlign = ContentAlignment.MiddleRight
        '
        'txtTSW_C
        '
        Me.txtTSW_C.BackColor = Color.White
        Me.txtTSW_C.BorderStyle = BorderStyle.FixedSingle
        Me.txtTSW_C.conDecimal = True
        Me.txtTSW_C.conNegativo = False
        Me.txtTSW_C.conTexto = False
        Me.txtTSW_C.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSW_C.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtTSW_C.limiteMaximo = 0R
        Me.txtTSW_C.limiteMinimo = 0R
        Me.txtTSW_C.Location = New Point(132, 60)
        Me.txtTSW_C.MaxLength = 4
        Me.txtTSW_C.Multiline = True
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Size = New Size(45, 21)
        Me.txtTSW_C.TabIndex = 444
        Me.txtTSW_C.Tag = ""
        Me.txtTSW_C.Text = "0"
        Me.txtTSW_C.TextAlign = HorizontalAlignment.Right
        Me.txtTSW_C.valorExcepcion = 0R
        '
        'txtTEW_C
        '
        Me.txtTEW_C.BackColor = Color.White
        Me.txtTEW_C.BorderStyle = BorderStyle.FixedSingle
        Me.txtTEW_C.conDecimal = True
        Me.txtTEW_C.conNegativo = False
        Me.txtTEW_C.conTexto = False
        Me.txtTEW_C.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEW_C.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtTEW_C.limiteMaximo = 0R
        Me.txtTEW_C.limiteMinimo = 0R
        Me.txtTEW_C.Location = New Point(132, 40)
        Me.txtTEW_C.MaxLength = 4
        Me.txtTEW_C.Multiline = True
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Size = New Size(45, 21)
        Me.txtTEW_C.TabIndex = 441
        Me.txtTEW_C.Tag = ""
        Me.txtTEW_C.Text = "0"
        Me.txtTEW_C.TextAlign = HorizontalAlignment.Right
        Me.txtTEW_C.valorExcepcion = 0R
        '
        'lblTSW
        '
        Me.lblTSW.BackColor = Color.Transparent
        Me.lblTSW.FlatStyle = FlatStyle.Popup
        Me.lblTSW.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSW.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblTSW.Location = New Point(14, 62)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Size = New Size(89, 17)
        Me.lblTSW.TabIndex = 443
        Me.lblTSW.Tag = "12"
        Me.lblTSW.Text = "Tw2"
        Me.lblTSW.TextAlign = ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = Color.Transparent
        Me.Label32.FlatStyle = FlatStyle.Popup
        Me.Label32.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = Color.DarkOrange
        Me.Label32.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label32.Location = New Point(180, 63)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New Size(27, 18)
        Me.Label32.TabIndex = 442
        Me.Label32.Tag = "12"
        Me.Label32.Text = "°C"
        Me.Label32.TextAlign = ContentAlignment.MiddleLeft
        '
        'cmbMaterial
        '
        Me.cmbMaterial.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbMaterial.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaterial.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbMaterial.Location = New Point(190, 15)
        Me.cmbMaterial.MaxLength = 4
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New Size(58, 22)
        Me.cmbMaterial.TabIndex = 454
        '
        'lblMaterial
        '
        Me.lblMaterial.BackColor = Color.Transparent
        Me.lblMaterial.FlatStyle = FlatStyle.Popup
        Me.lblMaterial.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaterial.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblMaterial.Location = New Point(36, 15)
        Me.lblMaterial.Name = "lblMaterial"
        Me.lblMaterial.Size = New Size(153, 22)
        Me.lblMaterial.TabIndex = 453
        Me.lblMaterial.Tag = "12"
        Me.lblMaterial.Text = "Material"
        Me.lblMaterial.TextAlign = ContentAlignment.MiddleRight
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = Color.White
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
        Me.pnCalculo.donde = controles.orientacion.vertical
        Me.pnCalculo.Location = New Point(463, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New Size(257, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = controles.tamano.grande
        Me.pnCalculo.titulo = "Calculos"
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = Color.FromArgb(0, 159, 89)
        Me.lblCalculo.FlatStyle = FlatStyle.Popup
        Me.lblCalculo.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = Color.White
        Me.lblCalculo.Location = New Point(59, 61)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Size = New Size(183, 20)
        Me.lblCalculo.TabIndex = 461
        Me.lblCalculo.Tag = "12"
        Me.lblCalculo.Text = "Calculo"
        Me.lblCalculo.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblMin
        '
        Me.lblMin.BackColor = Color.Transparent
        Me.lblMin.FlatStyle = FlatStyle.Popup
        Me.lblMin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.ForeColor = Color.FromArgb(153, 0, 0)
        Me.lblMin.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblMin.Location = New Point(126, 115)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New Size(43, 14)
        Me.lblMin.TabIndex = 547
        Me.lblMin.Tag = "12"
        Me.lblMin.Text = "-Min"
        Me.lblMin.TextAlign = ContentAlignment.MiddleRight
        '
        'cmbCalculo
        '
        Me.cmbCalculo.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbCalculo.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculo.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbCalculo.Location = New Point(59, 80)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New Size(183, 22)
        Me.cmbCalculo.TabIndex = 462
        '
        'lblMax
        '
        Me.lblMax.BackColor = Color.Transparent
        Me.lblMax.FlatStyle = FlatStyle.Popup
        Me.lblMax.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblMax.ForeColor = Color.FromArgb(153, 0, 0)
        Me.lblMax.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblMax.Location = New Point(168, 115)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New Size(43, 14)
        Me.lblMax.TabIndex = 546
        Me.lblMax.Tag = "12"
        Me.lblMax.Text = "+Max"
        Me.lblMax.TextAlign = ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.BackColor = Color.Transparent
        Me.Label56.FlatStyle = FlatStyle.Popup
        Me.Label56.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label56.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label56.Location = New Point(56, 181)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New Size(66, 21)
        Me.Label56.TabIndex = 405
        Me.Label56.Tag = "12"
        Me.Label56.Text = "Δpt"
        Me.Label56.TextAlign = ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.BackColor = Color.Transparent
        Me.Label58.FlatStyle = FlatStyle.Popup
        Me.Label58.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = Color.DarkOrange
        Me.Label58.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label58.Location = New Point(213, 181)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New Size(39, 21)
        Me.Label58.TabIndex = 404
        Me.Label58.Tag = "12"
        Me.Label58.Text = "Pa"
        Me.Label58.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtApt
        '
        Me.txtApt.BackColor = Color.White
        Me.txtApt.BorderStyle = BorderStyle.FixedSingle
        Me.txtApt.conDecimal = False
        Me.txtApt.conNegativo = False
        Me.txtApt.conTexto = False
        Me.txtApt.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtApt.limiteMaximo = 0R
        Me.txtApt.limiteMinimo = 0R
        Me.txtApt.Location = New Point(168, 181)
        Me.txtApt.MaxLength = 5
        Me.txtApt.Multiline = True
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New Size(45, 21)
        Me.txtApt.TabIndex = 403
        Me.txtApt.Tag = ""
        Me.txtApt.TextAlign = HorizontalAlignment.Right
        Me.txtApt.valorExcepcion = 0R
        '
        'Label54
        '
        Me.Label54.BackColor = Color.Transparent
        Me.Label54.FlatStyle = FlatStyle.Popup
        Me.Label54.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label54.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label54.Location = New Point(56, 229)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New Size(66, 21)
        Me.Label54.TabIndex = 402
        Me.Label54.Tag = "12"
        Me.Label54.Text = "Lwa (ab)"
        Me.Label54.TextAlign = ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.BackColor = Color.Transparent
        Me.Label55.FlatStyle = FlatStyle.Popup
        Me.Label55.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = Color.DarkOrange
        Me.Label55.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label55.Location = New Point(213, 229)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New Size(39, 21)
        Me.Label55.TabIndex = 401
        Me.Label55.Tag = "12"
        Me.Label55.Text = "dB(A)"
        Me.Label55.TextAlign = ContentAlignment.MiddleLeft
        '
        'cmbCaudal
        '
        Me.cmbCaudal.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbCaudal.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCaudal.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbCaudal.Location = New Point(59, 33)
        Me.cmbCaudal.MaxLength = 4
        Me.cmbCaudal.Name = "cmbCaudal"
        Me.cmbCaudal.Size = New Size(183, 22)
        Me.cmbCaudal.TabIndex = 412
        '
        'txtLwaAB
        '
        Me.txtLwaAB.BackColor = Color.White
        Me.txtLwaAB.BorderStyle = BorderStyle.FixedSingle
        Me.txtLwaAB.conDecimal = False
        Me.txtLwaAB.conNegativo = False
        Me.txtLwaAB.conTexto = False
        Me.txtLwaAB.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaAB.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtLwaAB.limiteMaximo = 0R
        Me.txtLwaAB.limiteMinimo = 0R
        Me.txtLwaAB.Location = New Point(168, 229)
        Me.txtLwaAB.MaxLength = 5
        Me.txtLwaAB.Multiline = True
        Me.txtLwaAB.Name = "txtLwaAB"
        Me.txtLwaAB.Size = New Size(45, 21)
        Me.txtLwaAB.TabIndex = 400
        Me.txtLwaAB.Tag = ""
        Me.txtLwaAB.TextAlign = HorizontalAlignment.Right
        Me.txtLwaAB.valorExcepcion = 0R
        '
        'Label52
        '
        Me.Label52.BackColor = Color.Transparent
        Me.Label52.FlatStyle = FlatStyle.Popup
        Me.Label52.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label52.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label52.Location = New Point(56, 209)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New Size(66, 21)
        Me.Label52.TabIndex = 399
        Me.Label52.Tag = "12"
        Me.Label52.Text = "Lwa (st)"
        Me.Label52.TextAlign = ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BackColor = Color.Transparent
        Me.Label53.FlatStyle = FlatStyle.Popup
        Me.Label53.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = Color.DarkOrange
        Me.Label53.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label53.Location = New Point(213, 209)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New Size(39, 21)
        Me.Label53.TabIndex = 398
        Me.Label53.Tag = "12"
        Me.Label53.Text = "dB(A)"
        Me.Label53.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblCaudal
        '
        Me.lblCaudal.BackColor = Color.FromArgb(0, 159, 89)
        Me.lblCaudal.FlatStyle = FlatStyle.Popup
        Me.lblCaudal.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaudal.ForeColor = Color.White
        Me.lblCaudal.Location = New Point(59, 13)
        Me.lblCaudal.Name = "lblCaudal"
        Me.lblCaudal.Size = New Size(183, 21)
        Me.lblCaudal.TabIndex = 407
        Me.lblCaudal.Tag = "12"
        Me.lblCaudal.Text = "Caudal"
        Me.lblCaudal.TextAlign = ContentAlignment.MiddleCenter
        '
        'txtLwaST
        '
        Me.txtLwaST.BackColor = Color.White
        Me.txtLwaST.BorderStyle = BorderStyle.FixedSingle
        Me.txtLwaST.conDecimal = False
        Me.txtLwaST.conNegativo = False
        Me.txtLwaST.conTexto = False
        Me.txtLwaST.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaST.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtLwaST.limiteMaximo = 0R
        Me.txtLwaST.limiteMinimo = 0R
        Me.txtLwaST.Location = New Point(168, 209)
        Me.txtLwaST.MaxLength = 5
        Me.txtLwaST.Multiline = True
        Me.txtLwaST.Name = "txtLwaST"
        Me.txtLwaST.Size = New Size(45, 21)
        Me.txtLwaST.TabIndex = 397
        Me.txtLwaST.Tag = ""
        Me.txtLwaST.TextAlign = HorizontalAlignment.Right
        Me.txtLwaST.valorExcepcion = 0R
        '
        'lblVs
        '
        Me.lblVs.BackColor = Color.Transparent
        Me.lblVs.FlatStyle = FlatStyle.Popup
        Me.lblVs.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblVs.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblVs.Location = New Point(56, 152)
        Me.lblVs.Name = "lblVs"
        Me.lblVs.Size = New Size(66, 21)
        Me.lblVs.TabIndex = 396
        Me.lblVs.Tag = "12"
        Me.lblVs.Text = "vs"
        Me.lblVs.TextAlign = ContentAlignment.MiddleRight
        '
        'lblVs_u
        '
        Me.lblVs_u.BackColor = Color.Transparent
        Me.lblVs_u.FlatStyle = FlatStyle.Popup
        Me.lblVs_u.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs_u.ForeColor = Color.DarkOrange
        Me.lblVs_u.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblVs_u.Location = New Point(213, 152)
        Me.lblVs_u.Name = "lblVs_u"
        Me.lblVs_u.Size = New Size(39, 21)
        Me.lblVs_u.TabIndex = 395
        Me.lblVs_u.Tag = "12"
        Me.lblVs_u.Text = "m/s"
        Me.lblVs_u.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtVs
        '
        Me.txtVs.BackColor = Color.White
        Me.txtVs.BorderStyle = BorderStyle.FixedSingle
        Me.txtVs.conDecimal = True
        Me.txtVs.conNegativo = False
        Me.txtVs.conTexto = False
        Me.txtVs.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVs.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVs.limiteMaximo = 0R
        Me.txtVs.limiteMinimo = 0R
        Me.txtVs.Location = New Point(168, 152)
        Me.txtVs.MaxLength = 5
        Me.txtVs.Multiline = True
        Me.txtVs.Name = "txtVs"
        Me.txtVs.Size = New Size(45, 21)
        Me.txtVs.TabIndex = 394
        Me.txtVs.Tag = ""
        Me.txtVs.TextAlign = HorizontalAlignment.Right
        Me.txtVs.valorExcepcion = 0R
        '
        'txtVsBis
        '
        Me.txtVsBis.BackColor = Color.White
        Me.txtVsBis.BorderStyle = BorderStyle.FixedSingle
        Me.txtVsBis.conDecimal = True
        Me.txtVsBis.conNegativo = False
        Me.txtVsBis.conTexto = False
        Me.txtVsBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVsBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVsBis.limiteMaximo = 0R
        Me.txtVsBis.limiteMinimo = 0R
        Me.txtVsBis.Location = New Point(126, 152)
        Me.txtVsBis.MaxLength = 5
        Me.txtVsBis.Multiline = True
        Me.txtVsBis.Name = "txtVsBis"
        Me.txtVsBis.Size = New Size(45, 21)
        Me.txtVsBis.TabIndex = 391
        Me.txtVsBis.Tag = ""
        Me.txtVsBis.TextAlign = HorizontalAlignment.Right
        Me.txtVsBis.valorExcepcion = 0R
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = Color.Transparent
        Me.lblVzu.FlatStyle = FlatStyle.Popup
        Me.lblVzu.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblVzu.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New Point(56, 132)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New Size(66, 21)
        Me.lblVzu.TabIndex = 390
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "V"
        Me.lblVzu.TextAlign = ContentAlignment.MiddleRight
        '
        'lblVzu_u
        '
        Me.lblVzu_u.BackColor = Color.Transparent
        Me.lblVzu_u.FlatStyle = FlatStyle.Popup
        Me.lblVzu_u.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_u.ForeColor = Color.DarkOrange
        Me.lblVzu_u.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblVzu_u.Location = New Point(213, 132)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New Size(39, 21)
        Me.lblVzu_u.TabIndex = 389
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = Color.White
        Me.txtVzu.BorderStyle = BorderStyle.FixedSingle
        Me.txtVzu.conDecimal = False
        Me.txtVzu.conNegativo = False
        Me.txtVzu.conTexto = False
        Me.txtVzu.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVzu.limiteMaximo = 0R
        Me.txtVzu.limiteMinimo = 0R
        Me.txtVzu.Location = New Point(168, 132)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New Size(45, 21)
        Me.txtVzu.TabIndex = 388
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0R
        '
        'txtVzuBis
        '
        Me.txtVzuBis.BackColor = Color.White
        Me.txtVzuBis.BorderStyle = BorderStyle.FixedSingle
        Me.txtVzuBis.conDecimal = False
        Me.txtVzuBis.conNegativo = False
        Me.txtVzuBis.conTexto = False
        Me.txtVzuBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVzuBis.limiteMaximo = 0R
        Me.txtVzuBis.limiteMinimo = 0R
        Me.txtVzuBis.Location = New Point(126, 132)
        Me.txtVzuBis.MaxLength = 5
        Me.txtVzuBis.Multiline = True
        Me.txtVzuBis.Name = "txtVzuBis"
        Me.txtVzuBis.Size = New Size(45, 21)
        Me.txtVzuBis.TabIndex = 385
        Me.txtVzuBis.Tag = ""
        Me.txtVzuBis.TextAlign = HorizontalAlignment.Right
        Me.txtVzuBis.valorExcepcion = 0R
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.btnInfoRegler)
        Me.pnDatos.Controls.Add(Me.cmbBateria)
        Me.pnDatos.Controls.Add(Me.lblBateria)
        Me.pnDatos.Controls.Add(Me.lblTipo)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.cmbDS)
        Me.pnDatos.Controls.Add(Me.cmbMotor)
        Me.pnDatos.Controls.Add(Me.cmbNW)
        Me.pnDatos.Controls.Add(Me.lstNW)
        Me.pnDatos.Controls.Add(Me.lblNW)
        Me.pnDatos.Controls.Add(Me.lblDS)
        Me.pnDatos.Controls.Add(Me.lblAire)
        Me.pnDatos.Controls.Add(Me.cmbAire)
        Me.pnDatos.Controls.Add(Me.lblMotor)
        Me.pnDatos.Controls.Add(Me.lblEjecucion)
        Me.pnDatos.Controls.Add(Me.cmbEjecucion)
        Me.pnDatos.donde = controles.orientacion.vertical
        Me.pnDatos.Location = New Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New Size(257, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = controles.tamano.grande
        Me.pnDatos.titulo = "Datos"
        '
        'btnInfoRegler
        '
        Me.btnInfoRegler.BackColor = Color.Transparent
        Me.btnInfoRegler.BackgroundImage = My.Resources.i
        Me.btnInfoRegler.FlatStyle = FlatStyle.Flat
        Me.btnInfoRegler.Location = New Point(230, 155)
        Me.btnInfoRegler.Name = "btnInfoRegler"
        Me.btnInfoRegler.Size = New Size(24, 24)
        Me.btnInfoRegler.TabIndex = 471
        Me.btnInfoRegler.UseVisualStyleBackColor = False
        '
        'cmbBateria
        '
        Me.cmbBateria.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbBateria.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBateria.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbBateria.Location = New Point(155, 220)
        Me.cmbBateria.MaxLength = 4
        Me.cmbBateria.Name = "cmbBateria"
        Me.cmbBateria.Size = New Size(93, 22)
        Me.cmbBateria.TabIndex = 470
        '
        'lblBateria
        '
        Me.lblBateria.BackColor = Color.Transparent
        Me.lblBateria.FlatStyle = FlatStyle.Popup
        Me.lblBateria.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblBateria.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblBateria.Location = New Point(24, 219)
        Me.lblBateria.Name = "lblBateria"
        Me.lblBateria.Size = New Size(130, 22)
        Me.lblBateria.TabIndex = 469
        Me.lblBateria.Tag = "12"
        Me.lblBateria.Text = "Bateria"
        Me.lblBateria.TextAlign = ContentAlignment.MiddleRight
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = Color.Transparent
        Me.lblTipo.FlatStyle = FlatStyle.Popup
        Me.lblTipo.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblTipo.Location = New Point(24, 14)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New Size(130, 22)
        Me.lblTipo.TabIndex = 465
        Me.lblTipo.Tag = "12"
        Me.lblTipo.Text = "Tipo"
        Me.lblTipo.TextAlign = ContentAlignment.MiddleRight
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbTipo.Location = New Point(155, 13)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New Size(93, 22)
        Me.cmbTipo.TabIndex = 464
        '
        'cmbDS
        '
        Me.cmbDS.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbDS.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDS.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbDS.Location = New Point(155, 188)
        Me.cmbDS.MaxLength = 4
        Me.cmbDS.Name = "cmbDS"
        Me.cmbDS.Size = New Size(93, 22)
        Me.cmbDS.TabIndex = 463
        '
        'cmbMotor
        '
        Me.cmbMotor.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbMotor.DropDownWidth = 78
        Me.cmbMotor.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotor.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbMotor.Location = New Point(155, 156)
        Me.cmbMotor.MaxLength = 4
        Me.cmbMotor.Name = "cmbMotor"
        Me.cmbMotor.Size = New Size(78, 22)
        Me.cmbMotor.TabIndex = 359
        '
        'cmbNW
        '
        Me.cmbNW.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbNW.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNW.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbNW.Items.AddRange(New Object() {"0", "0"})
        Me.cmbNW.Location = New Point(155, 87)
        Me.cmbNW.MaxLength = 4
        Me.cmbNW.Name = "cmbNW"
        Me.cmbNW.Size = New Size(93, 22)
        Me.cmbNW.TabIndex = 415
        '
        'lstNW
        '
        Me.lstNW.BackColor = Color.White
        Me.lstNW.BorderStyle = BorderStyle.FixedSingle
        Me.lstNW.Font = New Font("Tahoma", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lstNW.ForeColor = Color.FromArgb(153, 0, 0)
        Me.lstNW.ItemHeight = 19
        Me.lstNW.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstNW.Location = New Point(135, 88)
        Me.lstNW.Name = "lstNW"
        Me.lstNW.Size = New Size(32, 21)
        Me.lstNW.TabIndex = 418
        '
        'lblNW
        '
        Me.lblNW.BackColor = Color.Transparent
        Me.lblNW.FlatStyle = FlatStyle.Popup
        Me.lblNW.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblNW.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblNW.Location = New Point(46, 86)
        Me.lblNW.Name = "lblNW"
        Me.lblNW.Size = New Size(87, 22)
        Me.lblNW.TabIndex = 416
        Me.lblNW.Tag = "12"
        Me.lblNW.Text = "NW"
        Me.lblNW.TextAlign = ContentAlignment.MiddleRight
        '
        'lblDS
        '
        Me.lblDS.BackColor = Color.Transparent
        Me.lblDS.FlatStyle = FlatStyle.Popup
        Me.lblDS.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblDS.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblDS.Location = New Point(24, 187)
        Me.lblDS.Name = "lblDS"
        Me.lblDS.Size = New Size(130, 22)
        Me.lblDS.TabIndex = 413
        Me.lblDS.Tag = "12"
        Me.lblDS.Text = "DS"
        Me.lblDS.TextAlign = ContentAlignment.MiddleRight
        '
        'lblAire
        '
        Me.lblAire.BackColor = Color.Transparent
        Me.lblAire.FlatStyle = FlatStyle.Popup
        Me.lblAire.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblAire.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblAire.Location = New Point(24, 121)
        Me.lblAire.Name = "lblAire"
        Me.lblAire.Size = New Size(130, 22)
        Me.lblAire.TabIndex = 410
        Me.lblAire.Tag = "12"
        Me.lblAire.Text = "Aire"
        Me.lblAire.TextAlign = ContentAlignment.MiddleRight
        '
        'cmbAire
        '
        Me.cmbAire.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbAire.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAire.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbAire.Location = New Point(155, 123)
        Me.cmbAire.MaxLength = 4
        Me.cmbAire.Name = "cmbAire"
        Me.cmbAire.Size = New Size(93, 22)
        Me.cmbAire.TabIndex = 409
        '
        'lblMotor
        '
        Me.lblMotor.BackColor = Color.Transparent
        Me.lblMotor.FlatStyle = FlatStyle.Popup
        Me.lblMotor.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotor.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblMotor.Location = New Point(24, 156)
        Me.lblMotor.Name = "lblMotor"
        Me.lblMotor.Size = New Size(130, 22)
        Me.lblMotor.TabIndex = 360
        Me.lblMotor.Tag = "12"
        Me.lblMotor.Text = "Motor"
        Me.lblMotor.TextAlign = ContentAlignment.MiddleRight
        '
        'lblEjecucion
        '
        Me.lblEjecucion.BackColor = Color.Transparent
        Me.lblEjecucion.FlatStyle = FlatStyle.Popup
        Me.lblEjecucion.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblEjecucion.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblEjecucion.Location = New Point(24, 50)
        Me.lblEjecucion.Name = "lblEjecucion"
        Me.lblEjecucion.Size = New Size(130, 22)
        Me.lblEjecucion.TabIndex = 358
        Me.lblEjecucion.Tag = "12"
        Me.lblEjecucion.Text = "Ejecucion"
        Me.lblEjecucion.TextAlign = ContentAlignment.MiddleRight
        '
        'cmbEjecucion
        '
        Me.cmbEjecucion.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbEjecucion.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEjecucion.ForeColor = Color.FromArgb(0, 159, 89)
        Me.cmbEjecucion.Location = New Point(155, 50)
        Me.cmbEjecucion.MaxLength = 4
        Me.cmbEjecucion.Name = "cmbEjecucion"
        Me.cmbEjecucion.Size = New Size(93, 22)
        Me.cmbEjecucion.TabIndex = 357
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnMinimo)
        Me.spnResultado.Controls.Add(Me.pnMaximo)
        Me.spnResultado.Controls.Add(Me.pnLim)
        Me.spnResultado.Location = New Point(4, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New Size(989, 290)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnMinimo
        '
        Me.pnMinimo.BackColor = Color.White
        Me.pnMinimo.borde = True
        Me.pnMinimo.colorBelvovia = True
        Me.pnMinimo.Controls.Add(Me.Label7)
        Me.pnMinimo.Controls.Add(Me.Label1)
        Me.pnMinimo.Controls.Add(Me.Label5)
        Me.pnMinimo.Controls.Add(Me.lblAtenuacionBis)
        Me.pnMinimo.Controls.Add(Me.Label8)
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
        Me.pnMinimo.Controls.Add(Me.Label9)
        Me.pnMinimo.Controls.Add(Me.Label12)
        Me.pnMinimo.Controls.Add(Me.Label14)
        Me.pnMinimo.Controls.Add(Me.Label15)
        Me.pnMinimo.Controls.Add(Me.Label16)
        Me.pnMinimo.Controls.Add(Me.Label17)
        Me.pnMinimo.Controls.Add(Me.Label18)
        Me.pnMinimo.Controls.Add(Me.Label19)
        Me.pnMinimo.Controls.Add(Me.Label20)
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
        Me.pnMinimo.Controls.Add(Me.Label21)
        Me.pnMinimo.Controls.Add(Me.Label22)
        Me.pnMinimo.Controls.Add(Me.Label23)
        Me.pnMinimo.Controls.Add(Me.Label24)
        Me.pnMinimo.Controls.Add(Me.Label25)
        Me.pnMinimo.Controls.Add(Me.Label26)
        Me.pnMinimo.Controls.Add(Me.Label27)
        Me.pnMinimo.Controls.Add(Me.Label28)
        Me.pnMinimo.Controls.Add(Me.rVSbis)
        Me.pnMinimo.Controls.Add(Me.Label29)
        Me.pnMinimo.Controls.Add(Me.rVZUbis)
        Me.pnMinimo.donde = controles.orientacion.vertical
        Me.pnMinimo.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.pnMinimo.lin = 9
        Me.pnMinimo.Location = New Point(3, 111)
        Me.pnMinimo.Name = "pnMinimo"
        Me.pnMinimo.Size = New Size(488, 174)
        Me.pnMinimo.TabIndex = 557
        Me.pnMinimo.tamano = controles.tamano.grande
        Me.pnMinimo.titulo = "Minimo"
        '
        'Label7
        '
        Me.Label7.BackColor = Color.Transparent
        Me.Label7.FlatStyle = FlatStyle.Popup
        Me.Label7.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label7.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label7.Location = New Point(350, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Size(38, 18)
        Me.Label7.TabIndex = 499
        Me.Label7.Tag = "12"
        Me.Label7.Text = "Lwa"
        Me.Label7.TextAlign = ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = Color.Transparent
        Me.Label1.FlatStyle = FlatStyle.Popup
        Me.Label1.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = Color.DarkOrange
        Me.Label1.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label1.Location = New Point(435, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(39, 18)
        Me.Label1.TabIndex = 498
        Me.Label1.Tag = "12"
        Me.Label1.Text = "dB(A)"
        Me.Label1.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = Color.Transparent
        Me.Label5.FlatStyle = FlatStyle.Popup
        Me.Label5.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = Color.DarkOrange
        Me.Label5.Location = New Point(99, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(21, 18)
        Me.Label5.TabIndex = 497
        Me.Label5.Tag = "12"
        Me.Label5.Text = "dB"
        Me.Label5.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblAtenuacionBis
        '
        Me.lblAtenuacionBis.BackColor = Color.Transparent
        Me.lblAtenuacionBis.FlatStyle = FlatStyle.Popup
        Me.lblAtenuacionBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtenuacionBis.ForeColor = Color.DimGray
        Me.lblAtenuacionBis.Location = New Point(126, 137)
        Me.lblAtenuacionBis.Name = "lblAtenuacionBis"
        Me.lblAtenuacionBis.Size = New Size(344, 18)
        Me.lblAtenuacionBis.TabIndex = 496
        Me.lblAtenuacionBis.Text = "(Atenuacion segun VDI2081)"
        Me.lblAtenuacionBis.TextAlign = ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = Color.Transparent
        Me.Label8.FlatStyle = FlatStyle.Popup
        Me.Label8.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label8.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label8.Location = New Point(396, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(37, 18)
        Me.Label8.TabIndex = 495
        Me.Label8.Tag = "12"
        Me.Label8.Text = "Lpa"
        Me.Label8.TextAlign = ContentAlignment.MiddleRight
        '
        'rLwaAbBis
        '
        Me.rLwaAbBis.BackColor = Color.Transparent
        Me.rLwaAbBis.FlatStyle = FlatStyle.Popup
        Me.rLwaAbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaAbBis.ForeColor = Color.DimGray
        Me.rLwaAbBis.Location = New Point(350, 116)
        Me.rLwaAbBis.Name = "rLwaAbBis"
        Me.rLwaAbBis.Size = New Size(38, 18)
        Me.rLwaAbBis.TabIndex = 494
        Me.rLwaAbBis.Text = "0"
        Me.rLwaAbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'rLwaStBis
        '
        Me.rLwaStBis.BackColor = Color.Transparent
        Me.rLwaStBis.FlatStyle = FlatStyle.Popup
        Me.rLwaStBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaStBis.ForeColor = Color.DimGray
        Me.rLwaStBis.Location = New Point(350, 99)
        Me.rLwaStBis.Name = "rLwaStBis"
        Me.rLwaStBis.Size = New Size(38, 18)
        Me.rLwaStBis.TabIndex = 493
        Me.rLwaStBis.Text = "0"
        Me.rLwaStBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r63AbBis
        '
        Me.r63AbBis.BackColor = Color.White
        Me.r63AbBis.BorderStyle = BorderStyle.FixedSingle
        Me.r63AbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r63AbBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r63AbBis.Location = New Point(124, 116)
        Me.r63AbBis.Name = "r63AbBis"
        Me.r63AbBis.Size = New Size(30, 18)
        Me.r63AbBis.TabIndex = 477
        Me.r63AbBis.Tag = ""
        Me.r63AbBis.Text = "0"
        Me.r63AbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r125AbBis
        '
        Me.r125AbBis.BackColor = Color.White
        Me.r125AbBis.BorderStyle = BorderStyle.FixedSingle
        Me.r125AbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r125AbBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r125AbBis.Location = New Point(151, 116)
        Me.r125AbBis.Name = "r125AbBis"
        Me.r125AbBis.Size = New Size(30, 18)
        Me.r125AbBis.TabIndex = 475
        Me.r125AbBis.Tag = ""
        Me.r125AbBis.Text = "0"
        Me.r125AbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r250AbBis
        '
        Me.r250AbBis.BackColor = Color.White
        Me.r250AbBis.BorderStyle = BorderStyle.FixedSingle
        Me.r250AbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r250AbBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r250AbBis.Location = New Point(178, 116)
        Me.r250AbBis.Name = "r250AbBis"
        Me.r250AbBis.Size = New Size(30, 18)
        Me.r250AbBis.TabIndex = 476
        Me.r250AbBis.Tag = ""
        Me.r250AbBis.Text = "0"
        Me.r250AbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r500AbBis
        '
        Me.r500AbBis.BackColor = Color.White
        Me.r500AbBis.BorderStyle = BorderStyle.FixedSingle
        Me.r500AbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r500AbBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r500AbBis.Location = New Point(205, 116)
        Me.r500AbBis.Name = "r500AbBis"
        Me.r500AbBis.Size = New Size(30, 18)
        Me.r500AbBis.TabIndex = 478
        Me.r500AbBis.Tag = ""
        Me.r500AbBis.Text = "0"
        Me.r500AbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r1000AbBis
        '
        Me.r1000AbBis.BackColor = Color.White
        Me.r1000AbBis.BorderStyle = BorderStyle.FixedSingle
        Me.r1000AbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r1000AbBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r1000AbBis.Location = New Point(232, 116)
        Me.r1000AbBis.Name = "r1000AbBis"
        Me.r1000AbBis.Size = New Size(30, 18)
        Me.r1000AbBis.TabIndex = 479
        Me.r1000AbBis.Tag = ""
        Me.r1000AbBis.Text = "0"
        Me.r1000AbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r2000AbBis
        '
        Me.r2000AbBis.BackColor = Color.White
        Me.r2000AbBis.BorderStyle = BorderStyle.FixedSingle
        Me.r2000AbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r2000AbBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r2000AbBis.Location = New Point(260, 116)
        Me.r2000AbBis.Name = "r2000AbBis"
        Me.r2000AbBis.Size = New Size(30, 18)
        Me.r2000AbBis.TabIndex = 480
        Me.r2000AbBis.Tag = ""
        Me.r2000AbBis.Text = "0"
        Me.r2000AbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r4000AbBis
        '
        Me.r4000AbBis.BackColor = Color.White
        Me.r4000AbBis.BorderStyle = BorderStyle.FixedSingle
        Me.r4000AbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r4000AbBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r4000AbBis.Location = New Point(287, 116)
        Me.r4000AbBis.Name = "r4000AbBis"
        Me.r4000AbBis.Size = New Size(30, 18)
        Me.r4000AbBis.TabIndex = 481
        Me.r4000AbBis.Tag = ""
        Me.r4000AbBis.Text = "0"
        Me.r4000AbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r8000AbBis
        '
        Me.r8000AbBis.BackColor = Color.White
        Me.r8000AbBis.BorderStyle = BorderStyle.FixedSingle
        Me.r8000AbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r8000AbBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r8000AbBis.Location = New Point(314, 116)
        Me.r8000AbBis.Name = "r8000AbBis"
        Me.r8000AbBis.Size = New Size(30, 18)
        Me.r8000AbBis.TabIndex = 482
        Me.r8000AbBis.Tag = ""
        Me.r8000AbBis.Text = "0"
        Me.r8000AbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'rLPAbBis
        '
        Me.rLPAbBis.BackColor = Color.Transparent
        Me.rLPAbBis.FlatStyle = FlatStyle.Popup
        Me.rLPAbBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rLPAbBis.ForeColor = Color.DimGray
        Me.rLPAbBis.Location = New Point(396, 116)
        Me.rLPAbBis.Name = "rLPAbBis"
        Me.rLPAbBis.Size = New Size(37, 18)
        Me.rLPAbBis.TabIndex = 474
        Me.rLPAbBis.Text = "0"
        Me.rLPAbBis.TextAlign = ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = Color.Transparent
        Me.Label10.FlatStyle = FlatStyle.Popup
        Me.Label10.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = Color.DarkOrange
        Me.Label10.Location = New Point(99, 99)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Size(21, 18)
        Me.Label10.TabIndex = 472
        Me.Label10.Tag = "12"
        Me.Label10.Text = "dB"
        Me.Label10.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label9.BorderStyle = BorderStyle.FixedSingle
        Me.Label9.FlatStyle = FlatStyle.Popup
        Me.Label9.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = Color.White
        Me.Label9.Location = New Point(151, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New Size(30, 18)
        Me.Label9.TabIndex = 465
        Me.Label9.Tag = "12"
        Me.Label9.Text = "125"
        Me.Label9.TextAlign = ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label12.BorderStyle = BorderStyle.FixedSingle
        Me.Label12.FlatStyle = FlatStyle.Popup
        Me.Label12.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = Color.White
        Me.Label12.Location = New Point(205, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New Size(30, 18)
        Me.Label12.TabIndex = 466
        Me.Label12.Tag = "12"
        Me.Label12.Text = "500"
        Me.Label12.TextAlign = ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label14.BorderStyle = BorderStyle.FixedSingle
        Me.Label14.FlatStyle = FlatStyle.Popup
        Me.Label14.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = Color.White
        Me.Label14.Location = New Point(178, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New Size(30, 18)
        Me.Label14.TabIndex = 464
        Me.Label14.Tag = "12"
        Me.Label14.Text = "250"
        Me.Label14.TextAlign = ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label15.BorderStyle = BorderStyle.FixedSingle
        Me.Label15.FlatStyle = FlatStyle.Popup
        Me.Label15.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = Color.White
        Me.Label15.Location = New Point(314, 82)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New Size(30, 18)
        Me.Label15.TabIndex = 470
        Me.Label15.Tag = "12"
        Me.Label15.Text = "8k"
        Me.Label15.TextAlign = ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label16.BorderStyle = BorderStyle.FixedSingle
        Me.Label16.FlatStyle = FlatStyle.Popup
        Me.Label16.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = Color.White
        Me.Label16.Location = New Point(287, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New Size(30, 18)
        Me.Label16.TabIndex = 469
        Me.Label16.Tag = "12"
        Me.Label16.Text = "4k"
        Me.Label16.TextAlign = ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label17.BorderStyle = BorderStyle.FixedSingle
        Me.Label17.FlatStyle = FlatStyle.Popup
        Me.Label17.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = Color.White
        Me.Label17.Location = New Point(260, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New Size(30, 18)
        Me.Label17.TabIndex = 468
        Me.Label17.Tag = "12"
        Me.Label17.Text = "2k"
        Me.Label17.TextAlign = ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label18.BorderStyle = BorderStyle.FixedSingle
        Me.Label18.FlatStyle = FlatStyle.Popup
        Me.Label18.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = Color.White
        Me.Label18.Location = New Point(232, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New Size(30, 18)
        Me.Label18.TabIndex = 467
        Me.Label18.Tag = "12"
        Me.Label18.Text = "1k"
        Me.Label18.TextAlign = ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label19.BorderStyle = BorderStyle.FixedSingle
        Me.Label19.FlatStyle = FlatStyle.Popup
        Me.Label19.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = Color.White
        Me.Label19.Location = New Point(124, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New Size(30, 18)
        Me.Label19.TabIndex = 463
        Me.Label19.Tag = "12"
        Me.Label19.Text = "63"
        Me.Label19.TextAlign = ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = Color.Transparent
        Me.Label20.FlatStyle = FlatStyle.Popup
        Me.Label20.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = Color.DarkOrange
        Me.Label20.Location = New Point(99, 82)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New Size(21, 18)
        Me.Label20.TabIndex = 471
        Me.Label20.Tag = ""
        Me.Label20.Text = "Hz"
        Me.Label20.TextAlign = ContentAlignment.MiddleLeft
        '
        'r63StBis
        '
        Me.r63StBis.BackColor = Color.White
        Me.r63StBis.BorderStyle = BorderStyle.FixedSingle
        Me.r63StBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r63StBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r63StBis.Location = New Point(124, 99)
        Me.r63StBis.Name = "r63StBis"
        Me.r63StBis.Size = New Size(30, 18)
        Me.r63StBis.TabIndex = 457
        Me.r63StBis.Tag = ""
        Me.r63StBis.Text = "0"
        Me.r63StBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r125StBis
        '
        Me.r125StBis.BackColor = Color.White
        Me.r125StBis.BorderStyle = BorderStyle.FixedSingle
        Me.r125StBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r125StBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r125StBis.Location = New Point(151, 99)
        Me.r125StBis.Name = "r125StBis"
        Me.r125StBis.Size = New Size(30, 18)
        Me.r125StBis.TabIndex = 455
        Me.r125StBis.Tag = ""
        Me.r125StBis.Text = "0"
        Me.r125StBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r250StBis
        '
        Me.r250StBis.BackColor = Color.White
        Me.r250StBis.BorderStyle = BorderStyle.FixedSingle
        Me.r250StBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r250StBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r250StBis.Location = New Point(178, 99)
        Me.r250StBis.Name = "r250StBis"
        Me.r250StBis.Size = New Size(30, 18)
        Me.r250StBis.TabIndex = 456
        Me.r250StBis.Tag = ""
        Me.r250StBis.Text = "0"
        Me.r250StBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r500StBis
        '
        Me.r500StBis.BackColor = Color.White
        Me.r500StBis.BorderStyle = BorderStyle.FixedSingle
        Me.r500StBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r500StBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r500StBis.Location = New Point(205, 99)
        Me.r500StBis.Name = "r500StBis"
        Me.r500StBis.Size = New Size(30, 18)
        Me.r500StBis.TabIndex = 458
        Me.r500StBis.Tag = ""
        Me.r500StBis.Text = "0"
        Me.r500StBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r1000StBis
        '
        Me.r1000StBis.BackColor = Color.White
        Me.r1000StBis.BorderStyle = BorderStyle.FixedSingle
        Me.r1000StBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r1000StBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r1000StBis.Location = New Point(232, 99)
        Me.r1000StBis.Name = "r1000StBis"
        Me.r1000StBis.Size = New Size(30, 18)
        Me.r1000StBis.TabIndex = 459
        Me.r1000StBis.Tag = ""
        Me.r1000StBis.Text = "0"
        Me.r1000StBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r2000StBis
        '
        Me.r2000StBis.BackColor = Color.White
        Me.r2000StBis.BorderStyle = BorderStyle.FixedSingle
        Me.r2000StBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r2000StBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r2000StBis.Location = New Point(260, 99)
        Me.r2000StBis.Name = "r2000StBis"
        Me.r2000StBis.Size = New Size(30, 18)
        Me.r2000StBis.TabIndex = 460
        Me.r2000StBis.Tag = ""
        Me.r2000StBis.Text = "0"
        Me.r2000StBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r4000StBis
        '
        Me.r4000StBis.BackColor = Color.White
        Me.r4000StBis.BorderStyle = BorderStyle.FixedSingle
        Me.r4000StBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r4000StBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r4000StBis.Location = New Point(287, 99)
        Me.r4000StBis.Name = "r4000StBis"
        Me.r4000StBis.Size = New Size(30, 18)
        Me.r4000StBis.TabIndex = 461
        Me.r4000StBis.Tag = ""
        Me.r4000StBis.Text = "0"
        Me.r4000StBis.TextAlign = ContentAlignment.MiddleRight
        '
        'r8000StBis
        '
        Me.r8000StBis.BackColor = Color.White
        Me.r8000StBis.BorderStyle = BorderStyle.FixedSingle
        Me.r8000StBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r8000StBis.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r8000StBis.Location = New Point(314, 99)
        Me.r8000StBis.Name = "r8000StBis"
        Me.r8000StBis.Size = New Size(30, 18)
        Me.r8000StBis.TabIndex = 462
        Me.r8000StBis.Tag = ""
        Me.r8000StBis.Text = "0"
        Me.r8000StBis.TextAlign = ContentAlignment.MiddleRight
        '
        'rLPStBis
        '
        Me.rLPStBis.BackColor = Color.Transparent
        Me.rLPStBis.FlatStyle = FlatStyle.Popup
        Me.rLPStBis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rLPStBis.ForeColor = Color.DimGray
        Me.rLPStBis.Location = New Point(396, 99)
        Me.rLPStBis.Name = "rLPStBis"
        Me.rLPStBis.Size = New Size(37, 18)
        Me.rLPStBis.TabIndex = 416
        Me.rLPStBis.Text = "0"
        Me.rLPStBis.TextAlign = ContentAlignment.MiddleRight
        '
        'rAPTbis
        '
        Me.rAPTbis.BackColor = Color.Transparent
        Me.rAPTbis.FlatStyle = FlatStyle.Popup
        Me.rAPTbis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rAPTbis.ForeColor = Color.DimGray
        Me.rAPTbis.Location = New Point(119, 42)
        Me.rAPTbis.Name = "rAPTbis"
        Me.rAPTbis.Size = New Size(51, 15)
        Me.rAPTbis.TabIndex = 415
        Me.rAPTbis.Text = "0"
        Me.rAPTbis.TextAlign = ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = Color.Transparent
        Me.Label21.FlatStyle = FlatStyle.Popup
        Me.Label21.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label21.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label21.Location = New Point(56, 42)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New Size(57, 15)
        Me.Label21.TabIndex = 414
        Me.Label21.Tag = "12"
        Me.Label21.Text = "Δpt"
        Me.Label21.TextAlign = ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = Color.Transparent
        Me.Label22.FlatStyle = FlatStyle.Popup
        Me.Label22.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label22.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label22.Location = New Point(35, 116)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New Size(61, 18)
        Me.Label22.TabIndex = 413
        Me.Label22.Tag = "12"
        Me.Label22.Text = "Lw (ab)"
        Me.Label22.TextAlign = ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = Color.Transparent
        Me.Label23.FlatStyle = FlatStyle.Popup
        Me.Label23.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label23.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label23.Location = New Point(42, 99)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New Size(54, 18)
        Me.Label23.TabIndex = 412
        Me.Label23.Tag = "12"
        Me.Label23.Text = "Lw (st)"
        Me.Label23.TextAlign = ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = Color.Transparent
        Me.Label24.FlatStyle = FlatStyle.Popup
        Me.Label24.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = Color.DarkOrange
        Me.Label24.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label24.Location = New Point(175, 42)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New Size(36, 15)
        Me.Label24.TabIndex = 411
        Me.Label24.Tag = "12"
        Me.Label24.Text = "Pa"
        Me.Label24.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = Color.Transparent
        Me.Label25.FlatStyle = FlatStyle.Popup
        Me.Label25.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = Color.DarkOrange
        Me.Label25.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label25.Location = New Point(435, 116)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New Size(39, 18)
        Me.Label25.TabIndex = 409
        Me.Label25.Tag = "12"
        Me.Label25.Text = "dB(A)"
        Me.Label25.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = Color.Transparent
        Me.Label26.FlatStyle = FlatStyle.Popup
        Me.Label26.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = Color.DarkOrange
        Me.Label26.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label26.Location = New Point(369, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New Size(36, 15)
        Me.Label26.TabIndex = 408
        Me.Label26.Tag = "12"
        Me.Label26.Text = "m/s"
        Me.Label26.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = Color.Transparent
        Me.Label27.FlatStyle = FlatStyle.Popup
        Me.Label27.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = Color.DarkOrange
        Me.Label27.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label27.Location = New Point(175, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New Size(36, 15)
        Me.Label27.TabIndex = 406
        Me.Label27.Tag = "12"
        Me.Label27.Text = "m³/h"
        Me.Label27.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = Color.Transparent
        Me.Label28.FlatStyle = FlatStyle.Popup
        Me.Label28.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label28.Location = New Point(252, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New Size(57, 15)
        Me.Label28.TabIndex = 350
        Me.Label28.Tag = "12"
        Me.Label28.Text = "vk"
        Me.Label28.TextAlign = ContentAlignment.MiddleRight
        '
        'rVSbis
        '
        Me.rVSbis.BackColor = Color.Transparent
        Me.rVSbis.FlatStyle = FlatStyle.Popup
        Me.rVSbis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rVSbis.ForeColor = Color.DimGray
        Me.rVSbis.Location = New Point(313, 22)
        Me.rVSbis.Name = "rVSbis"
        Me.rVSbis.Size = New Size(51, 15)
        Me.rVSbis.TabIndex = 352
        Me.rVSbis.Text = "0"
        Me.rVSbis.TextAlign = ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = Color.Transparent
        Me.Label29.FlatStyle = FlatStyle.Popup
        Me.Label29.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label29.Location = New Point(56, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New Size(57, 15)
        Me.Label29.TabIndex = 344
        Me.Label29.Tag = "12"
        Me.Label29.Text = "V"
        Me.Label29.TextAlign = ContentAlignment.MiddleRight
        '
        'rVZUbis
        '
        Me.rVZUbis.BackColor = Color.Transparent
        Me.rVZUbis.FlatStyle = FlatStyle.Popup
        Me.rVZUbis.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rVZUbis.ForeColor = Color.DimGray
        Me.rVZUbis.Location = New Point(119, 22)
        Me.rVZUbis.Name = "rVZUbis"
        Me.rVZUbis.Size = New Size(51, 15)
        Me.rVZUbis.TabIndex = 346
        Me.rVZUbis.Text = "0"
        Me.rVZUbis.TextAlign = ContentAlignment.MiddleRight
        '
        'pnMaximo
        '
        Me.pnMaximo.BackColor = Color.White
        Me.pnMaximo.borde = True
        Me.pnMaximo.colorBelvovia = True
        Me.pnMaximo.Controls.Add(Me.Label36)
        Me.pnMaximo.Controls.Add(Me.Label37)
        Me.pnMaximo.Controls.Add(Me.Label40)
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
        Me.pnMaximo.donde = controles.orientacion.vertical
        Me.pnMaximo.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.pnMaximo.lin = 9
        Me.pnMaximo.Location = New Point(494, 111)
        Me.pnMaximo.Name = "pnMaximo"
        Me.pnMaximo.Size = New Size(488, 174)
        Me.pnMaximo.TabIndex = 556
        Me.pnMaximo.tamano = controles.tamano.grande
        Me.pnMaximo.titulo = "Max"
        '
        'Label36
        '
        Me.Label36.BackColor = Color.Transparent
        Me.Label36.FlatStyle = FlatStyle.Popup
        Me.Label36.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label36.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label36.Location = New Point(350, 81)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New Size(38, 18)
        Me.Label36.TabIndex = 500
        Me.Label36.Tag = "12"
        Me.Label36.Text = "Lwa"
        Me.Label36.TextAlign = ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = Color.Transparent
        Me.Label37.FlatStyle = FlatStyle.Popup
        Me.Label37.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = Color.DarkOrange
        Me.Label37.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label37.Location = New Point(436, 99)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New Size(39, 18)
        Me.Label37.TabIndex = 498
        Me.Label37.Tag = "12"
        Me.Label37.Text = "dB(A)"
        Me.Label37.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.BackColor = Color.Transparent
        Me.Label40.FlatStyle = FlatStyle.Popup
        Me.Label40.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = Color.DarkOrange
        Me.Label40.Location = New Point(99, 116)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New Size(21, 18)
        Me.Label40.TabIndex = 497
        Me.Label40.Tag = "12"
        Me.Label40.Text = "dB"
        Me.Label40.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblAtenuacion
        '
        Me.lblAtenuacion.BackColor = Color.Transparent
        Me.lblAtenuacion.FlatStyle = FlatStyle.Popup
        Me.lblAtenuacion.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtenuacion.ForeColor = Color.DimGray
        Me.lblAtenuacion.Location = New Point(125, 137)
        Me.lblAtenuacion.Name = "lblAtenuacion"
        Me.lblAtenuacion.Size = New Size(350, 18)
        Me.lblAtenuacion.TabIndex = 496
        Me.lblAtenuacion.Text = "(Atenuacion segun VDI2081)"
        Me.lblAtenuacion.TextAlign = ContentAlignment.MiddleRight
        '
        'Lpa
        '
        Me.Lpa.BackColor = Color.Transparent
        Me.Lpa.FlatStyle = FlatStyle.Popup
        Me.Lpa.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Lpa.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Lpa.ImageAlign = ContentAlignment.MiddleLeft
        Me.Lpa.Location = New Point(393, 81)
        Me.Lpa.Name = "Lpa"
        Me.Lpa.Size = New Size(37, 18)
        Me.Lpa.TabIndex = 495
        Me.Lpa.Tag = "12"
        Me.Lpa.Text = "Lpa"
        Me.Lpa.TextAlign = ContentAlignment.MiddleRight
        '
        'rLWAAb
        '
        Me.rLWAAb.BackColor = Color.Transparent
        Me.rLWAAb.FlatStyle = FlatStyle.Popup
        Me.rLWAAb.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rLWAAb.ForeColor = Color.DimGray
        Me.rLWAAb.Location = New Point(357, 117)
        Me.rLWAAb.Name = "rLWAAb"
        Me.rLWAAb.Size = New Size(31, 18)
        Me.rLWAAb.TabIndex = 494
        Me.rLWAAb.Text = "0"
        Me.rLWAAb.TextAlign = ContentAlignment.MiddleRight
        '
        'rLWASt
        '
        Me.rLWASt.BackColor = Color.Transparent
        Me.rLWASt.FlatStyle = FlatStyle.Popup
        Me.rLWASt.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rLWASt.ForeColor = Color.DimGray
        Me.rLWASt.Location = New Point(357, 100)
        Me.rLWASt.Name = "rLWASt"
        Me.rLWASt.Size = New Size(31, 18)
        Me.rLWASt.TabIndex = 493
        Me.rLWASt.Text = "0"
        Me.rLWASt.TextAlign = ContentAlignment.MiddleRight
        '
        'r63Ab
        '
        Me.r63Ab.BackColor = Color.White
        Me.r63Ab.BorderStyle = BorderStyle.FixedSingle
        Me.r63Ab.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r63Ab.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r63Ab.Location = New Point(124, 116)
        Me.r63Ab.Name = "r63Ab"
        Me.r63Ab.Size = New Size(30, 18)
        Me.r63Ab.TabIndex = 477
        Me.r63Ab.Tag = ""
        Me.r63Ab.Text = "0"
        Me.r63Ab.TextAlign = ContentAlignment.MiddleRight
        '
        'r125Ab
        '
        Me.r125Ab.BackColor = Color.White
        Me.r125Ab.BorderStyle = BorderStyle.FixedSingle
        Me.r125Ab.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r125Ab.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r125Ab.Location = New Point(151, 116)
        Me.r125Ab.Name = "r125Ab"
        Me.r125Ab.Size = New Size(30, 18)
        Me.r125Ab.TabIndex = 475
        Me.r125Ab.Tag = ""
        Me.r125Ab.Text = "0"
        Me.r125Ab.TextAlign = ContentAlignment.MiddleRight
        '
        'r250Ab
        '
        Me.r250Ab.BackColor = Color.White
        Me.r250Ab.BorderStyle = BorderStyle.FixedSingle
        Me.r250Ab.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r250Ab.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r250Ab.Location = New Point(178, 116)
        Me.r250Ab.Name = "r250Ab"
        Me.r250Ab.Size = New Size(30, 18)
        Me.r250Ab.TabIndex = 476
        Me.r250Ab.Tag = ""
        Me.r250Ab.Text = "0"
        Me.r250Ab.TextAlign = ContentAlignment.MiddleRight
        '
        'r500Ab
        '
        Me.r500Ab.BackColor = Color.White
        Me.r500Ab.BorderStyle = BorderStyle.FixedSingle
        Me.r500Ab.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r500Ab.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r500Ab.Location = New Point(205, 116)
        Me.r500Ab.Name = "r500Ab"
        Me.r500Ab.Size = New Size(30, 18)
        Me.r500Ab.TabIndex = 478
        Me.r500Ab.Tag = ""
        Me.r500Ab.Text = "0"
        Me.r500Ab.TextAlign = ContentAlignment.MiddleRight
        '
        'r1000Ab
        '
        Me.r1000Ab.BackColor = Color.White
        Me.r1000Ab.BorderStyle = BorderStyle.FixedSingle
        Me.r1000Ab.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r1000Ab.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r1000Ab.Location = New Point(232, 116)
        Me.r1000Ab.Name = "r1000Ab"
        Me.r1000Ab.Size = New Size(30, 18)
        Me.r1000Ab.TabIndex = 479
        Me.r1000Ab.Tag = ""
        Me.r1000Ab.Text = "0"
        Me.r1000Ab.TextAlign = ContentAlignment.MiddleRight
        '
        'r2000Ab
        '
        Me.r2000Ab.BackColor = Color.White
        Me.r2000Ab.BorderStyle = BorderStyle.FixedSingle
        Me.r2000Ab.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r2000Ab.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r2000Ab.Location = New Point(260, 116)
        Me.r2000Ab.Name = "r2000Ab"
        Me.r2000Ab.Size = New Size(30, 18)
        Me.r2000Ab.TabIndex = 480
        Me.r2000Ab.Tag = ""
        Me.r2000Ab.Text = "0"
        Me.r2000Ab.TextAlign = ContentAlignment.MiddleRight
        '
        'r4000Ab
        '
        Me.r4000Ab.BackColor = Color.White
        Me.r4000Ab.BorderStyle = BorderStyle.FixedSingle
        Me.r4000Ab.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r4000Ab.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r4000Ab.Location = New Point(287, 116)
        Me.r4000Ab.Name = "r4000Ab"
        Me.r4000Ab.Size = New Size(30, 18)
        Me.r4000Ab.TabIndex = 481
        Me.r4000Ab.Tag = ""
        Me.r4000Ab.Text = "0"
        Me.r4000Ab.TextAlign = ContentAlignment.MiddleRight
        '
        'r8000Ab
        '
        Me.r8000Ab.BackColor = Color.White
        Me.r8000Ab.BorderStyle = BorderStyle.FixedSingle
        Me.r8000Ab.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r8000Ab.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r8000Ab.Location = New Point(314, 116)
        Me.r8000Ab.Name = "r8000Ab"
        Me.r8000Ab.Size = New Size(30, 18)
        Me.r8000Ab.TabIndex = 482
        Me.r8000Ab.Tag = ""
        Me.r8000Ab.Text = "0"
        Me.r8000Ab.TextAlign = ContentAlignment.MiddleRight
        '
        'rLPAb
        '
        Me.rLPAb.BackColor = Color.Transparent
        Me.rLPAb.FlatStyle = FlatStyle.Popup
        Me.rLPAb.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rLPAb.ForeColor = Color.DimGray
        Me.rLPAb.Location = New Point(393, 116)
        Me.rLPAb.Name = "rLPAb"
        Me.rLPAb.Size = New Size(37, 18)
        Me.rLPAb.TabIndex = 474
        Me.rLPAb.Text = "0"
        Me.rLPAb.TextAlign = ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.BackColor = Color.Transparent
        Me.Label76.FlatStyle = FlatStyle.Popup
        Me.Label76.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = Color.DarkOrange
        Me.Label76.Location = New Point(99, 99)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New Size(21, 18)
        Me.Label76.TabIndex = 472
        Me.Label76.Tag = "12"
        Me.Label76.Text = "dB"
        Me.Label76.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label77.BorderStyle = BorderStyle.FixedSingle
        Me.Label77.FlatStyle = FlatStyle.Popup
        Me.Label77.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = Color.White
        Me.Label77.Location = New Point(151, 82)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New Size(30, 18)
        Me.Label77.TabIndex = 465
        Me.Label77.Tag = "12"
        Me.Label77.Text = "125"
        Me.Label77.TextAlign = ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label78.BorderStyle = BorderStyle.FixedSingle
        Me.Label78.FlatStyle = FlatStyle.Popup
        Me.Label78.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = Color.White
        Me.Label78.Location = New Point(205, 82)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New Size(30, 18)
        Me.Label78.TabIndex = 466
        Me.Label78.Tag = "12"
        Me.Label78.Text = "500"
        Me.Label78.TextAlign = ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label79.BorderStyle = BorderStyle.FixedSingle
        Me.Label79.FlatStyle = FlatStyle.Popup
        Me.Label79.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = Color.White
        Me.Label79.Location = New Point(178, 82)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New Size(30, 18)
        Me.Label79.TabIndex = 464
        Me.Label79.Tag = "12"
        Me.Label79.Text = "250"
        Me.Label79.TextAlign = ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label80.BorderStyle = BorderStyle.FixedSingle
        Me.Label80.FlatStyle = FlatStyle.Popup
        Me.Label80.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = Color.White
        Me.Label80.Location = New Point(314, 82)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New Size(30, 18)
        Me.Label80.TabIndex = 470
        Me.Label80.Tag = "12"
        Me.Label80.Text = "8k"
        Me.Label80.TextAlign = ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label81.BorderStyle = BorderStyle.FixedSingle
        Me.Label81.FlatStyle = FlatStyle.Popup
        Me.Label81.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = Color.White
        Me.Label81.Location = New Point(287, 82)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New Size(30, 18)
        Me.Label81.TabIndex = 469
        Me.Label81.Tag = "12"
        Me.Label81.Text = "4k"
        Me.Label81.TextAlign = ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label82.BorderStyle = BorderStyle.FixedSingle
        Me.Label82.FlatStyle = FlatStyle.Popup
        Me.Label82.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = Color.White
        Me.Label82.Location = New Point(260, 82)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New Size(30, 18)
        Me.Label82.TabIndex = 468
        Me.Label82.Tag = "12"
        Me.Label82.Text = "2k"
        Me.Label82.TextAlign = ContentAlignment.MiddleRight
        '
        'Label83
        '
        Me.Label83.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label83.BorderStyle = BorderStyle.FixedSingle
        Me.Label83.FlatStyle = FlatStyle.Popup
        Me.Label83.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = Color.White
        Me.Label83.Location = New Point(232, 82)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New Size(30, 18)
        Me.Label83.TabIndex = 467
        Me.Label83.Tag = "12"
        Me.Label83.Text = "1k"
        Me.Label83.TextAlign = ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label84.BorderStyle = BorderStyle.FixedSingle
        Me.Label84.FlatStyle = FlatStyle.Popup
        Me.Label84.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = Color.White
        Me.Label84.Location = New Point(124, 82)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New Size(30, 18)
        Me.Label84.TabIndex = 463
        Me.Label84.Tag = "12"
        Me.Label84.Text = "63"
        Me.Label84.TextAlign = ContentAlignment.MiddleRight
        '
        'Label85
        '
        Me.Label85.BackColor = Color.Transparent
        Me.Label85.FlatStyle = FlatStyle.Popup
        Me.Label85.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = Color.DarkOrange
        Me.Label85.Location = New Point(99, 82)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New Size(21, 18)
        Me.Label85.TabIndex = 471
        Me.Label85.Tag = ""
        Me.Label85.Text = "Hz"
        Me.Label85.TextAlign = ContentAlignment.MiddleLeft
        '
        'r63St
        '
        Me.r63St.BackColor = Color.White
        Me.r63St.BorderStyle = BorderStyle.FixedSingle
        Me.r63St.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r63St.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r63St.Location = New Point(124, 99)
        Me.r63St.Name = "r63St"
        Me.r63St.Size = New Size(30, 18)
        Me.r63St.TabIndex = 457
        Me.r63St.Tag = ""
        Me.r63St.Text = "0"
        Me.r63St.TextAlign = ContentAlignment.MiddleRight
        '
        'r125St
        '
        Me.r125St.BackColor = Color.White
        Me.r125St.BorderStyle = BorderStyle.FixedSingle
        Me.r125St.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r125St.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r125St.Location = New Point(151, 99)
        Me.r125St.Name = "r125St"
        Me.r125St.Size = New Size(30, 18)
        Me.r125St.TabIndex = 455
        Me.r125St.Tag = ""
        Me.r125St.Text = "0"
        Me.r125St.TextAlign = ContentAlignment.MiddleRight
        '
        'r250St
        '
        Me.r250St.BackColor = Color.White
        Me.r250St.BorderStyle = BorderStyle.FixedSingle
        Me.r250St.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r250St.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r250St.Location = New Point(178, 99)
        Me.r250St.Name = "r250St"
        Me.r250St.Size = New Size(30, 18)
        Me.r250St.TabIndex = 456
        Me.r250St.Tag = ""
        Me.r250St.Text = "0"
        Me.r250St.TextAlign = ContentAlignment.MiddleRight
        '
        'r500St
        '
        Me.r500St.BackColor = Color.White
        Me.r500St.BorderStyle = BorderStyle.FixedSingle
        Me.r500St.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r500St.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r500St.Location = New Point(205, 99)
        Me.r500St.Name = "r500St"
        Me.r500St.Size = New Size(30, 18)
        Me.r500St.TabIndex = 458
        Me.r500St.Tag = ""
        Me.r500St.Text = "0"
        Me.r500St.TextAlign = ContentAlignment.MiddleRight
        '
        'r1000St
        '
        Me.r1000St.BackColor = Color.White
        Me.r1000St.BorderStyle = BorderStyle.FixedSingle
        Me.r1000St.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r1000St.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r1000St.Location = New Point(232, 99)
        Me.r1000St.Name = "r1000St"
        Me.r1000St.Size = New Size(30, 18)
        Me.r1000St.TabIndex = 459
        Me.r1000St.Tag = ""
        Me.r1000St.Text = "0"
        Me.r1000St.TextAlign = ContentAlignment.MiddleRight
        '
        'r2000St
        '
        Me.r2000St.BackColor = Color.White
        Me.r2000St.BorderStyle = BorderStyle.FixedSingle
        Me.r2000St.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r2000St.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r2000St.Location = New Point(260, 99)
        Me.r2000St.Name = "r2000St"
        Me.r2000St.Size = New Size(30, 18)
        Me.r2000St.TabIndex = 460
        Me.r2000St.Tag = ""
        Me.r2000St.Text = "0"
        Me.r2000St.TextAlign = ContentAlignment.MiddleRight
        '
        'r4000St
        '
        Me.r4000St.BackColor = Color.White
        Me.r4000St.BorderStyle = BorderStyle.FixedSingle
        Me.r4000St.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r4000St.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r4000St.Location = New Point(287, 99)
        Me.r4000St.Name = "r4000St"
        Me.r4000St.Size = New Size(30, 18)
        Me.r4000St.TabIndex = 461
        Me.r4000St.Tag = ""
        Me.r4000St.Text = "0"
        Me.r4000St.TextAlign = ContentAlignment.MiddleRight
        '
        'r8000St
        '
        Me.r8000St.BackColor = Color.White
        Me.r8000St.BorderStyle = BorderStyle.FixedSingle
        Me.r8000St.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r8000St.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r8000St.Location = New Point(314, 99)
        Me.r8000St.Name = "r8000St"
        Me.r8000St.Size = New Size(30, 18)
        Me.r8000St.TabIndex = 462
        Me.r8000St.Tag = ""
        Me.r8000St.Text = "0"
        Me.r8000St.TextAlign = ContentAlignment.MiddleRight
        '
        'rLPSt
        '
        Me.rLPSt.BackColor = Color.Transparent
        Me.rLPSt.FlatStyle = FlatStyle.Popup
        Me.rLPSt.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rLPSt.ForeColor = Color.DimGray
        Me.rLPSt.Location = New Point(393, 99)
        Me.rLPSt.Name = "rLPSt"
        Me.rLPSt.Size = New Size(37, 18)
        Me.rLPSt.TabIndex = 416
        Me.rLPSt.Text = "0"
        Me.rLPSt.TextAlign = ContentAlignment.MiddleRight
        '
        'rAPT
        '
        Me.rAPT.BackColor = Color.Transparent
        Me.rAPT.FlatStyle = FlatStyle.Popup
        Me.rAPT.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rAPT.ForeColor = Color.DimGray
        Me.rAPT.Location = New Point(119, 42)
        Me.rAPT.Name = "rAPT"
        Me.rAPT.Size = New Size(51, 15)
        Me.rAPT.TabIndex = 415
        Me.rAPT.Text = "0"
        Me.rAPT.TextAlign = ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.BackColor = Color.Transparent
        Me.Label96.FlatStyle = FlatStyle.Popup
        Me.Label96.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label96.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label96.Location = New Point(56, 42)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New Size(57, 15)
        Me.Label96.TabIndex = 414
        Me.Label96.Tag = "12"
        Me.Label96.Text = "Δpt"
        Me.Label96.TextAlign = ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.BackColor = Color.Transparent
        Me.Label97.FlatStyle = FlatStyle.Popup
        Me.Label97.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label97.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label97.Location = New Point(35, 116)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New Size(61, 18)
        Me.Label97.TabIndex = 413
        Me.Label97.Tag = "12"
        Me.Label97.Text = "Lw (ab)"
        Me.Label97.TextAlign = ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.BackColor = Color.Transparent
        Me.Label98.FlatStyle = FlatStyle.Popup
        Me.Label98.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label98.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label98.Location = New Point(42, 99)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New Size(54, 18)
        Me.Label98.TabIndex = 412
        Me.Label98.Tag = "12"
        Me.Label98.Text = "Lw (st)"
        Me.Label98.TextAlign = ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = Color.Transparent
        Me.Label99.FlatStyle = FlatStyle.Popup
        Me.Label99.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = Color.DarkOrange
        Me.Label99.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label99.Location = New Point(175, 42)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New Size(36, 15)
        Me.Label99.TabIndex = 411
        Me.Label99.Tag = "12"
        Me.Label99.Text = "Pa"
        Me.Label99.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label100
        '
        Me.Label100.BackColor = Color.Transparent
        Me.Label100.FlatStyle = FlatStyle.Popup
        Me.Label100.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = Color.DarkOrange
        Me.Label100.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label100.Location = New Point(436, 116)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New Size(39, 18)
        Me.Label100.TabIndex = 409
        Me.Label100.Tag = "12"
        Me.Label100.Text = "dB(A)"
        Me.Label100.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label101
        '
        Me.Label101.BackColor = Color.Transparent
        Me.Label101.FlatStyle = FlatStyle.Popup
        Me.Label101.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = Color.DarkOrange
        Me.Label101.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label101.Location = New Point(369, 22)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New Size(36, 15)
        Me.Label101.TabIndex = 408
        Me.Label101.Tag = "12"
        Me.Label101.Text = "m/s"
        Me.Label101.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label102
        '
        Me.Label102.BackColor = Color.Transparent
        Me.Label102.FlatStyle = FlatStyle.Popup
        Me.Label102.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = Color.DarkOrange
        Me.Label102.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label102.Location = New Point(175, 22)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New Size(36, 15)
        Me.Label102.TabIndex = 406
        Me.Label102.Tag = "12"
        Me.Label102.Text = "m³/h"
        Me.Label102.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label92
        '
        Me.Label92.BackColor = Color.Transparent
        Me.Label92.FlatStyle = FlatStyle.Popup
        Me.Label92.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label92.Location = New Point(252, 22)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New Size(57, 15)
        Me.Label92.TabIndex = 350
        Me.Label92.Tag = "12"
        Me.Label92.Text = "vk"
        Me.Label92.TextAlign = ContentAlignment.MiddleRight
        '
        'rVS
        '
        Me.rVS.BackColor = Color.Transparent
        Me.rVS.FlatStyle = FlatStyle.Popup
        Me.rVS.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rVS.ForeColor = Color.DimGray
        Me.rVS.Location = New Point(313, 22)
        Me.rVS.Name = "rVS"
        Me.rVS.Size = New Size(51, 15)
        Me.rVS.TabIndex = 352
        Me.rVS.Text = "0"
        Me.rVS.TextAlign = ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.BackColor = Color.Transparent
        Me.Label90.FlatStyle = FlatStyle.Popup
        Me.Label90.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = Color.FromArgb(0, 159, 89)
        Me.Label90.Location = New Point(56, 22)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New Size(57, 15)
        Me.Label90.TabIndex = 344
        Me.Label90.Tag = "12"
        Me.Label90.Text = "V"
        Me.Label90.TextAlign = ContentAlignment.MiddleRight
        '
        'rVZU
        '
        Me.rVZU.BackColor = Color.Transparent
        Me.rVZU.FlatStyle = FlatStyle.Popup
        Me.rVZU.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rVZU.ForeColor = Color.DimGray
        Me.rVZU.Location = New Point(119, 22)
        Me.rVZU.Name = "rVZU"
        Me.rVZU.Size = New Size(51, 15)
        Me.rVZU.TabIndex = 346
        Me.rVZU.Text = "0"
        Me.rVZU.TextAlign = ContentAlignment.MiddleRight
        '
        'pnLim
        '
        Me.pnLim.BackColor = Color.White
        Me.pnLim.borde = True
        Me.pnLim.colorBelvovia = True
        Me.pnLim.Controls.Add(Me.pnIL)
        Me.pnLim.Controls.Add(Me.pnEIK)
        Me.pnLim.Controls.Add(Me.Label3)
        Me.pnLim.Controls.Add(Me.Label2)
        Me.pnLim.Controls.Add(Me.lblVZUmin)
        Me.pnLim.Controls.Add(Me.lblVZUmax)
        Me.pnLim.Controls.Add(Me.lblIntervalo)
        Me.pnLim.Controls.Add(Me.txtVZUmin)
        Me.pnLim.Controls.Add(Me.txtVZUMax)
        Me.pnLim.donde = controles.orientacion.vertical
        Me.pnLim.Location = New Point(5, 6)
        Me.pnLim.Name = "pnLim"
        Me.pnLim.Size = New Size(972, 102)
        Me.pnLim.TabIndex = 419
        Me.pnLim.tamano = controles.tamano.pequeno
        Me.pnLim.titulo = ""
        '
        'pnIL
        '
        Me.pnIL.BackColor = Color.White
        Me.pnIL.borde = True
        Me.pnIL.colorBelvovia = True
        Me.pnIL.Controls.Add(Me.Label6)
        Me.pnIL.Controls.Add(Me.Label38)
        Me.pnIL.Controls.Add(Me.Label41)
        Me.pnIL.Controls.Add(Me.Label42)
        Me.pnIL.Controls.Add(Me.Label43)
        Me.pnIL.Controls.Add(Me.Label44)
        Me.pnIL.Controls.Add(Me.Label45)
        Me.pnIL.Controls.Add(Me.Label46)
        Me.pnIL.Controls.Add(Me.Label47)
        Me.pnIL.Controls.Add(Me.Label48)
        Me.pnIL.Controls.Add(Me.r63il)
        Me.pnIL.Controls.Add(Me.r125il)
        Me.pnIL.Controls.Add(Me.r250il)
        Me.pnIL.Controls.Add(Me.r500il)
        Me.pnIL.Controls.Add(Me.r1000il)
        Me.pnIL.Controls.Add(Me.r2000il)
        Me.pnIL.Controls.Add(Me.r4000il)
        Me.pnIL.Controls.Add(Me.r8000il)
        Me.pnIL.Controls.Add(Me.lblIL)
        Me.pnIL.donde = controles.orientacion.horizontal
        Me.pnIL.lin = 5
        Me.pnIL.Location = New Point(494, 1)
        Me.pnIL.Name = "pnIL"
        Me.pnIL.Size = New Size(477, 100)
        Me.pnIL.TabIndex = 554
        Me.pnIL.tamano = controles.tamano.pequeno
        Me.pnIL.titulo = ""
        '
        'Label6
        '
        Me.Label6.BackColor = Color.Transparent
        Me.Label6.FlatStyle = FlatStyle.Popup
        Me.Label6.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = Color.DarkOrange
        Me.Label6.Location = New Point(216, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(21, 18)
        Me.Label6.TabIndex = 650
        Me.Label6.Tag = "12"
        Me.Label6.Text = "dB"
        Me.Label6.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label38.BorderStyle = BorderStyle.FixedSingle
        Me.Label38.FlatStyle = FlatStyle.Popup
        Me.Label38.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = Color.White
        Me.Label38.Location = New Point(268, 41)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New Size(30, 18)
        Me.Label38.TabIndex = 643
        Me.Label38.Tag = "12"
        Me.Label38.Text = "125"
        Me.Label38.TextAlign = ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label41.BorderStyle = BorderStyle.FixedSingle
        Me.Label41.FlatStyle = FlatStyle.Popup
        Me.Label41.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = Color.White
        Me.Label41.Location = New Point(322, 41)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New Size(30, 18)
        Me.Label41.TabIndex = 644
        Me.Label41.Tag = "12"
        Me.Label41.Text = "500"
        Me.Label41.TextAlign = ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label42.BorderStyle = BorderStyle.FixedSingle
        Me.Label42.FlatStyle = FlatStyle.Popup
        Me.Label42.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = Color.White
        Me.Label42.Location = New Point(295, 41)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New Size(30, 18)
        Me.Label42.TabIndex = 642
        Me.Label42.Tag = "12"
        Me.Label42.Text = "250"
        Me.Label42.TextAlign = ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label43.BorderStyle = BorderStyle.FixedSingle
        Me.Label43.FlatStyle = FlatStyle.Popup
        Me.Label43.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = Color.White
        Me.Label43.Location = New Point(431, 41)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New Size(30, 18)
        Me.Label43.TabIndex = 648
        Me.Label43.Tag = "12"
        Me.Label43.Text = "8k"
        Me.Label43.TextAlign = ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label44.BorderStyle = BorderStyle.FixedSingle
        Me.Label44.FlatStyle = FlatStyle.Popup
        Me.Label44.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = Color.White
        Me.Label44.Location = New Point(404, 41)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New Size(30, 18)
        Me.Label44.TabIndex = 647
        Me.Label44.Tag = "12"
        Me.Label44.Text = "4k"
        Me.Label44.TextAlign = ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label45.BorderStyle = BorderStyle.FixedSingle
        Me.Label45.FlatStyle = FlatStyle.Popup
        Me.Label45.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = Color.White
        Me.Label45.Location = New Point(377, 41)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New Size(30, 18)
        Me.Label45.TabIndex = 646
        Me.Label45.Tag = "12"
        Me.Label45.Text = "2k"
        Me.Label45.TextAlign = ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label46.BorderStyle = BorderStyle.FixedSingle
        Me.Label46.FlatStyle = FlatStyle.Popup
        Me.Label46.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = Color.White
        Me.Label46.Location = New Point(349, 41)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New Size(30, 18)
        Me.Label46.TabIndex = 645
        Me.Label46.Tag = "12"
        Me.Label46.Text = "1k"
        Me.Label46.TextAlign = ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label47.BorderStyle = BorderStyle.FixedSingle
        Me.Label47.FlatStyle = FlatStyle.Popup
        Me.Label47.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = Color.White
        Me.Label47.Location = New Point(241, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New Size(30, 18)
        Me.Label47.TabIndex = 641
        Me.Label47.Tag = "12"
        Me.Label47.Text = "63"
        Me.Label47.TextAlign = ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = Color.Transparent
        Me.Label48.FlatStyle = FlatStyle.Popup
        Me.Label48.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = Color.DarkOrange
        Me.Label48.Location = New Point(216, 41)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New Size(21, 18)
        Me.Label48.TabIndex = 649
        Me.Label48.Tag = ""
        Me.Label48.Text = "Hz"
        Me.Label48.TextAlign = ContentAlignment.MiddleLeft
        '
        'r63il
        '
        Me.r63il.BackColor = Color.White
        Me.r63il.BorderStyle = BorderStyle.FixedSingle
        Me.r63il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r63il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r63il.Location = New Point(241, 58)
        Me.r63il.Name = "r63il"
        Me.r63il.Size = New Size(30, 18)
        Me.r63il.TabIndex = 635
        Me.r63il.Tag = ""
        Me.r63il.Text = "0"
        Me.r63il.TextAlign = ContentAlignment.MiddleRight
        '
        'r125il
        '
        Me.r125il.BackColor = Color.White
        Me.r125il.BorderStyle = BorderStyle.FixedSingle
        Me.r125il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r125il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r125il.Location = New Point(268, 58)
        Me.r125il.Name = "r125il"
        Me.r125il.Size = New Size(30, 18)
        Me.r125il.TabIndex = 633
        Me.r125il.Tag = ""
        Me.r125il.Text = "0"
        Me.r125il.TextAlign = ContentAlignment.MiddleRight
        '
        'r250il
        '
        Me.r250il.BackColor = Color.White
        Me.r250il.BorderStyle = BorderStyle.FixedSingle
        Me.r250il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r250il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r250il.Location = New Point(295, 58)
        Me.r250il.Name = "r250il"
        Me.r250il.Size = New Size(30, 18)
        Me.r250il.TabIndex = 634
        Me.r250il.Tag = ""
        Me.r250il.Text = "0"
        Me.r250il.TextAlign = ContentAlignment.MiddleRight
        '
        'r500il
        '
        Me.r500il.BackColor = Color.White
        Me.r500il.BorderStyle = BorderStyle.FixedSingle
        Me.r500il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r500il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r500il.Location = New Point(322, 58)
        Me.r500il.Name = "r500il"
        Me.r500il.Size = New Size(30, 18)
        Me.r500il.TabIndex = 636
        Me.r500il.Tag = ""
        Me.r500il.Text = "0"
        Me.r500il.TextAlign = ContentAlignment.MiddleRight
        '
        'r1000il
        '
        Me.r1000il.BackColor = Color.White
        Me.r1000il.BorderStyle = BorderStyle.FixedSingle
        Me.r1000il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r1000il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r1000il.Location = New Point(349, 58)
        Me.r1000il.Name = "r1000il"
        Me.r1000il.Size = New Size(30, 18)
        Me.r1000il.TabIndex = 637
        Me.r1000il.Tag = ""
        Me.r1000il.Text = "0"
        Me.r1000il.TextAlign = ContentAlignment.MiddleRight
        '
        'r2000il
        '
        Me.r2000il.BackColor = Color.White
        Me.r2000il.BorderStyle = BorderStyle.FixedSingle
        Me.r2000il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r2000il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r2000il.Location = New Point(377, 58)
        Me.r2000il.Name = "r2000il"
        Me.r2000il.Size = New Size(30, 18)
        Me.r2000il.TabIndex = 638
        Me.r2000il.Tag = ""
        Me.r2000il.Text = "0"
        Me.r2000il.TextAlign = ContentAlignment.MiddleRight
        '
        'r4000il
        '
        Me.r4000il.BackColor = Color.White
        Me.r4000il.BorderStyle = BorderStyle.FixedSingle
        Me.r4000il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r4000il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r4000il.Location = New Point(404, 58)
        Me.r4000il.Name = "r4000il"
        Me.r4000il.Size = New Size(30, 18)
        Me.r4000il.TabIndex = 639
        Me.r4000il.Tag = ""
        Me.r4000il.Text = "0"
        Me.r4000il.TextAlign = ContentAlignment.MiddleRight
        '
        'r8000il
        '
        Me.r8000il.BackColor = Color.White
        Me.r8000il.BorderStyle = BorderStyle.FixedSingle
        Me.r8000il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r8000il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r8000il.Location = New Point(431, 58)
        Me.r8000il.Name = "r8000il"
        Me.r8000il.Size = New Size(30, 18)
        Me.r8000il.TabIndex = 640
        Me.r8000il.Tag = ""
        Me.r8000il.Text = "0"
        Me.r8000il.TextAlign = ContentAlignment.MiddleRight
        '
        'lblIL
        '
        Me.lblIL.BackColor = Color.Transparent
        Me.lblIL.FlatStyle = FlatStyle.Popup
        Me.lblIL.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblIL.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblIL.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblIL.Location = New Point(3, 45)
        Me.lblIL.Name = "lblIL"
        Me.lblIL.Size = New Size(211, 28)
        Me.lblIL.TabIndex = 632
        Me.lblIL.Tag = "12"
        Me.lblIL.Text = "Perdida por insercion"
        Me.lblIL.TextAlign = ContentAlignment.MiddleRight
        '
        'pnEIK
        '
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
        Me.pnEIK.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.pnEIK.Location = New Point(3, 4)
        Me.pnEIK.Name = "pnEIK"
        Me.pnEIK.Size = New Size(243, 91)
        Me.pnEIK.TabIndex = 553
        Me.pnEIK.Visible = False
        '
        'lblEK
        '
        Me.lblEK.BackColor = Color.Transparent
        Me.lblEK.FlatStyle = FlatStyle.Popup
        Me.lblEK.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblEK.ForeColor = Color.DarkOrange
        Me.lblEK.Location = New Point(4, 7)
        Me.lblEK.Name = "lblEK"
        Me.lblEK.Size = New Size(24, 14)
        Me.lblEK.TabIndex = 537
        Me.lblEK.Tag = "12"
        Me.lblEK.Text = "EK"
        Me.lblEK.TextAlign = ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = Color.Transparent
        Me.Label4.FlatStyle = FlatStyle.Popup
        Me.Label4.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = Color.DarkOrange
        Me.Label4.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label4.Location = New Point(119, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(36, 14)
        Me.Label4.TabIndex = 552
        Me.Label4.Tag = "12"
        Me.Label4.Text = "m³/h"
        Me.Label4.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtTPmax
        '
        Me.txtTPmax.BackColor = Color.White
        Me.txtTPmax.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtTPmax.Location = New Point(156, 67)
        Me.txtTPmax.Name = "txtTPmax"
        Me.txtTPmax.Size = New Size(29, 14)
        Me.txtTPmax.TabIndex = 535
        Me.txtTPmax.Tag = ""
        Me.txtTPmax.Text = "0"
        Me.txtTPmax.TextAlign = ContentAlignment.MiddleRight
        '
        'lblTPmin_r
        '
        Me.lblTPmin_r.BackColor = Color.Transparent
        Me.lblTPmin_r.FlatStyle = FlatStyle.Popup
        Me.lblTPmin_r.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin_r.ForeColor = Color.DarkOrange
        Me.lblTPmin_r.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblTPmin_r.Location = New Point(119, 48)
        Me.lblTPmin_r.Name = "lblTPmin_r"
        Me.lblTPmin_r.Size = New Size(36, 14)
        Me.lblTPmin_r.TabIndex = 551
        Me.lblTPmin_r.Tag = "12"
        Me.lblTPmin_r.Text = "m³/h"
        Me.lblTPmin_r.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtTPmin
        '
        Me.txtTPmin.BackColor = Color.White
        Me.txtTPmin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtTPmin.Location = New Point(156, 48)
        Me.txtTPmin.Name = "txtTPmin"
        Me.txtTPmin.Size = New Size(29, 14)
        Me.txtTPmin.TabIndex = 534
        Me.txtTPmin.Tag = ""
        Me.txtTPmin.Text = "0"
        Me.txtTPmin.TextAlign = ContentAlignment.MiddleRight
        '
        'txtCNmin
        '
        Me.txtCNmin.BackColor = Color.White
        Me.txtCNmin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNmin.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtCNmin.Location = New Point(63, 48)
        Me.txtCNmin.Name = "txtCNmin"
        Me.txtCNmin.Size = New Size(56, 14)
        Me.txtCNmin.TabIndex = 550
        Me.txtCNmin.Tag = ""
        Me.txtCNmin.Text = "0"
        Me.txtCNmin.TextAlign = ContentAlignment.MiddleRight
        '
        'lblCNom
        '
        Me.lblCNom.BackColor = Color.Transparent
        Me.lblCNom.FlatStyle = FlatStyle.Popup
        Me.lblCNom.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblCNom.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblCNom.Location = New Point(4, 29)
        Me.lblCNom.Name = "lblCNom"
        Me.lblCNom.Size = New Size(58, 14)
        Me.lblCNom.TabIndex = 530
        Me.lblCNom.Tag = "12"
        Me.lblCNom.Text = "VNom"
        Me.lblCNom.TextAlign = ContentAlignment.MiddleRight
        '
        'txtCNmax
        '
        Me.txtCNmax.BackColor = Color.White
        Me.txtCNmax.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNmax.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtCNmax.Location = New Point(63, 67)
        Me.txtCNmax.Name = "txtCNmax"
        Me.txtCNmax.Size = New Size(56, 14)
        Me.txtCNmax.TabIndex = 549
        Me.txtCNmax.Tag = ""
        Me.txtCNmax.Text = "0"
        Me.txtCNmax.TextAlign = ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = Color.Transparent
        Me.Label35.FlatStyle = FlatStyle.Popup
        Me.Label35.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = Color.DarkOrange
        Me.Label35.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label35.Location = New Point(119, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New Size(46, 14)
        Me.Label35.TabIndex = 536
        Me.Label35.Tag = "12"
        Me.Label35.Text = "m³/h"
        Me.Label35.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = Color.Transparent
        Me.Label33.FlatStyle = FlatStyle.Popup
        Me.Label33.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = Color.DarkOrange
        Me.Label33.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label33.Location = New Point(56, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New Size(39, 14)
        Me.Label33.TabIndex = 539
        Me.Label33.Tag = "12"
        Me.Label33.Text = "m/s"
        Me.Label33.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtCN12
        '
        Me.txtCN12.BackColor = Color.White
        Me.txtCN12.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtCN12.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtCN12.Location = New Point(63, 29)
        Me.txtCN12.Name = "txtCN12"
        Me.txtCN12.Size = New Size(56, 14)
        Me.txtCN12.TabIndex = 533
        Me.txtCN12.Tag = ""
        Me.txtCN12.Text = "0"
        Me.txtCN12.TextAlign = ContentAlignment.MiddleRight
        '
        'txtEK
        '
        Me.txtEK.BackColor = Color.Transparent
        Me.txtEK.FlatStyle = FlatStyle.Popup
        Me.txtEK.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtEK.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtEK.Location = New Point(29, 7)
        Me.txtEK.Name = "txtEK"
        Me.txtEK.Size = New Size(26, 14)
        Me.txtEK.TabIndex = 538
        Me.txtEK.Tag = "12"
        Me.txtEK.Text = "6,5"
        Me.txtEK.TextAlign = ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = Color.Transparent
        Me.Label31.FlatStyle = FlatStyle.Popup
        Me.Label31.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = Color.DarkOrange
        Me.Label31.Location = New Point(186, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New Size(51, 14)
        Me.Label31.TabIndex = 541
        Me.Label31.Tag = "12"
        Me.Label31.Text = "% Max"
        Me.Label31.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblTPmin_rr
        '
        Me.lblTPmin_rr.BackColor = Color.Transparent
        Me.lblTPmin_rr.FlatStyle = FlatStyle.Popup
        Me.lblTPmin_rr.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin_rr.ForeColor = Color.DarkOrange
        Me.lblTPmin_rr.Location = New Point(186, 48)
        Me.lblTPmin_rr.Name = "lblTPmin_rr"
        Me.lblTPmin_rr.Size = New Size(51, 14)
        Me.lblTPmin_rr.TabIndex = 540
        Me.lblTPmin_rr.Tag = "12"
        Me.lblTPmin_rr.Text = "% Min"
        Me.lblTPmin_rr.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblTPmax
        '
        Me.lblTPmax.BackColor = Color.Transparent
        Me.lblTPmax.FlatStyle = FlatStyle.Popup
        Me.lblTPmax.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmax.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblTPmax.Location = New Point(4, 67)
        Me.lblTPmax.Name = "lblTPmax"
        Me.lblTPmax.Size = New Size(58, 14)
        Me.lblTPmax.TabIndex = 532
        Me.lblTPmax.Tag = "12"
        Me.lblTPmax.Text = "VMax"
        Me.lblTPmax.TextAlign = ContentAlignment.MiddleRight
        '
        'lblTPmin
        '
        Me.lblTPmin.BackColor = Color.Transparent
        Me.lblTPmin.FlatStyle = FlatStyle.Popup
        Me.lblTPmin.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblTPmin.Location = New Point(4, 48)
        Me.lblTPmin.Name = "lblTPmin"
        Me.lblTPmin.Size = New Size(58, 14)
        Me.lblTPmin.TabIndex = 531
        Me.lblTPmin.Tag = "12"
        Me.lblTPmin.Text = "VMin"
        Me.lblTPmin.TextAlign = ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = Color.Transparent
        Me.Label3.FlatStyle = FlatStyle.Popup
        Me.Label3.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = Color.DarkOrange
        Me.Label3.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label3.Location = New Point(378, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(36, 14)
        Me.Label3.TabIndex = 548
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m³/h"
        Me.Label3.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = Color.Transparent
        Me.Label2.FlatStyle = FlatStyle.Popup
        Me.Label2.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = Color.DarkOrange
        Me.Label2.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label2.Location = New Point(378, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(36, 14)
        Me.Label2.TabIndex = 547
        Me.Label2.Tag = "12"
        Me.Label2.Text = "m³/h"
        Me.Label2.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblVZUmin
        '
        Me.lblVZUmin.BackColor = Color.Transparent
        Me.lblVZUmin.FlatStyle = FlatStyle.Popup
        Me.lblVZUmin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmin.ForeColor = Color.FromArgb(153, 0, 0)
        Me.lblVZUmin.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblVZUmin.Location = New Point(264, 31)
        Me.lblVZUmin.Name = "lblVZUmin"
        Me.lblVZUmin.Size = New Size(58, 14)
        Me.lblVZUmin.TabIndex = 545
        Me.lblVZUmin.Tag = "12"
        Me.lblVZUmin.Text = "Min."
        Me.lblVZUmin.TextAlign = ContentAlignment.MiddleRight
        '
        'lblVZUmax
        '
        Me.lblVZUmax.BackColor = Color.Transparent
        Me.lblVZUmax.FlatStyle = FlatStyle.Popup
        Me.lblVZUmax.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmax.ForeColor = Color.FromArgb(153, 0, 0)
        Me.lblVZUmax.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblVZUmax.Location = New Point(264, 54)
        Me.lblVZUmax.Name = "lblVZUmax"
        Me.lblVZUmax.Size = New Size(58, 14)
        Me.lblVZUmax.TabIndex = 544
        Me.lblVZUmax.Tag = "12"
        Me.lblVZUmax.Text = "Max."
        Me.lblVZUmax.TextAlign = ContentAlignment.MiddleRight
        '
        'lblIntervalo
        '
        Me.lblIntervalo.BackColor = Color.Transparent
        Me.lblIntervalo.FlatStyle = FlatStyle.Popup
        Me.lblIntervalo.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntervalo.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblIntervalo.Location = New Point(250, 9)
        Me.lblIntervalo.Name = "lblIntervalo"
        Me.lblIntervalo.Size = New Size(163, 14)
        Me.lblIntervalo.TabIndex = 546
        Me.lblIntervalo.Tag = "12"
        Me.lblIntervalo.Text = "Intervalo"
        Me.lblIntervalo.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtVZUmin
        '
        Me.txtVZUmin.BackColor = Color.White
        Me.txtVZUmin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUmin.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVZUmin.Location = New Point(322, 31)
        Me.txtVZUmin.Name = "txtVZUmin"
        Me.txtVZUmin.Size = New Size(56, 14)
        Me.txtVZUmin.TabIndex = 543
        Me.txtVZUmin.Tag = ""
        Me.txtVZUmin.TextAlign = ContentAlignment.MiddleRight
        '
        'txtVZUMax
        '
        Me.txtVZUMax.BackColor = Color.White
        Me.txtVZUMax.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUMax.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVZUMax.Location = New Point(322, 54)
        Me.txtVZUMax.Name = "txtVZUMax"
        Me.txtVZUMax.Size = New Size(56, 14)
        Me.txtVZUMax.TabIndex = 542
        Me.txtVZUMax.Tag = ""
        Me.txtVZUMax.TextAlign = ContentAlignment.MiddleRight
        '
        'spnImg
        '
        Me.spnImg.BackColor = Color.WhiteSmoke
        Me.spnImg.Controls.Add(Me.visorHtml)
        Me.spnImg.Font = New Font("Verdana", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.spnImg.Location = New Point(443, 35)
        Me.spnImg.Name = "spnImg"
        Me.spnImg.Padding = New Padding(5)
        Me.spnImg.Size = New Size(97, 44)
        Me.spnImg.TabIndex = 347
        Me.spnImg.Tag = "Imagenes"
        '
        'visorHtml
        '
        Me.visorHtml.Dock = DockStyle.Fill
        Me.visorHtml.Location = New Point(5, 5)
        Me.visorHtml.MinimumSize = New Size(20, 20)
        Me.visorHtml.Name = "visorHtml"
        Me.visorHtml.Size = New Size(87, 34)
        Me.visorHtml.TabIndex = 1
        '
        'Botonera
        '
        Me.Botonera.BackColor = Color.White
        Me.Botonera.Font = New Font("Verdana", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = Color.White
        Me.Botonera.Location = New Point(4, 2)
        Me.Botonera.Margin = New Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = RightToLeft.No
        Me.Botonera.Size = New Size(627, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), Hashtable)
        '
        'pnGrid
        '
        Me.pnGrid.BorderStyle = BorderStyle.FixedSingle
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
        Me.pnGrid.Dock = DockStyle.Fill
        Me.pnGrid.Location = New Point(0, 0)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New Size(989, 259)
        Me.pnGrid.TabIndex = 271
        '
        'dgSeleccion
        '
        Me.dgSeleccion.AllowUserToAddRows = False
        Me.dgSeleccion.AllowUserToDeleteRows = False
        Me.dgSeleccion.AllowUserToOrderColumns = True
        Me.dgSeleccion.AllowUserToResizeColumns = False
        Me.dgSeleccion.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = Color.WhiteSmoke
        Me.dgSeleccion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgSeleccion.autoajuste = True
        Me.dgSeleccion.BackgroundColor = Color.White
        Me.dgSeleccion.BorderStyle = BorderStyle.None
        Me.dgSeleccion.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        Me.dgSeleccion.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSeleccion.Dock = DockStyle.Fill
        Me.dgSeleccion.EnableHeadersVisualStyles = False
        Me.dgSeleccion.GridColor = Color.DimGray
        Me.dgSeleccion.Location = New Point(0, 0)
        Me.dgSeleccion.MultiSelect = False
        Me.dgSeleccion.Name = "dgSeleccion"
        Me.dgSeleccion.ReadOnly = True
        Me.dgSeleccion.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        Me.dgSeleccion.RowHeadersVisible = False
        Me.dgSeleccion.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgSeleccion.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.dgSeleccion.Size = New Size(987, 257)
        Me.dgSeleccion.TabIndex = 477
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.tsMenu.BackColor = Color.FromArgb(0, 153, 89)
        Me.tsMenu.Dock = DockStyle.None
        Me.tsMenu.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New Size(24, 24)
        Me.tsMenu.Items.AddRange(New ToolStripItem() {Me.tsPB, Me.msjTotal, Me.btnInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsSD, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New Point(643, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New Size(340, 31)
        Me.tsMenu.TabIndex = 383
        '
        'tsPB
        '
        Me.tsPB.BackColor = Color.White
        Me.tsPB.ForeColor = Color.FromArgb(0, 153, 89)
        Me.tsPB.Margin = New Padding(1)
        Me.tsPB.Name = "tsPB"
        Me.tsPB.Size = New Size(200, 29)
        Me.tsPB.Step = 1
        Me.tsPB.Style = ProgressBarStyle.Continuous
        Me.tsPB.Visible = False
        '
        'msjTotal
        '
        Me.msjTotal.ActiveLinkColor = Color.White
        Me.msjTotal.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.msjTotal.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.msjTotal.ForeColor = Color.White
        Me.msjTotal.LinkColor = Color.White
        Me.msjTotal.Name = "msjTotal"
        Me.msjTotal.Size = New Size(0, 28)
        Me.msjTotal.VisitedLinkColor = Color.White
        '
        'btnInfo
        '
        Me.btnInfo.BackColor = Color.FromArgb(0, 153, 89)
        Me.btnInfo.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = My.Resources._24informacion
        Me.btnInfo.ImageTransparentColor = Color.Magenta
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New Size(28, 28)
        Me.btnInfo.Visible = False
        '
        's1
        '
        Me.s1.Name = "s1"
        Me.s1.Size = New Size(6, 31)
        '
        'tsBIM
        '
        Me.tsBIM.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsBIM.Image = CType(resources.GetObject("tsBIM.Image"), Image)
        Me.tsBIM.ImageTransparentColor = Color.Magenta
        Me.tsBIM.Name = "tsBIM"
        Me.tsBIM.Size = New Size(28, 28)
        Me.tsBIM.ToolTipText = "BIM"
        '
        'tsCalculo
        '
        Me.tsCalculo.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsCalculo.Image = My.Resources._24calcular
        Me.tsCalculo.ImageTransparentColor = Color.Magenta
        Me.tsCalculo.Name = "tsCalculo"
        Me.tsCalculo.Size = New Size(28, 28)
        '
        'tsReset
        '
        Me.tsReset.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = My.Resources._24nuevo
        Me.tsReset.ImageTransparentColor = Color.Magenta
        Me.tsReset.Name = "tsReset"
        Me.tsReset.Size = New Size(28, 28)
        '
        's2
        '
        Me.s2.Name = "s2"
        Me.s2.Size = New Size(6, 31)
        '
        'tsFiltroSi
        '
        Me.tsFiltroSi.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsFiltroSi.Image = My.Resources._24filtrar_1
        Me.tsFiltroSi.ImageTransparentColor = Color.Magenta
        Me.tsFiltroSi.Name = "tsFiltroSi"
        Me.tsFiltroSi.Size = New Size(28, 28)
        '
        'msjFiltro
        '
        Me.msjFiltro.ActiveLinkColor = Color.White
        Me.msjFiltro.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.msjFiltro.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.msjFiltro.ForeColor = Color.White
        Me.msjFiltro.LinkColor = Color.White
        Me.msjFiltro.Name = "msjFiltro"
        Me.msjFiltro.Size = New Size(0, 28)
        Me.msjFiltro.VisitedLinkColor = Color.White
        '
        'tsFiltroNo
        '
        Me.tsFiltroNo.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsFiltroNo.Image = My.Resources._24filtrar_
        Me.tsFiltroNo.ImageTransparentColor = Color.Magenta
        Me.tsFiltroNo.Name = "tsFiltroNo"
        Me.tsFiltroNo.Size = New Size(28, 28)
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New Size(6, 31)
        '
        'tsSD
        '
        Me.tsSD.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsSD.Image = My.Resources._24silenciador
        Me.tsSD.ImageTransparentColor = Color.Magenta
        Me.tsSD.Name = "tsSD"
        Me.tsSD.Size = New Size(28, 28)
        Me.tsSD.Text = "ToolStripButton6"
        Me.tsSD.ToolTipText = "silenciador"
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = My.Resources._24proyecto
        Me.tsProyecto.ImageTransparentColor = Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New Size(28, 28)
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = My.Resources._24ficha
        Me.tsFicha.ImageTransparentColor = Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New Size(28, 28)
        '
        'tsAlmacen
        '
        Me.tsAlmacen.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = My.Resources._24tabla
        Me.tsAlmacen.ImageTransparentColor = Color.Magenta
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Size = New Size(28, 28)
        '
        'tsDocumentos
        '
        Me.tsDocumentos.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Image = My.Resources._24documentos
        Me.tsDocumentos.ImageTransparentColor = Color.Magenta
        Me.tsDocumentos.Name = "tsDocumentos"
        Me.tsDocumentos.Size = New Size(28, 28)
        '
        's4
        '
        Me.s4.Name = "s4"
        Me.s4.Size = New Size(6, 31)
        '
        'tsSalir
        '
        Me.tsSalir.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsSalir.Image = My.Resources._24salir
        Me.tsSalir.ImageTransparentColor = Color.Magenta
        Me.tsSalir.Name = "tsSalir"
        Me.tsSalir.Size = New Size(28, 28)
        Me.tsSalir.ToolTipText = "Exit"
        '
        'frmPIANONew
        '
        Me.AutoScaleDimensions = New SizeF(96.0!, 96.0!)
        Me.ClientSize = New Size(989, 612)
        Me.Name = "frmPIANONew"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picPIANO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnOpciones.ResumeLayout(False)
        Me.pnBateria.ResumeLayout(False)
        Me.pnBateria.PerformLayout()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.spnResultado.ResumeLayout(False)
        Me.pnMinimo.ResumeLayout(False)
        Me.pnMaximo.ResumeLayout(False)
        Me.pnLim.ResumeLayout(False)
        Me.pnIL.ResumeLayout(False)
        Me.pnEIK.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
End Class
