Partial Class frmMWSK
    Inherits controles.frmBaseA

    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tsPB As ToolStripProgressBar
    Friend WithEvents msjTotal As ToolStripLabel
    Friend WithEvents tsInfo As ToolStripButton
    Friend WithEvents s1 As ToolStripSeparator
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents tsCalculo As ToolStripButton
    Friend WithEvents tsReset As ToolStripButton
    Friend WithEvents s2 As ToolStripSeparator
    Friend WithEvents tsFiltroSi As ToolStripButton
    Friend WithEvents msjFiltro As ToolStripLabel
    Friend WithEvents tsFiltroNo As ToolStripButton
    Friend WithEvents s3 As ToolStripSeparator
    Friend WithEvents tsProyecto As ToolStripButton
    Friend WithEvents tsFicha As ToolStripButton
    Friend WithEvents tsAlmacen As ToolStripButton
    Friend WithEvents tsDocumentos As ToolStripButton
    Friend WithEvents s4 As ToolStripSeparator
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents spcGrande As SplitContainer
    Friend WithEvents spnInicio As Panel
    Friend WithEvents pnDatos As controles.miPanelTitulo
    Friend WithEvents picSD As PictureBox
    Friend WithEvents spnImg As Panel
    Friend WithEvents visorHtml As WebBrowser
    Friend WithEvents Botonera As controles.miVector
    Friend WithEvents dgModels As controles.miDGW
    Friend WithEvents pnChkCelda As Panel
    Friend WithEvents chk200 As CheckBox
    Friend WithEvents chk100 As CheckBox
    Friend WithEvents cmbEjecucion As CheckedListBox
    Friend WithEvents chkAero As CheckBox
    Friend WithEvents cmbL As controles.FlatComboBox
    Friend WithEvents lblL As Label
    Friend WithEvents lblH As Label
    Friend WithEvents lblB As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lstB As ListBox
    Friend WithEvents lstL As ListBox
    Friend WithEvents lstH As ListBox
    Friend WithEvents lblSalto As Label
    Friend WithEvents cmbSalto As controles.FlatComboBox
    Friend WithEvents lblTamCelda As Label
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents pnCalculo As controles.miPanelTitulo
    Friend WithEvents pnRI As controles.miPanelRayas
    Friend WithEvents lblRI As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtDBI As Label
    Friend WithEvents txtDBAI As Label
    Friend WithEvents txtPOI As controles.mCaja
    Friend WithEvents txt8000i As controles.mCaja
    Friend WithEvents txt4000i As controles.mCaja
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsSD = New System.Windows.Forms.ToolStripButton()
        Me.lblMarco = New System.Windows.Forms.Label()
        Me.cmbMarco = New belvovia.controles.FlatComboBox()
        Me.lblTamCelda = New System.Windows.Forms.Label()
        Me.pnChkCelda = New System.Windows.Forms.Panel()
        Me.chk100 = New System.Windows.Forms.CheckBox()
        Me.chk200 = New System.Windows.Forms.CheckBox()
        Me.chkAero = New System.Windows.Forms.CheckBox()
        Me.lblSalto = New System.Windows.Forms.Label()
        Me.cmbSalto = New belvovia.controles.FlatComboBox()
        Me.lblEjecucion = New System.Windows.Forms.Label()
        Me.cmbEjecucion = New System.Windows.Forms.CheckedListBox()
        Me.lblNBS = New System.Windows.Forms.Label()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMWSK))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsStop = New System.Windows.Forms.ToolStripButton()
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
        Me.tsProyecto = New System.Windows.Forms.ToolStripButton()
        Me.tsFicha = New System.Windows.Forms.ToolStripButton()
        Me.tsAlmacen = New System.Windows.Forms.ToolStripButton()
        Me.tsDocumentos = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picK = New System.Windows.Forms.PictureBox()
        Me.picSD = New System.Windows.Forms.PictureBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.pnVars = New System.Windows.Forms.Panel()
        Me.lblVs = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblLwa_u = New System.Windows.Forms.Label()
        Me.lblLWA = New System.Windows.Forms.Label()
        Me.txtVc = New belvovia.controles.mCaja()
        Me.lblApt_u = New System.Windows.Forms.Label()
        Me.txtVs = New belvovia.controles.mCaja()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.txtVzu = New belvovia.controles.mCaja()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtApt = New belvovia.controles.mCaja()
        Me.lblVc = New System.Windows.Forms.Label()
        Me.txtLwa = New belvovia.controles.mCaja()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCalculo = New System.Windows.Forms.Label()
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.pnAT = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblAT = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txt8000AT = New belvovia.controles.mCaja()
        Me.txt4000AT = New belvovia.controles.mCaja()
        Me.txt2000AT = New belvovia.controles.mCaja()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txt1000AT = New belvovia.controles.mCaja()
        Me.txt500AT = New belvovia.controles.mCaja()
        Me.txt250AT = New belvovia.controles.mCaja()
        Me.txt125AT = New belvovia.controles.mCaja()
        Me.txt63AT = New belvovia.controles.mCaja()
        Me.pnRI = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblBuscado = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPOI = New belvovia.controles.mCaja()
        Me.lblRI = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt8000i = New belvovia.controles.mCaja()
        Me.txtDBI = New System.Windows.Forms.Label()
        Me.txt4000i = New belvovia.controles.mCaja()
        Me.txtDBAI = New System.Windows.Forms.Label()
        Me.txt2000i = New belvovia.controles.mCaja()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt1000i = New belvovia.controles.mCaja()
        Me.txt500i = New belvovia.controles.mCaja()
        Me.txt250i = New belvovia.controles.mCaja()
        Me.txt125i = New belvovia.controles.mCaja()
        Me.txt63i = New belvovia.controles.mCaja()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.txtH = New belvovia.controles.mCaja()
        Me.txtB = New belvovia.controles.mCaja()
        Me.lblBarniz = New System.Windows.Forms.Label()
        Me.cmbBarniz = New belvovia.controles.FlatComboBox()
        Me.lblMaterial = New System.Windows.Forms.Label()
        Me.cmbMaterial = New belvovia.controles.FlatComboBox()
        Me.cmbL = New belvovia.controles.FlatComboBox()
        Me.lstL = New System.Windows.Forms.ListBox()
        Me.lstH = New System.Windows.Forms.ListBox()
        Me.lstB = New System.Windows.Forms.ListBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.cmbTipo = New belvovia.controles.FlatComboBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.lblB = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.pnRayas = New belvovia.controles.miPanelRayas(Me.components)
        Me.pnVars_r = New System.Windows.Forms.Panel()
        Me.lblVZU_r = New System.Windows.Forms.Label()
        Me.txtVZU_r = New System.Windows.Forms.Label()
        Me.txtVs_r = New System.Windows.Forms.Label()
        Me.lblVstirn_r = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtVk_r = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtAPT_r = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtLwa_r = New System.Windows.Forms.Label()
        Me.lblRI_r = New System.Windows.Forms.Label()
        Me.pnRuidos = New System.Windows.Forms.Panel()
        Me.dgRuidos = New belvovia.controles.miDGW()
        Me.txtK_r = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtS_r = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtL_r = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtH_r = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtB_r = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
        Me.dgModels = New belvovia.controles.miDGW()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcGrande.Panel1.SuspendLayout()
        Me.spcGrande.Panel2.SuspendLayout()
        Me.spcGrande.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        CType(Me.picK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        Me.pnVars.SuspendLayout()
        Me.pnAT.SuspendLayout()
        Me.pnRI.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.spnResultado.SuspendLayout()
        Me.pnRayas.SuspendLayout()
        Me.pnVars_r.SuspendLayout()
        Me.pnRuidos.SuspendLayout()
        CType(Me.dgRuidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Size = New System.Drawing.Size(989, 574)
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
        Me.miTitulo.Text = "MWS / MWK"
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStop, Me.tsPB, Me.msjTotal, Me.tsInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsProyecto, Me.tsFicha, Me.tsSD, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(649, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(340, 31)
        Me.tsMenu.TabIndex = 386
        '
        'tsStop
        '
        Me.tsStop.BackColor = System.Drawing.Color.Red
        Me.tsStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsStop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsStop.ForeColor = System.Drawing.Color.White
        Me.tsStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsStop.Name = "tsStop"
        Me.tsStop.Size = New System.Drawing.Size(71, 28)
        Me.tsStop.Text = "  S T O P  "
        Me.tsStop.Visible = False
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
        Me.tsReset.Image = CType(resources.GetObject("tsReset.Image"), System.Drawing.Image)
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
        Me.tsFiltroSi.Image = CType(resources.GetObject("tsFiltroSi.Image"), System.Drawing.Image)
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
        Me.tsFiltroNo.Image = CType(resources.GetObject("tsFiltroNo.Image"), System.Drawing.Image)
        Me.tsFiltroNo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFiltroNo.Name = "tsFiltroNo"
        Me.tsFiltroNo.Size = New System.Drawing.Size(28, 28)
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(6, 31)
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
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.spcGrande.Size = New System.Drawing.Size(989, 574)
        Me.spcGrande.SplitterDistance = 372
        Me.spcGrande.TabIndex = 2
        '
        'spnInicio
        '
        Me.spnInicio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picK)
        Me.spnInicio.Controls.Add(Me.picSD)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(982, 350)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Anfangsdaten"
        '
        'picK
        '
        Me.picK.BackColor = System.Drawing.Color.White
        Me.picK.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picK.Location = New System.Drawing.Point(3, 144)
        Me.picK.Name = "picK"
        Me.picK.Size = New System.Drawing.Size(200, 140)
        Me.picK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picK.TabIndex = 379
        Me.picK.TabStop = False
        '
        'picSD
        '
        Me.picSD.BackColor = System.Drawing.Color.White
        Me.picSD.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSD.Location = New System.Drawing.Point(3, 4)
        Me.picSD.Name = "picSD"
        Me.picSD.Size = New System.Drawing.Size(200, 140)
        Me.picSD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picSD.TabIndex = 375
        Me.picSD.TabStop = False
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.pnVars)
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.pnCalculo.Controls.Add(Me.pnAT)
        Me.pnCalculo.Controls.Add(Me.pnRI)
        Me.pnCalculo.donde = belvovia.controles.orientacion.Arriba
        Me.pnCalculo.Location = New System.Drawing.Point(462, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(511, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.Mediano
        Me.pnCalculo.titulo = "Berechnungsparameter"
        '
        'pnVars
        '
        Me.pnVars.Controls.Add(Me.lblVs)
        Me.pnVars.Controls.Add(Me.lblVzu_u)
        Me.pnVars.Controls.Add(Me.lblVzu)
        Me.pnVars.Controls.Add(Me.lblLwa_u)
        Me.pnVars.Controls.Add(Me.lblLWA)
        Me.pnVars.Controls.Add(Me.txtVc)
        Me.pnVars.Controls.Add(Me.lblApt_u)
        Me.pnVars.Controls.Add(Me.txtVs)
        Me.pnVars.Controls.Add(Me.lblApt)
        Me.pnVars.Controls.Add(Me.txtVzu)
        Me.pnVars.Controls.Add(Me.Label4)
        Me.pnVars.Controls.Add(Me.txtApt)
        Me.pnVars.Controls.Add(Me.lblVc)
        Me.pnVars.Controls.Add(Me.txtLwa)
        Me.pnVars.Controls.Add(Me.Label9)
        Me.pnVars.Location = New System.Drawing.Point(37, 29)
        Me.pnVars.Name = "pnVars"
        Me.pnVars.Size = New System.Drawing.Size(450, 100)
        Me.pnVars.TabIndex = 620
        '
        'lblVs
        '
        Me.lblVs.BackColor = System.Drawing.Color.Transparent
        Me.lblVs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVs.Location = New System.Drawing.Point(3, 20)
        Me.lblVs.Name = "lblVs"
        Me.lblVs.Size = New System.Drawing.Size(83, 20)
        Me.lblVs.TabIndex = 613
        Me.lblVs.Tag = "12"
        Me.lblVs.Text = "Vs"
        Me.lblVs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu_u
        '
        Me.lblVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu_u.Location = New System.Drawing.Point(179, 1)
        Me.lblVzu_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(42, 20)
        Me.lblVzu_u.TabIndex = 407
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(3, 1)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(83, 20)
        Me.lblVzu.TabIndex = 408
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "Vzu"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwa_u
        '
        Me.lblLwa_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwa_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa_u.Location = New System.Drawing.Point(179, 77)
        Me.lblLwa_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLwa_u.Name = "lblLwa_u"
        Me.lblLwa_u.Size = New System.Drawing.Size(42, 20)
        Me.lblLwa_u.TabIndex = 413
        Me.lblLwa_u.Tag = "12"
        Me.lblLwa_u.Text = "dB(A)"
        Me.lblLwa_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLWA
        '
        Me.lblLWA.BackColor = System.Drawing.Color.Transparent
        Me.lblLWA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLWA.Location = New System.Drawing.Point(3, 77)
        Me.lblLWA.Name = "lblLWA"
        Me.lblLWA.Size = New System.Drawing.Size(83, 20)
        Me.lblLWA.TabIndex = 414
        Me.lblLWA.Tag = "12"
        Me.lblLWA.Text = "Lwa"
        Me.lblLWA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVc
        '
        Me.txtVc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVc.conDecimal = False
        Me.txtVc.conNegativo = False
        Me.txtVc.conTexto = False
        Me.txtVc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVc.ForeColor = System.Drawing.Color.Black
        Me.txtVc.limiteMaximo = 0.0R
        Me.txtVc.limiteMinimo = 0.0R
        Me.txtVc.Location = New System.Drawing.Point(91, 39)
        Me.txtVc.Multiline = True
        Me.txtVc.Name = "txtVc"
        Me.txtVc.Size = New System.Drawing.Size(85, 20)
        Me.txtVc.TabIndex = 615
        Me.txtVc.Text = "0"
        Me.txtVc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVc.valorExcepcion = 0.0R
        '
        'lblApt_u
        '
        Me.lblApt_u.BackColor = System.Drawing.Color.Transparent
        Me.lblApt_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblApt_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt_u.Location = New System.Drawing.Point(179, 58)
        Me.lblApt_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblApt_u.Name = "lblApt_u"
        Me.lblApt_u.Size = New System.Drawing.Size(42, 20)
        Me.lblApt_u.TabIndex = 419
        Me.lblApt_u.Tag = "12"
        Me.lblApt_u.Text = "Pa"
        Me.lblApt_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVs
        '
        Me.txtVs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVs.conDecimal = False
        Me.txtVs.conNegativo = False
        Me.txtVs.conTexto = False
        Me.txtVs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVs.ForeColor = System.Drawing.Color.Black
        Me.txtVs.limiteMaximo = 0.0R
        Me.txtVs.limiteMinimo = 0.0R
        Me.txtVs.Location = New System.Drawing.Point(91, 20)
        Me.txtVs.Multiline = True
        Me.txtVs.Name = "txtVs"
        Me.txtVs.Size = New System.Drawing.Size(85, 20)
        Me.txtVs.TabIndex = 614
        Me.txtVs.Text = "0"
        Me.txtVs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVs.valorExcepcion = 0.0R
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(3, 58)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(83, 20)
        Me.lblApt.TabIndex = 420
        Me.lblApt.Tag = "12"
        Me.lblApt.Text = "Δpt"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVzu
        '
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.conDecimal = False
        Me.txtVzu.conNegativo = False
        Me.txtVzu.conTexto = False
        Me.txtVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.Black
        Me.txtVzu.limiteMaximo = 0.0R
        Me.txtVzu.limiteMinimo = 0.0R
        Me.txtVzu.Location = New System.Drawing.Point(91, 1)
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(85, 20)
        Me.txtVzu.TabIndex = 467
        Me.txtVzu.Text = "0"
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0.0R
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(179, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 20)
        Me.Label4.TabIndex = 612
        Me.Label4.Tag = "12"
        Me.Label4.Text = "m/s"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApt
        '
        Me.txtApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApt.conDecimal = False
        Me.txtApt.conNegativo = False
        Me.txtApt.conTexto = False
        Me.txtApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = System.Drawing.Color.Black
        Me.txtApt.limiteMaximo = 0.0R
        Me.txtApt.limiteMinimo = 0.0R
        Me.txtApt.Location = New System.Drawing.Point(91, 58)
        Me.txtApt.Multiline = True
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(85, 20)
        Me.txtApt.TabIndex = 468
        Me.txtApt.Text = "0"
        Me.txtApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtApt.valorExcepcion = 0.0R
        '
        'lblVc
        '
        Me.lblVc.BackColor = System.Drawing.Color.Transparent
        Me.lblVc.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVc.Location = New System.Drawing.Point(3, 39)
        Me.lblVc.Name = "lblVc"
        Me.lblVc.Size = New System.Drawing.Size(83, 20)
        Me.lblVc.TabIndex = 611
        Me.lblVc.Tag = "12"
        Me.lblVc.Text = "Vk"
        Me.lblVc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwa
        '
        Me.txtLwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwa.conDecimal = False
        Me.txtLwa.conNegativo = False
        Me.txtLwa.conTexto = False
        Me.txtLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwa.ForeColor = System.Drawing.Color.Black
        Me.txtLwa.limiteMaximo = 0.0R
        Me.txtLwa.limiteMinimo = 0.0R
        Me.txtLwa.Location = New System.Drawing.Point(91, 77)
        Me.txtLwa.Multiline = True
        Me.txtLwa.Name = "txtLwa"
        Me.txtLwa.Size = New System.Drawing.Size(85, 20)
        Me.txtLwa.TabIndex = 469
        Me.txtLwa.Text = "0"
        Me.txtLwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLwa.valorExcepcion = 0.0R
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(179, 39)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 20)
        Me.Label9.TabIndex = 610
        Me.Label9.Tag = "12"
        Me.Label9.Text = "m/s"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = System.Drawing.Color.Transparent
        Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCalculo.Location = New System.Drawing.Point(39, 7)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Size = New System.Drawing.Size(83, 20)
        Me.lblCalculo.TabIndex = 618
        Me.lblCalculo.Tag = "12"
        Me.lblCalculo.Text = "Calculo"
        Me.lblCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalculo
        '
        Me.cmbCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCalculo.Location = New System.Drawing.Point(127, 5)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(233, 22)
        Me.cmbCalculo.TabIndex = 619
        '
        'pnAT
        '
        Me.pnAT.BackColor = System.Drawing.Color.White
        Me.pnAT.borde = True
        Me.pnAT.colorBelvovia = True
        Me.pnAT.Controls.Add(Me.Label37)
        Me.pnAT.Controls.Add(Me.lblAT)
        Me.pnAT.Controls.Add(Me.Label24)
        Me.pnAT.Controls.Add(Me.Label25)
        Me.pnAT.Controls.Add(Me.Label26)
        Me.pnAT.Controls.Add(Me.Label28)
        Me.pnAT.Controls.Add(Me.Label30)
        Me.pnAT.Controls.Add(Me.Label31)
        Me.pnAT.Controls.Add(Me.Label32)
        Me.pnAT.Controls.Add(Me.Label33)
        Me.pnAT.Controls.Add(Me.txt8000AT)
        Me.pnAT.Controls.Add(Me.txt4000AT)
        Me.pnAT.Controls.Add(Me.txt2000AT)
        Me.pnAT.Controls.Add(Me.Label34)
        Me.pnAT.Controls.Add(Me.txt1000AT)
        Me.pnAT.Controls.Add(Me.txt500AT)
        Me.pnAT.Controls.Add(Me.txt250AT)
        Me.pnAT.Controls.Add(Me.txt125AT)
        Me.pnAT.Controls.Add(Me.txt63AT)
        Me.pnAT.donde = belvovia.controles.orientacion.Izquierda
        Me.pnAT.lin = 3
        Me.pnAT.Location = New System.Drawing.Point(93, 203)
        Me.pnAT.Name = "pnAT"
        Me.pnAT.Size = New System.Drawing.Size(394, 74)
        Me.pnAT.TabIndex = 617
        Me.pnAT.tamano = belvovia.controles.tamano.Pequeño
        Me.pnAT.titulo = ""
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label37.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label37.Location = New System.Drawing.Point(4, 47)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(23, 14)
        Me.Label37.TabIndex = 399
        Me.Label37.Tag = "12"
        Me.Label37.Text = "dB"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAT
        '
        Me.lblAT.BackColor = System.Drawing.Color.Transparent
        Me.lblAT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAT.Location = New System.Drawing.Point(3, 2)
        Me.lblAT.Name = "lblAT"
        Me.lblAT.Size = New System.Drawing.Size(313, 14)
        Me.lblAT.TabIndex = 398
        Me.lblAT.Tag = "12"
        Me.lblAT.Text = "Einfügungsdämpfung"
        Me.lblAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(56, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 21)
        Me.Label24.TabIndex = 338
        Me.Label24.Tag = "12"
        Me.Label24.Text = "125"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(125, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 21)
        Me.Label25.TabIndex = 339
        Me.Label25.Tag = "12"
        Me.Label25.Text = "500"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(85, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 24)
        Me.Label26.TabIndex = 337
        Me.Label26.Tag = "12"
        Me.Label26.Text = "250"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(237, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 21)
        Me.Label28.TabIndex = 345
        Me.Label28.Tag = "12"
        Me.Label28.Text = "8k"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(210, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(30, 21)
        Me.Label30.TabIndex = 344
        Me.Label30.Tag = "12"
        Me.Label30.Text = "4k"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(181, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(30, 21)
        Me.Label31.TabIndex = 341
        Me.Label31.Tag = "12"
        Me.Label31.Text = "2k"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(153, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(30, 21)
        Me.Label32.TabIndex = 340
        Me.Label32.Tag = "12"
        Me.Label32.Text = "1k"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(27, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(30, 21)
        Me.Label33.TabIndex = 336
        Me.Label33.Tag = "12"
        Me.Label33.Text = "63"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000AT
        '
        Me.txt8000AT.BackColor = System.Drawing.Color.White
        Me.txt8000AT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000AT.conDecimal = False
        Me.txt8000AT.conNegativo = False
        Me.txt8000AT.conTexto = False
        Me.txt8000AT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000AT.ForeColor = System.Drawing.Color.Black
        Me.txt8000AT.limiteMaximo = 0.0R
        Me.txt8000AT.limiteMinimo = 0.0R
        Me.txt8000AT.Location = New System.Drawing.Point(237, 45)
        Me.txt8000AT.MaxLength = 2
        Me.txt8000AT.Multiline = True
        Me.txt8000AT.Name = "txt8000AT"
        Me.txt8000AT.Size = New System.Drawing.Size(30, 22)
        Me.txt8000AT.TabIndex = 343
        Me.txt8000AT.Tag = ""
        Me.txt8000AT.Text = "0"
        Me.txt8000AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt8000AT.valorExcepcion = 0.0R
        '
        'txt4000AT
        '
        Me.txt4000AT.BackColor = System.Drawing.Color.White
        Me.txt4000AT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000AT.conDecimal = False
        Me.txt4000AT.conNegativo = False
        Me.txt4000AT.conTexto = False
        Me.txt4000AT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000AT.ForeColor = System.Drawing.Color.Black
        Me.txt4000AT.limiteMaximo = 0.0R
        Me.txt4000AT.limiteMinimo = 0.0R
        Me.txt4000AT.Location = New System.Drawing.Point(210, 45)
        Me.txt4000AT.MaxLength = 2
        Me.txt4000AT.Multiline = True
        Me.txt4000AT.Name = "txt4000AT"
        Me.txt4000AT.Size = New System.Drawing.Size(30, 22)
        Me.txt4000AT.TabIndex = 342
        Me.txt4000AT.Tag = ""
        Me.txt4000AT.Text = "0"
        Me.txt4000AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt4000AT.valorExcepcion = 0.0R
        '
        'txt2000AT
        '
        Me.txt2000AT.BackColor = System.Drawing.Color.White
        Me.txt2000AT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000AT.conDecimal = False
        Me.txt2000AT.conNegativo = False
        Me.txt2000AT.conTexto = False
        Me.txt2000AT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000AT.ForeColor = System.Drawing.Color.Black
        Me.txt2000AT.limiteMaximo = 0.0R
        Me.txt2000AT.limiteMinimo = 0.0R
        Me.txt2000AT.Location = New System.Drawing.Point(181, 45)
        Me.txt2000AT.MaxLength = 2
        Me.txt2000AT.Multiline = True
        Me.txt2000AT.Name = "txt2000AT"
        Me.txt2000AT.Size = New System.Drawing.Size(30, 22)
        Me.txt2000AT.TabIndex = 335
        Me.txt2000AT.Tag = ""
        Me.txt2000AT.Text = "0"
        Me.txt2000AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt2000AT.valorExcepcion = 0.0R
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label34.Location = New System.Drawing.Point(4, 28)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(23, 14)
        Me.Label34.TabIndex = 363
        Me.Label34.Tag = ""
        Me.Label34.Text = "Hz"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000AT
        '
        Me.txt1000AT.BackColor = System.Drawing.Color.White
        Me.txt1000AT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000AT.conDecimal = False
        Me.txt1000AT.conNegativo = False
        Me.txt1000AT.conTexto = False
        Me.txt1000AT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000AT.ForeColor = System.Drawing.Color.Black
        Me.txt1000AT.limiteMaximo = 0.0R
        Me.txt1000AT.limiteMinimo = 0.0R
        Me.txt1000AT.Location = New System.Drawing.Point(153, 45)
        Me.txt1000AT.MaxLength = 2
        Me.txt1000AT.Multiline = True
        Me.txt1000AT.Name = "txt1000AT"
        Me.txt1000AT.Size = New System.Drawing.Size(30, 22)
        Me.txt1000AT.TabIndex = 334
        Me.txt1000AT.Tag = ""
        Me.txt1000AT.Text = "0"
        Me.txt1000AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt1000AT.valorExcepcion = 0.0R
        '
        'txt500AT
        '
        Me.txt500AT.BackColor = System.Drawing.Color.White
        Me.txt500AT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500AT.conDecimal = False
        Me.txt500AT.conNegativo = False
        Me.txt500AT.conTexto = False
        Me.txt500AT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500AT.ForeColor = System.Drawing.Color.Black
        Me.txt500AT.limiteMaximo = 0.0R
        Me.txt500AT.limiteMinimo = 0.0R
        Me.txt500AT.Location = New System.Drawing.Point(125, 45)
        Me.txt500AT.MaxLength = 2
        Me.txt500AT.Multiline = True
        Me.txt500AT.Name = "txt500AT"
        Me.txt500AT.Size = New System.Drawing.Size(30, 22)
        Me.txt500AT.TabIndex = 333
        Me.txt500AT.Tag = ""
        Me.txt500AT.Text = "0"
        Me.txt500AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt500AT.valorExcepcion = 0.0R
        '
        'txt250AT
        '
        Me.txt250AT.BackColor = System.Drawing.Color.White
        Me.txt250AT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250AT.conDecimal = False
        Me.txt250AT.conNegativo = False
        Me.txt250AT.conTexto = False
        Me.txt250AT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250AT.ForeColor = System.Drawing.Color.Black
        Me.txt250AT.limiteMaximo = 0.0R
        Me.txt250AT.limiteMinimo = 0.0R
        Me.txt250AT.Location = New System.Drawing.Point(85, 45)
        Me.txt250AT.MaxLength = 2
        Me.txt250AT.Multiline = True
        Me.txt250AT.Name = "txt250AT"
        Me.txt250AT.Size = New System.Drawing.Size(41, 23)
        Me.txt250AT.TabIndex = 331
        Me.txt250AT.Tag = ""
        Me.txt250AT.Text = "0"
        Me.txt250AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt250AT.valorExcepcion = 0.0R
        '
        'txt125AT
        '
        Me.txt125AT.BackColor = System.Drawing.Color.White
        Me.txt125AT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125AT.conDecimal = False
        Me.txt125AT.conNegativo = False
        Me.txt125AT.conTexto = False
        Me.txt125AT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125AT.ForeColor = System.Drawing.Color.Black
        Me.txt125AT.limiteMaximo = 0.0R
        Me.txt125AT.limiteMinimo = 0.0R
        Me.txt125AT.Location = New System.Drawing.Point(56, 45)
        Me.txt125AT.MaxLength = 2
        Me.txt125AT.Multiline = True
        Me.txt125AT.Name = "txt125AT"
        Me.txt125AT.Size = New System.Drawing.Size(30, 22)
        Me.txt125AT.TabIndex = 330
        Me.txt125AT.Tag = ""
        Me.txt125AT.Text = "0"
        Me.txt125AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt125AT.valorExcepcion = 0.0R
        '
        'txt63AT
        '
        Me.txt63AT.BackColor = System.Drawing.Color.White
        Me.txt63AT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63AT.conDecimal = False
        Me.txt63AT.conNegativo = False
        Me.txt63AT.conTexto = False
        Me.txt63AT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63AT.ForeColor = System.Drawing.Color.Black
        Me.txt63AT.limiteMaximo = 0.0R
        Me.txt63AT.limiteMinimo = 0.0R
        Me.txt63AT.Location = New System.Drawing.Point(27, 45)
        Me.txt63AT.MaxLength = 2
        Me.txt63AT.Multiline = True
        Me.txt63AT.Name = "txt63AT"
        Me.txt63AT.Size = New System.Drawing.Size(30, 22)
        Me.txt63AT.TabIndex = 332
        Me.txt63AT.Tag = ""
        Me.txt63AT.Text = "0"
        Me.txt63AT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt63AT.valorExcepcion = 0.0R
        '
        'pnRI
        '
        Me.pnRI.BackColor = System.Drawing.Color.White
        Me.pnRI.borde = True
        Me.pnRI.colorBelvovia = True
        Me.pnRI.Controls.Add(Me.Label38)
        Me.pnRI.Controls.Add(Me.lblBuscado)
        Me.pnRI.Controls.Add(Me.Label10)
        Me.pnRI.Controls.Add(Me.txtPOI)
        Me.pnRI.Controls.Add(Me.lblRI)
        Me.pnRI.Controls.Add(Me.Label11)
        Me.pnRI.Controls.Add(Me.Label13)
        Me.pnRI.Controls.Add(Me.Label14)
        Me.pnRI.Controls.Add(Me.Label15)
        Me.pnRI.Controls.Add(Me.Label16)
        Me.pnRI.Controls.Add(Me.Label17)
        Me.pnRI.Controls.Add(Me.Label18)
        Me.pnRI.Controls.Add(Me.Label19)
        Me.pnRI.Controls.Add(Me.Label20)
        Me.pnRI.Controls.Add(Me.Label21)
        Me.pnRI.Controls.Add(Me.txt8000i)
        Me.pnRI.Controls.Add(Me.txtDBI)
        Me.pnRI.Controls.Add(Me.txt4000i)
        Me.pnRI.Controls.Add(Me.txtDBAI)
        Me.pnRI.Controls.Add(Me.txt2000i)
        Me.pnRI.Controls.Add(Me.Label22)
        Me.pnRI.Controls.Add(Me.txt1000i)
        Me.pnRI.Controls.Add(Me.txt500i)
        Me.pnRI.Controls.Add(Me.txt250i)
        Me.pnRI.Controls.Add(Me.txt125i)
        Me.pnRI.Controls.Add(Me.txt63i)
        Me.pnRI.donde = belvovia.controles.orientacion.Izquierda
        Me.pnRI.lin = 3
        Me.pnRI.Location = New System.Drawing.Point(93, 130)
        Me.pnRI.Name = "pnRI"
        Me.pnRI.Size = New System.Drawing.Size(394, 74)
        Me.pnRI.TabIndex = 616
        Me.pnRI.tamano = belvovia.controles.tamano.Pequeño
        Me.pnRI.titulo = ""
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label38.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label38.Location = New System.Drawing.Point(4, 48)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(23, 14)
        Me.Label38.TabIndex = 402
        Me.Label38.Tag = "12"
        Me.Label38.Text = "dB"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBuscado
        '
        Me.lblBuscado.BackColor = System.Drawing.Color.Transparent
        Me.lblBuscado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBuscado.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuscado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBuscado.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBuscado.Location = New System.Drawing.Point(239, 2)
        Me.lblBuscado.Name = "lblBuscado"
        Me.lblBuscado.Size = New System.Drawing.Size(148, 14)
        Me.lblBuscado.TabIndex = 401
        Me.lblBuscado.Tag = "12"
        Me.lblBuscado.Text = "Verlangt"
        Me.lblBuscado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(346, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 14)
        Me.Label10.TabIndex = 400
        Me.Label10.Tag = "12"
        Me.Label10.Text = "dB(A)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPOI
        '
        Me.txtPOI.BackColor = System.Drawing.Color.White
        Me.txtPOI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPOI.conDecimal = False
        Me.txtPOI.conNegativo = False
        Me.txtPOI.conTexto = False
        Me.txtPOI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPOI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtPOI.limiteMaximo = 150.0R
        Me.txtPOI.limiteMinimo = 0.0R
        Me.txtPOI.Location = New System.Drawing.Point(350, 47)
        Me.txtPOI.MaxLength = 3
        Me.txtPOI.Multiline = True
        Me.txtPOI.Name = "txtPOI"
        Me.txtPOI.Size = New System.Drawing.Size(35, 22)
        Me.txtPOI.TabIndex = 399
        Me.txtPOI.Tag = ""
        Me.txtPOI.Text = "0"
        Me.txtPOI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPOI.valorExcepcion = 0.0R
        '
        'lblRI
        '
        Me.lblRI.BackColor = System.Drawing.Color.Transparent
        Me.lblRI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRI.Location = New System.Drawing.Point(5, 3)
        Me.lblRI.Name = "lblRI"
        Me.lblRI.Size = New System.Drawing.Size(313, 14)
        Me.lblRI.TabIndex = 398
        Me.lblRI.Tag = "12"
        Me.lblRI.Text = "Anfangsgeräusch"
        Me.lblRI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(57, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 21)
        Me.Label11.TabIndex = 338
        Me.Label11.Tag = "12"
        Me.Label11.Text = "125"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(114, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 21)
        Me.Label13.TabIndex = 339
        Me.Label13.Tag = "12"
        Me.Label13.Text = "500"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(85, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 21)
        Me.Label14.TabIndex = 337
        Me.Label14.Tag = "12"
        Me.Label14.Text = "250"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(273, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 14)
        Me.Label15.TabIndex = 371
        Me.Label15.Tag = "12"
        Me.Label15.Text = "dB"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(226, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 21)
        Me.Label16.TabIndex = 345
        Me.Label16.Tag = "12"
        Me.Label16.Text = "8k"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(298, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 14)
        Me.Label17.TabIndex = 370
        Me.Label17.Tag = "12"
        Me.Label17.Text = "dB(A)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(198, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 21)
        Me.Label18.TabIndex = 344
        Me.Label18.Tag = "12"
        Me.Label18.Text = "4k"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(170, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 21)
        Me.Label19.TabIndex = 341
        Me.Label19.Tag = "12"
        Me.Label19.Text = "2k"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(142, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 21)
        Me.Label20.TabIndex = 340
        Me.Label20.Tag = "12"
        Me.Label20.Text = "1k"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(29, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 21)
        Me.Label21.TabIndex = 336
        Me.Label21.Tag = "12"
        Me.Label21.Text = "63"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000i
        '
        Me.txt8000i.BackColor = System.Drawing.Color.White
        Me.txt8000i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000i.conDecimal = False
        Me.txt8000i.conNegativo = False
        Me.txt8000i.conTexto = False
        Me.txt8000i.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000i.ForeColor = System.Drawing.Color.Black
        Me.txt8000i.limiteMaximo = 0.0R
        Me.txt8000i.limiteMinimo = 150.0R
        Me.txt8000i.Location = New System.Drawing.Point(226, 46)
        Me.txt8000i.MaxLength = 3
        Me.txt8000i.Multiline = True
        Me.txt8000i.Name = "txt8000i"
        Me.txt8000i.Size = New System.Drawing.Size(32, 21)
        Me.txt8000i.TabIndex = 343
        Me.txt8000i.Tag = ""
        Me.txt8000i.Text = "0"
        Me.txt8000i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt8000i.valorExcepcion = 0.0R
        '
        'txtDBI
        '
        Me.txtDBI.BackColor = System.Drawing.Color.Transparent
        Me.txtDBI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDBI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDBI.Location = New System.Drawing.Point(271, 47)
        Me.txtDBI.Name = "txtDBI"
        Me.txtDBI.Size = New System.Drawing.Size(29, 19)
        Me.txtDBI.TabIndex = 364
        Me.txtDBI.Tag = ""
        Me.txtDBI.Text = "0"
        Me.txtDBI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000i
        '
        Me.txt4000i.BackColor = System.Drawing.Color.White
        Me.txt4000i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000i.conDecimal = False
        Me.txt4000i.conNegativo = False
        Me.txt4000i.conTexto = False
        Me.txt4000i.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000i.ForeColor = System.Drawing.Color.Black
        Me.txt4000i.limiteMaximo = 0.0R
        Me.txt4000i.limiteMinimo = 150.0R
        Me.txt4000i.Location = New System.Drawing.Point(198, 46)
        Me.txt4000i.MaxLength = 3
        Me.txt4000i.Multiline = True
        Me.txt4000i.Name = "txt4000i"
        Me.txt4000i.Size = New System.Drawing.Size(32, 21)
        Me.txt4000i.TabIndex = 342
        Me.txt4000i.Tag = ""
        Me.txt4000i.Text = "0"
        Me.txt4000i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt4000i.valorExcepcion = 0.0R
        '
        'txtDBAI
        '
        Me.txtDBAI.BackColor = System.Drawing.Color.Transparent
        Me.txtDBAI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDBAI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDBAI.Location = New System.Drawing.Point(300, 47)
        Me.txtDBAI.Name = "txtDBAI"
        Me.txtDBAI.Size = New System.Drawing.Size(39, 19)
        Me.txtDBAI.TabIndex = 365
        Me.txtDBAI.Tag = ""
        Me.txtDBAI.Text = "0"
        Me.txtDBAI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000i
        '
        Me.txt2000i.BackColor = System.Drawing.Color.White
        Me.txt2000i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000i.conDecimal = False
        Me.txt2000i.conNegativo = False
        Me.txt2000i.conTexto = False
        Me.txt2000i.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000i.ForeColor = System.Drawing.Color.Black
        Me.txt2000i.limiteMaximo = 0.0R
        Me.txt2000i.limiteMinimo = 150.0R
        Me.txt2000i.Location = New System.Drawing.Point(170, 46)
        Me.txt2000i.MaxLength = 3
        Me.txt2000i.Multiline = True
        Me.txt2000i.Name = "txt2000i"
        Me.txt2000i.Size = New System.Drawing.Size(32, 21)
        Me.txt2000i.TabIndex = 335
        Me.txt2000i.Tag = ""
        Me.txt2000i.Text = "0"
        Me.txt2000i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt2000i.valorExcepcion = 0.0R
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label22.Location = New System.Drawing.Point(4, 29)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 14)
        Me.Label22.TabIndex = 363
        Me.Label22.Tag = ""
        Me.Label22.Text = "Hz"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000i
        '
        Me.txt1000i.BackColor = System.Drawing.Color.White
        Me.txt1000i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000i.conDecimal = False
        Me.txt1000i.conNegativo = False
        Me.txt1000i.conTexto = False
        Me.txt1000i.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000i.ForeColor = System.Drawing.Color.Black
        Me.txt1000i.limiteMaximo = 0.0R
        Me.txt1000i.limiteMinimo = 150.0R
        Me.txt1000i.Location = New System.Drawing.Point(142, 46)
        Me.txt1000i.MaxLength = 3
        Me.txt1000i.Multiline = True
        Me.txt1000i.Name = "txt1000i"
        Me.txt1000i.Size = New System.Drawing.Size(32, 21)
        Me.txt1000i.TabIndex = 334
        Me.txt1000i.Tag = ""
        Me.txt1000i.Text = "0"
        Me.txt1000i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt1000i.valorExcepcion = 0.0R
        '
        'txt500i
        '
        Me.txt500i.BackColor = System.Drawing.Color.White
        Me.txt500i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500i.conDecimal = False
        Me.txt500i.conNegativo = False
        Me.txt500i.conTexto = False
        Me.txt500i.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500i.ForeColor = System.Drawing.Color.Black
        Me.txt500i.limiteMaximo = 0.0R
        Me.txt500i.limiteMinimo = 150.0R
        Me.txt500i.Location = New System.Drawing.Point(114, 46)
        Me.txt500i.MaxLength = 3
        Me.txt500i.Multiline = True
        Me.txt500i.Name = "txt500i"
        Me.txt500i.Size = New System.Drawing.Size(32, 21)
        Me.txt500i.TabIndex = 333
        Me.txt500i.Tag = ""
        Me.txt500i.Text = "0"
        Me.txt500i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt500i.valorExcepcion = 0.0R
        '
        'txt250i
        '
        Me.txt250i.BackColor = System.Drawing.Color.White
        Me.txt250i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250i.conDecimal = False
        Me.txt250i.conNegativo = False
        Me.txt250i.conTexto = False
        Me.txt250i.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250i.ForeColor = System.Drawing.Color.Black
        Me.txt250i.limiteMaximo = 0.0R
        Me.txt250i.limiteMinimo = 150.0R
        Me.txt250i.Location = New System.Drawing.Point(85, 46)
        Me.txt250i.MaxLength = 3
        Me.txt250i.Multiline = True
        Me.txt250i.Name = "txt250i"
        Me.txt250i.Size = New System.Drawing.Size(32, 21)
        Me.txt250i.TabIndex = 331
        Me.txt250i.Tag = ""
        Me.txt250i.Text = "0"
        Me.txt250i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt250i.valorExcepcion = 0.0R
        '
        'txt125i
        '
        Me.txt125i.BackColor = System.Drawing.Color.White
        Me.txt125i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125i.conDecimal = False
        Me.txt125i.conNegativo = False
        Me.txt125i.conTexto = False
        Me.txt125i.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125i.ForeColor = System.Drawing.Color.Black
        Me.txt125i.limiteMaximo = 0.0R
        Me.txt125i.limiteMinimo = 150.0R
        Me.txt125i.Location = New System.Drawing.Point(57, 46)
        Me.txt125i.MaxLength = 3
        Me.txt125i.Multiline = True
        Me.txt125i.Name = "txt125i"
        Me.txt125i.Size = New System.Drawing.Size(32, 21)
        Me.txt125i.TabIndex = 330
        Me.txt125i.Tag = ""
        Me.txt125i.Text = "0"
        Me.txt125i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt125i.valorExcepcion = 0.0R
        '
        'txt63i
        '
        Me.txt63i.BackColor = System.Drawing.Color.White
        Me.txt63i.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63i.conDecimal = False
        Me.txt63i.conNegativo = False
        Me.txt63i.conTexto = False
        Me.txt63i.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63i.ForeColor = System.Drawing.Color.Black
        Me.txt63i.limiteMaximo = 0.0R
        Me.txt63i.limiteMinimo = 150.0R
        Me.txt63i.Location = New System.Drawing.Point(29, 46)
        Me.txt63i.MaxLength = 3
        Me.txt63i.Multiline = True
        Me.txt63i.Name = "txt63i"
        Me.txt63i.Size = New System.Drawing.Size(32, 21)
        Me.txt63i.TabIndex = 332
        Me.txt63i.Tag = ""
        Me.txt63i.Text = "0"
        Me.txt63i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt63i.valorExcepcion = 0.0R
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.txtH)
        Me.pnDatos.Controls.Add(Me.txtB)
        Me.pnDatos.Controls.Add(Me.lblBarniz)
        Me.pnDatos.Controls.Add(Me.cmbBarniz)
        Me.pnDatos.Controls.Add(Me.lblMaterial)
        Me.pnDatos.Controls.Add(Me.cmbMaterial)
        Me.pnDatos.Controls.Add(Me.cmbL)
        Me.pnDatos.Controls.Add(Me.lstL)
        Me.pnDatos.Controls.Add(Me.lstH)
        Me.pnDatos.Controls.Add(Me.lstB)
        Me.pnDatos.Controls.Add(Me.lblTipo)
        Me.pnDatos.Controls.Add(Me.lblL)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.lblH)
        Me.pnDatos.Controls.Add(Me.lblB)
        Me.pnDatos.Controls.Add(Me.Label7)
        Me.pnDatos.Controls.Add(Me.Label6)
        Me.pnDatos.Controls.Add(Me.Label5)
        Me.pnDatos.donde = belvovia.controles.orientacion.Arriba
        Me.pnDatos.Location = New System.Drawing.Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(257, 342)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.Mediano
        Me.pnDatos.titulo = "Konfiguration"
        '
        'txtH
        '
        Me.txtH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtH.conDecimal = False
        Me.txtH.conNegativo = False
        Me.txtH.conTexto = False
        Me.txtH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtH.ForeColor = System.Drawing.Color.Black
        Me.txtH.limiteMaximo = 0.0R
        Me.txtH.limiteMinimo = 0.0R
        Me.txtH.Location = New System.Drawing.Point(181, 64)
        Me.txtH.Multiline = True
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(70, 22)
        Me.txtH.TabIndex = 637
        Me.txtH.Text = "0"
        Me.txtH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtH.valorExcepcion = 0.0R
        '
        'txtB
        '
        Me.txtB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtB.conDecimal = False
        Me.txtB.conNegativo = False
        Me.txtB.conTexto = False
        Me.txtB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtB.ForeColor = System.Drawing.Color.Black
        Me.txtB.limiteMaximo = 0.0R
        Me.txtB.limiteMinimo = 0.0R
        Me.txtB.Location = New System.Drawing.Point(181, 43)
        Me.txtB.Multiline = True
        Me.txtB.Name = "txtB"
        Me.txtB.Size = New System.Drawing.Size(70, 22)
        Me.txtB.TabIndex = 636
        Me.txtB.Text = "0"
        Me.txtB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtB.valorExcepcion = 0.0R
        '
        'lblBarniz
        '
        Me.lblBarniz.BackColor = System.Drawing.Color.Transparent
        Me.lblBarniz.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBarniz.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarniz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBarniz.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBarniz.Location = New System.Drawing.Point(44, 144)
        Me.lblBarniz.Name = "lblBarniz"
        Me.lblBarniz.Size = New System.Drawing.Size(130, 18)
        Me.lblBarniz.TabIndex = 635
        Me.lblBarniz.Tag = "12"
        Me.lblBarniz.Text = "Lacquer"
        Me.lblBarniz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBarniz
        '
        Me.cmbBarniz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBarniz.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBarniz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBarniz.Location = New System.Drawing.Point(178, 142)
        Me.cmbBarniz.MaxLength = 4
        Me.cmbBarniz.Name = "cmbBarniz"
        Me.cmbBarniz.Size = New System.Drawing.Size(72, 22)
        Me.cmbBarniz.TabIndex = 634
        '
        'lblMaterial
        '
        Me.lblMaterial.BackColor = System.Drawing.Color.Transparent
        Me.lblMaterial.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMaterial.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMaterial.Location = New System.Drawing.Point(44, 123)
        Me.lblMaterial.Name = "lblMaterial"
        Me.lblMaterial.Size = New System.Drawing.Size(130, 18)
        Me.lblMaterial.TabIndex = 631
        Me.lblMaterial.Tag = "12"
        Me.lblMaterial.Text = "Material"
        Me.lblMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMaterial
        '
        Me.cmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMaterial.Location = New System.Drawing.Point(178, 121)
        Me.cmbMaterial.MaxLength = 4
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(72, 22)
        Me.cmbMaterial.TabIndex = 630
        '
        'cmbL
        '
        Me.cmbL.BackColor = System.Drawing.Color.White
        Me.cmbL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.cmbL.Location = New System.Drawing.Point(181, 85)
        Me.cmbL.MaxLength = 4
        Me.cmbL.Name = "cmbL"
        Me.cmbL.Size = New System.Drawing.Size(70, 22)
        Me.cmbL.TabIndex = 616
        Me.cmbL.Tag = ""
        '
        'lstL
        '
        Me.lstL.BackColor = System.Drawing.Color.White
        Me.lstL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstL.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lstL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstL.IntegralHeight = False
        Me.lstL.ItemHeight = 16
        Me.lstL.Items.AddRange(New Object() {"==", "<=", ">="})
        Me.lstL.Location = New System.Drawing.Point(154, 85)
        Me.lstL.Margin = New System.Windows.Forms.Padding(5)
        Me.lstL.Name = "lstL"
        Me.lstL.Size = New System.Drawing.Size(42, 22)
        Me.lstL.TabIndex = 627
        '
        'lstH
        '
        Me.lstH.BackColor = System.Drawing.Color.White
        Me.lstH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstH.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lstH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstH.IntegralHeight = False
        Me.lstH.ItemHeight = 16
        Me.lstH.Items.AddRange(New Object() {"==", "<=", ">="})
        Me.lstH.Location = New System.Drawing.Point(154, 64)
        Me.lstH.Margin = New System.Windows.Forms.Padding(5)
        Me.lstH.Name = "lstH"
        Me.lstH.Size = New System.Drawing.Size(41, 22)
        Me.lstH.TabIndex = 626
        '
        'lstB
        '
        Me.lstB.BackColor = System.Drawing.Color.White
        Me.lstB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstB.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lstB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstB.IntegralHeight = False
        Me.lstB.ItemHeight = 16
        Me.lstB.Items.AddRange(New Object() {"==", "<=", ">="})
        Me.lstB.Location = New System.Drawing.Point(154, 43)
        Me.lstB.Name = "lstB"
        Me.lstB.Size = New System.Drawing.Size(41, 22)
        Me.lstB.TabIndex = 625
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(44, 10)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(130, 18)
        Me.lblTipo.TabIndex = 453
        Me.lblTipo.Tag = "12"
        Me.lblTipo.Text = "Typ"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblL
        '
        Me.lblL.BackColor = System.Drawing.Color.Transparent
        Me.lblL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL.Location = New System.Drawing.Point(42, 87)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(84, 18)
        Me.lblL.TabIndex = 619
        Me.lblL.Tag = "12"
        Me.lblL.Text = "L"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTipo.Location = New System.Drawing.Point(178, 8)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(72, 22)
        Me.cmbTipo.TabIndex = 452
        '
        'lblH
        '
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblH.Location = New System.Drawing.Point(42, 66)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(84, 18)
        Me.lblH.TabIndex = 618
        Me.lblH.Tag = "12"
        Me.lblH.Text = "H"
        Me.lblH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblB.Location = New System.Drawing.Point(42, 45)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(84, 18)
        Me.lblB.TabIndex = 617
        Me.lblB.Tag = "12"
        Me.lblB.Text = "B"
        Me.lblB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(125, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 18)
        Me.Label7.TabIndex = 613
        Me.Label7.Tag = "12"
        Me.Label7.Text = "mm"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(125, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 18)
        Me.Label6.TabIndex = 621
        Me.Label6.Tag = "12"
        Me.Label6.Text = "mm"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(125, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 18)
        Me.Label5.TabIndex = 620
        Me.Label5.Tag = "12"
        Me.Label5.Text = "mm"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnRayas)
        Me.spnResultado.Location = New System.Drawing.Point(4, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(982, 290)
        Me.spnResultado.TabIndex = 352
        Me.spnResultado.Tag = "Ergebnisse"
        '
        'pnRayas
        '
        Me.pnRayas.BackColor = System.Drawing.Color.White
        Me.pnRayas.borde = True
        Me.pnRayas.colorBelvovia = True
        Me.pnRayas.Controls.Add(Me.pnVars_r)
        Me.pnRayas.Controls.Add(Me.lblRI_r)
        Me.pnRayas.Controls.Add(Me.pnRuidos)
        Me.pnRayas.Controls.Add(Me.txtK_r)
        Me.pnRayas.Controls.Add(Me.Label43)
        Me.pnRayas.Controls.Add(Me.txtS_r)
        Me.pnRayas.Controls.Add(Me.Label46)
        Me.pnRayas.Controls.Add(Me.Label47)
        Me.pnRayas.Controls.Add(Me.txtL_r)
        Me.pnRayas.Controls.Add(Me.Label49)
        Me.pnRayas.Controls.Add(Me.Label50)
        Me.pnRayas.Controls.Add(Me.Label51)
        Me.pnRayas.Controls.Add(Me.Label53)
        Me.pnRayas.Controls.Add(Me.Label54)
        Me.pnRayas.Controls.Add(Me.txtH_r)
        Me.pnRayas.Controls.Add(Me.Label57)
        Me.pnRayas.Controls.Add(Me.txtB_r)
        Me.pnRayas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnRayas.donde = belvovia.controles.orientacion.Arriba
        Me.pnRayas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnRayas.lin = 15
        Me.pnRayas.Location = New System.Drawing.Point(0, 0)
        Me.pnRayas.Name = "pnRayas"
        Me.pnRayas.Size = New System.Drawing.Size(982, 290)
        Me.pnRayas.TabIndex = 326
        Me.pnRayas.tamano = belvovia.controles.tamano.Pequeño
        Me.pnRayas.titulo = ""
        '
        'pnVars_r
        '
        Me.pnVars_r.BackColor = System.Drawing.Color.Transparent
        Me.pnVars_r.Controls.Add(Me.lblVZU_r)
        Me.pnVars_r.Controls.Add(Me.txtVZU_r)
        Me.pnVars_r.Controls.Add(Me.txtVs_r)
        Me.pnVars_r.Controls.Add(Me.lblVstirn_r)
        Me.pnVars_r.Controls.Add(Me.Label61)
        Me.pnVars_r.Controls.Add(Me.Label60)
        Me.pnVars_r.Controls.Add(Me.Label58)
        Me.pnVars_r.Controls.Add(Me.Label56)
        Me.pnVars_r.Controls.Add(Me.txtVk_r)
        Me.pnVars_r.Controls.Add(Me.Label64)
        Me.pnVars_r.Controls.Add(Me.Label63)
        Me.pnVars_r.Controls.Add(Me.txtAPT_r)
        Me.pnVars_r.Controls.Add(Me.Label35)
        Me.pnVars_r.Controls.Add(Me.Label29)
        Me.pnVars_r.Controls.Add(Me.txtLwa_r)
        Me.pnVars_r.Location = New System.Drawing.Point(412, 1)
        Me.pnVars_r.Name = "pnVars_r"
        Me.pnVars_r.Size = New System.Drawing.Size(326, 97)
        Me.pnVars_r.TabIndex = 632
        '
        'lblVZU_r
        '
        Me.lblVZU_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVZU_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZU_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZU_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVZU_r.Location = New System.Drawing.Point(17, 2)
        Me.lblVZU_r.Name = "lblVZU_r"
        Me.lblVZU_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVZU_r.TabIndex = 344
        Me.lblVZU_r.Tag = "12"
        Me.lblVZU_r.Text = "Vzu"
        Me.lblVZU_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZU_r
        '
        Me.txtVZU_r.BackColor = System.Drawing.Color.Transparent
        Me.txtVZU_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVZU_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtVZU_r.Location = New System.Drawing.Point(78, 2)
        Me.txtVZU_r.Name = "txtVZU_r"
        Me.txtVZU_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVZU_r.TabIndex = 346
        Me.txtVZU_r.Text = "0"
        Me.txtVZU_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVs_r
        '
        Me.txtVs_r.BackColor = System.Drawing.Color.Transparent
        Me.txtVs_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVs_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVs_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtVs_r.Location = New System.Drawing.Point(78, 22)
        Me.txtVs_r.Name = "txtVs_r"
        Me.txtVs_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVs_r.TabIndex = 352
        Me.txtVs_r.Text = "0"
        Me.txtVs_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVstirn_r
        '
        Me.lblVstirn_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirn_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirn_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirn_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVstirn_r.Location = New System.Drawing.Point(17, 22)
        Me.lblVstirn_r.Name = "lblVstirn_r"
        Me.lblVstirn_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVstirn_r.TabIndex = 350
        Me.lblVstirn_r.Tag = "12"
        Me.lblVstirn_r.Text = "Vs"
        Me.lblVstirn_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label61.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label61.Location = New System.Drawing.Point(134, 2)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(36, 15)
        Me.Label61.TabIndex = 406
        Me.Label61.Tag = "12"
        Me.Label61.Text = "m³/h"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label60.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label60.Location = New System.Drawing.Point(134, 22)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(36, 15)
        Me.Label60.TabIndex = 408
        Me.Label60.Tag = "12"
        Me.Label60.Text = "m/s"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label58.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label58.Location = New System.Drawing.Point(134, 41)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 15)
        Me.Label58.TabIndex = 411
        Me.Label58.Tag = "12"
        Me.Label58.Text = "m/s"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label56.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label56.Location = New System.Drawing.Point(17, 41)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(57, 15)
        Me.Label56.TabIndex = 414
        Me.Label56.Tag = "12"
        Me.Label56.Text = "Vk"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVk_r
        '
        Me.txtVk_r.BackColor = System.Drawing.Color.Transparent
        Me.txtVk_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVk_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVk_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtVk_r.Location = New System.Drawing.Point(78, 41)
        Me.txtVk_r.Name = "txtVk_r"
        Me.txtVk_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVk_r.TabIndex = 415
        Me.txtVk_r.Text = "0"
        Me.txtVk_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label64.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label64.Location = New System.Drawing.Point(134, 60)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(36, 15)
        Me.Label64.TabIndex = 497
        Me.Label64.Tag = "12"
        Me.Label64.Text = "Pa"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label63.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label63.Location = New System.Drawing.Point(17, 60)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(57, 15)
        Me.Label63.TabIndex = 498
        Me.Label63.Tag = "12"
        Me.Label63.Text = "Δpt"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPT_r
        '
        Me.txtAPT_r.BackColor = System.Drawing.Color.Transparent
        Me.txtAPT_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPT_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtAPT_r.Location = New System.Drawing.Point(78, 60)
        Me.txtAPT_r.Name = "txtAPT_r"
        Me.txtAPT_r.Size = New System.Drawing.Size(51, 15)
        Me.txtAPT_r.TabIndex = 499
        Me.txtAPT_r.Text = "0"
        Me.txtAPT_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label35.Location = New System.Drawing.Point(134, 80)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(40, 15)
        Me.Label35.TabIndex = 500
        Me.Label35.Tag = "12"
        Me.Label35.Text = "dB(A)"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Location = New System.Drawing.Point(17, 80)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 15)
        Me.Label29.TabIndex = 501
        Me.Label29.Tag = "12"
        Me.Label29.Text = "Lwa"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwa_r
        '
        Me.txtLwa_r.BackColor = System.Drawing.Color.Transparent
        Me.txtLwa_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLwa_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwa_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtLwa_r.Location = New System.Drawing.Point(78, 80)
        Me.txtLwa_r.Name = "txtLwa_r"
        Me.txtLwa_r.Size = New System.Drawing.Size(51, 15)
        Me.txtLwa_r.TabIndex = 502
        Me.txtLwa_r.Text = "0"
        Me.txtLwa_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRI_r
        '
        Me.lblRI_r.BackColor = System.Drawing.Color.Transparent
        Me.lblRI_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRI_r.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRI_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRI_r.Location = New System.Drawing.Point(123, 98)
        Me.lblRI_r.Name = "lblRI_r"
        Me.lblRI_r.Size = New System.Drawing.Size(528, 16)
        Me.lblRI_r.TabIndex = 630
        Me.lblRI_r.Tag = "12"
        Me.lblRI_r.Text = "Ruido Inicial"
        Me.lblRI_r.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnRuidos
        '
        Me.pnRuidos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnRuidos.Controls.Add(Me.dgRuidos)
        Me.pnRuidos.Location = New System.Drawing.Point(120, 114)
        Me.pnRuidos.Name = "pnRuidos"
        Me.pnRuidos.Size = New System.Drawing.Size(730, 171)
        Me.pnRuidos.TabIndex = 627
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
        Me.dgRuidos.Size = New System.Drawing.Size(728, 169)
        Me.dgRuidos.TabIndex = 479
        '
        'txtK_r
        '
        Me.txtK_r.BackColor = System.Drawing.Color.Transparent
        Me.txtK_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtK_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtK_r.Location = New System.Drawing.Point(202, 81)
        Me.txtK_r.Name = "txtK_r"
        Me.txtK_r.Size = New System.Drawing.Size(51, 15)
        Me.txtK_r.TabIndex = 522
        Me.txtK_r.Text = "0"
        Me.txtK_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label43.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label43.Location = New System.Drawing.Point(141, 81)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(57, 15)
        Me.Label43.TabIndex = 521
        Me.Label43.Tag = "12"
        Me.Label43.Text = "K"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtS_r
        '
        Me.txtS_r.BackColor = System.Drawing.Color.Transparent
        Me.txtS_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtS_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtS_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtS_r.Location = New System.Drawing.Point(202, 61)
        Me.txtS_r.Name = "txtS_r"
        Me.txtS_r.Size = New System.Drawing.Size(51, 15)
        Me.txtS_r.TabIndex = 519
        Me.txtS_r.Text = "0"
        Me.txtS_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label46.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label46.Location = New System.Drawing.Point(141, 61)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(57, 15)
        Me.Label46.TabIndex = 518
        Me.Label46.Tag = "12"
        Me.Label46.Text = "S"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label47.Location = New System.Drawing.Point(258, 61)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(36, 15)
        Me.Label47.TabIndex = 517
        Me.Label47.Tag = "12"
        Me.Label47.Text = "mm"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtL_r
        '
        Me.txtL_r.BackColor = System.Drawing.Color.Transparent
        Me.txtL_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtL_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtL_r.Location = New System.Drawing.Point(202, 42)
        Me.txtL_r.Name = "txtL_r"
        Me.txtL_r.Size = New System.Drawing.Size(51, 15)
        Me.txtL_r.TabIndex = 516
        Me.txtL_r.Text = "0"
        Me.txtL_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label49.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Location = New System.Drawing.Point(141, 42)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(57, 15)
        Me.Label49.TabIndex = 515
        Me.Label49.Tag = "12"
        Me.Label49.Text = "L"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label50.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label50.Location = New System.Drawing.Point(258, 42)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(36, 15)
        Me.Label50.TabIndex = 514
        Me.Label50.Tag = "12"
        Me.Label50.Text = "mm"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label51.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label51.Location = New System.Drawing.Point(258, 23)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(36, 15)
        Me.Label51.TabIndex = 513
        Me.Label51.Tag = "12"
        Me.Label51.Text = "mm"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label53.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label53.Location = New System.Drawing.Point(258, 3)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(36, 15)
        Me.Label53.TabIndex = 512
        Me.Label53.Tag = "12"
        Me.Label53.Text = "mm"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(141, 23)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(57, 15)
        Me.Label54.TabIndex = 510
        Me.Label54.Tag = "12"
        Me.Label54.Text = "H"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtH_r
        '
        Me.txtH_r.BackColor = System.Drawing.Color.Transparent
        Me.txtH_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtH_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtH_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtH_r.Location = New System.Drawing.Point(202, 23)
        Me.txtH_r.Name = "txtH_r"
        Me.txtH_r.Size = New System.Drawing.Size(51, 15)
        Me.txtH_r.TabIndex = 511
        Me.txtH_r.Text = "0"
        Me.txtH_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(141, 3)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(57, 15)
        Me.Label57.TabIndex = 508
        Me.Label57.Tag = "12"
        Me.Label57.Text = "B"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtB_r
        '
        Me.txtB_r.BackColor = System.Drawing.Color.Transparent
        Me.txtB_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtB_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtB_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtB_r.Location = New System.Drawing.Point(202, 3)
        Me.txtB_r.Name = "txtB_r"
        Me.txtB_r.Size = New System.Drawing.Size(51, 15)
        Me.txtB_r.TabIndex = 509
        Me.txtB_r.Text = "0"
        Me.txtB_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.spnImg.Tag = "Produktblatt"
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
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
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
        Me.dgModels.Size = New System.Drawing.Size(989, 258)
        Me.dgModels.TabIndex = 0
        '
        'tsSD
        '
        Me.tsSD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSD.Image = CType(resources.GetObject("tsSD.Image"), System.Drawing.Image)
        Me.tsSD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSD.Name = "tsSD"
        Me.tsSD.Size = New System.Drawing.Size(28, 28)
        '
        'lblMarco, cmbMarco
        '
        Me.lblMarco.BackColor = System.Drawing.Color.Transparent
        Me.lblMarco.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMarco.Location = New System.Drawing.Point(44, 165)
        Me.lblMarco.Name = "lblMarco"
        Me.lblMarco.Size = New System.Drawing.Size(130, 18)
        Me.lblMarco.Text = "Frame"
        Me.lblMarco.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmbMarco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarco.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarco.Location = New System.Drawing.Point(178, 163)
        Me.cmbMarco.Name = "cmbMarco"
        Me.cmbMarco.Size = New System.Drawing.Size(72, 22)
        '
        'lblTamCelda, pnChkCelda, chk100, chk200, chkAero
        '
        Me.lblTamCelda.BackColor = System.Drawing.Color.Transparent
        Me.lblTamCelda.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamCelda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTamCelda.Location = New System.Drawing.Point(44, 188)
        Me.lblTamCelda.Name = "lblTamCelda"
        Me.lblTamCelda.Size = New System.Drawing.Size(130, 18)
        Me.lblTamCelda.Text = "Cell"
        Me.lblTamCelda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnChkCelda.Controls.Add(Me.chk100)
        Me.pnChkCelda.Controls.Add(Me.chk200)
        Me.pnChkCelda.Location = New System.Drawing.Point(178, 186)
        Me.pnChkCelda.Name = "pnChkCelda"
        Me.pnChkCelda.Size = New System.Drawing.Size(76, 22)
        Me.chk100.Checked = True
        Me.chk100.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk100.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chk100.Location = New System.Drawing.Point(0, 2)
        Me.chk100.Name = "chk100"
        Me.chk100.Size = New System.Drawing.Size(38, 18)
        Me.chk100.Text = "100"
        Me.chk200.Checked = True
        Me.chk200.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk200.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chk200.Location = New System.Drawing.Point(38, 2)
        Me.chk200.Name = "chk200"
        Me.chk200.Size = New System.Drawing.Size(38, 18)
        Me.chk200.Text = "200"
        Me.chkAero.Checked = True
        Me.chkAero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAero.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chkAero.Location = New System.Drawing.Point(178, 210)
        Me.chkAero.Name = "chkAero"
        Me.chkAero.Size = New System.Drawing.Size(72, 18)
        Me.chkAero.Text = "Aero"
        '
        'lblSalto, cmbSalto
        '
        Me.lblSalto.BackColor = System.Drawing.Color.Transparent
        Me.lblSalto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSalto.Location = New System.Drawing.Point(44, 232)
        Me.lblSalto.Name = "lblSalto"
        Me.lblSalto.Size = New System.Drawing.Size(130, 18)
        Me.lblSalto.Text = "Step"
        Me.lblSalto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmbSalto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSalto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSalto.Location = New System.Drawing.Point(178, 230)
        Me.cmbSalto.Name = "cmbSalto"
        Me.cmbSalto.Size = New System.Drawing.Size(72, 22)
        '
        'lblEjecucion, cmbEjecucion, lblNBS
        '
        Me.lblEjecucion.BackColor = System.Drawing.Color.Transparent
        Me.lblEjecucion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEjecucion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEjecucion.Location = New System.Drawing.Point(44, 256)
        Me.lblEjecucion.Name = "lblEjecucion"
        Me.lblEjecucion.Size = New System.Drawing.Size(130, 18)
        Me.lblEjecucion.Text = "Execution"
        Me.lblEjecucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmbEjecucion.CheckOnClick = True
        Me.cmbEjecucion.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cmbEjecucion.IntegralHeight = False
        Me.cmbEjecucion.Location = New System.Drawing.Point(178, 256)
        Me.cmbEjecucion.Name = "cmbEjecucion"
        Me.cmbEjecucion.Size = New System.Drawing.Size(72, 60)
        Me.lblNBS.BackColor = System.Drawing.Color.Transparent
        Me.lblNBS.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblNBS.ForeColor = System.Drawing.Color.Firebrick
        Me.lblNBS.Location = New System.Drawing.Point(5, 320)
        Me.lblNBS.Name = "lblNBS"
        Me.lblNBS.Size = New System.Drawing.Size(245, 18)
        Me.lblNBS.Text = "NBS"
        Me.lblNBS.Visible = False
        Me.pnDatos.Controls.Add(Me.lblMarco)
        Me.pnDatos.Controls.Add(Me.cmbMarco)
        Me.pnDatos.Controls.Add(Me.lblTamCelda)
        Me.pnDatos.Controls.Add(Me.pnChkCelda)
        Me.pnDatos.Controls.Add(Me.chkAero)
        Me.pnDatos.Controls.Add(Me.lblSalto)
        Me.pnDatos.Controls.Add(Me.cmbSalto)
        Me.pnDatos.Controls.Add(Me.lblEjecucion)
        Me.pnDatos.Controls.Add(Me.cmbEjecucion)
        Me.pnDatos.Controls.Add(Me.lblNBS)
        '
        'frmMWSK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(989, 612)
        Me.Name = "frmMWSK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnVars.ResumeLayout(False)
        Me.pnVars.PerformLayout()
        Me.pnAT.ResumeLayout(False)
        Me.pnAT.PerformLayout()
        Me.pnRI.ResumeLayout(False)
        Me.pnRI.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRayas.ResumeLayout(False)
        Me.pnVars_r.ResumeLayout(False)
        Me.pnRuidos.ResumeLayout(False)
        CType(Me.dgRuidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
