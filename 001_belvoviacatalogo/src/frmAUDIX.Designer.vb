Partial Class frmAUDIX
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAUDIX))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picRet = New System.Windows.Forms.PictureBox()
        Me.picImp = New System.Windows.Forms.PictureBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblLWAab = New System.Windows.Forms.Label()
        Me.lblLwaab_u = New System.Windows.Forms.Label()
        Me.txtLwaab = New belvovia.controles.mCaja()
        Me.lblVab = New System.Windows.Forms.Label()
        Me.lblVab_u = New System.Windows.Forms.Label()
        Me.txtVab = New belvovia.controles.mCaja()
        Me.lblAPTab = New System.Windows.Forms.Label()
        Me.lblAptab_u = New System.Windows.Forms.Label()
        Me.lblAPTzu = New System.Windows.Forms.Label()
        Me.txtAptab = New belvovia.controles.mCaja()
        Me.txtAptzu = New belvovia.controles.mCaja()
        Me.lblAptzu_u = New System.Windows.Forms.Label()
        Me.lblLWAzu = New System.Windows.Forms.Label()
        Me.lblLwazu_u = New System.Windows.Forms.Label()
        Me.txtLwazu = New belvovia.controles.mCaja()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.txtVzu = New belvovia.controles.mCaja()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbAire = New belvovia.controles.FlatComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtH = New belvovia.controles.mCaja()
        Me.txtL = New belvovia.controles.mCaja()
        Me.lblL = New System.Windows.Forms.Label()
        Me.lblH = New System.Windows.Forms.Label()
        Me.lblAire = New System.Windows.Forms.Label()
        Me.lblDifusor = New System.Windows.Forms.Label()
        Me.cmbDifusor = New belvovia.controles.FlatComboBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbTipo = New belvovia.controles.FlatComboBox()
        Me.lblCompuerta = New System.Windows.Forms.Label()
        Me.cmbCompuerta = New belvovia.controles.FlatComboBox()
        Me.picAUDIX = New System.Windows.Forms.PictureBox()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.lblrRw = New System.Windows.Forms.Label()
        Me.rRw = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnAB = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblrVab = New System.Windows.Forms.Label()
        Me.lblrAptab_u = New System.Windows.Forms.Label()
        Me.lblrAptab = New System.Windows.Forms.Label()
        Me.lblrVab_u = New System.Windows.Forms.Label()
        Me.rAptab = New System.Windows.Forms.Label()
        Me.rVab = New System.Windows.Forms.Label()
        Me.rLwaab = New System.Windows.Forms.Label()
        Me.lblrLwaab_u = New System.Windows.Forms.Label()
        Me.lblrLwaab = New System.Windows.Forms.Label()
        Me.pnZU = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblrVzu = New System.Windows.Forms.Label()
        Me.lblrAptzu = New System.Windows.Forms.Label()
        Me.lblrLwazu = New System.Windows.Forms.Label()
        Me.rVzu = New System.Windows.Forms.Label()
        Me.lblrVzu_u = New System.Windows.Forms.Label()
        Me.lblrAptzu_u = New System.Windows.Forms.Label()
        Me.rAptzu = New System.Windows.Forms.Label()
        Me.lblrLwazu_u = New System.Windows.Forms.Label()
        Me.rLwazu = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.pnRuidos = New System.Windows.Forms.Panel()
        Me.dgRuidosAudix = New belvovia.controles.miDGW()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
        Me.lblBIMPlenum = New System.Windows.Forms.Label()
        Me.dgModelsAUDIX = New belvovia.controles.miDGW()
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
        CType(Me.picRet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picAUDIX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        Me.pnAB.SuspendLayout()
        Me.pnZU.SuspendLayout()
        Me.pnRuidos.SuspendLayout()
        CType(Me.dgRuidosAudix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModelsAUDIX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(739, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(739, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(739, 32)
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
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        Me.spcGrande.Panel1.Controls.Add(Me.lblBIMPlenum)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgModelsAUDIX)
        Me.spcGrande.Size = New System.Drawing.Size(739, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 1
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picRet)
        Me.spnInicio.Controls.Add(Me.picImp)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picAUDIX)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(729, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picRet
        '
        Me.picRet.Location = New System.Drawing.Point(139, 221)
        Me.picRet.Name = "picRet"
        Me.picRet.Size = New System.Drawing.Size(64, 64)
        Me.picRet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRet.TabIndex = 382
        Me.picRet.TabStop = False
        '
        'picImp
        '
        Me.picImp.Location = New System.Drawing.Point(5, 221)
        Me.picImp.Name = "picImp"
        Me.picImp.Size = New System.Drawing.Size(64, 64)
        Me.picImp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picImp.TabIndex = 380
        Me.picImp.TabStop = False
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
        Me.pnCalculo.Controls.Add(Me.lblAptab_u)
        Me.pnCalculo.Controls.Add(Me.lblAPTzu)
        Me.pnCalculo.Controls.Add(Me.txtAptab)
        Me.pnCalculo.Controls.Add(Me.txtAptzu)
        Me.pnCalculo.Controls.Add(Me.lblAptzu_u)
        Me.pnCalculo.Controls.Add(Me.lblLWAzu)
        Me.pnCalculo.Controls.Add(Me.lblLwazu_u)
        Me.pnCalculo.Controls.Add(Me.txtLwazu)
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.Controls.Add(Me.txtVzu)
        Me.pnCalculo.donde = belvovia.controles.orientacion.derecha
        Me.pnCalculo.Location = New System.Drawing.Point(462, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(257, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.mediano
        Me.pnCalculo.titulo = "Calculos"
        '
        'lblLWAab
        '
        Me.lblLWAab.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLWAab.Location = New System.Drawing.Point(75, 113)
        Me.lblLWAab.Name = "lblLWAab"
        Me.lblLWAab.Size = New System.Drawing.Size(61, 21)
        Me.lblLWAab.TabIndex = 474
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
        Me.lblLwaab_u.Location = New System.Drawing.Point(198, 113)
        Me.lblLwaab_u.Name = "lblLwaab_u"
        Me.lblLwaab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblLwaab_u.TabIndex = 473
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
        Me.txtLwaab.Location = New System.Drawing.Point(142, 113)
        Me.txtLwaab.MaxLength = 5
        Me.txtLwaab.Multiline = True
        Me.txtLwaab.Name = "txtLwaab"
        Me.txtLwaab.Size = New System.Drawing.Size(45, 21)
        Me.txtLwaab.TabIndex = 472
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
        Me.lblVab.Location = New System.Drawing.Point(75, 33)
        Me.lblVab.Name = "lblVab"
        Me.lblVab.Size = New System.Drawing.Size(61, 21)
        Me.lblVab.TabIndex = 471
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
        Me.lblVab_u.Location = New System.Drawing.Point(198, 33)
        Me.lblVab_u.Name = "lblVab_u"
        Me.lblVab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblVab_u.TabIndex = 470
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
        Me.txtVab.Location = New System.Drawing.Point(142, 33)
        Me.txtVab.MaxLength = 5
        Me.txtVab.Multiline = True
        Me.txtVab.Name = "txtVab"
        Me.txtVab.Size = New System.Drawing.Size(45, 21)
        Me.txtVab.TabIndex = 469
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
        Me.lblAPTab.Location = New System.Drawing.Point(75, 73)
        Me.lblAPTab.Name = "lblAPTab"
        Me.lblAPTab.Size = New System.Drawing.Size(61, 21)
        Me.lblAPTab.TabIndex = 468
        Me.lblAPTab.Tag = "12"
        Me.lblAPTab.Text = "Δpt (ab)"
        Me.lblAPTab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAptab_u
        '
        Me.lblAptab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAptab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAptab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptab_u.Location = New System.Drawing.Point(198, 73)
        Me.lblAptab_u.Name = "lblAptab_u"
        Me.lblAptab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblAptab_u.TabIndex = 467
        Me.lblAptab_u.Tag = "12"
        Me.lblAptab_u.Text = "Pa"
        Me.lblAptab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAPTzu
        '
        Me.lblAPTzu.BackColor = System.Drawing.Color.Transparent
        Me.lblAPTzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPTzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPTzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPTzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAPTzu.Location = New System.Drawing.Point(75, 53)
        Me.lblAPTzu.Name = "lblAPTzu"
        Me.lblAPTzu.Size = New System.Drawing.Size(61, 21)
        Me.lblAPTzu.TabIndex = 465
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
        Me.txtAptab.Location = New System.Drawing.Point(142, 73)
        Me.txtAptab.MaxLength = 5
        Me.txtAptab.Multiline = True
        Me.txtAptab.Name = "txtAptab"
        Me.txtAptab.Size = New System.Drawing.Size(45, 21)
        Me.txtAptab.TabIndex = 466
        Me.txtAptab.Tag = ""
        Me.txtAptab.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAptab.valorExcepcion = 0R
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
        Me.txtAptzu.Location = New System.Drawing.Point(142, 53)
        Me.txtAptzu.MaxLength = 5
        Me.txtAptzu.Multiline = True
        Me.txtAptzu.Name = "txtAptzu"
        Me.txtAptzu.Size = New System.Drawing.Size(45, 21)
        Me.txtAptzu.TabIndex = 463
        Me.txtAptzu.Tag = ""
        Me.txtAptzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAptzu.valorExcepcion = 0R
        '
        'lblAptzu_u
        '
        Me.lblAptzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAptzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAptzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptzu_u.Location = New System.Drawing.Point(198, 53)
        Me.lblAptzu_u.Name = "lblAptzu_u"
        Me.lblAptzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblAptzu_u.TabIndex = 464
        Me.lblAptzu_u.Tag = "12"
        Me.lblAptzu_u.Text = "Pa"
        Me.lblAptzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLWAzu
        '
        Me.lblLWAzu.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLWAzu.Location = New System.Drawing.Point(75, 93)
        Me.lblLWAzu.Name = "lblLWAzu"
        Me.lblLWAzu.Size = New System.Drawing.Size(61, 21)
        Me.lblLWAzu.TabIndex = 462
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
        Me.lblLwazu_u.Location = New System.Drawing.Point(198, 93)
        Me.lblLwazu_u.Name = "lblLwazu_u"
        Me.lblLwazu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblLwazu_u.TabIndex = 461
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
        Me.txtLwazu.Location = New System.Drawing.Point(142, 93)
        Me.txtLwazu.MaxLength = 5
        Me.txtLwazu.Multiline = True
        Me.txtLwazu.Name = "txtLwazu"
        Me.txtLwazu.Size = New System.Drawing.Size(45, 21)
        Me.txtLwazu.TabIndex = 460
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
        Me.lblVzu.Location = New System.Drawing.Point(75, 13)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(61, 21)
        Me.lblVzu.TabIndex = 459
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
        Me.lblVzu_u.Location = New System.Drawing.Point(198, 13)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblVzu_u.TabIndex = 458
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
        Me.txtVzu.Location = New System.Drawing.Point(142, 13)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(45, 21)
        Me.txtVzu.TabIndex = 457
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0R
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.cmbAire)
        Me.pnDatos.Controls.Add(Me.Label1)
        Me.pnDatos.Controls.Add(Me.Label3)
        Me.pnDatos.Controls.Add(Me.txtH)
        Me.pnDatos.Controls.Add(Me.txtL)
        Me.pnDatos.Controls.Add(Me.lblL)
        Me.pnDatos.Controls.Add(Me.lblH)
        Me.pnDatos.Controls.Add(Me.lblAire)
        Me.pnDatos.Controls.Add(Me.lblDifusor)
        Me.pnDatos.Controls.Add(Me.cmbDifusor)
        Me.pnDatos.Controls.Add(Me.lblTipo)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.lblCompuerta)
        Me.pnDatos.Controls.Add(Me.cmbCompuerta)
        Me.pnDatos.donde = belvovia.controles.orientacion.derecha
        Me.pnDatos.Location = New System.Drawing.Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(257, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.mediano
        Me.pnDatos.titulo = "Datos"
        '
        'cmbAire
        '
        Me.cmbAire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAire.Location = New System.Drawing.Point(164, 63)
        Me.cmbAire.MaxLength = 4
        Me.cmbAire.Name = "cmbAire"
        Me.cmbAire.Size = New System.Drawing.Size(83, 22)
        Me.cmbAire.TabIndex = 491
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(134, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 18)
        Me.Label1.TabIndex = 490
        Me.Label1.Tag = "12"
        Me.Label1.Text = "mm"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(134, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 18)
        Me.Label3.TabIndex = 489
        Me.Label3.Tag = "12"
        Me.Label3.Text = "mm"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtH
        '
        Me.txtH.BackColor = System.Drawing.Color.White
        Me.txtH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtH.conDecimal = False
        Me.txtH.conNegativo = False
        Me.txtH.conTexto = False
        Me.txtH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtH.ForeColor = System.Drawing.Color.Black
        Me.txtH.limiteMaximo = 300R
        Me.txtH.limiteMinimo = 250R
        Me.txtH.Location = New System.Drawing.Point(164, 88)
        Me.txtH.MaxLength = 6
        Me.txtH.Multiline = True
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(83, 22)
        Me.txtH.TabIndex = 488
        Me.txtH.Tag = ""
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtH.valorExcepcion = 0R
        '
        'txtL
        '
        Me.txtL.BackColor = System.Drawing.Color.White
        Me.txtL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtL.conDecimal = False
        Me.txtL.conNegativo = False
        Me.txtL.conTexto = False
        Me.txtL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL.ForeColor = System.Drawing.Color.Black
        Me.txtL.limiteMaximo = 1208R
        Me.txtL.limiteMinimo = 408R
        Me.txtL.Location = New System.Drawing.Point(164, 114)
        Me.txtL.MaxLength = 6
        Me.txtL.Multiline = True
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(83, 22)
        Me.txtL.TabIndex = 487
        Me.txtL.Tag = ""
        Me.txtL.Text = "0"
        Me.txtL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtL.valorExcepcion = 0R
        '
        'lblL
        '
        Me.lblL.BackColor = System.Drawing.Color.Transparent
        Me.lblL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL.Location = New System.Drawing.Point(44, 114)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(86, 22)
        Me.lblL.TabIndex = 485
        Me.lblL.Tag = "12"
        Me.lblL.Text = "L"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblH
        '
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblH.Location = New System.Drawing.Point(44, 88)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(86, 22)
        Me.lblH.TabIndex = 486
        Me.lblH.Tag = "12"
        Me.lblH.Text = "H"
        Me.lblH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAire
        '
        Me.lblAire.BackColor = System.Drawing.Color.Transparent
        Me.lblAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAire.Location = New System.Drawing.Point(44, 63)
        Me.lblAire.Name = "lblAire"
        Me.lblAire.Size = New System.Drawing.Size(116, 22)
        Me.lblAire.TabIndex = 459
        Me.lblAire.Tag = "12"
        Me.lblAire.Text = "Aire"
        Me.lblAire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDifusor
        '
        Me.lblDifusor.BackColor = System.Drawing.Color.Transparent
        Me.lblDifusor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDifusor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDifusor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblDifusor.Location = New System.Drawing.Point(44, 38)
        Me.lblDifusor.Name = "lblDifusor"
        Me.lblDifusor.Size = New System.Drawing.Size(116, 22)
        Me.lblDifusor.TabIndex = 455
        Me.lblDifusor.Tag = "12"
        Me.lblDifusor.Text = "Difusor"
        Me.lblDifusor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDifusor
        '
        Me.cmbDifusor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDifusor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDifusor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbDifusor.Location = New System.Drawing.Point(164, 38)
        Me.cmbDifusor.MaxLength = 4
        Me.cmbDifusor.Name = "cmbDifusor"
        Me.cmbDifusor.Size = New System.Drawing.Size(83, 22)
        Me.cmbDifusor.TabIndex = 454
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(44, 13)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(116, 22)
        Me.lblTipo.TabIndex = 453
        Me.lblTipo.Tag = "12"
        Me.lblTipo.Text = "Tipo"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTipo.Location = New System.Drawing.Point(164, 13)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(83, 22)
        Me.cmbTipo.TabIndex = 452
        '
        'lblCompuerta
        '
        Me.lblCompuerta.BackColor = System.Drawing.Color.Transparent
        Me.lblCompuerta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCompuerta.Location = New System.Drawing.Point(44, 140)
        Me.lblCompuerta.Name = "lblCompuerta"
        Me.lblCompuerta.Size = New System.Drawing.Size(116, 22)
        Me.lblCompuerta.TabIndex = 422
        Me.lblCompuerta.Tag = "12"
        Me.lblCompuerta.Text = "Compuerta"
        Me.lblCompuerta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCompuerta
        '
        Me.cmbCompuerta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCompuerta.Location = New System.Drawing.Point(164, 140)
        Me.cmbCompuerta.MaxLength = 4
        Me.cmbCompuerta.Name = "cmbCompuerta"
        Me.cmbCompuerta.Size = New System.Drawing.Size(83, 22)
        Me.cmbCompuerta.TabIndex = 421
        '
        'picAUDIX
        '
        Me.picAUDIX.BackColor = System.Drawing.Color.White
        Me.picAUDIX.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAUDIX.Location = New System.Drawing.Point(3, 3)
        Me.picAUDIX.Name = "picAUDIX"
        Me.picAUDIX.Size = New System.Drawing.Size(200, 140)
        Me.picAUDIX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picAUDIX.TabIndex = 375
        Me.picAUDIX.TabStop = False
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.lblrRw)
        Me.spnResultado.Controls.Add(Me.rRw)
        Me.spnResultado.Controls.Add(Me.Label6)
        Me.spnResultado.Controls.Add(Me.pnAB)
        Me.spnResultado.Controls.Add(Me.pnZU)
        Me.spnResultado.Controls.Add(Me.Label9)
        Me.spnResultado.Controls.Add(Me.Label23)
        Me.spnResultado.Controls.Add(Me.pnRuidos)
        Me.spnResultado.Location = New System.Drawing.Point(4, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(729, 290)
        Me.spnResultado.TabIndex = 432
        Me.spnResultado.Tag = "Resultado"
        '
        'lblrRw
        '
        Me.lblrRw.BackColor = System.Drawing.Color.Transparent
        Me.lblrRw.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrRw.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrRw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrRw.Location = New System.Drawing.Point(247, 142)
        Me.lblrRw.Name = "lblrRw"
        Me.lblrRw.Size = New System.Drawing.Size(81, 15)
        Me.lblrRw.TabIndex = 651
        Me.lblrRw.Tag = "12"
        Me.lblrRw.Text = "Rw"
        Me.lblrRw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rRw
        '
        Me.rRw.BackColor = System.Drawing.Color.Transparent
        Me.rRw.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rRw.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rRw.ForeColor = System.Drawing.Color.Black
        Me.rRw.Location = New System.Drawing.Point(328, 142)
        Me.rRw.Name = "rRw"
        Me.rRw.Size = New System.Drawing.Size(51, 15)
        Me.rRw.TabIndex = 653
        Me.rRw.Text = "0"
        Me.rRw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(385, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 652
        Me.Label6.Tag = "12"
        Me.Label6.Text = "dB"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnAB
        '
        Me.pnAB.BackColor = System.Drawing.Color.White
        Me.pnAB.borde = True
        Me.pnAB.colorBelvovia = True
        Me.pnAB.Controls.Add(Me.lblrVab)
        Me.pnAB.Controls.Add(Me.lblrAptab_u)
        Me.pnAB.Controls.Add(Me.lblrAptab)
        Me.pnAB.Controls.Add(Me.lblrVab_u)
        Me.pnAB.Controls.Add(Me.rAptab)
        Me.pnAB.Controls.Add(Me.rVab)
        Me.pnAB.Controls.Add(Me.rLwaab)
        Me.pnAB.Controls.Add(Me.lblrLwaab_u)
        Me.pnAB.Controls.Add(Me.lblrLwaab)
        Me.pnAB.donde = belvovia.controles.orientacion.derecha
        Me.pnAB.lin = 3
        Me.pnAB.Location = New System.Drawing.Point(373, 17)
        Me.pnAB.Name = "pnAB"
        Me.pnAB.Size = New System.Drawing.Size(276, 114)
        Me.pnAB.TabIndex = 646
        Me.pnAB.tamano = belvovia.controles.tamano.mediano
        Me.pnAB.titulo = "Abluft"
        '
        'lblrVab
        '
        Me.lblrVab.BackColor = System.Drawing.Color.Transparent
        Me.lblrVab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrVab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVab.Location = New System.Drawing.Point(59, 9)
        Me.lblrVab.Name = "lblrVab"
        Me.lblrVab.Size = New System.Drawing.Size(61, 21)
        Me.lblrVab.TabIndex = 511
        Me.lblrVab.Tag = "12"
        Me.lblrVab.Text = "Vab"
        Me.lblrVab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrAptab_u
        '
        Me.lblrAptab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrAptab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAptab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAptab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrAptab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAptab_u.Location = New System.Drawing.Point(178, 46)
        Me.lblrAptab_u.Name = "lblrAptab_u"
        Me.lblrAptab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrAptab_u.TabIndex = 508
        Me.lblrAptab_u.Tag = "12"
        Me.lblrAptab_u.Text = "Pa"
        Me.lblrAptab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrAptab
        '
        Me.lblrAptab.BackColor = System.Drawing.Color.Transparent
        Me.lblrAptab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAptab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAptab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrAptab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAptab.Location = New System.Drawing.Point(60, 46)
        Me.lblrAptab.Name = "lblrAptab"
        Me.lblrAptab.Size = New System.Drawing.Size(61, 21)
        Me.lblrAptab.TabIndex = 509
        Me.lblrAptab.Tag = "12"
        Me.lblrAptab.Text = "Δpt"
        Me.lblrAptab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrVab_u
        '
        Me.lblrVab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrVab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrVab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVab_u.Location = New System.Drawing.Point(178, 9)
        Me.lblrVab_u.Name = "lblrVab_u"
        Me.lblrVab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrVab_u.TabIndex = 510
        Me.lblrVab_u.Tag = "12"
        Me.lblrVab_u.Text = "m³/h"
        Me.lblrVab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rAptab
        '
        Me.rAptab.BackColor = System.Drawing.Color.Transparent
        Me.rAptab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAptab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAptab.ForeColor = System.Drawing.Color.Black
        Me.rAptab.Location = New System.Drawing.Point(131, 46)
        Me.rAptab.Name = "rAptab"
        Me.rAptab.Size = New System.Drawing.Size(45, 21)
        Me.rAptab.TabIndex = 521
        Me.rAptab.Tag = "12"
        Me.rAptab.Text = "0"
        Me.rAptab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVab
        '
        Me.rVab.BackColor = System.Drawing.Color.Transparent
        Me.rVab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVab.ForeColor = System.Drawing.Color.Black
        Me.rVab.Location = New System.Drawing.Point(131, 9)
        Me.rVab.Name = "rVab"
        Me.rVab.Size = New System.Drawing.Size(45, 21)
        Me.rVab.TabIndex = 522
        Me.rVab.Tag = "12"
        Me.rVab.Text = "0"
        Me.rVab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwaab
        '
        Me.rLwaab.BackColor = System.Drawing.Color.Transparent
        Me.rLwaab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwaab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaab.ForeColor = System.Drawing.Color.Black
        Me.rLwaab.Location = New System.Drawing.Point(131, 83)
        Me.rLwaab.Name = "rLwaab"
        Me.rLwaab.Size = New System.Drawing.Size(45, 21)
        Me.rLwaab.TabIndex = 528
        Me.rLwaab.Tag = "12"
        Me.rLwaab.Text = "0"
        Me.rLwaab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrLwaab_u
        '
        Me.lblrLwaab_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwaab_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwaab_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwaab_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrLwaab_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwaab_u.Location = New System.Drawing.Point(178, 83)
        Me.lblrLwaab_u.Name = "lblrLwaab_u"
        Me.lblrLwaab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrLwaab_u.TabIndex = 526
        Me.lblrLwaab_u.Tag = "12"
        Me.lblrLwaab_u.Text = "dB(A)"
        Me.lblrLwaab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrLwaab
        '
        Me.lblrLwaab.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwaab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwaab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwaab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrLwaab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwaab.Location = New System.Drawing.Point(61, 83)
        Me.lblrLwaab.Name = "lblrLwaab"
        Me.lblrLwaab.Size = New System.Drawing.Size(61, 21)
        Me.lblrLwaab.TabIndex = 527
        Me.lblrLwaab.Tag = "12"
        Me.lblrLwaab.Text = "Lwa"
        Me.lblrLwaab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnZU
        '
        Me.pnZU.BackColor = System.Drawing.Color.White
        Me.pnZU.borde = True
        Me.pnZU.colorBelvovia = True
        Me.pnZU.Controls.Add(Me.lblrVzu)
        Me.pnZU.Controls.Add(Me.lblrAptzu)
        Me.pnZU.Controls.Add(Me.lblrLwazu)
        Me.pnZU.Controls.Add(Me.rVzu)
        Me.pnZU.Controls.Add(Me.lblrVzu_u)
        Me.pnZU.Controls.Add(Me.lblrAptzu_u)
        Me.pnZU.Controls.Add(Me.rAptzu)
        Me.pnZU.Controls.Add(Me.lblrLwazu_u)
        Me.pnZU.Controls.Add(Me.rLwazu)
        Me.pnZU.donde = belvovia.controles.orientacion.derecha
        Me.pnZU.lin = 3
        Me.pnZU.Location = New System.Drawing.Point(94, 17)
        Me.pnZU.Name = "pnZU"
        Me.pnZU.Size = New System.Drawing.Size(276, 114)
        Me.pnZU.TabIndex = 645
        Me.pnZU.tamano = belvovia.controles.tamano.mediano
        Me.pnZU.titulo = "Zuluft"
        '
        'lblrVzu
        '
        Me.lblrVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblrVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVzu.Location = New System.Drawing.Point(59, 9)
        Me.lblrVzu.Name = "lblrVzu"
        Me.lblrVzu.Size = New System.Drawing.Size(61, 21)
        Me.lblrVzu.TabIndex = 493
        Me.lblrVzu.Tag = "12"
        Me.lblrVzu.Text = "Vzu"
        Me.lblrVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrAptzu
        '
        Me.lblrAptzu.BackColor = System.Drawing.Color.Transparent
        Me.lblrAptzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAptzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAptzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrAptzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAptzu.Location = New System.Drawing.Point(60, 46)
        Me.lblrAptzu.Name = "lblrAptzu"
        Me.lblrAptzu.Size = New System.Drawing.Size(61, 21)
        Me.lblrAptzu.TabIndex = 497
        Me.lblrAptzu.Tag = "12"
        Me.lblrAptzu.Text = "Δpt"
        Me.lblrAptzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrLwazu
        '
        Me.lblrLwazu.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwazu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwazu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwazu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrLwazu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwazu.Location = New System.Drawing.Point(61, 83)
        Me.lblrLwazu.Name = "lblrLwazu"
        Me.lblrLwazu.Size = New System.Drawing.Size(61, 21)
        Me.lblrLwazu.TabIndex = 524
        Me.lblrLwazu.Tag = "12"
        Me.lblrLwazu.Text = "Lwa"
        Me.lblrLwazu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVzu
        '
        Me.rVzu.BackColor = System.Drawing.Color.Transparent
        Me.rVzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVzu.ForeColor = System.Drawing.Color.Black
        Me.rVzu.Location = New System.Drawing.Point(126, 9)
        Me.rVzu.Name = "rVzu"
        Me.rVzu.Size = New System.Drawing.Size(45, 21)
        Me.rVzu.TabIndex = 512
        Me.rVzu.Tag = "12"
        Me.rVzu.Text = "0"
        Me.rVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrVzu_u
        '
        Me.lblrVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrVzu_u.Location = New System.Drawing.Point(173, 9)
        Me.lblrVzu_u.Name = "lblrVzu_u"
        Me.lblrVzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrVzu_u.TabIndex = 492
        Me.lblrVzu_u.Tag = "12"
        Me.lblrVzu_u.Text = "m³/h"
        Me.lblrVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrAptzu_u
        '
        Me.lblrAptzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrAptzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAptzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAptzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrAptzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAptzu_u.Location = New System.Drawing.Point(173, 46)
        Me.lblrAptzu_u.Name = "lblrAptzu_u"
        Me.lblrAptzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrAptzu_u.TabIndex = 496
        Me.lblrAptzu_u.Tag = "12"
        Me.lblrAptzu_u.Text = "Pa"
        Me.lblrAptzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rAptzu
        '
        Me.rAptzu.BackColor = System.Drawing.Color.Transparent
        Me.rAptzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAptzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAptzu.ForeColor = System.Drawing.Color.Black
        Me.rAptzu.Location = New System.Drawing.Point(126, 46)
        Me.rAptzu.Name = "rAptzu"
        Me.rAptzu.Size = New System.Drawing.Size(45, 21)
        Me.rAptzu.TabIndex = 514
        Me.rAptzu.Tag = "12"
        Me.rAptzu.Text = "0"
        Me.rAptzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrLwazu_u
        '
        Me.lblrLwazu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrLwazu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrLwazu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrLwazu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrLwazu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrLwazu_u.Location = New System.Drawing.Point(175, 83)
        Me.lblrLwazu_u.Name = "lblrLwazu_u"
        Me.lblrLwazu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrLwazu_u.TabIndex = 523
        Me.lblrLwazu_u.Tag = "12"
        Me.lblrLwazu_u.Text = "dB(A)"
        Me.lblrLwazu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rLwazu
        '
        Me.rLwazu.BackColor = System.Drawing.Color.Transparent
        Me.rLwazu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwazu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwazu.ForeColor = System.Drawing.Color.Black
        Me.rLwazu.Location = New System.Drawing.Point(128, 83)
        Me.rLwazu.Name = "rLwazu"
        Me.rLwazu.Size = New System.Drawing.Size(45, 21)
        Me.rLwazu.TabIndex = 525
        Me.rLwazu.Tag = "12"
        Me.rLwazu.Text = "0"
        Me.rLwazu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(645, 153)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 15)
        Me.Label9.TabIndex = 643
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
        Me.Label23.Location = New System.Drawing.Point(494, 153)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 15)
        Me.Label23.TabIndex = 642
        Me.Label23.Tag = "12"
        Me.Label23.Text = "dB"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnRuidos
        '
        Me.pnRuidos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnRuidos.Controls.Add(Me.dgRuidosAudix)
        Me.pnRuidos.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.pnRuidos.Location = New System.Drawing.Point(43, 169)
        Me.pnRuidos.Name = "pnRuidos"
        Me.pnRuidos.Size = New System.Drawing.Size(646, 103)
        Me.pnRuidos.TabIndex = 641
        '
        'dgRuidosAudix
        '
        Me.dgRuidosAudix.AllowUserToAddRows = False
        Me.dgRuidosAudix.AllowUserToDeleteRows = False
        Me.dgRuidosAudix.AllowUserToOrderColumns = True
        Me.dgRuidosAudix.AllowUserToResizeColumns = False
        Me.dgRuidosAudix.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgRuidosAudix.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgRuidosAudix.BackgroundColor = System.Drawing.Color.White
        Me.dgRuidosAudix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgRuidosAudix.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRuidosAudix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRuidosAudix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgRuidosAudix.EnableHeadersVisualStyles = False
        Me.dgRuidosAudix.GridColor = System.Drawing.Color.DimGray
        Me.dgRuidosAudix.Location = New System.Drawing.Point(0, 0)
        Me.dgRuidosAudix.MultiSelect = False
        Me.dgRuidosAudix.Name = "dgRuidosAudix"
        Me.dgRuidosAudix.ReadOnly = True
        Me.dgRuidosAudix.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRuidosAudix.RowHeadersVisible = False
        Me.dgRuidosAudix.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgRuidosAudix.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgRuidosAudix.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgRuidosAudix.Size = New System.Drawing.Size(644, 101)
        Me.dgRuidosAudix.TabIndex = 479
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
        Me.Botonera.Location = New System.Drawing.Point(4, -1)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(405, 24)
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
        Me.lblBIMPlenum.Location = New System.Drawing.Point(252, 3)
        Me.lblBIMPlenum.Name = "lblBIMPlenum"
        Me.lblBIMPlenum.Size = New System.Drawing.Size(479, 18)
        Me.lblBIMPlenum.TabIndex = 431
        Me.lblBIMPlenum.Tag = "12"
        Me.lblBIMPlenum.Text = "Valores de cálculo solo para plenum de conexión estándar"
        Me.lblBIMPlenum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBIMPlenum.Visible = False
        '
        'dgModelsAUDIX
        '
        Me.dgModelsAUDIX.AllowUserToAddRows = False
        Me.dgModelsAUDIX.AllowUserToDeleteRows = False
        Me.dgModelsAUDIX.AllowUserToOrderColumns = True
        Me.dgModelsAUDIX.AllowUserToResizeColumns = False
        Me.dgModelsAUDIX.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModelsAUDIX.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgModelsAUDIX.BackgroundColor = System.Drawing.Color.White
        Me.dgModelsAUDIX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgModelsAUDIX.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModelsAUDIX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgModelsAUDIX.EnableHeadersVisualStyles = False
        Me.dgModelsAUDIX.GridColor = System.Drawing.Color.DimGray
        Me.dgModelsAUDIX.Location = New System.Drawing.Point(0, 0)
        Me.dgModelsAUDIX.MultiSelect = False
        Me.dgModelsAUDIX.Name = "dgModelsAUDIX"
        Me.dgModelsAUDIX.ReadOnly = True
        Me.dgModelsAUDIX.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModelsAUDIX.RowHeadersVisible = False
        Me.dgModelsAUDIX.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgModelsAUDIX.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgModelsAUDIX.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgModelsAUDIX.Size = New System.Drawing.Size(739, 259)
        Me.dgModelsAUDIX.TabIndex = 478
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
        Me.tsMenu.Location = New System.Drawing.Point(369, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(368, 31)
        Me.tsMenu.TabIndex = 385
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
        Me.tsInfo.Image = CType(resources.GetObject("tsInfo.Image"), System.Drawing.Image)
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
        Me.tsCalculo.Image = CType(resources.GetObject("tsCalculo.Image"), System.Drawing.Image)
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
        Me.tsConfor.Image = CType(resources.GetObject("tsConfor.Image"), System.Drawing.Image)
        Me.tsConfor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfor.Name = "tsConfor"
        Me.tsConfor.Size = New System.Drawing.Size(28, 28)
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = CType(resources.GetObject("tsProyecto.Image"), System.Drawing.Image)
        Me.tsProyecto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New System.Drawing.Size(28, 28)
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = CType(resources.GetObject("tsFicha.Image"), System.Drawing.Image)
        Me.tsFicha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New System.Drawing.Size(28, 28)
        '
        'tsAlmacen
        '
        Me.tsAlmacen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = CType(resources.GetObject("tsAlmacen.Image"), System.Drawing.Image)
        Me.tsAlmacen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Size = New System.Drawing.Size(28, 28)
        '
        'tsDocumentos
        '
        Me.tsDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Image = CType(resources.GetObject("tsDocumentos.Image"), System.Drawing.Image)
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
        Me.tsSalir.Image = CType(resources.GetObject("tsSalir.Image"), System.Drawing.Image)
        Me.tsSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSalir.Name = "tsSalir"
        Me.tsSalir.Size = New System.Drawing.Size(28, 28)
        Me.tsSalir.ToolTipText = "Exit"
        '
        'frmAUDIX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(739, 612)
        Me.Name = "frmAUDIX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picRet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        CType(Me.picAUDIX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnAB.ResumeLayout(False)
        Me.pnZU.ResumeLayout(False)
        Me.pnRuidos.ResumeLayout(False)
        CType(Me.dgRuidosAudix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModelsAUDIX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
