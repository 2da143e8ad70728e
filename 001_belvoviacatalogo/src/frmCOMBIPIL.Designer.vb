Partial Class frmCOMBIPIL
    Inherits belvovia.controles.frmBaseA

    'NOTE: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCOMBIPIL))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.Botonera = New belvovia.controles.miVector()
        Me.lblBIMPlenum = New System.Windows.Forms.Label()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picR = New System.Windows.Forms.PictureBox()
        Me.picI = New System.Windows.Forms.PictureBox()
        Me.picIR = New System.Windows.Forms.PictureBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblLWAab = New System.Windows.Forms.Label()
        Me.lblLwaab_u = New System.Windows.Forms.Label()
        Me.txtLwaab = New belvovia.controles.mCaja()
        Me.lblVab = New System.Windows.Forms.Label()
        Me.lblVab_u = New System.Windows.Forms.Label()
        Me.txtVab = New belvovia.controles.mCaja()
        Me.lblAPTab = New System.Windows.Forms.Label()
        Me.lblTv = New System.Windows.Forms.Label()
        Me.txtTv = New belvovia.controles.mCaja()
        Me.lblAptab_u = New System.Windows.Forms.Label()
        Me.lblI = New System.Windows.Forms.Label()
        Me.lblAPTzu = New System.Windows.Forms.Label()
        Me.txtAptab = New belvovia.controles.mCaja()
        Me.txtI = New belvovia.controles.mCaja()
        Me.txtAptzu = New belvovia.controles.mCaja()
        Me.lblXkr = New System.Windows.Forms.Label()
        Me.lblAptzu_u = New System.Windows.Forms.Label()
        Me.lblXkr_u = New System.Windows.Forms.Label()
        Me.txtXkr = New belvovia.controles.mCaja()
        Me.lblAtk = New System.Windows.Forms.Label()
        Me.lblAtk_u = New System.Windows.Forms.Label()
        Me.txtAtk = New belvovia.controles.mCaja()
        Me.lblVmax = New System.Windows.Forms.Label()
        Me.lblVmax_u = New System.Windows.Forms.Label()
        Me.txtVmax = New belvovia.controles.mCaja()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblX_u = New System.Windows.Forms.Label()
        Me.txtX = New belvovia.controles.mCaja()
        Me.lblLWAzu = New System.Windows.Forms.Label()
        Me.lblLwazu_u = New System.Windows.Forms.Label()
        Me.txtLwazu = New belvovia.controles.mCaja()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.txtVzu = New belvovia.controles.mCaja()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblSAKC = New System.Windows.Forms.Label()
        Me.lblPlaca = New System.Windows.Forms.Label()
        Me.cmbPlaca = New belvovia.controles.FlatComboBox()
        Me.lblJunta = New System.Windows.Forms.Label()
        Me.cmbJunta = New belvovia.controles.FlatComboBox()
        Me.lblCompuerta = New System.Windows.Forms.Label()
        Me.cmbCompuerta = New belvovia.controles.FlatComboBox()
        Me.cmbNW = New belvovia.controles.FlatComboBox()
        Me.lstNW = New System.Windows.Forms.ListBox()
        Me.lblNW = New System.Windows.Forms.Label()
        Me.lblAire = New System.Windows.Forms.Label()
        Me.cmbAire = New belvovia.controles.FlatComboBox()
        Me.picCOMBIPIL = New System.Windows.Forms.PictureBox()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.picAire = New System.Windows.Forms.PictureBox()
        Me.rLwaab = New System.Windows.Forms.Label()
        Me.lblrLwaab = New System.Windows.Forms.Label()
        Me.lblrLwaab_u = New System.Windows.Forms.Label()
        Me.rLwazu = New System.Windows.Forms.Label()
        Me.lblrLwazu = New System.Windows.Forms.Label()
        Me.lblrLwazu_u = New System.Windows.Forms.Label()
        Me.rVab = New System.Windows.Forms.Label()
        Me.rAptab = New System.Windows.Forms.Label()
        Me.rTv = New System.Windows.Forms.Label()
        Me.rI = New System.Windows.Forms.Label()
        Me.rXkr = New System.Windows.Forms.Label()
        Me.rAtk = New System.Windows.Forms.Label()
        Me.rVmax = New System.Windows.Forms.Label()
        Me.rX = New System.Windows.Forms.Label()
        Me.rAptzu = New System.Windows.Forms.Label()
        Me.rLwa = New System.Windows.Forms.Label()
        Me.rVzu = New System.Windows.Forms.Label()
        Me.lblrVab = New System.Windows.Forms.Label()
        Me.lblrVab_u = New System.Windows.Forms.Label()
        Me.lblrAptab = New System.Windows.Forms.Label()
        Me.lblrAptab_u = New System.Windows.Forms.Label()
        Me.lblrTV = New System.Windows.Forms.Label()
        Me.lblrI = New System.Windows.Forms.Label()
        Me.lblrXkr = New System.Windows.Forms.Label()
        Me.lblrXkr_u = New System.Windows.Forms.Label()
        Me.lblrAtk = New System.Windows.Forms.Label()
        Me.lblrAtk_u = New System.Windows.Forms.Label()
        Me.lblrVmax = New System.Windows.Forms.Label()
        Me.lblrVmax_u = New System.Windows.Forms.Label()
        Me.lblrX = New System.Windows.Forms.Label()
        Me.lblrX_u = New System.Windows.Forms.Label()
        Me.lblrAptzu = New System.Windows.Forms.Label()
        Me.lblrAptzu_u = New System.Windows.Forms.Label()
        Me.lblrLwa = New System.Windows.Forms.Label()
        Me.lblrLwa_u = New System.Windows.Forms.Label()
        Me.lblrVzu = New System.Windows.Forms.Label()
        Me.lblrVzu_u = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.dgModels = New belvovia.controles.miDGW()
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
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcGrande.Panel1.SuspendLayout()
        Me.spcGrande.Panel2.SuspendLayout()
        Me.spcGrande.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        CType(Me.picR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picCOMBIPIL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        CType(Me.picAire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(724, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(724, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(724, 32)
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
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        Me.spcGrande.Panel1.Controls.Add(Me.lblBIMPlenum)
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.spcGrande.Size = New System.Drawing.Size(724, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 1
        '
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.White
        Me.Botonera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = System.Drawing.Color.White
        Me.Botonera.Location = New System.Drawing.Point(2, -1)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(414, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'lblBIMPlenum
        '
        Me.lblBIMPlenum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBIMPlenum.BackColor = System.Drawing.Color.Transparent
        Me.lblBIMPlenum.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBIMPlenum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBIMPlenum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBIMPlenum.Location = New System.Drawing.Point(235, 3)
        Me.lblBIMPlenum.Name = "lblBIMPlenum"
        Me.lblBIMPlenum.Size = New System.Drawing.Size(479, 18)
        Me.lblBIMPlenum.TabIndex = 431
        Me.lblBIMPlenum.Tag = "12"
        Me.lblBIMPlenum.Text = "Valores de cálculo solo para plenum de conexión estándar"
        Me.lblBIMPlenum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBIMPlenum.Visible = False
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picR)
        Me.spnInicio.Controls.Add(Me.picI)
        Me.spnInicio.Controls.Add(Me.picIR)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picCOMBIPIL)
        Me.spnInicio.Location = New System.Drawing.Point(2, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(720, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picR
        '
        Me.picR.BackColor = System.Drawing.Color.White
        Me.picR.Location = New System.Drawing.Point(139, 221)
        Me.picR.Name = "picR"
        Me.picR.Size = New System.Drawing.Size(64, 64)
        Me.picR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picR.TabIndex = 383
        Me.picR.TabStop = False
        '
        'picI
        '
        Me.picI.BackColor = System.Drawing.Color.White
        Me.picI.Location = New System.Drawing.Point(71, 221)
        Me.picI.Name = "picI"
        Me.picI.Size = New System.Drawing.Size(64, 64)
        Me.picI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picI.TabIndex = 382
        Me.picI.TabStop = False
        '
        'picIR
        '
        Me.picIR.BackColor = System.Drawing.Color.White
        Me.picIR.Location = New System.Drawing.Point(3, 221)
        Me.picIR.Name = "picIR"
        Me.picIR.Size = New System.Drawing.Size(64, 64)
        Me.picIR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picIR.TabIndex = 381
        Me.picIR.TabStop = False
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.lblLWAab)
        Me.pnCalculo.Controls.Add(Me.lblLwaab_u)
        Me.pnCalculo.Controls.Add(Me.txtLwaab)
        Me.pnCalculo.Controls.Add(Me.lblVab)
        Me.pnCalculo.Controls.Add(Me.lblVab_u)
        Me.pnCalculo.Controls.Add(Me.txtVab)
        Me.pnCalculo.Controls.Add(Me.lblAPTab)
        Me.pnCalculo.Controls.Add(Me.lblTv)
        Me.pnCalculo.Controls.Add(Me.txtTv)
        Me.pnCalculo.Controls.Add(Me.lblAptab_u)
        Me.pnCalculo.Controls.Add(Me.lblI)
        Me.pnCalculo.Controls.Add(Me.lblAPTzu)
        Me.pnCalculo.Controls.Add(Me.txtAptab)
        Me.pnCalculo.Controls.Add(Me.txtI)
        Me.pnCalculo.Controls.Add(Me.txtAptzu)
        Me.pnCalculo.Controls.Add(Me.lblXkr)
        Me.pnCalculo.Controls.Add(Me.lblAptzu_u)
        Me.pnCalculo.Controls.Add(Me.lblXkr_u)
        Me.pnCalculo.Controls.Add(Me.txtXkr)
        Me.pnCalculo.Controls.Add(Me.lblAtk)
        Me.pnCalculo.Controls.Add(Me.lblAtk_u)
        Me.pnCalculo.Controls.Add(Me.txtAtk)
        Me.pnCalculo.Controls.Add(Me.lblVmax)
        Me.pnCalculo.Controls.Add(Me.lblVmax_u)
        Me.pnCalculo.Controls.Add(Me.txtVmax)
        Me.pnCalculo.Controls.Add(Me.lblX)
        Me.pnCalculo.Controls.Add(Me.lblX_u)
        Me.pnCalculo.Controls.Add(Me.txtX)
        Me.pnCalculo.Controls.Add(Me.lblLWAzu)
        Me.pnCalculo.Controls.Add(Me.lblLwazu_u)
        Me.pnCalculo.Controls.Add(Me.txtLwazu)
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.Controls.Add(Me.txtVzu)
        Me.pnCalculo.donde = belvovia.controles.orientacion.central
        Me.pnCalculo.Location = New System.Drawing.Point(460, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(255, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.medio
        Me.pnCalculo.titulo = "Calculos"
        '
        'lblLWAab
        '
        Me.lblLWAab.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLWAab.Location = New System.Drawing.Point(72, 105)
        Me.lblLWAab.Name = "lblLWAab"
        Me.lblLWAab.Size = New System.Drawing.Size(61, 21)
        Me.lblLWAab.TabIndex = 456
        Me.lblLWAab.Tag = "12"
        Me.lblLWAab.Text = "Lwa (ab)"
        Me.lblLWAab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwaab_u
        '
        Me.lblLwaab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwaab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwaab_u.Location = New System.Drawing.Point(195, 105)
        Me.lblLwaab_u.Name = "lblLwaab_u"
        Me.lblLwaab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblLwaab_u.TabIndex = 455
        Me.lblLwaab_u.Tag = "12"
        Me.lblLwaab_u.Text = "dB(A)"
        Me.lblLwaab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLwaab
        '
        Me.txtLwaab.BackColor = System.Drawing.Color.White
        Me.txtLwaab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaab.conDecimal = False
        Me.txtLwaab.conNegativo = False
        Me.txtLwaab.conTexto = False
        Me.txtLwaab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaab.limiteMaximo = 0R
        Me.txtLwaab.limiteMinimo = 0R
        Me.txtLwaab.Location = New System.Drawing.Point(139, 105)
        Me.txtLwaab.MaxLength = 5
        Me.txtLwaab.Multiline = True
        Me.txtLwaab.Name = "txtLwaab"
        Me.txtLwaab.Size = New System.Drawing.Size(45, 21)
        Me.txtLwaab.TabIndex = 454
        Me.txtLwaab.Tag = ""
        Me.txtLwaab.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLwaab.valorExcepcion = 0R
        '
        'lblVab
        '
        Me.lblVab.BackColor = System.Drawing.Color.Transparent
        Me.lblVab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVab.Location = New System.Drawing.Point(72, 25)
        Me.lblVab.Name = "lblVab"
        Me.lblVab.Size = New System.Drawing.Size(61, 21)
        Me.lblVab.TabIndex = 453
        Me.lblVab.Tag = "12"
        Me.lblVab.Text = "Vab"
        Me.lblVab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVab_u
        '
        Me.lblVab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVab_u.Location = New System.Drawing.Point(195, 25)
        Me.lblVab_u.Name = "lblVab_u"
        Me.lblVab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblVab_u.TabIndex = 452
        Me.lblVab_u.Tag = "12"
        Me.lblVab_u.Text = "m³/h"
        Me.lblVab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVab
        '
        Me.txtVab.BackColor = System.Drawing.Color.White
        Me.txtVab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVab.conDecimal = False
        Me.txtVab.conNegativo = False
        Me.txtVab.conTexto = False
        Me.txtVab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVab.limiteMaximo = 0R
        Me.txtVab.limiteMinimo = 0R
        Me.txtVab.Location = New System.Drawing.Point(139, 25)
        Me.txtVab.MaxLength = 5
        Me.txtVab.Multiline = True
        Me.txtVab.Name = "txtVab"
        Me.txtVab.Size = New System.Drawing.Size(45, 21)
        Me.txtVab.TabIndex = 451
        Me.txtVab.Tag = ""
        Me.txtVab.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVab.valorExcepcion = 0R
        '
        'lblAPTab
        '
        Me.lblAPTab.BackColor = System.Drawing.Color.Transparent
        Me.lblAPTab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPTab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPTab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPTab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAPTab.Location = New System.Drawing.Point(72, 65)
        Me.lblAPTab.Name = "lblAPTab"
        Me.lblAPTab.Size = New System.Drawing.Size(61, 21)
        Me.lblAPTab.TabIndex = 450
        Me.lblAPTab.Tag = "12"
        Me.lblAPTab.Text = "Δpt (ab)"
        Me.lblAPTab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTv
        '
        Me.lblTv.BackColor = System.Drawing.Color.Transparent
        Me.lblTv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTv.Location = New System.Drawing.Point(72, 256)
        Me.lblTv.Name = "lblTv"
        Me.lblTv.Size = New System.Drawing.Size(61, 21)
        Me.lblTv.TabIndex = 447
        Me.lblTv.Tag = "12"
        Me.lblTv.Text = "TV"
        Me.lblTv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTv
        '
        Me.txtTv.BackColor = System.Drawing.Color.White
        Me.txtTv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTv.conDecimal = True
        Me.txtTv.conNegativo = False
        Me.txtTv.conTexto = False
        Me.txtTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtTv.limiteMaximo = 0R
        Me.txtTv.limiteMinimo = 0R
        Me.txtTv.Location = New System.Drawing.Point(139, 256)
        Me.txtTv.MaxLength = 5
        Me.txtTv.Multiline = True
        Me.txtTv.Name = "txtTv"
        Me.txtTv.Size = New System.Drawing.Size(45, 21)
        Me.txtTv.TabIndex = 445
        Me.txtTv.Tag = ""
        Me.txtTv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTv.valorExcepcion = 0R
        '
        'lblAptab_u
        '
        Me.lblAptab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAptab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAptab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptab_u.Location = New System.Drawing.Point(195, 65)
        Me.lblAptab_u.Name = "lblAptab_u"
        Me.lblAptab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblAptab_u.TabIndex = 449
        Me.lblAptab_u.Tag = "12"
        Me.lblAptab_u.Text = "Pa"
        Me.lblAptab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblI
        '
        Me.lblI.BackColor = System.Drawing.Color.Transparent
        Me.lblI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblI.Location = New System.Drawing.Point(72, 236)
        Me.lblI.Name = "lblI"
        Me.lblI.Size = New System.Drawing.Size(61, 21)
        Me.lblI.TabIndex = 444
        Me.lblI.Tag = "12"
        Me.lblI.Text = "I"
        Me.lblI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPTzu
        '
        Me.lblAPTzu.BackColor = System.Drawing.Color.Transparent
        Me.lblAPTzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPTzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPTzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPTzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAPTzu.Location = New System.Drawing.Point(72, 45)
        Me.lblAPTzu.Name = "lblAPTzu"
        Me.lblAPTzu.Size = New System.Drawing.Size(61, 21)
        Me.lblAPTzu.TabIndex = 420
        Me.lblAPTzu.Tag = "12"
        Me.lblAPTzu.Text = "Δpt (zu)"
        Me.lblAPTzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAptab
        '
        Me.txtAptab.BackColor = System.Drawing.Color.White
        Me.txtAptab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAptab.conDecimal = False
        Me.txtAptab.conNegativo = False
        Me.txtAptab.conTexto = False
        Me.txtAptab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptab.limiteMaximo = 0R
        Me.txtAptab.limiteMinimo = 0R
        Me.txtAptab.Location = New System.Drawing.Point(139, 65)
        Me.txtAptab.MaxLength = 5
        Me.txtAptab.Multiline = True
        Me.txtAptab.Name = "txtAptab"
        Me.txtAptab.Size = New System.Drawing.Size(45, 21)
        Me.txtAptab.TabIndex = 448
        Me.txtAptab.Tag = ""
        Me.txtAptab.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAptab.valorExcepcion = 0R
        '
        'txtI
        '
        Me.txtI.BackColor = System.Drawing.Color.White
        Me.txtI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtI.conDecimal = True
        Me.txtI.conNegativo = False
        Me.txtI.conTexto = False
        Me.txtI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtI.limiteMaximo = 0R
        Me.txtI.limiteMinimo = 0R
        Me.txtI.Location = New System.Drawing.Point(139, 236)
        Me.txtI.MaxLength = 5
        Me.txtI.Multiline = True
        Me.txtI.Name = "txtI"
        Me.txtI.Size = New System.Drawing.Size(45, 21)
        Me.txtI.TabIndex = 442
        Me.txtI.Tag = ""
        Me.txtI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtI.valorExcepcion = 0R
        '
        'txtAptzu
        '
        Me.txtAptzu.BackColor = System.Drawing.Color.White
        Me.txtAptzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAptzu.conDecimal = False
        Me.txtAptzu.conNegativo = False
        Me.txtAptzu.conTexto = False
        Me.txtAptzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptzu.limiteMaximo = 0R
        Me.txtAptzu.limiteMinimo = 0R
        Me.txtAptzu.Location = New System.Drawing.Point(139, 45)
        Me.txtAptzu.MaxLength = 5
        Me.txtAptzu.Multiline = True
        Me.txtAptzu.Name = "txtAptzu"
        Me.txtAptzu.Size = New System.Drawing.Size(45, 21)
        Me.txtAptzu.TabIndex = 418
        Me.txtAptzu.Tag = ""
        Me.txtAptzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAptzu.valorExcepcion = 0R
        '
        'lblXkr
        '
        Me.lblXkr.BackColor = System.Drawing.Color.Transparent
        Me.lblXkr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXkr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblXkr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXkr.Location = New System.Drawing.Point(72, 208)
        Me.lblXkr.Name = "lblXkr"
        Me.lblXkr.Size = New System.Drawing.Size(61, 21)
        Me.lblXkr.TabIndex = 441
        Me.lblXkr.Tag = "12"
        Me.lblXkr.Text = "Xkr"
        Me.lblXkr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAptzu_u
        '
        Me.lblAptzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAptzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAptzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptzu_u.Location = New System.Drawing.Point(195, 45)
        Me.lblAptzu_u.Name = "lblAptzu_u"
        Me.lblAptzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblAptzu_u.TabIndex = 419
        Me.lblAptzu_u.Tag = "12"
        Me.lblAptzu_u.Text = "Pa"
        Me.lblAptzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblXkr_u
        '
        Me.lblXkr_u.BackColor = System.Drawing.Color.Transparent
        Me.lblXkr_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXkr_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXkr_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblXkr_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXkr_u.Location = New System.Drawing.Point(195, 208)
        Me.lblXkr_u.Name = "lblXkr_u"
        Me.lblXkr_u.Size = New System.Drawing.Size(39, 21)
        Me.lblXkr_u.TabIndex = 440
        Me.lblXkr_u.Tag = "12"
        Me.lblXkr_u.Text = "m"
        Me.lblXkr_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtXkr
        '
        Me.txtXkr.BackColor = System.Drawing.Color.White
        Me.txtXkr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtXkr.conDecimal = True
        Me.txtXkr.conNegativo = False
        Me.txtXkr.conTexto = False
        Me.txtXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXkr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtXkr.limiteMaximo = 0R
        Me.txtXkr.limiteMinimo = 0R
        Me.txtXkr.Location = New System.Drawing.Point(139, 208)
        Me.txtXkr.MaxLength = 5
        Me.txtXkr.Multiline = True
        Me.txtXkr.Name = "txtXkr"
        Me.txtXkr.Size = New System.Drawing.Size(45, 21)
        Me.txtXkr.TabIndex = 439
        Me.txtXkr.Tag = ""
        Me.txtXkr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtXkr.valorExcepcion = 0R
        '
        'lblAtk
        '
        Me.lblAtk.BackColor = System.Drawing.Color.Transparent
        Me.lblAtk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAtk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtk.Location = New System.Drawing.Point(72, 188)
        Me.lblAtk.Name = "lblAtk"
        Me.lblAtk.Size = New System.Drawing.Size(61, 21)
        Me.lblAtk.TabIndex = 438
        Me.lblAtk.Tag = "12"
        Me.lblAtk.Text = "Δtk"
        Me.lblAtk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAtk_u
        '
        Me.lblAtk_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAtk_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtk_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtk_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAtk_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtk_u.Location = New System.Drawing.Point(195, 188)
        Me.lblAtk_u.Name = "lblAtk_u"
        Me.lblAtk_u.Size = New System.Drawing.Size(39, 21)
        Me.lblAtk_u.TabIndex = 437
        Me.lblAtk_u.Tag = "12"
        Me.lblAtk_u.Text = "K"
        Me.lblAtk_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAtk
        '
        Me.txtAtk.BackColor = System.Drawing.Color.White
        Me.txtAtk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAtk.conDecimal = True
        Me.txtAtk.conNegativo = False
        Me.txtAtk.conTexto = False
        Me.txtAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAtk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAtk.limiteMaximo = 0R
        Me.txtAtk.limiteMinimo = 0R
        Me.txtAtk.Location = New System.Drawing.Point(139, 188)
        Me.txtAtk.MaxLength = 5
        Me.txtAtk.Multiline = True
        Me.txtAtk.Name = "txtAtk"
        Me.txtAtk.Size = New System.Drawing.Size(45, 21)
        Me.txtAtk.TabIndex = 436
        Me.txtAtk.Tag = ""
        Me.txtAtk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAtk.valorExcepcion = 0R
        '
        'lblVmax
        '
        Me.lblVmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmax.Location = New System.Drawing.Point(72, 155)
        Me.lblVmax.Name = "lblVmax"
        Me.lblVmax.Size = New System.Drawing.Size(61, 21)
        Me.lblVmax.TabIndex = 426
        Me.lblVmax.Tag = "12"
        Me.lblVmax.Text = "Vmax"
        Me.lblVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVmax_u
        '
        Me.lblVmax_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVmax_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmax_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmax_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVmax_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmax_u.Location = New System.Drawing.Point(195, 155)
        Me.lblVmax_u.Name = "lblVmax_u"
        Me.lblVmax_u.Size = New System.Drawing.Size(39, 21)
        Me.lblVmax_u.TabIndex = 425
        Me.lblVmax_u.Tag = "12"
        Me.lblVmax_u.Text = "m/s"
        Me.lblVmax_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVmax
        '
        Me.txtVmax.BackColor = System.Drawing.Color.White
        Me.txtVmax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVmax.conDecimal = True
        Me.txtVmax.conNegativo = False
        Me.txtVmax.conTexto = False
        Me.txtVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVmax.limiteMaximo = 0R
        Me.txtVmax.limiteMinimo = 0R
        Me.txtVmax.Location = New System.Drawing.Point(139, 155)
        Me.txtVmax.MaxLength = 5
        Me.txtVmax.Multiline = True
        Me.txtVmax.Name = "txtVmax"
        Me.txtVmax.Size = New System.Drawing.Size(45, 21)
        Me.txtVmax.TabIndex = 424
        Me.txtVmax.Tag = ""
        Me.txtVmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVmax.valorExcepcion = 0R
        '
        'lblX
        '
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX.Location = New System.Drawing.Point(72, 135)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(61, 21)
        Me.lblX.TabIndex = 423
        Me.lblX.Tag = "12"
        Me.lblX.Text = "x+y"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblX_u
        '
        Me.lblX_u.BackColor = System.Drawing.Color.Transparent
        Me.lblX_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblX_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX_u.Location = New System.Drawing.Point(195, 135)
        Me.lblX_u.Name = "lblX_u"
        Me.lblX_u.Size = New System.Drawing.Size(39, 21)
        Me.lblX_u.TabIndex = 422
        Me.lblX_u.Tag = "12"
        Me.lblX_u.Text = "m"
        Me.lblX_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtX
        '
        Me.txtX.BackColor = System.Drawing.Color.White
        Me.txtX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtX.conDecimal = True
        Me.txtX.conNegativo = False
        Me.txtX.conTexto = False
        Me.txtX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtX.limiteMaximo = 0R
        Me.txtX.limiteMinimo = 0R
        Me.txtX.Location = New System.Drawing.Point(139, 135)
        Me.txtX.MaxLength = 5
        Me.txtX.Multiline = True
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(45, 21)
        Me.txtX.TabIndex = 421
        Me.txtX.Tag = ""
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtX.valorExcepcion = 0R
        '
        'lblLWAzu
        '
        Me.lblLWAzu.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLWAzu.Location = New System.Drawing.Point(72, 85)
        Me.lblLWAzu.Name = "lblLWAzu"
        Me.lblLWAzu.Size = New System.Drawing.Size(61, 21)
        Me.lblLWAzu.TabIndex = 414
        Me.lblLWAzu.Tag = "12"
        Me.lblLWAzu.Text = "Lwa (zu)"
        Me.lblLWAzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwazu_u
        '
        Me.lblLwazu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLwazu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwazu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwazu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwazu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwazu_u.Location = New System.Drawing.Point(195, 85)
        Me.lblLwazu_u.Name = "lblLwazu_u"
        Me.lblLwazu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblLwazu_u.TabIndex = 413
        Me.lblLwazu_u.Tag = "12"
        Me.lblLwazu_u.Text = "dB(A)"
        Me.lblLwazu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLwazu
        '
        Me.txtLwazu.BackColor = System.Drawing.Color.White
        Me.txtLwazu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwazu.conDecimal = False
        Me.txtLwazu.conNegativo = False
        Me.txtLwazu.conTexto = False
        Me.txtLwazu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwazu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwazu.limiteMaximo = 0R
        Me.txtLwazu.limiteMinimo = 0R
        Me.txtLwazu.Location = New System.Drawing.Point(139, 85)
        Me.txtLwazu.MaxLength = 5
        Me.txtLwazu.Multiline = True
        Me.txtLwazu.Name = "txtLwazu"
        Me.txtLwazu.Size = New System.Drawing.Size(45, 21)
        Me.txtLwazu.TabIndex = 412
        Me.txtLwazu.Tag = ""
        Me.txtLwazu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLwazu.valorExcepcion = 0R
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(72, 5)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(61, 21)
        Me.lblVzu.TabIndex = 408
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "Vzu"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu_u
        '
        Me.lblVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu_u.Location = New System.Drawing.Point(195, 5)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblVzu_u.TabIndex = 407
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.White
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.conDecimal = False
        Me.txtVzu.conNegativo = False
        Me.txtVzu.conTexto = False
        Me.txtVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzu.limiteMaximo = 0R
        Me.txtVzu.limiteMinimo = 0R
        Me.txtVzu.Location = New System.Drawing.Point(139, 5)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(45, 21)
        Me.txtVzu.TabIndex = 406
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0R
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.lblSAKC)
        Me.pnDatos.Controls.Add(Me.lblPlaca)
        Me.pnDatos.Controls.Add(Me.cmbPlaca)
        Me.pnDatos.Controls.Add(Me.lblJunta)
        Me.pnDatos.Controls.Add(Me.cmbJunta)
        Me.pnDatos.Controls.Add(Me.lblCompuerta)
        Me.pnDatos.Controls.Add(Me.cmbCompuerta)
        Me.pnDatos.Controls.Add(Me.cmbNW)
        Me.pnDatos.Controls.Add(Me.lstNW)
        Me.pnDatos.Controls.Add(Me.lblNW)
        Me.pnDatos.Controls.Add(Me.lblAire)
        Me.pnDatos.Controls.Add(Me.cmbAire)
        Me.pnDatos.donde = belvovia.controles.orientacion.central
        Me.pnDatos.Location = New System.Drawing.Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(255, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.medio
        Me.pnDatos.titulo = "Datos"
        '
        'lblSAKC
        '
        Me.lblSAKC.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSAKC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSAKC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAKC.ForeColor = System.Drawing.Color.White
        Me.lblSAKC.Location = New System.Drawing.Point(42, 169)
        Me.lblSAKC.Name = "lblSAKC"
        Me.lblSAKC.Size = New System.Drawing.Size(141, 18)
        Me.lblSAKC.TabIndex = 432
        Me.lblSAKC.Tag = "12"
        Me.lblSAKC.Text = "SAKC"
        Me.lblSAKC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlaca
        '
        Me.lblPlaca.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaca.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPlaca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPlaca.Location = New System.Drawing.Point(37, 68)
        Me.lblPlaca.Name = "lblPlaca"
        Me.lblPlaca.Size = New System.Drawing.Size(214, 18)
        Me.lblPlaca.TabIndex = 431
        Me.lblPlaca.Tag = "12"
        Me.lblPlaca.Text = "Recubrimiento de la placa frontal"
        Me.lblPlaca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPlaca
        '
        Me.cmbPlaca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPlaca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPlaca.Location = New System.Drawing.Point(129, 86)
        Me.cmbPlaca.MaxLength = 4
        Me.cmbPlaca.Name = "cmbPlaca"
        Me.cmbPlaca.Size = New System.Drawing.Size(122, 22)
        Me.cmbPlaca.TabIndex = 430
        '
        'lblJunta
        '
        Me.lblJunta.BackColor = System.Drawing.Color.Transparent
        Me.lblJunta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblJunta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJunta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblJunta.Location = New System.Drawing.Point(37, 236)
        Me.lblJunta.Name = "lblJunta"
        Me.lblJunta.Size = New System.Drawing.Size(214, 18)
        Me.lblJunta.TabIndex = 429
        Me.lblJunta.Tag = "12"
        Me.lblJunta.Text = "Junta labial de goma"
        Me.lblJunta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbJunta
        '
        Me.cmbJunta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJunta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJunta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbJunta.Location = New System.Drawing.Point(129, 254)
        Me.cmbJunta.MaxLength = 4
        Me.cmbJunta.Name = "cmbJunta"
        Me.cmbJunta.Size = New System.Drawing.Size(122, 22)
        Me.cmbJunta.TabIndex = 428
        '
        'lblCompuerta
        '
        Me.lblCompuerta.BackColor = System.Drawing.Color.Transparent
        Me.lblCompuerta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCompuerta.Location = New System.Drawing.Point(37, 192)
        Me.lblCompuerta.Name = "lblCompuerta"
        Me.lblCompuerta.Size = New System.Drawing.Size(214, 18)
        Me.lblCompuerta.TabIndex = 427
        Me.lblCompuerta.Tag = "12"
        Me.lblCompuerta.Text = "Compuerta"
        Me.lblCompuerta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCompuerta
        '
        Me.cmbCompuerta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCompuerta.Location = New System.Drawing.Point(129, 210)
        Me.cmbCompuerta.MaxLength = 4
        Me.cmbCompuerta.Name = "cmbCompuerta"
        Me.cmbCompuerta.Size = New System.Drawing.Size(122, 22)
        Me.cmbCompuerta.TabIndex = 426
        '
        'cmbNW
        '
        Me.cmbNW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbNW.Items.AddRange(New Object() {"0", "0"})
        Me.cmbNW.Location = New System.Drawing.Point(144, 10)
        Me.cmbNW.MaxLength = 4
        Me.cmbNW.Name = "cmbNW"
        Me.cmbNW.Size = New System.Drawing.Size(107, 22)
        Me.cmbNW.TabIndex = 421
        '
        'lstNW
        '
        Me.lstNW.BackColor = System.Drawing.Color.White
        Me.lstNW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstNW.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstNW.ItemHeight = 19
        Me.lstNW.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstNW.Location = New System.Drawing.Point(130, 10)
        Me.lstNW.Name = "lstNW"
        Me.lstNW.Size = New System.Drawing.Size(32, 21)
        Me.lstNW.TabIndex = 423
        '
        'lblNW
        '
        Me.lblNW.BackColor = System.Drawing.Color.Transparent
        Me.lblNW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNW.Location = New System.Drawing.Point(37, 10)
        Me.lblNW.Name = "lblNW"
        Me.lblNW.Size = New System.Drawing.Size(89, 18)
        Me.lblNW.TabIndex = 422
        Me.lblNW.Tag = "12"
        Me.lblNW.Text = "NW"
        Me.lblNW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAire
        '
        Me.lblAire.BackColor = System.Drawing.Color.Transparent
        Me.lblAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAire.Location = New System.Drawing.Point(37, 36)
        Me.lblAire.Name = "lblAire"
        Me.lblAire.Size = New System.Drawing.Size(89, 18)
        Me.lblAire.TabIndex = 420
        Me.lblAire.Tag = "12"
        Me.lblAire.Text = "Aire"
        Me.lblAire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAire
        '
        Me.cmbAire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAire.Location = New System.Drawing.Point(129, 34)
        Me.cmbAire.MaxLength = 4
        Me.cmbAire.Name = "cmbAire"
        Me.cmbAire.Size = New System.Drawing.Size(122, 22)
        Me.cmbAire.TabIndex = 419
        '
        'picCOMBIPIL
        '
        Me.picCOMBIPIL.BackColor = System.Drawing.Color.White
        Me.picCOMBIPIL.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCOMBIPIL.Location = New System.Drawing.Point(3, 3)
        Me.picCOMBIPIL.Name = "picCOMBIPIL"
        Me.picCOMBIPIL.Size = New System.Drawing.Size(200, 140)
        Me.picCOMBIPIL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picCOMBIPIL.TabIndex = 375
        Me.picCOMBIPIL.TabStop = False
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.picAire)
        Me.spnResultado.Controls.Add(Me.rLwaab)
        Me.spnResultado.Controls.Add(Me.lblrLwaab)
        Me.spnResultado.Controls.Add(Me.lblrLwaab_u)
        Me.spnResultado.Controls.Add(Me.rLwazu)
        Me.spnResultado.Controls.Add(Me.lblrLwazu)
        Me.spnResultado.Controls.Add(Me.lblrLwazu_u)
        Me.spnResultado.Controls.Add(Me.rVab)
        Me.spnResultado.Controls.Add(Me.rAptab)
        Me.spnResultado.Controls.Add(Me.rTv)
        Me.spnResultado.Controls.Add(Me.rI)
        Me.spnResultado.Controls.Add(Me.rXkr)
        Me.spnResultado.Controls.Add(Me.rAtk)
        Me.spnResultado.Controls.Add(Me.rVmax)
        Me.spnResultado.Controls.Add(Me.rX)
        Me.spnResultado.Controls.Add(Me.rAptzu)
        Me.spnResultado.Controls.Add(Me.rLwa)
        Me.spnResultado.Controls.Add(Me.rVzu)
        Me.spnResultado.Controls.Add(Me.lblrVab)
        Me.spnResultado.Controls.Add(Me.lblrVab_u)
        Me.spnResultado.Controls.Add(Me.lblrAptab)
        Me.spnResultado.Controls.Add(Me.lblrAptab_u)
        Me.spnResultado.Controls.Add(Me.lblrTV)
        Me.spnResultado.Controls.Add(Me.lblrI)
        Me.spnResultado.Controls.Add(Me.lblrXkr)
        Me.spnResultado.Controls.Add(Me.lblrXkr_u)
        Me.spnResultado.Controls.Add(Me.lblrAtk)
        Me.spnResultado.Controls.Add(Me.lblrAtk_u)
        Me.spnResultado.Controls.Add(Me.lblrVmax)
        Me.spnResultado.Controls.Add(Me.lblrVmax_u)
        Me.spnResultado.Controls.Add(Me.lblrX)
        Me.spnResultado.Controls.Add(Me.lblrX_u)
        Me.spnResultado.Controls.Add(Me.lblrAptzu)
        Me.spnResultado.Controls.Add(Me.lblrAptzu_u)
        Me.spnResultado.Controls.Add(Me.lblrLwa)
        Me.spnResultado.Controls.Add(Me.lblrLwa_u)
        Me.spnResultado.Controls.Add(Me.lblrVzu)
        Me.spnResultado.Controls.Add(Me.lblrVzu_u)
        Me.spnResultado.Location = New System.Drawing.Point(5, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(720, 285)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'picAire
        '
        Me.picAire.Location = New System.Drawing.Point(185, 39)
        Me.picAire.Name = "picAire"
        Me.picAire.Size = New System.Drawing.Size(330, 181)
        Me.picAire.TabIndex = 567
        Me.picAire.TabStop = False
        '
        'rLwaab
        '
        Me.rLwaab.BackColor = System.Drawing.Color.Transparent
        Me.rLwaab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwaab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaab.ForeColor = System.Drawing.Color.Black
        Me.rLwaab.Location = New System.Drawing.Point(91, 119)
        Me.rLwaab.Name = "rLwaab"
        Me.rLwaab.Size = New System.Drawing.Size(45, 21)
        Me.rLwaab.TabIndex = 566
        Me.rLwaab.Tag = "12"
        Me.rLwaab.Text = "0"
        Me.rLwaab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrLwaab
        '
        Me.lblrLwaab.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwaab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwaab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwaab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrLwaab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwaab.Location = New System.Drawing.Point(25, 119)
        Me.lblrLwaab.Name = "lblrLwaab"
        Me.lblrLwaab.Size = New System.Drawing.Size(61, 21)
        Me.lblrLwaab.TabIndex = 565
        Me.lblrLwaab.Tag = "12"
        Me.lblrLwaab.Text = "Lwa (ab)"
        Me.lblrLwaab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrLwaab_u
        '
        Me.lblrLwaab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwaab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwaab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwaab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrLwaab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwaab_u.Location = New System.Drawing.Point(138, 119)
        Me.lblrLwaab_u.Name = "lblrLwaab_u"
        Me.lblrLwaab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrLwaab_u.TabIndex = 564
        Me.lblrLwaab_u.Tag = "12"
        Me.lblrLwaab_u.Text = "dB(A)"
        Me.lblrLwaab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rLwazu
        '
        Me.rLwazu.BackColor = System.Drawing.Color.Transparent
        Me.rLwazu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwazu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwazu.ForeColor = System.Drawing.Color.Black
        Me.rLwazu.Location = New System.Drawing.Point(609, 119)
        Me.rLwazu.Name = "rLwazu"
        Me.rLwazu.Size = New System.Drawing.Size(45, 21)
        Me.rLwazu.TabIndex = 563
        Me.rLwazu.Tag = "12"
        Me.rLwazu.Text = "0"
        Me.rLwazu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrLwazu
        '
        Me.lblrLwazu.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwazu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwazu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwazu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrLwazu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwazu.Location = New System.Drawing.Point(542, 119)
        Me.lblrLwazu.Name = "lblrLwazu"
        Me.lblrLwazu.Size = New System.Drawing.Size(61, 21)
        Me.lblrLwazu.TabIndex = 562
        Me.lblrLwazu.Tag = "12"
        Me.lblrLwazu.Text = "Lwa (zu)"
        Me.lblrLwazu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrLwazu_u
        '
        Me.lblrLwazu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwazu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwazu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwazu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrLwazu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwazu_u.Location = New System.Drawing.Point(656, 119)
        Me.lblrLwazu_u.Name = "lblrLwazu_u"
        Me.lblrLwazu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrLwazu_u.TabIndex = 561
        Me.lblrLwazu_u.Tag = "12"
        Me.lblrLwazu_u.Text = "dB(A)"
        Me.lblrLwazu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rVab
        '
        Me.rVab.BackColor = System.Drawing.Color.Transparent
        Me.rVab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVab.ForeColor = System.Drawing.Color.Black
        Me.rVab.Location = New System.Drawing.Point(91, 65)
        Me.rVab.Name = "rVab"
        Me.rVab.Size = New System.Drawing.Size(45, 21)
        Me.rVab.TabIndex = 560
        Me.rVab.Tag = "12"
        Me.rVab.Text = "0"
        Me.rVab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAptab
        '
        Me.rAptab.BackColor = System.Drawing.Color.Transparent
        Me.rAptab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAptab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAptab.ForeColor = System.Drawing.Color.Black
        Me.rAptab.Location = New System.Drawing.Point(91, 91)
        Me.rAptab.Name = "rAptab"
        Me.rAptab.Size = New System.Drawing.Size(45, 21)
        Me.rAptab.TabIndex = 559
        Me.rAptab.Tag = "12"
        Me.rAptab.Text = "0"
        Me.rAptab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rTv
        '
        Me.rTv.BackColor = System.Drawing.Color.Transparent
        Me.rTv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rTv.ForeColor = System.Drawing.Color.Black
        Me.rTv.Location = New System.Drawing.Point(525, 253)
        Me.rTv.Name = "rTv"
        Me.rTv.Size = New System.Drawing.Size(45, 21)
        Me.rTv.TabIndex = 558
        Me.rTv.Tag = "12"
        Me.rTv.Text = "0"
        Me.rTv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rI
        '
        Me.rI.BackColor = System.Drawing.Color.Transparent
        Me.rI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rI.ForeColor = System.Drawing.Color.Black
        Me.rI.Location = New System.Drawing.Point(525, 233)
        Me.rI.Name = "rI"
        Me.rI.Size = New System.Drawing.Size(45, 21)
        Me.rI.TabIndex = 557
        Me.rI.Tag = "12"
        Me.rI.Text = "0"
        Me.rI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rXkr
        '
        Me.rXkr.BackColor = System.Drawing.Color.Transparent
        Me.rXkr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rXkr.ForeColor = System.Drawing.Color.Black
        Me.rXkr.Location = New System.Drawing.Point(339, 253)
        Me.rXkr.Name = "rXkr"
        Me.rXkr.Size = New System.Drawing.Size(45, 21)
        Me.rXkr.TabIndex = 556
        Me.rXkr.Tag = "12"
        Me.rXkr.Text = "0"
        Me.rXkr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAtk
        '
        Me.rAtk.BackColor = System.Drawing.Color.Transparent
        Me.rAtk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAtk.ForeColor = System.Drawing.Color.Black
        Me.rAtk.Location = New System.Drawing.Point(339, 233)
        Me.rAtk.Name = "rAtk"
        Me.rAtk.Size = New System.Drawing.Size(45, 21)
        Me.rAtk.TabIndex = 555
        Me.rAtk.Tag = "12"
        Me.rAtk.Text = "0"
        Me.rAtk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVmax
        '
        Me.rVmax.BackColor = System.Drawing.Color.Transparent
        Me.rVmax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVmax.ForeColor = System.Drawing.Color.Black
        Me.rVmax.Location = New System.Drawing.Point(150, 253)
        Me.rVmax.Name = "rVmax"
        Me.rVmax.Size = New System.Drawing.Size(45, 21)
        Me.rVmax.TabIndex = 554
        Me.rVmax.Tag = "12"
        Me.rVmax.Text = "0"
        Me.rVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rX
        '
        Me.rX.BackColor = System.Drawing.Color.Transparent
        Me.rX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rX.ForeColor = System.Drawing.Color.Black
        Me.rX.Location = New System.Drawing.Point(150, 233)
        Me.rX.Name = "rX"
        Me.rX.Size = New System.Drawing.Size(45, 21)
        Me.rX.TabIndex = 553
        Me.rX.Tag = "12"
        Me.rX.Text = "0"
        Me.rX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAptzu
        '
        Me.rAptzu.BackColor = System.Drawing.Color.Transparent
        Me.rAptzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAptzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAptzu.ForeColor = System.Drawing.Color.Black
        Me.rAptzu.Location = New System.Drawing.Point(609, 90)
        Me.rAptzu.Name = "rAptzu"
        Me.rAptzu.Size = New System.Drawing.Size(45, 21)
        Me.rAptzu.TabIndex = 552
        Me.rAptzu.Tag = "12"
        Me.rAptzu.Text = "0"
        Me.rAptzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwa
        '
        Me.rLwa.BackColor = System.Drawing.Color.Transparent
        Me.rLwa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwa.ForeColor = System.Drawing.Color.Black
        Me.rLwa.Location = New System.Drawing.Point(339, 10)
        Me.rLwa.Name = "rLwa"
        Me.rLwa.Size = New System.Drawing.Size(45, 21)
        Me.rLwa.TabIndex = 551
        Me.rLwa.Tag = "12"
        Me.rLwa.Text = "0"
        Me.rLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVzu
        '
        Me.rVzu.BackColor = System.Drawing.Color.Transparent
        Me.rVzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVzu.ForeColor = System.Drawing.Color.Black
        Me.rVzu.Location = New System.Drawing.Point(609, 64)
        Me.rVzu.Name = "rVzu"
        Me.rVzu.Size = New System.Drawing.Size(45, 21)
        Me.rVzu.TabIndex = 550
        Me.rVzu.Tag = "12"
        Me.rVzu.Text = "0"
        Me.rVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrVab
        '
        Me.lblrVab.BackColor = System.Drawing.Color.Transparent
        Me.lblrVab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrVab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVab.Location = New System.Drawing.Point(25, 65)
        Me.lblrVab.Name = "lblrVab"
        Me.lblrVab.Size = New System.Drawing.Size(61, 21)
        Me.lblrVab.TabIndex = 549
        Me.lblrVab.Tag = "12"
        Me.lblrVab.Text = "Vab"
        Me.lblrVab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrVab_u
        '
        Me.lblrVab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrVab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrVab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVab_u.Location = New System.Drawing.Point(138, 65)
        Me.lblrVab_u.Name = "lblrVab_u"
        Me.lblrVab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrVab_u.TabIndex = 548
        Me.lblrVab_u.Tag = "12"
        Me.lblrVab_u.Text = "m³/h"
        Me.lblrVab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrAptab
        '
        Me.lblrAptab.BackColor = System.Drawing.Color.Transparent
        Me.lblrAptab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAptab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAptab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrAptab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAptab.Location = New System.Drawing.Point(25, 91)
        Me.lblrAptab.Name = "lblrAptab"
        Me.lblrAptab.Size = New System.Drawing.Size(61, 21)
        Me.lblrAptab.TabIndex = 547
        Me.lblrAptab.Tag = "12"
        Me.lblrAptab.Text = "Δpt (ab)"
        Me.lblrAptab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrAptab_u
        '
        Me.lblrAptab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrAptab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAptab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAptab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrAptab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAptab_u.Location = New System.Drawing.Point(138, 91)
        Me.lblrAptab_u.Name = "lblrAptab_u"
        Me.lblrAptab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrAptab_u.TabIndex = 546
        Me.lblrAptab_u.Tag = "12"
        Me.lblrAptab_u.Text = "Pa"
        Me.lblrAptab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrTV
        '
        Me.lblrTV.BackColor = System.Drawing.Color.Transparent
        Me.lblrTV.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrTV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrTV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrTV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrTV.Location = New System.Drawing.Point(460, 253)
        Me.lblrTV.Name = "lblrTV"
        Me.lblrTV.Size = New System.Drawing.Size(61, 21)
        Me.lblrTV.TabIndex = 545
        Me.lblrTV.Tag = "12"
        Me.lblrTV.Text = "TV"
        Me.lblrTV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrI
        '
        Me.lblrI.BackColor = System.Drawing.Color.Transparent
        Me.lblrI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrI.Location = New System.Drawing.Point(460, 233)
        Me.lblrI.Name = "lblrI"
        Me.lblrI.Size = New System.Drawing.Size(61, 21)
        Me.lblrI.TabIndex = 544
        Me.lblrI.Tag = "12"
        Me.lblrI.Text = "I"
        Me.lblrI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrXkr
        '
        Me.lblrXkr.BackColor = System.Drawing.Color.Transparent
        Me.lblrXkr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrXkr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrXkr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrXkr.Location = New System.Drawing.Point(274, 253)
        Me.lblrXkr.Name = "lblrXkr"
        Me.lblrXkr.Size = New System.Drawing.Size(61, 21)
        Me.lblrXkr.TabIndex = 543
        Me.lblrXkr.Tag = "12"
        Me.lblrXkr.Text = "Xkr"
        Me.lblrXkr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrXkr_u
        '
        Me.lblrXkr_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrXkr_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrXkr_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrXkr_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrXkr_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrXkr_u.Location = New System.Drawing.Point(386, 253)
        Me.lblrXkr_u.Name = "lblrXkr_u"
        Me.lblrXkr_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrXkr_u.TabIndex = 542
        Me.lblrXkr_u.Tag = "12"
        Me.lblrXkr_u.Text = "m"
        Me.lblrXkr_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrAtk
        '
        Me.lblrAtk.BackColor = System.Drawing.Color.Transparent
        Me.lblrAtk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAtk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrAtk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAtk.Location = New System.Drawing.Point(274, 233)
        Me.lblrAtk.Name = "lblrAtk"
        Me.lblrAtk.Size = New System.Drawing.Size(61, 21)
        Me.lblrAtk.TabIndex = 541
        Me.lblrAtk.Tag = "12"
        Me.lblrAtk.Text = "Δtk"
        Me.lblrAtk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrAtk_u
        '
        Me.lblrAtk_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrAtk_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAtk_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAtk_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrAtk_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAtk_u.Location = New System.Drawing.Point(386, 233)
        Me.lblrAtk_u.Name = "lblrAtk_u"
        Me.lblrAtk_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrAtk_u.TabIndex = 540
        Me.lblrAtk_u.Tag = "12"
        Me.lblrAtk_u.Text = "K"
        Me.lblrAtk_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrVmax
        '
        Me.lblrVmax.BackColor = System.Drawing.Color.Transparent
        Me.lblrVmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrVmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVmax.Location = New System.Drawing.Point(85, 253)
        Me.lblrVmax.Name = "lblrVmax"
        Me.lblrVmax.Size = New System.Drawing.Size(61, 21)
        Me.lblrVmax.TabIndex = 539
        Me.lblrVmax.Tag = "12"
        Me.lblrVmax.Text = "Vmax"
        Me.lblrVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrVmax_u
        '
        Me.lblrVmax_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrVmax_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVmax_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVmax_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrVmax_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVmax_u.Location = New System.Drawing.Point(196, 250)
        Me.lblrVmax_u.Name = "lblrVmax_u"
        Me.lblrVmax_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrVmax_u.TabIndex = 538
        Me.lblrVmax_u.Tag = "12"
        Me.lblrVmax_u.Text = "m/s"
        Me.lblrVmax_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrX
        '
        Me.lblrX.BackColor = System.Drawing.Color.Transparent
        Me.lblrX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrX.Location = New System.Drawing.Point(85, 233)
        Me.lblrX.Name = "lblrX"
        Me.lblrX.Size = New System.Drawing.Size(61, 21)
        Me.lblrX.TabIndex = 537
        Me.lblrX.Tag = "12"
        Me.lblrX.Text = "x+y"
        Me.lblrX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrX_u
        '
        Me.lblrX_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrX_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrX_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrX_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrX_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrX_u.Location = New System.Drawing.Point(196, 230)
        Me.lblrX_u.Name = "lblrX_u"
        Me.lblrX_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrX_u.TabIndex = 536
        Me.lblrX_u.Tag = "12"
        Me.lblrX_u.Text = "m"
        Me.lblrX_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrAptzu
        '
        Me.lblrAptzu.BackColor = System.Drawing.Color.Transparent
        Me.lblrAptzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAptzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAptzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrAptzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAptzu.Location = New System.Drawing.Point(542, 90)
        Me.lblrAptzu.Name = "lblrAptzu"
        Me.lblrAptzu.Size = New System.Drawing.Size(61, 21)
        Me.lblrAptzu.TabIndex = 535
        Me.lblrAptzu.Tag = "12"
        Me.lblrAptzu.Text = "Δpt (zu)"
        Me.lblrAptzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrAptzu_u
        '
        Me.lblrAptzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrAptzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAptzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAptzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrAptzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAptzu_u.Location = New System.Drawing.Point(656, 90)
        Me.lblrAptzu_u.Name = "lblrAptzu_u"
        Me.lblrAptzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrAptzu_u.TabIndex = 534
        Me.lblrAptzu_u.Tag = "12"
        Me.lblrAptzu_u.Text = "Pa"
        Me.lblrAptzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrLwa
        '
        Me.lblrLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrLwa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwa.Location = New System.Drawing.Point(274, 10)
        Me.lblrLwa.Name = "lblrLwa"
        Me.lblrLwa.Size = New System.Drawing.Size(61, 21)
        Me.lblrLwa.TabIndex = 533
        Me.lblrLwa.Tag = "12"
        Me.lblrLwa.Text = "LwaG"
        Me.lblrLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrLwa_u
        '
        Me.lblrLwa_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwa_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwa_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwa_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrLwa_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwa_u.Location = New System.Drawing.Point(385, 10)
        Me.lblrLwa_u.Name = "lblrLwa_u"
        Me.lblrLwa_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrLwa_u.TabIndex = 532
        Me.lblrLwa_u.Tag = "12"
        Me.lblrLwa_u.Text = "dB(A)"
        Me.lblrLwa_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrVzu
        '
        Me.lblrVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblrVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVzu.Location = New System.Drawing.Point(542, 64)
        Me.lblrVzu.Name = "lblrVzu"
        Me.lblrVzu.Size = New System.Drawing.Size(61, 21)
        Me.lblrVzu.TabIndex = 531
        Me.lblrVzu.Tag = "12"
        Me.lblrVzu.Text = "Vzu"
        Me.lblrVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrVzu_u
        '
        Me.lblrVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVzu_u.Location = New System.Drawing.Point(656, 64)
        Me.lblrVzu_u.Name = "lblrVzu_u"
        Me.lblrVzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrVzu_u.TabIndex = 530
        Me.lblrVzu_u.Tag = "12"
        Me.lblrVzu_u.Text = "m³/h"
        Me.lblrVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'dgModels
        '
        Me.dgModels.AllowUserToAddRows = False
        Me.dgModels.AllowUserToDeleteRows = False
        Me.dgModels.AllowUserToOrderColumns = True
        Me.dgModels.AllowUserToResizeColumns = False
        Me.dgModels.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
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
        Me.dgModels.Size = New System.Drawing.Size(724, 259)
        Me.dgModels.TabIndex = 478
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
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(351, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(368, 31)
        Me.tsMenu.TabIndex = 384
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
        'frmCOMBIPIL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(724, 612)
        Me.Name = "frmCOMBIPIL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        CType(Me.picCOMBIPIL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        CType(Me.picAire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
