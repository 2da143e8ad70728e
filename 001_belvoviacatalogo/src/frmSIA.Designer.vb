Partial Class frmSIA
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSIA))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.Botonera = New belvovia.controles.miVector()
        Me.lblBIMPlenum = New System.Windows.Forms.Label()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picI = New System.Windows.Forms.PictureBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.rXkr = New System.Windows.Forms.Label()
        Me.txtXKR = New belvovia.controles.mCaja()
        Me.lblXkr = New System.Windows.Forms.Label()
        Me.lblXkr_u = New System.Windows.Forms.Label()
        Me.rYH = New System.Windows.Forms.Label()
        Me.rATH = New System.Windows.Forms.Label()
        Me.txtYH = New belvovia.controles.mCaja()
        Me.txtATH = New belvovia.controles.mCaja()
        Me.lblYh = New System.Windows.Forms.Label()
        Me.lblYh_u = New System.Windows.Forms.Label()
        Me.lblAth = New System.Windows.Forms.Label()
        Me.lblAth_u = New System.Windows.Forms.Label()
        Me.rApt = New System.Windows.Forms.Label()
        Me.rTv = New System.Windows.Forms.Label()
        Me.rI = New System.Windows.Forms.Label()
        Me.rAtk = New System.Windows.Forms.Label()
        Me.rVmax = New System.Windows.Forms.Label()
        Me.rX = New System.Windows.Forms.Label()
        Me.rLwa = New System.Windows.Forms.Label()
        Me.rVzu = New System.Windows.Forms.Label()
        Me.txtTV = New belvovia.controles.mCaja()
        Me.txtI = New belvovia.controles.mCaja()
        Me.txtATK = New belvovia.controles.mCaja()
        Me.txtVMAX = New belvovia.controles.mCaja()
        Me.txtX = New belvovia.controles.mCaja()
        Me.txtLWA = New belvovia.controles.mCaja()
        Me.txtAPT = New belvovia.controles.mCaja()
        Me.txtVZU = New belvovia.controles.mCaja()
        Me.lblTv = New System.Windows.Forms.Label()
        Me.lblI = New System.Windows.Forms.Label()
        Me.lblAtk = New System.Windows.Forms.Label()
        Me.lblAtk_u = New System.Windows.Forms.Label()
        Me.lblVmax = New System.Windows.Forms.Label()
        Me.lblVmax_u = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblX_u = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.lblApt_u = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblLwa_u = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.picD = New System.Windows.Forms.PictureBox()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbAire = New belvovia.controles.FlatComboBox()
        Me.lblAire = New System.Windows.Forms.Label()
        Me.lblVena = New System.Windows.Forms.Label()
        Me.cmbVena = New belvovia.controles.FlatComboBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbTipo = New belvovia.controles.FlatComboBox()
        Me.lblCompuerta = New System.Windows.Forms.Label()
        Me.cmbCompuerta = New belvovia.controles.FlatComboBox()
        Me.picSIA = New System.Windows.Forms.PictureBox()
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
        CType(Me.picI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        CType(Me.picD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDatos.SuspendLayout()
        CType(Me.picSIA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(732, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(732, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(732, 32)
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
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.spcGrande.Size = New System.Drawing.Size(732, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 1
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
        Me.Botonera.Size = New System.Drawing.Size(395, 24)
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
        Me.lblBIMPlenum.Location = New System.Drawing.Point(245, 1)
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
        Me.spnInicio.Controls.Add(Me.picI)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.picD)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picSIA)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(724, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picI
        '
        Me.picI.Location = New System.Drawing.Point(139, 221)
        Me.picI.Name = "picI"
        Me.picI.Size = New System.Drawing.Size(64, 64)
        Me.picI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picI.TabIndex = 384
        Me.picI.TabStop = False
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.rXkr)
        Me.pnCalculo.Controls.Add(Me.txtXKR)
        Me.pnCalculo.Controls.Add(Me.lblXkr)
        Me.pnCalculo.Controls.Add(Me.lblXkr_u)
        Me.pnCalculo.Controls.Add(Me.rYH)
        Me.pnCalculo.Controls.Add(Me.rATH)
        Me.pnCalculo.Controls.Add(Me.txtYH)
        Me.pnCalculo.Controls.Add(Me.txtATH)
        Me.pnCalculo.Controls.Add(Me.lblYh)
        Me.pnCalculo.Controls.Add(Me.lblYh_u)
        Me.pnCalculo.Controls.Add(Me.lblAth)
        Me.pnCalculo.Controls.Add(Me.lblAth_u)
        Me.pnCalculo.Controls.Add(Me.rApt)
        Me.pnCalculo.Controls.Add(Me.rTv)
        Me.pnCalculo.Controls.Add(Me.rI)
        Me.pnCalculo.Controls.Add(Me.rAtk)
        Me.pnCalculo.Controls.Add(Me.rVmax)
        Me.pnCalculo.Controls.Add(Me.rX)
        Me.pnCalculo.Controls.Add(Me.rLwa)
        Me.pnCalculo.Controls.Add(Me.rVzu)
        Me.pnCalculo.Controls.Add(Me.txtTV)
        Me.pnCalculo.Controls.Add(Me.txtI)
        Me.pnCalculo.Controls.Add(Me.txtATK)
        Me.pnCalculo.Controls.Add(Me.txtVMAX)
        Me.pnCalculo.Controls.Add(Me.txtX)
        Me.pnCalculo.Controls.Add(Me.txtLWA)
        Me.pnCalculo.Controls.Add(Me.txtAPT)
        Me.pnCalculo.Controls.Add(Me.txtVZU)
        Me.pnCalculo.Controls.Add(Me.lblTv)
        Me.pnCalculo.Controls.Add(Me.lblI)
        Me.pnCalculo.Controls.Add(Me.lblAtk)
        Me.pnCalculo.Controls.Add(Me.lblAtk_u)
        Me.pnCalculo.Controls.Add(Me.lblVmax)
        Me.pnCalculo.Controls.Add(Me.lblVmax_u)
        Me.pnCalculo.Controls.Add(Me.lblX)
        Me.pnCalculo.Controls.Add(Me.lblX_u)
        Me.pnCalculo.Controls.Add(Me.lblApt)
        Me.pnCalculo.Controls.Add(Me.lblApt_u)
        Me.pnCalculo.Controls.Add(Me.Label52)
        Me.pnCalculo.Controls.Add(Me.lblLwa_u)
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.donde = belvovia.controles.orientacion.vertical
        Me.pnCalculo.Location = New System.Drawing.Point(460, 4)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(257, 282)
        Me.pnCalculo.TabIndex = 383
        Me.pnCalculo.tamano = belvovia.controles.tamano.tamano2
        Me.pnCalculo.titulo = "Calculos"
        '
        'rXkr
        '
        Me.rXkr.BackColor = System.Drawing.Color.Transparent
        Me.rXkr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rXkr.ForeColor = System.Drawing.Color.Black
        Me.rXkr.Location = New System.Drawing.Point(161, 138)
        Me.rXkr.Margin = New System.Windows.Forms.Padding(3)
        Me.rXkr.Name = "rXkr"
        Me.rXkr.Size = New System.Drawing.Size(45, 20)
        Me.rXkr.TabIndex = 626
        Me.rXkr.Tag = "12"
        Me.rXkr.Text = "0"
        Me.rXkr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rXkr.Visible = False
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
        Me.txtXKR.Location = New System.Drawing.Point(113, 138)
        Me.txtXKR.Multiline = True
        Me.txtXKR.Name = "txtXKR"
        Me.txtXKR.Size = New System.Drawing.Size(46, 20)
        Me.txtXKR.TabIndex = 625
        Me.txtXKR.Text = "0"
        Me.txtXKR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtXKR.valorExcepcion = 0R
        '
        'lblXkr
        '
        Me.lblXkr.BackColor = System.Drawing.Color.Transparent
        Me.lblXkr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXkr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblXkr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXkr.Location = New System.Drawing.Point(42, 138)
        Me.lblXkr.Name = "lblXkr"
        Me.lblXkr.Size = New System.Drawing.Size(68, 20)
        Me.lblXkr.TabIndex = 624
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
        Me.lblXkr_u.Location = New System.Drawing.Point(206, 138)
        Me.lblXkr_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblXkr_u.Name = "lblXkr_u"
        Me.lblXkr_u.Size = New System.Drawing.Size(44, 20)
        Me.lblXkr_u.TabIndex = 623
        Me.lblXkr_u.Tag = "12"
        Me.lblXkr_u.Text = "m"
        Me.lblXkr_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rYH
        '
        Me.rYH.BackColor = System.Drawing.Color.Transparent
        Me.rYH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rYH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rYH.ForeColor = System.Drawing.Color.Black
        Me.rYH.Location = New System.Drawing.Point(161, 188)
        Me.rYH.Margin = New System.Windows.Forms.Padding(3)
        Me.rYH.Name = "rYH"
        Me.rYH.Size = New System.Drawing.Size(45, 20)
        Me.rYH.TabIndex = 622
        Me.rYH.Tag = "12"
        Me.rYH.Text = "0"
        Me.rYH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rYH.Visible = False
        '
        'rATH
        '
        Me.rATH.BackColor = System.Drawing.Color.Transparent
        Me.rATH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rATH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rATH.ForeColor = System.Drawing.Color.Black
        Me.rATH.Location = New System.Drawing.Point(161, 169)
        Me.rATH.Margin = New System.Windows.Forms.Padding(3)
        Me.rATH.Name = "rATH"
        Me.rATH.Size = New System.Drawing.Size(45, 20)
        Me.rATH.TabIndex = 621
        Me.rATH.Tag = "12"
        Me.rATH.Text = "0"
        Me.rATH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rATH.Visible = False
        '
        'txtYH
        '
        Me.txtYH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYH.conDecimal = True
        Me.txtYH.conNegativo = False
        Me.txtYH.conTexto = False
        Me.txtYH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYH.ForeColor = System.Drawing.Color.Black
        Me.txtYH.limiteMaximo = 0R
        Me.txtYH.limiteMinimo = 0R
        Me.txtYH.Location = New System.Drawing.Point(113, 188)
        Me.txtYH.Multiline = True
        Me.txtYH.Name = "txtYH"
        Me.txtYH.Size = New System.Drawing.Size(46, 20)
        Me.txtYH.TabIndex = 620
        Me.txtYH.Text = "0"
        Me.txtYH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtYH.valorExcepcion = 0R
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
        Me.txtATH.Location = New System.Drawing.Point(113, 169)
        Me.txtATH.Multiline = True
        Me.txtATH.Name = "txtATH"
        Me.txtATH.Size = New System.Drawing.Size(46, 20)
        Me.txtATH.TabIndex = 619
        Me.txtATH.Text = "0"
        Me.txtATH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtATH.valorExcepcion = 0R
        '
        'lblYh
        '
        Me.lblYh.BackColor = System.Drawing.Color.Transparent
        Me.lblYh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblYh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblYh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYh.Location = New System.Drawing.Point(42, 188)
        Me.lblYh.Name = "lblYh"
        Me.lblYh.Size = New System.Drawing.Size(68, 20)
        Me.lblYh.TabIndex = 618
        Me.lblYh.Tag = "12"
        Me.lblYh.Text = "Yh"
        Me.lblYh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYh_u
        '
        Me.lblYh_u.BackColor = System.Drawing.Color.Transparent
        Me.lblYh_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblYh_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYh_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblYh_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYh_u.Location = New System.Drawing.Point(206, 188)
        Me.lblYh_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblYh_u.Name = "lblYh_u"
        Me.lblYh_u.Size = New System.Drawing.Size(44, 20)
        Me.lblYh_u.TabIndex = 617
        Me.lblYh_u.Tag = "12"
        Me.lblYh_u.Text = "m"
        Me.lblYh_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAth
        '
        Me.lblAth.BackColor = System.Drawing.Color.Transparent
        Me.lblAth.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAth.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAth.Location = New System.Drawing.Point(42, 169)
        Me.lblAth.Name = "lblAth"
        Me.lblAth.Size = New System.Drawing.Size(68, 20)
        Me.lblAth.TabIndex = 616
        Me.lblAth.Tag = "12"
        Me.lblAth.Text = "Δth"
        Me.lblAth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAth_u
        '
        Me.lblAth_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAth_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAth_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAth_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAth_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAth_u.Location = New System.Drawing.Point(206, 169)
        Me.lblAth_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblAth_u.Name = "lblAth_u"
        Me.lblAth_u.Size = New System.Drawing.Size(44, 20)
        Me.lblAth_u.TabIndex = 615
        Me.lblAth_u.Tag = "12"
        Me.lblAth_u.Text = "K"
        Me.lblAth_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rApt
        '
        Me.rApt.BackColor = System.Drawing.Color.Transparent
        Me.rApt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rApt.ForeColor = System.Drawing.Color.Black
        Me.rApt.Location = New System.Drawing.Point(161, 24)
        Me.rApt.Margin = New System.Windows.Forms.Padding(3)
        Me.rApt.Name = "rApt"
        Me.rApt.Size = New System.Drawing.Size(45, 20)
        Me.rApt.TabIndex = 609
        Me.rApt.Tag = "12"
        Me.rApt.Text = "0"
        Me.rApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rTv
        '
        Me.rTv.BackColor = System.Drawing.Color.Transparent
        Me.rTv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rTv.ForeColor = System.Drawing.Color.Black
        Me.rTv.Location = New System.Drawing.Point(161, 256)
        Me.rTv.Margin = New System.Windows.Forms.Padding(3)
        Me.rTv.Name = "rTv"
        Me.rTv.Size = New System.Drawing.Size(45, 20)
        Me.rTv.TabIndex = 608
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
        Me.rI.Location = New System.Drawing.Point(161, 238)
        Me.rI.Margin = New System.Windows.Forms.Padding(3)
        Me.rI.Name = "rI"
        Me.rI.Size = New System.Drawing.Size(45, 20)
        Me.rI.TabIndex = 607
        Me.rI.Tag = "12"
        Me.rI.Text = "0"
        Me.rI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAtk
        '
        Me.rAtk.BackColor = System.Drawing.Color.Transparent
        Me.rAtk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAtk.ForeColor = System.Drawing.Color.Black
        Me.rAtk.Location = New System.Drawing.Point(161, 119)
        Me.rAtk.Margin = New System.Windows.Forms.Padding(3)
        Me.rAtk.Name = "rAtk"
        Me.rAtk.Size = New System.Drawing.Size(45, 20)
        Me.rAtk.TabIndex = 605
        Me.rAtk.Tag = "12"
        Me.rAtk.Text = "0"
        Me.rAtk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rAtk.Visible = False
        '
        'rVmax
        '
        Me.rVmax.BackColor = System.Drawing.Color.Transparent
        Me.rVmax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVmax.ForeColor = System.Drawing.Color.Black
        Me.rVmax.Location = New System.Drawing.Point(161, 89)
        Me.rVmax.Margin = New System.Windows.Forms.Padding(3)
        Me.rVmax.Name = "rVmax"
        Me.rVmax.Size = New System.Drawing.Size(45, 20)
        Me.rVmax.TabIndex = 604
        Me.rVmax.Tag = "12"
        Me.rVmax.Text = "0"
        Me.rVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rVmax.Visible = False
        '
        'rX
        '
        Me.rX.BackColor = System.Drawing.Color.Transparent
        Me.rX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rX.ForeColor = System.Drawing.Color.Black
        Me.rX.Location = New System.Drawing.Point(161, 70)
        Me.rX.Margin = New System.Windows.Forms.Padding(3)
        Me.rX.Name = "rX"
        Me.rX.Size = New System.Drawing.Size(45, 20)
        Me.rX.TabIndex = 603
        Me.rX.Tag = "12"
        Me.rX.Text = "0"
        Me.rX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwa
        '
        Me.rLwa.BackColor = System.Drawing.Color.Transparent
        Me.rLwa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwa.ForeColor = System.Drawing.Color.Black
        Me.rLwa.Location = New System.Drawing.Point(161, 43)
        Me.rLwa.Margin = New System.Windows.Forms.Padding(3)
        Me.rLwa.Name = "rLwa"
        Me.rLwa.Size = New System.Drawing.Size(45, 20)
        Me.rLwa.TabIndex = 602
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
        Me.rVzu.Location = New System.Drawing.Point(161, 6)
        Me.rVzu.Margin = New System.Windows.Forms.Padding(3)
        Me.rVzu.Name = "rVzu"
        Me.rVzu.Size = New System.Drawing.Size(45, 20)
        Me.rVzu.TabIndex = 601
        Me.rVzu.Tag = "12"
        Me.rVzu.Text = "0"
        Me.rVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtTV.Location = New System.Drawing.Point(113, 256)
        Me.txtTV.Multiline = True
        Me.txtTV.Name = "txtTV"
        Me.txtTV.Size = New System.Drawing.Size(46, 20)
        Me.txtTV.TabIndex = 476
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
        Me.txtI.Location = New System.Drawing.Point(113, 238)
        Me.txtI.Multiline = True
        Me.txtI.Name = "txtI"
        Me.txtI.Size = New System.Drawing.Size(46, 20)
        Me.txtI.TabIndex = 475
        Me.txtI.Text = "0"
        Me.txtI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtI.valorExcepcion = 0R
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
        Me.txtATK.Location = New System.Drawing.Point(113, 119)
        Me.txtATK.Multiline = True
        Me.txtATK.Name = "txtATK"
        Me.txtATK.Size = New System.Drawing.Size(46, 20)
        Me.txtATK.TabIndex = 473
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
        Me.txtVMAX.Location = New System.Drawing.Point(113, 89)
        Me.txtVMAX.Multiline = True
        Me.txtVMAX.Name = "txtVMAX"
        Me.txtVMAX.Size = New System.Drawing.Size(46, 20)
        Me.txtVMAX.TabIndex = 472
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
        Me.txtX.Location = New System.Drawing.Point(113, 70)
        Me.txtX.Multiline = True
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(46, 20)
        Me.txtX.TabIndex = 470
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtX.valorExcepcion = 0R
        '
        'txtLWA
        '
        Me.txtLWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLWA.conDecimal = False
        Me.txtLWA.conNegativo = False
        Me.txtLWA.conTexto = False
        Me.txtLWA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWA.ForeColor = System.Drawing.Color.Black
        Me.txtLWA.limiteMaximo = 0R
        Me.txtLWA.limiteMinimo = 0R
        Me.txtLWA.Location = New System.Drawing.Point(113, 43)
        Me.txtLWA.Multiline = True
        Me.txtLWA.Name = "txtLWA"
        Me.txtLWA.Size = New System.Drawing.Size(46, 20)
        Me.txtLWA.TabIndex = 469
        Me.txtLWA.Text = "0"
        Me.txtLWA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLWA.valorExcepcion = 0R
        '
        'txtAPT
        '
        Me.txtAPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPT.conDecimal = False
        Me.txtAPT.conNegativo = False
        Me.txtAPT.conTexto = False
        Me.txtAPT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT.ForeColor = System.Drawing.Color.Black
        Me.txtAPT.limiteMaximo = 0R
        Me.txtAPT.limiteMinimo = 0R
        Me.txtAPT.Location = New System.Drawing.Point(113, 24)
        Me.txtAPT.Multiline = True
        Me.txtAPT.Name = "txtAPT"
        Me.txtAPT.Size = New System.Drawing.Size(46, 20)
        Me.txtAPT.TabIndex = 468
        Me.txtAPT.Text = "0"
        Me.txtAPT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAPT.valorExcepcion = 0R
        '
        'txtVZU
        '
        Me.txtVZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZU.conDecimal = False
        Me.txtVZU.conNegativo = False
        Me.txtVZU.conTexto = False
        Me.txtVZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU.ForeColor = System.Drawing.Color.Black
        Me.txtVZU.limiteMaximo = 0R
        Me.txtVZU.limiteMinimo = 0R
        Me.txtVZU.Location = New System.Drawing.Point(113, 6)
        Me.txtVZU.Multiline = True
        Me.txtVZU.Name = "txtVZU"
        Me.txtVZU.Size = New System.Drawing.Size(46, 20)
        Me.txtVZU.TabIndex = 467
        Me.txtVZU.Text = "0"
        Me.txtVZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVZU.valorExcepcion = 0R
        '
        'lblTv
        '
        Me.lblTv.BackColor = System.Drawing.Color.Transparent
        Me.lblTv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTv.Location = New System.Drawing.Point(42, 256)
        Me.lblTv.Name = "lblTv"
        Me.lblTv.Size = New System.Drawing.Size(68, 20)
        Me.lblTv.TabIndex = 463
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
        Me.lblI.Location = New System.Drawing.Point(42, 238)
        Me.lblI.Name = "lblI"
        Me.lblI.Size = New System.Drawing.Size(68, 20)
        Me.lblI.TabIndex = 461
        Me.lblI.Tag = "12"
        Me.lblI.Text = "I"
        Me.lblI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAtk
        '
        Me.lblAtk.BackColor = System.Drawing.Color.Transparent
        Me.lblAtk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAtk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtk.Location = New System.Drawing.Point(42, 119)
        Me.lblAtk.Name = "lblAtk"
        Me.lblAtk.Size = New System.Drawing.Size(68, 20)
        Me.lblAtk.TabIndex = 456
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
        Me.lblAtk_u.Location = New System.Drawing.Point(206, 119)
        Me.lblAtk_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblAtk_u.Name = "lblAtk_u"
        Me.lblAtk_u.Size = New System.Drawing.Size(44, 20)
        Me.lblAtk_u.TabIndex = 455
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
        Me.lblVmax.Location = New System.Drawing.Point(42, 89)
        Me.lblVmax.Name = "lblVmax"
        Me.lblVmax.Size = New System.Drawing.Size(68, 20)
        Me.lblVmax.TabIndex = 453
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
        Me.lblVmax_u.Location = New System.Drawing.Point(206, 89)
        Me.lblVmax_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVmax_u.Name = "lblVmax_u"
        Me.lblVmax_u.Size = New System.Drawing.Size(44, 20)
        Me.lblVmax_u.TabIndex = 452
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
        Me.lblX.Location = New System.Drawing.Point(42, 70)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(68, 20)
        Me.lblX.TabIndex = 450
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
        Me.lblX_u.Location = New System.Drawing.Point(206, 70)
        Me.lblX_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblX_u.Name = "lblX_u"
        Me.lblX_u.Size = New System.Drawing.Size(44, 20)
        Me.lblX_u.TabIndex = 449
        Me.lblX_u.Tag = "12"
        Me.lblX_u.Text = "m"
        Me.lblX_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(42, 24)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(68, 20)
        Me.lblApt.TabIndex = 420
        Me.lblApt.Tag = "12"
        Me.lblApt.Text = "Δpt"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApt_u
        '
        Me.lblApt_u.BackColor = System.Drawing.Color.Transparent
        Me.lblApt_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblApt_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt_u.Location = New System.Drawing.Point(206, 24)
        Me.lblApt_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblApt_u.Name = "lblApt_u"
        Me.lblApt_u.Size = New System.Drawing.Size(44, 20)
        Me.lblApt_u.TabIndex = 419
        Me.lblApt_u.Tag = "12"
        Me.lblApt_u.Text = "Pa"
        Me.lblApt_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label52.Location = New System.Drawing.Point(42, 43)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(68, 20)
        Me.Label52.TabIndex = 414
        Me.Label52.Tag = "12"
        Me.Label52.Text = "Lwa"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwa_u
        '
        Me.lblLwa_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwa_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa_u.Location = New System.Drawing.Point(206, 43)
        Me.lblLwa_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLwa_u.Name = "lblLwa_u"
        Me.lblLwa_u.Size = New System.Drawing.Size(44, 20)
        Me.lblLwa_u.TabIndex = 413
        Me.lblLwa_u.Tag = "12"
        Me.lblLwa_u.Text = "dB(A)"
        Me.lblLwa_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(42, 6)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(68, 20)
        Me.lblVzu.TabIndex = 408
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "Vzu/Vab"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu_u
        '
        Me.lblVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu_u.Location = New System.Drawing.Point(206, 6)
        Me.lblVzu_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(44, 20)
        Me.lblVzu_u.TabIndex = 407
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picD
        '
        Me.picD.Location = New System.Drawing.Point(3, 221)
        Me.picD.Name = "picD"
        Me.picD.Size = New System.Drawing.Size(64, 64)
        Me.picD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picD.TabIndex = 382
        Me.picD.TabStop = False
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.cmbAire)
        Me.pnDatos.Controls.Add(Me.lblAire)
        Me.pnDatos.Controls.Add(Me.lblVena)
        Me.pnDatos.Controls.Add(Me.cmbVena)
        Me.pnDatos.Controls.Add(Me.lblTipo)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.lblCompuerta)
        Me.pnDatos.Controls.Add(Me.cmbCompuerta)
        Me.pnDatos.donde = belvovia.controles.orientacion.vertical
        Me.pnDatos.Location = New System.Drawing.Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(257, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.tamano2
        Me.pnDatos.titulo = "Datos"
        '
        'cmbAire
        '
        Me.cmbAire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAire.Location = New System.Drawing.Point(179, 34)
        Me.cmbAire.MaxLength = 4
        Me.cmbAire.Name = "cmbAire"
        Me.cmbAire.Size = New System.Drawing.Size(72, 22)
        Me.cmbAire.TabIndex = 462
        '
        'lblAire
        '
        Me.lblAire.BackColor = System.Drawing.Color.Transparent
        Me.lblAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAire.Location = New System.Drawing.Point(37, 36)
        Me.lblAire.Name = "lblAire"
        Me.lblAire.Size = New System.Drawing.Size(136, 18)
        Me.lblAire.TabIndex = 461
        Me.lblAire.Tag = "12"
        Me.lblAire.Text = "Aire"
        Me.lblAire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVena
        '
        Me.lblVena.BackColor = System.Drawing.Color.Transparent
        Me.lblVena.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVena.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVena.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVena.Location = New System.Drawing.Point(37, 61)
        Me.lblVena.Name = "lblVena"
        Me.lblVena.Size = New System.Drawing.Size(136, 18)
        Me.lblVena.TabIndex = 431
        Me.lblVena.Tag = "12"
        Me.lblVena.Text = "Vena de aire"
        Me.lblVena.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbVena
        '
        Me.cmbVena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVena.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVena.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbVena.Location = New System.Drawing.Point(179, 59)
        Me.cmbVena.MaxLength = 4
        Me.cmbVena.Name = "cmbVena"
        Me.cmbVena.Size = New System.Drawing.Size(72, 22)
        Me.cmbVena.TabIndex = 430
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(37, 11)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(136, 18)
        Me.lblTipo.TabIndex = 424
        Me.lblTipo.Tag = "12"
        Me.lblTipo.Text = "Tipo"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTipo.Location = New System.Drawing.Point(179, 9)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(72, 22)
        Me.cmbTipo.TabIndex = 423
        '
        'lblCompuerta
        '
        Me.lblCompuerta.BackColor = System.Drawing.Color.Transparent
        Me.lblCompuerta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompuerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCompuerta.Location = New System.Drawing.Point(37, 84)
        Me.lblCompuerta.Name = "lblCompuerta"
        Me.lblCompuerta.Size = New System.Drawing.Size(136, 18)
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
        Me.cmbCompuerta.Location = New System.Drawing.Point(179, 85)
        Me.cmbCompuerta.MaxLength = 4
        Me.cmbCompuerta.Name = "cmbCompuerta"
        Me.cmbCompuerta.Size = New System.Drawing.Size(72, 22)
        Me.cmbCompuerta.TabIndex = 421
        '
        'picSIA
        '
        Me.picSIA.BackColor = System.Drawing.Color.White
        Me.picSIA.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSIA.Location = New System.Drawing.Point(3, 3)
        Me.picSIA.Name = "picSIA"
        Me.picSIA.Size = New System.Drawing.Size(200, 140)
        Me.picSIA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picSIA.TabIndex = 375
        Me.picSIA.TabStop = False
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
        Me.dgModels.Size = New System.Drawing.Size(732, 259)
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
        Me.tsMenu.Location = New System.Drawing.Point(362, 1)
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
        'frmSIA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(732, 612)
        Me.Name = "frmSIA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        CType(Me.picD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDatos.ResumeLayout(False)
        CType(Me.picSIA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
