<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJK
    Inherits belvovia.controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim componentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJK))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.lblBIMPlenum = New System.Windows.Forms.Label()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picConducto = New System.Windows.Forms.PictureBox()
        Me.picLibre = New System.Windows.Forms.PictureBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.rGrados = New System.Windows.Forms.Label()
        Me.txtGRADOS = New belvovia.controles.mCaja()
        Me.lblGrados = New System.Windows.Forms.Label()
        Me.lblGrados_u = New System.Windows.Forms.Label()
        Me.rVstirn = New System.Windows.Forms.Label()
        Me.txtVSTIRN = New belvovia.controles.mCaja()
        Me.lblVstirn = New System.Windows.Forms.Label()
        Me.lblVstirn_u = New System.Windows.Forms.Label()
        Me.rApt = New System.Windows.Forms.Label()
        Me.rLwa = New System.Windows.Forms.Label()
        Me.rVzu = New System.Windows.Forms.Label()
        Me.txtLWA = New belvovia.controles.mCaja()
        Me.txtAPT = New belvovia.controles.mCaja()
        Me.txtVZU = New belvovia.controles.mCaja()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.lblApt_u = New System.Windows.Forms.Label()
        Me.lblLwa = New System.Windows.Forms.Label()
        Me.lblLwa_u = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbB = New belvovia.controles.FlatComboBox()
        Me.lblB = New System.Windows.Forms.Label()
        Me.cmbH = New belvovia.controles.FlatComboBox()
        Me.lstB = New System.Windows.Forms.ListBox()
        Me.lstH = New System.Windows.Forms.ListBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.lblEjecucion = New System.Windows.Forms.Label()
        Me.cmbEjecucion = New belvovia.controles.FlatComboBox()
        Me.cmbConexion = New belvovia.controles.FlatComboBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbTipo = New belvovia.controles.FlatComboBox()
        Me.picJK = New System.Windows.Forms.PictureBox()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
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
        CType(Me.picConducto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLibre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picJK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.spcGrande.Panel1.Controls.Add(Me.lblBIMPlenum)
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.spcGrande.Size = New System.Drawing.Size(739, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 1
        '
        'lblBIMPlenum
        '
        Me.lblBIMPlenum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBIMPlenum.BackColor = System.Drawing.Color.Transparent
        Me.lblBIMPlenum.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBIMPlenum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBIMPlenum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBIMPlenum.Location = New System.Drawing.Point(254, 4)
        Me.lblBIMPlenum.Name = "lblBIMPlenum"
        Me.lblBIMPlenum.Size = New System.Drawing.Size(479, 18)
        Me.lblBIMPlenum.TabIndex = 430
        Me.lblBIMPlenum.Tag = "12"
        Me.lblBIMPlenum.Text = "Valores de cálculo solo para plenum de conexión estándar"
        Me.lblBIMPlenum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBIMPlenum.Visible = False
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picConducto)
        Me.spnInicio.Controls.Add(Me.picLibre)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picJK)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(729, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picConducto
        '
        Me.picConducto.Location = New System.Drawing.Point(139, 221)
        Me.picConducto.Name = "picConducto"
        Me.picConducto.Size = New System.Drawing.Size(64, 64)
        Me.picConducto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picConducto.TabIndex = 382
        Me.picConducto.TabStop = False
        '
        'picLibre
        '
        Me.picLibre.Location = New System.Drawing.Point(5, 221)
        Me.picLibre.Name = "picLibre"
        Me.picLibre.Size = New System.Drawing.Size(64, 64)
        Me.picLibre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLibre.TabIndex = 380
        Me.picLibre.TabStop = False
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.rGrados)
        Me.pnCalculo.Controls.Add(Me.txtGRADOS)
        Me.pnCalculo.Controls.Add(Me.lblGrados)
        Me.pnCalculo.Controls.Add(Me.lblGrados_u)
        Me.pnCalculo.Controls.Add(Me.rVstirn)
        Me.pnCalculo.Controls.Add(Me.txtVSTIRN)
        Me.pnCalculo.Controls.Add(Me.lblVstirn)
        Me.pnCalculo.Controls.Add(Me.lblVstirn_u)
        Me.pnCalculo.Controls.Add(Me.rApt)
        Me.pnCalculo.Controls.Add(Me.rLwa)
        Me.pnCalculo.Controls.Add(Me.rVzu)
        Me.pnCalculo.Controls.Add(Me.txtLWA)
        Me.pnCalculo.Controls.Add(Me.txtAPT)
        Me.pnCalculo.Controls.Add(Me.txtVZU)
        Me.pnCalculo.Controls.Add(Me.lblApt)
        Me.pnCalculo.Controls.Add(Me.lblApt_u)
        Me.pnCalculo.Controls.Add(Me.lblLwa)
        Me.pnCalculo.Controls.Add(Me.lblLwa_u)
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.donde = CType(1, belvovia.controles.orientacion)
        Me.pnCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnCalculo.Location = New System.Drawing.Point(462, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(257, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = CType(2, belvovia.controles.tamano)
        Me.pnCalculo.titulo = "Calculos"
        '
        'rGrados
        '
        Me.rGrados.BackColor = System.Drawing.Color.Transparent
        Me.rGrados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rGrados.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rGrados.ForeColor = System.Drawing.Color.Black
        Me.rGrados.Location = New System.Drawing.Point(161, 37)
        Me.rGrados.Margin = New System.Windows.Forms.Padding(3)
        Me.rGrados.Name = "rGrados"
        Me.rGrados.Size = New System.Drawing.Size(45, 20)
        Me.rGrados.TabIndex = 621
        Me.rGrados.Tag = "12"
        Me.rGrados.Text = "0"
        Me.rGrados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGRADOS
        '
        Me.txtGRADOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGRADOS.conDecimal = False
        Me.txtGRADOS.conNegativo = False
        Me.txtGRADOS.conTexto = False
        Me.txtGRADOS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGRADOS.ForeColor = System.Drawing.Color.Black
        Me.txtGRADOS.limiteMaximo = 0.0R
        Me.txtGRADOS.limiteMinimo = 0.0R
        Me.txtGRADOS.Location = New System.Drawing.Point(113, 37)
        Me.txtGRADOS.Multiline = True
        Me.txtGRADOS.Name = "txtGRADOS"
        Me.txtGRADOS.Size = New System.Drawing.Size(46, 20)
        Me.txtGRADOS.TabIndex = 620
        Me.txtGRADOS.Text = "0"
        Me.txtGRADOS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtGRADOS.valorExcepcion = 0.0R
        '
        'lblGrados
        '
        Me.lblGrados.BackColor = System.Drawing.Color.Transparent
        Me.lblGrados.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblGrados.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrados.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblGrados.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGrados.Location = New System.Drawing.Point(42, 11)
        Me.lblGrados.Name = "lblGrados"
        Me.lblGrados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGrados.Size = New System.Drawing.Size(196, 20)
        Me.lblGrados.TabIndex = 619
        Me.lblGrados.Tag = "12"
        Me.lblGrados.Text = "Posición de lamas (α)"
        Me.lblGrados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGrados_u
        '
        Me.lblGrados_u.BackColor = System.Drawing.Color.Transparent
        Me.lblGrados_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblGrados_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrados_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblGrados_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGrados_u.Location = New System.Drawing.Point(206, 37)
        Me.lblGrados_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGrados_u.Name = "lblGrados_u"
        Me.lblGrados_u.Size = New System.Drawing.Size(29, 20)
        Me.lblGrados_u.TabIndex = 618
        Me.lblGrados_u.Tag = "12"
        Me.lblGrados_u.Text = "°"
        Me.lblGrados_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rVstirn
        '
        Me.rVstirn.BackColor = System.Drawing.Color.Transparent
        Me.rVstirn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVstirn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVstirn.ForeColor = System.Drawing.Color.Black
        Me.rVstirn.Location = New System.Drawing.Point(161, 70)
        Me.rVstirn.Margin = New System.Windows.Forms.Padding(3)
        Me.rVstirn.Name = "rVstirn"
        Me.rVstirn.Size = New System.Drawing.Size(45, 20)
        Me.rVstirn.TabIndex = 613
        Me.rVstirn.Tag = "12"
        Me.rVstirn.Text = "0"
        Me.rVstirn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVSTIRN
        '
        Me.txtVSTIRN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVSTIRN.conDecimal = True
        Me.txtVSTIRN.conNegativo = False
        Me.txtVSTIRN.conTexto = False
        Me.txtVSTIRN.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVSTIRN.ForeColor = System.Drawing.Color.Black
        Me.txtVSTIRN.limiteMaximo = 0.0R
        Me.txtVSTIRN.limiteMinimo = 0.0R
        Me.txtVSTIRN.Location = New System.Drawing.Point(113, 70)
        Me.txtVSTIRN.Multiline = True
        Me.txtVSTIRN.Name = "txtVSTIRN"
        Me.txtVSTIRN.Size = New System.Drawing.Size(46, 20)
        Me.txtVSTIRN.TabIndex = 612
        Me.txtVSTIRN.Text = "0"
        Me.txtVSTIRN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVSTIRN.valorExcepcion = 0.0R
        '
        'lblVstirn
        '
        Me.lblVstirn.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVstirn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVstirn.Location = New System.Drawing.Point(42, 70)
        Me.lblVstirn.Name = "lblVstirn"
        Me.lblVstirn.Size = New System.Drawing.Size(68, 20)
        Me.lblVstirn.TabIndex = 611
        Me.lblVstirn.Tag = "12"
        Me.lblVstirn.Text = "Vstirn"
        Me.lblVstirn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVstirn_u
        '
        Me.lblVstirn_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirn_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirn_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirn_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVstirn_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVstirn_u.Location = New System.Drawing.Point(206, 70)
        Me.lblVstirn_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVstirn_u.Name = "lblVstirn_u"
        Me.lblVstirn_u.Size = New System.Drawing.Size(44, 20)
        Me.lblVstirn_u.TabIndex = 610
        Me.lblVstirn_u.Tag = "12"
        Me.lblVstirn_u.Text = "m/s"
        Me.lblVstirn_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rApt
        '
        Me.rApt.BackColor = System.Drawing.Color.Transparent
        Me.rApt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rApt.ForeColor = System.Drawing.Color.Black
        Me.rApt.Location = New System.Drawing.Point(161, 108)
        Me.rApt.Margin = New System.Windows.Forms.Padding(3)
        Me.rApt.Name = "rApt"
        Me.rApt.Size = New System.Drawing.Size(45, 20)
        Me.rApt.TabIndex = 609
        Me.rApt.Tag = "12"
        Me.rApt.Text = "0"
        Me.rApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwa
        '
        Me.rLwa.BackColor = System.Drawing.Color.Transparent
        Me.rLwa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwa.ForeColor = System.Drawing.Color.Black
        Me.rLwa.Location = New System.Drawing.Point(161, 127)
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
        Me.rVzu.Location = New System.Drawing.Point(161, 89)
        Me.rVzu.Margin = New System.Windows.Forms.Padding(3)
        Me.rVzu.Name = "rVzu"
        Me.rVzu.Size = New System.Drawing.Size(45, 20)
        Me.rVzu.TabIndex = 601
        Me.rVzu.Tag = "12"
        Me.rVzu.Text = "0"
        Me.rVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWA
        '
        Me.txtLWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLWA.conDecimal = False
        Me.txtLWA.conNegativo = False
        Me.txtLWA.conTexto = False
        Me.txtLWA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWA.ForeColor = System.Drawing.Color.Black
        Me.txtLWA.limiteMaximo = 0.0R
        Me.txtLWA.limiteMinimo = 0.0R
        Me.txtLWA.Location = New System.Drawing.Point(113, 127)
        Me.txtLWA.Multiline = True
        Me.txtLWA.Name = "txtLWA"
        Me.txtLWA.Size = New System.Drawing.Size(46, 20)
        Me.txtLWA.TabIndex = 469
        Me.txtLWA.Text = "0"
        Me.txtLWA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLWA.valorExcepcion = 0.0R
        '
        'txtAPT
        '
        Me.txtAPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPT.conDecimal = False
        Me.txtAPT.conNegativo = False
        Me.txtAPT.conTexto = False
        Me.txtAPT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT.ForeColor = System.Drawing.Color.Black
        Me.txtAPT.limiteMaximo = 0.0R
        Me.txtAPT.limiteMinimo = 0.0R
        Me.txtAPT.Location = New System.Drawing.Point(113, 108)
        Me.txtAPT.Multiline = True
        Me.txtAPT.Name = "txtAPT"
        Me.txtAPT.Size = New System.Drawing.Size(46, 20)
        Me.txtAPT.TabIndex = 468
        Me.txtAPT.Text = "0"
        Me.txtAPT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAPT.valorExcepcion = 0.0R
        '
        'txtVZU
        '
        Me.txtVZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZU.conDecimal = False
        Me.txtVZU.conNegativo = False
        Me.txtVZU.conTexto = False
        Me.txtVZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU.ForeColor = System.Drawing.Color.Black
        Me.txtVZU.limiteMaximo = 0.0R
        Me.txtVZU.limiteMinimo = 0.0R
        Me.txtVZU.Location = New System.Drawing.Point(113, 89)
        Me.txtVZU.Multiline = True
        Me.txtVZU.Name = "txtVZU"
        Me.txtVZU.Size = New System.Drawing.Size(46, 20)
        Me.txtVZU.TabIndex = 467
        Me.txtVZU.Text = "0"
        Me.txtVZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVZU.valorExcepcion = 0.0R
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(42, 108)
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
        Me.lblApt_u.Location = New System.Drawing.Point(206, 108)
        Me.lblApt_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblApt_u.Name = "lblApt_u"
        Me.lblApt_u.Size = New System.Drawing.Size(44, 20)
        Me.lblApt_u.TabIndex = 419
        Me.lblApt_u.Tag = "12"
        Me.lblApt_u.Text = "Pa"
        Me.lblApt_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLwa
        '
        Me.lblLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa.Location = New System.Drawing.Point(42, 127)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(68, 20)
        Me.lblLwa.TabIndex = 414
        Me.lblLwa.Tag = "12"
        Me.lblLwa.Text = "Lwa"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwa_u
        '
        Me.lblLwa_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwa_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa_u.Location = New System.Drawing.Point(206, 127)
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
        Me.lblVzu.Location = New System.Drawing.Point(42, 89)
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
        Me.lblVzu_u.Location = New System.Drawing.Point(206, 89)
        Me.lblVzu_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(44, 20)
        Me.lblVzu_u.TabIndex = 407
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.cmbB)
        Me.pnDatos.Controls.Add(Me.lblB)
        Me.pnDatos.Controls.Add(Me.cmbH)
        Me.pnDatos.Controls.Add(Me.lstB)
        Me.pnDatos.Controls.Add(Me.lstH)
        Me.pnDatos.Controls.Add(Me.lblH)
        Me.pnDatos.Controls.Add(Me.lblEjecucion)
        Me.pnDatos.Controls.Add(Me.cmbEjecucion)
        Me.pnDatos.Controls.Add(Me.cmbConexion)
        Me.pnDatos.Controls.Add(Me.lblTipo)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.donde = CType(1, belvovia.controles.orientacion)
        Me.pnDatos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnDatos.Location = New System.Drawing.Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(257, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = CType(2, belvovia.controles.tamano)
        Me.pnDatos.titulo = "Datos"
        '
        'cmbB
        '
        Me.cmbB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbB.Items.AddRange(New Object() {"0", "0"})
        Me.cmbB.Location = New System.Drawing.Point(183, 63)
        Me.cmbB.MaxLength = 4
        Me.cmbB.Name = "cmbB"
        Me.cmbB.Size = New System.Drawing.Size(72, 22)
        Me.cmbB.TabIndex = 480
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblB.Location = New System.Drawing.Point(45, 63)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(116, 22)
        Me.lblB.TabIndex = 481
        Me.lblB.Tag = "12"
        Me.lblB.Text = "B"
        Me.lblB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbH
        '
        Me.cmbH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbH.Items.AddRange(New Object() {"0", "0"})
        Me.cmbH.Location = New System.Drawing.Point(183, 84)
        Me.cmbH.MaxLength = 4
        Me.cmbH.Name = "cmbH"
        Me.cmbH.Size = New System.Drawing.Size(72, 22)
        Me.cmbH.TabIndex = 483
        '
        'lstB
        '
        Me.lstB.BackColor = System.Drawing.Color.White
        Me.lstB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstB.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lstB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstB.IntegralHeight = False
        Me.lstB.ItemHeight = 16
        Me.lstB.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstB.Location = New System.Drawing.Point(167, 63)
        Me.lstB.Name = "lstB"
        Me.lstB.Size = New System.Drawing.Size(31, 22)
        Me.lstB.TabIndex = 482
        '
        'lstH
        '
        Me.lstH.BackColor = System.Drawing.Color.White
        Me.lstH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstH.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lstH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstH.IntegralHeight = False
        Me.lstH.ItemHeight = 16
        Me.lstH.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstH.Location = New System.Drawing.Point(167, 84)
        Me.lstH.Margin = New System.Windows.Forms.Padding(5)
        Me.lstH.Name = "lstH"
        Me.lstH.Size = New System.Drawing.Size(31, 22)
        Me.lstH.TabIndex = 485
        '
        'lblH
        '
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblH.Location = New System.Drawing.Point(45, 84)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(116, 22)
        Me.lblH.TabIndex = 484
        Me.lblH.Tag = "12"
        Me.lblH.Text = "H"
        Me.lblH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEjecucion
        '
        Me.lblEjecucion.BackColor = System.Drawing.Color.Transparent
        Me.lblEjecucion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEjecucion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEjecucion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEjecucion.Location = New System.Drawing.Point(39, 36)
        Me.lblEjecucion.Name = "lblEjecucion"
        Me.lblEjecucion.Size = New System.Drawing.Size(136, 18)
        Me.lblEjecucion.TabIndex = 479
        Me.lblEjecucion.Tag = "12"
        Me.lblEjecucion.Text = "Ejecución"
        Me.lblEjecucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEjecucion
        '
        Me.cmbEjecucion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEjecucion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEjecucion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEjecucion.Location = New System.Drawing.Point(183, 34)
        Me.cmbEjecucion.MaxLength = 4
        Me.cmbEjecucion.Name = "cmbEjecucion"
        Me.cmbEjecucion.Size = New System.Drawing.Size(72, 22)
        Me.cmbEjecucion.TabIndex = 478
        '
        'cmbConexion
        '
        Me.cmbConexion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConexion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbConexion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbConexion.Location = New System.Drawing.Point(42, 146)
        Me.cmbConexion.MaxLength = 4
        Me.cmbConexion.Name = "cmbConexion"
        Me.cmbConexion.Size = New System.Drawing.Size(211, 22)
        Me.cmbConexion.TabIndex = 460
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(39, 10)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(136, 18)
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
        Me.cmbTipo.Location = New System.Drawing.Point(183, 8)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(72, 22)
        Me.cmbTipo.TabIndex = 452
        '
        'picJK
        '
        Me.picJK.BackColor = System.Drawing.Color.White
        Me.picJK.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picJK.Location = New System.Drawing.Point(3, 3)
        Me.picJK.Name = "picJK"
        Me.picJK.Size = New System.Drawing.Size(200, 140)
        Me.picJK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picJK.TabIndex = 375
        Me.picJK.TabStop = False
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
        Me.Botonera.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = System.Drawing.Color.White
        Me.Botonera.Location = New System.Drawing.Point(4, -1)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(365, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(componentResourceManager.GetObject("Botonera.valores"), System.Collections.Hashtable)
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
        Me.dgModels.Size = New System.Drawing.Size(739, 259)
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
        Me.tsInfo.Image = CType(componentResourceManager.GetObject("tsInfo.Image"), System.Drawing.Image)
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
        Me.tsBIM.Image = CType(componentResourceManager.GetObject("tsBIM.Image"), System.Drawing.Image)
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
        Me.tsReset.Image = CType(componentResourceManager.GetObject("tsReset.Image"), System.Drawing.Image)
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
        'frmJK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(739, 612)
        Me.Name = "frmJK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picConducto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLibre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        CType(Me.picJK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcGrande As System.Windows.Forms.SplitContainer
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents pnCalculo As belvovia.controles.miPanelTitulo
    Friend WithEvents pnDatos As belvovia.controles.miPanelTitulo
    Friend WithEvents picJK As System.Windows.Forms.PictureBox
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents Botonera As belvovia.controles.miVector
    Friend WithEvents dgModels As belvovia.controles.miDGW
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblApt_u As System.Windows.Forms.Label
    Friend WithEvents lblLwa As System.Windows.Forms.Label
    Friend WithEvents lblLwa_u As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblVzu_u As System.Windows.Forms.Label
    Friend WithEvents picConducto As System.Windows.Forms.PictureBox
    Friend WithEvents picLibre As System.Windows.Forms.PictureBox
    Friend WithEvents txtVZU As belvovia.controles.mCaja
    Friend WithEvents txtLWA As belvovia.controles.mCaja
    Friend WithEvents txtAPT As belvovia.controles.mCaja
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsPB As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents msjTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCalculo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFiltroSi As System.Windows.Forms.ToolStripButton
    Friend WithEvents msjFiltro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsFiltroNo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsConfor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As belvovia.controles.FlatComboBox
    Friend WithEvents cmbConexion As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
    Friend WithEvents cmbB As belvovia.controles.FlatComboBox
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents cmbH As belvovia.controles.FlatComboBox
    Friend WithEvents lstB As System.Windows.Forms.ListBox
    Friend WithEvents lstH As System.Windows.Forms.ListBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents lblEjecucion As System.Windows.Forms.Label
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents rVstirn As System.Windows.Forms.Label
    Friend WithEvents txtVSTIRN As belvovia.controles.mCaja
    Friend WithEvents lblVstirn As System.Windows.Forms.Label
    Friend WithEvents lblVstirn_u As System.Windows.Forms.Label
    Friend WithEvents rGrados As System.Windows.Forms.Label
    Friend WithEvents txtGRADOS As belvovia.controles.mCaja
    Friend WithEvents lblGrados As System.Windows.Forms.Label
    Friend WithEvents lblGrados_u As System.Windows.Forms.Label
End Class
