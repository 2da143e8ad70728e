Imports belvovia.controles

Partial Class frmMBEP
    Inherits belvovia.controles.frmBase

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMBEP))
        Me.pnDimension = New System.Windows.Forms.Panel()
        Me.txtDiam = New belvovia.controles.FlatComboBox()
        Me.txtVSBis = New System.Windows.Forms.TextBox()
        Me.txtVzuBis = New System.Windows.Forms.TextBox()
        Me.pnGrid = New System.Windows.Forms.Panel()
        Me.dgSeleccion = New belvovia.controles.nuevoDG()
        Me.txtVS = New System.Windows.Forms.TextBox()
        Me.txtVzu = New System.Windows.Forms.TextBox()
        Me.txtLwaAB = New System.Windows.Forms.TextBox()
        Me.txtLwaST = New System.Windows.Forms.TextBox()
        Me.taVs = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbVS = New System.Windows.Forms.RadioButton()
        Me.rbVzu = New System.Windows.Forms.RadioButton()
        Me.picMB = New System.Windows.Forms.PictureBox()
        Me.taLwaAB = New System.Windows.Forms.TextBox()
        Me.lblLwaAB = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.taVzu = New System.Windows.Forms.TextBox()
        Me.taApt = New System.Windows.Forms.TextBox()
        Me.taLwaST = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblLwaST = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.TaDiam = New System.Windows.Forms.TextBox()
        Me.lblDiam = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lstDiam = New System.Windows.Forms.ListBox()
        Me.txtApt = New System.Windows.Forms.TextBox()
        Me.lblVs = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.pnDS = New System.Windows.Forms.Panel()
        Me.btnDSsi = New System.Windows.Forms.RadioButton()
        Me.btnDSno = New System.Windows.Forms.RadioButton()
        Me.lblDS = New System.Windows.Forms.Label()
        Me.pnZS = New System.Windows.Forms.Panel()
        Me.btnZSQsi = New System.Windows.Forms.RadioButton()
        Me.btnZSQno = New System.Windows.Forms.RadioButton()
        Me.lblZS = New System.Windows.Forms.Label()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.lblIntervalo = New System.Windows.Forms.Label()
        Me.txtVZUmin = New System.Windows.Forms.TextBox()
        Me.lblVZUmin = New System.Windows.Forms.Label()
        Me.txtVZUMax = New System.Windows.Forms.TextBox()
        Me.lblVZUmax = New System.Windows.Forms.Label()
        Me.lblres1 = New System.Windows.Forms.Label()
        Me.txtDbares2 = New System.Windows.Forms.TextBox()
        Me.txtDbares1 = New System.Windows.Forms.TextBox()
        Me.lblres2 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Botonera = New belvovia.controles.ControlesUsuario.VectorBotones()
        Me.cmbMotor = New belvovia.controles.FlatComboBox()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.lblFiltroText = New System.Windows.Forms.Label()
        Me.mbImg = New System.Windows.Forms.ImageList(Me.components)
        Me.tbTecnico = New System.Windows.Forms.ToolBar()
        Me.btnCalculo = New System.Windows.Forms.ToolBarButton()
        Me.btnLimpia = New System.Windows.Forms.ToolBarButton()
        Me.S1 = New System.Windows.Forms.ToolBarButton()
        Me.btnFiltroSi = New System.Windows.Forms.ToolBarButton()
        Me.btnFiltroNo = New System.Windows.Forms.ToolBarButton()
        Me.S2 = New System.Windows.Forms.ToolBarButton()
        Me.btnSd = New System.Windows.Forms.ToolBarButton()
        Me.btnProyecto = New System.Windows.Forms.ToolBarButton()
        Me.btnFicha = New System.Windows.Forms.ToolBarButton()
        Me.btnAlmacen = New System.Windows.Forms.ToolBarButton()
        Me.btnCoger = New System.Windows.Forms.ToolBarButton()
        Me.S3 = New System.Windows.Forms.ToolBarButton()
        Me.btnSalir = New System.Windows.Forms.ToolBarButton()
        Me.botones = New System.Windows.Forms.ImageList(Me.components)
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnConstante = New System.Windows.Forms.RadioButton()
        Me.btnVariable = New System.Windows.Forms.RadioButton()
        Me.lblMotor = New System.Windows.Forms.Label()
        Me.lblCaudal = New System.Windows.Forms.Label()
        Me.spnRegulacion = New System.Windows.Forms.Panel()
        Me.pnVisible = New System.Windows.Forms.Panel()
        Me.txtNwC = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtQnennC = New System.Windows.Forms.TextBox()
        Me.txtQnennV = New System.Windows.Forms.TextBox()
        Me.lblQnenn = New System.Windows.Forms.Label()
        Me.lFrio = New belvovia.controles.FlatComboBox()
        Me.lCalor = New belvovia.controles.FlatComboBox()
        Me.txtTPminC = New System.Windows.Forms.TextBox()
        Me.txtVzuMaxC = New System.Windows.Forms.TextBox()
        Me.txtTPmaxC = New System.Windows.Forms.TextBox()
        Me.txtVzuMinC = New System.Windows.Forms.TextBox()
        Me.txtLeitC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblFrio = New System.Windows.Forms.Label()
        Me.lblCalor = New System.Windows.Forms.Label()
        Me.txtTPminV = New System.Windows.Forms.TextBox()
        Me.txtVzuMaxV = New System.Windows.Forms.TextBox()
        Me.txtTPmaxV = New System.Windows.Forms.TextBox()
        Me.lblEik = New System.Windows.Forms.Label()
        Me.lblTPmin = New System.Windows.Forms.Label()
        Me.txtLeitV = New System.Windows.Forms.TextBox()
        Me.lblTPmax = New System.Windows.Forms.Label()
        Me.txtVzuMinV = New System.Windows.Forms.TextBox()
        Me.lblLei = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.pnTotal.SuspendLayout()
        Me.pnDimension.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDS.SuspendLayout()
        Me.pnZS.SuspendLayout()
        Me.spnResultado.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.spnRegulacion.SuspendLayout()
        Me.pnVisible.SuspendLayout()
        Me.spnImg.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spnInicio)
        Me.pnTotal.Controls.Add(Me.spnRegulacion)
        Me.pnTotal.Controls.Add(Me.spnResultado)
        Me.pnTotal.Controls.Add(Me.spnImg)
        Me.pnTotal.Controls.Add(Me.pnDimension)
        Me.pnTotal.Controls.Add(Me.lblFiltroText)
        Me.pnTotal.Controls.Add(Me.lblContador)
        Me.pnTotal.Controls.Add(Me.tbTecnico)
        Me.pnTotal.Controls.Add(Me.Botonera)
        Me.pnTotal.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnTotal.Size = New System.Drawing.Size(759, 477)
        Me.pnTotal.Controls.SetChildIndex(Me.Botonera, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.tbTecnico, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblContador, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblFiltroText, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.pnDimension, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.spnImg, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.spnResultado, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.spnRegulacion, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.spnInicio, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'pnDimension
        '
        Me.pnDimension.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnDimension.Controls.Add(Me.txtDiam)
        Me.pnDimension.Controls.Add(Me.txtVSBis)
        Me.pnDimension.Controls.Add(Me.txtVzuBis)
        Me.pnDimension.Controls.Add(Me.pnGrid)
        Me.pnDimension.Controls.Add(Me.txtVS)
        Me.pnDimension.Controls.Add(Me.txtVzu)
        Me.pnDimension.Controls.Add(Me.txtLwaAB)
        Me.pnDimension.Controls.Add(Me.txtLwaST)
        Me.pnDimension.Controls.Add(Me.taVs)
        Me.pnDimension.Controls.Add(Me.Label3)
        Me.pnDimension.Controls.Add(Me.rbVS)
        Me.pnDimension.Controls.Add(Me.rbVzu)
        Me.pnDimension.Controls.Add(Me.picMB)
        Me.pnDimension.Controls.Add(Me.taLwaAB)
        Me.pnDimension.Controls.Add(Me.lblLwaAB)
        Me.pnDimension.Controls.Add(Me.Label5)
        Me.pnDimension.Controls.Add(Me.taVzu)
        Me.pnDimension.Controls.Add(Me.taApt)
        Me.pnDimension.Controls.Add(Me.taLwaST)
        Me.pnDimension.Controls.Add(Me.Label13)
        Me.pnDimension.Controls.Add(Me.lblLwaST)
        Me.pnDimension.Controls.Add(Me.Label8)
        Me.pnDimension.Controls.Add(Me.Label11)
        Me.pnDimension.Controls.Add(Me.lblApt)
        Me.pnDimension.Controls.Add(Me.TaDiam)
        Me.pnDimension.Controls.Add(Me.lblDiam)
        Me.pnDimension.Controls.Add(Me.Label16)
        Me.pnDimension.Controls.Add(Me.lstDiam)
        Me.pnDimension.Controls.Add(Me.txtApt)
        Me.pnDimension.Controls.Add(Me.lblVs)
        Me.pnDimension.Controls.Add(Me.lblVzu)
        Me.pnDimension.Location = New System.Drawing.Point(10, 120)
        Me.pnDimension.Name = "pnDimension"
        Me.pnDimension.Size = New System.Drawing.Size(744, 320)
        Me.pnDimension.TabIndex = 212
        '
        'txtDiam
        '
        Me.txtDiam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtDiam.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiam.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtDiam.Location = New System.Drawing.Point(87, 28)
        Me.txtDiam.MaxLength = 4
        Me.txtDiam.Name = "txtDiam"
        Me.txtDiam.Size = New System.Drawing.Size(58, 20)
        Me.txtDiam.TabIndex = 266
        '
        'txtVSBis
        '
        Me.txtVSBis.BackColor = System.Drawing.Color.White
        Me.txtVSBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVSBis.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVSBis.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVSBis.Location = New System.Drawing.Point(56, 100)
        Me.txtVSBis.MaxLength = 5
        Me.txtVSBis.Name = "txtVSBis"
        Me.txtVSBis.Size = New System.Drawing.Size(45, 18)
        Me.txtVSBis.TabIndex = 274
        Me.txtVSBis.Tag = ""
        Me.txtVSBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVzuBis
        '
        Me.txtVzuBis.BackColor = System.Drawing.Color.White
        Me.txtVzuBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzuBis.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuBis.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVzuBis.Location = New System.Drawing.Point(56, 52)
        Me.txtVzuBis.MaxLength = 6
        Me.txtVzuBis.Name = "txtVzuBis"
        Me.txtVzuBis.Size = New System.Drawing.Size(45, 18)
        Me.txtVzuBis.TabIndex = 273
        Me.txtVzuBis.Tag = ""
        Me.txtVzuBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
        Me.pnGrid.Location = New System.Drawing.Point(232, 8)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Padding = New System.Windows.Forms.Padding(1)
        Me.pnGrid.Size = New System.Drawing.Size(504, 304)
        Me.pnGrid.TabIndex = 272
        '
        'dgSeleccion
        '
        Me.dgSeleccion.AlternatingBackColor = System.Drawing.Color.White
        Me.dgSeleccion.BackColor = System.Drawing.Color.White
        Me.dgSeleccion.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgSeleccion.CaptionBackColor = System.Drawing.Color.FromArgb(160, 160, 160)
        Me.dgSeleccion.CaptionFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.CaptionForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.DataMember = ""
        Me.dgSeleccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSeleccion.FlatMode = True
        Me.dgSeleccion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.dgSeleccion.GridLineColor = System.Drawing.Color.DarkGray
        Me.dgSeleccion.HeaderBackColor = System.Drawing.Color.DarkGreen
        Me.dgSeleccion.HeaderFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.HeaderForeColor = System.Drawing.Color.White
        Me.dgSeleccion.LinkColor = System.Drawing.Color.DarkGreen
        Me.dgSeleccion.Location = New System.Drawing.Point(1, 1)
        Me.dgSeleccion.Name = "dgSeleccion"
        Me.dgSeleccion.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.dgSeleccion.ParentRowsForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.SelectionBackColor = System.Drawing.Color.DarkSeaGreen
        Me.dgSeleccion.SelectionForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.Size = New System.Drawing.Size(502, 302)
        Me.dgSeleccion.TabIndex = 246
        '
        'txtVS
        '
        Me.txtVS.BackColor = System.Drawing.Color.White
        Me.txtVS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVS.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVS.Location = New System.Drawing.Point(100, 100)
        Me.txtVS.MaxLength = 5
        Me.txtVS.Name = "txtVS"
        Me.txtVS.Size = New System.Drawing.Size(45, 18)
        Me.txtVS.TabIndex = 186
        Me.txtVS.Tag = ""
        Me.txtVS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.White
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVzu.Location = New System.Drawing.Point(100, 52)
        Me.txtVzu.MaxLength = 6
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(45, 18)
        Me.txtVzu.TabIndex = 207
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLwaAB
        '
        Me.txtLwaAB.BackColor = System.Drawing.Color.White
        Me.txtLwaAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaAB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaAB.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtLwaAB.Location = New System.Drawing.Point(100, 148)
        Me.txtLwaAB.MaxLength = 5
        Me.txtLwaAB.Name = "txtLwaAB"
        Me.txtLwaAB.Size = New System.Drawing.Size(45, 18)
        Me.txtLwaAB.TabIndex = 235
        Me.txtLwaAB.Tag = ""
        Me.txtLwaAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLwaST
        '
        Me.txtLwaST.BackColor = System.Drawing.Color.White
        Me.txtLwaST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaST.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaST.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtLwaST.Location = New System.Drawing.Point(100, 124)
        Me.txtLwaST.MaxLength = 5
        Me.txtLwaST.Name = "txtLwaST"
        Me.txtLwaST.Size = New System.Drawing.Size(45, 18)
        Me.txtLwaST.TabIndex = 182
        Me.txtLwaST.Tag = ""
        Me.txtLwaST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taVs
        '
        Me.taVs.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taVs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taVs.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taVs.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taVs.Location = New System.Drawing.Point(144, 100)
        Me.taVs.MaxLength = 5
        Me.taVs.Name = "taVs"
        Me.taVs.ReadOnly = True
        Me.taVs.Size = New System.Drawing.Size(45, 18)
        Me.taVs.TabIndex = 221
        Me.taVs.Tag = ""
        Me.taVs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(192, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 18)
        Me.Label3.TabIndex = 213
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m/s"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbVS
        '
        Me.rbVS.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.rbVS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbVS.Font = New System.Drawing.Font("Verdana", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVS.Location = New System.Drawing.Point(16, 102)
        Me.rbVS.Name = "rbVS"
        Me.rbVS.Size = New System.Drawing.Size(14, 14)
        Me.rbVS.TabIndex = 240
        Me.rbVS.UseVisualStyleBackColor = False
        '
        'rbVzu
        '
        Me.rbVzu.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.rbVzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbVzu.Font = New System.Drawing.Font("Verdana", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVzu.Location = New System.Drawing.Point(16, 54)
        Me.rbVzu.Name = "rbVzu"
        Me.rbVzu.Size = New System.Drawing.Size(14, 14)
        Me.rbVzu.TabIndex = 239
        Me.rbVzu.UseVisualStyleBackColor = False
        '
        'picMB
        '
        Me.picMB.BackColor = System.Drawing.Color.White
        Me.picMB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMB.Location = New System.Drawing.Point(16, 172)
        Me.picMB.Name = "picMB"
        Me.picMB.Size = New System.Drawing.Size(200, 140)
        Me.picMB.TabIndex = 245
        Me.picMB.TabStop = False
        '
        'taLwaAB
        '
        Me.taLwaAB.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taLwaAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taLwaAB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taLwaAB.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taLwaAB.Location = New System.Drawing.Point(144, 148)
        Me.taLwaAB.MaxLength = 5
        Me.taLwaAB.Name = "taLwaAB"
        Me.taLwaAB.ReadOnly = True
        Me.taLwaAB.Size = New System.Drawing.Size(45, 18)
        Me.taLwaAB.TabIndex = 238
        Me.taLwaAB.Tag = ""
        Me.taLwaAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLwaAB
        '
        Me.lblLwaAB.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaAB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaAB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaAB.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblLwaAB.Image = CType(resources.GetObject("lblLwaAB.Image"), System.Drawing.Image)
        Me.lblLwaAB.Location = New System.Drawing.Point(32, 148)
        Me.lblLwaAB.Name = "lblLwaAB"
        Me.lblLwaAB.Size = New System.Drawing.Size(60, 18)
        Me.lblLwaAB.TabIndex = 237
        Me.lblLwaAB.Tag = "12"
        Me.lblLwaAB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(192, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 18)
        Me.Label5.TabIndex = 236
        Me.Label5.Tag = "12"
        Me.Label5.Text = "dB(A)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'taVzu
        '
        Me.taVzu.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taVzu.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taVzu.Location = New System.Drawing.Point(144, 52)
        Me.taVzu.MaxLength = 6
        Me.taVzu.Name = "taVzu"
        Me.taVzu.ReadOnly = True
        Me.taVzu.Size = New System.Drawing.Size(45, 18)
        Me.taVzu.TabIndex = 225
        Me.taVzu.Tag = ""
        Me.taVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taApt
        '
        Me.taApt.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taApt.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taApt.Location = New System.Drawing.Point(144, 76)
        Me.taApt.MaxLength = 2
        Me.taApt.Name = "taApt"
        Me.taApt.ReadOnly = True
        Me.taApt.Size = New System.Drawing.Size(45, 18)
        Me.taApt.TabIndex = 226
        Me.taApt.Tag = ""
        Me.taApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taLwaST
        '
        Me.taLwaST.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taLwaST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taLwaST.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taLwaST.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taLwaST.Location = New System.Drawing.Point(144, 124)
        Me.taLwaST.MaxLength = 5
        Me.taLwaST.Name = "taLwaST"
        Me.taLwaST.ReadOnly = True
        Me.taLwaST.Size = New System.Drawing.Size(45, 18)
        Me.taLwaST.TabIndex = 219
        Me.taLwaST.Tag = ""
        Me.taLwaST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(192, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 18)
        Me.Label13.TabIndex = 208
        Me.Label13.Tag = "12"
        Me.Label13.Text = "m³/h"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLwaST
        '
        Me.lblLwaST.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaST.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaST.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaST.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblLwaST.Image = CType(resources.GetObject("lblLwaST.Image"), System.Drawing.Image)
        Me.lblLwaST.Location = New System.Drawing.Point(32, 124)
        Me.lblLwaST.Name = "lblLwaST"
        Me.lblLwaST.Size = New System.Drawing.Size(60, 18)
        Me.lblLwaST.TabIndex = 210
        Me.lblLwaST.Tag = "12"
        Me.lblLwaST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(192, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 18)
        Me.Label8.TabIndex = 183
        Me.Label8.Tag = "12"
        Me.Label8.Text = "dB(A)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(192, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 18)
        Me.Label11.TabIndex = 211
        Me.Label11.Tag = "12"
        Me.Label11.Text = "Pa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lblApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblApt.Image = CType(resources.GetObject("lblApt.Image"), System.Drawing.Image)
        Me.lblApt.Location = New System.Drawing.Point(8, 76)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(96, 18)
        Me.lblApt.TabIndex = 212
        Me.lblApt.Tag = "12"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TaDiam
        '
        Me.TaDiam.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.TaDiam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TaDiam.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaDiam.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.TaDiam.Location = New System.Drawing.Point(144, 28)
        Me.TaDiam.MaxLength = 4
        Me.TaDiam.Name = "TaDiam"
        Me.TaDiam.ReadOnly = True
        Me.TaDiam.Size = New System.Drawing.Size(45, 18)
        Me.TaDiam.TabIndex = 244
        Me.TaDiam.Tag = ""
        Me.TaDiam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiam
        '
        Me.lblDiam.BackColor = System.Drawing.Color.Transparent
        Me.lblDiam.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDiam.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiam.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblDiam.Location = New System.Drawing.Point(24, 28)
        Me.lblDiam.Name = "lblDiam"
        Me.lblDiam.Size = New System.Drawing.Size(40, 18)
        Me.lblDiam.TabIndex = 243
        Me.lblDiam.Tag = "12"
        Me.lblDiam.Text = "NW"
        Me.lblDiam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label16.Location = New System.Drawing.Point(192, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 18)
        Me.Label16.TabIndex = 241
        Me.Label16.Tag = "12"
        Me.Label16.Text = "mm"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstDiam
        '
        Me.lstDiam.BackColor = System.Drawing.Color.White
        Me.lstDiam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDiam.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDiam.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lstDiam.ItemHeight = 18
        Me.lstDiam.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstDiam.Location = New System.Drawing.Point(72, 28)
        Me.lstDiam.Name = "lstDiam"
        Me.lstDiam.ScrollAlwaysVisible = True
        Me.lstDiam.Size = New System.Drawing.Size(32, 20)
        Me.lstDiam.TabIndex = 252
        '
        'txtApt
        '
        Me.txtApt.BackColor = System.Drawing.Color.White
        Me.txtApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtApt.Location = New System.Drawing.Point(100, 76)
        Me.txtApt.MaxLength = 4
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(45, 18)
        Me.txtApt.TabIndex = 210
        Me.txtApt.Tag = ""
        Me.txtApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVs
        '
        Me.lblVs.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lblVs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVs.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblVs.Image = My.Resources.Vs
        Me.lblVs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVs.Location = New System.Drawing.Point(8, 100)
        Me.lblVs.Name = "lblVs"
        Me.lblVs.Size = New System.Drawing.Size(96, 18)
        Me.lblVs.TabIndex = 209
        Me.lblVs.Tag = "12"
        Me.lblVs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lblVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblVzu.Image = CType(resources.GetObject("lblVzu.Image"), System.Drawing.Image)
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(8, 52)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(96, 18)
        Me.lblVzu.TabIndex = 209
        Me.lblVzu.Tag = "12"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnDS
        '
        Me.pnDS.BackColor = System.Drawing.Color.White
        Me.pnDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnDS.Controls.Add(Me.btnDSsi)
        Me.pnDS.Controls.Add(Me.btnDSno)
        Me.pnDS.Location = New System.Drawing.Point(608, 24)
        Me.pnDS.Name = "pnDS"
        Me.pnDS.Size = New System.Drawing.Size(115, 18)
        Me.pnDS.TabIndex = 277
        '
        'btnDSsi
        '
        Me.btnDSsi.BackColor = System.Drawing.Color.White
        Me.btnDSsi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDSsi.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDSsi.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnDSsi.Location = New System.Drawing.Point(4, 0)
        Me.btnDSsi.Name = "btnDSsi"
        Me.btnDSsi.Size = New System.Drawing.Size(47, 15)
        Me.btnDSsi.TabIndex = 168
        Me.btnDSsi.Text = "Si"
        Me.btnDSsi.UseVisualStyleBackColor = False
        '
        'btnDSno
        '
        Me.btnDSno.BackColor = System.Drawing.Color.White
        Me.btnDSno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDSno.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDSno.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnDSno.Location = New System.Drawing.Point(60, 0)
        Me.btnDSno.Name = "btnDSno"
        Me.btnDSno.Size = New System.Drawing.Size(48, 15)
        Me.btnDSno.TabIndex = 170
        Me.btnDSno.Text = "No"
        Me.btnDSno.UseVisualStyleBackColor = False
        '
        'lblDS
        '
        Me.lblDS.BackColor = System.Drawing.Color.Transparent
        Me.lblDS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDS.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblDS.Location = New System.Drawing.Point(576, 24)
        Me.lblDS.Name = "lblDS"
        Me.lblDS.Size = New System.Drawing.Size(32, 18)
        Me.lblDS.TabIndex = 278
        Me.lblDS.Tag = "12"
        Me.lblDS.Text = "DS"
        Me.lblDS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnZS
        '
        Me.pnZS.BackColor = System.Drawing.Color.White
        Me.pnZS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnZS.Controls.Add(Me.btnZSQsi)
        Me.pnZS.Controls.Add(Me.btnZSQno)
        Me.pnZS.Location = New System.Drawing.Point(608, 48)
        Me.pnZS.Name = "pnZS"
        Me.pnZS.Size = New System.Drawing.Size(115, 18)
        Me.pnZS.TabIndex = 275
        '
        'btnZSQsi
        '
        Me.btnZSQsi.BackColor = System.Drawing.Color.White
        Me.btnZSQsi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZSQsi.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZSQsi.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnZSQsi.Location = New System.Drawing.Point(6, 0)
        Me.btnZSQsi.Name = "btnZSQsi"
        Me.btnZSQsi.Size = New System.Drawing.Size(47, 15)
        Me.btnZSQsi.TabIndex = 168
        Me.btnZSQsi.Text = "Si"
        Me.btnZSQsi.UseVisualStyleBackColor = False
        '
        'btnZSQno
        '
        Me.btnZSQno.BackColor = System.Drawing.Color.White
        Me.btnZSQno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZSQno.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZSQno.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnZSQno.Location = New System.Drawing.Point(60, 0)
        Me.btnZSQno.Name = "btnZSQno"
        Me.btnZSQno.Size = New System.Drawing.Size(48, 15)
        Me.btnZSQno.TabIndex = 170
        Me.btnZSQno.Text = "No"
        Me.btnZSQno.UseVisualStyleBackColor = False
        '
        'lblZS
        '
        Me.lblZS.BackColor = System.Drawing.Color.Transparent
        Me.lblZS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblZS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZS.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblZS.Location = New System.Drawing.Point(576, 48)
        Me.lblZS.Name = "lblZS"
        Me.lblZS.Size = New System.Drawing.Size(32, 18)
        Me.lblZS.TabIndex = 276
        Me.lblZS.Tag = "12"
        Me.lblZS.Text = "ZS"
        Me.lblZS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.lblIntervalo)
        Me.spnResultado.Controls.Add(Me.txtVZUmin)
        Me.spnResultado.Controls.Add(Me.lblVZUmin)
        Me.spnResultado.Controls.Add(Me.txtVZUMax)
        Me.spnResultado.Controls.Add(Me.lblVZUmax)
        Me.spnResultado.Controls.Add(Me.lblres1)
        Me.spnResultado.Controls.Add(Me.txtDbares2)
        Me.spnResultado.Controls.Add(Me.txtDbares1)
        Me.spnResultado.Controls.Add(Me.lblres2)
        Me.spnResultado.Controls.Add(Me.Label19)
        Me.spnResultado.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnResultado.Location = New System.Drawing.Point(295, 40)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(64, 74)
        Me.spnResultado.TabIndex = 271
        Me.spnResultado.Tag = "Regulacion"
        '
        'lblIntervalo
        '
        Me.lblIntervalo.BackColor = System.Drawing.Color.Transparent
        Me.lblIntervalo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblIntervalo.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntervalo.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblIntervalo.Location = New System.Drawing.Point(312, 12)
        Me.lblIntervalo.Name = "lblIntervalo"
        Me.lblIntervalo.Size = New System.Drawing.Size(144, 12)
        Me.lblIntervalo.TabIndex = 321
        Me.lblIntervalo.Tag = "12"
        Me.lblIntervalo.Text = "Intervalo"
        Me.lblIntervalo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZUmin
        '
        Me.txtVZUmin.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVZUmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZUmin.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUmin.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVZUmin.Location = New System.Drawing.Point(400, 26)
        Me.txtVZUmin.MaxLength = 4
        Me.txtVZUmin.Name = "txtVZUmin"
        Me.txtVZUmin.ReadOnly = True
        Me.txtVZUmin.Size = New System.Drawing.Size(56, 18)
        Me.txtVZUmin.TabIndex = 319
        Me.txtVZUmin.Tag = ""
        Me.txtVZUmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVZUmin
        '
        Me.lblVZUmin.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUmin.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmin.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblVZUmin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmin.Location = New System.Drawing.Point(368, 32)
        Me.lblVZUmin.Name = "lblVZUmin"
        Me.lblVZUmin.Size = New System.Drawing.Size(32, 8)
        Me.lblVZUmin.TabIndex = 318
        Me.lblVZUmin.Tag = "12"
        Me.lblVZUmin.Text = "Min."
        Me.lblVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVZUMax
        '
        Me.txtVZUMax.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVZUMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZUMax.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUMax.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVZUMax.Location = New System.Drawing.Point(400, 42)
        Me.txtVZUMax.MaxLength = 4
        Me.txtVZUMax.Name = "txtVZUMax"
        Me.txtVZUMax.ReadOnly = True
        Me.txtVZUMax.Size = New System.Drawing.Size(56, 18)
        Me.txtVZUMax.TabIndex = 317
        Me.txtVZUMax.Tag = ""
        Me.txtVZUMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVZUmax
        '
        Me.lblVZUmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUmax.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmax.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblVZUmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmax.Location = New System.Drawing.Point(368, 48)
        Me.lblVZUmax.Name = "lblVZUmax"
        Me.lblVZUmax.Size = New System.Drawing.Size(32, 8)
        Me.lblVZUmax.TabIndex = 316
        Me.lblVZUmax.Tag = "12"
        Me.lblVZUmax.Text = "Max."
        Me.lblVZUmax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblres1
        '
        Me.lblres1.BackColor = System.Drawing.Color.Transparent
        Me.lblres1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblres1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblres1.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblres1.Location = New System.Drawing.Point(8, 24)
        Me.lblres1.Name = "lblres1"
        Me.lblres1.Size = New System.Drawing.Size(184, 16)
        Me.lblres1.TabIndex = 304
        Me.lblres1.Tag = "12"
        Me.lblres1.Text = "Ruido de flujo"
        Me.lblres1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDbares2
        '
        Me.txtDbares2.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtDbares2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDbares2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDbares2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtDbares2.Location = New System.Drawing.Point(200, 48)
        Me.txtDbares2.MaxLength = 4
        Me.txtDbares2.Name = "txtDbares2"
        Me.txtDbares2.ReadOnly = True
        Me.txtDbares2.Size = New System.Drawing.Size(45, 18)
        Me.txtDbares2.TabIndex = 303
        Me.txtDbares2.Tag = ""
        Me.txtDbares2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDbares1
        '
        Me.txtDbares1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtDbares1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDbares1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDbares1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtDbares1.Location = New System.Drawing.Point(200, 24)
        Me.txtDbares1.MaxLength = 4
        Me.txtDbares1.Name = "txtDbares1"
        Me.txtDbares1.ReadOnly = True
        Me.txtDbares1.Size = New System.Drawing.Size(45, 18)
        Me.txtDbares1.TabIndex = 302
        Me.txtDbares1.Tag = ""
        Me.txtDbares1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblres2
        '
        Me.lblres2.BackColor = System.Drawing.Color.Transparent
        Me.lblres2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblres2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblres2.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblres2.Location = New System.Drawing.Point(8, 48)
        Me.lblres2.Name = "lblres2"
        Me.lblres2.Size = New System.Drawing.Size(184, 16)
        Me.lblres2.TabIndex = 301
        Me.lblres2.Tag = "12"
        Me.lblres2.Text = "Ruido radiado"
        Me.lblres2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Location = New System.Drawing.Point(200, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 12)
        Me.Label19.TabIndex = 300
        Me.Label19.Tag = "12"
        Me.Label19.Text = "dB(A)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.FromArgb(238, 238, 238)
        Me.Botonera.Location = New System.Drawing.Point(408, 8)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.Size = New System.Drawing.Size(346, 36)
        Me.Botonera.TabIndex = 270
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'cmbMotor
        '
        Me.cmbMotor.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotor.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.cmbMotor.Location = New System.Drawing.Point(72, 32)
        Me.cmbMotor.Name = "cmbMotor"
        Me.cmbMotor.Size = New System.Drawing.Size(192, 20)
        Me.cmbMotor.TabIndex = 253
        '
        'lblContador
        '
        Me.lblContador.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContador.Location = New System.Drawing.Point(16, 448)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(128, 23)
        Me.lblContador.TabIndex = 231
        Me.lblContador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFiltroText
        '
        Me.lblFiltroText.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltroText.Location = New System.Drawing.Point(150, 449)
        Me.lblFiltroText.Name = "lblFiltroText"
        Me.lblFiltroText.Size = New System.Drawing.Size(228, 23)
        Me.lblFiltroText.TabIndex = 232
        Me.lblFiltroText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mbImg
        '
        Me.mbImg.ImageStream = CType(resources.GetObject("mbImg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.mbImg.TransparentColor = System.Drawing.Color.Transparent
        Me.mbImg.Images.SetKeyName(0, "")
        Me.mbImg.Images.SetKeyName(1, "")
        '
        'tbTecnico
        '
        Me.tbTecnico.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbTecnico.AutoSize = False
        Me.tbTecnico.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnCalculo, Me.btnLimpia, Me.S1, Me.btnFiltroSi, Me.btnFiltroNo, Me.S2, Me.btnSd, Me.btnProyecto, Me.btnFicha, Me.btnAlmacen, Me.btnCoger, Me.S3, Me.btnSalir})
        Me.tbTecnico.ButtonSize = New System.Drawing.Size(24, 24)
        Me.tbTecnico.Divider = False
        Me.tbTecnico.Dock = System.Windows.Forms.DockStyle.None
        Me.tbTecnico.DropDownArrows = True
        Me.tbTecnico.ImageList = Me.botones
        Me.tbTecnico.Location = New System.Drawing.Point(392, 442)
        Me.tbTecnico.Name = "tbTecnico"
        Me.tbTecnico.ShowToolTips = True
        Me.tbTecnico.Size = New System.Drawing.Size(341, 28)
        Me.tbTecnico.TabIndex = 279
        '
        'btnCalculo
        '
        Me.btnCalculo.ImageIndex = 0
        Me.btnCalculo.Name = "btnCalculo"
        Me.btnCalculo.Tag = "calculo"
        '
        'btnLimpia
        '
        Me.btnLimpia.ImageIndex = 1
        Me.btnLimpia.Name = "btnLimpia"
        Me.btnLimpia.Tag = "limpia"
        '
        'S1
        '
        Me.S1.Enabled = False
        Me.S1.Name = "S1"
        Me.S1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.S1.Tag = "s1"
        '
        'btnFiltroSi
        '
        Me.btnFiltroSi.ImageIndex = 2
        Me.btnFiltroSi.Name = "btnFiltroSi"
        Me.btnFiltroSi.Tag = "FiltroSi"
        '
        'btnFiltroNo
        '
        Me.btnFiltroNo.ImageIndex = 3
        Me.btnFiltroNo.Name = "btnFiltroNo"
        Me.btnFiltroNo.Tag = "FiltroNo"
        '
        'S2
        '
        Me.S2.Enabled = False
        Me.S2.Name = "S2"
        Me.S2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.S2.Tag = "s2"
        '
        'btnSd
        '
        Me.btnSd.Enabled = False
        Me.btnSd.ImageIndex = 4
        Me.btnSd.Name = "btnSd"
        Me.btnSd.Tag = "silenciador"
        '
        'btnProyecto
        '
        Me.btnProyecto.ImageIndex = 5
        Me.btnProyecto.Name = "btnProyecto"
        Me.btnProyecto.Tag = "proyecto"
        '
        'btnFicha
        '
        Me.btnFicha.ImageIndex = 6
        Me.btnFicha.Name = "btnFicha"
        Me.btnFicha.Tag = "ficha"
        '
        'btnAlmacen
        '
        Me.btnAlmacen.ImageIndex = 7
        Me.btnAlmacen.Name = "btnAlmacen"
        Me.btnAlmacen.Tag = "almacen"
        '
        'btnCoger
        '
        Me.btnCoger.ImageIndex = 8
        Me.btnCoger.Name = "btnCoger"
        Me.btnCoger.Tag = "coger"
        '
        'S3
        '
        Me.S3.Enabled = False
        Me.S3.Name = "S3"
        Me.S3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.S3.Tag = "s3"
        '
        'btnSalir
        '
        Me.btnSalir.ImageIndex = 9
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Tag = "salir"
        '
        'botones
        '
        Me.botones.ImageStream = CType(resources.GetObject("botones.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.botones.TransparentColor = System.Drawing.Color.Transparent
        Me.botones.Images.SetKeyName(0, "")
        Me.botones.Images.SetKeyName(1, "")
        Me.botones.Images.SetKeyName(2, "")
        Me.botones.Images.SetKeyName(3, "")
        Me.botones.Images.SetKeyName(4, "")
        Me.botones.Images.SetKeyName(5, "")
        Me.botones.Images.SetKeyName(6, "")
        Me.botones.Images.SetKeyName(7, "")
        Me.botones.Images.SetKeyName(8, "")
        Me.botones.Images.SetKeyName(9, "")
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.Panel2)
        Me.spnInicio.Controls.Add(Me.lblMotor)
        Me.spnInicio.Controls.Add(Me.cmbMotor)
        Me.spnInicio.Controls.Add(Me.lblZS)
        Me.spnInicio.Controls.Add(Me.pnDS)
        Me.spnInicio.Controls.Add(Me.lblDS)
        Me.spnInicio.Controls.Add(Me.pnZS)
        Me.spnInicio.Controls.Add(Me.lblCaudal)
        Me.spnInicio.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnInicio.Location = New System.Drawing.Point(16, 40)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(42, 66)
        Me.spnInicio.TabIndex = 280
        Me.spnInicio.Tag = "Inicial"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnConstante)
        Me.Panel2.Controls.Add(Me.btnVariable)
        Me.Panel2.Location = New System.Drawing.Point(376, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(112, 40)
        Me.Panel2.TabIndex = 282
        '
        'btnConstante
        '
        Me.btnConstante.BackColor = System.Drawing.Color.White
        Me.btnConstante.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConstante.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConstante.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnConstante.Location = New System.Drawing.Point(8, 0)
        Me.btnConstante.Name = "btnConstante"
        Me.btnConstante.Size = New System.Drawing.Size(104, 18)
        Me.btnConstante.TabIndex = 168
        Me.btnConstante.Text = "Constante"
        Me.btnConstante.UseVisualStyleBackColor = False
        '
        'btnVariable
        '
        Me.btnVariable.BackColor = System.Drawing.Color.White
        Me.btnVariable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVariable.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVariable.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnVariable.Location = New System.Drawing.Point(8, 18)
        Me.btnVariable.Name = "btnVariable"
        Me.btnVariable.Size = New System.Drawing.Size(104, 18)
        Me.btnVariable.TabIndex = 170
        Me.btnVariable.Text = "Variable"
        Me.btnVariable.UseVisualStyleBackColor = False
        '
        'lblMotor
        '
        Me.lblMotor.BackColor = System.Drawing.Color.Transparent
        Me.lblMotor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMotor.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotor.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblMotor.Location = New System.Drawing.Point(8, 33)
        Me.lblMotor.Name = "lblMotor"
        Me.lblMotor.Size = New System.Drawing.Size(56, 18)
        Me.lblMotor.TabIndex = 281
        Me.lblMotor.Tag = "12"
        Me.lblMotor.Text = "Motor"
        Me.lblMotor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCaudal
        '
        Me.lblCaudal.BackColor = System.Drawing.Color.Transparent
        Me.lblCaudal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCaudal.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaudal.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblCaudal.Location = New System.Drawing.Point(376, 12)
        Me.lblCaudal.Name = "lblCaudal"
        Me.lblCaudal.Size = New System.Drawing.Size(100, 23)
        Me.lblCaudal.TabIndex = 0
        Me.lblCaudal.Text = "Uve"
        '
        'spnRegulacion
        '
        Me.spnRegulacion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnRegulacion.Controls.Add(Me.pnVisible)
        Me.spnRegulacion.Location = New System.Drawing.Point(88, 40)
        Me.spnRegulacion.Name = "spnRegulacion"
        Me.spnRegulacion.Size = New System.Drawing.Size(82, 68)
        Me.spnRegulacion.TabIndex = 428
        Me.spnRegulacion.Tag = "Regulacion"
        '
        'pnVisible
        '
        Me.pnVisible.BackColor = System.Drawing.Color.Transparent
        Me.pnVisible.Controls.Add(Me.txtNwC)
        Me.pnVisible.Controls.Add(Me.Label4)
        Me.pnVisible.Controls.Add(Me.txtQnennC)
        Me.pnVisible.Controls.Add(Me.txtQnennV)
        Me.pnVisible.Controls.Add(Me.lblQnenn)
        Me.pnVisible.Controls.Add(Me.lFrio)
        Me.pnVisible.Controls.Add(Me.lCalor)
        Me.pnVisible.Controls.Add(Me.txtTPminC)
        Me.pnVisible.Controls.Add(Me.txtVzuMaxC)
        Me.pnVisible.Controls.Add(Me.txtTPmaxC)
        Me.pnVisible.Controls.Add(Me.txtVzuMinC)
        Me.pnVisible.Controls.Add(Me.txtLeitC)
        Me.pnVisible.Controls.Add(Me.Label12)
        Me.pnVisible.Controls.Add(Me.Label14)
        Me.pnVisible.Controls.Add(Me.lblFrio)
        Me.pnVisible.Controls.Add(Me.lblCalor)
        Me.pnVisible.Controls.Add(Me.txtTPminV)
        Me.pnVisible.Controls.Add(Me.txtVzuMaxV)
        Me.pnVisible.Controls.Add(Me.txtTPmaxV)
        Me.pnVisible.Controls.Add(Me.lblEik)
        Me.pnVisible.Controls.Add(Me.lblTPmin)
        Me.pnVisible.Controls.Add(Me.txtLeitV)
        Me.pnVisible.Controls.Add(Me.lblTPmax)
        Me.pnVisible.Controls.Add(Me.txtVzuMinV)
        Me.pnVisible.Controls.Add(Me.lblLei)
        Me.pnVisible.Location = New System.Drawing.Point(8, 8)
        Me.pnVisible.Name = "pnVisible"
        Me.pnVisible.Size = New System.Drawing.Size(728, 64)
        Me.pnVisible.TabIndex = 0
        '
        'txtNwC
        '
        Me.txtNwC.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtNwC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNwC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNwC.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtNwC.Location = New System.Drawing.Point(237, 32)
        Me.txtNwC.MaxLength = 4
        Me.txtNwC.Name = "txtNwC"
        Me.txtNwC.ReadOnly = True
        Me.txtNwC.Size = New System.Drawing.Size(40, 18)
        Me.txtNwC.TabIndex = 539
        Me.txtNwC.Tag = ""
        Me.txtNwC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label4.Location = New System.Drawing.Point(240, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 538
        Me.Label4.Tag = "12"
        Me.Label4.Text = "NW"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQnennC
        '
        Me.txtQnennC.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtQnennC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQnennC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQnennC.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtQnennC.Location = New System.Drawing.Point(572, 23)
        Me.txtQnennC.MaxLength = 4
        Me.txtQnennC.Name = "txtQnennC"
        Me.txtQnennC.ReadOnly = True
        Me.txtQnennC.Size = New System.Drawing.Size(72, 18)
        Me.txtQnennC.TabIndex = 536
        Me.txtQnennC.Tag = ""
        Me.txtQnennC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQnennV
        '
        Me.txtQnennV.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtQnennV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQnennV.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQnennV.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtQnennV.Location = New System.Drawing.Point(572, 42)
        Me.txtQnennV.MaxLength = 4
        Me.txtQnennV.Name = "txtQnennV"
        Me.txtQnennV.ReadOnly = True
        Me.txtQnennV.Size = New System.Drawing.Size(72, 18)
        Me.txtQnennV.TabIndex = 537
        Me.txtQnennV.Tag = ""
        Me.txtQnennV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQnenn
        '
        Me.lblQnenn.BackColor = System.Drawing.Color.Transparent
        Me.lblQnenn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQnenn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQnenn.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblQnenn.Location = New System.Drawing.Point(573, 8)
        Me.lblQnenn.Name = "lblQnenn"
        Me.lblQnenn.Size = New System.Drawing.Size(72, 16)
        Me.lblQnenn.TabIndex = 535
        Me.lblQnenn.Tag = "12"
        Me.lblQnenn.Text = "Qnenn"
        Me.lblQnenn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lFrio
        '
        Me.lFrio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lFrio.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lFrio.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.lFrio.Location = New System.Drawing.Point(168, 42)
        Me.lFrio.MaxLength = 4
        Me.lFrio.Name = "lFrio"
        Me.lFrio.Size = New System.Drawing.Size(64, 20)
        Me.lFrio.TabIndex = 534
        '
        'lCalor
        '
        Me.lCalor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lCalor.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCalor.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.lCalor.Location = New System.Drawing.Point(168, 22)
        Me.lCalor.MaxLength = 4
        Me.lCalor.Name = "lCalor"
        Me.lCalor.Size = New System.Drawing.Size(64, 20)
        Me.lCalor.TabIndex = 533
        '
        'txtTPminC
        '
        Me.txtTPminC.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtTPminC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTPminC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPminC.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtTPminC.Location = New System.Drawing.Point(350, 23)
        Me.txtTPminC.MaxLength = 4
        Me.txtTPminC.Name = "txtTPminC"
        Me.txtTPminC.ReadOnly = True
        Me.txtTPminC.Size = New System.Drawing.Size(72, 18)
        Me.txtTPminC.TabIndex = 498
        Me.txtTPminC.Tag = ""
        Me.txtTPminC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVzuMaxC
        '
        Me.txtVzuMaxC.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVzuMaxC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzuMaxC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMaxC.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVzuMaxC.Location = New System.Drawing.Point(414, 23)
        Me.txtVzuMaxC.MaxLength = 4
        Me.txtVzuMaxC.Name = "txtVzuMaxC"
        Me.txtVzuMaxC.ReadOnly = True
        Me.txtVzuMaxC.Size = New System.Drawing.Size(80, 18)
        Me.txtVzuMaxC.TabIndex = 493
        Me.txtVzuMaxC.Tag = ""
        Me.txtVzuMaxC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTPmaxC
        '
        Me.txtTPmaxC.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtTPmaxC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTPmaxC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmaxC.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtTPmaxC.Location = New System.Drawing.Point(493, 23)
        Me.txtTPmaxC.MaxLength = 4
        Me.txtTPmaxC.Name = "txtTPmaxC"
        Me.txtTPmaxC.ReadOnly = True
        Me.txtTPmaxC.Size = New System.Drawing.Size(80, 18)
        Me.txtTPmaxC.TabIndex = 483
        Me.txtTPmaxC.Tag = ""
        Me.txtTPmaxC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVzuMinC
        '
        Me.txtVzuMinC.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVzuMinC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzuMinC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMinC.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVzuMinC.Location = New System.Drawing.Point(279, 23)
        Me.txtVzuMinC.MaxLength = 4
        Me.txtVzuMinC.Name = "txtVzuMinC"
        Me.txtVzuMinC.ReadOnly = True
        Me.txtVzuMinC.Size = New System.Drawing.Size(72, 18)
        Me.txtVzuMinC.TabIndex = 503
        Me.txtVzuMinC.Tag = ""
        Me.txtVzuMinC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLeitC
        '
        Me.txtLeitC.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtLeitC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeitC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeitC.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtLeitC.Location = New System.Drawing.Point(636, 23)
        Me.txtLeitC.MaxLength = 4
        Me.txtLeitC.Name = "txtLeitC"
        Me.txtLeitC.ReadOnly = True
        Me.txtLeitC.Size = New System.Drawing.Size(72, 18)
        Me.txtLeitC.TabIndex = 510
        Me.txtLeitC.Tag = ""
        Me.txtLeitC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLeitC.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label12.Location = New System.Drawing.Point(415, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 530
        Me.Label12.Tag = "12"
        Me.Label12.Text = "Vzu Max"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label14.Location = New System.Drawing.Point(494, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 531
        Me.Label14.Tag = "12"
        Me.Label14.Text = "% V.Max"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFrio
        '
        Me.lblFrio.BackColor = System.Drawing.Color.Transparent
        Me.lblFrio.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblFrio.Location = New System.Drawing.Point(8, 46)
        Me.lblFrio.Name = "lblFrio"
        Me.lblFrio.Size = New System.Drawing.Size(152, 16)
        Me.lblFrio.TabIndex = 529
        Me.lblFrio.Tag = "12"
        Me.lblFrio.Text = "Frio"
        Me.lblFrio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalor
        '
        Me.lblCalor.BackColor = System.Drawing.Color.Transparent
        Me.lblCalor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblCalor.Location = New System.Drawing.Point(8, 24)
        Me.lblCalor.Name = "lblCalor"
        Me.lblCalor.Size = New System.Drawing.Size(152, 16)
        Me.lblCalor.TabIndex = 528
        Me.lblCalor.Tag = "12"
        Me.lblCalor.Text = "Calor"
        Me.lblCalor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTPminV
        '
        Me.txtTPminV.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtTPminV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTPminV.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPminV.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtTPminV.Location = New System.Drawing.Point(350, 42)
        Me.txtTPminV.MaxLength = 6
        Me.txtTPminV.Name = "txtTPminV"
        Me.txtTPminV.ReadOnly = True
        Me.txtTPminV.Size = New System.Drawing.Size(72, 18)
        Me.txtTPminV.TabIndex = 502
        Me.txtTPminV.Tag = ""
        Me.txtTPminV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVzuMaxV
        '
        Me.txtVzuMaxV.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVzuMaxV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzuMaxV.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMaxV.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVzuMaxV.Location = New System.Drawing.Point(414, 42)
        Me.txtVzuMaxV.MaxLength = 6
        Me.txtVzuMaxV.Name = "txtVzuMaxV"
        Me.txtVzuMaxV.ReadOnly = True
        Me.txtVzuMaxV.Size = New System.Drawing.Size(80, 18)
        Me.txtVzuMaxV.TabIndex = 497
        Me.txtVzuMaxV.Tag = ""
        Me.txtVzuMaxV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTPmaxV
        '
        Me.txtTPmaxV.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtTPmaxV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTPmaxV.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmaxV.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtTPmaxV.Location = New System.Drawing.Point(493, 42)
        Me.txtTPmaxV.MaxLength = 6
        Me.txtTPmaxV.Name = "txtTPmaxV"
        Me.txtTPmaxV.ReadOnly = True
        Me.txtTPmaxV.Size = New System.Drawing.Size(80, 18)
        Me.txtTPmaxV.TabIndex = 492
        Me.txtTPmaxV.Tag = ""
        Me.txtTPmaxV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEik
        '
        Me.lblEik.BackColor = System.Drawing.Color.Transparent
        Me.lblEik.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEik.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEik.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblEik.Location = New System.Drawing.Point(192, 7)
        Me.lblEik.Name = "lblEik"
        Me.lblEik.Size = New System.Drawing.Size(32, 18)
        Me.lblEik.TabIndex = 521
        Me.lblEik.Tag = "12"
        Me.lblEik.Text = "EIK"
        Me.lblEik.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTPmin
        '
        Me.lblTPmin.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblTPmin.Location = New System.Drawing.Point(280, 8)
        Me.lblTPmin.Name = "lblTPmin"
        Me.lblTPmin.Size = New System.Drawing.Size(72, 16)
        Me.lblTPmin.TabIndex = 487
        Me.lblTPmin.Tag = "12"
        Me.lblTPmin.Text = "Vzu Min"
        Me.lblTPmin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLeitV
        '
        Me.txtLeitV.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtLeitV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeitV.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeitV.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtLeitV.Location = New System.Drawing.Point(636, 42)
        Me.txtLeitV.MaxLength = 4
        Me.txtLeitV.Name = "txtLeitV"
        Me.txtLeitV.ReadOnly = True
        Me.txtLeitV.Size = New System.Drawing.Size(72, 18)
        Me.txtLeitV.TabIndex = 511
        Me.txtLeitV.Tag = ""
        Me.txtLeitV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLeitV.Visible = False
        '
        'lblTPmax
        '
        Me.lblTPmax.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmax.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblTPmax.Location = New System.Drawing.Point(351, 8)
        Me.lblTPmax.Name = "lblTPmax"
        Me.lblTPmax.Size = New System.Drawing.Size(72, 16)
        Me.lblTPmax.TabIndex = 488
        Me.lblTPmax.Tag = "12"
        Me.lblTPmax.Text = "% V.Min"
        Me.lblTPmax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVzuMinV
        '
        Me.txtVzuMinV.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVzuMinV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzuMinV.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMinV.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVzuMinV.Location = New System.Drawing.Point(279, 42)
        Me.txtVzuMinV.MaxLength = 6
        Me.txtVzuMinV.Name = "txtVzuMinV"
        Me.txtVzuMinV.ReadOnly = True
        Me.txtVzuMinV.Size = New System.Drawing.Size(72, 18)
        Me.txtVzuMinV.TabIndex = 507
        Me.txtVzuMinV.Tag = ""
        Me.txtVzuMinV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLei
        '
        Me.lblLei.BackColor = System.Drawing.Color.Transparent
        Me.lblLei.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLei.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLei.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblLei.Location = New System.Drawing.Point(637, 8)
        Me.lblLei.Name = "lblLei"
        Me.lblLei.Size = New System.Drawing.Size(72, 16)
        Me.lblLei.TabIndex = 489
        Me.lblLei.Tag = "12"
        Me.lblLei.Text = "Leitwert"
        Me.lblLei.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLei.Visible = False
        '
        'spnImg
        '
        Me.spnImg.BackColor = System.Drawing.Color.White
        Me.spnImg.Controls.Add(Me.visorHtml)
        Me.spnImg.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnImg.Location = New System.Drawing.Point(379, 66)
        Me.spnImg.Name = "spnImg"
        Me.spnImg.Padding = New System.Windows.Forms.Padding(1)
        Me.spnImg.Size = New System.Drawing.Size(104, 48)
        Me.spnImg.TabIndex = 429
        Me.spnImg.Tag = "Imagenes"
        '
        'visorHtml
        '
        Me.visorHtml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.visorHtml.Location = New System.Drawing.Point(1, 1)
        Me.visorHtml.MinimumSize = New System.Drawing.Size(20, 20)
        Me.visorHtml.Name = "visorHtml"
        Me.visorHtml.Size = New System.Drawing.Size(102, 46)
        Me.visorHtml.TabIndex = 1
        '
        'frmMBEP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(759, 477)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMBEP"
        Me.hpForm.SetShowHelp(Me, True)
        Me.Text = "frmMBEP"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnDimension.ResumeLayout(False)
        Me.pnDimension.PerformLayout()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDS.ResumeLayout(False)
        Me.pnZS.ResumeLayout(False)
        Me.spnResultado.ResumeLayout(False)
        Me.spnResultado.PerformLayout()
        Me.spnInicio.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.spnRegulacion.ResumeLayout(False)
        Me.pnVisible.ResumeLayout(False)
        Me.pnVisible.PerformLayout()
        Me.spnImg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
