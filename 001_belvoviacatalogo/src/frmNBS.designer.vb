Partial Class frmNBS
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNBS))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picNBS = New System.Windows.Forms.PictureBox()
        Me.pnOpciones = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbMezcla = New belvovia.controles.FlatComboBox()
        Me.lblMezcla = New System.Windows.Forms.Label()
        Me.cmbSeparador = New belvovia.controles.FlatComboBox()
        Me.lblSeparador = New System.Windows.Forms.Label()
        Me.cmbExtraccionFiltro = New belvovia.controles.FlatComboBox()
        Me.lblExtraccionFiltro = New System.Windows.Forms.Label()
        Me.cmbPosCnxW = New belvovia.controles.FlatComboBox()
        Me.cmbMarcoBoca = New belvovia.controles.FlatComboBox()
        Me.lblPosCnxW = New System.Windows.Forms.Label()
        Me.lblMarcoBoca = New System.Windows.Forms.Label()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbVelocidad = New belvovia.controles.FlatComboBox()
        Me.btnCurva = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPs = New belvovia.controles.mCaja()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblPresion = New System.Windows.Forms.Label()
        Me.lblVelocidad = New System.Windows.Forms.Label()
        Me.lblVolumen = New System.Windows.Forms.Label()
        Me.lblCalculo = New System.Windows.Forms.Label()
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.txtVzu = New belvovia.controles.mCaja()
        Me.lblCalor01 = New System.Windows.Forms.Label()
        Me.lblFrio01 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCW_C = New belvovia.controles.mCaja()
        Me.lblCW = New System.Windows.Forms.Label()
        Me.txtCW_F = New belvovia.controles.mCaja()
        Me.cmbEntra = New belvovia.controles.FlatComboBox()
        Me.txtHR_C = New belvovia.controles.mCaja()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.txtHR_F = New belvovia.controles.mCaja()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbTipo = New belvovia.controles.FlatComboBox()
        Me.lblFamilia = New System.Windows.Forms.Label()
        Me.txtAltitud = New belvovia.controles.mCaja()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.cmbFiltros = New belvovia.controles.FlatComboBox()
        Me.cmbInstalacion = New belvovia.controles.FlatComboBox()
        Me.cmbUso = New belvovia.controles.FlatComboBox()
        Me.lblAltitud = New System.Windows.Forms.Label()
        Me.lblFiltros = New System.Windows.Forms.Label()
        Me.lblInstalacion = New System.Windows.Forms.Label()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.lblUso = New System.Windows.Forms.Label()
        Me.picDibu = New System.Windows.Forms.PictureBox()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.pnRes2 = New belvovia.controles.miPanelRayas(Me.components)
        Me.txtLWAr = New System.Windows.Forms.Label()
        Me.pnRuido = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblNotaLwa = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txt8000st = New System.Windows.Forms.Label()
        Me.txt4000st = New System.Windows.Forms.Label()
        Me.txt2000st = New System.Windows.Forms.Label()
        Me.txt1000st = New System.Windows.Forms.Label()
        Me.txt500st = New System.Windows.Forms.Label()
        Me.txt250st = New System.Windows.Forms.Label()
        Me.txt125st = New System.Windows.Forms.Label()
        Me.txt63st = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblLWAr = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCalor02 = New System.Windows.Forms.Label()
        Me.lblFrio02 = New System.Windows.Forms.Label()
        Me.txtTSAr_C = New System.Windows.Forms.Label()
        Me.txtHRSr_C = New System.Windows.Forms.Label()
        Me.txtAPWr_C = New System.Windows.Forms.Label()
        Me.txtQT_C = New System.Windows.Forms.Label()
        Me.lblTSAr = New System.Windows.Forms.Label()
        Me.lblAPWr = New System.Windows.Forms.Label()
        Me.lblQS = New System.Windows.Forms.Label()
        Me.lblHRSr = New System.Windows.Forms.Label()
        Me.lblQT = New System.Windows.Forms.Label()
        Me.txtTSAr_F = New System.Windows.Forms.Label()
        Me.txtHRSr_F = New System.Windows.Forms.Label()
        Me.txtAPWr_F = New System.Windows.Forms.Label()
        Me.txtQT_F = New System.Windows.Forms.Label()
        Me.txtQS_F = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.pnRes1 = New belvovia.controles.miPanelRayas(Me.components)
        Me.txtSpfr = New System.Windows.Forms.Label()
        Me.lblSpfr = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtPowr = New System.Windows.Forms.Label()
        Me.lblPowr = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblVmotor = New System.Windows.Forms.Label()
        Me.txtVelocidadr = New System.Windows.Forms.Label()
        Me.lblVolr = New System.Windows.Forms.Label()
        Me.txtVolr = New System.Windows.Forms.Label()
        Me.txtHRr_C = New System.Windows.Forms.Label()
        Me.lblHRr = New System.Windows.Forms.Label()
        Me.txtHRr_F = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblCalor03 = New System.Windows.Forms.Label()
        Me.lblFrio03 = New System.Windows.Forms.Label()
        Me.txtCWr_C = New System.Windows.Forms.Label()
        Me.txtTEAr_C = New System.Windows.Forms.Label()
        Me.txtTEWr_C = New System.Windows.Forms.Label()
        Me.txtTSWr_C = New System.Windows.Forms.Label()
        Me.lblCWr = New System.Windows.Forms.Label()
        Me.lblTEAr = New System.Windows.Forms.Label()
        Me.lblTEWR = New System.Windows.Forms.Label()
        Me.lblCAPmh = New System.Windows.Forms.Label()
        Me.lblPED = New System.Windows.Forms.Label()
        Me.lblTSWr = New System.Windows.Forms.Label()
        Me.lblCAPls = New System.Windows.Forms.Label()
        Me.txtCWr_F = New System.Windows.Forms.Label()
        Me.txtTEAr_F = New System.Windows.Forms.Label()
        Me.txtTEWr_F = New System.Windows.Forms.Label()
        Me.txtTSWr_F = New System.Windows.Forms.Label()
        Me.txtVMHr = New System.Windows.Forms.Label()
        Me.txtVLSr = New System.Windows.Forms.Label()
        Me.txtPSr = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
        Me.dgModelsNBS = New belvovia.controles.miDGW()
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
        CType(Me.picNBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnOpciones.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        Me.pnRes2.SuspendLayout()
        Me.pnRuido.SuspendLayout()
        Me.pnRes1.SuspendLayout()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModelsNBS, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.miTitulo.Text = "NBS"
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
        Me.spcGrande.Panel2.Controls.Add(Me.dgModelsNBS)
        Me.spcGrande.Size = New System.Drawing.Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 0
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picNBS)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picDibu)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(980, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picNBS
        '
        Me.picNBS.BackColor = System.Drawing.Color.White
        Me.picNBS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picNBS.Location = New System.Drawing.Point(3, 3)
        Me.picNBS.Name = "picNBS"
        Me.picNBS.Size = New System.Drawing.Size(200, 140)
        Me.picNBS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picNBS.TabIndex = 375
        Me.picNBS.TabStop = False
        '
        'pnOpciones
        '
        Me.pnOpciones.BackColor = System.Drawing.Color.White
        Me.pnOpciones.borde = True
        Me.pnOpciones.colorBelvovia = True
        Me.pnOpciones.Controls.Add(Me.cmbMezcla)
        Me.pnOpciones.Controls.Add(Me.lblMezcla)
        Me.pnOpciones.Controls.Add(Me.cmbSeparador)
        Me.pnOpciones.Controls.Add(Me.lblSeparador)
        Me.pnOpciones.Controls.Add(Me.cmbExtraccionFiltro)
        Me.pnOpciones.Controls.Add(Me.lblExtraccionFiltro)
        Me.pnOpciones.Controls.Add(Me.cmbPosCnxW)
        Me.pnOpciones.Controls.Add(Me.cmbMarcoBoca)
        Me.pnOpciones.Controls.Add(Me.lblPosCnxW)
        Me.pnOpciones.Controls.Add(Me.lblMarcoBoca)
        Me.pnOpciones.donde = belvovia.controles.orientacion.izquierda
        Me.pnOpciones.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnOpciones.Location = New System.Drawing.Point(684, 3)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Size = New System.Drawing.Size(290, 282)
        Me.pnOpciones.TabIndex = 379
        Me.pnOpciones.tamano = belvovia.controles.tamano.dos
        Me.pnOpciones.titulo = "Opciones"
        '
        'cmbMezcla
        '
        Me.cmbMezcla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMezcla.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMezcla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMezcla.Location = New System.Drawing.Point(235, 129)
        Me.cmbMezcla.MaxLength = 4
        Me.cmbMezcla.Name = "cmbMezcla"
        Me.cmbMezcla.Size = New System.Drawing.Size(49, 22)
        Me.cmbMezcla.TabIndex = 444
        '
        'lblMezcla
        '
        Me.lblMezcla.AutoEllipsis = True
        Me.lblMezcla.BackColor = System.Drawing.Color.Transparent
        Me.lblMezcla.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMezcla.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMezcla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMezcla.Location = New System.Drawing.Point(26, 128)
        Me.lblMezcla.Name = "lblMezcla"
        Me.lblMezcla.Size = New System.Drawing.Size(203, 22)
        Me.lblMezcla.TabIndex = 445
        Me.lblMezcla.Tag = "12"
        Me.lblMezcla.Text = "Seccion mezcla"
        Me.lblMezcla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSeparador
        '
        Me.cmbSeparador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeparador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSeparador.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbSeparador.Location = New System.Drawing.Point(235, 99)
        Me.cmbSeparador.MaxLength = 4
        Me.cmbSeparador.Name = "cmbSeparador"
        Me.cmbSeparador.Size = New System.Drawing.Size(49, 22)
        Me.cmbSeparador.TabIndex = 442
        '
        'lblSeparador
        '
        Me.lblSeparador.AutoEllipsis = True
        Me.lblSeparador.BackColor = System.Drawing.Color.Transparent
        Me.lblSeparador.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSeparador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparador.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSeparador.Location = New System.Drawing.Point(26, 98)
        Me.lblSeparador.Name = "lblSeparador"
        Me.lblSeparador.Size = New System.Drawing.Size(203, 22)
        Me.lblSeparador.TabIndex = 443
        Me.lblSeparador.Tag = "12"
        Me.lblSeparador.Text = "Separador gotas"
        Me.lblSeparador.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbExtraccionFiltro
        '
        Me.cmbExtraccionFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExtraccionFiltro.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExtraccionFiltro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbExtraccionFiltro.Location = New System.Drawing.Point(235, 12)
        Me.cmbExtraccionFiltro.MaxLength = 4
        Me.cmbExtraccionFiltro.Name = "cmbExtraccionFiltro"
        Me.cmbExtraccionFiltro.Size = New System.Drawing.Size(49, 22)
        Me.cmbExtraccionFiltro.TabIndex = 440
        '
        'lblExtraccionFiltro
        '
        Me.lblExtraccionFiltro.AutoEllipsis = True
        Me.lblExtraccionFiltro.BackColor = System.Drawing.Color.Transparent
        Me.lblExtraccionFiltro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExtraccionFiltro.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtraccionFiltro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblExtraccionFiltro.Location = New System.Drawing.Point(26, 11)
        Me.lblExtraccionFiltro.Name = "lblExtraccionFiltro"
        Me.lblExtraccionFiltro.Size = New System.Drawing.Size(203, 22)
        Me.lblExtraccionFiltro.TabIndex = 441
        Me.lblExtraccionFiltro.Tag = "12"
        Me.lblExtraccionFiltro.Text = "Extracción filtro"
        Me.lblExtraccionFiltro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPosCnxW
        '
        Me.cmbPosCnxW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosCnxW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPosCnxW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPosCnxW.Location = New System.Drawing.Point(234, 70)
        Me.cmbPosCnxW.MaxLength = 4
        Me.cmbPosCnxW.Name = "cmbPosCnxW"
        Me.cmbPosCnxW.Size = New System.Drawing.Size(50, 22)
        Me.cmbPosCnxW.TabIndex = 422
        '
        'cmbMarcoBoca
        '
        Me.cmbMarcoBoca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarcoBoca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarcoBoca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMarcoBoca.Location = New System.Drawing.Point(235, 40)
        Me.cmbMarcoBoca.MaxLength = 4
        Me.cmbMarcoBoca.Name = "cmbMarcoBoca"
        Me.cmbMarcoBoca.Size = New System.Drawing.Size(49, 22)
        Me.cmbMarcoBoca.TabIndex = 434
        '
        'lblPosCnxW
        '
        Me.lblPosCnxW.AutoEllipsis = True
        Me.lblPosCnxW.BackColor = System.Drawing.Color.Transparent
        Me.lblPosCnxW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosCnxW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosCnxW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPosCnxW.Location = New System.Drawing.Point(25, 69)
        Me.lblPosCnxW.Name = "lblPosCnxW"
        Me.lblPosCnxW.Size = New System.Drawing.Size(203, 22)
        Me.lblPosCnxW.TabIndex = 421
        Me.lblPosCnxW.Tag = "12"
        Me.lblPosCnxW.Text = "Conexiones H"
        Me.lblPosCnxW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMarcoBoca
        '
        Me.lblMarcoBoca.AutoEllipsis = True
        Me.lblMarcoBoca.BackColor = System.Drawing.Color.Transparent
        Me.lblMarcoBoca.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMarcoBoca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarcoBoca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMarcoBoca.Location = New System.Drawing.Point(26, 39)
        Me.lblMarcoBoca.Name = "lblMarcoBoca"
        Me.lblMarcoBoca.Size = New System.Drawing.Size(203, 22)
        Me.lblMarcoBoca.TabIndex = 435
        Me.lblMarcoBoca.Tag = "12"
        Me.lblMarcoBoca.Text = "MarcoBoca"
        Me.lblMarcoBoca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.cmbVelocidad)
        Me.pnCalculo.Controls.Add(Me.btnCurva)
        Me.pnCalculo.Controls.Add(Me.Label5)
        Me.pnCalculo.Controls.Add(Me.txtPs)
        Me.pnCalculo.Controls.Add(Me.Label13)
        Me.pnCalculo.Controls.Add(Me.lblPresion)
        Me.pnCalculo.Controls.Add(Me.lblVelocidad)
        Me.pnCalculo.Controls.Add(Me.lblVolumen)
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.pnCalculo.Controls.Add(Me.txtVzu)
        Me.pnCalculo.Controls.Add(Me.lblCalor01)
        Me.pnCalculo.Controls.Add(Me.lblFrio01)
        Me.pnCalculo.Controls.Add(Me.Label1)
        Me.pnCalculo.Controls.Add(Me.txtCW_C)
        Me.pnCalculo.Controls.Add(Me.lblCW)
        Me.pnCalculo.Controls.Add(Me.txtCW_F)
        Me.pnCalculo.Controls.Add(Me.cmbEntra)
        Me.pnCalculo.Controls.Add(Me.txtHR_C)
        Me.pnCalculo.Controls.Add(Me.lblHR)
        Me.pnCalculo.Controls.Add(Me.txtHR_F)
        Me.pnCalculo.Controls.Add(Me.Label6)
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
        Me.pnCalculo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnCalculo.Location = New System.Drawing.Point(449, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(236, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.dos
        Me.pnCalculo.titulo = "Calculos"
        '
        'cmbVelocidad
        '
        Me.cmbVelocidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVelocidad.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVelocidad.ForeColor = System.Drawing.Color.Black
        Me.cmbVelocidad.Location = New System.Drawing.Point(140, 74)
        Me.cmbVelocidad.MaxLength = 4
        Me.cmbVelocidad.Name = "cmbVelocidad"
        Me.cmbVelocidad.Size = New System.Drawing.Size(43, 22)
        Me.cmbVelocidad.TabIndex = 452
        '
        'btnCurva
        '
        Me.btnCurva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCurva.AutoSize = True
        Me.btnCurva.BackColor = System.Drawing.Color.White
        Me.btnCurva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCurva.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnCurva.Location = New System.Drawing.Point(51, 97)
        Me.btnCurva.Name = "btnCurva"
        Me.btnCurva.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCurva.Size = New System.Drawing.Size(162, 18)
        Me.btnCurva.TabIndex = 451
        Me.btnCurva.Tag = ""
        Me.btnCurva.Text = "Courbe système velocites"
        Me.btnCurva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCurva.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(186, 37)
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
        Me.txtPs.Location = New System.Drawing.Point(140, 54)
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
        Me.Label13.Location = New System.Drawing.Point(187, 55)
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
        Me.lblPresion.Location = New System.Drawing.Point(41, 57)
        Me.lblPresion.Name = "lblPresion"
        Me.lblPresion.Size = New System.Drawing.Size(96, 14)
        Me.lblPresion.TabIndex = 448
        Me.lblPresion.Tag = "12"
        Me.lblPresion.Text = "ps"
        Me.lblPresion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVelocidad
        '
        Me.lblVelocidad.AutoEllipsis = True
        Me.lblVelocidad.BackColor = System.Drawing.Color.Transparent
        Me.lblVelocidad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVelocidad.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVelocidad.Location = New System.Drawing.Point(41, 77)
        Me.lblVelocidad.Name = "lblVelocidad"
        Me.lblVelocidad.Size = New System.Drawing.Size(96, 14)
        Me.lblVelocidad.TabIndex = 447
        Me.lblVelocidad.Tag = "12"
        Me.lblVelocidad.Text = "v"
        Me.lblVelocidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVolumen
        '
        Me.lblVolumen.AutoEllipsis = True
        Me.lblVolumen.BackColor = System.Drawing.Color.Transparent
        Me.lblVolumen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVolumen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVolumen.Location = New System.Drawing.Point(41, 37)
        Me.lblVolumen.Name = "lblVolumen"
        Me.lblVolumen.Size = New System.Drawing.Size(96, 14)
        Me.lblVolumen.TabIndex = 449
        Me.lblVolumen.Tag = "12"
        Me.lblVolumen.Text = "VL"
        Me.lblVolumen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = System.Drawing.Color.White
        Me.lblCalculo.Location = New System.Drawing.Point(38, 118)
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
        Me.cmbCalculo.Location = New System.Drawing.Point(38, 132)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(193, 22)
        Me.cmbCalculo.TabIndex = 438
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.White
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.conDecimal = True
        Me.txtVzu.conNegativo = False
        Me.txtVzu.conTexto = False
        Me.txtVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.Black
        Me.txtVzu.limiteMaximo = 0R
        Me.txtVzu.limiteMinimo = 0R
        Me.txtVzu.Location = New System.Drawing.Point(140, 34)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(43, 21)
        Me.txtVzu.TabIndex = 430
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0R
        '
        'lblCalor01
        '
        Me.lblCalor01.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor01.ForeColor = System.Drawing.Color.White
        Me.lblCalor01.Location = New System.Drawing.Point(144, 158)
        Me.lblCalor01.Name = "lblCalor01"
        Me.lblCalor01.Size = New System.Drawing.Size(85, 21)
        Me.lblCalor01.TabIndex = 427
        Me.lblCalor01.Tag = "12"
        Me.lblCalor01.Text = "Calor"
        Me.lblCalor01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio01
        '
        Me.lblFrio01.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio01.ForeColor = System.Drawing.Color.White
        Me.lblFrio01.Location = New System.Drawing.Point(59, 158)
        Me.lblFrio01.Name = "lblFrio01"
        Me.lblFrio01.Size = New System.Drawing.Size(85, 21)
        Me.lblFrio01.TabIndex = 426
        Me.lblFrio01.Tag = "12"
        Me.lblFrio01.Text = "Frio"
        Me.lblFrio01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(197, 181)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 18)
        Me.Label1.TabIndex = 425
        Me.Label1.Tag = "12"
        Me.Label1.Text = "l/h"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtCW_C.Location = New System.Drawing.Point(145, 178)
        Me.txtCW_C.MaxLength = 4
        Me.txtCW_C.Multiline = True
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtCW_C.TabIndex = 424
        Me.txtCW_C.Tag = ""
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
        Me.lblCW.Location = New System.Drawing.Point(43, 180)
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
        Me.txtCW_F.Location = New System.Drawing.Point(101, 178)
        Me.txtCW_F.MaxLength = 4
        Me.txtCW_F.Multiline = True
        Me.txtCW_F.Name = "txtCW_F"
        Me.txtCW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtCW_F.TabIndex = 421
        Me.txtCW_F.Tag = ""
        Me.txtCW_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCW_F.valorExcepcion = 0R
        '
        'cmbEntra
        '
        Me.cmbEntra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEntra.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEntra.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEntra.Items.AddRange(New Object() {"Ps", "V"})
        Me.cmbEntra.Location = New System.Drawing.Point(44, 11)
        Me.cmbEntra.MaxLength = 4
        Me.cmbEntra.Name = "cmbEntra"
        Me.cmbEntra.Size = New System.Drawing.Size(187, 22)
        Me.cmbEntra.TabIndex = 440
        '
        'txtHR_C
        '
        Me.txtHR_C.BackColor = System.Drawing.Color.White
        Me.txtHR_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHR_C.conDecimal = True
        Me.txtHR_C.conNegativo = False
        Me.txtHR_C.conTexto = False
        Me.txtHR_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHR_C.ForeColor = System.Drawing.Color.Black
        Me.txtHR_C.limiteMaximo = 0R
        Me.txtHR_C.limiteMinimo = 0R
        Me.txtHR_C.Location = New System.Drawing.Point(145, 258)
        Me.txtHR_C.MaxLength = 4
        Me.txtHR_C.Multiline = True
        Me.txtHR_C.Name = "txtHR_C"
        Me.txtHR_C.Size = New System.Drawing.Size(45, 21)
        Me.txtHR_C.TabIndex = 420
        Me.txtHR_C.Tag = ""
        Me.txtHR_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHR_C.valorExcepcion = 0R
        '
        'lblHR
        '
        Me.lblHR.BackColor = System.Drawing.Color.Transparent
        Me.lblHR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHR.Location = New System.Drawing.Point(43, 260)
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
        Me.txtHR_F.conDecimal = True
        Me.txtHR_F.conNegativo = False
        Me.txtHR_F.conTexto = False
        Me.txtHR_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHR_F.ForeColor = System.Drawing.Color.Black
        Me.txtHR_F.limiteMaximo = 0R
        Me.txtHR_F.limiteMinimo = 0R
        Me.txtHR_F.Location = New System.Drawing.Point(101, 258)
        Me.txtHR_F.MaxLength = 4
        Me.txtHR_F.Multiline = True
        Me.txtHR_F.Name = "txtHR_F"
        Me.txtHR_F.Size = New System.Drawing.Size(45, 21)
        Me.txtHR_F.TabIndex = 417
        Me.txtHR_F.Tag = ""
        Me.txtHR_F.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHR_F.valorExcepcion = 0R
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(195, 261)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 18)
        Me.Label6.TabIndex = 418
        Me.Label6.Tag = "12"
        Me.Label6.Text = "%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtTEA_C.Location = New System.Drawing.Point(145, 238)
        Me.txtTEA_C.MaxLength = 4
        Me.txtTEA_C.Multiline = True
        Me.txtTEA_C.Name = "txtTEA_C"
        Me.txtTEA_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTEA_C.TabIndex = 416
        Me.txtTEA_C.Tag = ""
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
        Me.lblTEA.Location = New System.Drawing.Point(43, 238)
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
        Me.txtTEA_F.Location = New System.Drawing.Point(101, 238)
        Me.txtTEA_F.MaxLength = 4
        Me.txtTEA_F.Multiline = True
        Me.txtTEA_F.Name = "txtTEA_F"
        Me.txtTEA_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTEA_F.TabIndex = 413
        Me.txtTEA_F.Tag = ""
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
        Me.Label4.Location = New System.Drawing.Point(195, 241)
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
        Me.txtTSW_C.Location = New System.Drawing.Point(145, 218)
        Me.txtTSW_C.MaxLength = 4
        Me.txtTSW_C.Multiline = True
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTSW_C.TabIndex = 412
        Me.txtTSW_C.Tag = ""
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
        Me.lblTSW.Location = New System.Drawing.Point(43, 219)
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
        Me.txtTSW_F.Location = New System.Drawing.Point(101, 218)
        Me.txtTSW_F.MaxLength = 4
        Me.txtTSW_F.Multiline = True
        Me.txtTSW_F.Name = "txtTSW_F"
        Me.txtTSW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTSW_F.TabIndex = 409
        Me.txtTSW_F.Tag = ""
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
        Me.Label2.Location = New System.Drawing.Point(195, 221)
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
        Me.txtTEW_C.Location = New System.Drawing.Point(145, 198)
        Me.txtTEW_C.MaxLength = 4
        Me.txtTEW_C.Multiline = True
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Size = New System.Drawing.Size(45, 21)
        Me.txtTEW_C.TabIndex = 408
        Me.txtTEW_C.Tag = ""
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
        Me.lblTEW.Location = New System.Drawing.Point(43, 200)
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
        Me.txtTEW_F.Location = New System.Drawing.Point(101, 198)
        Me.txtTEW_F.MaxLength = 4
        Me.txtTEW_F.Multiline = True
        Me.txtTEW_F.Name = "txtTEW_F"
        Me.txtTEW_F.Size = New System.Drawing.Size(45, 21)
        Me.txtTEW_F.TabIndex = 405
        Me.txtTEW_F.Tag = ""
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
        Me.Label11.Location = New System.Drawing.Point(195, 201)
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
        Me.pnDatos.Controls.Add(Me.Label3)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.lblFamilia)
        Me.pnDatos.Controls.Add(Me.txtAltitud)
        Me.pnDatos.Controls.Add(Me.cmbModelo)
        Me.pnDatos.Controls.Add(Me.cmbFiltros)
        Me.pnDatos.Controls.Add(Me.cmbInstalacion)
        Me.pnDatos.Controls.Add(Me.cmbUso)
        Me.pnDatos.Controls.Add(Me.lblAltitud)
        Me.pnDatos.Controls.Add(Me.lblFiltros)
        Me.pnDatos.Controls.Add(Me.lblInstalacion)
        Me.pnDatos.Controls.Add(Me.lblModelo)
        Me.pnDatos.Controls.Add(Me.lblUso)
        Me.pnDatos.donde = belvovia.controles.orientacion.izquierda
        Me.pnDatos.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnDatos.Location = New System.Drawing.Point(205, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(245, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.dos
        Me.pnDatos.titulo = "Datos"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(147, 211)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 18)
        Me.Label3.TabIndex = 426
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTipo.Location = New System.Drawing.Point(152, 11)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(91, 22)
        Me.cmbTipo.TabIndex = 357
        '
        'lblFamilia
        '
        Me.lblFamilia.BackColor = System.Drawing.Color.Transparent
        Me.lblFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFamilia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamilia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFamilia.Location = New System.Drawing.Point(39, 11)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(111, 22)
        Me.lblFamilia.TabIndex = 425
        Me.lblFamilia.Tag = "12"
        Me.lblFamilia.Text = "Tipo"
        Me.lblFamilia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAltitud
        '
        Me.txtAltitud.BackColor = System.Drawing.Color.White
        Me.txtAltitud.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAltitud.conDecimal = False
        Me.txtAltitud.conNegativo = False
        Me.txtAltitud.conTexto = False
        Me.txtAltitud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAltitud.limiteMaximo = 0R
        Me.txtAltitud.limiteMinimo = 0R
        Me.txtAltitud.Location = New System.Drawing.Point(166, 209)
        Me.txtAltitud.MaxLength = 6
        Me.txtAltitud.Multiline = True
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Size = New System.Drawing.Size(75, 22)
        Me.txtAltitud.TabIndex = 400
        Me.txtAltitud.Tag = ""
        Me.txtAltitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAltitud.valorExcepcion = 0R
        '
        'cmbModelo
        '
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModelo.Location = New System.Drawing.Point(152, 31)
        Me.cmbModelo.MaxLength = 4
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(91, 22)
        Me.cmbModelo.TabIndex = 418
        '
        'cmbFiltros
        '
        Me.cmbFiltros.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltros.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFiltros.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFiltros.Location = New System.Drawing.Point(152, 134)
        Me.cmbFiltros.MaxLength = 4
        Me.cmbFiltros.Name = "cmbFiltros"
        Me.cmbFiltros.Size = New System.Drawing.Size(91, 22)
        Me.cmbFiltros.TabIndex = 414
        '
        'cmbInstalacion
        '
        Me.cmbInstalacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInstalacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInstalacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbInstalacion.Location = New System.Drawing.Point(152, 64)
        Me.cmbInstalacion.MaxLength = 4
        Me.cmbInstalacion.Name = "cmbInstalacion"
        Me.cmbInstalacion.Size = New System.Drawing.Size(91, 22)
        Me.cmbInstalacion.TabIndex = 415
        '
        'cmbUso
        '
        Me.cmbUso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUso.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbUso.Location = New System.Drawing.Point(46, 103)
        Me.cmbUso.MaxLength = 4
        Me.cmbUso.Name = "cmbUso"
        Me.cmbUso.Size = New System.Drawing.Size(197, 22)
        Me.cmbUso.TabIndex = 359
        '
        'lblAltitud
        '
        Me.lblAltitud.BackColor = System.Drawing.Color.Transparent
        Me.lblAltitud.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAltitud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAltitud.Location = New System.Drawing.Point(39, 209)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Size = New System.Drawing.Size(111, 22)
        Me.lblAltitud.TabIndex = 402
        Me.lblAltitud.Tag = "12"
        Me.lblAltitud.Text = "Altitud"
        Me.lblAltitud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFiltros
        '
        Me.lblFiltros.AutoEllipsis = True
        Me.lblFiltros.BackColor = System.Drawing.Color.Transparent
        Me.lblFiltros.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFiltros.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltros.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFiltros.Location = New System.Drawing.Point(39, 134)
        Me.lblFiltros.Name = "lblFiltros"
        Me.lblFiltros.Size = New System.Drawing.Size(111, 22)
        Me.lblFiltros.TabIndex = 413
        Me.lblFiltros.Tag = "12"
        Me.lblFiltros.Text = "Filtros"
        Me.lblFiltros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInstalacion
        '
        Me.lblInstalacion.BackColor = System.Drawing.Color.Transparent
        Me.lblInstalacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblInstalacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstalacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblInstalacion.Location = New System.Drawing.Point(39, 64)
        Me.lblInstalacion.Name = "lblInstalacion"
        Me.lblInstalacion.Size = New System.Drawing.Size(111, 22)
        Me.lblInstalacion.TabIndex = 374
        Me.lblInstalacion.Tag = "12"
        Me.lblInstalacion.Text = "Instalacion"
        Me.lblInstalacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblModelo
        '
        Me.lblModelo.BackColor = System.Drawing.Color.Transparent
        Me.lblModelo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModelo.Location = New System.Drawing.Point(39, 31)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(111, 22)
        Me.lblModelo.TabIndex = 358
        Me.lblModelo.Tag = "12"
        Me.lblModelo.Text = "Modelo"
        Me.lblModelo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUso
        '
        Me.lblUso.BackColor = System.Drawing.Color.Transparent
        Me.lblUso.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUso.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblUso.Location = New System.Drawing.Point(48, 88)
        Me.lblUso.Name = "lblUso"
        Me.lblUso.Size = New System.Drawing.Size(192, 17)
        Me.lblUso.TabIndex = 360
        Me.lblUso.Tag = "12"
        Me.lblUso.Text = "Utilizacion"
        Me.lblUso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnRes2)
        Me.spnResultado.Controls.Add(Me.pnRes1)
        Me.spnResultado.Location = New System.Drawing.Point(4, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(980, 280)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnRes2
        '
        Me.pnRes2.BackColor = System.Drawing.Color.White
        Me.pnRes2.borde = True
        Me.pnRes2.colorBelvovia = True
        Me.pnRes2.Controls.Add(Me.txtLWAr)
        Me.pnRes2.Controls.Add(Me.pnRuido)
        Me.pnRes2.Controls.Add(Me.lblLWAr)
        Me.pnRes2.Controls.Add(Me.Label9)
        Me.pnRes2.Controls.Add(Me.lblCalor02)
        Me.pnRes2.Controls.Add(Me.lblFrio02)
        Me.pnRes2.Controls.Add(Me.txtTSAr_C)
        Me.pnRes2.Controls.Add(Me.txtHRSr_C)
        Me.pnRes2.Controls.Add(Me.txtAPWr_C)
        Me.pnRes2.Controls.Add(Me.txtQT_C)
        Me.pnRes2.Controls.Add(Me.lblTSAr)
        Me.pnRes2.Controls.Add(Me.lblAPWr)
        Me.pnRes2.Controls.Add(Me.lblQS)
        Me.pnRes2.Controls.Add(Me.lblHRSr)
        Me.pnRes2.Controls.Add(Me.lblQT)
        Me.pnRes2.Controls.Add(Me.txtTSAr_F)
        Me.pnRes2.Controls.Add(Me.txtHRSr_F)
        Me.pnRes2.Controls.Add(Me.txtAPWr_F)
        Me.pnRes2.Controls.Add(Me.txtQT_F)
        Me.pnRes2.Controls.Add(Me.txtQS_F)
        Me.pnRes2.Controls.Add(Me.Label34)
        Me.pnRes2.Controls.Add(Me.Label35)
        Me.pnRes2.Controls.Add(Me.Label36)
        Me.pnRes2.Controls.Add(Me.Label38)
        Me.pnRes2.Controls.Add(Me.Label39)
        Me.pnRes2.donde = belvovia.controles.orientacion.izquierda
        Me.pnRes2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnRes2.lin = 12
        Me.pnRes2.Location = New System.Drawing.Point(474, 3)
        Me.pnRes2.Name = "pnRes2"
        Me.pnRes2.Size = New System.Drawing.Size(503, 281)
        Me.pnRes2.TabIndex = 327
        Me.pnRes2.tamano = belvovia.controles.tamano.dos
        Me.pnRes2.titulo = "Datos Tecnicos"
        '
        'txtLWAr
        '
        Me.txtLWAr.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAr.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAr.Location = New System.Drawing.Point(250, 28)
        Me.txtLWAr.Name = "txtLWAr"
        Me.txtLWAr.Size = New System.Drawing.Size(70, 15)
        Me.txtLWAr.TabIndex = 642
        Me.txtLWAr.Text = "0"
        Me.txtLWAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnRuido
        '
        Me.pnRuido.BackColor = System.Drawing.Color.Transparent
        Me.pnRuido.borde = False
        Me.pnRuido.colorBelvovia = True
        Me.pnRuido.Controls.Add(Me.lblNotaLwa)
        Me.pnRuido.Controls.Add(Me.Label41)
        Me.pnRuido.Controls.Add(Me.txt8000st)
        Me.pnRuido.Controls.Add(Me.txt4000st)
        Me.pnRuido.Controls.Add(Me.txt2000st)
        Me.pnRuido.Controls.Add(Me.txt1000st)
        Me.pnRuido.Controls.Add(Me.txt500st)
        Me.pnRuido.Controls.Add(Me.txt250st)
        Me.pnRuido.Controls.Add(Me.txt125st)
        Me.pnRuido.Controls.Add(Me.txt63st)
        Me.pnRuido.Controls.Add(Me.Label40)
        Me.pnRuido.Controls.Add(Me.Label43)
        Me.pnRuido.Controls.Add(Me.Label44)
        Me.pnRuido.Controls.Add(Me.Label45)
        Me.pnRuido.Controls.Add(Me.Label46)
        Me.pnRuido.Controls.Add(Me.Label47)
        Me.pnRuido.Controls.Add(Me.Label48)
        Me.pnRuido.Controls.Add(Me.Label49)
        Me.pnRuido.Controls.Add(Me.Label50)
        Me.pnRuido.donde = belvovia.controles.orientacion.arriba
        Me.pnRuido.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnRuido.Location = New System.Drawing.Point(30, 55)
        Me.pnRuido.Name = "pnRuido"
        Me.hpForm.SetShowHelp(Me.pnRuido, True)
        Me.pnRuido.Size = New System.Drawing.Size(472, 85)
        Me.pnRuido.TabIndex = 641
        Me.pnRuido.tamano = belvovia.controles.tamano.cero
        Me.pnRuido.titulo = ""
        '
        'lblNotaLwa
        '
        Me.lblNotaLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblNotaLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNotaLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotaLwa.ForeColor = System.Drawing.Color.DimGray
        Me.lblNotaLwa.Location = New System.Drawing.Point(6, 48)
        Me.lblNotaLwa.Name = "lblNotaLwa"
        Me.lblNotaLwa.Size = New System.Drawing.Size(462, 32)
        Me.lblNotaLwa.TabIndex = 643
        Me.lblNotaLwa.Text = "Niveles de potencia sonora de los ventiladores en los puntos de máximo caudal."
        Me.lblNotaLwa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label41.Location = New System.Drawing.Point(123, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(25, 15)
        Me.Label41.TabIndex = 575
        Me.Label41.Tag = "12"
        Me.Label41.Text = "dB"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt8000st
        '
        Me.txt8000st.BackColor = System.Drawing.Color.White
        Me.txt8000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt8000st.Location = New System.Drawing.Point(376, 21)
        Me.txt8000st.Name = "txt8000st"
        Me.txt8000st.Size = New System.Drawing.Size(33, 20)
        Me.txt8000st.TabIndex = 564
        Me.txt8000st.Tag = ""
        Me.txt8000st.Text = "0"
        Me.txt8000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000st
        '
        Me.txt4000st.BackColor = System.Drawing.Color.White
        Me.txt4000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt4000st.Location = New System.Drawing.Point(344, 21)
        Me.txt4000st.Name = "txt4000st"
        Me.txt4000st.Size = New System.Drawing.Size(33, 20)
        Me.txt4000st.TabIndex = 563
        Me.txt4000st.Tag = ""
        Me.txt4000st.Text = "0"
        Me.txt4000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000st
        '
        Me.txt2000st.BackColor = System.Drawing.Color.White
        Me.txt2000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt2000st.Location = New System.Drawing.Point(312, 21)
        Me.txt2000st.Name = "txt2000st"
        Me.txt2000st.Size = New System.Drawing.Size(33, 20)
        Me.txt2000st.TabIndex = 562
        Me.txt2000st.Tag = ""
        Me.txt2000st.Text = "0"
        Me.txt2000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000st
        '
        Me.txt1000st.BackColor = System.Drawing.Color.White
        Me.txt1000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt1000st.Location = New System.Drawing.Point(280, 21)
        Me.txt1000st.Name = "txt1000st"
        Me.txt1000st.Size = New System.Drawing.Size(33, 20)
        Me.txt1000st.TabIndex = 561
        Me.txt1000st.Tag = ""
        Me.txt1000st.Text = "0"
        Me.txt1000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500st
        '
        Me.txt500st.BackColor = System.Drawing.Color.White
        Me.txt500st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500st.ForeColor = System.Drawing.Color.DimGray
        Me.txt500st.Location = New System.Drawing.Point(248, 21)
        Me.txt500st.Name = "txt500st"
        Me.txt500st.Size = New System.Drawing.Size(33, 20)
        Me.txt500st.TabIndex = 560
        Me.txt500st.Tag = ""
        Me.txt500st.Text = "0"
        Me.txt500st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250st
        '
        Me.txt250st.BackColor = System.Drawing.Color.White
        Me.txt250st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250st.ForeColor = System.Drawing.Color.DimGray
        Me.txt250st.Location = New System.Drawing.Point(216, 21)
        Me.txt250st.Name = "txt250st"
        Me.txt250st.Size = New System.Drawing.Size(33, 20)
        Me.txt250st.TabIndex = 558
        Me.txt250st.Tag = ""
        Me.txt250st.Text = "0"
        Me.txt250st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125st
        '
        Me.txt125st.BackColor = System.Drawing.Color.White
        Me.txt125st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125st.ForeColor = System.Drawing.Color.DimGray
        Me.txt125st.Location = New System.Drawing.Point(184, 21)
        Me.txt125st.Name = "txt125st"
        Me.txt125st.Size = New System.Drawing.Size(33, 20)
        Me.txt125st.TabIndex = 557
        Me.txt125st.Tag = ""
        Me.txt125st.Text = "0"
        Me.txt125st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt63st
        '
        Me.txt63st.BackColor = System.Drawing.Color.White
        Me.txt63st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63st.ForeColor = System.Drawing.Color.DimGray
        Me.txt63st.Location = New System.Drawing.Point(152, 21)
        Me.txt63st.Name = "txt63st"
        Me.txt63st.Size = New System.Drawing.Size(33, 20)
        Me.txt63st.TabIndex = 559
        Me.txt63st.Tag = ""
        Me.txt63st.Text = "0"
        Me.txt63st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label40.Location = New System.Drawing.Point(123, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(25, 14)
        Me.Label40.TabIndex = 573
        Me.Label40.Tag = ""
        Me.Label40.Text = "Hz"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(152, 2)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(33, 20)
        Me.Label43.TabIndex = 565
        Me.Label43.Tag = "12"
        Me.Label43.Text = "63"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label44.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(280, 2)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(33, 20)
        Me.Label44.TabIndex = 569
        Me.Label44.Tag = "12"
        Me.Label44.Text = "1k"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(312, 2)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(33, 20)
        Me.Label45.TabIndex = 570
        Me.Label45.Tag = "12"
        Me.Label45.Text = "2k"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(344, 2)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(33, 20)
        Me.Label46.TabIndex = 571
        Me.Label46.Tag = "12"
        Me.Label46.Text = "4k"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(376, 2)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(33, 20)
        Me.Label47.TabIndex = 572
        Me.Label47.Tag = "12"
        Me.Label47.Text = "8k"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(216, 2)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(33, 20)
        Me.Label48.TabIndex = 566
        Me.Label48.Tag = "12"
        Me.Label48.Text = "250"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(248, 2)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(33, 20)
        Me.Label49.TabIndex = 568
        Me.Label49.Tag = "12"
        Me.Label49.Text = "500"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(184, 2)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(33, 20)
        Me.Label50.TabIndex = 567
        Me.Label50.Tag = "12"
        Me.Label50.Text = "125"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLWAr
        '
        Me.lblLWAr.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAr.Location = New System.Drawing.Point(42, 27)
        Me.lblLWAr.Name = "lblLWAr"
        Me.lblLWAr.Size = New System.Drawing.Size(225, 15)
        Me.lblLWAr.TabIndex = 640
        Me.lblLWAr.Tag = "12"
        Me.lblLWAr.Text = "Nivel de potencia acústica"
        Me.lblLWAr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Location = New System.Drawing.Point(328, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 15)
        Me.Label9.TabIndex = 639
        Me.Label9.Tag = "12"
        Me.Label9.Text = "dB(A)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalor02
        '
        Me.lblCalor02.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor02.ForeColor = System.Drawing.Color.White
        Me.lblCalor02.Location = New System.Drawing.Point(357, 148)
        Me.lblCalor02.Name = "lblCalor02"
        Me.lblCalor02.Size = New System.Drawing.Size(102, 18)
        Me.lblCalor02.TabIndex = 360
        Me.lblCalor02.Tag = "12"
        Me.lblCalor02.Text = "Calor"
        Me.lblCalor02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio02
        '
        Me.lblFrio02.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio02.ForeColor = System.Drawing.Color.White
        Me.lblFrio02.Location = New System.Drawing.Point(255, 148)
        Me.lblFrio02.Name = "lblFrio02"
        Me.lblFrio02.Size = New System.Drawing.Size(102, 18)
        Me.lblFrio02.TabIndex = 359
        Me.lblFrio02.Tag = "12"
        Me.lblFrio02.Text = "Frio"
        Me.lblFrio02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSAr_C
        '
        Me.txtTSAr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSAr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSAr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSAr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTSAr_C.Location = New System.Drawing.Point(367, 237)
        Me.txtTSAr_C.Name = "txtTSAr_C"
        Me.txtTSAr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTSAr_C.TabIndex = 353
        Me.txtTSAr_C.Text = "0"
        Me.txtTSAr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRSr_C
        '
        Me.txtHRSr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRSr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRSr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRSr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRSr_C.Location = New System.Drawing.Point(367, 260)
        Me.txtHRSr_C.Name = "txtHRSr_C"
        Me.txtHRSr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtHRSr_C.TabIndex = 352
        Me.txtHRSr_C.Text = "0"
        Me.txtHRSr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPWr_C
        '
        Me.txtAPWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtAPWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtAPWr_C.Location = New System.Drawing.Point(367, 214)
        Me.txtAPWr_C.Name = "txtAPWr_C"
        Me.txtAPWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtAPWr_C.TabIndex = 351
        Me.txtAPWr_C.Text = "0"
        Me.txtAPWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_C
        '
        Me.txtQT_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQT_C.Location = New System.Drawing.Point(366, 190)
        Me.txtQT_C.Name = "txtQT_C"
        Me.txtQT_C.Size = New System.Drawing.Size(70, 15)
        Me.txtQT_C.TabIndex = 350
        Me.txtQT_C.Text = "0"
        Me.txtQT_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSAr
        '
        Me.lblTSAr.BackColor = System.Drawing.Color.Transparent
        Me.lblTSAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSAr.Location = New System.Drawing.Point(42, 237)
        Me.lblTSAr.Name = "lblTSAr"
        Me.lblTSAr.Size = New System.Drawing.Size(225, 15)
        Me.lblTSAr.TabIndex = 328
        Me.lblTSAr.Tag = "12"
        Me.lblTSAr.Text = "Temp. salida aire"
        Me.lblTSAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPWr
        '
        Me.lblAPWr.BackColor = System.Drawing.Color.Transparent
        Me.lblAPWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPWr.Location = New System.Drawing.Point(42, 214)
        Me.lblAPWr.Name = "lblAPWr"
        Me.lblAPWr.Size = New System.Drawing.Size(225, 15)
        Me.lblAPWr.TabIndex = 327
        Me.lblAPWr.Tag = "12"
        Me.lblAPWr.Text = "Perdida Carga"
        Me.lblAPWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQS
        '
        Me.lblQS.BackColor = System.Drawing.Color.Transparent
        Me.lblQS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQS.Location = New System.Drawing.Point(42, 167)
        Me.lblQS.Name = "lblQS"
        Me.lblQS.Size = New System.Drawing.Size(225, 15)
        Me.lblQS.TabIndex = 326
        Me.lblQS.Tag = "12"
        Me.lblQS.Text = "Potencia Sensible"
        Me.lblQS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHRSr
        '
        Me.lblHRSr.BackColor = System.Drawing.Color.Transparent
        Me.lblHRSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRSr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRSr.Location = New System.Drawing.Point(42, 260)
        Me.lblHRSr.Name = "lblHRSr"
        Me.lblHRSr.Size = New System.Drawing.Size(225, 15)
        Me.lblHRSr.TabIndex = 325
        Me.lblHRSr.Tag = "12"
        Me.lblHRSr.Text = "HR salida"
        Me.lblHRSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQT
        '
        Me.lblQT.BackColor = System.Drawing.Color.Transparent
        Me.lblQT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQT.Location = New System.Drawing.Point(42, 190)
        Me.lblQT.Name = "lblQT"
        Me.lblQT.Size = New System.Drawing.Size(225, 15)
        Me.lblQT.TabIndex = 324
        Me.lblQT.Tag = "12"
        Me.lblQT.Text = "Potencia lado aire"
        Me.lblQT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSAr_F
        '
        Me.txtTSAr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTSAr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSAr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSAr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTSAr_F.Location = New System.Drawing.Point(282, 237)
        Me.txtTSAr_F.Name = "txtTSAr_F"
        Me.txtTSAr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTSAr_F.TabIndex = 345
        Me.txtTSAr_F.Text = "0"
        Me.txtTSAr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRSr_F
        '
        Me.txtHRSr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRSr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRSr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRSr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRSr_F.Location = New System.Drawing.Point(282, 260)
        Me.txtHRSr_F.Name = "txtHRSr_F"
        Me.txtHRSr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtHRSr_F.TabIndex = 344
        Me.txtHRSr_F.Text = "0"
        Me.txtHRSr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPWr_F
        '
        Me.txtAPWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtAPWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtAPWr_F.Location = New System.Drawing.Point(282, 214)
        Me.txtAPWr_F.Name = "txtAPWr_F"
        Me.txtAPWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtAPWr_F.TabIndex = 343
        Me.txtAPWr_F.Text = "0"
        Me.txtAPWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_F
        '
        Me.txtQT_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQT_F.Location = New System.Drawing.Point(281, 190)
        Me.txtQT_F.Name = "txtQT_F"
        Me.txtQT_F.Size = New System.Drawing.Size(70, 15)
        Me.txtQT_F.TabIndex = 342
        Me.txtQT_F.Text = "0"
        Me.txtQT_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQS_F
        '
        Me.txtQS_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQS_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQS_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQS_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQS_F.Location = New System.Drawing.Point(281, 167)
        Me.txtQS_F.Name = "txtQS_F"
        Me.txtQS_F.Size = New System.Drawing.Size(70, 15)
        Me.txtQS_F.TabIndex = 341
        Me.txtQS_F.Text = "0"
        Me.txtQS_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label34.Location = New System.Drawing.Point(442, 260)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 15)
        Me.Label34.TabIndex = 339
        Me.Label34.Tag = "12"
        Me.Label34.Text = "%"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label35.Location = New System.Drawing.Point(441, 190)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 15)
        Me.Label35.TabIndex = 338
        Me.Label35.Tag = "12"
        Me.Label35.Text = "kW"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label36.Location = New System.Drawing.Point(442, 237)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(29, 15)
        Me.Label36.TabIndex = 337
        Me.Label36.Tag = "12"
        Me.Label36.Text = "ºC"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label38.Location = New System.Drawing.Point(442, 214)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 15)
        Me.Label38.TabIndex = 331
        Me.Label38.Tag = "12"
        Me.Label38.Text = "kPa"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label39.Location = New System.Drawing.Point(441, 167)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 15)
        Me.Label39.TabIndex = 332
        Me.Label39.Tag = "12"
        Me.Label39.Text = "kW"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnRes1
        '
        Me.pnRes1.BackColor = System.Drawing.Color.White
        Me.pnRes1.borde = True
        Me.pnRes1.colorBelvovia = True
        Me.pnRes1.Controls.Add(Me.txtSpfr)
        Me.pnRes1.Controls.Add(Me.lblSpfr)
        Me.pnRes1.Controls.Add(Me.Label57)
        Me.pnRes1.Controls.Add(Me.txtPowr)
        Me.pnRes1.Controls.Add(Me.lblPowr)
        Me.pnRes1.Controls.Add(Me.Label8)
        Me.pnRes1.Controls.Add(Me.lblVmotor)
        Me.pnRes1.Controls.Add(Me.txtVelocidadr)
        Me.pnRes1.Controls.Add(Me.lblVolr)
        Me.pnRes1.Controls.Add(Me.txtVolr)
        Me.pnRes1.Controls.Add(Me.txtHRr_C)
        Me.pnRes1.Controls.Add(Me.lblHRr)
        Me.pnRes1.Controls.Add(Me.txtHRr_F)
        Me.pnRes1.Controls.Add(Me.Label22)
        Me.pnRes1.Controls.Add(Me.lblCalor03)
        Me.pnRes1.Controls.Add(Me.lblFrio03)
        Me.pnRes1.Controls.Add(Me.txtCWr_C)
        Me.pnRes1.Controls.Add(Me.txtTEAr_C)
        Me.pnRes1.Controls.Add(Me.txtTEWr_C)
        Me.pnRes1.Controls.Add(Me.txtTSWr_C)
        Me.pnRes1.Controls.Add(Me.lblCWr)
        Me.pnRes1.Controls.Add(Me.lblTEAr)
        Me.pnRes1.Controls.Add(Me.lblTEWR)
        Me.pnRes1.Controls.Add(Me.lblCAPmh)
        Me.pnRes1.Controls.Add(Me.lblPED)
        Me.pnRes1.Controls.Add(Me.lblTSWr)
        Me.pnRes1.Controls.Add(Me.lblCAPls)
        Me.pnRes1.Controls.Add(Me.txtCWr_F)
        Me.pnRes1.Controls.Add(Me.txtTEAr_F)
        Me.pnRes1.Controls.Add(Me.txtTEWr_F)
        Me.pnRes1.Controls.Add(Me.txtTSWr_F)
        Me.pnRes1.Controls.Add(Me.txtVMHr)
        Me.pnRes1.Controls.Add(Me.txtVLSr)
        Me.pnRes1.Controls.Add(Me.txtPSr)
        Me.pnRes1.Controls.Add(Me.Label16)
        Me.pnRes1.Controls.Add(Me.Label10)
        Me.pnRes1.Controls.Add(Me.Label19)
        Me.pnRes1.Controls.Add(Me.Label18)
        Me.pnRes1.Controls.Add(Me.Label15)
        Me.pnRes1.Controls.Add(Me.Label12)
        Me.pnRes1.Controls.Add(Me.Label14)
        Me.pnRes1.donde = belvovia.controles.orientacion.izquierda
        Me.pnRes1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnRes1.lin = 12
        Me.pnRes1.Location = New System.Drawing.Point(4, 3)
        Me.pnRes1.Name = "pnRes1"
        Me.pnRes1.Size = New System.Drawing.Size(471, 281)
        Me.pnRes1.TabIndex = 326
        Me.pnRes1.tamano = belvovia.controles.tamano.dos
        Me.pnRes1.titulo = "Parametros Calculo"
        '
        'txtSpfr
        '
        Me.txtSpfr.BackColor = System.Drawing.Color.Transparent
        Me.txtSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpfr.ForeColor = System.Drawing.Color.DimGray
        Me.txtSpfr.Location = New System.Drawing.Point(293, 28)
        Me.txtSpfr.Name = "txtSpfr"
        Me.txtSpfr.Size = New System.Drawing.Size(70, 15)
        Me.txtSpfr.TabIndex = 463
        Me.txtSpfr.Text = "0"
        Me.txtSpfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpfr
        '
        Me.lblSpfr.BackColor = System.Drawing.Color.Transparent
        Me.lblSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpfr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSpfr.Location = New System.Drawing.Point(39, 25)
        Me.lblSpfr.Name = "lblSpfr"
        Me.lblSpfr.Size = New System.Drawing.Size(247, 21)
        Me.lblSpfr.TabIndex = 461
        Me.lblSpfr.Tag = "12"
        Me.lblSpfr.Text = "Specific Fan Power "
        Me.lblSpfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label57.Location = New System.Drawing.Point(374, 28)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(83, 15)
        Me.Label57.TabIndex = 462
        Me.Label57.Tag = "12"
        Me.Label57.Text = "kW/[m³/s]"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPowr
        '
        Me.txtPowr.BackColor = System.Drawing.Color.Transparent
        Me.txtPowr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtPowr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowr.ForeColor = System.Drawing.Color.DimGray
        Me.txtPowr.Location = New System.Drawing.Point(293, 4)
        Me.txtPowr.Name = "txtPowr"
        Me.txtPowr.Size = New System.Drawing.Size(70, 15)
        Me.txtPowr.TabIndex = 460
        Me.txtPowr.Text = "0"
        Me.txtPowr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPowr
        '
        Me.lblPowr.BackColor = System.Drawing.Color.Transparent
        Me.lblPowr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPowr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPowr.Location = New System.Drawing.Point(39, 1)
        Me.lblPowr.Name = "lblPowr"
        Me.lblPowr.Size = New System.Drawing.Size(247, 21)
        Me.lblPowr.TabIndex = 458
        Me.lblPowr.Tag = "12"
        Me.lblPowr.Text = "Potencia electrica"
        Me.lblPowr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.Location = New System.Drawing.Point(374, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 15)
        Me.Label8.TabIndex = 459
        Me.Label8.Tag = "12"
        Me.Label8.Text = "W"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVmotor
        '
        Me.lblVmotor.BackColor = System.Drawing.Color.Transparent
        Me.lblVmotor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVmotor.Location = New System.Drawing.Point(39, 50)
        Me.lblVmotor.Name = "lblVmotor"
        Me.lblVmotor.Size = New System.Drawing.Size(247, 21)
        Me.lblVmotor.TabIndex = 366
        Me.lblVmotor.Tag = "12"
        Me.lblVmotor.Text = "Velocidad"
        Me.lblVmotor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVelocidadr
        '
        Me.txtVelocidadr.BackColor = System.Drawing.Color.Transparent
        Me.txtVelocidadr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVelocidadr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVelocidadr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVelocidadr.Location = New System.Drawing.Point(293, 51)
        Me.txtVelocidadr.Name = "txtVelocidadr"
        Me.txtVelocidadr.Size = New System.Drawing.Size(70, 15)
        Me.txtVelocidadr.TabIndex = 367
        Me.txtVelocidadr.Text = "0"
        Me.txtVelocidadr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVolr
        '
        Me.lblVolr.BackColor = System.Drawing.Color.Transparent
        Me.lblVolr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVolr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVolr.Location = New System.Drawing.Point(39, 52)
        Me.lblVolr.Name = "lblVolr"
        Me.lblVolr.Size = New System.Drawing.Size(247, 21)
        Me.lblVolr.TabIndex = 363
        Me.lblVolr.Tag = "12"
        Me.lblVolr.Text = "Voltios"
        Me.lblVolr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtVolr
        '
        Me.txtVolr.BackColor = System.Drawing.Color.Transparent
        Me.txtVolr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVolr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVolr.Location = New System.Drawing.Point(293, 52)
        Me.txtVolr.Name = "txtVolr"
        Me.txtVolr.Size = New System.Drawing.Size(70, 15)
        Me.txtVolr.TabIndex = 365
        Me.txtVolr.Text = "0"
        Me.txtVolr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRr_C
        '
        Me.txtHRr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRr_C.Location = New System.Drawing.Point(360, 236)
        Me.txtHRr_C.Name = "txtHRr_C"
        Me.txtHRr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtHRr_C.TabIndex = 362
        Me.txtHRr_C.Text = "0"
        Me.txtHRr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHRr
        '
        Me.lblHRr.BackColor = System.Drawing.Color.Transparent
        Me.lblHRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRr.Location = New System.Drawing.Point(42, 236)
        Me.lblHRr.Name = "lblHRr"
        Me.lblHRr.Size = New System.Drawing.Size(225, 15)
        Me.lblHRr.TabIndex = 359
        Me.lblHRr.Tag = "12"
        Me.lblHRr.Text = "Humedad relativa"
        Me.lblHRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRr_F
        '
        Me.txtHRr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRr_F.Location = New System.Drawing.Point(277, 236)
        Me.txtHRr_F.Name = "txtHRr_F"
        Me.txtHRr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtHRr_F.TabIndex = 361
        Me.txtHRr_F.Text = "0"
        Me.txtHRr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label22.Location = New System.Drawing.Point(437, 236)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 15)
        Me.Label22.TabIndex = 360
        Me.Label22.Tag = "12"
        Me.Label22.Text = "%"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalor03
        '
        Me.lblCalor03.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor03.ForeColor = System.Drawing.Color.White
        Me.lblCalor03.Location = New System.Drawing.Point(351, 147)
        Me.lblCalor03.Name = "lblCalor03"
        Me.lblCalor03.Size = New System.Drawing.Size(102, 15)
        Me.lblCalor03.TabIndex = 358
        Me.lblCalor03.Tag = "12"
        Me.lblCalor03.Text = "Calor"
        Me.lblCalor03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio03
        '
        Me.lblFrio03.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio03.ForeColor = System.Drawing.Color.White
        Me.lblFrio03.Location = New System.Drawing.Point(249, 147)
        Me.lblFrio03.Name = "lblFrio03"
        Me.lblFrio03.Size = New System.Drawing.Size(102, 15)
        Me.lblFrio03.TabIndex = 357
        Me.lblFrio03.Tag = "12"
        Me.lblFrio03.Text = "Frio"
        Me.lblFrio03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCWr_C
        '
        Me.txtCWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtCWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtCWr_C.Location = New System.Drawing.Point(360, 260)
        Me.txtCWr_C.Name = "txtCWr_C"
        Me.txtCWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtCWr_C.TabIndex = 356
        Me.txtCWr_C.Text = "0"
        Me.txtCWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEAr_C
        '
        Me.txtTEAr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTEAr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEAr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEAr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTEAr_C.Location = New System.Drawing.Point(360, 213)
        Me.txtTEAr_C.Name = "txtTEAr_C"
        Me.txtTEAr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTEAr_C.TabIndex = 355
        Me.txtTEAr_C.Text = "0"
        Me.txtTEAr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEWr_C
        '
        Me.txtTEWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTEWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTEWr_C.Location = New System.Drawing.Point(360, 166)
        Me.txtTEWr_C.Name = "txtTEWr_C"
        Me.txtTEWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTEWr_C.TabIndex = 354
        Me.txtTEWr_C.Text = "0"
        Me.txtTEWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSWr_C
        '
        Me.txtTSWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTSWr_C.Location = New System.Drawing.Point(360, 190)
        Me.txtTSWr_C.Name = "txtTSWr_C"
        Me.txtTSWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTSWr_C.TabIndex = 353
        Me.txtTSWr_C.Text = "0"
        Me.txtTSWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCWr
        '
        Me.lblCWr.BackColor = System.Drawing.Color.Transparent
        Me.lblCWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCWr.Location = New System.Drawing.Point(42, 260)
        Me.lblCWr.Name = "lblCWr"
        Me.lblCWr.Size = New System.Drawing.Size(225, 15)
        Me.lblCWr.TabIndex = 330
        Me.lblCWr.Tag = "12"
        Me.lblCWr.Text = "Caudal Liquido"
        Me.lblCWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEAr
        '
        Me.lblTEAr.BackColor = System.Drawing.Color.Transparent
        Me.lblTEAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEAr.Location = New System.Drawing.Point(42, 213)
        Me.lblTEAr.Name = "lblTEAr"
        Me.lblTEAr.Size = New System.Drawing.Size(225, 15)
        Me.lblTEAr.TabIndex = 329
        Me.lblTEAr.Tag = "12"
        Me.lblTEAr.Text = "Entrada aire"
        Me.lblTEAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEWR
        '
        Me.lblTEWR.BackColor = System.Drawing.Color.Transparent
        Me.lblTEWR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEWR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEWR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEWR.Location = New System.Drawing.Point(42, 166)
        Me.lblTEWR.Name = "lblTEWR"
        Me.lblTEWR.Size = New System.Drawing.Size(225, 15)
        Me.lblTEWR.TabIndex = 328
        Me.lblTEWR.Tag = "12"
        Me.lblTEWR.Text = "Entrada Liquido"
        Me.lblTEWR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCAPmh
        '
        Me.lblCAPmh.BackColor = System.Drawing.Color.Transparent
        Me.lblCAPmh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCAPmh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCAPmh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCAPmh.Location = New System.Drawing.Point(39, 119)
        Me.lblCAPmh.Name = "lblCAPmh"
        Me.lblCAPmh.Size = New System.Drawing.Size(247, 21)
        Me.lblCAPmh.TabIndex = 327
        Me.lblCAPmh.Tag = "12"
        Me.lblCAPmh.Text = "Caudal aire primario"
        Me.lblCAPmh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPED
        '
        Me.lblPED.BackColor = System.Drawing.Color.Transparent
        Me.lblPED.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPED.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPED.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPED.Location = New System.Drawing.Point(39, 73)
        Me.lblPED.Name = "lblPED"
        Me.lblPED.Size = New System.Drawing.Size(247, 21)
        Me.lblPED.TabIndex = 326
        Me.lblPED.Tag = "12"
        Me.lblPED.Text = "Presion estatica disponible"
        Me.lblPED.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSWr
        '
        Me.lblTSWr.BackColor = System.Drawing.Color.Transparent
        Me.lblTSWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSWr.Location = New System.Drawing.Point(42, 190)
        Me.lblTSWr.Name = "lblTSWr"
        Me.lblTSWr.Size = New System.Drawing.Size(225, 15)
        Me.lblTSWr.TabIndex = 325
        Me.lblTSWr.Tag = "12"
        Me.lblTSWr.Text = "Salida Liquido"
        Me.lblTSWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCAPls
        '
        Me.lblCAPls.BackColor = System.Drawing.Color.Transparent
        Me.lblCAPls.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCAPls.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCAPls.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCAPls.Location = New System.Drawing.Point(39, 95)
        Me.lblCAPls.Name = "lblCAPls"
        Me.lblCAPls.Size = New System.Drawing.Size(247, 21)
        Me.lblCAPls.TabIndex = 324
        Me.lblCAPls.Tag = "12"
        Me.lblCAPls.Text = "Caudal aire primario"
        Me.lblCAPls.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCWr_F
        '
        Me.txtCWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtCWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtCWr_F.Location = New System.Drawing.Point(277, 260)
        Me.txtCWr_F.Name = "txtCWr_F"
        Me.txtCWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtCWr_F.TabIndex = 349
        Me.txtCWr_F.Text = "0"
        Me.txtCWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEAr_F
        '
        Me.txtTEAr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTEAr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEAr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEAr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTEAr_F.Location = New System.Drawing.Point(277, 213)
        Me.txtTEAr_F.Name = "txtTEAr_F"
        Me.txtTEAr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTEAr_F.TabIndex = 348
        Me.txtTEAr_F.Text = "0"
        Me.txtTEAr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEWr_F
        '
        Me.txtTEWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTEWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTEWr_F.Location = New System.Drawing.Point(277, 166)
        Me.txtTEWr_F.Name = "txtTEWr_F"
        Me.txtTEWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTEWr_F.TabIndex = 345
        Me.txtTEWr_F.Text = "0"
        Me.txtTEWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSWr_F
        '
        Me.txtTSWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTSWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTSWr_F.Location = New System.Drawing.Point(277, 190)
        Me.txtTSWr_F.Name = "txtTSWr_F"
        Me.txtTSWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTSWr_F.TabIndex = 344
        Me.txtTSWr_F.Text = "0"
        Me.txtTSWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVMHr
        '
        Me.txtVMHr.BackColor = System.Drawing.Color.Transparent
        Me.txtVMHr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVMHr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVMHr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVMHr.Location = New System.Drawing.Point(293, 122)
        Me.txtVMHr.Name = "txtVMHr"
        Me.txtVMHr.Size = New System.Drawing.Size(70, 15)
        Me.txtVMHr.TabIndex = 343
        Me.txtVMHr.Text = "0"
        Me.txtVMHr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVLSr
        '
        Me.txtVLSr.BackColor = System.Drawing.Color.Transparent
        Me.txtVLSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVLSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVLSr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVLSr.Location = New System.Drawing.Point(293, 98)
        Me.txtVLSr.Name = "txtVLSr"
        Me.txtVLSr.Size = New System.Drawing.Size(70, 15)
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
        Me.txtPSr.Location = New System.Drawing.Point(293, 76)
        Me.txtPSr.Name = "txtPSr"
        Me.txtPSr.Size = New System.Drawing.Size(70, 15)
        Me.txtPSr.TabIndex = 341
        Me.txtPSr.Text = "0"
        Me.txtPSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label16.Location = New System.Drawing.Point(437, 213)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 15)
        Me.Label16.TabIndex = 340
        Me.Label16.Tag = "12"
        Me.Label16.Text = "ºC"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(437, 190)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 15)
        Me.Label10.TabIndex = 339
        Me.Label10.Tag = "12"
        Me.Label10.Text = "ºC"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label19.Location = New System.Drawing.Point(374, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 15)
        Me.Label19.TabIndex = 338
        Me.Label19.Tag = "12"
        Me.Label19.Text = "l/s"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label18.Location = New System.Drawing.Point(437, 166)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 15)
        Me.Label18.TabIndex = 337
        Me.Label18.Tag = "12"
        Me.Label18.Text = "ºC"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label15.Location = New System.Drawing.Point(437, 260)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 15)
        Me.Label15.TabIndex = 334
        Me.Label15.Tag = "12"
        Me.Label15.Text = "l/h"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label12.Location = New System.Drawing.Point(374, 122)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 15)
        Me.Label12.TabIndex = 331
        Me.Label12.Tag = "12"
        Me.Label12.Text = "m³/h"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label14.Location = New System.Drawing.Point(374, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 15)
        Me.Label14.TabIndex = 332
        Me.Label14.Tag = "12"
        Me.Label14.Text = "Pa"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'dgModelsNBS
        '
        Me.dgModelsNBS.AllowUserToAddRows = False
        Me.dgModelsNBS.AllowUserToDeleteRows = False
        Me.dgModelsNBS.AllowUserToOrderColumns = True
        Me.dgModelsNBS.AllowUserToResizeColumns = False
        Me.dgModelsNBS.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModelsNBS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgModelsNBS.BackgroundColor = System.Drawing.Color.White
        Me.dgModelsNBS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgModelsNBS.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModelsNBS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgModelsNBS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgModelsNBS.EnableHeadersVisualStyles = False
        Me.dgModelsNBS.GridColor = System.Drawing.Color.DimGray
        Me.dgModelsNBS.Location = New System.Drawing.Point(0, 0)
        Me.dgModelsNBS.MultiSelect = False
        Me.dgModelsNBS.Name = "dgModelsNBS"
        Me.dgModelsNBS.ReadOnly = True
        Me.dgModelsNBS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModelsNBS.RowHeadersVisible = False
        Me.dgModelsNBS.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgModelsNBS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.hpForm.SetShowHelp(Me.dgModelsNBS, True)
        Me.dgModelsNBS.Size = New System.Drawing.Size(989, 259)
        Me.dgModelsNBS.TabIndex = 479
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.tsInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsConfor, Me.tsSD, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(588, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(396, 31)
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
        'tsSD
        '
        Me.tsSD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSD.Image = My.Resources.Resources._24silenciador
        Me.tsSD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSD.Name = "tsSD"
        Me.tsSD.Size = New System.Drawing.Size(28, 28)
        Me.tsSD.Text = "ToolStripButton6"
        Me.tsSD.ToolTipText = "silenciador"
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
        'frmNBS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(989, 612)
        Me.Name = "frmNBS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picNBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnOpciones.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRes2.ResumeLayout(False)
        Me.pnRuido.ResumeLayout(False)
        Me.pnRes1.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModelsNBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
