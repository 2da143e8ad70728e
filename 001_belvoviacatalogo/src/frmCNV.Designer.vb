Partial Class frmCNV
    Inherits belvovia.controles.frmBaseA

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCNV))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.pnCarcasa = New belvovia.controles.miPanelTitulo(Me.components)
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cmbCarcasa = New belvovia.controles.FlatComboBox()
        Me.lblCarcasa = New System.Windows.Forms.Label()
        Me.lblLG = New System.Windows.Forms.Label()
        Me.lblLG_u = New System.Windows.Forms.Label()
        Me.txtLG = New belvovia.controles.mCaja()
        Me.pnOpciones = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbActW = New belvovia.controles.FlatComboBox()
        Me.cmbValW = New belvovia.controles.FlatComboBox()
        Me.lblRegW = New System.Windows.Forms.Label()
        Me.cmbPosCnxW = New belvovia.controles.FlatComboBox()
        Me.lblPosCnxW = New System.Windows.Forms.Label()
        Me.cmbCnxW = New belvovia.controles.FlatComboBox()
        Me.lblCnxW = New System.Windows.Forms.Label()
        Me.cmbCnxElectrica = New belvovia.controles.FlatComboBox()
        Me.lblCnxElectrica = New System.Windows.Forms.Label()
        Me.lblBocas = New System.Windows.Forms.Label()
        Me.lblBocasDia = New System.Windows.Forms.Label()
        Me.cmbAisla = New belvovia.controles.FlatComboBox()
        Me.lblAisla = New System.Windows.Forms.Label()
        Me.cmbRemate = New belvovia.controles.FlatComboBox()
        Me.lblRemate = New System.Windows.Forms.Label()
        Me.cmbRejSop = New belvovia.controles.FlatComboBox()
        Me.lblRejSop = New System.Windows.Forms.Label()
        Me.cmbRej = New belvovia.controles.FlatComboBox()
        Me.lblRej = New System.Windows.Forms.Label()
        Me.cmbPatas = New belvovia.controles.FlatComboBox()
        Me.lblPatas = New System.Windows.Forms.Label()
        Me.cmbBocasDia = New belvovia.controles.FlatComboBox()
        Me.cmbTapa = New belvovia.controles.FlatComboBox()
        Me.lblTapa = New System.Windows.Forms.Label()
        Me.cmbBocas = New belvovia.controles.FlatComboBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.txtB = New belvovia.controles.FlatComboBox()
        Me.lblB = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnCarcasa = New System.Windows.Forms.Button()
        Me.lblAltitud = New System.Windows.Forms.Label()
        Me.txtH = New belvovia.controles.FlatComboBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.txtAltitud = New belvovia.controles.mCaja()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblCalculo = New System.Windows.Forms.Label()
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.txtL = New belvovia.controles.FlatComboBox()
        Me.lblL = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstL = New System.Windows.Forms.ListBox()
        Me.txtVW_C = New belvovia.controles.mCaja()
        Me.lblL_u = New System.Windows.Forms.Label()
        Me.lblCW = New System.Windows.Forms.Label()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.txtTR_C = New belvovia.controles.mCaja()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.lblTr = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTEW = New System.Windows.Forms.Label()
        Me.txtTSW_C = New belvovia.controles.mCaja()
        Me.txtTEW_C = New belvovia.controles.mCaja()
        Me.lblTSW = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picDibu = New System.Windows.Forms.PictureBox()
        Me.picCNV = New System.Windows.Forms.PictureBox()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.pnRes1 = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label27 = New System.Windows.Forms.Label()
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
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
        Me.dgModels = New belvovia.controles.miDGW()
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
        Me.pnCarcasa.SuspendLayout()
        Me.pnOpciones.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCNV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        Me.pnRes1.SuspendLayout()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(812, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(812, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(812, 32)
        Me.miTitulo.Text = "CNV"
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
        Me.spcGrande.Size = New System.Drawing.Size(812, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 0
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.pnCarcasa)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.picDibu)
        Me.spnInicio.Controls.Add(Me.picCNV)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(805, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'pnCarcasa
        '
        Me.pnCarcasa.BackColor = System.Drawing.Color.White
        Me.pnCarcasa.borde = True
        Me.pnCarcasa.colorBelvovia = True
        Me.pnCarcasa.Controls.Add(Me.btnCancelar)
        Me.pnCarcasa.Controls.Add(Me.btnAceptar)
        Me.pnCarcasa.Controls.Add(Me.cmbCarcasa)
        Me.pnCarcasa.Controls.Add(Me.lblCarcasa)
        Me.pnCarcasa.Controls.Add(Me.lblLG)
        Me.pnCarcasa.Controls.Add(Me.lblLG_u)
        Me.pnCarcasa.Controls.Add(Me.txtLG)
        Me.pnCarcasa.donde = belvovia.controles.orientacion.Arriba
        Me.pnCarcasa.Location = New System.Drawing.Point(180, 59)
        Me.pnCarcasa.Name = "pnCarcasa"
        Me.pnCarcasa.Size = New System.Drawing.Size(382, 117)
        Me.pnCarcasa.TabIndex = 3
        Me.pnCarcasa.tamano = belvovia.controles.tamano.medio
        Me.pnCarcasa.titulo = "CNV"
        Me.pnCarcasa.Visible = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Gray
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.White
        Me.btnCancelar.Location = New System.Drawing.Point(217, 86)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(105, 24)
        Me.btnCancelar.TabIndex = 466
        Me.btnCancelar.Text = "Cancel"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.Gray
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.White
        Me.btnAceptar.Location = New System.Drawing.Point(60, 86)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(105, 24)
        Me.btnAceptar.TabIndex = 465
        Me.btnAceptar.Text = "Ok"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'cmbCarcasa
        '
        Me.cmbCarcasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCarcasa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCarcasa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCarcasa.Location = New System.Drawing.Point(203, 57)
        Me.cmbCarcasa.MaxLength = 4
        Me.cmbCarcasa.Name = "cmbCarcasa"
        Me.cmbCarcasa.Size = New System.Drawing.Size(58, 22)
        Me.cmbCarcasa.TabIndex = 464
        '
        'lblCarcasa
        '
        Me.lblCarcasa.BackColor = System.Drawing.Color.Transparent
        Me.lblCarcasa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCarcasa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarcasa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCarcasa.Location = New System.Drawing.Point(13, 60)
        Me.lblCarcasa.Name = "lblCarcasa"
        Me.lblCarcasa.Size = New System.Drawing.Size(180, 15)
        Me.lblCarcasa.TabIndex = 463
        Me.lblCarcasa.Tag = "12"
        Me.lblCarcasa.Text = "Carcasa"
        Me.lblCarcasa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLG
        '
        Me.lblLG.BackColor = System.Drawing.Color.Transparent
        Me.lblLG.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLG.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLG.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLG.Location = New System.Drawing.Point(13, 33)
        Me.lblLG.Name = "lblLG"
        Me.lblLG.Size = New System.Drawing.Size(180, 18)
        Me.lblLG.TabIndex = 444
        Me.lblLG.Tag = "12"
        Me.lblLG.Text = "LG"
        Me.lblLG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLG_u
        '
        Me.lblLG_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLG_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLG_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLG_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLG_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLG_u.Location = New System.Drawing.Point(293, 33)
        Me.lblLG_u.Name = "lblLG_u"
        Me.lblLG_u.Size = New System.Drawing.Size(23, 18)
        Me.lblLG_u.TabIndex = 443
        Me.lblLG_u.Tag = "12"
        Me.lblLG_u.Text = "mm"
        Me.lblLG_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLG
        '
        Me.txtLG.BackColor = System.Drawing.Color.White
        Me.txtLG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLG.conDecimal = False
        Me.txtLG.conNegativo = False
        Me.txtLG.conTexto = False
        Me.txtLG.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLG.ForeColor = System.Drawing.Color.Black
        Me.txtLG.limiteMaximo = 0R
        Me.txtLG.limiteMinimo = 0R
        Me.txtLG.Location = New System.Drawing.Point(203, 30)
        Me.txtLG.MaxLength = 4
        Me.txtLG.Multiline = True
        Me.txtLG.Name = "txtLG"
        Me.txtLG.Size = New System.Drawing.Size(89, 21)
        Me.txtLG.TabIndex = 442
        Me.txtLG.Tag = ""
        Me.txtLG.Text = "0"
        Me.txtLG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLG.valorExcepcion = 0R
        '
        'pnOpciones
        '
        Me.pnOpciones.BackColor = System.Drawing.Color.White
        Me.pnOpciones.borde = True
        Me.pnOpciones.colorBelvovia = True
        Me.pnOpciones.Controls.Add(Me.cmbActW)
        Me.pnOpciones.Controls.Add(Me.cmbValW)
        Me.pnOpciones.Controls.Add(Me.lblRegW)
        Me.pnOpciones.Controls.Add(Me.cmbPosCnxW)
        Me.pnOpciones.Controls.Add(Me.lblPosCnxW)
        Me.pnOpciones.Controls.Add(Me.cmbCnxW)
        Me.pnOpciones.Controls.Add(Me.lblCnxW)
        Me.pnOpciones.Controls.Add(Me.cmbCnxElectrica)
        Me.pnOpciones.Controls.Add(Me.lblCnxElectrica)
        Me.pnOpciones.Controls.Add(Me.lblBocas)
        Me.pnOpciones.Controls.Add(Me.lblBocasDia)
        Me.pnOpciones.Controls.Add(Me.cmbAisla)
        Me.pnOpciones.Controls.Add(Me.lblAisla)
        Me.pnOpciones.Controls.Add(Me.cmbRemate)
        Me.pnOpciones.Controls.Add(Me.lblRemate)
        Me.pnOpciones.Controls.Add(Me.cmbRejSop)
        Me.pnOpciones.Controls.Add(Me.lblRejSop)
        Me.pnOpciones.Controls.Add(Me.cmbRej)
        Me.pnOpciones.Controls.Add(Me.lblRej)
        Me.pnOpciones.Controls.Add(Me.cmbPatas)
        Me.pnOpciones.Controls.Add(Me.lblPatas)
        Me.pnOpciones.Controls.Add(Me.cmbBocasDia)
        Me.pnOpciones.Controls.Add(Me.cmbTapa)
        Me.pnOpciones.Controls.Add(Me.lblTapa)
        Me.pnOpciones.Controls.Add(Me.cmbBocas)
        Me.pnOpciones.donde = belvovia.controles.orientacion.Derecha
        Me.pnOpciones.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnOpciones.Location = New System.Drawing.Point(502, 3)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Size = New System.Drawing.Size(299, 282)
        Me.pnOpciones.TabIndex = 379
        Me.pnOpciones.tamano = belvovia.controles.tamano.grande
        Me.pnOpciones.titulo = "Opciones"
        '
        'cmbActW
        '
        Me.cmbActW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbActW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbActW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbActW.FormattingEnabled = True
        Me.cmbActW.Location = New System.Drawing.Point(259, 188)
        Me.cmbActW.MaxLength = 4
        Me.cmbActW.Name = "cmbActW"
        Me.cmbActW.Size = New System.Drawing.Size(33, 22)
        Me.cmbActW.TabIndex = 481
        '
        'cmbValW
        '
        Me.cmbValW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbValW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbValW.FormattingEnabled = True
        Me.cmbValW.Location = New System.Drawing.Point(216, 188)
        Me.cmbValW.MaxLength = 4
        Me.cmbValW.Name = "cmbValW"
        Me.cmbValW.Size = New System.Drawing.Size(43, 22)
        Me.cmbValW.TabIndex = 480
        '
        'lblRegW
        '
        Me.lblRegW.AutoEllipsis = True
        Me.lblRegW.BackColor = System.Drawing.Color.Transparent
        Me.lblRegW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRegW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRegW.Location = New System.Drawing.Point(35, 188)
        Me.lblRegW.Name = "lblRegW"
        Me.lblRegW.Size = New System.Drawing.Size(173, 22)
        Me.lblRegW.TabIndex = 479
        Me.lblRegW.Tag = "12"
        Me.lblRegW.Text = "Regulacion W"
        Me.lblRegW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPosCnxW
        '
        Me.cmbPosCnxW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosCnxW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPosCnxW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPosCnxW.FormattingEnabled = True
        Me.cmbPosCnxW.Location = New System.Drawing.Point(229, 146)
        Me.cmbPosCnxW.MaxLength = 4
        Me.cmbPosCnxW.Name = "cmbPosCnxW"
        Me.cmbPosCnxW.Size = New System.Drawing.Size(63, 22)
        Me.cmbPosCnxW.TabIndex = 478
        '
        'lblPosCnxW
        '
        Me.lblPosCnxW.AutoEllipsis = True
        Me.lblPosCnxW.BackColor = System.Drawing.Color.Transparent
        Me.lblPosCnxW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosCnxW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosCnxW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPosCnxW.Location = New System.Drawing.Point(35, 146)
        Me.lblPosCnxW.Name = "lblPosCnxW"
        Me.lblPosCnxW.Size = New System.Drawing.Size(189, 22)
        Me.lblPosCnxW.TabIndex = 477
        Me.lblPosCnxW.Tag = "12"
        Me.lblPosCnxW.Text = "Posición cnx W"
        Me.lblPosCnxW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCnxW
        '
        Me.cmbCnxW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCnxW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCnxW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCnxW.FormattingEnabled = True
        Me.cmbCnxW.Location = New System.Drawing.Point(229, 167)
        Me.cmbCnxW.MaxLength = 4
        Me.cmbCnxW.Name = "cmbCnxW"
        Me.cmbCnxW.Size = New System.Drawing.Size(63, 22)
        Me.cmbCnxW.TabIndex = 476
        '
        'lblCnxW
        '
        Me.lblCnxW.AutoEllipsis = True
        Me.lblCnxW.BackColor = System.Drawing.Color.Transparent
        Me.lblCnxW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCnxW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnxW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCnxW.Location = New System.Drawing.Point(35, 167)
        Me.lblCnxW.Name = "lblCnxW"
        Me.lblCnxW.Size = New System.Drawing.Size(189, 22)
        Me.lblCnxW.TabIndex = 475
        Me.lblCnxW.Tag = "12"
        Me.lblCnxW.Text = "Cnx W"
        Me.lblCnxW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCnxElectrica
        '
        Me.cmbCnxElectrica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCnxElectrica.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCnxElectrica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCnxElectrica.Location = New System.Drawing.Point(229, 213)
        Me.cmbCnxElectrica.MaxLength = 4
        Me.cmbCnxElectrica.Name = "cmbCnxElectrica"
        Me.cmbCnxElectrica.Size = New System.Drawing.Size(63, 22)
        Me.cmbCnxElectrica.TabIndex = 474
        '
        'lblCnxElectrica
        '
        Me.lblCnxElectrica.AutoEllipsis = True
        Me.lblCnxElectrica.BackColor = System.Drawing.Color.Transparent
        Me.lblCnxElectrica.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCnxElectrica.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnxElectrica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCnxElectrica.Location = New System.Drawing.Point(35, 213)
        Me.lblCnxElectrica.Name = "lblCnxElectrica"
        Me.lblCnxElectrica.Size = New System.Drawing.Size(189, 22)
        Me.lblCnxElectrica.TabIndex = 473
        Me.lblCnxElectrica.Tag = "12"
        Me.lblCnxElectrica.Text = "Conex Electrica"
        Me.lblCnxElectrica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBocas
        '
        Me.lblBocas.AutoEllipsis = True
        Me.lblBocas.BackColor = System.Drawing.Color.Transparent
        Me.lblBocas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBocas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBocas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBocas.Location = New System.Drawing.Point(35, 98)
        Me.lblBocas.Name = "lblBocas"
        Me.lblBocas.Size = New System.Drawing.Size(189, 22)
        Me.lblBocas.TabIndex = 472
        Me.lblBocas.Tag = "12"
        Me.lblBocas.Text = "Bocas"
        Me.lblBocas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBocasDia
        '
        Me.lblBocasDia.AutoEllipsis = True
        Me.lblBocasDia.BackColor = System.Drawing.Color.Transparent
        Me.lblBocasDia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBocasDia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBocasDia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBocasDia.Location = New System.Drawing.Point(35, 119)
        Me.lblBocasDia.Name = "lblBocasDia"
        Me.lblBocasDia.Size = New System.Drawing.Size(189, 22)
        Me.lblBocasDia.TabIndex = 471
        Me.lblBocasDia.Tag = "12"
        Me.lblBocasDia.Text = "Diametro Bocas"
        Me.lblBocasDia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAisla
        '
        Me.cmbAisla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAisla.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAisla.Location = New System.Drawing.Point(229, 71)
        Me.cmbAisla.MaxLength = 4
        Me.cmbAisla.Name = "cmbAisla"
        Me.cmbAisla.Size = New System.Drawing.Size(63, 22)
        Me.cmbAisla.TabIndex = 470
        '
        'lblAisla
        '
        Me.lblAisla.AutoEllipsis = True
        Me.lblAisla.BackColor = System.Drawing.Color.Transparent
        Me.lblAisla.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAisla.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAisla.Location = New System.Drawing.Point(35, 71)
        Me.lblAisla.Name = "lblAisla"
        Me.lblAisla.Size = New System.Drawing.Size(189, 22)
        Me.lblAisla.TabIndex = 469
        Me.lblAisla.Tag = "12"
        Me.lblAisla.Text = "Aislamiento"
        Me.lblAisla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRemate
        '
        Me.cmbRemate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRemate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRemate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbRemate.Location = New System.Drawing.Point(229, 8)
        Me.cmbRemate.MaxLength = 4
        Me.cmbRemate.Name = "cmbRemate"
        Me.cmbRemate.Size = New System.Drawing.Size(63, 22)
        Me.cmbRemate.TabIndex = 464
        '
        'lblRemate
        '
        Me.lblRemate.AutoEllipsis = True
        Me.lblRemate.BackColor = System.Drawing.Color.Transparent
        Me.lblRemate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRemate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRemate.Location = New System.Drawing.Point(35, 8)
        Me.lblRemate.Name = "lblRemate"
        Me.lblRemate.Size = New System.Drawing.Size(189, 22)
        Me.lblRemate.TabIndex = 463
        Me.lblRemate.Tag = "12"
        Me.lblRemate.Text = "Ejecución/Remates"
        Me.lblRemate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRejSop
        '
        Me.cmbRejSop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRejSop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRejSop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbRejSop.Location = New System.Drawing.Point(229, 29)
        Me.cmbRejSop.MaxLength = 4
        Me.cmbRejSop.Name = "cmbRejSop"
        Me.cmbRejSop.Size = New System.Drawing.Size(63, 22)
        Me.cmbRejSop.TabIndex = 462
        '
        'lblRejSop
        '
        Me.lblRejSop.AutoEllipsis = True
        Me.lblRejSop.BackColor = System.Drawing.Color.Transparent
        Me.lblRejSop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRejSop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRejSop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRejSop.Location = New System.Drawing.Point(35, 29)
        Me.lblRejSop.Name = "lblRejSop"
        Me.lblRejSop.Size = New System.Drawing.Size(189, 22)
        Me.lblRejSop.TabIndex = 461
        Me.lblRejSop.Tag = "12"
        Me.lblRejSop.Text = "Soporte Rejilla"
        Me.lblRejSop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRej
        '
        Me.cmbRej.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRej.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRej.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbRej.Location = New System.Drawing.Point(229, 50)
        Me.cmbRej.MaxLength = 4
        Me.cmbRej.Name = "cmbRej"
        Me.cmbRej.Size = New System.Drawing.Size(63, 22)
        Me.cmbRej.TabIndex = 460
        '
        'lblRej
        '
        Me.lblRej.AutoEllipsis = True
        Me.lblRej.BackColor = System.Drawing.Color.Transparent
        Me.lblRej.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRej.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRej.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRej.Location = New System.Drawing.Point(35, 50)
        Me.lblRej.Name = "lblRej"
        Me.lblRej.Size = New System.Drawing.Size(189, 22)
        Me.lblRej.TabIndex = 459
        Me.lblRej.Tag = "12"
        Me.lblRej.Text = "Rejilla"
        Me.lblRej.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPatas
        '
        Me.cmbPatas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPatas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPatas.Location = New System.Drawing.Point(229, 234)
        Me.cmbPatas.MaxLength = 4
        Me.cmbPatas.Name = "cmbPatas"
        Me.cmbPatas.Size = New System.Drawing.Size(63, 22)
        Me.cmbPatas.TabIndex = 458
        '
        'lblPatas
        '
        Me.lblPatas.AutoEllipsis = True
        Me.lblPatas.BackColor = System.Drawing.Color.Transparent
        Me.lblPatas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPatas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPatas.Location = New System.Drawing.Point(35, 234)
        Me.lblPatas.Name = "lblPatas"
        Me.lblPatas.Size = New System.Drawing.Size(189, 22)
        Me.lblPatas.TabIndex = 457
        Me.lblPatas.Tag = "12"
        Me.lblPatas.Text = "Patas de nivelación"
        Me.lblPatas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBocasDia
        '
        Me.cmbBocasDia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBocasDia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBocasDia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBocasDia.Location = New System.Drawing.Point(229, 119)
        Me.cmbBocasDia.MaxLength = 4
        Me.cmbBocasDia.Name = "cmbBocasDia"
        Me.cmbBocasDia.Size = New System.Drawing.Size(63, 22)
        Me.cmbBocasDia.TabIndex = 418
        '
        'cmbTapa
        '
        Me.cmbTapa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTapa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTapa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTapa.Location = New System.Drawing.Point(229, 255)
        Me.cmbTapa.MaxLength = 4
        Me.cmbTapa.Name = "cmbTapa"
        Me.cmbTapa.Size = New System.Drawing.Size(63, 22)
        Me.cmbTapa.TabIndex = 441
        '
        'lblTapa
        '
        Me.lblTapa.AutoEllipsis = True
        Me.lblTapa.BackColor = System.Drawing.Color.Transparent
        Me.lblTapa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTapa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTapa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTapa.Location = New System.Drawing.Point(35, 255)
        Me.lblTapa.Name = "lblTapa"
        Me.lblTapa.Size = New System.Drawing.Size(189, 22)
        Me.lblTapa.TabIndex = 440
        Me.lblTapa.Tag = "12"
        Me.lblTapa.Text = "Tapa de protección "
        Me.lblTapa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBocas
        '
        Me.cmbBocas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBocas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBocas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBocas.Location = New System.Drawing.Point(229, 98)
        Me.cmbBocas.MaxLength = 4
        Me.cmbBocas.Name = "cmbBocas"
        Me.cmbBocas.Size = New System.Drawing.Size(63, 22)
        Me.cmbBocas.TabIndex = 412
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.txtB)
        Me.pnCalculo.Controls.Add(Me.lblB)
        Me.pnCalculo.Controls.Add(Me.Label7)
        Me.pnCalculo.Controls.Add(Me.btnCarcasa)
        Me.pnCalculo.Controls.Add(Me.lblAltitud)
        Me.pnCalculo.Controls.Add(Me.txtH)
        Me.pnCalculo.Controls.Add(Me.lblH)
        Me.pnCalculo.Controls.Add(Me.txtAltitud)
        Me.pnCalculo.Controls.Add(Me.Label3)
        Me.pnCalculo.Controls.Add(Me.Label6)
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.pnCalculo.Controls.Add(Me.txtL)
        Me.pnCalculo.Controls.Add(Me.lblL)
        Me.pnCalculo.Controls.Add(Me.Label1)
        Me.pnCalculo.Controls.Add(Me.lstL)
        Me.pnCalculo.Controls.Add(Me.txtVW_C)
        Me.pnCalculo.Controls.Add(Me.lblL_u)
        Me.pnCalculo.Controls.Add(Me.lblCW)
        Me.pnCalculo.Controls.Add(Me.lblModelo)
        Me.pnCalculo.Controls.Add(Me.txtTR_C)
        Me.pnCalculo.Controls.Add(Me.cmbModelo)
        Me.pnCalculo.Controls.Add(Me.lblTr)
        Me.pnCalculo.Controls.Add(Me.Label11)
        Me.pnCalculo.Controls.Add(Me.Label4)
        Me.pnCalculo.Controls.Add(Me.lblTEW)
        Me.pnCalculo.Controls.Add(Me.txtTSW_C)
        Me.pnCalculo.Controls.Add(Me.txtTEW_C)
        Me.pnCalculo.Controls.Add(Me.lblTSW)
        Me.pnCalculo.Controls.Add(Me.Label2)
        Me.pnCalculo.donde = belvovia.controles.orientacion.Derecha
        Me.pnCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnCalculo.Location = New System.Drawing.Point(206, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(290, 282)
        Me.pnCalculo.TabIndex = 377
        Me.pnCalculo.tamano = belvovia.controles.tamano.grande
        Me.pnCalculo.titulo = "Datos"
        '
        'txtB
        '
        Me.txtB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtB.Location = New System.Drawing.Point(146, 49)
        Me.txtB.MaxLength = 4
        Me.txtB.Name = "txtB"
        Me.txtB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtB.Size = New System.Drawing.Size(76, 22)
        Me.txtB.TabIndex = 477
        '
        'lblB
        '
        Me.lblB.AutoEllipsis = True
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblB.Location = New System.Drawing.Point(53, 49)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(88, 22)
        Me.lblB.TabIndex = 479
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
        Me.Label7.Location = New System.Drawing.Point(222, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 22)
        Me.Label7.TabIndex = 476
        Me.Label7.Tag = "12"
        Me.Label7.Text = "mm"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCarcasa
        '
        Me.btnCarcasa.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnCarcasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCarcasa.Enabled = False
        Me.btnCarcasa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCarcasa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCarcasa.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnCarcasa.Location = New System.Drawing.Point(49, 99)
        Me.btnCarcasa.Name = "btnCarcasa"
        Me.btnCarcasa.Size = New System.Drawing.Size(193, 22)
        Me.btnCarcasa.TabIndex = 475
        Me.btnCarcasa.Text = "Carcasa"
        Me.btnCarcasa.UseVisualStyleBackColor = False
        '
        'lblAltitud
        '
        Me.lblAltitud.BackColor = System.Drawing.Color.Transparent
        Me.lblAltitud.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAltitud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAltitud.Location = New System.Drawing.Point(37, 254)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Size = New System.Drawing.Size(95, 22)
        Me.lblAltitud.TabIndex = 450
        Me.lblAltitud.Tag = "12"
        Me.lblAltitud.Text = "Altitud"
        Me.lblAltitud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtH
        '
        Me.txtH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtH.Location = New System.Drawing.Point(146, 28)
        Me.txtH.MaxLength = 4
        Me.txtH.Name = "txtH"
        Me.txtH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtH.Size = New System.Drawing.Size(76, 22)
        Me.txtH.TabIndex = 472
        '
        'lblH
        '
        Me.lblH.AutoEllipsis = True
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblH.Location = New System.Drawing.Point(53, 28)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(88, 22)
        Me.lblH.TabIndex = 474
        Me.lblH.Tag = "12"
        Me.lblH.Text = "H"
        Me.lblH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtAltitud.Location = New System.Drawing.Point(136, 254)
        Me.txtAltitud.MaxLength = 6
        Me.txtAltitud.Multiline = True
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Size = New System.Drawing.Size(71, 21)
        Me.txtAltitud.TabIndex = 448
        Me.txtAltitud.Tag = ""
        Me.txtAltitud.Text = "0"
        Me.txtAltitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAltitud.valorExcepcion = 0R
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(212, 254)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 22)
        Me.Label3.TabIndex = 449
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(222, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 22)
        Me.Label6.TabIndex = 471
        Me.Label6.Tag = "12"
        Me.Label6.Text = "mm"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = System.Drawing.Color.White
        Me.lblCalculo.Location = New System.Drawing.Point(49, 123)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Size = New System.Drawing.Size(193, 18)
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
        Me.cmbCalculo.Location = New System.Drawing.Point(49, 141)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(193, 22)
        Me.cmbCalculo.TabIndex = 438
        '
        'txtL
        '
        Me.txtL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtL.FormatString = "N0"
        Me.txtL.FormattingEnabled = True
        Me.txtL.Location = New System.Drawing.Point(146, 70)
        Me.txtL.MaxLength = 4
        Me.txtL.Name = "txtL"
        Me.txtL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL.Size = New System.Drawing.Size(76, 22)
        Me.txtL.TabIndex = 468
        '
        'lblL
        '
        Me.lblL.AutoEllipsis = True
        Me.lblL.BackColor = System.Drawing.Color.Transparent
        Me.lblL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL.Location = New System.Drawing.Point(37, 70)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(88, 22)
        Me.lblL.TabIndex = 470
        Me.lblL.Tag = "12"
        Me.lblL.Text = "L"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(212, 228)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 22)
        Me.Label1.TabIndex = 425
        Me.Label1.Tag = "12"
        Me.Label1.Text = "l/h"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstL
        '
        Me.lstL.BackColor = System.Drawing.Color.White
        Me.lstL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstL.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstL.ItemHeight = 19
        Me.lstL.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstL.Location = New System.Drawing.Point(130, 71)
        Me.lstL.Name = "lstL"
        Me.lstL.ScrollAlwaysVisible = True
        Me.lstL.Size = New System.Drawing.Size(32, 21)
        Me.lstL.TabIndex = 469
        '
        'txtVW_C
        '
        Me.txtVW_C.BackColor = System.Drawing.Color.White
        Me.txtVW_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVW_C.conDecimal = False
        Me.txtVW_C.conNegativo = False
        Me.txtVW_C.conTexto = False
        Me.txtVW_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVW_C.ForeColor = System.Drawing.Color.Black
        Me.txtVW_C.limiteMaximo = 0R
        Me.txtVW_C.limiteMinimo = 0R
        Me.txtVW_C.Location = New System.Drawing.Point(162, 227)
        Me.txtVW_C.MaxLength = 4
        Me.txtVW_C.Multiline = True
        Me.txtVW_C.Name = "txtVW_C"
        Me.txtVW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtVW_C.TabIndex = 424
        Me.txtVW_C.Tag = ""
        Me.txtVW_C.Text = "0"
        Me.txtVW_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVW_C.valorExcepcion = 0R
        '
        'lblL_u
        '
        Me.lblL_u.BackColor = System.Drawing.Color.Transparent
        Me.lblL_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblL_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblL_u.Location = New System.Drawing.Point(222, 70)
        Me.lblL_u.Name = "lblL_u"
        Me.lblL_u.Size = New System.Drawing.Size(29, 22)
        Me.lblL_u.TabIndex = 467
        Me.lblL_u.Tag = "12"
        Me.lblL_u.Text = "mm"
        Me.lblL_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCW
        '
        Me.lblCW.BackColor = System.Drawing.Color.Transparent
        Me.lblCW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCW.Location = New System.Drawing.Point(60, 229)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Size = New System.Drawing.Size(69, 22)
        Me.lblCW.TabIndex = 423
        Me.lblCW.Tag = "12"
        Me.lblCW.Text = "VW"
        Me.lblCW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblModelo
        '
        Me.lblModelo.BackColor = System.Drawing.Color.Transparent
        Me.lblModelo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModelo.Location = New System.Drawing.Point(37, 4)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(104, 22)
        Me.lblModelo.TabIndex = 358
        Me.lblModelo.Tag = "12"
        Me.lblModelo.Text = "Modelo"
        Me.lblModelo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTR_C
        '
        Me.txtTR_C.BackColor = System.Drawing.Color.White
        Me.txtTR_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTR_C.conDecimal = True
        Me.txtTR_C.conNegativo = False
        Me.txtTR_C.conTexto = False
        Me.txtTR_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTR_C.ForeColor = System.Drawing.Color.Black
        Me.txtTR_C.limiteMaximo = 0R
        Me.txtTR_C.limiteMinimo = 0R
        Me.txtTR_C.Location = New System.Drawing.Point(162, 207)
        Me.txtTR_C.MaxLength = 4
        Me.txtTR_C.Multiline = True
        Me.txtTR_C.Name = "txtTR_C"
        Me.txtTR_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTR_C.TabIndex = 416
        Me.txtTR_C.Tag = ""
        Me.txtTR_C.Text = "0"
        Me.txtTR_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTR_C.valorExcepcion = 0R
        '
        'cmbModelo
        '
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModelo.Location = New System.Drawing.Point(146, 4)
        Me.cmbModelo.MaxLength = 4
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(77, 22)
        Me.cmbModelo.TabIndex = 357
        '
        'lblTr
        '
        Me.lblTr.BackColor = System.Drawing.Color.Transparent
        Me.lblTr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTr.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTr.Location = New System.Drawing.Point(60, 209)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Size = New System.Drawing.Size(69, 22)
        Me.lblTr.TabIndex = 415
        Me.lblTr.Tag = "12"
        Me.lblTr.Text = "tR"
        Me.lblTr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(212, 167)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 22)
        Me.Label11.TabIndex = 406
        Me.Label11.Tag = "12"
        Me.Label11.Text = "ºC"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(212, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 22)
        Me.Label4.TabIndex = 414
        Me.Label4.Tag = "12"
        Me.Label4.Text = "ºC"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTEW
        '
        Me.lblTEW.BackColor = System.Drawing.Color.Transparent
        Me.lblTEW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEW.Location = New System.Drawing.Point(60, 169)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Size = New System.Drawing.Size(69, 22)
        Me.lblTEW.TabIndex = 407
        Me.lblTEW.Tag = "12"
        Me.lblTEW.Text = "tW1"
        Me.lblTEW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtTSW_C.Location = New System.Drawing.Point(162, 187)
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
        Me.txtTEW_C.Location = New System.Drawing.Point(162, 167)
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
        'lblTSW
        '
        Me.lblTSW.BackColor = System.Drawing.Color.Transparent
        Me.lblTSW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSW.Location = New System.Drawing.Point(60, 189)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Size = New System.Drawing.Size(69, 22)
        Me.lblTSW.TabIndex = 411
        Me.lblTSW.Tag = "12"
        Me.lblTSW.Text = "tW2"
        Me.lblTSW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(212, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 22)
        Me.Label2.TabIndex = 410
        Me.Label2.Tag = "12"
        Me.Label2.Text = "ºC"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picDibu
        '
        Me.picDibu.BackColor = System.Drawing.Color.White
        Me.picDibu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picDibu.Location = New System.Drawing.Point(3, 145)
        Me.picDibu.Name = "picDibu"
        Me.picDibu.Padding = New System.Windows.Forms.Padding(5)
        Me.picDibu.Size = New System.Drawing.Size(200, 140)
        Me.picDibu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picDibu.TabIndex = 376
        Me.picDibu.TabStop = False
        '
        'picCNV
        '
        Me.picCNV.BackColor = System.Drawing.Color.White
        Me.picCNV.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCNV.Location = New System.Drawing.Point(3, 3)
        Me.picCNV.Name = "picCNV"
        Me.picCNV.Size = New System.Drawing.Size(200, 140)
        Me.picCNV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picCNV.TabIndex = 375
        Me.picCNV.TabStop = False
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnRes1)
        Me.spnResultado.Location = New System.Drawing.Point(5, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(793, 285)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnRes1
        '
        Me.pnRes1.BackColor = System.Drawing.Color.White
        Me.pnRes1.borde = True
        Me.pnRes1.colorBelvovia = True
        Me.pnRes1.Controls.Add(Me.Label27)
        Me.pnRes1.Controls.Add(Me.txtQTT_C)
        Me.pnRes1.Controls.Add(Me.txtCWr_C)
        Me.pnRes1.Controls.Add(Me.txtTRr_C)
        Me.pnRes1.Controls.Add(Me.lblQTTr)
        Me.pnRes1.Controls.Add(Me.txtTEWr_C)
        Me.pnRes1.Controls.Add(Me.txtTSWr_C)
        Me.pnRes1.Controls.Add(Me.lblCWr)
        Me.pnRes1.Controls.Add(Me.txtAPWr_C)
        Me.pnRes1.Controls.Add(Me.lblTRr)
        Me.pnRes1.Controls.Add(Me.lblTEWr)
        Me.pnRes1.Controls.Add(Me.lblAPWr)
        Me.pnRes1.Controls.Add(Me.lblTSWr)
        Me.pnRes1.Controls.Add(Me.Label16)
        Me.pnRes1.Controls.Add(Me.Label10)
        Me.pnRes1.Controls.Add(Me.Label18)
        Me.pnRes1.Controls.Add(Me.Label15)
        Me.pnRes1.Controls.Add(Me.Label38)
        Me.pnRes1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnRes1.donde = belvovia.controles.orientacion.Derecha
        Me.pnRes1.lin = 12
        Me.pnRes1.Location = New System.Drawing.Point(0, 0)
        Me.pnRes1.Name = "pnRes1"
        Me.pnRes1.Size = New System.Drawing.Size(793, 285)
        Me.pnRes1.TabIndex = 326
        Me.pnRes1.tamano = belvovia.controles.tamano.Peque
        Me.pnRes1.titulo = ""
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label27.Location = New System.Drawing.Point(350, 124)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(33, 15)
        Me.Label27.TabIndex = 470
        Me.Label27.Tag = "12"
        Me.Label27.Text = "W"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQTT_C
        '
        Me.txtQTT_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQTT_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTT_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTT_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtQTT_C.Location = New System.Drawing.Point(291, 124)
        Me.txtQTT_C.Name = "txtQTT_C"
        Me.txtQTT_C.Size = New System.Drawing.Size(56, 15)
        Me.txtQTT_C.TabIndex = 472
        Me.txtQTT_C.Text = "0"
        Me.txtQTT_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCWr_C
        '
        Me.txtCWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtCWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCWr_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCWr_C.Location = New System.Drawing.Point(291, 171)
        Me.txtCWr_C.Name = "txtCWr_C"
        Me.txtCWr_C.Size = New System.Drawing.Size(56, 15)
        Me.txtCWr_C.TabIndex = 356
        Me.txtCWr_C.Text = "0"
        Me.txtCWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTRr_C
        '
        Me.txtTRr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTRr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTRr_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTRr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtTRr_C.Location = New System.Drawing.Point(291, 76)
        Me.txtTRr_C.Name = "txtTRr_C"
        Me.txtTRr_C.Size = New System.Drawing.Size(56, 15)
        Me.txtTRr_C.TabIndex = 355
        Me.txtTRr_C.Text = "0"
        Me.txtTRr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQTTr
        '
        Me.lblQTTr.BackColor = System.Drawing.Color.Transparent
        Me.lblQTTr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQTTr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQTTr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQTTr.Location = New System.Drawing.Point(14, 124)
        Me.lblQTTr.Name = "lblQTTr"
        Me.lblQTTr.Size = New System.Drawing.Size(264, 15)
        Me.lblQTTr.TabIndex = 469
        Me.lblQTTr.Tag = "12"
        Me.lblQTTr.Text = "Potencia Total (Qt)"
        Me.lblQTTr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEWr_C
        '
        Me.txtTEWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTEWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEWr_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtTEWr_C.Location = New System.Drawing.Point(291, 29)
        Me.txtTEWr_C.Name = "txtTEWr_C"
        Me.txtTEWr_C.Size = New System.Drawing.Size(56, 15)
        Me.txtTEWr_C.TabIndex = 354
        Me.txtTEWr_C.Text = "0"
        Me.txtTEWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSWr_C
        '
        Me.txtTSWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSWr_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtTSWr_C.Location = New System.Drawing.Point(291, 53)
        Me.txtTSWr_C.Name = "txtTSWr_C"
        Me.txtTSWr_C.Size = New System.Drawing.Size(56, 15)
        Me.txtTSWr_C.TabIndex = 353
        Me.txtTSWr_C.Text = "0"
        Me.txtTSWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCWr
        '
        Me.lblCWr.BackColor = System.Drawing.Color.Transparent
        Me.lblCWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCWr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCWr.Location = New System.Drawing.Point(14, 171)
        Me.lblCWr.Name = "lblCWr"
        Me.lblCWr.Size = New System.Drawing.Size(264, 15)
        Me.lblCWr.TabIndex = 330
        Me.lblCWr.Tag = "12"
        Me.lblCWr.Text = "Caudal Liquido"
        Me.lblCWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPWr_C
        '
        Me.txtAPWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtAPWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPWr_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAPWr_C.Location = New System.Drawing.Point(291, 147)
        Me.txtAPWr_C.Name = "txtAPWr_C"
        Me.txtAPWr_C.Size = New System.Drawing.Size(56, 15)
        Me.txtAPWr_C.TabIndex = 351
        Me.txtAPWr_C.Text = "0"
        Me.txtAPWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTRr
        '
        Me.lblTRr.BackColor = System.Drawing.Color.Transparent
        Me.lblTRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTRr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTRr.Location = New System.Drawing.Point(14, 76)
        Me.lblTRr.Name = "lblTRr"
        Me.lblTRr.Size = New System.Drawing.Size(264, 15)
        Me.lblTRr.TabIndex = 329
        Me.lblTRr.Tag = "12"
        Me.lblTRr.Text = "Temp aire habitacion"
        Me.lblTRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEWr
        '
        Me.lblTEWr.BackColor = System.Drawing.Color.Transparent
        Me.lblTEWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEWr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEWr.Location = New System.Drawing.Point(14, 29)
        Me.lblTEWr.Name = "lblTEWr"
        Me.lblTEWr.Size = New System.Drawing.Size(264, 15)
        Me.lblTEWr.TabIndex = 328
        Me.lblTEWr.Tag = "12"
        Me.lblTEWr.Text = "Entrada Liquido"
        Me.lblTEWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPWr
        '
        Me.lblAPWr.BackColor = System.Drawing.Color.Transparent
        Me.lblAPWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPWr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPWr.Location = New System.Drawing.Point(14, 147)
        Me.lblAPWr.Name = "lblAPWr"
        Me.lblAPWr.Size = New System.Drawing.Size(264, 15)
        Me.lblAPWr.TabIndex = 327
        Me.lblAPWr.Tag = "12"
        Me.lblAPWr.Text = "Perdida Carga"
        Me.lblAPWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSWr
        '
        Me.lblTSWr.BackColor = System.Drawing.Color.Transparent
        Me.lblTSWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSWr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSWr.Location = New System.Drawing.Point(14, 53)
        Me.lblTSWr.Name = "lblTSWr"
        Me.lblTSWr.Size = New System.Drawing.Size(264, 15)
        Me.lblTSWr.TabIndex = 325
        Me.lblTSWr.Tag = "12"
        Me.lblTSWr.Text = "Salida Liquido"
        Me.lblTSWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label16.Location = New System.Drawing.Point(349, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 15)
        Me.Label16.TabIndex = 340
        Me.Label16.Tag = "12"
        Me.Label16.Text = "ºC"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(349, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 15)
        Me.Label10.TabIndex = 339
        Me.Label10.Tag = "12"
        Me.Label10.Text = "ºC"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label18.Location = New System.Drawing.Point(349, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(33, 15)
        Me.Label18.TabIndex = 337
        Me.Label18.Tag = "12"
        Me.Label18.Text = "ºC"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label15.Location = New System.Drawing.Point(350, 171)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 15)
        Me.Label15.TabIndex = 334
        Me.Label15.Tag = "12"
        Me.Label15.Text = "l/h"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label38.Location = New System.Drawing.Point(350, 147)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(33, 15)
        Me.Label38.TabIndex = 331
        Me.Label38.Tag = "12"
        Me.Label38.Text = "kPa"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spnImg
        '
        Me.spnImg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnImg.Controls.Add(Me.visorHtml)
        Me.spnImg.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnImg.Location = New System.Drawing.Point(4, 22)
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
        Me.Botonera.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = System.Drawing.Color.White
        Me.Botonera.Location = New System.Drawing.Point(4, -1)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(463, 24)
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
        Me.hpForm.SetShowHelp(Me.dgModels, True)
        Me.dgModels.Size = New System.Drawing.Size(812, 256)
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
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.btnInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsConfor, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(437, 0)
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
        'btnInfo
        '
        Me.btnInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = My.Resources.Resources._24informacion
        Me.btnInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(28, 28)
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
        'frmCNV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(812, 612)
        Me.Name = "frmCNV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        Me.pnCarcasa.ResumeLayout(False)
        Me.pnCarcasa.PerformLayout()
        Me.pnOpciones.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCNV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRes1.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
