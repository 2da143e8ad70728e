Imports belvovia.controles

Partial Class frmEBEP
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' Layout of the EB window: the sibling MB window's layout for the controls both share, and the
    ''' EIK regulation table, octave-band results and air direction of EB.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEBEP))
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnImpulsion = New System.Windows.Forms.RadioButton()
        Me.btnRetorno = New System.Windows.Forms.RadioButton()
        Me.lb8000RC = New System.Windows.Forms.Label()
        Me.lbl1000RC = New System.Windows.Forms.Label()
        Me.lbl125RC = New System.Windows.Forms.Label()
        Me.lbl2000RC = New System.Windows.Forms.Label()
        Me.lbl250RC = New System.Windows.Forms.Label()
        Me.lbl4000RC = New System.Windows.Forms.Label()
        Me.lbl500RC = New System.Windows.Forms.Label()
        Me.lbl63RC = New System.Windows.Forms.Label()
        Me.lblCNom = New System.Windows.Forms.Label()
        Me.lblEik10 = New System.Windows.Forms.Label()
        Me.lblEik12 = New System.Windows.Forms.Label()
        Me.lblEik15 = New System.Windows.Forms.Label()
        Me.lblEik5 = New System.Windows.Forms.Label()
        Me.lblEik6 = New System.Windows.Forms.Label()
        Me.lblEik7 = New System.Windows.Forms.Label()
        Me.lblFiltro = New System.Windows.Forms.Label()
        Me.lblTPmax_u = New System.Windows.Forms.Label()
        Me.lblTPmin_u = New System.Windows.Forms.Label()
        Me.lblaIRE = New System.Windows.Forms.Label()
        Me.pnImpulsion = New System.Windows.Forms.Panel()
        Me.txt1000res1 = New System.Windows.Forms.TextBox()
        Me.txt1000res2 = New System.Windows.Forms.TextBox()
        Me.txt125res1 = New System.Windows.Forms.TextBox()
        Me.txt125res2 = New System.Windows.Forms.TextBox()
        Me.txt2000res1 = New System.Windows.Forms.TextBox()
        Me.txt2000res2 = New System.Windows.Forms.TextBox()
        Me.txt250res1 = New System.Windows.Forms.TextBox()
        Me.txt250res2 = New System.Windows.Forms.TextBox()
        Me.txt4000res1 = New System.Windows.Forms.TextBox()
        Me.txt4000res2 = New System.Windows.Forms.TextBox()
        Me.txt500res1 = New System.Windows.Forms.TextBox()
        Me.txt500res2 = New System.Windows.Forms.TextBox()
        Me.txt63res1 = New System.Windows.Forms.TextBox()
        Me.txt63res2 = New System.Windows.Forms.TextBox()
        Me.txt8000res1 = New System.Windows.Forms.TextBox()
        Me.txt8000res2 = New System.Windows.Forms.TextBox()
        Me.txtCN10 = New System.Windows.Forms.TextBox()
        Me.txtCN12 = New System.Windows.Forms.TextBox()
        Me.txtCN15 = New System.Windows.Forms.TextBox()
        Me.txtCN5 = New System.Windows.Forms.TextBox()
        Me.txtCN6 = New System.Windows.Forms.TextBox()
        Me.txtCN7 = New System.Windows.Forms.TextBox()
        Me.txtL10 = New System.Windows.Forms.TextBox()
        Me.txtL12 = New System.Windows.Forms.TextBox()
        Me.txtL15 = New System.Windows.Forms.TextBox()
        Me.txtL5 = New System.Windows.Forms.TextBox()
        Me.txtL6 = New System.Windows.Forms.TextBox()
        Me.txtL7 = New System.Windows.Forms.TextBox()
        Me.txtTPmax10 = New System.Windows.Forms.TextBox()
        Me.txtTPmax12 = New System.Windows.Forms.TextBox()
        Me.txtTPmax15 = New System.Windows.Forms.TextBox()
        Me.txtTPmax5 = New System.Windows.Forms.TextBox()
        Me.txtTPmax6 = New System.Windows.Forms.TextBox()
        Me.txtTPmax7 = New System.Windows.Forms.TextBox()
        Me.txtTPmin10 = New System.Windows.Forms.TextBox()
        Me.txtTPmin12 = New System.Windows.Forms.TextBox()
        Me.txtTPmin15 = New System.Windows.Forms.TextBox()
        Me.txtTPmin5 = New System.Windows.Forms.TextBox()
        Me.txtTPmin6 = New System.Windows.Forms.TextBox()
        Me.txtTPmin7 = New System.Windows.Forms.TextBox()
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
        Me.picEB = New System.Windows.Forms.PictureBox()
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
        Me.TaDiametro = New System.Windows.Forms.TextBox()
        Me.lblDiametro = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lstDiametro = New System.Windows.Forms.ListBox()
        Me.txtApt = New System.Windows.Forms.TextBox()
        Me.lblVs = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.pnDS = New System.Windows.Forms.Panel()
        Me.btnDSsi = New System.Windows.Forms.RadioButton()
        Me.btnDSno = New System.Windows.Forms.RadioButton()
        Me.lblDS = New System.Windows.Forms.Label()
        Me.pnZS = New System.Windows.Forms.Panel()
        Me.btnZSsi = New System.Windows.Forms.RadioButton()
        Me.btnZSno = New System.Windows.Forms.RadioButton()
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
        Me.EBImg = New System.Windows.Forms.ImageList(Me.components)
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblEik = New System.Windows.Forms.Label()
        Me.lblTPmin = New System.Windows.Forms.Label()
        Me.lblTPmax = New System.Windows.Forms.Label()
        Me.lblLei = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.pnTotal.SuspendLayout()
        Me.pnDimension.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEB, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnDimension.Controls.Add(Me.picEB)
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
        Me.pnDimension.Controls.Add(Me.TaDiametro)
        Me.pnDimension.Controls.Add(Me.lblDiametro)
        Me.pnDimension.Controls.Add(Me.Label16)
        Me.pnDimension.Controls.Add(Me.lstDiametro)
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
        'picEB
        '
        Me.picEB.BackColor = System.Drawing.Color.White
        Me.picEB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picEB.Location = New System.Drawing.Point(16, 172)
        Me.picEB.Name = "picEB"
        Me.picEB.Size = New System.Drawing.Size(200, 140)
        Me.picEB.TabIndex = 245
        Me.picEB.TabStop = False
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
        'TaDiametro
        '
        Me.TaDiametro.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.TaDiametro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TaDiametro.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaDiametro.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.TaDiametro.Location = New System.Drawing.Point(144, 28)
        Me.TaDiametro.MaxLength = 4
        Me.TaDiametro.Name = "TaDiametro"
        Me.TaDiametro.ReadOnly = True
        Me.TaDiametro.Size = New System.Drawing.Size(45, 18)
        Me.TaDiametro.TabIndex = 244
        Me.TaDiametro.Tag = ""
        Me.TaDiametro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiametro
        '
        Me.lblDiametro.BackColor = System.Drawing.Color.Transparent
        Me.lblDiametro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDiametro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiametro.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblDiametro.Location = New System.Drawing.Point(24, 28)
        Me.lblDiametro.Name = "lblDiametro"
        Me.lblDiametro.Size = New System.Drawing.Size(40, 18)
        Me.lblDiametro.TabIndex = 243
        Me.lblDiametro.Tag = "12"
        Me.lblDiametro.Text = "NW"
        Me.lblDiametro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'lstDiametro
        '
        Me.lstDiametro.BackColor = System.Drawing.Color.White
        Me.lstDiametro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDiametro.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDiametro.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lstDiametro.ItemHeight = 18
        Me.lstDiametro.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstDiametro.Location = New System.Drawing.Point(72, 28)
        Me.lstDiametro.Name = "lstDiametro"
        Me.lstDiametro.ScrollAlwaysVisible = True
        Me.lstDiametro.Size = New System.Drawing.Size(32, 20)
        Me.lstDiametro.TabIndex = 252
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
        Me.pnZS.Controls.Add(Me.btnZSsi)
        Me.pnZS.Controls.Add(Me.btnZSno)
        Me.pnZS.Location = New System.Drawing.Point(608, 48)
        Me.pnZS.Name = "pnZS"
        Me.pnZS.Size = New System.Drawing.Size(115, 18)
        Me.pnZS.TabIndex = 275
        '
        'btnZSsi
        '
        Me.btnZSsi.BackColor = System.Drawing.Color.White
        Me.btnZSsi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZSsi.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZSsi.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnZSsi.Location = New System.Drawing.Point(6, 0)
        Me.btnZSsi.Name = "btnZSsi"
        Me.btnZSsi.Size = New System.Drawing.Size(47, 15)
        Me.btnZSsi.TabIndex = 168
        Me.btnZSsi.Text = "Si"
        Me.btnZSsi.UseVisualStyleBackColor = False
        '
        'btnZSno
        '
        Me.btnZSno.BackColor = System.Drawing.Color.White
        Me.btnZSno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZSno.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZSno.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnZSno.Location = New System.Drawing.Point(60, 0)
        Me.btnZSno.Name = "btnZSno"
        Me.btnZSno.Size = New System.Drawing.Size(48, 15)
        Me.btnZSno.TabIndex = 170
        Me.btnZSno.Text = "No"
        Me.btnZSno.UseVisualStyleBackColor = False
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
        'EBImg
        '
        Me.EBImg.ImageStream = CType(resources.GetObject("EBImg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.EBImg.TransparentColor = System.Drawing.Color.Transparent
        Me.EBImg.Images.SetKeyName(0, "")
        Me.EBImg.Images.SetKeyName(1, "")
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
        Me.pnVisible.Controls.Add(Me.Label4)
        Me.pnVisible.Controls.Add(Me.Label12)
        Me.pnVisible.Controls.Add(Me.Label14)
        Me.pnVisible.Controls.Add(Me.lblEik)
        Me.pnVisible.Controls.Add(Me.lblTPmin)
        Me.pnVisible.Controls.Add(Me.lblTPmax)
        Me.pnVisible.Controls.Add(Me.lblLei)
        Me.pnVisible.Location = New System.Drawing.Point(8, 8)
        Me.pnVisible.Name = "pnVisible"
        Me.pnVisible.Size = New System.Drawing.Size(728, 64)
        Me.pnVisible.TabIndex = 0
        '
        'txtNwC
        '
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
        '
        'txtQnennV
        '
        '
        'lblQnenn
        '
        '
        'lFrio
        '
        '
        'lCalor
        '
        '
        'txtTPminC
        '
        '
        'txtVzuMaxC
        '
        '
        'txtTPmaxC
        '
        '
        'txtVzuMinC
        '
        '
        'txtLeitC
        '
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
        '
        'lblCalor
        '
        '
        'txtTPminV
        '
        '
        'txtVzuMaxV
        '
        '
        'txtTPmaxV
        '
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
        'frmEBEP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(759, 477)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEBEP"
        Me.hpForm.SetShowHelp(Me, True)
        Me.Text = "frmEBEP"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnDimension.ResumeLayout(False)
        Me.pnDimension.PerformLayout()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEB, System.ComponentModel.ISupportInitialize).EndInit()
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
        ' Regulation table: one column per EIK setting, rows nominal flow, Leitwert, Δpt min, Δpt max.
        Me.pnVisible.Size = New System.Drawing.Size(728, 110)
        Me.lblEik.Location = New System.Drawing.Point(8, 8)
        '
        'lblEik5
        '
        Me.lblEik5.Location = New System.Drawing.Point(120, 8)
        Me.lblEik5.Name = "lblEik5"
        Me.lblEik5.Size = New System.Drawing.Size(60, 16)
        Me.lblEik5.Text = "5"
        Me.lblEik5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnVisible.Controls.Add(Me.lblEik5)
        '
        'lblEik6
        '
        Me.lblEik6.Location = New System.Drawing.Point(190, 8)
        Me.lblEik6.Name = "lblEik6"
        Me.lblEik6.Size = New System.Drawing.Size(60, 16)
        Me.lblEik6.Text = "6"
        Me.lblEik6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnVisible.Controls.Add(Me.lblEik6)
        '
        'lblEik7
        '
        Me.lblEik7.Location = New System.Drawing.Point(260, 8)
        Me.lblEik7.Name = "lblEik7"
        Me.lblEik7.Size = New System.Drawing.Size(60, 16)
        Me.lblEik7.Text = "7"
        Me.lblEik7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnVisible.Controls.Add(Me.lblEik7)
        '
        'lblEik10
        '
        Me.lblEik10.Location = New System.Drawing.Point(330, 8)
        Me.lblEik10.Name = "lblEik10"
        Me.lblEik10.Size = New System.Drawing.Size(60, 16)
        Me.lblEik10.Text = "10"
        Me.lblEik10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnVisible.Controls.Add(Me.lblEik10)
        '
        'lblEik12
        '
        Me.lblEik12.Location = New System.Drawing.Point(400, 8)
        Me.lblEik12.Name = "lblEik12"
        Me.lblEik12.Size = New System.Drawing.Size(60, 16)
        Me.lblEik12.Text = "12"
        Me.lblEik12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnVisible.Controls.Add(Me.lblEik12)
        '
        'lblEik15
        '
        Me.lblEik15.Location = New System.Drawing.Point(470, 8)
        Me.lblEik15.Name = "lblEik15"
        Me.lblEik15.Size = New System.Drawing.Size(60, 16)
        Me.lblEik15.Text = "15"
        Me.lblEik15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnVisible.Controls.Add(Me.lblEik15)
        '
        'lblCNom
        '
        Me.lblCNom.Location = New System.Drawing.Point(8, 28)
        Me.lblCNom.Name = "lblCNom"
        Me.lblCNom.Size = New System.Drawing.Size(100, 16)
        Me.lblCNom.Text = "Vnom"
        Me.pnVisible.Controls.Add(Me.lblCNom)
        '
        'txtCN5
        '
        Me.txtCN5.Location = New System.Drawing.Point(120, 28)
        Me.txtCN5.Name = "txtCN5"
        Me.txtCN5.Size = New System.Drawing.Size(60, 18)
        Me.txtCN5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCN5.ReadOnly = True
        Me.txtCN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtCN5)
        '
        'txtCN6
        '
        Me.txtCN6.Location = New System.Drawing.Point(190, 28)
        Me.txtCN6.Name = "txtCN6"
        Me.txtCN6.Size = New System.Drawing.Size(60, 18)
        Me.txtCN6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCN6.ReadOnly = True
        Me.txtCN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtCN6)
        '
        'txtCN7
        '
        Me.txtCN7.Location = New System.Drawing.Point(260, 28)
        Me.txtCN7.Name = "txtCN7"
        Me.txtCN7.Size = New System.Drawing.Size(60, 18)
        Me.txtCN7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCN7.ReadOnly = True
        Me.txtCN7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtCN7)
        '
        'txtCN10
        '
        Me.txtCN10.Location = New System.Drawing.Point(330, 28)
        Me.txtCN10.Name = "txtCN10"
        Me.txtCN10.Size = New System.Drawing.Size(60, 18)
        Me.txtCN10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCN10.ReadOnly = True
        Me.txtCN10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtCN10)
        '
        'txtCN12
        '
        Me.txtCN12.Location = New System.Drawing.Point(400, 28)
        Me.txtCN12.Name = "txtCN12"
        Me.txtCN12.Size = New System.Drawing.Size(60, 18)
        Me.txtCN12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCN12.ReadOnly = True
        Me.txtCN12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtCN12)
        '
        'txtCN15
        '
        Me.txtCN15.Location = New System.Drawing.Point(470, 28)
        Me.txtCN15.Name = "txtCN15"
        Me.txtCN15.Size = New System.Drawing.Size(60, 18)
        Me.txtCN15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCN15.ReadOnly = True
        Me.txtCN15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtCN15)
        Me.lblLei.Location = New System.Drawing.Point(8, 48)
        '
        'txtL5
        '
        Me.txtL5.Location = New System.Drawing.Point(120, 48)
        Me.txtL5.Name = "txtL5"
        Me.txtL5.Size = New System.Drawing.Size(60, 18)
        Me.txtL5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtL5.ReadOnly = True
        Me.txtL5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtL5)
        '
        'txtL6
        '
        Me.txtL6.Location = New System.Drawing.Point(190, 48)
        Me.txtL6.Name = "txtL6"
        Me.txtL6.Size = New System.Drawing.Size(60, 18)
        Me.txtL6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtL6.ReadOnly = True
        Me.txtL6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtL6)
        '
        'txtL7
        '
        Me.txtL7.Location = New System.Drawing.Point(260, 48)
        Me.txtL7.Name = "txtL7"
        Me.txtL7.Size = New System.Drawing.Size(60, 18)
        Me.txtL7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtL7.ReadOnly = True
        Me.txtL7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtL7)
        '
        'txtL10
        '
        Me.txtL10.Location = New System.Drawing.Point(330, 48)
        Me.txtL10.Name = "txtL10"
        Me.txtL10.Size = New System.Drawing.Size(60, 18)
        Me.txtL10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtL10.ReadOnly = True
        Me.txtL10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtL10)
        '
        'txtL12
        '
        Me.txtL12.Location = New System.Drawing.Point(400, 48)
        Me.txtL12.Name = "txtL12"
        Me.txtL12.Size = New System.Drawing.Size(60, 18)
        Me.txtL12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtL12.ReadOnly = True
        Me.txtL12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtL12)
        '
        'txtL15
        '
        Me.txtL15.Location = New System.Drawing.Point(470, 48)
        Me.txtL15.Name = "txtL15"
        Me.txtL15.Size = New System.Drawing.Size(60, 18)
        Me.txtL15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtL15.ReadOnly = True
        Me.txtL15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtL15)
        Me.lblTPmin.Location = New System.Drawing.Point(8, 68)
        '
        'txtTPmin5
        '
        Me.txtTPmin5.Location = New System.Drawing.Point(120, 68)
        Me.txtTPmin5.Name = "txtTPmin5"
        Me.txtTPmin5.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmin5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmin5.ReadOnly = True
        Me.txtTPmin5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmin5)
        '
        'txtTPmin6
        '
        Me.txtTPmin6.Location = New System.Drawing.Point(190, 68)
        Me.txtTPmin6.Name = "txtTPmin6"
        Me.txtTPmin6.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmin6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmin6.ReadOnly = True
        Me.txtTPmin6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmin6)
        '
        'txtTPmin7
        '
        Me.txtTPmin7.Location = New System.Drawing.Point(260, 68)
        Me.txtTPmin7.Name = "txtTPmin7"
        Me.txtTPmin7.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmin7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmin7.ReadOnly = True
        Me.txtTPmin7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmin7)
        '
        'txtTPmin10
        '
        Me.txtTPmin10.Location = New System.Drawing.Point(330, 68)
        Me.txtTPmin10.Name = "txtTPmin10"
        Me.txtTPmin10.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmin10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmin10.ReadOnly = True
        Me.txtTPmin10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmin10)
        '
        'txtTPmin12
        '
        Me.txtTPmin12.Location = New System.Drawing.Point(400, 68)
        Me.txtTPmin12.Name = "txtTPmin12"
        Me.txtTPmin12.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmin12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmin12.ReadOnly = True
        Me.txtTPmin12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmin12)
        '
        'txtTPmin15
        '
        Me.txtTPmin15.Location = New System.Drawing.Point(470, 68)
        Me.txtTPmin15.Name = "txtTPmin15"
        Me.txtTPmin15.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmin15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmin15.ReadOnly = True
        Me.txtTPmin15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmin15)
        Me.lblTPmax.Location = New System.Drawing.Point(8, 88)
        '
        'txtTPmax5
        '
        Me.txtTPmax5.Location = New System.Drawing.Point(120, 88)
        Me.txtTPmax5.Name = "txtTPmax5"
        Me.txtTPmax5.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmax5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmax5.ReadOnly = True
        Me.txtTPmax5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmax5)
        '
        'txtTPmax6
        '
        Me.txtTPmax6.Location = New System.Drawing.Point(190, 88)
        Me.txtTPmax6.Name = "txtTPmax6"
        Me.txtTPmax6.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmax6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmax6.ReadOnly = True
        Me.txtTPmax6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmax6)
        '
        'txtTPmax7
        '
        Me.txtTPmax7.Location = New System.Drawing.Point(260, 88)
        Me.txtTPmax7.Name = "txtTPmax7"
        Me.txtTPmax7.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmax7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmax7.ReadOnly = True
        Me.txtTPmax7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmax7)
        '
        'txtTPmax10
        '
        Me.txtTPmax10.Location = New System.Drawing.Point(330, 88)
        Me.txtTPmax10.Name = "txtTPmax10"
        Me.txtTPmax10.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmax10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmax10.ReadOnly = True
        Me.txtTPmax10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmax10)
        '
        'txtTPmax12
        '
        Me.txtTPmax12.Location = New System.Drawing.Point(400, 88)
        Me.txtTPmax12.Name = "txtTPmax12"
        Me.txtTPmax12.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmax12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmax12.ReadOnly = True
        Me.txtTPmax12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmax12)
        '
        'txtTPmax15
        '
        Me.txtTPmax15.Location = New System.Drawing.Point(470, 88)
        Me.txtTPmax15.Name = "txtTPmax15"
        Me.txtTPmax15.Size = New System.Drawing.Size(60, 18)
        Me.txtTPmax15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTPmax15.ReadOnly = True
        Me.txtTPmax15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnVisible.Controls.Add(Me.txtTPmax15)
        '
        'lblTPmin_u
        '
        Me.lblTPmin_u.Location = New System.Drawing.Point(540, 68)
        Me.lblTPmin_u.Name = "lblTPmin_u"
        Me.lblTPmin_u.Size = New System.Drawing.Size(40, 16)
        Me.lblTPmin_u.Text = "[Pa]"
        Me.pnVisible.Controls.Add(Me.lblTPmin_u)
        '
        'lblTPmax_u
        '
        Me.lblTPmax_u.Location = New System.Drawing.Point(540, 88)
        Me.lblTPmax_u.Name = "lblTPmax_u"
        Me.lblTPmax_u.Size = New System.Drawing.Size(40, 16)
        Me.lblTPmax_u.Text = "[Pa]"
        Me.pnVisible.Controls.Add(Me.lblTPmax_u)
        '
        'lbl63RC
        '
        Me.lbl63RC.Location = New System.Drawing.Point(250, 4)
        Me.lbl63RC.Name = "lbl63RC"
        Me.lbl63RC.Size = New System.Drawing.Size(45, 16)
        Me.lbl63RC.Text = "63"
        Me.lbl63RC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spnResultado.Controls.Add(Me.lbl63RC)
        '
        'txt63res1
        '
        Me.txt63res1.Location = New System.Drawing.Point(250, 24)
        Me.txt63res1.Name = "txt63res1"
        Me.txt63res1.Size = New System.Drawing.Size(45, 18)
        Me.txt63res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt63res1.ReadOnly = True
        Me.txt63res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt63res1)
        '
        'txt63res2
        '
        Me.txt63res2.Location = New System.Drawing.Point(250, 48)
        Me.txt63res2.Name = "txt63res2"
        Me.txt63res2.Size = New System.Drawing.Size(45, 18)
        Me.txt63res2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt63res2.ReadOnly = True
        Me.txt63res2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt63res2)
        '
        'lbl125RC
        '
        Me.lbl125RC.Location = New System.Drawing.Point(298, 4)
        Me.lbl125RC.Name = "lbl125RC"
        Me.lbl125RC.Size = New System.Drawing.Size(45, 16)
        Me.lbl125RC.Text = "125"
        Me.lbl125RC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spnResultado.Controls.Add(Me.lbl125RC)
        '
        'txt125res1
        '
        Me.txt125res1.Location = New System.Drawing.Point(298, 24)
        Me.txt125res1.Name = "txt125res1"
        Me.txt125res1.Size = New System.Drawing.Size(45, 18)
        Me.txt125res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt125res1.ReadOnly = True
        Me.txt125res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt125res1)
        '
        'txt125res2
        '
        Me.txt125res2.Location = New System.Drawing.Point(298, 48)
        Me.txt125res2.Name = "txt125res2"
        Me.txt125res2.Size = New System.Drawing.Size(45, 18)
        Me.txt125res2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt125res2.ReadOnly = True
        Me.txt125res2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt125res2)
        '
        'lbl250RC
        '
        Me.lbl250RC.Location = New System.Drawing.Point(346, 4)
        Me.lbl250RC.Name = "lbl250RC"
        Me.lbl250RC.Size = New System.Drawing.Size(45, 16)
        Me.lbl250RC.Text = "250"
        Me.lbl250RC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spnResultado.Controls.Add(Me.lbl250RC)
        '
        'txt250res1
        '
        Me.txt250res1.Location = New System.Drawing.Point(346, 24)
        Me.txt250res1.Name = "txt250res1"
        Me.txt250res1.Size = New System.Drawing.Size(45, 18)
        Me.txt250res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt250res1.ReadOnly = True
        Me.txt250res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt250res1)
        '
        'txt250res2
        '
        Me.txt250res2.Location = New System.Drawing.Point(346, 48)
        Me.txt250res2.Name = "txt250res2"
        Me.txt250res2.Size = New System.Drawing.Size(45, 18)
        Me.txt250res2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt250res2.ReadOnly = True
        Me.txt250res2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt250res2)
        '
        'lbl500RC
        '
        Me.lbl500RC.Location = New System.Drawing.Point(394, 4)
        Me.lbl500RC.Name = "lbl500RC"
        Me.lbl500RC.Size = New System.Drawing.Size(45, 16)
        Me.lbl500RC.Text = "500"
        Me.lbl500RC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spnResultado.Controls.Add(Me.lbl500RC)
        '
        'txt500res1
        '
        Me.txt500res1.Location = New System.Drawing.Point(394, 24)
        Me.txt500res1.Name = "txt500res1"
        Me.txt500res1.Size = New System.Drawing.Size(45, 18)
        Me.txt500res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt500res1.ReadOnly = True
        Me.txt500res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt500res1)
        '
        'txt500res2
        '
        Me.txt500res2.Location = New System.Drawing.Point(394, 48)
        Me.txt500res2.Name = "txt500res2"
        Me.txt500res2.Size = New System.Drawing.Size(45, 18)
        Me.txt500res2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt500res2.ReadOnly = True
        Me.txt500res2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt500res2)
        '
        'lbl1000RC
        '
        Me.lbl1000RC.Location = New System.Drawing.Point(442, 4)
        Me.lbl1000RC.Name = "lbl1000RC"
        Me.lbl1000RC.Size = New System.Drawing.Size(45, 16)
        Me.lbl1000RC.Text = "1000"
        Me.lbl1000RC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spnResultado.Controls.Add(Me.lbl1000RC)
        '
        'txt1000res1
        '
        Me.txt1000res1.Location = New System.Drawing.Point(442, 24)
        Me.txt1000res1.Name = "txt1000res1"
        Me.txt1000res1.Size = New System.Drawing.Size(45, 18)
        Me.txt1000res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt1000res1.ReadOnly = True
        Me.txt1000res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt1000res1)
        '
        'txt1000res2
        '
        Me.txt1000res2.Location = New System.Drawing.Point(442, 48)
        Me.txt1000res2.Name = "txt1000res2"
        Me.txt1000res2.Size = New System.Drawing.Size(45, 18)
        Me.txt1000res2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt1000res2.ReadOnly = True
        Me.txt1000res2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt1000res2)
        '
        'lbl2000RC
        '
        Me.lbl2000RC.Location = New System.Drawing.Point(490, 4)
        Me.lbl2000RC.Name = "lbl2000RC"
        Me.lbl2000RC.Size = New System.Drawing.Size(45, 16)
        Me.lbl2000RC.Text = "2000"
        Me.lbl2000RC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spnResultado.Controls.Add(Me.lbl2000RC)
        '
        'txt2000res1
        '
        Me.txt2000res1.Location = New System.Drawing.Point(490, 24)
        Me.txt2000res1.Name = "txt2000res1"
        Me.txt2000res1.Size = New System.Drawing.Size(45, 18)
        Me.txt2000res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt2000res1.ReadOnly = True
        Me.txt2000res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt2000res1)
        '
        'txt2000res2
        '
        Me.txt2000res2.Location = New System.Drawing.Point(490, 48)
        Me.txt2000res2.Name = "txt2000res2"
        Me.txt2000res2.Size = New System.Drawing.Size(45, 18)
        Me.txt2000res2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt2000res2.ReadOnly = True
        Me.txt2000res2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt2000res2)
        '
        'lbl4000RC
        '
        Me.lbl4000RC.Location = New System.Drawing.Point(538, 4)
        Me.lbl4000RC.Name = "lbl4000RC"
        Me.lbl4000RC.Size = New System.Drawing.Size(45, 16)
        Me.lbl4000RC.Text = "4000"
        Me.lbl4000RC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spnResultado.Controls.Add(Me.lbl4000RC)
        '
        'txt4000res1
        '
        Me.txt4000res1.Location = New System.Drawing.Point(538, 24)
        Me.txt4000res1.Name = "txt4000res1"
        Me.txt4000res1.Size = New System.Drawing.Size(45, 18)
        Me.txt4000res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt4000res1.ReadOnly = True
        Me.txt4000res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt4000res1)
        '
        'txt4000res2
        '
        Me.txt4000res2.Location = New System.Drawing.Point(538, 48)
        Me.txt4000res2.Name = "txt4000res2"
        Me.txt4000res2.Size = New System.Drawing.Size(45, 18)
        Me.txt4000res2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt4000res2.ReadOnly = True
        Me.txt4000res2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt4000res2)
        '
        'lb8000RC
        '
        Me.lb8000RC.Location = New System.Drawing.Point(586, 4)
        Me.lb8000RC.Name = "lb8000RC"
        Me.lb8000RC.Size = New System.Drawing.Size(45, 16)
        Me.lb8000RC.Text = "8000"
        Me.lb8000RC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.spnResultado.Controls.Add(Me.lb8000RC)
        '
        'txt8000res1
        '
        Me.txt8000res1.Location = New System.Drawing.Point(586, 24)
        Me.txt8000res1.Name = "txt8000res1"
        Me.txt8000res1.Size = New System.Drawing.Size(45, 18)
        Me.txt8000res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt8000res1.ReadOnly = True
        Me.txt8000res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt8000res1)
        '
        'txt8000res2
        '
        Me.txt8000res2.Location = New System.Drawing.Point(586, 48)
        Me.txt8000res2.Name = "txt8000res2"
        Me.txt8000res2.Size = New System.Drawing.Size(45, 18)
        Me.txt8000res2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt8000res2.ReadOnly = True
        Me.txt8000res2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spnResultado.Controls.Add(Me.txt8000res2)
        '
        'lblaIRE
        '
        Me.lblaIRE.Location = New System.Drawing.Point(520, 72)
        Me.lblaIRE.Name = "lblaIRE"
        Me.lblaIRE.Size = New System.Drawing.Size(56, 18)
        Me.spnInicio.Controls.Add(Me.lblaIRE)
        '
        'pnImpulsion
        '
        Me.pnImpulsion.Location = New System.Drawing.Point(576, 72)
        Me.pnImpulsion.Name = "pnImpulsion"
        Me.pnImpulsion.Size = New System.Drawing.Size(150, 20)
        Me.spnInicio.Controls.Add(Me.pnImpulsion)
        '
        'btnImpulsion
        '
        Me.btnImpulsion.Location = New System.Drawing.Point(0, 0)
        Me.btnImpulsion.Name = "btnImpulsion"
        Me.btnImpulsion.Size = New System.Drawing.Size(70, 18)
        Me.btnImpulsion.Text = "Z"
        Me.btnImpulsion.Checked = True
        Me.pnImpulsion.Controls.Add(Me.btnImpulsion)
        '
        'btnRetorno
        '
        Me.btnRetorno.Location = New System.Drawing.Point(74, 0)
        Me.btnRetorno.Name = "btnRetorno"
        Me.btnRetorno.Size = New System.Drawing.Size(70, 18)
        Me.btnRetorno.Text = "A"
        Me.pnImpulsion.Controls.Add(Me.btnRetorno)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(600, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 10)
        Me.Label6.Visible = False
        Me.pnVisible.Controls.Add(Me.Label6)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(600, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 10)
        Me.Label7.Visible = False
        Me.pnVisible.Controls.Add(Me.Label7)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(600, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 10)
        Me.Label9.Visible = False
        Me.pnVisible.Controls.Add(Me.Label9)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(600, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(10, 10)
        Me.Label10.Visible = False
        Me.pnVisible.Controls.Add(Me.Label10)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(600, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(10, 10)
        Me.Label15.Visible = False
        Me.pnVisible.Controls.Add(Me.Label15)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(600, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(10, 10)
        Me.Label17.Visible = False
        Me.pnVisible.Controls.Add(Me.Label17)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(600, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(10, 10)
        Me.Label18.Visible = False
        Me.pnVisible.Controls.Add(Me.Label18)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(600, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(10, 10)
        Me.Label20.Visible = False
        Me.pnVisible.Controls.Add(Me.Label20)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(600, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(10, 10)
        Me.Label21.Visible = False
        Me.pnVisible.Controls.Add(Me.Label21)
        '
        'lblFiltro
        '
        Me.lblFiltro.Location = New System.Drawing.Point(8, 8)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Size = New System.Drawing.Size(10, 10)
        Me.lblFiltro.Visible = False
        Me.pnTotal.Controls.Add(Me.lblFiltro)
        Me.ResumeLayout(False)

    
    End Sub

End Class
