Partial Class frmBKAEN
    Inherits controles.frmBaseA

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBKAEN))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtApt = New belvovia.controles.mCaja()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtLwaST = New belvovia.controles.mCaja()
        Me.txtVstirn = New belvovia.controles.mCaja()
        Me.lblCaudal = New System.Windows.Forms.Label()
        Me.txtVzu = New belvovia.controles.mCaja()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbB = New belvovia.controles.FlatComboBox()
        Me.btnASG = New System.Windows.Forms.CheckBox()
        Me.lblB = New System.Windows.Forms.Label()
        Me.cmbH = New belvovia.controles.FlatComboBox()
        Me.lstB = New System.Windows.Forms.ListBox()
        Me.lstH = New System.Windows.Forms.ListBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.cmbL = New belvovia.controles.FlatComboBox()
        Me.lblL = New System.Windows.Forms.Label()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.picBK = New System.Windows.Forms.PictureBox()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.pnRayas = New belvovia.controles.miPanelRayas(Me.components)
        Me.pnLWAab = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtLWAab_r = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt8000ab = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt4000ab = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txt2000ab = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt1000ab = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt500ab = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt250ab = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt125ab = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txt63ab = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txt63st = New System.Windows.Forms.Label()
        Me.txt125st = New System.Windows.Forms.Label()
        Me.txt250st = New System.Windows.Forms.Label()
        Me.txt500st = New System.Windows.Forms.Label()
        Me.txt1000st = New System.Windows.Forms.Label()
        Me.txt2000st = New System.Windows.Forms.Label()
        Me.txt4000st = New System.Windows.Forms.Label()
        Me.txt8000st = New System.Windows.Forms.Label()
        Me.txtLWAst_r = New System.Windows.Forms.Label()
        Me.txtAPT_r = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblVstirn_r = New System.Windows.Forms.Label()
        Me.txtVstirn_r = New System.Windows.Forms.Label()
        Me.lblVZU_r = New System.Windows.Forms.Label()
        Me.txtVZU_r = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
        Me.pnGrid = New System.Windows.Forms.Panel()
        Me.dgSeleccion = New belvovia.controles.miDGW()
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
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picBK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        Me.pnRayas.SuspendLayout()
        Me.pnLWAab.SuspendLayout()
        Me.spnImg.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(784, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(784, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(784, 32)
        Me.miTitulo.Text = "BK"
        '
        'spcGrande
        '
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
        Me.spcGrande.Panel2.Controls.Add(Me.pnGrid)
        Me.spcGrande.Size = New System.Drawing.Size(784, 574)
        Me.spcGrande.SplitterDistance = 287
        Me.spcGrande.TabIndex = 0
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picBK)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(775, 258)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.pnCalculo.Controls.Add(Me.Label56)
        Me.pnCalculo.Controls.Add(Me.Label58)
        Me.pnCalculo.Controls.Add(Me.txtApt)
        Me.pnCalculo.Controls.Add(Me.Label52)
        Me.pnCalculo.Controls.Add(Me.Label53)
        Me.pnCalculo.Controls.Add(Me.txtLwaST)
        Me.pnCalculo.Controls.Add(Me.txtVstirn)
        Me.pnCalculo.Controls.Add(Me.lblCaudal)
        Me.pnCalculo.Controls.Add(Me.txtVzu)
        Me.pnCalculo.donde = belvovia.controles.orientacion.derecha
        Me.pnCalculo.Location = New System.Drawing.Point(537, 7)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(234, 244)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.corto
        Me.pnCalculo.titulo = "Calculos"
        '
        'cmbCalculo
        '
        Me.cmbCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculo.ForeColor = System.Drawing.Color.DarkOrange
        Me.cmbCalculo.Location = New System.Drawing.Point(161, 18)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(66, 22)
        Me.cmbCalculo.TabIndex = 462
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label56.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label56.Location = New System.Drawing.Point(61, 65)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(75, 21)
        Me.Label56.TabIndex = 405
        Me.Label56.Tag = "12"
        Me.Label56.Text = "Δpt"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label58.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label58.Location = New System.Drawing.Point(189, 65)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 21)
        Me.Label58.TabIndex = 404
        Me.Label58.Tag = "12"
        Me.Label58.Text = "Pa"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApt
        '
        Me.txtApt.BackColor = System.Drawing.Color.White
        Me.txtApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApt.conDecimal = False
        Me.txtApt.conNegativo = False
        Me.txtApt.conTexto = False
        Me.txtApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtApt.limiteMaximo = 0R
        Me.txtApt.limiteMinimo = 0R
        Me.txtApt.Location = New System.Drawing.Point(142, 65)
        Me.txtApt.MaxLength = 5
        Me.txtApt.Multiline = True
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(46, 21)
        Me.txtApt.TabIndex = 403
        Me.txtApt.Tag = ""
        Me.txtApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtApt.valorExcepcion = 0R
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label52.Location = New System.Drawing.Point(61, 94)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(75, 21)
        Me.Label52.TabIndex = 399
        Me.Label52.Tag = "12"
        Me.Label52.Text = "Lwa (st)"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label53.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label53.Location = New System.Drawing.Point(189, 94)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(36, 21)
        Me.Label53.TabIndex = 398
        Me.Label53.Tag = "12"
        Me.Label53.Text = "dB(A)"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLwaST
        '
        Me.txtLwaST.BackColor = System.Drawing.Color.White
        Me.txtLwaST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaST.conDecimal = False
        Me.txtLwaST.conNegativo = False
        Me.txtLwaST.conTexto = False
        Me.txtLwaST.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaST.limiteMaximo = 0R
        Me.txtLwaST.limiteMinimo = 0R
        Me.txtLwaST.Location = New System.Drawing.Point(142, 94)
        Me.txtLwaST.MaxLength = 5
        Me.txtLwaST.Multiline = True
        Me.txtLwaST.Name = "txtLwaST"
        Me.txtLwaST.Size = New System.Drawing.Size(46, 21)
        Me.txtLwaST.TabIndex = 397
        Me.txtLwaST.Tag = ""
        Me.txtLwaST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLwaST.valorExcepcion = 0R
        '
        'txtVstirn
        '
        Me.txtVstirn.BackColor = System.Drawing.Color.White
        Me.txtVstirn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVstirn.conDecimal = True
        Me.txtVstirn.conNegativo = False
        Me.txtVstirn.conTexto = False
        Me.txtVstirn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVstirn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVstirn.limiteMaximo = 0R
        Me.txtVstirn.limiteMinimo = 0R
        Me.txtVstirn.Location = New System.Drawing.Point(117, 18)
        Me.txtVstirn.MaxLength = 5
        Me.txtVstirn.Multiline = True
        Me.txtVstirn.Name = "txtVstirn"
        Me.txtVstirn.Size = New System.Drawing.Size(46, 22)
        Me.txtVstirn.TabIndex = 394
        Me.txtVstirn.Tag = ""
        Me.txtVstirn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVstirn.valorExcepcion = 0R
        '
        'lblCaudal
        '
        Me.lblCaudal.BackColor = System.Drawing.Color.Transparent
        Me.lblCaudal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCaudal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaudal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCaudal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCaudal.Location = New System.Drawing.Point(42, 17)
        Me.lblCaudal.Name = "lblCaudal"
        Me.lblCaudal.Size = New System.Drawing.Size(72, 21)
        Me.lblCaudal.TabIndex = 390
        Me.lblCaudal.Tag = "12"
        Me.lblCaudal.Text = "Vzu/Vstirn"
        Me.lblCaudal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtVzu.Location = New System.Drawing.Point(117, 18)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(46, 22)
        Me.txtVzu.TabIndex = 388
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0R
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.cmbB)
        Me.pnDatos.Controls.Add(Me.btnASG)
        Me.pnDatos.Controls.Add(Me.lblB)
        Me.pnDatos.Controls.Add(Me.cmbH)
        Me.pnDatos.Controls.Add(Me.lstB)
        Me.pnDatos.Controls.Add(Me.lstH)
        Me.pnDatos.Controls.Add(Me.lblH)
        Me.pnDatos.Controls.Add(Me.cmbL)
        Me.pnDatos.Controls.Add(Me.lblL)
        Me.pnDatos.Controls.Add(Me.cmbModelo)
        Me.pnDatos.Controls.Add(Me.lblModelo)
        Me.pnDatos.donde = belvovia.controles.orientacion.derecha
        Me.pnDatos.Location = New System.Drawing.Point(211, 7)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(323, 244)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.corto
        Me.pnDatos.titulo = "Datos"
        '
        'cmbB
        '
        Me.cmbB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbB.Items.AddRange(New Object() {"0", "0"})
        Me.cmbB.Location = New System.Drawing.Point(183, 36)
        Me.cmbB.MaxLength = 4
        Me.cmbB.Name = "cmbB"
        Me.cmbB.Size = New System.Drawing.Size(133, 22)
        Me.cmbB.TabIndex = 433
        '
        'btnASG
        '
        Me.btnASG.BackColor = System.Drawing.Color.Transparent
        Me.btnASG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnASG.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnASG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnASG.Location = New System.Drawing.Point(170, 109)
        Me.btnASG.Name = "btnASG"
        Me.btnASG.Size = New System.Drawing.Size(153, 17)
        Me.btnASG.TabIndex = 429
        Me.btnASG.Text = "ASG"
        Me.btnASG.UseVisualStyleBackColor = False
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblB.Location = New System.Drawing.Point(44, 36)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(121, 22)
        Me.lblB.TabIndex = 434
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
        Me.cmbH.Location = New System.Drawing.Point(183, 57)
        Me.cmbH.MaxLength = 4
        Me.cmbH.Name = "cmbH"
        Me.cmbH.Size = New System.Drawing.Size(133, 22)
        Me.cmbH.TabIndex = 436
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
        Me.lstB.Location = New System.Drawing.Point(168, 36)
        Me.lstB.Name = "lstB"
        Me.lstB.Size = New System.Drawing.Size(31, 22)
        Me.lstB.TabIndex = 435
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
        Me.lstH.Location = New System.Drawing.Point(168, 57)
        Me.lstH.Margin = New System.Windows.Forms.Padding(5)
        Me.lstH.Name = "lstH"
        Me.lstH.Size = New System.Drawing.Size(31, 22)
        Me.lstH.TabIndex = 438
        '
        'lblH
        '
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblH.Location = New System.Drawing.Point(44, 57)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(121, 22)
        Me.lblH.TabIndex = 437
        Me.lblH.Tag = "12"
        Me.lblH.Text = "H"
        Me.lblH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbL
        '
        Me.cmbL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbL.Items.AddRange(New Object() {"0", "0"})
        Me.cmbL.Location = New System.Drawing.Point(169, 78)
        Me.cmbL.MaxLength = 4
        Me.cmbL.Name = "cmbL"
        Me.cmbL.Size = New System.Drawing.Size(148, 22)
        Me.cmbL.TabIndex = 431
        '
        'lblL
        '
        Me.lblL.BackColor = System.Drawing.Color.Transparent
        Me.lblL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL.Location = New System.Drawing.Point(44, 78)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(121, 22)
        Me.lblL.TabIndex = 432
        Me.lblL.Tag = "12"
        Me.lblL.Text = "L"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbModelo
        '
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModelo.Location = New System.Drawing.Point(169, 9)
        Me.cmbModelo.MaxLength = 4
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(148, 22)
        Me.cmbModelo.TabIndex = 430
        '
        'lblModelo
        '
        Me.lblModelo.BackColor = System.Drawing.Color.Transparent
        Me.lblModelo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModelo.Location = New System.Drawing.Point(44, 10)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(121, 22)
        Me.lblModelo.TabIndex = 425
        Me.lblModelo.Tag = "12"
        Me.lblModelo.Text = "Modelo"
        Me.lblModelo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picBK
        '
        Me.picBK.BackColor = System.Drawing.Color.White
        Me.picBK.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBK.Location = New System.Drawing.Point(5, 7)
        Me.picBK.Name = "picBK"
        Me.picBK.Size = New System.Drawing.Size(200, 244)
        Me.picBK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picBK.TabIndex = 375
        Me.picBK.TabStop = False
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnRayas)
        Me.spnResultado.Location = New System.Drawing.Point(4, 21)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(775, 210)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnRayas
        '
        Me.pnRayas.BackColor = System.Drawing.Color.White
        Me.pnRayas.borde = True
        Me.pnRayas.colorBelvovia = True
        Me.pnRayas.Controls.Add(Me.pnLWAab)
        Me.pnRayas.Controls.Add(Me.Label41)
        Me.pnRayas.Controls.Add(Me.Label21)
        Me.pnRayas.Controls.Add(Me.Label25)
        Me.pnRayas.Controls.Add(Me.Label29)
        Me.pnRayas.Controls.Add(Me.Label9)
        Me.pnRayas.Controls.Add(Me.Label12)
        Me.pnRayas.Controls.Add(Me.Label17)
        Me.pnRayas.Controls.Add(Me.Label18)
        Me.pnRayas.Controls.Add(Me.Label37)
        Me.pnRayas.Controls.Add(Me.Label40)
        Me.pnRayas.Controls.Add(Me.txt63st)
        Me.pnRayas.Controls.Add(Me.txt125st)
        Me.pnRayas.Controls.Add(Me.txt250st)
        Me.pnRayas.Controls.Add(Me.txt500st)
        Me.pnRayas.Controls.Add(Me.txt1000st)
        Me.pnRayas.Controls.Add(Me.txt2000st)
        Me.pnRayas.Controls.Add(Me.txt4000st)
        Me.pnRayas.Controls.Add(Me.txt8000st)
        Me.pnRayas.Controls.Add(Me.txtLWAst_r)
        Me.pnRayas.Controls.Add(Me.txtAPT_r)
        Me.pnRayas.Controls.Add(Me.Label14)
        Me.pnRayas.Controls.Add(Me.Label16)
        Me.pnRayas.Controls.Add(Me.Label1)
        Me.pnRayas.Controls.Add(Me.Label7)
        Me.pnRayas.Controls.Add(Me.Label8)
        Me.pnRayas.Controls.Add(Me.Label10)
        Me.pnRayas.Controls.Add(Me.lblVstirn_r)
        Me.pnRayas.Controls.Add(Me.txtVstirn_r)
        Me.pnRayas.Controls.Add(Me.lblVZU_r)
        Me.pnRayas.Controls.Add(Me.txtVZU_r)
        Me.pnRayas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnRayas.donde = belvovia.controles.orientacion.derecha
        Me.pnRayas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnRayas.lin = 9
        Me.pnRayas.Location = New System.Drawing.Point(0, 0)
        Me.pnRayas.Name = "pnRayas"
        Me.pnRayas.Size = New System.Drawing.Size(775, 210)
        Me.pnRayas.TabIndex = 326
        Me.pnRayas.tamano = belvovia.controles.tamano.pequeña
        Me.pnRayas.titulo = ""
        '
        'pnLWAab
        '
        Me.pnLWAab.BackColor = System.Drawing.Color.Transparent
        Me.pnLWAab.Controls.Add(Me.Label15)
        Me.pnLWAab.Controls.Add(Me.Label5)
        Me.pnLWAab.Controls.Add(Me.Label49)
        Me.pnLWAab.Controls.Add(Me.Label19)
        Me.pnLWAab.Controls.Add(Me.txtLWAab_r)
        Me.pnLWAab.Controls.Add(Me.Label20)
        Me.pnLWAab.Controls.Add(Me.txt8000ab)
        Me.pnLWAab.Controls.Add(Me.Label22)
        Me.pnLWAab.Controls.Add(Me.txt4000ab)
        Me.pnLWAab.Controls.Add(Me.Label23)
        Me.pnLWAab.Controls.Add(Me.txt2000ab)
        Me.pnLWAab.Controls.Add(Me.Label24)
        Me.pnLWAab.Controls.Add(Me.txt1000ab)
        Me.pnLWAab.Controls.Add(Me.Label26)
        Me.pnLWAab.Controls.Add(Me.txt500ab)
        Me.pnLWAab.Controls.Add(Me.Label27)
        Me.pnLWAab.Controls.Add(Me.txt250ab)
        Me.pnLWAab.Controls.Add(Me.Label28)
        Me.pnLWAab.Controls.Add(Me.txt125ab)
        Me.pnLWAab.Controls.Add(Me.Label36)
        Me.pnLWAab.Controls.Add(Me.txt63ab)
        Me.pnLWAab.Location = New System.Drawing.Point(174, 138)
        Me.pnLWAab.Name = "pnLWAab"
        Me.pnLWAab.Size = New System.Drawing.Size(369, 55)
        Me.pnLWAab.TabIndex = 493
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 15)
        Me.Label15.TabIndex = 413
        Me.Label15.Tag = "12"
        Me.Label15.Text = "Lwa (ab)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.Location = New System.Drawing.Point(70, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 15)
        Me.Label5.TabIndex = 492
        Me.Label5.Tag = "12"
        Me.Label5.Text = "dB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label49.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Location = New System.Drawing.Point(315, 11)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(44, 18)
        Me.Label49.TabIndex = 473
        Me.Label49.Tag = "12"
        Me.Label49.Text = "dB(A)"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(119, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 18)
        Me.Label19.TabIndex = 485
        Me.Label19.Tag = "12"
        Me.Label19.Text = "125"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAab_r
        '
        Me.txtLWAab_r.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAab_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAab_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAab_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAab_r.Location = New System.Drawing.Point(318, 28)
        Me.txtLWAab_r.Name = "txtLWAab_r"
        Me.txtLWAab_r.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAab_r.TabIndex = 474
        Me.txtLWAab_r.Text = "0"
        Me.txtLWAab_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(173, 12)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 18)
        Me.Label20.TabIndex = 486
        Me.Label20.Tag = "12"
        Me.Label20.Text = "500"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000ab
        '
        Me.txt8000ab.BackColor = System.Drawing.Color.White
        Me.txt8000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000ab.Location = New System.Drawing.Point(281, 29)
        Me.txt8000ab.Name = "txt8000ab"
        Me.txt8000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt8000ab.TabIndex = 482
        Me.txt8000ab.Tag = ""
        Me.txt8000ab.Text = "0"
        Me.txt8000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(146, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 18)
        Me.Label22.TabIndex = 484
        Me.Label22.Tag = "12"
        Me.Label22.Text = "250"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000ab
        '
        Me.txt4000ab.BackColor = System.Drawing.Color.White
        Me.txt4000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000ab.Location = New System.Drawing.Point(254, 29)
        Me.txt4000ab.Name = "txt4000ab"
        Me.txt4000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt4000ab.TabIndex = 481
        Me.txt4000ab.Tag = ""
        Me.txt4000ab.Text = "0"
        Me.txt4000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(281, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 18)
        Me.Label23.TabIndex = 490
        Me.Label23.Tag = "12"
        Me.Label23.Text = "8k"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000ab
        '
        Me.txt2000ab.BackColor = System.Drawing.Color.White
        Me.txt2000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000ab.Location = New System.Drawing.Point(227, 29)
        Me.txt2000ab.Name = "txt2000ab"
        Me.txt2000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt2000ab.TabIndex = 480
        Me.txt2000ab.Tag = ""
        Me.txt2000ab.Text = "0"
        Me.txt2000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(254, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 18)
        Me.Label24.TabIndex = 489
        Me.Label24.Tag = "12"
        Me.Label24.Text = "4k"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000ab
        '
        Me.txt1000ab.BackColor = System.Drawing.Color.White
        Me.txt1000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000ab.Location = New System.Drawing.Point(200, 29)
        Me.txt1000ab.Name = "txt1000ab"
        Me.txt1000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt1000ab.TabIndex = 479
        Me.txt1000ab.Tag = ""
        Me.txt1000ab.Text = "0"
        Me.txt1000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(227, 12)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 18)
        Me.Label26.TabIndex = 488
        Me.Label26.Tag = "12"
        Me.Label26.Text = "2k"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500ab
        '
        Me.txt500ab.BackColor = System.Drawing.Color.White
        Me.txt500ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500ab.Location = New System.Drawing.Point(173, 29)
        Me.txt500ab.Name = "txt500ab"
        Me.txt500ab.Size = New System.Drawing.Size(30, 15)
        Me.txt500ab.TabIndex = 478
        Me.txt500ab.Tag = ""
        Me.txt500ab.Text = "0"
        Me.txt500ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(200, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 18)
        Me.Label27.TabIndex = 487
        Me.Label27.Tag = "12"
        Me.Label27.Text = "1k"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250ab
        '
        Me.txt250ab.BackColor = System.Drawing.Color.White
        Me.txt250ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250ab.Location = New System.Drawing.Point(146, 29)
        Me.txt250ab.Name = "txt250ab"
        Me.txt250ab.Size = New System.Drawing.Size(30, 15)
        Me.txt250ab.TabIndex = 476
        Me.txt250ab.Tag = ""
        Me.txt250ab.Text = "0"
        Me.txt250ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(92, 12)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 18)
        Me.Label28.TabIndex = 483
        Me.Label28.Tag = "12"
        Me.Label28.Text = "63"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125ab
        '
        Me.txt125ab.BackColor = System.Drawing.Color.White
        Me.txt125ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125ab.Location = New System.Drawing.Point(119, 29)
        Me.txt125ab.Name = "txt125ab"
        Me.txt125ab.Size = New System.Drawing.Size(30, 15)
        Me.txt125ab.TabIndex = 475
        Me.txt125ab.Tag = ""
        Me.txt125ab.Text = "0"
        Me.txt125ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label36.Location = New System.Drawing.Point(70, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(21, 14)
        Me.Label36.TabIndex = 491
        Me.Label36.Tag = ""
        Me.Label36.Text = "Hz"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt63ab
        '
        Me.txt63ab.BackColor = System.Drawing.Color.White
        Me.txt63ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63ab.Location = New System.Drawing.Point(92, 29)
        Me.txt63ab.Name = "txt63ab"
        Me.txt63ab.Size = New System.Drawing.Size(30, 15)
        Me.txt63ab.TabIndex = 477
        Me.txt63ab.Tag = ""
        Me.txt63ab.Text = "0"
        Me.txt63ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label41.Location = New System.Drawing.Point(244, 122)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(21, 15)
        Me.Label41.TabIndex = 472
        Me.Label41.Tag = "12"
        Me.Label41.Text = "dB"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(293, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 18)
        Me.Label21.TabIndex = 465
        Me.Label21.Tag = "12"
        Me.Label21.Text = "125"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(347, 104)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 18)
        Me.Label25.TabIndex = 466
        Me.Label25.Tag = "12"
        Me.Label25.Text = "500"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(320, 104)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 18)
        Me.Label29.TabIndex = 464
        Me.Label29.Tag = "12"
        Me.Label29.Text = "250"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(455, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 18)
        Me.Label9.TabIndex = 470
        Me.Label9.Tag = "12"
        Me.Label9.Text = "8k"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(428, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 18)
        Me.Label12.TabIndex = 469
        Me.Label12.Tag = "12"
        Me.Label12.Text = "4k"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(401, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 18)
        Me.Label17.TabIndex = 468
        Me.Label17.Tag = "12"
        Me.Label17.Text = "2k"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(374, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 18)
        Me.Label18.TabIndex = 467
        Me.Label18.Tag = "12"
        Me.Label18.Text = "1k"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(266, 104)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 18)
        Me.Label37.TabIndex = 463
        Me.Label37.Tag = "12"
        Me.Label37.Text = "63"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label40.Location = New System.Drawing.Point(244, 104)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(21, 14)
        Me.Label40.TabIndex = 471
        Me.Label40.Tag = ""
        Me.Label40.Text = "Hz"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt63st
        '
        Me.txt63st.BackColor = System.Drawing.Color.White
        Me.txt63st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63st.Location = New System.Drawing.Point(266, 121)
        Me.txt63st.Name = "txt63st"
        Me.txt63st.Size = New System.Drawing.Size(30, 15)
        Me.txt63st.TabIndex = 457
        Me.txt63st.Tag = ""
        Me.txt63st.Text = "0"
        Me.txt63st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125st
        '
        Me.txt125st.BackColor = System.Drawing.Color.White
        Me.txt125st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125st.Location = New System.Drawing.Point(293, 121)
        Me.txt125st.Name = "txt125st"
        Me.txt125st.Size = New System.Drawing.Size(30, 15)
        Me.txt125st.TabIndex = 455
        Me.txt125st.Tag = ""
        Me.txt125st.Text = "0"
        Me.txt125st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250st
        '
        Me.txt250st.BackColor = System.Drawing.Color.White
        Me.txt250st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250st.Location = New System.Drawing.Point(320, 121)
        Me.txt250st.Name = "txt250st"
        Me.txt250st.Size = New System.Drawing.Size(30, 15)
        Me.txt250st.TabIndex = 456
        Me.txt250st.Tag = ""
        Me.txt250st.Text = "0"
        Me.txt250st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500st
        '
        Me.txt500st.BackColor = System.Drawing.Color.White
        Me.txt500st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500st.Location = New System.Drawing.Point(347, 121)
        Me.txt500st.Name = "txt500st"
        Me.txt500st.Size = New System.Drawing.Size(30, 15)
        Me.txt500st.TabIndex = 458
        Me.txt500st.Tag = ""
        Me.txt500st.Text = "0"
        Me.txt500st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000st
        '
        Me.txt1000st.BackColor = System.Drawing.Color.White
        Me.txt1000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000st.Location = New System.Drawing.Point(374, 121)
        Me.txt1000st.Name = "txt1000st"
        Me.txt1000st.Size = New System.Drawing.Size(30, 15)
        Me.txt1000st.TabIndex = 459
        Me.txt1000st.Tag = ""
        Me.txt1000st.Text = "0"
        Me.txt1000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000st
        '
        Me.txt2000st.BackColor = System.Drawing.Color.White
        Me.txt2000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000st.Location = New System.Drawing.Point(401, 121)
        Me.txt2000st.Name = "txt2000st"
        Me.txt2000st.Size = New System.Drawing.Size(30, 15)
        Me.txt2000st.TabIndex = 460
        Me.txt2000st.Tag = ""
        Me.txt2000st.Text = "0"
        Me.txt2000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000st
        '
        Me.txt4000st.BackColor = System.Drawing.Color.White
        Me.txt4000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000st.Location = New System.Drawing.Point(428, 121)
        Me.txt4000st.Name = "txt4000st"
        Me.txt4000st.Size = New System.Drawing.Size(30, 15)
        Me.txt4000st.TabIndex = 461
        Me.txt4000st.Tag = ""
        Me.txt4000st.Text = "0"
        Me.txt4000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000st
        '
        Me.txt8000st.BackColor = System.Drawing.Color.White
        Me.txt8000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000st.Location = New System.Drawing.Point(455, 121)
        Me.txt8000st.Name = "txt8000st"
        Me.txt8000st.Size = New System.Drawing.Size(30, 15)
        Me.txt8000st.TabIndex = 462
        Me.txt8000st.Tag = ""
        Me.txt8000st.Text = "0"
        Me.txt8000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAst_r
        '
        Me.txtLWAst_r.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAst_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAst_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAst_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAst_r.Location = New System.Drawing.Point(492, 120)
        Me.txtLWAst_r.Name = "txtLWAst_r"
        Me.txtLWAst_r.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAst_r.TabIndex = 416
        Me.txtLWAst_r.Text = "0"
        Me.txtLWAst_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPT_r
        '
        Me.txtAPT_r.BackColor = System.Drawing.Color.Transparent
        Me.txtAPT_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPT_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtAPT_r.Location = New System.Drawing.Point(248, 52)
        Me.txtAPT_r.Name = "txtAPT_r"
        Me.txtAPT_r.Size = New System.Drawing.Size(51, 15)
        Me.txtAPT_r.TabIndex = 415
        Me.txtAPT_r.Text = "0"
        Me.txtAPT_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(187, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 15)
        Me.Label14.TabIndex = 414
        Me.Label14.Tag = "12"
        Me.Label14.Text = "Δpt"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(174, 97)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 15)
        Me.Label16.TabIndex = 412
        Me.Label16.Tag = "12"
        Me.Label16.Text = "Lwa (st)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(304, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 15)
        Me.Label1.TabIndex = 411
        Me.Label1.Tag = "12"
        Me.Label1.Text = "Pa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(489, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 18)
        Me.Label7.TabIndex = 409
        Me.Label7.Tag = "12"
        Me.Label7.Text = "dB(A)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(304, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 15)
        Me.Label8.TabIndex = 408
        Me.Label8.Tag = "12"
        Me.Label8.Text = "m/s"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(304, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 15)
        Me.Label10.TabIndex = 406
        Me.Label10.Tag = "12"
        Me.Label10.Text = "m³/h"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVstirn_r
        '
        Me.lblVstirn_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirn_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirn_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirn_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVstirn_r.Location = New System.Drawing.Point(187, 28)
        Me.lblVstirn_r.Name = "lblVstirn_r"
        Me.lblVstirn_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVstirn_r.TabIndex = 350
        Me.lblVstirn_r.Tag = "12"
        Me.lblVstirn_r.Text = "Vstirn"
        Me.lblVstirn_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVstirn_r
        '
        Me.txtVstirn_r.BackColor = System.Drawing.Color.Transparent
        Me.txtVstirn_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVstirn_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVstirn_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtVstirn_r.Location = New System.Drawing.Point(248, 28)
        Me.txtVstirn_r.Name = "txtVstirn_r"
        Me.txtVstirn_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVstirn_r.TabIndex = 352
        Me.txtVstirn_r.Text = "0"
        Me.txtVstirn_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVZU_r
        '
        Me.lblVZU_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVZU_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZU_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZU_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVZU_r.Location = New System.Drawing.Point(187, 4)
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
        Me.txtVZU_r.Location = New System.Drawing.Point(248, 4)
        Me.txtVZU_r.Name = "txtVZU_r"
        Me.txtVZU_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVZU_r.TabIndex = 346
        Me.txtVZU_r.Text = "0"
        Me.txtVZU_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Botonera.Location = New System.Drawing.Point(4, 0)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(445, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'pnGrid
        '
        Me.pnGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(784, 283)
        Me.pnGrid.TabIndex = 271
        '
        'dgSeleccion
        '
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
        Me.dgSeleccion.Dock = System.Windows.Forms.DockStyle.Top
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
        Me.dgSeleccion.Size = New System.Drawing.Size(782, 281)
        Me.dgSeleccion.TabIndex = 477
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.tsInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsSD, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(411, 1)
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
        Me.tsInfo.Image = Global.belvovia.catalogo.My.Resources.Resources._24informacion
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
        Me.tsCalculo.Image = Global.belvovia.catalogo.My.Resources.Resources._24calcular
        Me.tsCalculo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCalculo.Name = "tsCalculo"
        Me.tsCalculo.Size = New System.Drawing.Size(28, 28)
        '
        'tsReset
        '
        Me.tsReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = Global.belvovia.catalogo.My.Resources.Resources._24nuevo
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
        Me.tsFiltroSi.Image = Global.belvovia.catalogo.My.Resources.Resources._24filtrar_1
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
        Me.tsFiltroNo.Image = Global.belvovia.catalogo.My.Resources.Resources._24filtrar_
        Me.tsFiltroNo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFiltroNo.Name = "tsFiltroNo"
        Me.tsFiltroNo.Size = New System.Drawing.Size(28, 28)
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(6, 31)
        '
        'tsSD
        '
        Me.tsSD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSD.Image = Global.belvovia.catalogo.My.Resources.Resources._24silenciador
        Me.tsSD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSD.Name = "tsSD"
        Me.tsSD.Size = New System.Drawing.Size(28, 28)
        Me.tsSD.Text = "ToolStripButton6"
        Me.tsSD.ToolTipText = "Silenciador"
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = Global.belvovia.catalogo.My.Resources.Resources._24proyecto
        Me.tsProyecto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New System.Drawing.Size(28, 28)
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = Global.belvovia.catalogo.My.Resources.Resources._24ficha
        Me.tsFicha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New System.Drawing.Size(28, 28)
        '
        'tsAlmacen
        '
        Me.tsAlmacen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = Global.belvovia.catalogo.My.Resources.Resources._24tabla
        Me.tsAlmacen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Size = New System.Drawing.Size(28, 28)
        '
        'tsDocumentos
        '
        Me.tsDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Image = Global.belvovia.catalogo.My.Resources.Resources._24documentos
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
        Me.tsSalir.Image = Global.belvovia.catalogo.My.Resources.Resources._24salir
        Me.tsSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSalir.Name = "tsSalir"
        Me.tsSalir.Size = New System.Drawing.Size(28, 28)
        Me.tsSalir.ToolTipText = "Exit"
        '
        'frmBKAEN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(784, 612)
        Me.Name = "frmBKAEN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        CType(Me.picBK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRayas.ResumeLayout(False)
        Me.pnLWAab.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
