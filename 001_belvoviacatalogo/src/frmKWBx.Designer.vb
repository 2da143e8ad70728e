Partial Class frmKWBx
    Inherits belvovia.controles.frmBaseA

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKWBx))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.rAt = New System.Windows.Forms.Label()
        Me.lblrAt = New System.Windows.Forms.Label()
        Me.lblrAt_u = New System.Windows.Forms.Label()
        Me.rY = New System.Windows.Forms.Label()
        Me.lblrY = New System.Windows.Forms.Label()
        Me.lblrY_u = New System.Windows.Forms.Label()
        Me.rTv = New System.Windows.Forms.Label()
        Me.rI = New System.Windows.Forms.Label()
        Me.rXkr = New System.Windows.Forms.Label()
        Me.rAtk = New System.Windows.Forms.Label()
        Me.rVmax = New System.Windows.Forms.Label()
        Me.rX = New System.Windows.Forms.Label()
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
        Me.picAire = New System.Windows.Forms.PictureBox()
        Me.rLwaab = New System.Windows.Forms.Label()
        Me.lblrLwaab = New System.Windows.Forms.Label()
        Me.lblrLwaab_u = New System.Windows.Forms.Label()
        Me.rLwazu = New System.Windows.Forms.Label()
        Me.lblrLwazu = New System.Windows.Forms.Label()
        Me.lblrLwazu_u = New System.Windows.Forms.Label()
        Me.rVab = New System.Windows.Forms.Label()
        Me.rAptab = New System.Windows.Forms.Label()
        Me.rAptzu = New System.Windows.Forms.Label()
        Me.rLwa = New System.Windows.Forms.Label()
        Me.rVzu = New System.Windows.Forms.Label()
        Me.lblrVab = New System.Windows.Forms.Label()
        Me.lblrVab_u = New System.Windows.Forms.Label()
        Me.lblrAptab = New System.Windows.Forms.Label()
        Me.lblrAptab_u = New System.Windows.Forms.Label()
        Me.lblrAptzu = New System.Windows.Forms.Label()
        Me.lblrAptzu_u = New System.Windows.Forms.Label()
        Me.lblrLwa = New System.Windows.Forms.Label()
        Me.lblrLwa_u = New System.Windows.Forms.Label()
        Me.lblrVzu = New System.Windows.Forms.Label()
        Me.lblrVzu_u = New System.Windows.Forms.Label()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picKWB = New System.Windows.Forms.PictureBox()
        Me.picIR = New System.Windows.Forms.PictureBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.txtATH = New belvovia.controles.mCaja()
        Me.lblAth = New System.Windows.Forms.Label()
        Me.lblAth_u = New System.Windows.Forms.Label()
        Me.lblLWAab = New System.Windows.Forms.Label()
        Me.lblLwaab_u = New System.Windows.Forms.Label()
        Me.txtLWAAB = New belvovia.controles.mCaja()
        Me.txtY = New belvovia.controles.mCaja()
        Me.lblY = New System.Windows.Forms.Label()
        Me.lblY_u = New System.Windows.Forms.Label()
        Me.txtTV = New belvovia.controles.mCaja()
        Me.txtI = New belvovia.controles.mCaja()
        Me.txtXKR = New belvovia.controles.mCaja()
        Me.txtATK = New belvovia.controles.mCaja()
        Me.txtVMAX = New belvovia.controles.mCaja()
        Me.txtX = New belvovia.controles.mCaja()
        Me.lblTv = New System.Windows.Forms.Label()
        Me.lblI = New System.Windows.Forms.Label()
        Me.lblXkr = New System.Windows.Forms.Label()
        Me.lblXkr_u = New System.Windows.Forms.Label()
        Me.lblAtk = New System.Windows.Forms.Label()
        Me.lblAtk_u = New System.Windows.Forms.Label()
        Me.lblVmax = New System.Windows.Forms.Label()
        Me.lblVmax_u = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblX_u = New System.Windows.Forms.Label()
        Me.lblVab = New System.Windows.Forms.Label()
        Me.lblVab_u = New System.Windows.Forms.Label()
        Me.txtVAB = New belvovia.controles.mCaja()
        Me.lblAPTab = New System.Windows.Forms.Label()
        Me.lblAptab_u = New System.Windows.Forms.Label()
        Me.lblAPTzu = New System.Windows.Forms.Label()
        Me.txtAPTAB = New belvovia.controles.mCaja()
        Me.txtAPTZU = New belvovia.controles.mCaja()
        Me.lblAptzu_u = New System.Windows.Forms.Label()
        Me.lblLWAzu = New System.Windows.Forms.Label()
        Me.lblLwazu_u = New System.Windows.Forms.Label()
        Me.txtLWAZU = New belvovia.controles.mCaja()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.txtVZU = New belvovia.controles.mCaja()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblTemperatura = New System.Windows.Forms.Label()
        Me.cmbTemperatura = New belvovia.controles.FlatComboBox()
        Me.cmbLamasPos = New belvovia.controles.FlatComboBox()
        Me.lblLama = New System.Windows.Forms.Label()
        Me.txtL = New belvovia.controles.mCaja()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.lblSAKC = New System.Windows.Forms.Label()
        Me.lblBocaPosicion = New System.Windows.Forms.Label()
        Me.cmbBocaPosicion = New belvovia.controles.FlatComboBox()
        Me.cmbTipo = New belvovia.controles.FlatComboBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.lblAire = New System.Windows.Forms.Label()
        Me.cmbAire = New belvovia.controles.FlatComboBox()
        Me.lblBIMPlenum = New System.Windows.Forms.Label()
        Me.Botonera = New belvovia.controles.miVector()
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
        Me.spnResultado.SuspendLayout()
        CType(Me.picAire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnInicio.SuspendLayout()
        CType(Me.picKWB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(723, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(723, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(723, 32)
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
        Me.spcGrande.Panel1.Controls.Add(Me.lblBIMPlenum)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.spcGrande.Size = New System.Drawing.Size(723, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 1
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.rAt)
        Me.spnResultado.Controls.Add(Me.lblrAt)
        Me.spnResultado.Controls.Add(Me.lblrAt_u)
        Me.spnResultado.Controls.Add(Me.rY)
        Me.spnResultado.Controls.Add(Me.lblrY)
        Me.spnResultado.Controls.Add(Me.lblrY_u)
        Me.spnResultado.Controls.Add(Me.rTv)
        Me.spnResultado.Controls.Add(Me.rI)
        Me.spnResultado.Controls.Add(Me.rXkr)
        Me.spnResultado.Controls.Add(Me.rAtk)
        Me.spnResultado.Controls.Add(Me.rVmax)
        Me.spnResultado.Controls.Add(Me.rX)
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
        Me.spnResultado.Controls.Add(Me.picAire)
        Me.spnResultado.Controls.Add(Me.rLwaab)
        Me.spnResultado.Controls.Add(Me.lblrLwaab)
        Me.spnResultado.Controls.Add(Me.lblrLwaab_u)
        Me.spnResultado.Controls.Add(Me.rLwazu)
        Me.spnResultado.Controls.Add(Me.lblrLwazu)
        Me.spnResultado.Controls.Add(Me.lblrLwazu_u)
        Me.spnResultado.Controls.Add(Me.rVab)
        Me.spnResultado.Controls.Add(Me.rAptab)
        Me.spnResultado.Controls.Add(Me.rAptzu)
        Me.spnResultado.Controls.Add(Me.rLwa)
        Me.spnResultado.Controls.Add(Me.rVzu)
        Me.spnResultado.Controls.Add(Me.lblrVab)
        Me.spnResultado.Controls.Add(Me.lblrVab_u)
        Me.spnResultado.Controls.Add(Me.lblrAptab)
        Me.spnResultado.Controls.Add(Me.lblrAptab_u)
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
        'rAt
        '
        Me.rAt.BackColor = System.Drawing.Color.Transparent
        Me.rAt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAt.ForeColor = System.Drawing.Color.Black
        Me.rAt.Location = New System.Drawing.Point(384, 258)
        Me.rAt.Name = "rAt"
        Me.rAt.Size = New System.Drawing.Size(45, 21)
        Me.rAt.TabIndex = 551
        Me.rAt.Tag = "12"
        Me.rAt.Text = "0"
        Me.rAt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrAt
        '
        Me.lblrAt.BackColor = System.Drawing.Color.Transparent
        Me.lblrAt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrAt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAt.Location = New System.Drawing.Point(319, 258)
        Me.lblrAt.Name = "lblrAt"
        Me.lblrAt.Size = New System.Drawing.Size(61, 21)
        Me.lblrAt.TabIndex = 550
        Me.lblrAt.Tag = "12"
        Me.lblrAt.Text = "Δt"
        Me.lblrAt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrAt_u
        '
        Me.lblrAt_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrAt_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrAt_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrAt_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrAt_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrAt_u.Location = New System.Drawing.Point(431, 258)
        Me.lblrAt_u.Name = "lblrAt_u"
        Me.lblrAt_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrAt_u.TabIndex = 549
        Me.lblrAt_u.Tag = "12"
        Me.lblrAt_u.Text = "K"
        Me.lblrAt_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rY
        '
        Me.rY.BackColor = System.Drawing.Color.Transparent
        Me.rY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rY.ForeColor = System.Drawing.Color.Black
        Me.rY.Location = New System.Drawing.Point(161, 238)
        Me.rY.Name = "rY"
        Me.rY.Size = New System.Drawing.Size(45, 21)
        Me.rY.TabIndex = 548
        Me.rY.Tag = "12"
        Me.rY.Text = "0"
        Me.rY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrY
        '
        Me.lblrY.BackColor = System.Drawing.Color.Transparent
        Me.lblrY.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrY.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrY.Location = New System.Drawing.Point(96, 238)
        Me.lblrY.Name = "lblrY"
        Me.lblrY.Size = New System.Drawing.Size(61, 21)
        Me.lblrY.TabIndex = 547
        Me.lblrY.Tag = "12"
        Me.lblrY.Text = "y"
        Me.lblrY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrY_u
        '
        Me.lblrY_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrY_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrY_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrY_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrY_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrY_u.Location = New System.Drawing.Point(207, 238)
        Me.lblrY_u.Name = "lblrY_u"
        Me.lblrY_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrY_u.TabIndex = 546
        Me.lblrY_u.Tag = "12"
        Me.lblrY_u.Text = "m"
        Me.lblrY_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rTv
        '
        Me.rTv.BackColor = System.Drawing.Color.Transparent
        Me.rTv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rTv.ForeColor = System.Drawing.Color.Black
        Me.rTv.Location = New System.Drawing.Point(546, 238)
        Me.rTv.Name = "rTv"
        Me.rTv.Size = New System.Drawing.Size(45, 21)
        Me.rTv.TabIndex = 545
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
        Me.rI.Location = New System.Drawing.Point(546, 218)
        Me.rI.Name = "rI"
        Me.rI.Size = New System.Drawing.Size(45, 21)
        Me.rI.TabIndex = 544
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
        Me.rXkr.Location = New System.Drawing.Point(384, 238)
        Me.rXkr.Name = "rXkr"
        Me.rXkr.Size = New System.Drawing.Size(45, 21)
        Me.rXkr.TabIndex = 543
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
        Me.rAtk.Location = New System.Drawing.Point(384, 218)
        Me.rAtk.Name = "rAtk"
        Me.rAtk.Size = New System.Drawing.Size(45, 21)
        Me.rAtk.TabIndex = 542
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
        Me.rVmax.Location = New System.Drawing.Point(161, 258)
        Me.rVmax.Name = "rVmax"
        Me.rVmax.Size = New System.Drawing.Size(45, 21)
        Me.rVmax.TabIndex = 541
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
        Me.rX.Location = New System.Drawing.Point(161, 218)
        Me.rX.Name = "rX"
        Me.rX.Size = New System.Drawing.Size(45, 21)
        Me.rX.TabIndex = 540
        Me.rX.Tag = "12"
        Me.rX.Text = "0"
        Me.rX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrTV
        '
        Me.lblrTV.BackColor = System.Drawing.Color.Transparent
        Me.lblrTV.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrTV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrTV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblrTV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrTV.Location = New System.Drawing.Point(481, 238)
        Me.lblrTV.Name = "lblrTV"
        Me.lblrTV.Size = New System.Drawing.Size(61, 21)
        Me.lblrTV.TabIndex = 539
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
        Me.lblrI.Location = New System.Drawing.Point(481, 218)
        Me.lblrI.Name = "lblrI"
        Me.lblrI.Size = New System.Drawing.Size(61, 21)
        Me.lblrI.TabIndex = 538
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
        Me.lblrXkr.Location = New System.Drawing.Point(319, 238)
        Me.lblrXkr.Name = "lblrXkr"
        Me.lblrXkr.Size = New System.Drawing.Size(61, 21)
        Me.lblrXkr.TabIndex = 537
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
        Me.lblrXkr_u.Location = New System.Drawing.Point(431, 238)
        Me.lblrXkr_u.Name = "lblrXkr_u"
        Me.lblrXkr_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrXkr_u.TabIndex = 536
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
        Me.lblrAtk.Location = New System.Drawing.Point(319, 218)
        Me.lblrAtk.Name = "lblrAtk"
        Me.lblrAtk.Size = New System.Drawing.Size(61, 21)
        Me.lblrAtk.TabIndex = 535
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
        Me.lblrAtk_u.Location = New System.Drawing.Point(431, 218)
        Me.lblrAtk_u.Name = "lblrAtk_u"
        Me.lblrAtk_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrAtk_u.TabIndex = 534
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
        Me.lblrVmax.Location = New System.Drawing.Point(96, 258)
        Me.lblrVmax.Name = "lblrVmax"
        Me.lblrVmax.Size = New System.Drawing.Size(61, 21)
        Me.lblrVmax.TabIndex = 533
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
        Me.lblrVmax_u.Location = New System.Drawing.Point(207, 258)
        Me.lblrVmax_u.Name = "lblrVmax_u"
        Me.lblrVmax_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrVmax_u.TabIndex = 532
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
        Me.lblrX.Location = New System.Drawing.Point(96, 218)
        Me.lblrX.Name = "lblrX"
        Me.lblrX.Size = New System.Drawing.Size(61, 21)
        Me.lblrX.TabIndex = 531
        Me.lblrX.Tag = "12"
        Me.lblrX.Text = "x"
        Me.lblrX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrX_u
        '
        Me.lblrX_u.BackColor = System.Drawing.Color.Transparent
        Me.lblrX_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblrX_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrX_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblrX_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrX_u.Location = New System.Drawing.Point(207, 218)
        Me.lblrX_u.Name = "lblrX_u"
        Me.lblrX_u.Size = New System.Drawing.Size(39, 21)
        Me.lblrX_u.TabIndex = 530
        Me.lblrX_u.Tag = "12"
        Me.lblrX_u.Text = "m"
        Me.lblrX_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picAire
        '
        Me.picAire.Location = New System.Drawing.Point(185, 34)
        Me.picAire.Name = "picAire"
        Me.picAire.Size = New System.Drawing.Size(330, 181)
        Me.picAire.TabIndex = 529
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
        Me.rLwaab.TabIndex = 528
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
        Me.lblrLwaab.TabIndex = 527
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
        Me.lblrLwaab_u.TabIndex = 526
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
        Me.rLwazu.TabIndex = 525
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
        Me.lblrLwazu.TabIndex = 524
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
        Me.lblrLwazu_u.TabIndex = 523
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
        Me.rVab.TabIndex = 522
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
        Me.rAptab.TabIndex = 521
        Me.rAptab.Tag = "12"
        Me.rAptab.Text = "0"
        Me.rAptab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.rAptzu.TabIndex = 514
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
        Me.rLwa.TabIndex = 513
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
        Me.rVzu.TabIndex = 512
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
        Me.lblrVab.TabIndex = 511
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
        Me.lblrVab_u.TabIndex = 510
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
        Me.lblrAptab.TabIndex = 509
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
        Me.lblrAptab_u.TabIndex = 508
        Me.lblrAptab_u.Tag = "12"
        Me.lblrAptab_u.Text = "Pa"
        Me.lblrAptab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lblrAptzu.TabIndex = 497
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
        Me.lblrAptzu_u.TabIndex = 496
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
        Me.lblrLwa.TabIndex = 495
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
        Me.lblrLwa_u.TabIndex = 494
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
        Me.lblrVzu.TabIndex = 493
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
        Me.lblrVzu_u.TabIndex = 492
        Me.lblrVzu_u.Tag = "12"
        Me.lblrVzu_u.Text = "m³/h"
        Me.lblrVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picKWB)
        Me.spnInicio.Controls.Add(Me.picIR)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Location = New System.Drawing.Point(2, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(720, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picKWB
        '
        Me.picKWB.BackColor = System.Drawing.Color.White
        Me.picKWB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picKWB.Location = New System.Drawing.Point(3, 3)
        Me.picKWB.Name = "picKWB"
        Me.picKWB.Size = New System.Drawing.Size(200, 140)
        Me.picKWB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picKWB.TabIndex = 375
        Me.picKWB.TabStop = False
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
        Me.pnCalculo.Controls.Add(Me.txtATH)
        Me.pnCalculo.Controls.Add(Me.lblAth)
        Me.pnCalculo.Controls.Add(Me.lblAth_u)
        Me.pnCalculo.Controls.Add(Me.lblLWAab)
        Me.pnCalculo.Controls.Add(Me.lblLwaab_u)
        Me.pnCalculo.Controls.Add(Me.txtLWAAB)
        Me.pnCalculo.Controls.Add(Me.txtY)
        Me.pnCalculo.Controls.Add(Me.lblY)
        Me.pnCalculo.Controls.Add(Me.lblY_u)
        Me.pnCalculo.Controls.Add(Me.txtTV)
        Me.pnCalculo.Controls.Add(Me.txtI)
        Me.pnCalculo.Controls.Add(Me.txtXKR)
        Me.pnCalculo.Controls.Add(Me.txtATK)
        Me.pnCalculo.Controls.Add(Me.txtVMAX)
        Me.pnCalculo.Controls.Add(Me.txtX)
        Me.pnCalculo.Controls.Add(Me.lblTv)
        Me.pnCalculo.Controls.Add(Me.lblI)
        Me.pnCalculo.Controls.Add(Me.lblXkr)
        Me.pnCalculo.Controls.Add(Me.lblXkr_u)
        Me.pnCalculo.Controls.Add(Me.lblAtk)
        Me.pnCalculo.Controls.Add(Me.lblAtk_u)
        Me.pnCalculo.Controls.Add(Me.lblVmax)
        Me.pnCalculo.Controls.Add(Me.lblVmax_u)
        Me.pnCalculo.Controls.Add(Me.lblX)
        Me.pnCalculo.Controls.Add(Me.lblX_u)
        Me.pnCalculo.Controls.Add(Me.lblVab)
        Me.pnCalculo.Controls.Add(Me.lblVab_u)
        Me.pnCalculo.Controls.Add(Me.txtVAB)
        Me.pnCalculo.Controls.Add(Me.lblAPTab)
        Me.pnCalculo.Controls.Add(Me.lblAptab_u)
        Me.pnCalculo.Controls.Add(Me.lblAPTzu)
        Me.pnCalculo.Controls.Add(Me.txtAPTAB)
        Me.pnCalculo.Controls.Add(Me.txtAPTZU)
        Me.pnCalculo.Controls.Add(Me.lblAptzu_u)
        Me.pnCalculo.Controls.Add(Me.lblLWAzu)
        Me.pnCalculo.Controls.Add(Me.lblLwazu_u)
        Me.pnCalculo.Controls.Add(Me.txtLWAZU)
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.Controls.Add(Me.txtVZU)
        Me.pnCalculo.donde = belvovia.controles.orientacion.Derecha
        Me.pnCalculo.Location = New System.Drawing.Point(460, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(255, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.Amplio
        Me.pnCalculo.titulo = "Calculos"
        '
        'txtATH
        '
        Me.txtATH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATH.conDecimal = True
        Me.txtATH.conNegativo = False
        Me.txtATH.conTexto = False
        Me.txtATH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATH.ForeColor = System.Drawing.Color.Black
        Me.txtATH.limiteMaximo = 0R
        Me.txtATH.limiteMinimo = 0R
        Me.txtATH.Location = New System.Drawing.Point(138, 219)
        Me.txtATH.Multiline = True
        Me.txtATH.Name = "txtATH"
        Me.txtATH.Size = New System.Drawing.Size(46, 20)
        Me.txtATH.TabIndex = 644
        Me.txtATH.Text = "0"
        Me.txtATH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtATH.valorExcepcion = 0R
        '
        'lblAth
        '
        Me.lblAth.BackColor = System.Drawing.Color.Transparent
        Me.lblAth.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAth.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAth.Location = New System.Drawing.Point(67, 219)
        Me.lblAth.Name = "lblAth"
        Me.lblAth.Size = New System.Drawing.Size(68, 20)
        Me.lblAth.TabIndex = 643
        Me.lblAth.Tag = "12"
        Me.lblAth.Text = "Δt"
        Me.lblAth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAth_u
        '
        Me.lblAth_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAth_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAth_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAth_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAth_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAth_u.Location = New System.Drawing.Point(201, 219)
        Me.lblAth_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblAth_u.Name = "lblAth_u"
        Me.lblAth_u.Size = New System.Drawing.Size(44, 20)
        Me.lblAth_u.TabIndex = 642
        Me.lblAth_u.Tag = "12"
        Me.lblAth_u.Text = "K"
        Me.lblAth_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLWAab
        '
        Me.lblLWAab.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLWAab.Location = New System.Drawing.Point(67, 102)
        Me.lblLWAab.Name = "lblLWAab"
        Me.lblLWAab.Size = New System.Drawing.Size(68, 20)
        Me.lblLWAab.TabIndex = 641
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
        Me.lblLwaab_u.Location = New System.Drawing.Point(201, 102)
        Me.lblLwaab_u.Name = "lblLwaab_u"
        Me.lblLwaab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblLwaab_u.TabIndex = 640
        Me.lblLwaab_u.Tag = "12"
        Me.lblLwaab_u.Text = "dB(A)"
        Me.lblLwaab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLWAAB
        '
        Me.txtLWAAB.BackColor = System.Drawing.Color.White
        Me.txtLWAAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLWAAB.conDecimal = False
        Me.txtLWAAB.conNegativo = False
        Me.txtLWAAB.conTexto = False
        Me.txtLWAAB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAAB.ForeColor = System.Drawing.Color.Black
        Me.txtLWAAB.limiteMaximo = 0R
        Me.txtLWAAB.limiteMinimo = 0R
        Me.txtLWAAB.Location = New System.Drawing.Point(139, 102)
        Me.txtLWAAB.MaxLength = 5
        Me.txtLWAAB.Multiline = True
        Me.txtLWAAB.Name = "txtLWAAB"
        Me.txtLWAAB.Size = New System.Drawing.Size(45, 21)
        Me.txtLWAAB.TabIndex = 639
        Me.txtLWAAB.Tag = ""
        Me.txtLWAAB.Text = "0"
        Me.txtLWAAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLWAAB.valorExcepcion = 0R
        '
        'txtY
        '
        Me.txtY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtY.conDecimal = True
        Me.txtY.conNegativo = False
        Me.txtY.conTexto = False
        Me.txtY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtY.ForeColor = System.Drawing.Color.Black
        Me.txtY.limiteMaximo = 0R
        Me.txtY.limiteMinimo = 0R
        Me.txtY.Location = New System.Drawing.Point(139, 140)
        Me.txtY.Multiline = True
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(45, 21)
        Me.txtY.TabIndex = 638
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
        Me.lblY.Location = New System.Drawing.Point(67, 140)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(68, 20)
        Me.lblY.TabIndex = 637
        Me.lblY.Tag = "12"
        Me.lblY.Text = "y"
        Me.lblY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblY_u
        '
        Me.lblY_u.BackColor = System.Drawing.Color.Transparent
        Me.lblY_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblY_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblY_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblY_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblY_u.Location = New System.Drawing.Point(201, 141)
        Me.lblY_u.Name = "lblY_u"
        Me.lblY_u.Size = New System.Drawing.Size(41, 21)
        Me.lblY_u.TabIndex = 636
        Me.lblY_u.Tag = "12"
        Me.lblY_u.Text = "m"
        Me.lblY_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTV
        '
        Me.txtTV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTV.conDecimal = True
        Me.txtTV.conNegativo = False
        Me.txtTV.conTexto = False
        Me.txtTV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTV.ForeColor = System.Drawing.Color.Black
        Me.txtTV.limiteMaximo = 0R
        Me.txtTV.limiteMinimo = 0R
        Me.txtTV.Location = New System.Drawing.Point(139, 258)
        Me.txtTV.Multiline = True
        Me.txtTV.Name = "txtTV"
        Me.txtTV.Size = New System.Drawing.Size(45, 21)
        Me.txtTV.TabIndex = 635
        Me.txtTV.Text = "0"
        Me.txtTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTV.valorExcepcion = 0R
        '
        'txtI
        '
        Me.txtI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtI.conDecimal = True
        Me.txtI.conNegativo = False
        Me.txtI.conTexto = False
        Me.txtI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtI.ForeColor = System.Drawing.Color.Black
        Me.txtI.limiteMaximo = 0R
        Me.txtI.limiteMinimo = 0R
        Me.txtI.Location = New System.Drawing.Point(139, 239)
        Me.txtI.Multiline = True
        Me.txtI.Name = "txtI"
        Me.txtI.Size = New System.Drawing.Size(45, 21)
        Me.txtI.TabIndex = 634
        Me.txtI.Text = "0"
        Me.txtI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtI.valorExcepcion = 0R
        '
        'txtXKR
        '
        Me.txtXKR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtXKR.conDecimal = True
        Me.txtXKR.conNegativo = False
        Me.txtXKR.conTexto = False
        Me.txtXKR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXKR.ForeColor = System.Drawing.Color.Black
        Me.txtXKR.limiteMaximo = 0R
        Me.txtXKR.limiteMinimo = 0R
        Me.txtXKR.Location = New System.Drawing.Point(139, 197)
        Me.txtXKR.Multiline = True
        Me.txtXKR.Name = "txtXKR"
        Me.txtXKR.Size = New System.Drawing.Size(45, 21)
        Me.txtXKR.TabIndex = 633
        Me.txtXKR.Text = "0"
        Me.txtXKR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtXKR.valorExcepcion = 0R
        '
        'txtATK
        '
        Me.txtATK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATK.conDecimal = True
        Me.txtATK.conNegativo = False
        Me.txtATK.conTexto = False
        Me.txtATK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATK.ForeColor = System.Drawing.Color.Black
        Me.txtATK.limiteMaximo = 0R
        Me.txtATK.limiteMinimo = 0R
        Me.txtATK.Location = New System.Drawing.Point(139, 178)
        Me.txtATK.Multiline = True
        Me.txtATK.Name = "txtATK"
        Me.txtATK.Size = New System.Drawing.Size(45, 21)
        Me.txtATK.TabIndex = 632
        Me.txtATK.Text = "0"
        Me.txtATK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtATK.valorExcepcion = 0R
        '
        'txtVMAX
        '
        Me.txtVMAX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVMAX.conDecimal = True
        Me.txtVMAX.conNegativo = False
        Me.txtVMAX.conTexto = False
        Me.txtVMAX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVMAX.ForeColor = System.Drawing.Color.Black
        Me.txtVMAX.limiteMaximo = 0R
        Me.txtVMAX.limiteMinimo = 0R
        Me.txtVMAX.Location = New System.Drawing.Point(139, 159)
        Me.txtVMAX.Multiline = True
        Me.txtVMAX.Name = "txtVMAX"
        Me.txtVMAX.Size = New System.Drawing.Size(45, 21)
        Me.txtVMAX.TabIndex = 631
        Me.txtVMAX.Text = "0"
        Me.txtVMAX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVMAX.valorExcepcion = 0R
        '
        'txtX
        '
        Me.txtX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtX.conDecimal = True
        Me.txtX.conNegativo = False
        Me.txtX.conTexto = False
        Me.txtX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtX.ForeColor = System.Drawing.Color.Black
        Me.txtX.limiteMaximo = 0R
        Me.txtX.limiteMinimo = 0R
        Me.txtX.Location = New System.Drawing.Point(139, 121)
        Me.txtX.Multiline = True
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(45, 21)
        Me.txtX.TabIndex = 630
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtX.valorExcepcion = 0R
        '
        'lblTv
        '
        Me.lblTv.BackColor = System.Drawing.Color.Transparent
        Me.lblTv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTv.Location = New System.Drawing.Point(67, 258)
        Me.lblTv.Name = "lblTv"
        Me.lblTv.Size = New System.Drawing.Size(68, 20)
        Me.lblTv.TabIndex = 629
        Me.lblTv.Tag = "12"
        Me.lblTv.Text = "TV"
        Me.lblTv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblI
        '
        Me.lblI.BackColor = System.Drawing.Color.Transparent
        Me.lblI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblI.Location = New System.Drawing.Point(67, 239)
        Me.lblI.Name = "lblI"
        Me.lblI.Size = New System.Drawing.Size(68, 20)
        Me.lblI.TabIndex = 628
        Me.lblI.Tag = "12"
        Me.lblI.Text = "I"
        Me.lblI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXkr
        '
        Me.lblXkr.BackColor = System.Drawing.Color.Transparent
        Me.lblXkr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXkr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblXkr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXkr.Location = New System.Drawing.Point(67, 197)
        Me.lblXkr.Name = "lblXkr"
        Me.lblXkr.Size = New System.Drawing.Size(68, 20)
        Me.lblXkr.TabIndex = 627
        Me.lblXkr.Tag = "12"
        Me.lblXkr.Text = "Xkr"
        Me.lblXkr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXkr_u
        '
        Me.lblXkr_u.BackColor = System.Drawing.Color.Transparent
        Me.lblXkr_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXkr_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXkr_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblXkr_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXkr_u.Location = New System.Drawing.Point(201, 197)
        Me.lblXkr_u.Name = "lblXkr_u"
        Me.lblXkr_u.Size = New System.Drawing.Size(41, 21)
        Me.lblXkr_u.TabIndex = 626
        Me.lblXkr_u.Tag = "12"
        Me.lblXkr_u.Text = "m"
        Me.lblXkr_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAtk
        '
        Me.lblAtk.BackColor = System.Drawing.Color.Transparent
        Me.lblAtk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAtk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtk.Location = New System.Drawing.Point(67, 178)
        Me.lblAtk.Name = "lblAtk"
        Me.lblAtk.Size = New System.Drawing.Size(68, 20)
        Me.lblAtk.TabIndex = 625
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
        Me.lblAtk_u.Location = New System.Drawing.Point(201, 178)
        Me.lblAtk_u.Name = "lblAtk_u"
        Me.lblAtk_u.Size = New System.Drawing.Size(41, 21)
        Me.lblAtk_u.TabIndex = 624
        Me.lblAtk_u.Tag = "12"
        Me.lblAtk_u.Text = "K"
        Me.lblAtk_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVmax
        '
        Me.lblVmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmax.Location = New System.Drawing.Point(67, 159)
        Me.lblVmax.Name = "lblVmax"
        Me.lblVmax.Size = New System.Drawing.Size(68, 20)
        Me.lblVmax.TabIndex = 623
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
        Me.lblVmax_u.Location = New System.Drawing.Point(201, 159)
        Me.lblVmax_u.Name = "lblVmax_u"
        Me.lblVmax_u.Size = New System.Drawing.Size(41, 21)
        Me.lblVmax_u.TabIndex = 622
        Me.lblVmax_u.Tag = "12"
        Me.lblVmax_u.Text = "m/s"
        Me.lblVmax_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblX
        '
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX.Location = New System.Drawing.Point(67, 121)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(68, 20)
        Me.lblX.TabIndex = 621
        Me.lblX.Tag = "12"
        Me.lblX.Text = "x"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblX_u
        '
        Me.lblX_u.BackColor = System.Drawing.Color.Transparent
        Me.lblX_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblX_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX_u.Location = New System.Drawing.Point(201, 121)
        Me.lblX_u.Name = "lblX_u"
        Me.lblX_u.Size = New System.Drawing.Size(41, 21)
        Me.lblX_u.TabIndex = 620
        Me.lblX_u.Tag = "12"
        Me.lblX_u.Text = "m"
        Me.lblX_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVab
        '
        Me.lblVab.BackColor = System.Drawing.Color.Transparent
        Me.lblVab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVab.Location = New System.Drawing.Point(67, 26)
        Me.lblVab.Name = "lblVab"
        Me.lblVab.Size = New System.Drawing.Size(68, 20)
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
        Me.lblVab_u.Location = New System.Drawing.Point(201, 26)
        Me.lblVab_u.Name = "lblVab_u"
        Me.lblVab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblVab_u.TabIndex = 452
        Me.lblVab_u.Tag = "12"
        Me.lblVab_u.Text = "m³/h"
        Me.lblVab_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVAB
        '
        Me.txtVAB.BackColor = System.Drawing.Color.White
        Me.txtVAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVAB.conDecimal = False
        Me.txtVAB.conNegativo = False
        Me.txtVAB.conTexto = False
        Me.txtVAB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVAB.ForeColor = System.Drawing.Color.Black
        Me.txtVAB.limiteMaximo = 0R
        Me.txtVAB.limiteMinimo = 0R
        Me.txtVAB.Location = New System.Drawing.Point(139, 26)
        Me.txtVAB.MaxLength = 5
        Me.txtVAB.Multiline = True
        Me.txtVAB.Name = "txtVAB"
        Me.txtVAB.Size = New System.Drawing.Size(45, 21)
        Me.txtVAB.TabIndex = 451
        Me.txtVAB.Tag = ""
        Me.txtVAB.Text = "0"
        Me.txtVAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVAB.valorExcepcion = 0R
        '
        'lblAPTab
        '
        Me.lblAPTab.BackColor = System.Drawing.Color.Transparent
        Me.lblAPTab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPTab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPTab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPTab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAPTab.Location = New System.Drawing.Point(67, 64)
        Me.lblAPTab.Name = "lblAPTab"
        Me.lblAPTab.Size = New System.Drawing.Size(68, 20)
        Me.lblAPTab.TabIndex = 450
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
        Me.lblAptab_u.Location = New System.Drawing.Point(201, 64)
        Me.lblAptab_u.Name = "lblAptab_u"
        Me.lblAptab_u.Size = New System.Drawing.Size(39, 21)
        Me.lblAptab_u.TabIndex = 449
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
        Me.lblAPTzu.Location = New System.Drawing.Point(67, 45)
        Me.lblAPTzu.Name = "lblAPTzu"
        Me.lblAPTzu.Size = New System.Drawing.Size(68, 20)
        Me.lblAPTzu.TabIndex = 420
        Me.lblAPTzu.Tag = "12"
        Me.lblAPTzu.Text = "Δpt (zu)"
        Me.lblAPTzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPTAB
        '
        Me.txtAPTAB.BackColor = System.Drawing.Color.White
        Me.txtAPTAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPTAB.conDecimal = False
        Me.txtAPTAB.conNegativo = False
        Me.txtAPTAB.conTexto = False
        Me.txtAPTAB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPTAB.ForeColor = System.Drawing.Color.Black
        Me.txtAPTAB.limiteMaximo = 0R
        Me.txtAPTAB.limiteMinimo = 0R
        Me.txtAPTAB.Location = New System.Drawing.Point(139, 64)
        Me.txtAPTAB.MaxLength = 5
        Me.txtAPTAB.Multiline = True
        Me.txtAPTAB.Name = "txtAPTAB"
        Me.txtAPTAB.Size = New System.Drawing.Size(45, 21)
        Me.txtAPTAB.TabIndex = 448
        Me.txtAPTAB.Tag = ""
        Me.txtAPTAB.Text = "0"
        Me.txtAPTAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAPTAB.valorExcepcion = 0R
        '
        'txtAPTZU
        '
        Me.txtAPTZU.BackColor = System.Drawing.Color.White
        Me.txtAPTZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPTZU.conDecimal = False
        Me.txtAPTZU.conNegativo = False
        Me.txtAPTZU.conTexto = False
        Me.txtAPTZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPTZU.ForeColor = System.Drawing.Color.Black
        Me.txtAPTZU.limiteMaximo = 0R
        Me.txtAPTZU.limiteMinimo = 0R
        Me.txtAPTZU.Location = New System.Drawing.Point(139, 45)
        Me.txtAPTZU.MaxLength = 5
        Me.txtAPTZU.Multiline = True
        Me.txtAPTZU.Name = "txtAPTZU"
        Me.txtAPTZU.Size = New System.Drawing.Size(45, 21)
        Me.txtAPTZU.TabIndex = 418
        Me.txtAPTZU.Tag = ""
        Me.txtAPTZU.Text = "0"
        Me.txtAPTZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAPTZU.valorExcepcion = 0R
        '
        'lblAptzu_u
        '
        Me.lblAptzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAptzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAptzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptzu_u.Location = New System.Drawing.Point(201, 45)
        Me.lblAptzu_u.Name = "lblAptzu_u"
        Me.lblAptzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblAptzu_u.TabIndex = 419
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
        Me.lblLWAzu.Location = New System.Drawing.Point(67, 83)
        Me.lblLWAzu.Name = "lblLWAzu"
        Me.lblLWAzu.Size = New System.Drawing.Size(68, 20)
        Me.lblLWAzu.TabIndex = 414
        Me.lblLWAzu.Tag = "12"
        Me.lblLWAzu.Text = "Lwa"
        Me.lblLWAzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwazu_u
        '
        Me.lblLwazu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLwazu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwazu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwazu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwazu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwazu_u.Location = New System.Drawing.Point(201, 83)
        Me.lblLwazu_u.Name = "lblLwazu_u"
        Me.lblLwazu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblLwazu_u.TabIndex = 413
        Me.lblLwazu_u.Tag = "12"
        Me.lblLwazu_u.Text = "dB(A)"
        Me.lblLwazu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLWAZU
        '
        Me.txtLWAZU.BackColor = System.Drawing.Color.White
        Me.txtLWAZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLWAZU.conDecimal = False
        Me.txtLWAZU.conNegativo = False
        Me.txtLWAZU.conTexto = False
        Me.txtLWAZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAZU.ForeColor = System.Drawing.Color.Black
        Me.txtLWAZU.limiteMaximo = 0R
        Me.txtLWAZU.limiteMinimo = 0R
        Me.txtLWAZU.Location = New System.Drawing.Point(139, 83)
        Me.txtLWAZU.MaxLength = 5
        Me.txtLWAZU.Multiline = True
        Me.txtLWAZU.Name = "txtLWAZU"
        Me.txtLWAZU.Size = New System.Drawing.Size(45, 21)
        Me.txtLWAZU.TabIndex = 412
        Me.txtLWAZU.Tag = ""
        Me.txtLWAZU.Text = "0"
        Me.txtLWAZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLWAZU.valorExcepcion = 0R
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(67, 7)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(68, 20)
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
        Me.lblVzu_u.Location = New System.Drawing.Point(201, 7)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(39, 21)
        Me.lblVzu_u.TabIndex = 407
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVZU
        '
        Me.txtVZU.BackColor = System.Drawing.Color.White
        Me.txtVZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZU.conDecimal = False
        Me.txtVZU.conNegativo = False
        Me.txtVZU.conTexto = False
        Me.txtVZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU.ForeColor = System.Drawing.Color.Black
        Me.txtVZU.limiteMaximo = 0R
        Me.txtVZU.limiteMinimo = 0R
        Me.txtVZU.Location = New System.Drawing.Point(139, 7)
        Me.txtVZU.MaxLength = 5
        Me.txtVZU.Multiline = True
        Me.txtVZU.Name = "txtVZU"
        Me.txtVZU.Size = New System.Drawing.Size(45, 21)
        Me.txtVZU.TabIndex = 406
        Me.txtVZU.Tag = ""
        Me.txtVZU.Text = "0"
        Me.txtVZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVZU.valorExcepcion = 0R
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.lblTemperatura)
        Me.pnDatos.Controls.Add(Me.cmbTemperatura)
        Me.pnDatos.Controls.Add(Me.cmbLamasPos)
        Me.pnDatos.Controls.Add(Me.lblLama)
        Me.pnDatos.Controls.Add(Me.txtL)
        Me.pnDatos.Controls.Add(Me.Label2)
        Me.pnDatos.Controls.Add(Me.lblL)
        Me.pnDatos.Controls.Add(Me.lblSAKC)
        Me.pnDatos.Controls.Add(Me.lblBocaPosicion)
        Me.pnDatos.Controls.Add(Me.cmbBocaPosicion)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.lblTipo)
        Me.pnDatos.Controls.Add(Me.lblAire)
        Me.pnDatos.Controls.Add(Me.cmbAire)
        Me.pnDatos.donde = belvovia.controles.orientacion.Derecha
        Me.pnDatos.Location = New System.Drawing.Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(255, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.Amplio
        Me.pnDatos.titulo = "Datos"
        '
        'lblTemperatura
        '
        Me.lblTemperatura.AutoEllipsis = True
        Me.lblTemperatura.BackColor = System.Drawing.Color.Transparent
        Me.lblTemperatura.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTemperatura.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperatura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTemperatura.Location = New System.Drawing.Point(37, 92)
        Me.lblTemperatura.Name = "lblTemperatura"
        Me.lblTemperatura.Size = New System.Drawing.Size(88, 18)
        Me.lblTemperatura.TabIndex = 471
        Me.lblTemperatura.Tag = "12"
        Me.lblTemperatura.Text = "Temperatura"
        Me.lblTemperatura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTemperatura
        '
        Me.cmbTemperatura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemperatura.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTemperatura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTemperatura.Location = New System.Drawing.Point(131, 90)
        Me.cmbTemperatura.MaxLength = 4
        Me.cmbTemperatura.Name = "cmbTemperatura"
        Me.cmbTemperatura.Size = New System.Drawing.Size(122, 22)
        Me.cmbTemperatura.TabIndex = 470
        '
        'cmbLamasPos
        '
        Me.cmbLamasPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLamasPos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLamasPos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLamasPos.Location = New System.Drawing.Point(167, 63)
        Me.cmbLamasPos.MaxLength = 4
        Me.cmbLamasPos.Name = "cmbLamasPos"
        Me.cmbLamasPos.Size = New System.Drawing.Size(86, 22)
        Me.cmbLamasPos.TabIndex = 455
        '
        'lblLama
        '
        Me.lblLama.BackColor = System.Drawing.Color.Transparent
        Me.lblLama.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLama.Location = New System.Drawing.Point(31, 65)
        Me.lblLama.Name = "lblLama"
        Me.lblLama.Size = New System.Drawing.Size(135, 18)
        Me.lblLama.TabIndex = 454
        Me.lblLama.Tag = "12"
        Me.lblLama.Text = "Lamas"
        Me.lblLama.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtL.limiteMaximo = 0R
        Me.txtL.limiteMinimo = 0R
        Me.txtL.Location = New System.Drawing.Point(169, 125)
        Me.txtL.MaxLength = 5
        Me.txtL.Multiline = True
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(56, 21)
        Me.txtL.TabIndex = 451
        Me.txtL.Tag = ""
        Me.txtL.Text = "0"
        Me.txtL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtL.valorExcepcion = 0R
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(226, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 21)
        Me.Label2.TabIndex = 453
        Me.Label2.Tag = "12"
        Me.Label2.Text = "mm"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL
        '
        Me.lblL.BackColor = System.Drawing.Color.Transparent
        Me.lblL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblL.Location = New System.Drawing.Point(31, 125)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(134, 18)
        Me.lblL.TabIndex = 452
        Me.lblL.Tag = "12"
        Me.lblL.Text = "L"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSAKC
        '
        Me.lblSAKC.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSAKC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSAKC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAKC.ForeColor = System.Drawing.Color.White
        Me.lblSAKC.Location = New System.Drawing.Point(39, 169)
        Me.lblSAKC.Name = "lblSAKC"
        Me.lblSAKC.Size = New System.Drawing.Size(141, 18)
        Me.lblSAKC.TabIndex = 432
        Me.lblSAKC.Tag = "12"
        Me.lblSAKC.Text = "ASK"
        Me.lblSAKC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBocaPosicion
        '
        Me.lblBocaPosicion.BackColor = System.Drawing.Color.Transparent
        Me.lblBocaPosicion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBocaPosicion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBocaPosicion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBocaPosicion.Location = New System.Drawing.Point(37, 192)
        Me.lblBocaPosicion.Name = "lblBocaPosicion"
        Me.lblBocaPosicion.Size = New System.Drawing.Size(131, 18)
        Me.lblBocaPosicion.TabIndex = 427
        Me.lblBocaPosicion.Tag = "12"
        Me.lblBocaPosicion.Text = "Boca"
        Me.lblBocaPosicion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbBocaPosicion
        '
        Me.cmbBocaPosicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBocaPosicion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBocaPosicion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBocaPosicion.Location = New System.Drawing.Point(175, 190)
        Me.cmbBocaPosicion.MaxLength = 4
        Me.cmbBocaPosicion.Name = "cmbBocaPosicion"
        Me.cmbBocaPosicion.Size = New System.Drawing.Size(72, 22)
        Me.cmbBocaPosicion.TabIndex = 426
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTipo.Items.AddRange(New Object() {"0", "0"})
        Me.cmbTipo.Location = New System.Drawing.Point(166, 9)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(87, 22)
        Me.cmbTipo.TabIndex = 421
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(31, 11)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(135, 18)
        Me.lblTipo.TabIndex = 422
        Me.lblTipo.Tag = "12"
        Me.lblTipo.Text = "Tipo"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAire
        '
        Me.lblAire.BackColor = System.Drawing.Color.Transparent
        Me.lblAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAire.Location = New System.Drawing.Point(31, 39)
        Me.lblAire.Name = "lblAire"
        Me.lblAire.Size = New System.Drawing.Size(135, 18)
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
        Me.cmbAire.Location = New System.Drawing.Point(166, 37)
        Me.cmbAire.MaxLength = 4
        Me.cmbAire.Name = "cmbAire"
        Me.cmbAire.Size = New System.Drawing.Size(87, 22)
        Me.cmbAire.TabIndex = 419
        '
        'lblBIMPlenum
        '
        Me.lblBIMPlenum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBIMPlenum.BackColor = System.Drawing.Color.Transparent
        Me.lblBIMPlenum.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBIMPlenum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBIMPlenum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBIMPlenum.Location = New System.Drawing.Point(338, 0)
        Me.lblBIMPlenum.Name = "lblBIMPlenum"
        Me.lblBIMPlenum.Size = New System.Drawing.Size(382, 18)
        Me.lblBIMPlenum.TabIndex = 431
        Me.lblBIMPlenum.Tag = "12"
        Me.lblBIMPlenum.Text = "Valores de cálculo solo para plenum de conexión estándar"
        Me.lblBIMPlenum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBIMPlenum.Visible = False
        '
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.White
        Me.Botonera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = System.Drawing.Color.White
        Me.Botonera.Location = New System.Drawing.Point(0, 0)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(410, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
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
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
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
        Me.dgModels.Size = New System.Drawing.Size(723, 259)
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
        Me.tsMenu.Location = New System.Drawing.Point(350, 0)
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
        'frmKWBx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(723, 612)
        Me.Name = "frmKWBx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnResultado.ResumeLayout(False)
        CType(Me.picAire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picKWB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
