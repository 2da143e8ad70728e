Imports System.ComponentModel
Imports System.Windows.Forms
Imports belvovia.controles

Partial Class frmD601
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmD601))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.pnVena = New belvovia.controles.miPanelTitulo(Me.components)
        Me.txtLsu = New belvovia.controles.mCaja()
        Me.txtLpa_U = New System.Windows.Forms.Label()
        Me.lblLsu = New System.Windows.Forms.Label()
        Me.txtY = New belvovia.controles.mCaja()
        Me.lblY = New System.Windows.Forms.Label()
        Me.txtY_U = New System.Windows.Forms.Label()
        Me.txtX = New belvovia.controles.mCaja()
        Me.lblX = New System.Windows.Forms.Label()
        Me.txtX_U = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.pnFiltro = New belvovia.controles.miPanelTitulo(Me.components)
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtQT_Cfilter = New belvovia.controles.mCaja()
        Me.lblQTfilter = New System.Windows.Forms.Label()
        Me.txtQT_Ffilter = New belvovia.controles.mCaja()
        Me.lblLwaFilter = New System.Windows.Forms.Label()
        Me.txtLWAfilter = New belvovia.controles.mCaja()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPR = New System.Windows.Forms.Label()
        Me.txtPR_f = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPs = New belvovia.controles.mCaja()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblPresion = New System.Windows.Forms.Label()
        Me.lblAjusteTobera = New System.Windows.Forms.Label()
        Me.lblVolumen = New System.Windows.Forms.Label()
        Me.txtTPR_C = New belvovia.controles.mCaja()
        Me.lblCalculo = New System.Windows.Forms.Label()
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.lblTP = New System.Windows.Forms.Label()
        Me.txtTPR_F = New belvovia.controles.mCaja()
        Me.txtVzu = New belvovia.controles.mCaja()
        Me.lblCalor = New System.Windows.Forms.Label()
        Me.lblAjusteTobera_u = New System.Windows.Forms.Label()
        Me.lblFrio = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAjusteTobera = New belvovia.controles.mCaja()
        Me.txtCW_C = New belvovia.controles.mCaja()
        Me.lblCW = New System.Windows.Forms.Label()
        Me.txtCW_F = New belvovia.controles.mCaja()
        Me.cmbEntra = New belvovia.controles.FlatComboBox()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.txtHR_F = New belvovia.controles.mCaja()
        Me.txtTEA_C = New belvovia.controles.mCaja()
        Me.lblTEA = New System.Windows.Forms.Label()
        Me.txtTEA_F = New belvovia.controles.mCaja()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTSW_C = New belvovia.controles.mCaja()
        Me.lblTSW = New System.Windows.Forms.Label()
        Me.txtTSW_F = New belvovia.controles.mCaja()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTEW_C = New belvovia.controles.mCaja()
        Me.lblTEW = New System.Windows.Forms.Label()
        Me.txtTEW_F = New belvovia.controles.mCaja()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbBocaAire = New belvovia.controles.FlatComboBox()
        Me.lstD = New System.Windows.Forms.ListBox()
        Me.cmbNL = New belvovia.controles.FlatComboBox()
        Me.lstL = New System.Windows.Forms.ListBox()
        Me.lblPrimario = New System.Windows.Forms.Label()
        Me.lblBocaAire = New System.Windows.Forms.Label()
        Me.lblPosicionBoca = New System.Windows.Forms.Label()
        Me.txtAltitud = New belvovia.controles.mCaja()
        Me.cmbPosicionBoca = New belvovia.controles.FlatComboBox()
        Me.cmbGama = New belvovia.controles.FlatComboBox()
        Me.lblGama = New System.Windows.Forms.Label()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.lblAltitud = New System.Windows.Forms.Label()
        Me.cmbInstalacion = New belvovia.controles.FlatComboBox()
        Me.cmbViasImpulsion = New belvovia.controles.FlatComboBox()
        Me.cmbModeloTobera = New belvovia.controles.FlatComboBox()
        Me.cmbUso = New belvovia.controles.FlatComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblInstalacion = New System.Windows.Forms.Label()
        Me.lblModeloTobera = New System.Windows.Forms.Label()
        Me.lblNL = New System.Windows.Forms.Label()
        Me.lblViasImpulsion = New System.Windows.Forms.Label()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.lblUso = New System.Windows.Forms.Label()
        Me.picDibu = New System.Windows.Forms.PictureBox()
        Me.picD601 = New System.Windows.Forms.PictureBox()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.pnRes1 = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblALTITUDr = New System.Windows.Forms.Label()
        Me.txtALTITUDr = New System.Windows.Forms.Label()
        Me.lblAPERTURAr = New System.Windows.Forms.Label()
        Me.txtAPERTURAr = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblAPERTURA_Ur = New System.Windows.Forms.Label()
        Me.txtLWAr = New System.Windows.Forms.Label()
        Me.lblLWAr = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblHRr = New System.Windows.Forms.Label()
        Me.txtHRr = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblVZUr = New System.Windows.Forms.Label()
        Me.lblPSr = New System.Windows.Forms.Label()
        Me.txtVZUr = New System.Windows.Forms.Label()
        Me.txtVLSr = New System.Windows.Forms.Label()
        Me.txtPSr = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnRes2 = New belvovia.controles.miPanelRayas(Me.components)
        Me.txtQW_Hr = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtQT_Hr = New System.Windows.Forms.Label()
        Me.lblQTr = New System.Windows.Forms.Label()
        Me.txtQT_Kr = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblCalor02 = New System.Windows.Forms.Label()
        Me.lblFrio02 = New System.Windows.Forms.Label()
        Me.txtAPW_Hr = New System.Windows.Forms.Label()
        Me.txtQL_Hr = New System.Windows.Forms.Label()
        Me.txtTW2_Hr = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtTW1_Hr = New System.Windows.Forms.Label()
        Me.txtTR_Hr = New System.Windows.Forms.Label()
        Me.lblAPWr = New System.Windows.Forms.Label()
        Me.lblTRr = New System.Windows.Forms.Label()
        Me.txtTR_Kr = New System.Windows.Forms.Label()
        Me.lblQWr = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtVW_Hr = New System.Windows.Forms.Label()
        Me.lblQLr = New System.Windows.Forms.Label()
        Me.lblTW2r = New System.Windows.Forms.Label()
        Me.lblVWr = New System.Windows.Forms.Label()
        Me.txtTL2_Hr = New System.Windows.Forms.Label()
        Me.lblTW1r = New System.Windows.Forms.Label()
        Me.txtTW2_Kr = New System.Windows.Forms.Label()
        Me.txtAPW_Kr = New System.Windows.Forms.Label()
        Me.txtVW_Kr = New System.Windows.Forms.Label()
        Me.lblTL2r = New System.Windows.Forms.Label()
        Me.txtQL_Kr = New System.Windows.Forms.Label()
        Me.txtTP_Hr = New System.Windows.Forms.Label()
        Me.txtQW_Kr = New System.Windows.Forms.Label()
        Me.lblTPr = New System.Windows.Forms.Label()
        Me.txtTW1_Kr = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtTP_Kr = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtTL2_Kr = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblTL2_Ur = New System.Windows.Forms.Label()
        Me.spnVena = New System.Windows.Forms.Panel()
        Me.btnRecalculaVena = New System.Windows.Forms.Button()
        Me.txtLSUuno = New belvovia.controles.mCaja()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtYuno = New belvovia.controles.mCaja()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtXuno = New belvovia.controles.mCaja()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.picSala = New System.Windows.Forms.PictureBox()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
        Me.dgD601 = New belvovia.controles.miDGW()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsPB = New System.Windows.Forms.ToolStripProgressBar()
        Me.msjTotal = New System.Windows.Forms.ToolStripLabel()
        Me.tsInfo = New System.Windows.Forms.ToolStripButton()
        Me.s1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBIM = New System.Windows.Forms.ToolStripButton()
        Me.tsCalculo = New System.Windows.Forms.ToolStripButton()
        Me.tsReset = New System.Windows.Forms.ToolStripButton()
        Me.s2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsFiltroSi = New System.Windows.Forms.ToolStripButton()
        Me.msjFiltro = New System.Windows.Forms.ToolStripLabel()
        Me.tsFiltroNo = New System.Windows.Forms.ToolStripButton()
        Me.s3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsConfor = New System.Windows.Forms.ToolStripButton()
        Me.tsProyecto = New System.Windows.Forms.ToolStripButton()
        Me.tsFicha = New System.Windows.Forms.ToolStripButton()
        Me.tsAlmacen = New System.Windows.Forms.ToolStripButton()
        Me.tsDocumentos = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcGrande.Panel1.SuspendLayout()
        Me.spcGrande.Panel2.SuspendLayout()
        Me.spcGrande.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        Me.pnVena.SuspendLayout()
        Me.pnFiltro.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picD601, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        Me.pnRes1.SuspendLayout()
        Me.pnRes2.SuspendLayout()
        Me.spnVena.SuspendLayout()
        CType(Me.picSala, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        CType(Me.dgD601, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.miTitulo.Text = "D601"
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
        Me.spcGrande.Panel1.Controls.Add(Me.spnVena)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgD601)
        Me.spcGrande.Size = New System.Drawing.Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 0
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.pnVena)
        Me.spnInicio.Controls.Add(Me.pnFiltro)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picDibu)
        Me.spnInicio.Controls.Add(Me.picD601)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(980, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'pnVena
        '
        Me.pnVena.BackColor = System.Drawing.Color.White
        Me.pnVena.borde = True
        Me.pnVena.colorBelvovia = True
        Me.pnVena.Controls.Add(Me.txtLsu)
        Me.pnVena.Controls.Add(Me.txtLpa_U)
        Me.pnVena.Controls.Add(Me.lblLsu)
        Me.pnVena.Controls.Add(Me.txtY)
        Me.pnVena.Controls.Add(Me.lblY)
        Me.pnVena.Controls.Add(Me.txtY_U)
        Me.pnVena.Controls.Add(Me.txtX)
        Me.pnVena.Controls.Add(Me.lblX)
        Me.pnVena.Controls.Add(Me.txtX_U)
        Me.pnVena.Controls.Add(Me.Label37)
        Me.pnVena.donde = belvovia.controles.orientacion.izquierda
        Me.pnVena.Location = New System.Drawing.Point(742, 144)
        Me.pnVena.Name = "pnVena"
        Me.pnVena.Size = New System.Drawing.Size(240, 141)
        Me.pnVena.TabIndex = 462
        Me.pnVena.tamano = belvovia.controles.tamano.grande
        Me.pnVena.titulo = "Velocidades"
        '
        'txtLsu
        '
        Me.txtLsu.BackColor = System.Drawing.Color.White
        Me.txtLsu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLsu.conDecimal = True
        Me.txtLsu.conNegativo = True
        Me.txtLsu.conTexto = False
        Me.txtLsu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLsu.ForeColor = System.Drawing.Color.Black
        Me.txtLsu.limiteMaximo = 0R
        Me.txtLsu.limiteMinimo = 0R
        Me.txtLsu.Location = New System.Drawing.Point(139, 77)
        Me.txtLsu.MaxLength = 4
        Me.txtLsu.Multiline = True
        Me.txtLsu.Name = "txtLsu"
        Me.txtLsu.Size = New System.Drawing.Size(45, 21)
        Me.txtLsu.TabIndex = 470
        Me.txtLsu.Tag = ""
        Me.txtLsu.Text = "0"
        Me.txtLsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLsu.valorExcepcion = 0R
        '
        'txtLpa_U
        '
        Me.txtLpa_U.BackColor = System.Drawing.Color.Transparent
        Me.txtLpa_U.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLpa_U.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLpa_U.ForeColor = System.Drawing.Color.DarkOrange
        Me.txtLpa_U.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtLpa_U.Location = New System.Drawing.Point(185, 77)
        Me.txtLpa_U.Name = "txtLpa_U"
        Me.txtLpa_U.Size = New System.Drawing.Size(22, 21)
        Me.txtLpa_U.TabIndex = 468
        Me.txtLpa_U.Tag = "12"
        Me.txtLpa_U.Text = "m"
        Me.txtLpa_U.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLsu
        '
        Me.lblLsu.BackColor = System.Drawing.Color.Transparent
        Me.lblLsu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLsu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLsu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLsu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLsu.Location = New System.Drawing.Point(64, 77)
        Me.lblLsu.Name = "lblLsu"
        Me.lblLsu.Size = New System.Drawing.Size(71, 21)
        Me.lblLsu.TabIndex = 469
        Me.lblLsu.Tag = "12"
        Me.lblLsu.Text = "L2"
        Me.lblLsu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtY
        '
        Me.txtY.BackColor = System.Drawing.Color.White
        Me.txtY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtY.conDecimal = True
        Me.txtY.conNegativo = True
        Me.txtY.conTexto = False
        Me.txtY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtY.ForeColor = System.Drawing.Color.Black
        Me.txtY.limiteMaximo = 0R
        Me.txtY.limiteMinimo = 0R
        Me.txtY.Location = New System.Drawing.Point(139, 47)
        Me.txtY.MaxLength = 4
        Me.txtY.Multiline = True
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(45, 21)
        Me.txtY.TabIndex = 466
        Me.txtY.Tag = ""
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtY.valorExcepcion = 0R
        '
        'lblY
        '
        Me.lblY.BackColor = System.Drawing.Color.Transparent
        Me.lblY.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblY.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblY.Location = New System.Drawing.Point(62, 49)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(71, 17)
        Me.lblY.TabIndex = 465
        Me.lblY.Tag = "12"
        Me.lblY.Text = "y"
        Me.lblY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtY_U
        '
        Me.txtY_U.BackColor = System.Drawing.Color.Transparent
        Me.txtY_U.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtY_U.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtY_U.ForeColor = System.Drawing.Color.DarkOrange
        Me.txtY_U.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtY_U.Location = New System.Drawing.Point(185, 49)
        Me.txtY_U.Name = "txtY_U"
        Me.txtY_U.Size = New System.Drawing.Size(22, 17)
        Me.txtY_U.TabIndex = 464
        Me.txtY_U.Tag = "12"
        Me.txtY_U.Text = "m"
        Me.txtY_U.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtX
        '
        Me.txtX.BackColor = System.Drawing.Color.White
        Me.txtX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtX.conDecimal = True
        Me.txtX.conNegativo = True
        Me.txtX.conTexto = False
        Me.txtX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtX.ForeColor = System.Drawing.Color.Black
        Me.txtX.limiteMaximo = 0R
        Me.txtX.limiteMinimo = 0R
        Me.txtX.Location = New System.Drawing.Point(139, 27)
        Me.txtX.MaxLength = 4
        Me.txtX.Multiline = True
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(45, 21)
        Me.txtX.TabIndex = 463
        Me.txtX.Tag = ""
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtX.valorExcepcion = 0R
        '
        'lblX
        '
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX.Location = New System.Drawing.Point(62, 29)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(71, 17)
        Me.lblX.TabIndex = 462
        Me.lblX.Tag = "12"
        Me.lblX.Text = "x"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtX_U
        '
        Me.txtX_U.BackColor = System.Drawing.Color.Transparent
        Me.txtX_U.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtX_U.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtX_U.ForeColor = System.Drawing.Color.DarkOrange
        Me.txtX_U.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtX_U.Location = New System.Drawing.Point(185, 29)
        Me.txtX_U.Name = "txtX_U"
        Me.txtX_U.Size = New System.Drawing.Size(22, 17)
        Me.txtX_U.TabIndex = 461
        Me.txtX_U.Tag = "12"
        Me.txtX_U.Text = "m"
        Me.txtX_U.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label37.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label37.Location = New System.Drawing.Point(292, 252)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(22, 18)
        Me.Label37.TabIndex = 460
        Me.Label37.Tag = "12"
        Me.Label37.Text = "ºC"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnFiltro
        '
        Me.pnFiltro.BackColor = System.Drawing.Color.White
        Me.pnFiltro.borde = True
        Me.pnFiltro.colorBelvovia = True
        Me.pnFiltro.Controls.Add(Me.Label20)
        Me.pnFiltro.Controls.Add(Me.Label21)
        Me.pnFiltro.Controls.Add(Me.Label24)
        Me.pnFiltro.Controls.Add(Me.txtQT_Cfilter)
        Me.pnFiltro.Controls.Add(Me.lblQTfilter)
        Me.pnFiltro.Controls.Add(Me.txtQT_Ffilter)
        Me.pnFiltro.Controls.Add(Me.lblLwaFilter)
        Me.pnFiltro.Controls.Add(Me.txtLWAfilter)
        Me.pnFiltro.Controls.Add(Me.Label27)
        Me.pnFiltro.Controls.Add(Me.Label17)
        Me.pnFiltro.donde = belvovia.controles.orientacion.izquierda
        Me.pnFiltro.Location = New System.Drawing.Point(742, 4)
        Me.pnFiltro.Name = "pnFiltro"
        Me.pnFiltro.Size = New System.Drawing.Size(240, 141)
        Me.pnFiltro.TabIndex = 461
        Me.pnFiltro.tamano = belvovia.controles.tamano.grande
        Me.pnFiltro.titulo = "Filter"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(146, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 10)
        Me.Label20.TabIndex = 469
        Me.Label20.Tag = "12"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(77, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 10)
        Me.Label21.TabIndex = 468
        Me.Label21.Tag = "12"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Location = New System.Drawing.Point(199, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 18)
        Me.Label24.TabIndex = 467
        Me.Label24.Tag = "12"
        Me.Label24.Text = "W"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQT_Cfilter
        '
        Me.txtQT_Cfilter.BackColor = System.Drawing.Color.White
        Me.txtQT_Cfilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQT_Cfilter.conDecimal = False
        Me.txtQT_Cfilter.conNegativo = False
        Me.txtQT_Cfilter.conTexto = False
        Me.txtQT_Cfilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_Cfilter.ForeColor = System.Drawing.Color.Black
        Me.txtQT_Cfilter.limiteMaximo = 0R
        Me.txtQT_Cfilter.limiteMinimo = 0R
        Me.txtQT_Cfilter.Location = New System.Drawing.Point(147, 19)
        Me.txtQT_Cfilter.MaxLength = 4
        Me.txtQT_Cfilter.Multiline = True
        Me.txtQT_Cfilter.Name = "txtQT_Cfilter"
        Me.txtQT_Cfilter.Size = New System.Drawing.Size(45, 21)
        Me.txtQT_Cfilter.TabIndex = 466
        Me.txtQT_Cfilter.Tag = ""
        Me.txtQT_Cfilter.Text = "0"
        Me.txtQT_Cfilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtQT_Cfilter.valorExcepcion = 0R
        '
        'lblQTfilter
        '
        Me.lblQTfilter.BackColor = System.Drawing.Color.Transparent
        Me.lblQTfilter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQTfilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQTfilter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQTfilter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblQTfilter.Location = New System.Drawing.Point(42, 21)
        Me.lblQTfilter.Name = "lblQTfilter"
        Me.lblQTfilter.Size = New System.Drawing.Size(59, 17)
        Me.lblQTfilter.TabIndex = 465
        Me.lblQTfilter.Tag = "12"
        Me.lblQTfilter.Text = "QT    >"
        Me.lblQTfilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_Ffilter
        '
        Me.txtQT_Ffilter.BackColor = System.Drawing.Color.White
        Me.txtQT_Ffilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQT_Ffilter.conDecimal = False
        Me.txtQT_Ffilter.conNegativo = False
        Me.txtQT_Ffilter.conTexto = False
        Me.txtQT_Ffilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_Ffilter.ForeColor = System.Drawing.Color.Black
        Me.txtQT_Ffilter.limiteMaximo = 0R
        Me.txtQT_Ffilter.limiteMinimo = 0R
        Me.txtQT_Ffilter.Location = New System.Drawing.Point(103, 19)
        Me.txtQT_Ffilter.MaxLength = 4
        Me.txtQT_Ffilter.Multiline = True
        Me.txtQT_Ffilter.Name = "txtQT_Ffilter"
        Me.txtQT_Ffilter.Size = New System.Drawing.Size(45, 21)
        Me.txtQT_Ffilter.TabIndex = 464
        Me.txtQT_Ffilter.Tag = ""
        Me.txtQT_Ffilter.Text = "0"
        Me.txtQT_Ffilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtQT_Ffilter.valorExcepcion = 0R
        '
        'lblLwaFilter
        '
        Me.lblLwaFilter.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaFilter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaFilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaFilter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwaFilter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwaFilter.Location = New System.Drawing.Point(62, 66)
        Me.lblLwaFilter.Name = "lblLwaFilter"
        Me.lblLwaFilter.Size = New System.Drawing.Size(59, 17)
        Me.lblLwaFilter.TabIndex = 463
        Me.lblLwaFilter.Tag = "12"
        Me.lblLwaFilter.Text = "Lwa    <"
        Me.lblLwaFilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAfilter
        '
        Me.txtLWAfilter.BackColor = System.Drawing.Color.White
        Me.txtLWAfilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLWAfilter.conDecimal = True
        Me.txtLWAfilter.conNegativo = True
        Me.txtLWAfilter.conTexto = False
        Me.txtLWAfilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAfilter.ForeColor = System.Drawing.Color.Black
        Me.txtLWAfilter.limiteMaximo = 0R
        Me.txtLWAfilter.limiteMinimo = 0R
        Me.txtLWAfilter.Location = New System.Drawing.Point(123, 65)
        Me.txtLWAfilter.MaxLength = 4
        Me.txtLWAfilter.Multiline = True
        Me.txtLWAfilter.Name = "txtLWAfilter"
        Me.txtLWAfilter.Size = New System.Drawing.Size(45, 21)
        Me.txtLWAfilter.TabIndex = 461
        Me.txtLWAfilter.Tag = ""
        Me.txtLWAfilter.Text = "0"
        Me.txtLWAfilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLWAfilter.valorExcepcion = 0R
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label27.Location = New System.Drawing.Point(173, 67)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 18)
        Me.Label27.TabIndex = 462
        Me.Label27.Tag = "12"
        Me.Label27.Text = "dB(A)"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(292, 252)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(22, 18)
        Me.Label17.TabIndex = 460
        Me.Label17.Tag = "12"
        Me.Label17.Text = "ºC"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.Label6)
        Me.pnCalculo.Controls.Add(Me.lblPR)
        Me.pnCalculo.Controls.Add(Me.txtPR_f)
        Me.pnCalculo.Controls.Add(Me.Label7)
        Me.pnCalculo.Controls.Add(Me.Label5)
        Me.pnCalculo.Controls.Add(Me.txtPs)
        Me.pnCalculo.Controls.Add(Me.Label13)
        Me.pnCalculo.Controls.Add(Me.lblPresion)
        Me.pnCalculo.Controls.Add(Me.lblAjusteTobera)
        Me.pnCalculo.Controls.Add(Me.lblVolumen)
        Me.pnCalculo.Controls.Add(Me.txtTPR_C)
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.pnCalculo.Controls.Add(Me.lblTP)
        Me.pnCalculo.Controls.Add(Me.txtTPR_F)
        Me.pnCalculo.Controls.Add(Me.txtVzu)
        Me.pnCalculo.Controls.Add(Me.lblCalor)
        Me.pnCalculo.Controls.Add(Me.lblAjusteTobera_u)
        Me.pnCalculo.Controls.Add(Me.lblFrio)
        Me.pnCalculo.Controls.Add(Me.Label1)
        Me.pnCalculo.Controls.Add(Me.txtAjusteTobera)
        Me.pnCalculo.Controls.Add(Me.txtCW_C)
        Me.pnCalculo.Controls.Add(Me.lblCW)
        Me.pnCalculo.Controls.Add(Me.txtCW_F)
        Me.pnCalculo.Controls.Add(Me.cmbEntra)
        Me.pnCalculo.Controls.Add(Me.lblHR)
        Me.pnCalculo.Controls.Add(Me.txtHR_F)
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
        Me.pnCalculo.donde = belvovia.controles.orientacion.izquierda
        Me.pnCalculo.Location = New System.Drawing.Point(501, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(240, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.grande
        Me.pnCalculo.titulo = "Calculos"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(292, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 18)
        Me.Label6.TabIndex = 460
        Me.Label6.Tag = "12"
        Me.Label6.Text = "ºC"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPR
        '
        Me.lblPR.BackColor = System.Drawing.Color.Transparent
        Me.lblPR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPR.Location = New System.Drawing.Point(196, 258)
        Me.lblPR.Name = "lblPR"
        Me.lblPR.Size = New System.Drawing.Size(20, 17)
        Me.lblPR.TabIndex = 459
        Me.lblPR.Tag = "12"
        Me.lblPR.Text = "Pr"
        Me.lblPR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPR_f
        '
        Me.txtPR_f.BackColor = System.Drawing.Color.White
        Me.txtPR_f.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPR_f.Enabled = False
        Me.txtPR_f.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPR_f.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtPR_f.Location = New System.Drawing.Point(145, 256)
        Me.txtPR_f.Name = "txtPR_f"
        Me.txtPR_f.Size = New System.Drawing.Size(45, 21)
        Me.txtPR_f.TabIndex = 458
        Me.txtPR_f.Tag = ""
        Me.txtPR_f.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(196, 204)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 18)
        Me.Label7.TabIndex = 451
        Me.Label7.Tag = "12"
        Me.Label7.Text = "ºC"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(188, 31)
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
        Me.txtPs.limiteMaximo = 0R
        Me.txtPs.limiteMinimo = 0R
        Me.txtPs.Location = New System.Drawing.Point(140, 48)
        Me.txtPs.MaxLength = 6
        Me.txtPs.Multiline = True
        Me.txtPs.Name = "txtPs"
        Me.txtPs.Size = New System.Drawing.Size(43, 21)
        Me.txtPs.TabIndex = 431
        Me.txtPs.Tag = ""
        Me.txtPs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPs.valorExcepcion = 0R
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(189, 49)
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
        Me.lblPresion.Location = New System.Drawing.Point(41, 51)
        Me.lblPresion.Name = "lblPresion"
        Me.lblPresion.Size = New System.Drawing.Size(96, 14)
        Me.lblPresion.TabIndex = 448
        Me.lblPresion.Tag = "12"
        Me.lblPresion.Text = "ps"
        Me.lblPresion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAjusteTobera
        '
        Me.lblAjusteTobera.AutoEllipsis = True
        Me.lblAjusteTobera.BackColor = System.Drawing.Color.Transparent
        Me.lblAjusteTobera.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAjusteTobera.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAjusteTobera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAjusteTobera.Location = New System.Drawing.Point(41, 71)
        Me.lblAjusteTobera.Name = "lblAjusteTobera"
        Me.lblAjusteTobera.Size = New System.Drawing.Size(96, 14)
        Me.lblAjusteTobera.TabIndex = 447
        Me.lblAjusteTobera.Tag = "12"
        Me.lblAjusteTobera.Text = "%"
        Me.lblAjusteTobera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVolumen
        '
        Me.lblVolumen.AutoEllipsis = True
        Me.lblVolumen.BackColor = System.Drawing.Color.Transparent
        Me.lblVolumen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVolumen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVolumen.Location = New System.Drawing.Point(41, 31)
        Me.lblVolumen.Name = "lblVolumen"
        Me.lblVolumen.Size = New System.Drawing.Size(96, 14)
        Me.lblVolumen.TabIndex = 449
        Me.lblVolumen.Tag = "12"
        Me.lblVolumen.Text = "VP"
        Me.lblVolumen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTPR_C
        '
        Me.txtTPR_C.BackColor = System.Drawing.Color.White
        Me.txtTPR_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTPR_C.conDecimal = True
        Me.txtTPR_C.conNegativo = False
        Me.txtTPR_C.conTexto = False
        Me.txtTPR_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPR_C.ForeColor = System.Drawing.Color.Black
        Me.txtTPR_C.limiteMaximo = 0R
        Me.txtTPR_C.limiteMinimo = 0R
        Me.txtTPR_C.Location = New System.Drawing.Point(145, 202)
        Me.txtTPR_C.MaxLength = 4
        Me.txtTPR_C.Multiline = True
        Me.txtTPR_C.Name = "txtTPR_C"
        Me.txtTPR_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTPR_C.TabIndex = 447
        Me.txtTPR_C.Tag = ""
        Me.txtTPR_C.Text = "0"
        Me.txtTPR_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPR_C.valorExcepcion = 0R
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = System.Drawing.Color.White
        Me.lblCalculo.Location = New System.Drawing.Point(38, 91)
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
        Me.cmbCalculo.Location = New System.Drawing.Point(38, 105)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(193, 22)
        Me.cmbCalculo.TabIndex = 438
        '
        'lblTP
        '
        Me.lblTP.BackColor = System.Drawing.Color.Transparent
        Me.lblTP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTP.Location = New System.Drawing.Point(44, 202)
        Me.lblTP.Name = "lblTP"
        Me.lblTP.Size = New System.Drawing.Size(52, 22)
        Me.lblTP.TabIndex = 446
        Me.lblTP.Tag = "12"
        Me.lblTP.Text = "tP"
        Me.lblTP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTPR_F
        '
        Me.txtTPR_F.BackColor = System.Drawing.Color.White
        Me.txtTPR_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTPR_F.conDecimal = True
        Me.txtTPR_F.conNegativo = False
        Me.txtTPR_F.conTexto = False
        Me.txtTPR_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPR_F.ForeColor = System.Drawing.Color.Black
        Me.txtTPR_F.limiteMaximo = 0R
        Me.txtTPR_F.limiteMinimo = 0R
        Me.txtTPR_F.Location = New System.Drawing.Point(101, 202)
        Me.txtTPR_F.MaxLength = 4
        Me.txtTPR_F.Multiline = True
        Me.txtTPR_F.Name = "txtTPR_F"
        Me.txtTPR_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTPR_F.TabIndex = 444
        Me.txtTPR_F.Tag = ""
        Me.txtTPR_F.Text = "0"
        Me.txtTPR_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPR_F.valorExcepcion = 0R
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
        Me.txtVzu.limiteMaximo = 0R
        Me.txtVzu.limiteMinimo = 0R
        Me.txtVzu.Location = New System.Drawing.Point(140, 28)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(43, 21)
        Me.txtVzu.TabIndex = 430
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0R
        '
        'lblCalor
        '
        Me.lblCalor.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor.ForeColor = System.Drawing.Color.White
        Me.lblCalor.Location = New System.Drawing.Point(144, 131)
        Me.lblCalor.Name = "lblCalor"
        Me.lblCalor.Size = New System.Drawing.Size(85, 10)
        Me.lblCalor.TabIndex = 427
        Me.lblCalor.Tag = "12"
        Me.lblCalor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAjusteTobera_u
        '
        Me.lblAjusteTobera_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAjusteTobera_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAjusteTobera_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAjusteTobera_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAjusteTobera_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAjusteTobera_u.Location = New System.Drawing.Point(189, 69)
        Me.lblAjusteTobera_u.Name = "lblAjusteTobera_u"
        Me.lblAjusteTobera_u.Size = New System.Drawing.Size(35, 18)
        Me.lblAjusteTobera_u.TabIndex = 446
        Me.lblAjusteTobera_u.Tag = "12"
        Me.lblAjusteTobera_u.Text = "%"
        Me.lblAjusteTobera_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio
        '
        Me.lblFrio.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio.ForeColor = System.Drawing.Color.White
        Me.lblFrio.Location = New System.Drawing.Point(59, 131)
        Me.lblFrio.Name = "lblFrio"
        Me.lblFrio.Size = New System.Drawing.Size(85, 10)
        Me.lblFrio.TabIndex = 426
        Me.lblFrio.Tag = "12"
        Me.lblFrio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(197, 145)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 18)
        Me.Label1.TabIndex = 425
        Me.Label1.Tag = "12"
        Me.Label1.Text = "l/h"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAjusteTobera
        '
        Me.txtAjusteTobera.BackColor = System.Drawing.Color.White
        Me.txtAjusteTobera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAjusteTobera.conDecimal = True
        Me.txtAjusteTobera.conNegativo = False
        Me.txtAjusteTobera.conTexto = False
        Me.txtAjusteTobera.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAjusteTobera.ForeColor = System.Drawing.Color.Black
        Me.txtAjusteTobera.limiteMaximo = 0R
        Me.txtAjusteTobera.limiteMinimo = 0R
        Me.txtAjusteTobera.Location = New System.Drawing.Point(140, 68)
        Me.txtAjusteTobera.MaxLength = 4
        Me.txtAjusteTobera.Multiline = True
        Me.txtAjusteTobera.Name = "txtAjusteTobera"
        Me.txtAjusteTobera.Size = New System.Drawing.Size(43, 21)
        Me.txtAjusteTobera.TabIndex = 423
        Me.txtAjusteTobera.Tag = ""
        Me.txtAjusteTobera.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAjusteTobera.valorExcepcion = 0R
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
        Me.txtCW_C.limiteMaximo = 0R
        Me.txtCW_C.limiteMinimo = 0R
        Me.txtCW_C.Location = New System.Drawing.Point(145, 142)
        Me.txtCW_C.MaxLength = 4
        Me.txtCW_C.Multiline = True
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtCW_C.TabIndex = 424
        Me.txtCW_C.Tag = ""
        Me.txtCW_C.Text = "0"
        Me.txtCW_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCW_C.valorExcepcion = 0R
        '
        'lblCW
        '
        Me.lblCW.BackColor = System.Drawing.Color.Transparent
        Me.lblCW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCW.Location = New System.Drawing.Point(43, 144)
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
        Me.txtCW_F.limiteMaximo = 0R
        Me.txtCW_F.limiteMinimo = 0R
        Me.txtCW_F.Location = New System.Drawing.Point(101, 142)
        Me.txtCW_F.MaxLength = 4
        Me.txtCW_F.Multiline = True
        Me.txtCW_F.Name = "txtCW_F"
        Me.txtCW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtCW_F.TabIndex = 421
        Me.txtCW_F.Tag = ""
        Me.txtCW_F.Text = "0"
        Me.txtCW_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCW_F.valorExcepcion = 0R
        '
        'cmbEntra
        '
        Me.cmbEntra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEntra.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEntra.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEntra.Items.AddRange(New Object() {"Ps", "V"})
        Me.cmbEntra.Location = New System.Drawing.Point(38, 5)
        Me.cmbEntra.MaxLength = 4
        Me.cmbEntra.Name = "cmbEntra"
        Me.cmbEntra.Size = New System.Drawing.Size(193, 22)
        Me.cmbEntra.TabIndex = 440
        '
        'lblHR
        '
        Me.lblHR.BackColor = System.Drawing.Color.Transparent
        Me.lblHR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHR.Location = New System.Drawing.Point(43, 258)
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
        Me.txtHR_F.limiteMaximo = 0R
        Me.txtHR_F.limiteMinimo = 0R
        Me.txtHR_F.Location = New System.Drawing.Point(101, 256)
        Me.txtHR_F.MaxLength = 4
        Me.txtHR_F.Multiline = True
        Me.txtHR_F.Name = "txtHR_F"
        Me.txtHR_F.Size = New System.Drawing.Size(45, 21)
        Me.txtHR_F.TabIndex = 417
        Me.txtHR_F.Tag = ""
        Me.txtHR_F.Text = "0"
        Me.txtHR_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHR_F.valorExcepcion = 0R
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
        Me.txtTEA_C.limiteMaximo = 0R
        Me.txtTEA_C.limiteMinimo = 0R
        Me.txtTEA_C.Location = New System.Drawing.Point(145, 222)
        Me.txtTEA_C.MaxLength = 4
        Me.txtTEA_C.Multiline = True
        Me.txtTEA_C.Name = "txtTEA_C"
        Me.txtTEA_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTEA_C.TabIndex = 416
        Me.txtTEA_C.Tag = ""
        Me.txtTEA_C.Text = "0"
        Me.txtTEA_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEA_C.valorExcepcion = 0R
        '
        'lblTEA
        '
        Me.lblTEA.BackColor = System.Drawing.Color.Transparent
        Me.lblTEA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTEA.Location = New System.Drawing.Point(43, 222)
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
        Me.txtTEA_F.limiteMaximo = 0R
        Me.txtTEA_F.limiteMinimo = 0R
        Me.txtTEA_F.Location = New System.Drawing.Point(101, 222)
        Me.txtTEA_F.MaxLength = 4
        Me.txtTEA_F.Multiline = True
        Me.txtTEA_F.Name = "txtTEA_F"
        Me.txtTEA_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTEA_F.TabIndex = 413
        Me.txtTEA_F.Tag = ""
        Me.txtTEA_F.Text = "0"
        Me.txtTEA_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEA_F.valorExcepcion = 0R
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(197, 225)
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
        Me.txtTSW_C.limiteMaximo = 0R
        Me.txtTSW_C.limiteMinimo = 0R
        Me.txtTSW_C.Location = New System.Drawing.Point(145, 182)
        Me.txtTSW_C.MaxLength = 4
        Me.txtTSW_C.Multiline = True
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTSW_C.TabIndex = 412
        Me.txtTSW_C.Tag = ""
        Me.txtTSW_C.Text = "0"
        Me.txtTSW_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSW_C.valorExcepcion = 0R
        '
        'lblTSW
        '
        Me.lblTSW.BackColor = System.Drawing.Color.Transparent
        Me.lblTSW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTSW.Location = New System.Drawing.Point(43, 183)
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
        Me.txtTSW_F.limiteMaximo = 0R
        Me.txtTSW_F.limiteMinimo = 0R
        Me.txtTSW_F.Location = New System.Drawing.Point(101, 182)
        Me.txtTSW_F.MaxLength = 4
        Me.txtTSW_F.Multiline = True
        Me.txtTSW_F.Name = "txtTSW_F"
        Me.txtTSW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTSW_F.TabIndex = 409
        Me.txtTSW_F.Tag = ""
        Me.txtTSW_F.Text = "0"
        Me.txtTSW_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSW_F.valorExcepcion = 0R
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(197, 185)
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
        Me.txtTEW_C.limiteMaximo = 0R
        Me.txtTEW_C.limiteMinimo = 0R
        Me.txtTEW_C.Location = New System.Drawing.Point(145, 162)
        Me.txtTEW_C.MaxLength = 4
        Me.txtTEW_C.Multiline = True
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTEW_C.TabIndex = 408
        Me.txtTEW_C.Tag = ""
        Me.txtTEW_C.Text = "0"
        Me.txtTEW_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEW_C.valorExcepcion = 0R
        '
        'lblTEW
        '
        Me.lblTEW.BackColor = System.Drawing.Color.Transparent
        Me.lblTEW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTEW.Location = New System.Drawing.Point(43, 164)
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
        Me.txtTEW_F.limiteMaximo = 0R
        Me.txtTEW_F.limiteMinimo = 0R
        Me.txtTEW_F.Location = New System.Drawing.Point(101, 162)
        Me.txtTEW_F.MaxLength = 4
        Me.txtTEW_F.Multiline = True
        Me.txtTEW_F.Name = "txtTEW_F"
        Me.txtTEW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTEW_F.TabIndex = 405
        Me.txtTEW_F.Tag = ""
        Me.txtTEW_F.Text = "0"
        Me.txtTEW_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTEW_F.valorExcepcion = 0R
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(197, 165)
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
        Me.pnDatos.Controls.Add(Me.Label23)
        Me.pnDatos.Controls.Add(Me.cmbBocaAire)
        Me.pnDatos.Controls.Add(Me.lstD)
        Me.pnDatos.Controls.Add(Me.cmbNL)
        Me.pnDatos.Controls.Add(Me.lstL)
        Me.pnDatos.Controls.Add(Me.lblPrimario)
        Me.pnDatos.Controls.Add(Me.lblBocaAire)
        Me.pnDatos.Controls.Add(Me.lblPosicionBoca)
        Me.pnDatos.Controls.Add(Me.txtAltitud)
        Me.pnDatos.Controls.Add(Me.cmbPosicionBoca)
        Me.pnDatos.Controls.Add(Me.cmbGama)
        Me.pnDatos.Controls.Add(Me.lblGama)
        Me.pnDatos.Controls.Add(Me.cmbModelo)
        Me.pnDatos.Controls.Add(Me.lblAltitud)
        Me.pnDatos.Controls.Add(Me.cmbInstalacion)
        Me.pnDatos.Controls.Add(Me.cmbViasImpulsion)
        Me.pnDatos.Controls.Add(Me.cmbModeloTobera)
        Me.pnDatos.Controls.Add(Me.cmbUso)
        Me.pnDatos.Controls.Add(Me.Label3)
        Me.pnDatos.Controls.Add(Me.lblInstalacion)
        Me.pnDatos.Controls.Add(Me.lblModeloTobera)
        Me.pnDatos.Controls.Add(Me.lblNL)
        Me.pnDatos.Controls.Add(Me.lblViasImpulsion)
        Me.pnDatos.Controls.Add(Me.lblModelo)
        Me.pnDatos.Controls.Add(Me.lblUso)
        Me.pnDatos.donde = belvovia.controles.orientacion.izquierda
        Me.pnDatos.Location = New System.Drawing.Point(209, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(290, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.grande
        Me.pnDatos.titulo = "Datos"
        '
        'cmbBocaAire
        '
        Me.cmbBocaAire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBocaAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBocaAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBocaAire.Location = New System.Drawing.Point(200, 218)
        Me.cmbBocaAire.MaxLength = 4
        Me.cmbBocaAire.Name = "cmbBocaAire"
        Me.cmbBocaAire.Size = New System.Drawing.Size(62, 22)
        Me.cmbBocaAire.TabIndex = 459
        '
        'lstD
        '
        Me.lstD.BackColor = System.Drawing.Color.White
        Me.lstD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstD.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstD.ItemHeight = 18
        Me.lstD.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstD.Location = New System.Drawing.Point(185, 220)
        Me.lstD.Name = "lstD"
        Me.lstD.Size = New System.Drawing.Size(29, 18)
        Me.lstD.TabIndex = 464
        '
        'cmbNL
        '
        Me.cmbNL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbNL.Location = New System.Drawing.Point(206, 66)
        Me.cmbNL.MaxLength = 4
        Me.cmbNL.Name = "cmbNL"
        Me.cmbNL.Size = New System.Drawing.Size(77, 22)
        Me.cmbNL.TabIndex = 419
        '
        'lstL
        '
        Me.lstL.BackColor = System.Drawing.Color.White
        Me.lstL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstL.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstL.ItemHeight = 18
        Me.lstL.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstL.Location = New System.Drawing.Point(190, 68)
        Me.lstL.Name = "lstL"
        Me.lstL.Size = New System.Drawing.Size(32, 18)
        Me.lstL.TabIndex = 463
        '
        'lblPrimario
        '
        Me.lblPrimario.AutoEllipsis = True
        Me.lblPrimario.BackColor = System.Drawing.Color.Transparent
        Me.lblPrimario.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPrimario.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrimario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPrimario.Location = New System.Drawing.Point(36, 180)
        Me.lblPrimario.Name = "lblPrimario"
        Me.lblPrimario.Size = New System.Drawing.Size(146, 22)
        Me.lblPrimario.TabIndex = 462
        Me.lblPrimario.Tag = "12"
        Me.lblPrimario.Text = "Aire Primario"
        Me.lblPrimario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBocaAire
        '
        Me.lblBocaAire.AutoEllipsis = True
        Me.lblBocaAire.BackColor = System.Drawing.Color.Transparent
        Me.lblBocaAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBocaAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBocaAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBocaAire.Location = New System.Drawing.Point(36, 218)
        Me.lblBocaAire.Name = "lblBocaAire"
        Me.lblBocaAire.Size = New System.Drawing.Size(145, 22)
        Me.lblBocaAire.TabIndex = 461
        Me.lblBocaAire.Tag = "12"
        Me.lblBocaAire.Text = "Diametro"
        Me.lblBocaAire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosicionBoca
        '
        Me.lblPosicionBoca.AutoEllipsis = True
        Me.lblPosicionBoca.BackColor = System.Drawing.Color.Transparent
        Me.lblPosicionBoca.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosicionBoca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosicionBoca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPosicionBoca.Location = New System.Drawing.Point(36, 200)
        Me.lblPosicionBoca.Name = "lblPosicionBoca"
        Me.lblPosicionBoca.Size = New System.Drawing.Size(145, 22)
        Me.lblPosicionBoca.TabIndex = 460
        Me.lblPosicionBoca.Tag = "12"
        Me.lblPosicionBoca.Text = "Posicion"
        Me.lblPosicionBoca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtAltitud.limiteMaximo = 0R
        Me.txtAltitud.limiteMinimo = 0R
        Me.txtAltitud.Location = New System.Drawing.Point(184, 253)
        Me.txtAltitud.MaxLength = 6
        Me.txtAltitud.Multiline = True
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Size = New System.Drawing.Size(79, 22)
        Me.txtAltitud.TabIndex = 400
        Me.txtAltitud.Tag = ""
        Me.txtAltitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAltitud.valorExcepcion = 0R
        '
        'cmbPosicionBoca
        '
        Me.cmbPosicionBoca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosicionBoca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPosicionBoca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPosicionBoca.Location = New System.Drawing.Point(186, 197)
        Me.cmbPosicionBoca.MaxLength = 4
        Me.cmbPosicionBoca.Name = "cmbPosicionBoca"
        Me.cmbPosicionBoca.Size = New System.Drawing.Size(93, 22)
        Me.cmbPosicionBoca.TabIndex = 458
        '
        'cmbGama
        '
        Me.cmbGama.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbGama.Location = New System.Drawing.Point(190, 3)
        Me.cmbGama.MaxLength = 4
        Me.cmbGama.Name = "cmbGama"
        Me.cmbGama.Size = New System.Drawing.Size(93, 22)
        Me.cmbGama.TabIndex = 357
        '
        'lblGama
        '
        Me.lblGama.AutoEllipsis = True
        Me.lblGama.BackColor = System.Drawing.Color.Transparent
        Me.lblGama.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblGama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblGama.Location = New System.Drawing.Point(36, 3)
        Me.lblGama.Name = "lblGama"
        Me.lblGama.Size = New System.Drawing.Size(145, 22)
        Me.lblGama.TabIndex = 425
        Me.lblGama.Tag = "12"
        Me.lblGama.Text = "Gama"
        Me.lblGama.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbModelo
        '
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModelo.Location = New System.Drawing.Point(190, 24)
        Me.cmbModelo.MaxLength = 4
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(93, 22)
        Me.cmbModelo.TabIndex = 418
        '
        'lblAltitud
        '
        Me.lblAltitud.AutoEllipsis = True
        Me.lblAltitud.BackColor = System.Drawing.Color.Transparent
        Me.lblAltitud.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAltitud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAltitud.Location = New System.Drawing.Point(36, 255)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Size = New System.Drawing.Size(145, 22)
        Me.lblAltitud.TabIndex = 402
        Me.lblAltitud.Tag = "12"
        Me.lblAltitud.Text = "Altitud"
        Me.lblAltitud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbInstalacion
        '
        Me.cmbInstalacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInstalacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInstalacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbInstalacion.Location = New System.Drawing.Point(190, 108)
        Me.cmbInstalacion.MaxLength = 4
        Me.cmbInstalacion.Name = "cmbInstalacion"
        Me.cmbInstalacion.Size = New System.Drawing.Size(93, 22)
        Me.cmbInstalacion.TabIndex = 414
        '
        'cmbViasImpulsion
        '
        Me.cmbViasImpulsion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbViasImpulsion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbViasImpulsion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbViasImpulsion.Location = New System.Drawing.Point(190, 45)
        Me.cmbViasImpulsion.MaxLength = 4
        Me.cmbViasImpulsion.Name = "cmbViasImpulsion"
        Me.cmbViasImpulsion.Size = New System.Drawing.Size(93, 22)
        Me.cmbViasImpulsion.TabIndex = 415
        '
        'cmbModeloTobera
        '
        Me.cmbModeloTobera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModeloTobera.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModeloTobera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModeloTobera.Location = New System.Drawing.Point(190, 87)
        Me.cmbModeloTobera.MaxLength = 4
        Me.cmbModeloTobera.Name = "cmbModeloTobera"
        Me.cmbModeloTobera.Size = New System.Drawing.Size(93, 22)
        Me.cmbModeloTobera.TabIndex = 422
        '
        'cmbUso
        '
        Me.cmbUso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUso.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbUso.Location = New System.Drawing.Point(95, 147)
        Me.cmbUso.MaxLength = 4
        Me.cmbUso.Name = "cmbUso"
        Me.cmbUso.Size = New System.Drawing.Size(185, 22)
        Me.cmbUso.TabIndex = 359
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(264, 253)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 18)
        Me.Label3.TabIndex = 401
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInstalacion
        '
        Me.lblInstalacion.AutoEllipsis = True
        Me.lblInstalacion.BackColor = System.Drawing.Color.Transparent
        Me.lblInstalacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblInstalacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstalacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblInstalacion.Location = New System.Drawing.Point(36, 108)
        Me.lblInstalacion.Name = "lblInstalacion"
        Me.lblInstalacion.Size = New System.Drawing.Size(145, 22)
        Me.lblInstalacion.TabIndex = 413
        Me.lblInstalacion.Tag = "12"
        Me.lblInstalacion.Text = "Instalacion"
        Me.lblInstalacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblModeloTobera
        '
        Me.lblModeloTobera.AutoEllipsis = True
        Me.lblModeloTobera.BackColor = System.Drawing.Color.Transparent
        Me.lblModeloTobera.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModeloTobera.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeloTobera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModeloTobera.Location = New System.Drawing.Point(20, 87)
        Me.lblModeloTobera.Name = "lblModeloTobera"
        Me.lblModeloTobera.Size = New System.Drawing.Size(162, 22)
        Me.lblModeloTobera.TabIndex = 421
        Me.lblModeloTobera.Tag = "12"
        Me.lblModeloTobera.Text = "Toberas"
        Me.lblModeloTobera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNL
        '
        Me.lblNL.AutoEllipsis = True
        Me.lblNL.BackColor = System.Drawing.Color.Transparent
        Me.lblNL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNL.Location = New System.Drawing.Point(36, 66)
        Me.lblNL.Name = "lblNL"
        Me.lblNL.Size = New System.Drawing.Size(145, 22)
        Me.lblNL.TabIndex = 420
        Me.lblNL.Tag = "12"
        Me.lblNL.Text = "Longitud"
        Me.lblNL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblViasImpulsion
        '
        Me.lblViasImpulsion.AutoEllipsis = True
        Me.lblViasImpulsion.BackColor = System.Drawing.Color.Transparent
        Me.lblViasImpulsion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblViasImpulsion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblViasImpulsion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblViasImpulsion.Location = New System.Drawing.Point(36, 45)
        Me.lblViasImpulsion.Name = "lblViasImpulsion"
        Me.lblViasImpulsion.Size = New System.Drawing.Size(145, 22)
        Me.lblViasImpulsion.TabIndex = 374
        Me.lblViasImpulsion.Tag = "12"
        Me.lblViasImpulsion.Text = "Vias"
        Me.lblViasImpulsion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblModelo
        '
        Me.lblModelo.AutoEllipsis = True
        Me.lblModelo.BackColor = System.Drawing.Color.Transparent
        Me.lblModelo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModelo.Location = New System.Drawing.Point(36, 24)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(145, 22)
        Me.lblModelo.TabIndex = 358
        Me.lblModelo.Tag = "12"
        Me.lblModelo.Text = "Modelo"
        Me.lblModelo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUso
        '
        Me.lblUso.AutoEllipsis = True
        Me.lblUso.BackColor = System.Drawing.Color.Transparent
        Me.lblUso.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUso.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblUso.Location = New System.Drawing.Point(36, 129)
        Me.lblUso.Name = "lblUso"
        Me.lblUso.Size = New System.Drawing.Size(145, 22)
        Me.lblUso.TabIndex = 360
        Me.lblUso.Tag = "12"
        Me.lblUso.Text = "Utilizacion"
        Me.lblUso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'picD601
        '
        Me.picD601.BackColor = System.Drawing.Color.White
        Me.picD601.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picD601.Location = New System.Drawing.Point(3, 3)
        Me.picD601.Name = "picD601"
        Me.picD601.Size = New System.Drawing.Size(200, 140)
        Me.picD601.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picD601.TabIndex = 375
        Me.picD601.TabStop = False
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
        Me.pnRes1.Controls.Add(Me.lblALTITUDr)
        Me.pnRes1.Controls.Add(Me.txtALTITUDr)
        Me.pnRes1.Controls.Add(Me.lblAPERTURAr)
        Me.pnRes1.Controls.Add(Me.txtAPERTURAr)
        Me.pnRes1.Controls.Add(Me.Label46)
        Me.pnRes1.Controls.Add(Me.lblAPERTURA_Ur)
        Me.pnRes1.Controls.Add(Me.txtLWAr)
        Me.pnRes1.Controls.Add(Me.lblLWAr)
        Me.pnRes1.Controls.Add(Me.Label9)
        Me.pnRes1.Controls.Add(Me.Label8)
        Me.pnRes1.Controls.Add(Me.lblHRr)
        Me.pnRes1.Controls.Add(Me.txtHRr)
        Me.pnRes1.Controls.Add(Me.Label22)
        Me.pnRes1.Controls.Add(Me.lblVZUr)
        Me.pnRes1.Controls.Add(Me.lblPSr)
        Me.pnRes1.Controls.Add(Me.txtVZUr)
        Me.pnRes1.Controls.Add(Me.txtVLSr)
        Me.pnRes1.Controls.Add(Me.txtPSr)
        Me.pnRes1.Controls.Add(Me.Label19)
        Me.pnRes1.Controls.Add(Me.Label12)
        Me.pnRes1.donde = belvovia.controles.orientacion.izquierda
        Me.pnRes1.lin = 13
        Me.pnRes1.Location = New System.Drawing.Point(4, 3)
        Me.pnRes1.Name = "pnRes1"
        Me.pnRes1.Size = New System.Drawing.Size(471, 281)
        Me.pnRes1.TabIndex = 326
        Me.pnRes1.tamano = belvovia.controles.tamano.grande
        Me.pnRes1.titulo = "Parametros Calculo"
        '
        'lblALTITUDr
        '
        Me.lblALTITUDr.BackColor = System.Drawing.Color.Transparent
        Me.lblALTITUDr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblALTITUDr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblALTITUDr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblALTITUDr.Location = New System.Drawing.Point(39, 156)
        Me.lblALTITUDr.Name = "lblALTITUDr"
        Me.lblALTITUDr.Size = New System.Drawing.Size(232, 15)
        Me.lblALTITUDr.TabIndex = 648
        Me.lblALTITUDr.Tag = "12"
        Me.lblALTITUDr.Text = "Alt"
        Me.lblALTITUDr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtALTITUDr
        '
        Me.txtALTITUDr.BackColor = System.Drawing.Color.Transparent
        Me.txtALTITUDr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtALTITUDr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtALTITUDr.ForeColor = System.Drawing.Color.DimGray
        Me.txtALTITUDr.Location = New System.Drawing.Point(280, 156)
        Me.txtALTITUDr.Name = "txtALTITUDr"
        Me.txtALTITUDr.Size = New System.Drawing.Size(70, 15)
        Me.txtALTITUDr.TabIndex = 650
        Me.txtALTITUDr.Text = "0"
        Me.txtALTITUDr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPERTURAr
        '
        Me.lblAPERTURAr.BackColor = System.Drawing.Color.Transparent
        Me.lblAPERTURAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPERTURAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPERTURAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPERTURAr.Location = New System.Drawing.Point(39, 69)
        Me.lblAPERTURAr.Name = "lblAPERTURAr"
        Me.lblAPERTURAr.Size = New System.Drawing.Size(232, 15)
        Me.lblAPERTURAr.TabIndex = 645
        Me.lblAPERTURAr.Tag = "12"
        Me.lblAPERTURAr.Text = "%"
        Me.lblAPERTURAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPERTURAr
        '
        Me.txtAPERTURAr.BackColor = System.Drawing.Color.Transparent
        Me.txtAPERTURAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPERTURAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPERTURAr.ForeColor = System.Drawing.Color.DimGray
        Me.txtAPERTURAr.Location = New System.Drawing.Point(280, 69)
        Me.txtAPERTURAr.Name = "txtAPERTURAr"
        Me.txtAPERTURAr.Size = New System.Drawing.Size(70, 15)
        Me.txtAPERTURAr.TabIndex = 647
        Me.txtAPERTURAr.Text = "0"
        Me.txtAPERTURAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label46.Location = New System.Drawing.Point(349, 156)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(56, 15)
        Me.Label46.TabIndex = 649
        Me.Label46.Tag = "12"
        Me.Label46.Text = "m"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAPERTURA_Ur
        '
        Me.lblAPERTURA_Ur.BackColor = System.Drawing.Color.Transparent
        Me.lblAPERTURA_Ur.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPERTURA_Ur.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPERTURA_Ur.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAPERTURA_Ur.Location = New System.Drawing.Point(349, 69)
        Me.lblAPERTURA_Ur.Name = "lblAPERTURA_Ur"
        Me.lblAPERTURA_Ur.Size = New System.Drawing.Size(56, 15)
        Me.lblAPERTURA_Ur.TabIndex = 646
        Me.lblAPERTURA_Ur.Tag = "12"
        Me.lblAPERTURA_Ur.Text = "%"
        Me.lblAPERTURA_Ur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLWAr
        '
        Me.txtLWAr.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAr.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAr.Location = New System.Drawing.Point(280, 111)
        Me.txtLWAr.Name = "txtLWAr"
        Me.txtLWAr.Size = New System.Drawing.Size(70, 15)
        Me.txtLWAr.TabIndex = 641
        Me.txtLWAr.Text = "0"
        Me.txtLWAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLWAr
        '
        Me.lblLWAr.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAr.Location = New System.Drawing.Point(39, 111)
        Me.lblLWAr.Name = "lblLWAr"
        Me.lblLWAr.Size = New System.Drawing.Size(232, 15)
        Me.lblLWAr.TabIndex = 640
        Me.lblLWAr.Tag = "12"
        Me.lblLWAr.Text = "Lwa"
        Me.lblLWAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(349, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 15)
        Me.Label9.TabIndex = 639
        Me.Label9.Tag = "12"
        Me.Label9.Text = "dB(A)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.Location = New System.Drawing.Point(349, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 15)
        Me.Label8.TabIndex = 363
        Me.Label8.Tag = "12"
        Me.Label8.Text = "Pa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHRr
        '
        Me.lblHRr.BackColor = System.Drawing.Color.Transparent
        Me.lblHRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRr.Location = New System.Drawing.Point(39, 177)
        Me.lblHRr.Name = "lblHRr"
        Me.lblHRr.Size = New System.Drawing.Size(232, 15)
        Me.lblHRr.TabIndex = 359
        Me.lblHRr.Tag = "12"
        Me.lblHRr.Text = "HR"
        Me.lblHRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRr
        '
        Me.txtHRr.BackColor = System.Drawing.Color.Transparent
        Me.txtHRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRr.ForeColor = System.Drawing.Color.DimGray
        Me.txtHRr.Location = New System.Drawing.Point(280, 177)
        Me.txtHRr.Name = "txtHRr"
        Me.txtHRr.Size = New System.Drawing.Size(70, 15)
        Me.txtHRr.TabIndex = 361
        Me.txtHRr.Text = "0"
        Me.txtHRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label22.Location = New System.Drawing.Point(349, 177)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 15)
        Me.Label22.TabIndex = 360
        Me.Label22.Tag = "12"
        Me.Label22.Text = "%"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVZUr
        '
        Me.lblVZUr.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVZUr.Location = New System.Drawing.Point(39, 47)
        Me.lblVZUr.Name = "lblVZUr"
        Me.lblVZUr.Size = New System.Drawing.Size(232, 15)
        Me.lblVZUr.TabIndex = 327
        Me.lblVZUr.Tag = "12"
        Me.lblVZUr.Text = "V"
        Me.lblVZUr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPSr
        '
        Me.lblPSr.BackColor = System.Drawing.Color.Transparent
        Me.lblPSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPSr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPSr.Location = New System.Drawing.Point(39, 25)
        Me.lblPSr.Name = "lblPSr"
        Me.lblPSr.Size = New System.Drawing.Size(232, 15)
        Me.lblPSr.TabIndex = 326
        Me.lblPSr.Tag = "12"
        Me.lblPSr.Text = "PS"
        Me.lblPSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZUr
        '
        Me.txtVZUr.BackColor = System.Drawing.Color.Transparent
        Me.txtVZUr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVZUr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVZUr.Location = New System.Drawing.Point(280, 47)
        Me.txtVZUr.Name = "txtVZUr"
        Me.txtVZUr.Size = New System.Drawing.Size(70, 15)
        Me.txtVZUr.TabIndex = 343
        Me.txtVZUr.Text = "0"
        Me.txtVZUr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVLSr
        '
        Me.txtVLSr.BackColor = System.Drawing.Color.Transparent
        Me.txtVLSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVLSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVLSr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVLSr.Location = New System.Drawing.Point(390, 47)
        Me.txtVLSr.Name = "txtVLSr"
        Me.txtVLSr.Size = New System.Drawing.Size(48, 15)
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
        Me.txtPSr.Location = New System.Drawing.Point(280, 25)
        Me.txtPSr.Name = "txtPSr"
        Me.txtPSr.Size = New System.Drawing.Size(70, 15)
        Me.txtPSr.TabIndex = 341
        Me.txtPSr.Text = "0"
        Me.txtPSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label19.Location = New System.Drawing.Point(437, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 15)
        Me.Label19.TabIndex = 338
        Me.Label19.Tag = "12"
        Me.Label19.Text = "l/s"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label12.Location = New System.Drawing.Point(349, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 15)
        Me.Label12.TabIndex = 331
        Me.Label12.Tag = "12"
        Me.Label12.Text = "m³/h"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnRes2
        '
        Me.pnRes2.BackColor = System.Drawing.Color.White
        Me.pnRes2.borde = True
        Me.pnRes2.colorBelvovia = True
        Me.pnRes2.Controls.Add(Me.txtQW_Hr)
        Me.pnRes2.Controls.Add(Me.Label14)
        Me.pnRes2.Controls.Add(Me.txtQT_Hr)
        Me.pnRes2.Controls.Add(Me.lblQTr)
        Me.pnRes2.Controls.Add(Me.txtQT_Kr)
        Me.pnRes2.Controls.Add(Me.Label33)
        Me.pnRes2.Controls.Add(Me.lblCalor02)
        Me.pnRes2.Controls.Add(Me.lblFrio02)
        Me.pnRes2.Controls.Add(Me.txtAPW_Hr)
        Me.pnRes2.Controls.Add(Me.txtQL_Hr)
        Me.pnRes2.Controls.Add(Me.txtTW2_Hr)
        Me.pnRes2.Controls.Add(Me.Label29)
        Me.pnRes2.Controls.Add(Me.txtTW1_Hr)
        Me.pnRes2.Controls.Add(Me.txtTR_Hr)
        Me.pnRes2.Controls.Add(Me.lblAPWr)
        Me.pnRes2.Controls.Add(Me.lblTRr)
        Me.pnRes2.Controls.Add(Me.txtTR_Kr)
        Me.pnRes2.Controls.Add(Me.lblQWr)
        Me.pnRes2.Controls.Add(Me.Label28)
        Me.pnRes2.Controls.Add(Me.txtVW_Hr)
        Me.pnRes2.Controls.Add(Me.lblQLr)
        Me.pnRes2.Controls.Add(Me.lblTW2r)
        Me.pnRes2.Controls.Add(Me.lblVWr)
        Me.pnRes2.Controls.Add(Me.txtTL2_Hr)
        Me.pnRes2.Controls.Add(Me.lblTW1r)
        Me.pnRes2.Controls.Add(Me.txtTW2_Kr)
        Me.pnRes2.Controls.Add(Me.txtAPW_Kr)
        Me.pnRes2.Controls.Add(Me.txtVW_Kr)
        Me.pnRes2.Controls.Add(Me.lblTL2r)
        Me.pnRes2.Controls.Add(Me.txtQL_Kr)
        Me.pnRes2.Controls.Add(Me.txtTP_Hr)
        Me.pnRes2.Controls.Add(Me.txtQW_Kr)
        Me.pnRes2.Controls.Add(Me.lblTPr)
        Me.pnRes2.Controls.Add(Me.txtTW1_Kr)
        Me.pnRes2.Controls.Add(Me.Label10)
        Me.pnRes2.Controls.Add(Me.Label35)
        Me.pnRes2.Controls.Add(Me.Label38)
        Me.pnRes2.Controls.Add(Me.txtTP_Kr)
        Me.pnRes2.Controls.Add(Me.Label39)
        Me.pnRes2.Controls.Add(Me.txtTL2_Kr)
        Me.pnRes2.Controls.Add(Me.Label15)
        Me.pnRes2.Controls.Add(Me.lblTL2_Ur)
        Me.pnRes2.donde = belvovia.controles.orientacion.izquierda
        Me.pnRes2.lin = 13
        Me.pnRes2.Location = New System.Drawing.Point(474, 3)
        Me.pnRes2.Name = "pnRes2"
        Me.pnRes2.Size = New System.Drawing.Size(503, 281)
        Me.pnRes2.TabIndex = 327
        Me.pnRes2.tamano = belvovia.controles.tamano.grande
        Me.pnRes2.titulo = "Datos Tecnicos"
        '
        'txtQW_Hr
        '
        Me.txtQW_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtQW_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQW_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQW_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQW_Hr.Location = New System.Drawing.Point(365, 242)
        Me.txtQW_Hr.Name = "txtQW_Hr"
        Me.txtQW_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtQW_Hr.TabIndex = 370
        Me.txtQW_Hr.Text = "0"
        Me.txtQW_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label14.Location = New System.Drawing.Point(442, 156)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 15)
        Me.Label14.TabIndex = 369
        Me.Label14.Tag = "12"
        Me.Label14.Text = "ºC"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQT_Hr
        '
        Me.txtQT_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQT_Hr.Location = New System.Drawing.Point(366, 262)
        Me.txtQT_Hr.Name = "txtQT_Hr"
        Me.txtQT_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtQT_Hr.TabIndex = 364
        Me.txtQT_Hr.Text = "0"
        Me.txtQT_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQTr
        '
        Me.lblQTr.BackColor = System.Drawing.Color.Transparent
        Me.lblQTr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQTr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQTr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQTr.Location = New System.Drawing.Point(42, 262)
        Me.lblQTr.Name = "lblQTr"
        Me.lblQTr.Size = New System.Drawing.Size(225, 15)
        Me.lblQTr.TabIndex = 361
        Me.lblQTr.Tag = "12"
        Me.lblQTr.Text = "QT"
        Me.lblQTr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_Kr
        '
        Me.txtQT_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQT_Kr.Location = New System.Drawing.Point(277, 262)
        Me.txtQT_Kr.Name = "txtQT_Kr"
        Me.txtQT_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtQT_Kr.TabIndex = 363
        Me.txtQT_Kr.Text = "0"
        Me.txtQT_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label33.Location = New System.Drawing.Point(441, 262)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(34, 15)
        Me.Label33.TabIndex = 362
        Me.Label33.Tag = "12"
        Me.Label33.Text = "W"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalor02
        '
        Me.lblCalor02.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor02.ForeColor = System.Drawing.Color.White
        Me.lblCalor02.Location = New System.Drawing.Point(357, 3)
        Me.lblCalor02.Name = "lblCalor02"
        Me.lblCalor02.Size = New System.Drawing.Size(102, 15)
        Me.lblCalor02.TabIndex = 360
        Me.lblCalor02.Tag = "12"
        Me.lblCalor02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio02
        '
        Me.lblFrio02.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio02.ForeColor = System.Drawing.Color.White
        Me.lblFrio02.Location = New System.Drawing.Point(255, 3)
        Me.lblFrio02.Name = "lblFrio02"
        Me.lblFrio02.Size = New System.Drawing.Size(102, 15)
        Me.lblFrio02.TabIndex = 359
        Me.lblFrio02.Tag = "12"
        Me.lblFrio02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPW_Hr
        '
        Me.txtAPW_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtAPW_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPW_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPW_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtAPW_Hr.Location = New System.Drawing.Point(366, 177)
        Me.txtAPW_Hr.Name = "txtAPW_Hr"
        Me.txtAPW_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtAPW_Hr.TabIndex = 351
        Me.txtAPW_Hr.Text = "0"
        Me.txtAPW_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQL_Hr
        '
        Me.txtQL_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtQL_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQL_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQL_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQL_Hr.Location = New System.Drawing.Point(366, 220)
        Me.txtQL_Hr.Name = "txtQL_Hr"
        Me.txtQL_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtQL_Hr.TabIndex = 350
        Me.txtQL_Hr.Text = "0"
        Me.txtQL_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTW2_Hr
        '
        Me.txtTW2_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtTW2_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTW2_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTW2_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTW2_Hr.Location = New System.Drawing.Point(366, 155)
        Me.txtTW2_Hr.Name = "txtTW2_Hr"
        Me.txtTW2_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtTW2_Hr.TabIndex = 353
        Me.txtTW2_Hr.Text = "0"
        Me.txtTW2_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label29.Location = New System.Drawing.Point(441, 26)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 15)
        Me.Label29.TabIndex = 368
        Me.Label29.Tag = "12"
        Me.Label29.Text = "ºC"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTW1_Hr
        '
        Me.txtTW1_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtTW1_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTW1_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTW1_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTW1_Hr.Location = New System.Drawing.Point(366, 135)
        Me.txtTW1_Hr.Name = "txtTW1_Hr"
        Me.txtTW1_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtTW1_Hr.TabIndex = 354
        Me.txtTW1_Hr.Text = "0"
        Me.txtTW1_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTR_Hr
        '
        Me.txtTR_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtTR_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTR_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTR_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTR_Hr.Location = New System.Drawing.Point(366, 47)
        Me.txtTR_Hr.Name = "txtTR_Hr"
        Me.txtTR_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtTR_Hr.TabIndex = 367
        Me.txtTR_Hr.Text = "0"
        Me.txtTR_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPWr
        '
        Me.lblAPWr.BackColor = System.Drawing.Color.Transparent
        Me.lblAPWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPWr.Location = New System.Drawing.Point(42, 177)
        Me.lblAPWr.Name = "lblAPWr"
        Me.lblAPWr.Size = New System.Drawing.Size(225, 15)
        Me.lblAPWr.TabIndex = 327
        Me.lblAPWr.Tag = "12"
        Me.lblAPWr.Text = "APW"
        Me.lblAPWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTRr
        '
        Me.lblTRr.BackColor = System.Drawing.Color.Transparent
        Me.lblTRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTRr.Location = New System.Drawing.Point(42, 47)
        Me.lblTRr.Name = "lblTRr"
        Me.lblTRr.Size = New System.Drawing.Size(225, 15)
        Me.lblTRr.TabIndex = 364
        Me.lblTRr.Tag = "12"
        Me.lblTRr.Text = "TR"
        Me.lblTRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTR_Kr
        '
        Me.txtTR_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtTR_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTR_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTR_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTR_Kr.Location = New System.Drawing.Point(277, 47)
        Me.txtTR_Kr.Name = "txtTR_Kr"
        Me.txtTR_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtTR_Kr.TabIndex = 366
        Me.txtTR_Kr.Text = "0"
        Me.txtTR_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQWr
        '
        Me.lblQWr.BackColor = System.Drawing.Color.Transparent
        Me.lblQWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQWr.Location = New System.Drawing.Point(42, 242)
        Me.lblQWr.Name = "lblQWr"
        Me.lblQWr.Size = New System.Drawing.Size(225, 15)
        Me.lblQWr.TabIndex = 326
        Me.lblQWr.Tag = "12"
        Me.lblQWr.Text = "QW"
        Me.lblQWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label28.Location = New System.Drawing.Point(441, 47)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(34, 15)
        Me.Label28.TabIndex = 365
        Me.Label28.Tag = "12"
        Me.Label28.Text = "ºC"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVW_Hr
        '
        Me.txtVW_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtVW_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVW_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVW_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtVW_Hr.Location = New System.Drawing.Point(366, 112)
        Me.txtVW_Hr.Name = "txtVW_Hr"
        Me.txtVW_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtVW_Hr.TabIndex = 356
        Me.txtVW_Hr.Text = "0"
        Me.txtVW_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQLr
        '
        Me.lblQLr.BackColor = System.Drawing.Color.Transparent
        Me.lblQLr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQLr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQLr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQLr.Location = New System.Drawing.Point(42, 220)
        Me.lblQLr.Name = "lblQLr"
        Me.lblQLr.Size = New System.Drawing.Size(225, 15)
        Me.lblQLr.TabIndex = 324
        Me.lblQLr.Tag = "12"
        Me.lblQLr.Text = "QL"
        Me.lblQLr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTW2r
        '
        Me.lblTW2r.BackColor = System.Drawing.Color.Transparent
        Me.lblTW2r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTW2r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTW2r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTW2r.Location = New System.Drawing.Point(42, 156)
        Me.lblTW2r.Name = "lblTW2r"
        Me.lblTW2r.Size = New System.Drawing.Size(225, 15)
        Me.lblTW2r.TabIndex = 325
        Me.lblTW2r.Tag = "12"
        Me.lblTW2r.Text = "T2"
        Me.lblTW2r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVWr
        '
        Me.lblVWr.BackColor = System.Drawing.Color.Transparent
        Me.lblVWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVWr.Location = New System.Drawing.Point(42, 112)
        Me.lblVWr.Name = "lblVWr"
        Me.lblVWr.Size = New System.Drawing.Size(225, 15)
        Me.lblVWr.TabIndex = 330
        Me.lblVWr.Tag = "12"
        Me.lblVWr.Text = "VW"
        Me.lblVWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTL2_Hr
        '
        Me.txtTL2_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtTL2_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTL2_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTL2_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTL2_Hr.Location = New System.Drawing.Point(366, 68)
        Me.txtTL2_Hr.Name = "txtTL2_Hr"
        Me.txtTL2_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtTL2_Hr.TabIndex = 353
        Me.txtTL2_Hr.Text = "0"
        Me.txtTL2_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTW1r
        '
        Me.lblTW1r.BackColor = System.Drawing.Color.Transparent
        Me.lblTW1r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTW1r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTW1r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTW1r.Location = New System.Drawing.Point(42, 134)
        Me.lblTW1r.Name = "lblTW1r"
        Me.lblTW1r.Size = New System.Drawing.Size(225, 15)
        Me.lblTW1r.TabIndex = 328
        Me.lblTW1r.Tag = "12"
        Me.lblTW1r.Text = "T1"
        Me.lblTW1r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTW2_Kr
        '
        Me.txtTW2_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtTW2_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTW2_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTW2_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTW2_Kr.Location = New System.Drawing.Point(277, 156)
        Me.txtTW2_Kr.Name = "txtTW2_Kr"
        Me.txtTW2_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtTW2_Kr.TabIndex = 344
        Me.txtTW2_Kr.Text = "0"
        Me.txtTW2_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPW_Kr
        '
        Me.txtAPW_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtAPW_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPW_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPW_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtAPW_Kr.Location = New System.Drawing.Point(277, 177)
        Me.txtAPW_Kr.Name = "txtAPW_Kr"
        Me.txtAPW_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtAPW_Kr.TabIndex = 343
        Me.txtAPW_Kr.Text = "0"
        Me.txtAPW_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVW_Kr
        '
        Me.txtVW_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtVW_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVW_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVW_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtVW_Kr.Location = New System.Drawing.Point(277, 112)
        Me.txtVW_Kr.Name = "txtVW_Kr"
        Me.txtVW_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtVW_Kr.TabIndex = 349
        Me.txtVW_Kr.Text = "0"
        Me.txtVW_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTL2r
        '
        Me.lblTL2r.BackColor = System.Drawing.Color.Transparent
        Me.lblTL2r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTL2r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTL2r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTL2r.Location = New System.Drawing.Point(42, 68)
        Me.lblTL2r.Name = "lblTL2r"
        Me.lblTL2r.Size = New System.Drawing.Size(225, 15)
        Me.lblTL2r.TabIndex = 328
        Me.lblTL2r.Tag = "12"
        Me.lblTL2r.Text = "TL2"
        Me.lblTL2r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQL_Kr
        '
        Me.txtQL_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtQL_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQL_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQL_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQL_Kr.Location = New System.Drawing.Point(277, 220)
        Me.txtQL_Kr.Name = "txtQL_Kr"
        Me.txtQL_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtQL_Kr.TabIndex = 342
        Me.txtQL_Kr.Text = "0"
        Me.txtQL_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTP_Hr
        '
        Me.txtTP_Hr.BackColor = System.Drawing.Color.Transparent
        Me.txtTP_Hr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTP_Hr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTP_Hr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTP_Hr.Location = New System.Drawing.Point(366, 26)
        Me.txtTP_Hr.Name = "txtTP_Hr"
        Me.txtTP_Hr.Size = New System.Drawing.Size(70, 15)
        Me.txtTP_Hr.TabIndex = 355
        Me.txtTP_Hr.Text = "0"
        Me.txtTP_Hr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQW_Kr
        '
        Me.txtQW_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtQW_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQW_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQW_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQW_Kr.Location = New System.Drawing.Point(277, 242)
        Me.txtQW_Kr.Name = "txtQW_Kr"
        Me.txtQW_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtQW_Kr.TabIndex = 341
        Me.txtQW_Kr.Text = "0"
        Me.txtQW_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTPr
        '
        Me.lblTPr.BackColor = System.Drawing.Color.Transparent
        Me.lblTPr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTPr.Location = New System.Drawing.Point(42, 26)
        Me.lblTPr.Name = "lblTPr"
        Me.lblTPr.Size = New System.Drawing.Size(225, 15)
        Me.lblTPr.TabIndex = 329
        Me.lblTPr.Tag = "12"
        Me.lblTPr.Text = "TP"
        Me.lblTPr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTW1_Kr
        '
        Me.txtTW1_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtTW1_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTW1_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTW1_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTW1_Kr.Location = New System.Drawing.Point(277, 134)
        Me.txtTW1_Kr.Name = "txtTW1_Kr"
        Me.txtTW1_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtTW1_Kr.TabIndex = 345
        Me.txtTW1_Kr.Text = "0"
        Me.txtTW1_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(441, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 15)
        Me.Label10.TabIndex = 339
        Me.Label10.Tag = "12"
        Me.Label10.Text = "ºC"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label35.Location = New System.Drawing.Point(440, 220)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 15)
        Me.Label35.TabIndex = 338
        Me.Label35.Tag = "12"
        Me.Label35.Text = "W"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label38.Location = New System.Drawing.Point(441, 177)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(34, 15)
        Me.Label38.TabIndex = 331
        Me.Label38.Tag = "12"
        Me.Label38.Text = "kPa"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTP_Kr
        '
        Me.txtTP_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtTP_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTP_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTP_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTP_Kr.Location = New System.Drawing.Point(277, 26)
        Me.txtTP_Kr.Name = "txtTP_Kr"
        Me.txtTP_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtTP_Kr.TabIndex = 348
        Me.txtTP_Kr.Text = "0"
        Me.txtTP_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label39.Location = New System.Drawing.Point(441, 242)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(34, 15)
        Me.Label39.TabIndex = 332
        Me.Label39.Tag = "12"
        Me.Label39.Text = "W"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTL2_Kr
        '
        Me.txtTL2_Kr.BackColor = System.Drawing.Color.Transparent
        Me.txtTL2_Kr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTL2_Kr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTL2_Kr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTL2_Kr.Location = New System.Drawing.Point(277, 68)
        Me.txtTL2_Kr.Name = "txtTL2_Kr"
        Me.txtTL2_Kr.Size = New System.Drawing.Size(70, 15)
        Me.txtTL2_Kr.TabIndex = 345
        Me.txtTL2_Kr.Text = "0"
        Me.txtTL2_Kr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label15.Location = New System.Drawing.Point(441, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 15)
        Me.Label15.TabIndex = 334
        Me.Label15.Tag = "12"
        Me.Label15.Text = "l/h"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTL2_Ur
        '
        Me.lblTL2_Ur.BackColor = System.Drawing.Color.Transparent
        Me.lblTL2_Ur.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTL2_Ur.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTL2_Ur.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblTL2_Ur.Location = New System.Drawing.Point(441, 68)
        Me.lblTL2_Ur.Name = "lblTL2_Ur"
        Me.lblTL2_Ur.Size = New System.Drawing.Size(34, 15)
        Me.lblTL2_Ur.TabIndex = 340
        Me.lblTL2_Ur.Tag = "12"
        Me.lblTL2_Ur.Text = "ºC"
        Me.lblTL2_Ur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spnVena
        '
        Me.spnVena.BackColor = System.Drawing.Color.White
        Me.spnVena.Controls.Add(Me.btnRecalculaVena)
        Me.spnVena.Controls.Add(Me.txtLSUuno)
        Me.spnVena.Controls.Add(Me.Label16)
        Me.spnVena.Controls.Add(Me.Label18)
        Me.spnVena.Controls.Add(Me.txtYuno)
        Me.spnVena.Controls.Add(Me.Label25)
        Me.spnVena.Controls.Add(Me.Label26)
        Me.spnVena.Controls.Add(Me.txtXuno)
        Me.spnVena.Controls.Add(Me.Label30)
        Me.spnVena.Controls.Add(Me.Label31)
        Me.spnVena.Controls.Add(Me.picSala)
        Me.spnVena.Location = New System.Drawing.Point(4, 22)
        Me.spnVena.Name = "spnVena"
        Me.spnVena.Size = New System.Drawing.Size(980, 280)
        Me.spnVena.TabIndex = 350
        Me.spnVena.Tag = "Vena"
        '
        'btnRecalculaVena
        '
        Me.btnRecalculaVena.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnRecalculaVena.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRecalculaVena.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecalculaVena.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecalculaVena.ForeColor = System.Drawing.Color.White
        Me.btnRecalculaVena.Image = My.Resources.Resources.btnReset32
        Me.btnRecalculaVena.Location = New System.Drawing.Point(112, 112)
        Me.btnRecalculaVena.Name = "btnRecalculaVena"
        Me.btnRecalculaVena.Size = New System.Drawing.Size(32, 32)
        Me.btnRecalculaVena.TabIndex = 481
        Me.btnRecalculaVena.UseVisualStyleBackColor = False
        '
        'txtLSUuno
        '
        Me.txtLSUuno.BackColor = System.Drawing.Color.White
        Me.txtLSUuno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLSUuno.conDecimal = True
        Me.txtLSUuno.conNegativo = True
        Me.txtLSUuno.conTexto = False
        Me.txtLSUuno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLSUuno.ForeColor = System.Drawing.Color.Black
        Me.txtLSUuno.limiteMaximo = 0R
        Me.txtLSUuno.limiteMinimo = 0R
        Me.txtLSUuno.Location = New System.Drawing.Point(107, 85)
        Me.txtLSUuno.MaxLength = 4
        Me.txtLSUuno.Multiline = True
        Me.txtLSUuno.Name = "txtLSUuno"
        Me.txtLSUuno.Size = New System.Drawing.Size(45, 21)
        Me.txtLSUuno.TabIndex = 480
        Me.txtLSUuno.Tag = ""
        Me.txtLSUuno.Text = "0"
        Me.txtLSUuno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLSUuno.valorExcepcion = 0R
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(153, 85)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 21)
        Me.Label16.TabIndex = 478
        Me.Label16.Tag = "12"
        Me.Label16.Text = "m"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Location = New System.Drawing.Point(32, 85)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 21)
        Me.Label18.TabIndex = 479
        Me.Label18.Tag = "12"
        Me.Label18.Text = "L2"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtYuno
        '
        Me.txtYuno.BackColor = System.Drawing.Color.White
        Me.txtYuno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYuno.conDecimal = True
        Me.txtYuno.conNegativo = True
        Me.txtYuno.conTexto = False
        Me.txtYuno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYuno.ForeColor = System.Drawing.Color.Black
        Me.txtYuno.limiteMaximo = 0R
        Me.txtYuno.limiteMinimo = 0R
        Me.txtYuno.Location = New System.Drawing.Point(107, 59)
        Me.txtYuno.MaxLength = 4
        Me.txtYuno.Multiline = True
        Me.txtYuno.Name = "txtYuno"
        Me.txtYuno.Size = New System.Drawing.Size(45, 21)
        Me.txtYuno.TabIndex = 476
        Me.txtYuno.Tag = ""
        Me.txtYuno.Text = "0"
        Me.txtYuno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtYuno.valorExcepcion = 0R
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.Location = New System.Drawing.Point(30, 59)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 17)
        Me.Label25.TabIndex = 475
        Me.Label25.Tag = "12"
        Me.Label25.Text = "y"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.Location = New System.Drawing.Point(153, 59)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 17)
        Me.Label26.TabIndex = 474
        Me.Label26.Tag = "12"
        Me.Label26.Text = "m"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtXuno
        '
        Me.txtXuno.BackColor = System.Drawing.Color.White
        Me.txtXuno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtXuno.conDecimal = True
        Me.txtXuno.conNegativo = True
        Me.txtXuno.conTexto = False
        Me.txtXuno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXuno.ForeColor = System.Drawing.Color.Black
        Me.txtXuno.limiteMaximo = 0R
        Me.txtXuno.limiteMinimo = 0R
        Me.txtXuno.Location = New System.Drawing.Point(107, 39)
        Me.txtXuno.MaxLength = 4
        Me.txtXuno.Multiline = True
        Me.txtXuno.Name = "txtXuno"
        Me.txtXuno.Size = New System.Drawing.Size(45, 21)
        Me.txtXuno.TabIndex = 473
        Me.txtXuno.Tag = ""
        Me.txtXuno.Text = "0"
        Me.txtXuno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtXuno.valorExcepcion = 0R
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label30.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Location = New System.Drawing.Point(30, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 17)
        Me.Label30.TabIndex = 472
        Me.Label30.Tag = "12"
        Me.Label30.Text = "x"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label31.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label31.Location = New System.Drawing.Point(153, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 17)
        Me.Label31.TabIndex = 471
        Me.Label31.Tag = "12"
        Me.Label31.Text = "m"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picSala
        '
        Me.picSala.Location = New System.Drawing.Point(350, 2)
        Me.picSala.Name = "picSala"
        Me.picSala.Size = New System.Drawing.Size(560, 280)
        Me.picSala.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSala.TabIndex = 0
        Me.picSala.TabStop = False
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
        'dgD601
        '
        Me.dgD601.AllowUserToAddRows = False
        Me.dgD601.AllowUserToDeleteRows = False
        Me.dgD601.AllowUserToOrderColumns = True
        Me.dgD601.AllowUserToResizeColumns = False
        Me.dgD601.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgD601.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgD601.BackgroundColor = System.Drawing.Color.White
        Me.dgD601.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgD601.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgD601.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgD601.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgD601.EnableHeadersVisualStyles = False
        Me.dgD601.GridColor = System.Drawing.Color.DimGray
        Me.dgD601.Location = New System.Drawing.Point(0, 0)
        Me.dgD601.MultiSelect = False
        Me.dgD601.Name = "dgD601"
        Me.dgD601.ReadOnly = True
        Me.dgD601.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgD601.RowHeadersVisible = False
        Me.dgD601.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgD601.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.hpForm.SetShowHelp(Me.dgD601, True)
        Me.dgD601.Size = New System.Drawing.Size(989, 259)
        Me.dgD601.TabIndex = 479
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
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Location = New System.Drawing.Point(262, 222)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 18)
        Me.Label23.TabIndex = 465
        Me.Label23.Tag = "12"
        Me.Label23.Text = "mm"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmD601
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(989, 612)
        Me.Name = "frmD601"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        Me.pnVena.ResumeLayout(False)
        Me.pnVena.PerformLayout()
        Me.pnFiltro.ResumeLayout(False)
        Me.pnFiltro.PerformLayout()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picD601, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRes1.ResumeLayout(False)
        Me.pnRes2.ResumeLayout(False)
        Me.spnVena.ResumeLayout(False)
        Me.spnVena.PerformLayout()
        CType(Me.picSala, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgD601, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
