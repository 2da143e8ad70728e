Imports System.Drawing.Printing
Imports belvovia.controles
Imports belvovia.reports.Products
Imports belvovia.PIM.API.Models
Partial Class frmFichaREGnew
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsPortapapeles = New System.Windows.Forms.ToolStripButton()
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton()
        Me.tsPIM = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnPrint = New System.Windows.Forms.Panel()
        Me.picBelvovia = New System.Windows.Forms.PictureBox()
        Me.txtTexto = New belvovia.controles.mCaja()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblRS = New System.Windows.Forms.Label()
        Me.txtRS = New System.Windows.Forms.Label()
        Me.pnMax = New belvovia.controles.miPanelTitulo(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblAtenuacion = New System.Windows.Forms.Label()
        Me.Lpa = New System.Windows.Forms.Label()
        Me.rLWAAb = New System.Windows.Forms.Label()
        Me.rLWASt = New System.Windows.Forms.Label()
        Me.r63Ab = New System.Windows.Forms.Label()
        Me.r125Ab = New System.Windows.Forms.Label()
        Me.r250Ab = New System.Windows.Forms.Label()
        Me.r500Ab = New System.Windows.Forms.Label()
        Me.r1000Ab = New System.Windows.Forms.Label()
        Me.r2000Ab = New System.Windows.Forms.Label()
        Me.r4000Ab = New System.Windows.Forms.Label()
        Me.r8000Ab = New System.Windows.Forms.Label()
        Me.rLPAb = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.r63St = New System.Windows.Forms.Label()
        Me.r125St = New System.Windows.Forms.Label()
        Me.r250St = New System.Windows.Forms.Label()
        Me.r500St = New System.Windows.Forms.Label()
        Me.r1000St = New System.Windows.Forms.Label()
        Me.r2000St = New System.Windows.Forms.Label()
        Me.r4000St = New System.Windows.Forms.Label()
        Me.r8000St = New System.Windows.Forms.Label()
        Me.rLPSt = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.pnMin = New belvovia.controles.miPanelTitulo(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblAtenuacionBis = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rLwaAbBis = New System.Windows.Forms.Label()
        Me.rLwaStBis = New System.Windows.Forms.Label()
        Me.r63AbBis = New System.Windows.Forms.Label()
        Me.r125AbBis = New System.Windows.Forms.Label()
        Me.r250AbBis = New System.Windows.Forms.Label()
        Me.r500AbBis = New System.Windows.Forms.Label()
        Me.r1000AbBis = New System.Windows.Forms.Label()
        Me.r2000AbBis = New System.Windows.Forms.Label()
        Me.r4000AbBis = New System.Windows.Forms.Label()
        Me.r8000AbBis = New System.Windows.Forms.Label()
        Me.rLPAbBis = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.r63StBis = New System.Windows.Forms.Label()
        Me.r125StBis = New System.Windows.Forms.Label()
        Me.r250StBis = New System.Windows.Forms.Label()
        Me.r500StBis = New System.Windows.Forms.Label()
        Me.r1000StBis = New System.Windows.Forms.Label()
        Me.r2000StBis = New System.Windows.Forms.Label()
        Me.r4000StBis = New System.Windows.Forms.Label()
        Me.r8000StBis = New System.Windows.Forms.Label()
        Me.rLPStBis = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pnEIK = New System.Windows.Forms.Panel()
        Me.lblEK = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTPmax = New System.Windows.Forms.Label()
        Me.lblTPmin_r = New System.Windows.Forms.Label()
        Me.txtTPmin = New System.Windows.Forms.Label()
        Me.txtCNmin = New System.Windows.Forms.Label()
        Me.lblCNom = New System.Windows.Forms.Label()
        Me.txtCNmax = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtCN12 = New System.Windows.Forms.Label()
        Me.txtEK = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblTPmin_rr = New System.Windows.Forms.Label()
        Me.lblTPmax = New System.Windows.Forms.Label()
        Me.lblTPmin = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVZUmin = New System.Windows.Forms.Label()
        Me.lblVZUmax = New System.Windows.Forms.Label()
        Me.lblIntervalo = New System.Windows.Forms.Label()
        Me.txtVZUmin = New System.Windows.Forms.Label()
        Me.txtVZUMax = New System.Windows.Forms.Label()
        Me.txtVS = New System.Windows.Forms.Label()
        Me.txtVZU = New System.Windows.Forms.Label()
        Me.txtAPT = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.lblVK = New System.Windows.Forms.Label()
        Me.txtVSbis = New System.Windows.Forms.Label()
        Me.lblVZUbis_r = New System.Windows.Forms.Label()
        Me.txtVZUbis = New System.Windows.Forms.Label()
        Me.picProducto = New System.Windows.Forms.PictureBox()
        Me.pnProducto = New System.Windows.Forms.Panel()
        Me.txtDescripcion = New belvovia.controles.BelvoviaTextBox()
        Me.txtProducto = New System.Windows.Forms.TextBox()
        Me.txtDatosCalculo = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.pnPrint.SuspendLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnValores.SuspendLayout()
        Me.pnMax.SuspendLayout()
        Me.pnMin.SuspendLayout()
        Me.pnEIK.SuspendLayout()
        CType(Me.picProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnProducto.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnPrint)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.None
        Me.pnTotal.Location = New System.Drawing.Point(2, 34)
        Me.pnTotal.Size = New System.Drawing.Size(786, 652)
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
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPortapapeles, Me.tsImprimir, Me.tsPIM, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(677, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(98, 31)
        Me.tsMenu.TabIndex = 0
        '
        'tsPortapapeles
        '
        Me.tsPortapapeles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPortapapeles.Image = My.Resources.Resources._24portapapeles
        Me.tsPortapapeles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPortapapeles.Name = "tsPortapapeles"
        Me.tsPortapapeles.Size = New System.Drawing.Size(28, 28)
        Me.tsPortapapeles.ToolTipText = "Borrar"
        '
        'tsImprimir
        '
        Me.tsImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsImprimir.Image = My.Resources.Resources._24imprimir
        Me.tsImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsImprimir.Name = "tsImprimir"
        Me.tsImprimir.Size = New System.Drawing.Size(28, 28)
        Me.tsImprimir.ToolTipText = "Imprimir"
        '
        'tsPIM
        '
        Me.tsPIM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPIM.Image = My.Resources.Resources.PIM24
        Me.tsPIM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPIM.Name = "tsPIM"
        Me.tsPIM.Size = New System.Drawing.Size(28, 28)
        Me.tsPIM.Text = "PIM Text"
        Me.tsPIM.Visible = False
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
        'pnPrint
        '
        Me.pnPrint.BackColor = System.Drawing.Color.White
        Me.pnPrint.Controls.Add(Me.picBelvovia)
        Me.pnPrint.Controls.Add(Me.txtTexto)
        Me.pnPrint.Controls.Add(Me.lblFecha)
        Me.pnPrint.Controls.Add(Me.lblVersion)
        Me.pnPrint.Controls.Add(Me.pnValores)
        Me.pnPrint.Controls.Add(Me.picProducto)
        Me.pnPrint.Controls.Add(Me.pnProducto)
        Me.pnPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnPrint.Location = New System.Drawing.Point(0, 0)
        Me.pnPrint.Name = "pnPrint"
        Me.pnPrint.Size = New System.Drawing.Size(786, 652)
        Me.pnPrint.TabIndex = 187
        '
        'picBelvovia
        '
        Me.picBelvovia.Image = My.Resources.Resources.LogoBelvovia
        Me.picBelvovia.Location = New System.Drawing.Point(578, 148)
        Me.picBelvovia.Name = "picBelvovia"
        Me.picBelvovia.Size = New System.Drawing.Size(200, 55)
        Me.picBelvovia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBelvovia.TabIndex = 188
        Me.picBelvovia.TabStop = False
        '
        'txtTexto
        '
        Me.txtTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTexto.conDecimal = False
        Me.txtTexto.conNegativo = False
        Me.txtTexto.conTexto = True
        Me.txtTexto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto.ForeColor = System.Drawing.Color.Black
        Me.txtTexto.limiteMaximo = 0.0R
        Me.txtTexto.limiteMinimo = 0.0R
        Me.txtTexto.Location = New System.Drawing.Point(578, 398)
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(200, 247)
        Me.txtTexto.TabIndex = 3
        Me.txtTexto.valorExcepcion = 0.0R
        '
        'lblFecha
        '
        Me.lblFecha.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(580, 236)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(190, 14)
        Me.lblFecha.TabIndex = 4
        Me.lblFecha.Text = "lblFecha"
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(580, 215)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(191, 14)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnValores
        '
        Me.pnValores.BackColor = System.Drawing.Color.White
        Me.pnValores.borde = True
        Me.pnValores.colorBelvovia = False
        Me.pnValores.Controls.Add(Me.lblRS)
        Me.pnValores.Controls.Add(Me.txtRS)
        Me.pnValores.Controls.Add(Me.pnMax)
        Me.pnValores.Controls.Add(Me.pnMin)
        Me.pnValores.Controls.Add(Me.pnEIK)
        Me.pnValores.Controls.Add(Me.lblMin)
        Me.pnValores.Controls.Add(Me.lblMax)
        Me.pnValores.Controls.Add(Me.Label3)
        Me.pnValores.Controls.Add(Me.Label2)
        Me.pnValores.Controls.Add(Me.lblVZUmin)
        Me.pnValores.Controls.Add(Me.lblVZUmax)
        Me.pnValores.Controls.Add(Me.lblIntervalo)
        Me.pnValores.Controls.Add(Me.txtVZUmin)
        Me.pnValores.Controls.Add(Me.txtVZUMax)
        Me.pnValores.Controls.Add(Me.txtVS)
        Me.pnValores.Controls.Add(Me.txtVZU)
        Me.pnValores.Controls.Add(Me.txtAPT)
        Me.pnValores.Controls.Add(Me.Label96)
        Me.pnValores.Controls.Add(Me.Label99)
        Me.pnValores.Controls.Add(Me.Label101)
        Me.pnValores.Controls.Add(Me.Label102)
        Me.pnValores.Controls.Add(Me.lblVK)
        Me.pnValores.Controls.Add(Me.txtVSbis)
        Me.pnValores.Controls.Add(Me.lblVZUbis_r)
        Me.pnValores.Controls.Add(Me.txtVZUbis)
        Me.pnValores.donde = belvovia.controles.orientacion.arriba
        Me.pnValores.lin = 14
        Me.pnValores.Location = New System.Drawing.Point(8, 325)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(568, 320)
        Me.pnValores.TabIndex = 185
        Me.pnValores.tamano = belvovia.controles.tamano.pequeno
        Me.pnValores.titulo = ""
        '
        'lblRS
        '
        Me.lblRS.BackColor = System.Drawing.Color.Transparent
        Me.lblRS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRS.Location = New System.Drawing.Point(7, 97)
        Me.lblRS.Name = "lblRS"
        Me.lblRS.Size = New System.Drawing.Size(57, 15)
        Me.lblRS.TabIndex = 609
        Me.lblRS.Tag = "12"
        Me.lblRS.Text = "RS"
        Me.lblRS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRS.Visible = False
        '
        'txtRS
        '
        Me.txtRS.BackColor = System.Drawing.Color.Transparent
        Me.txtRS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtRS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRS.ForeColor = System.Drawing.Color.DimGray
        Me.txtRS.Location = New System.Drawing.Point(122, 97)
        Me.txtRS.Name = "txtRS"
        Me.txtRS.Size = New System.Drawing.Size(51, 15)
        Me.txtRS.TabIndex = 610
        Me.txtRS.Text = "0"
        Me.txtRS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtRS.Visible = False
        '
        'pnMax
        '
        Me.pnMax.BackColor = System.Drawing.Color.Transparent
        Me.pnMax.borde = True
        Me.pnMax.colorBelvovia = True
        Me.pnMax.Controls.Add(Me.Label8)
        Me.pnMax.Controls.Add(Me.Label29)
        Me.pnMax.Controls.Add(Me.Label30)
        Me.pnMax.Controls.Add(Me.lblAtenuacion)
        Me.pnMax.Controls.Add(Me.Lpa)
        Me.pnMax.Controls.Add(Me.rLWAAb)
        Me.pnMax.Controls.Add(Me.rLWASt)
        Me.pnMax.Controls.Add(Me.r63Ab)
        Me.pnMax.Controls.Add(Me.r125Ab)
        Me.pnMax.Controls.Add(Me.r250Ab)
        Me.pnMax.Controls.Add(Me.r500Ab)
        Me.pnMax.Controls.Add(Me.r1000Ab)
        Me.pnMax.Controls.Add(Me.r2000Ab)
        Me.pnMax.Controls.Add(Me.r4000Ab)
        Me.pnMax.Controls.Add(Me.r8000Ab)
        Me.pnMax.Controls.Add(Me.rLPAb)
        Me.pnMax.Controls.Add(Me.Label76)
        Me.pnMax.Controls.Add(Me.Label77)
        Me.pnMax.Controls.Add(Me.Label78)
        Me.pnMax.Controls.Add(Me.Label79)
        Me.pnMax.Controls.Add(Me.Label80)
        Me.pnMax.Controls.Add(Me.Label81)
        Me.pnMax.Controls.Add(Me.Label82)
        Me.pnMax.Controls.Add(Me.Label83)
        Me.pnMax.Controls.Add(Me.Label84)
        Me.pnMax.Controls.Add(Me.Label85)
        Me.pnMax.Controls.Add(Me.r63St)
        Me.pnMax.Controls.Add(Me.r125St)
        Me.pnMax.Controls.Add(Me.r250St)
        Me.pnMax.Controls.Add(Me.r500St)
        Me.pnMax.Controls.Add(Me.r1000St)
        Me.pnMax.Controls.Add(Me.r2000St)
        Me.pnMax.Controls.Add(Me.r4000St)
        Me.pnMax.Controls.Add(Me.r8000St)
        Me.pnMax.Controls.Add(Me.rLPSt)
        Me.pnMax.Controls.Add(Me.Label97)
        Me.pnMax.Controls.Add(Me.Label98)
        Me.pnMax.Controls.Add(Me.Label100)
        Me.pnMax.donde = belvovia.controles.orientacion.centro
        Me.pnMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnMax.Location = New System.Drawing.Point(12, 214)
        Me.pnMax.Name = "pnMax"
        Me.pnMax.Size = New System.Drawing.Size(488, 100)
        Me.pnMax.TabIndex = 608
        Me.pnMax.tamano = belvovia.controles.tamano.mediano
        Me.pnMax.titulo = "+ Max"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(350, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 18)
        Me.Label8.TabIndex = 500
        Me.Label8.Tag = "12"
        Me.Label8.Text = "Lwa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Location = New System.Drawing.Point(436, 37)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 18)
        Me.Label29.TabIndex = 498
        Me.Label29.Tag = "12"
        Me.Label29.Text = "dB(A)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label30.Location = New System.Drawing.Point(99, 54)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 18)
        Me.Label30.TabIndex = 497
        Me.Label30.Tag = "12"
        Me.Label30.Text = "dB"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAtenuacion
        '
        Me.lblAtenuacion.BackColor = System.Drawing.Color.Transparent
        Me.lblAtenuacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtenuacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtenuacion.ForeColor = System.Drawing.Color.DimGray
        Me.lblAtenuacion.Location = New System.Drawing.Point(125, 78)
        Me.lblAtenuacion.Name = "lblAtenuacion"
        Me.lblAtenuacion.Size = New System.Drawing.Size(344, 18)
        Me.lblAtenuacion.TabIndex = 496
        Me.lblAtenuacion.Text = "(Atenuacion segun VDI2081)"
        Me.lblAtenuacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lpa
        '
        Me.Lpa.BackColor = System.Drawing.Color.Transparent
        Me.Lpa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Lpa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lpa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Lpa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lpa.Location = New System.Drawing.Point(393, 19)
        Me.Lpa.Name = "Lpa"
        Me.Lpa.Size = New System.Drawing.Size(37, 18)
        Me.Lpa.TabIndex = 495
        Me.Lpa.Tag = "12"
        Me.Lpa.Text = "Lpa"
        Me.Lpa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLWAAb
        '
        Me.rLWAAb.BackColor = System.Drawing.Color.Transparent
        Me.rLWAAb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLWAAb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLWAAb.ForeColor = System.Drawing.Color.DimGray
        Me.rLWAAb.Location = New System.Drawing.Point(357, 55)
        Me.rLWAAb.Name = "rLWAAb"
        Me.rLWAAb.Size = New System.Drawing.Size(31, 18)
        Me.rLWAAb.TabIndex = 494
        Me.rLWAAb.Text = "0"
        Me.rLWAAb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLWASt
        '
        Me.rLWASt.BackColor = System.Drawing.Color.Transparent
        Me.rLWASt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLWASt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLWASt.ForeColor = System.Drawing.Color.DimGray
        Me.rLWASt.Location = New System.Drawing.Point(357, 38)
        Me.rLWASt.Name = "rLWASt"
        Me.rLWASt.Size = New System.Drawing.Size(31, 18)
        Me.rLWASt.TabIndex = 493
        Me.rLWASt.Text = "0"
        Me.rLWASt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r63Ab
        '
        Me.r63Ab.BackColor = System.Drawing.Color.White
        Me.r63Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63Ab.Location = New System.Drawing.Point(124, 54)
        Me.r63Ab.Name = "r63Ab"
        Me.r63Ab.Size = New System.Drawing.Size(30, 18)
        Me.r63Ab.TabIndex = 477
        Me.r63Ab.Tag = ""
        Me.r63Ab.Text = "0"
        Me.r63Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125Ab
        '
        Me.r125Ab.BackColor = System.Drawing.Color.White
        Me.r125Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125Ab.Location = New System.Drawing.Point(151, 54)
        Me.r125Ab.Name = "r125Ab"
        Me.r125Ab.Size = New System.Drawing.Size(30, 18)
        Me.r125Ab.TabIndex = 475
        Me.r125Ab.Tag = ""
        Me.r125Ab.Text = "0"
        Me.r125Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r250Ab
        '
        Me.r250Ab.BackColor = System.Drawing.Color.White
        Me.r250Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r250Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r250Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r250Ab.Location = New System.Drawing.Point(178, 54)
        Me.r250Ab.Name = "r250Ab"
        Me.r250Ab.Size = New System.Drawing.Size(30, 18)
        Me.r250Ab.TabIndex = 476
        Me.r250Ab.Tag = ""
        Me.r250Ab.Text = "0"
        Me.r250Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r500Ab
        '
        Me.r500Ab.BackColor = System.Drawing.Color.White
        Me.r500Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r500Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r500Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r500Ab.Location = New System.Drawing.Point(205, 54)
        Me.r500Ab.Name = "r500Ab"
        Me.r500Ab.Size = New System.Drawing.Size(30, 18)
        Me.r500Ab.TabIndex = 478
        Me.r500Ab.Tag = ""
        Me.r500Ab.Text = "0"
        Me.r500Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r1000Ab
        '
        Me.r1000Ab.BackColor = System.Drawing.Color.White
        Me.r1000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r1000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r1000Ab.Location = New System.Drawing.Point(232, 54)
        Me.r1000Ab.Name = "r1000Ab"
        Me.r1000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r1000Ab.TabIndex = 479
        Me.r1000Ab.Tag = ""
        Me.r1000Ab.Text = "0"
        Me.r1000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2000Ab
        '
        Me.r2000Ab.BackColor = System.Drawing.Color.White
        Me.r2000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r2000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r2000Ab.Location = New System.Drawing.Point(260, 54)
        Me.r2000Ab.Name = "r2000Ab"
        Me.r2000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r2000Ab.TabIndex = 480
        Me.r2000Ab.Tag = ""
        Me.r2000Ab.Text = "0"
        Me.r2000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r4000Ab
        '
        Me.r4000Ab.BackColor = System.Drawing.Color.White
        Me.r4000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r4000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r4000Ab.Location = New System.Drawing.Point(287, 54)
        Me.r4000Ab.Name = "r4000Ab"
        Me.r4000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r4000Ab.TabIndex = 481
        Me.r4000Ab.Tag = ""
        Me.r4000Ab.Text = "0"
        Me.r4000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r8000Ab
        '
        Me.r8000Ab.BackColor = System.Drawing.Color.White
        Me.r8000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r8000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r8000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r8000Ab.Location = New System.Drawing.Point(314, 54)
        Me.r8000Ab.Name = "r8000Ab"
        Me.r8000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r8000Ab.TabIndex = 482
        Me.r8000Ab.Tag = ""
        Me.r8000Ab.Text = "0"
        Me.r8000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLPAb
        '
        Me.rLPAb.BackColor = System.Drawing.Color.Transparent
        Me.rLPAb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLPAb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLPAb.ForeColor = System.Drawing.Color.DimGray
        Me.rLPAb.Location = New System.Drawing.Point(393, 54)
        Me.rLPAb.Name = "rLPAb"
        Me.rLPAb.Size = New System.Drawing.Size(37, 18)
        Me.rLPAb.TabIndex = 474
        Me.rLPAb.Text = "0"
        Me.rLPAb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label76.Location = New System.Drawing.Point(99, 37)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(21, 18)
        Me.Label76.TabIndex = 472
        Me.Label76.Tag = "12"
        Me.Label76.Text = "dB"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.White
        Me.Label77.Location = New System.Drawing.Point(151, 20)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(30, 18)
        Me.Label77.TabIndex = 465
        Me.Label77.Tag = "12"
        Me.Label77.Text = "125"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.White
        Me.Label78.Location = New System.Drawing.Point(205, 20)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(30, 18)
        Me.Label78.TabIndex = 466
        Me.Label78.Tag = "12"
        Me.Label78.Text = "500"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.White
        Me.Label79.Location = New System.Drawing.Point(178, 20)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(30, 18)
        Me.Label79.TabIndex = 464
        Me.Label79.Tag = "12"
        Me.Label79.Text = "250"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(314, 20)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(30, 18)
        Me.Label80.TabIndex = 470
        Me.Label80.Tag = "12"
        Me.Label80.Text = "8k"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label81.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.White
        Me.Label81.Location = New System.Drawing.Point(287, 20)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(30, 18)
        Me.Label81.TabIndex = 469
        Me.Label81.Tag = "12"
        Me.Label81.Text = "4k"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(260, 20)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(30, 18)
        Me.Label82.TabIndex = 468
        Me.Label82.Tag = "12"
        Me.Label82.Text = "2k"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(232, 20)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(30, 18)
        Me.Label83.TabIndex = 467
        Me.Label83.Tag = "12"
        Me.Label83.Text = "1k"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label84.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label84.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.White
        Me.Label84.Location = New System.Drawing.Point(124, 20)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(30, 18)
        Me.Label84.TabIndex = 463
        Me.Label84.Tag = "12"
        Me.Label84.Text = "63"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label85.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label85.Location = New System.Drawing.Point(99, 20)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(21, 18)
        Me.Label85.TabIndex = 471
        Me.Label85.Tag = ""
        Me.Label85.Text = "Hz"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'r63St
        '
        Me.r63St.BackColor = System.Drawing.Color.White
        Me.r63St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63St.Location = New System.Drawing.Point(124, 37)
        Me.r63St.Name = "r63St"
        Me.r63St.Size = New System.Drawing.Size(30, 18)
        Me.r63St.TabIndex = 457
        Me.r63St.Tag = ""
        Me.r63St.Text = "0"
        Me.r63St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125St
        '
        Me.r125St.BackColor = System.Drawing.Color.White
        Me.r125St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125St.Location = New System.Drawing.Point(151, 37)
        Me.r125St.Name = "r125St"
        Me.r125St.Size = New System.Drawing.Size(30, 18)
        Me.r125St.TabIndex = 455
        Me.r125St.Tag = ""
        Me.r125St.Text = "0"
        Me.r125St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r250St
        '
        Me.r250St.BackColor = System.Drawing.Color.White
        Me.r250St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r250St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r250St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r250St.Location = New System.Drawing.Point(178, 37)
        Me.r250St.Name = "r250St"
        Me.r250St.Size = New System.Drawing.Size(30, 18)
        Me.r250St.TabIndex = 456
        Me.r250St.Tag = ""
        Me.r250St.Text = "0"
        Me.r250St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r500St
        '
        Me.r500St.BackColor = System.Drawing.Color.White
        Me.r500St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r500St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r500St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r500St.Location = New System.Drawing.Point(205, 37)
        Me.r500St.Name = "r500St"
        Me.r500St.Size = New System.Drawing.Size(30, 18)
        Me.r500St.TabIndex = 458
        Me.r500St.Tag = ""
        Me.r500St.Text = "0"
        Me.r500St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r1000St
        '
        Me.r1000St.BackColor = System.Drawing.Color.White
        Me.r1000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r1000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r1000St.Location = New System.Drawing.Point(232, 37)
        Me.r1000St.Name = "r1000St"
        Me.r1000St.Size = New System.Drawing.Size(30, 18)
        Me.r1000St.TabIndex = 459
        Me.r1000St.Tag = ""
        Me.r1000St.Text = "0"
        Me.r1000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2000St
        '
        Me.r2000St.BackColor = System.Drawing.Color.White
        Me.r2000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r2000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r2000St.Location = New System.Drawing.Point(260, 37)
        Me.r2000St.Name = "r2000St"
        Me.r2000St.Size = New System.Drawing.Size(30, 18)
        Me.r2000St.TabIndex = 460
        Me.r2000St.Tag = ""
        Me.r2000St.Text = "0"
        Me.r2000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r4000St
        '
        Me.r4000St.BackColor = System.Drawing.Color.White
        Me.r4000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r4000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r4000St.Location = New System.Drawing.Point(287, 37)
        Me.r4000St.Name = "r4000St"
        Me.r4000St.Size = New System.Drawing.Size(30, 18)
        Me.r4000St.TabIndex = 461
        Me.r4000St.Tag = ""
        Me.r4000St.Text = "0"
        Me.r4000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r8000St
        '
        Me.r8000St.BackColor = System.Drawing.Color.White
        Me.r8000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r8000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r8000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r8000St.Location = New System.Drawing.Point(314, 37)
        Me.r8000St.Name = "r8000St"
        Me.r8000St.Size = New System.Drawing.Size(30, 18)
        Me.r8000St.TabIndex = 462
        Me.r8000St.Tag = ""
        Me.r8000St.Text = "0"
        Me.r8000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLPSt
        '
        Me.rLPSt.BackColor = System.Drawing.Color.Transparent
        Me.rLPSt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLPSt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLPSt.ForeColor = System.Drawing.Color.DimGray
        Me.rLPSt.Location = New System.Drawing.Point(393, 37)
        Me.rLPSt.Name = "rLPSt"
        Me.rLPSt.Size = New System.Drawing.Size(37, 18)
        Me.rLPSt.TabIndex = 416
        Me.rLPSt.Text = "0"
        Me.rLPSt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label97.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label97.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label97.Location = New System.Drawing.Point(35, 54)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(61, 18)
        Me.Label97.TabIndex = 413
        Me.Label97.Tag = "12"
        Me.Label97.Text = "Lw (ab)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label98.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label98.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label98.Location = New System.Drawing.Point(42, 37)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(54, 18)
        Me.Label98.TabIndex = 412
        Me.Label98.Tag = "12"
        Me.Label98.Text = "Lw (st)"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label100.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label100.Location = New System.Drawing.Point(436, 54)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(39, 18)
        Me.Label100.TabIndex = 409
        Me.Label100.Tag = "12"
        Me.Label100.Text = "dB(A)"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnMin
        '
        Me.pnMin.BackColor = System.Drawing.Color.Transparent
        Me.pnMin.borde = True
        Me.pnMin.colorBelvovia = True
        Me.pnMin.Controls.Add(Me.Label7)
        Me.pnMin.Controls.Add(Me.Label1)
        Me.pnMin.Controls.Add(Me.Label5)
        Me.pnMin.Controls.Add(Me.lblAtenuacionBis)
        Me.pnMin.Controls.Add(Me.Label6)
        Me.pnMin.Controls.Add(Me.rLwaAbBis)
        Me.pnMin.Controls.Add(Me.rLwaStBis)
        Me.pnMin.Controls.Add(Me.r63AbBis)
        Me.pnMin.Controls.Add(Me.r125AbBis)
        Me.pnMin.Controls.Add(Me.r250AbBis)
        Me.pnMin.Controls.Add(Me.r500AbBis)
        Me.pnMin.Controls.Add(Me.r1000AbBis)
        Me.pnMin.Controls.Add(Me.r2000AbBis)
        Me.pnMin.Controls.Add(Me.r4000AbBis)
        Me.pnMin.Controls.Add(Me.r8000AbBis)
        Me.pnMin.Controls.Add(Me.rLPAbBis)
        Me.pnMin.Controls.Add(Me.Label10)
        Me.pnMin.Controls.Add(Me.Label11)
        Me.pnMin.Controls.Add(Me.Label12)
        Me.pnMin.Controls.Add(Me.Label13)
        Me.pnMin.Controls.Add(Me.Label14)
        Me.pnMin.Controls.Add(Me.Label15)
        Me.pnMin.Controls.Add(Me.Label16)
        Me.pnMin.Controls.Add(Me.Label17)
        Me.pnMin.Controls.Add(Me.Label18)
        Me.pnMin.Controls.Add(Me.Label19)
        Me.pnMin.Controls.Add(Me.r63StBis)
        Me.pnMin.Controls.Add(Me.r125StBis)
        Me.pnMin.Controls.Add(Me.r250StBis)
        Me.pnMin.Controls.Add(Me.r500StBis)
        Me.pnMin.Controls.Add(Me.r1000StBis)
        Me.pnMin.Controls.Add(Me.r2000StBis)
        Me.pnMin.Controls.Add(Me.r4000StBis)
        Me.pnMin.Controls.Add(Me.r8000StBis)
        Me.pnMin.Controls.Add(Me.rLPStBis)
        Me.pnMin.Controls.Add(Me.Label21)
        Me.pnMin.Controls.Add(Me.Label22)
        Me.pnMin.Controls.Add(Me.Label24)
        Me.pnMin.donde = belvovia.controles.orientacion.centro
        Me.pnMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnMin.Location = New System.Drawing.Point(12, 116)
        Me.pnMin.Name = "pnMin"
        Me.pnMin.Size = New System.Drawing.Size(488, 100)
        Me.pnMin.TabIndex = 607
        Me.pnMin.tamano = belvovia.controles.tamano.mediano
        Me.pnMin.titulo = "- Min"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(350, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 18)
        Me.Label7.TabIndex = 499
        Me.Label7.Tag = "12"
        Me.Label7.Text = "Lwa"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(435, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 18)
        Me.Label1.TabIndex = 498
        Me.Label1.Tag = "12"
        Me.Label1.Text = "dB(A)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.Location = New System.Drawing.Point(99, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 18)
        Me.Label5.TabIndex = 497
        Me.Label5.Tag = "12"
        Me.Label5.Text = "dB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAtenuacionBis
        '
        Me.lblAtenuacionBis.BackColor = System.Drawing.Color.Transparent
        Me.lblAtenuacionBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtenuacionBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtenuacionBis.ForeColor = System.Drawing.Color.DimGray
        Me.lblAtenuacionBis.Location = New System.Drawing.Point(126, 78)
        Me.lblAtenuacionBis.Name = "lblAtenuacionBis"
        Me.lblAtenuacionBis.Size = New System.Drawing.Size(344, 18)
        Me.lblAtenuacionBis.TabIndex = 496
        Me.lblAtenuacionBis.Text = "(Atenuacion segun VDI2081)"
        Me.lblAtenuacionBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(396, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 18)
        Me.Label6.TabIndex = 495
        Me.Label6.Tag = "12"
        Me.Label6.Text = "Lpa"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwaAbBis
        '
        Me.rLwaAbBis.BackColor = System.Drawing.Color.Transparent
        Me.rLwaAbBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLwaAbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaAbBis.ForeColor = System.Drawing.Color.DimGray
        Me.rLwaAbBis.Location = New System.Drawing.Point(350, 52)
        Me.rLwaAbBis.Name = "rLwaAbBis"
        Me.rLwaAbBis.Size = New System.Drawing.Size(38, 18)
        Me.rLwaAbBis.TabIndex = 494
        Me.rLwaAbBis.Text = "0"
        Me.rLwaAbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwaStBis
        '
        Me.rLwaStBis.BackColor = System.Drawing.Color.Transparent
        Me.rLwaStBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLwaStBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaStBis.ForeColor = System.Drawing.Color.DimGray
        Me.rLwaStBis.Location = New System.Drawing.Point(350, 35)
        Me.rLwaStBis.Name = "rLwaStBis"
        Me.rLwaStBis.Size = New System.Drawing.Size(38, 18)
        Me.rLwaStBis.TabIndex = 493
        Me.rLwaStBis.Text = "0"
        Me.rLwaStBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r63AbBis
        '
        Me.r63AbBis.BackColor = System.Drawing.Color.White
        Me.r63AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63AbBis.Location = New System.Drawing.Point(124, 52)
        Me.r63AbBis.Name = "r63AbBis"
        Me.r63AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r63AbBis.TabIndex = 477
        Me.r63AbBis.Tag = ""
        Me.r63AbBis.Text = "0"
        Me.r63AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125AbBis
        '
        Me.r125AbBis.BackColor = System.Drawing.Color.White
        Me.r125AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125AbBis.Location = New System.Drawing.Point(151, 52)
        Me.r125AbBis.Name = "r125AbBis"
        Me.r125AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r125AbBis.TabIndex = 475
        Me.r125AbBis.Tag = ""
        Me.r125AbBis.Text = "0"
        Me.r125AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r250AbBis
        '
        Me.r250AbBis.BackColor = System.Drawing.Color.White
        Me.r250AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r250AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r250AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r250AbBis.Location = New System.Drawing.Point(178, 52)
        Me.r250AbBis.Name = "r250AbBis"
        Me.r250AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r250AbBis.TabIndex = 476
        Me.r250AbBis.Tag = ""
        Me.r250AbBis.Text = "0"
        Me.r250AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r500AbBis
        '
        Me.r500AbBis.BackColor = System.Drawing.Color.White
        Me.r500AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r500AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r500AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r500AbBis.Location = New System.Drawing.Point(205, 52)
        Me.r500AbBis.Name = "r500AbBis"
        Me.r500AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r500AbBis.TabIndex = 478
        Me.r500AbBis.Tag = ""
        Me.r500AbBis.Text = "0"
        Me.r500AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r1000AbBis
        '
        Me.r1000AbBis.BackColor = System.Drawing.Color.White
        Me.r1000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r1000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r1000AbBis.Location = New System.Drawing.Point(232, 52)
        Me.r1000AbBis.Name = "r1000AbBis"
        Me.r1000AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r1000AbBis.TabIndex = 479
        Me.r1000AbBis.Tag = ""
        Me.r1000AbBis.Text = "0"
        Me.r1000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2000AbBis
        '
        Me.r2000AbBis.BackColor = System.Drawing.Color.White
        Me.r2000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r2000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r2000AbBis.Location = New System.Drawing.Point(260, 52)
        Me.r2000AbBis.Name = "r2000AbBis"
        Me.r2000AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r2000AbBis.TabIndex = 480
        Me.r2000AbBis.Tag = ""
        Me.r2000AbBis.Text = "0"
        Me.r2000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r4000AbBis
        '
        Me.r4000AbBis.BackColor = System.Drawing.Color.White
        Me.r4000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r4000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r4000AbBis.Location = New System.Drawing.Point(287, 52)
        Me.r4000AbBis.Name = "r4000AbBis"
        Me.r4000AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r4000AbBis.TabIndex = 481
        Me.r4000AbBis.Tag = ""
        Me.r4000AbBis.Text = "0"
        Me.r4000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r8000AbBis
        '
        Me.r8000AbBis.BackColor = System.Drawing.Color.White
        Me.r8000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r8000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r8000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r8000AbBis.Location = New System.Drawing.Point(314, 52)
        Me.r8000AbBis.Name = "r8000AbBis"
        Me.r8000AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r8000AbBis.TabIndex = 482
        Me.r8000AbBis.Tag = ""
        Me.r8000AbBis.Text = "0"
        Me.r8000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLPAbBis
        '
        Me.rLPAbBis.BackColor = System.Drawing.Color.Transparent
        Me.rLPAbBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLPAbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLPAbBis.ForeColor = System.Drawing.Color.DimGray
        Me.rLPAbBis.Location = New System.Drawing.Point(396, 52)
        Me.rLPAbBis.Name = "rLPAbBis"
        Me.rLPAbBis.Size = New System.Drawing.Size(37, 18)
        Me.rLPAbBis.TabIndex = 474
        Me.rLPAbBis.Text = "0"
        Me.rLPAbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(99, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 18)
        Me.Label10.TabIndex = 472
        Me.Label10.Tag = "12"
        Me.Label10.Text = "dB"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(151, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 18)
        Me.Label11.TabIndex = 465
        Me.Label11.Tag = "12"
        Me.Label11.Text = "125"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(205, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 18)
        Me.Label12.TabIndex = 466
        Me.Label12.Tag = "12"
        Me.Label12.Text = "500"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(178, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 18)
        Me.Label13.TabIndex = 464
        Me.Label13.Tag = "12"
        Me.Label13.Text = "250"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(314, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 18)
        Me.Label14.TabIndex = 470
        Me.Label14.Tag = "12"
        Me.Label14.Text = "8k"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(287, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 18)
        Me.Label15.TabIndex = 469
        Me.Label15.Tag = "12"
        Me.Label15.Text = "4k"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(260, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 18)
        Me.Label16.TabIndex = 468
        Me.Label16.Tag = "12"
        Me.Label16.Text = "2k"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(232, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 18)
        Me.Label17.TabIndex = 467
        Me.Label17.Tag = "12"
        Me.Label17.Text = "1k"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(124, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 18)
        Me.Label18.TabIndex = 463
        Me.Label18.Tag = "12"
        Me.Label18.Text = "63"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label19.Location = New System.Drawing.Point(99, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 18)
        Me.Label19.TabIndex = 471
        Me.Label19.Tag = ""
        Me.Label19.Text = "Hz"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'r63StBis
        '
        Me.r63StBis.BackColor = System.Drawing.Color.White
        Me.r63StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63StBis.Location = New System.Drawing.Point(124, 35)
        Me.r63StBis.Name = "r63StBis"
        Me.r63StBis.Size = New System.Drawing.Size(30, 18)
        Me.r63StBis.TabIndex = 457
        Me.r63StBis.Tag = ""
        Me.r63StBis.Text = "0"
        Me.r63StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125StBis
        '
        Me.r125StBis.BackColor = System.Drawing.Color.White
        Me.r125StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125StBis.Location = New System.Drawing.Point(151, 35)
        Me.r125StBis.Name = "r125StBis"
        Me.r125StBis.Size = New System.Drawing.Size(30, 18)
        Me.r125StBis.TabIndex = 455
        Me.r125StBis.Tag = ""
        Me.r125StBis.Text = "0"
        Me.r125StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r250StBis
        '
        Me.r250StBis.BackColor = System.Drawing.Color.White
        Me.r250StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r250StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r250StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r250StBis.Location = New System.Drawing.Point(178, 35)
        Me.r250StBis.Name = "r250StBis"
        Me.r250StBis.Size = New System.Drawing.Size(30, 18)
        Me.r250StBis.TabIndex = 456
        Me.r250StBis.Tag = ""
        Me.r250StBis.Text = "0"
        Me.r250StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r500StBis
        '
        Me.r500StBis.BackColor = System.Drawing.Color.White
        Me.r500StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r500StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r500StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r500StBis.Location = New System.Drawing.Point(205, 35)
        Me.r500StBis.Name = "r500StBis"
        Me.r500StBis.Size = New System.Drawing.Size(30, 18)
        Me.r500StBis.TabIndex = 458
        Me.r500StBis.Tag = ""
        Me.r500StBis.Text = "0"
        Me.r500StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r1000StBis
        '
        Me.r1000StBis.BackColor = System.Drawing.Color.White
        Me.r1000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r1000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r1000StBis.Location = New System.Drawing.Point(232, 35)
        Me.r1000StBis.Name = "r1000StBis"
        Me.r1000StBis.Size = New System.Drawing.Size(30, 18)
        Me.r1000StBis.TabIndex = 459
        Me.r1000StBis.Tag = ""
        Me.r1000StBis.Text = "0"
        Me.r1000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2000StBis
        '
        Me.r2000StBis.BackColor = System.Drawing.Color.White
        Me.r2000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r2000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r2000StBis.Location = New System.Drawing.Point(260, 35)
        Me.r2000StBis.Name = "r2000StBis"
        Me.r2000StBis.Size = New System.Drawing.Size(30, 18)
        Me.r2000StBis.TabIndex = 460
        Me.r2000StBis.Tag = ""
        Me.r2000StBis.Text = "0"
        Me.r2000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r4000StBis
        '
        Me.r4000StBis.BackColor = System.Drawing.Color.White
        Me.r4000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r4000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r4000StBis.Location = New System.Drawing.Point(287, 35)
        Me.r4000StBis.Name = "r4000StBis"
        Me.r4000StBis.Size = New System.Drawing.Size(30, 18)
        Me.r4000StBis.TabIndex = 461
        Me.r4000StBis.Tag = ""
        Me.r4000StBis.Text = "0"
        Me.r4000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r8000StBis
        '
        Me.r8000StBis.BackColor = System.Drawing.Color.White
        Me.r8000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r8000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r8000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r8000StBis.Location = New System.Drawing.Point(314, 35)
        Me.r8000StBis.Name = "r8000StBis"
        Me.r8000StBis.Size = New System.Drawing.Size(30, 18)
        Me.r8000StBis.TabIndex = 462
        Me.r8000StBis.Tag = ""
        Me.r8000StBis.Text = "0"
        Me.r8000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLPStBis
        '
        Me.rLPStBis.BackColor = System.Drawing.Color.Transparent
        Me.rLPStBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLPStBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLPStBis.ForeColor = System.Drawing.Color.DimGray
        Me.rLPStBis.Location = New System.Drawing.Point(396, 35)
        Me.rLPStBis.Name = "rLPStBis"
        Me.rLPStBis.Size = New System.Drawing.Size(37, 18)
        Me.rLPStBis.TabIndex = 416
        Me.rLPStBis.Text = "0"
        Me.rLPStBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Location = New System.Drawing.Point(35, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(61, 18)
        Me.Label21.TabIndex = 413
        Me.Label21.Tag = "12"
        Me.Label21.Text = "Lw (ab)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Location = New System.Drawing.Point(42, 35)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(54, 18)
        Me.Label22.TabIndex = 412
        Me.Label22.Tag = "12"
        Me.Label22.Text = "Lw (st)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Location = New System.Drawing.Point(435, 52)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 18)
        Me.Label24.TabIndex = 409
        Me.Label24.Tag = "12"
        Me.Label24.Text = "dB(A)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnEIK
        '
        Me.pnEIK.BackColor = System.Drawing.Color.Transparent
        Me.pnEIK.Controls.Add(Me.lblEK)
        Me.pnEIK.Controls.Add(Me.Label4)
        Me.pnEIK.Controls.Add(Me.txtTPmax)
        Me.pnEIK.Controls.Add(Me.lblTPmin_r)
        Me.pnEIK.Controls.Add(Me.txtTPmin)
        Me.pnEIK.Controls.Add(Me.txtCNmin)
        Me.pnEIK.Controls.Add(Me.lblCNom)
        Me.pnEIK.Controls.Add(Me.txtCNmax)
        Me.pnEIK.Controls.Add(Me.Label35)
        Me.pnEIK.Controls.Add(Me.Label33)
        Me.pnEIK.Controls.Add(Me.txtCN12)
        Me.pnEIK.Controls.Add(Me.txtEK)
        Me.pnEIK.Controls.Add(Me.Label31)
        Me.pnEIK.Controls.Add(Me.lblTPmin_rr)
        Me.pnEIK.Controls.Add(Me.lblTPmax)
        Me.pnEIK.Controls.Add(Me.lblTPmin)
        Me.pnEIK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnEIK.Location = New System.Drawing.Point(374, 4)
        Me.pnEIK.Name = "pnEIK"
        Me.pnEIK.Size = New System.Drawing.Size(189, 93)
        Me.pnEIK.TabIndex = 606
        Me.pnEIK.Visible = False
        '
        'lblEK
        '
        Me.lblEK.BackColor = System.Drawing.Color.Transparent
        Me.lblEK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEK.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblEK.Location = New System.Drawing.Point(3, 1)
        Me.lblEK.Name = "lblEK"
        Me.lblEK.Size = New System.Drawing.Size(31, 14)
        Me.lblEK.TabIndex = 537
        Me.lblEK.Tag = "12"
        Me.lblEK.Text = "EK"
        Me.lblEK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(105, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 14)
        Me.Label4.TabIndex = 552
        Me.Label4.Tag = "12"
        Me.Label4.Text = "m³/h"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTPmax
        '
        Me.txtTPmax.BackColor = System.Drawing.Color.Transparent
        Me.txtTPmax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtTPmax.Location = New System.Drawing.Point(141, 72)
        Me.txtTPmax.Name = "txtTPmax"
        Me.txtTPmax.Size = New System.Drawing.Size(28, 14)
        Me.txtTPmax.TabIndex = 535
        Me.txtTPmax.Tag = ""
        Me.txtTPmax.Text = "0"
        Me.txtTPmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTPmin_r
        '
        Me.lblTPmin_r.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmin_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmin_r.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin_r.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblTPmin_r.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTPmin_r.Location = New System.Drawing.Point(105, 49)
        Me.lblTPmin_r.Name = "lblTPmin_r"
        Me.lblTPmin_r.Size = New System.Drawing.Size(40, 14)
        Me.lblTPmin_r.TabIndex = 551
        Me.lblTPmin_r.Tag = "12"
        Me.lblTPmin_r.Text = "m³/h"
        Me.lblTPmin_r.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTPmin
        '
        Me.txtTPmin.BackColor = System.Drawing.Color.Transparent
        Me.txtTPmin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtTPmin.Location = New System.Drawing.Point(141, 49)
        Me.txtTPmin.Name = "txtTPmin"
        Me.txtTPmin.Size = New System.Drawing.Size(28, 14)
        Me.txtTPmin.TabIndex = 534
        Me.txtTPmin.Tag = ""
        Me.txtTPmin.Text = "0"
        Me.txtTPmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCNmin
        '
        Me.txtCNmin.BackColor = System.Drawing.Color.Transparent
        Me.txtCNmin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtCNmin.Location = New System.Drawing.Point(55, 49)
        Me.txtCNmin.Name = "txtCNmin"
        Me.txtCNmin.Size = New System.Drawing.Size(48, 14)
        Me.txtCNmin.TabIndex = 550
        Me.txtCNmin.Tag = ""
        Me.txtCNmin.Text = "0"
        Me.txtCNmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCNom
        '
        Me.lblCNom.BackColor = System.Drawing.Color.Transparent
        Me.lblCNom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCNom.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCNom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCNom.Location = New System.Drawing.Point(5, 24)
        Me.lblCNom.Name = "lblCNom"
        Me.lblCNom.Size = New System.Drawing.Size(50, 14)
        Me.lblCNom.TabIndex = 530
        Me.lblCNom.Tag = "12"
        Me.lblCNom.Text = "Vnenn"
        Me.lblCNom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCNmax
        '
        Me.txtCNmax.BackColor = System.Drawing.Color.Transparent
        Me.txtCNmax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtCNmax.Location = New System.Drawing.Point(55, 72)
        Me.txtCNmax.Name = "txtCNmax"
        Me.txtCNmax.Size = New System.Drawing.Size(48, 14)
        Me.txtCNmax.TabIndex = 549
        Me.txtCNmax.Tag = ""
        Me.txtCNmax.Text = "0"
        Me.txtCNmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label35.Location = New System.Drawing.Point(105, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(40, 14)
        Me.Label35.TabIndex = 536
        Me.Label35.Tag = "12"
        Me.Label35.Text = "m³/h"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label33.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Location = New System.Drawing.Point(58, 1)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(39, 14)
        Me.Label33.TabIndex = 539
        Me.Label33.Tag = "12"
        Me.Label33.Text = "m/s"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCN12
        '
        Me.txtCN12.BackColor = System.Drawing.Color.Transparent
        Me.txtCN12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCN12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtCN12.Location = New System.Drawing.Point(55, 24)
        Me.txtCN12.Name = "txtCN12"
        Me.txtCN12.Size = New System.Drawing.Size(48, 14)
        Me.txtCN12.TabIndex = 533
        Me.txtCN12.Tag = ""
        Me.txtCN12.Text = "0"
        Me.txtCN12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEK
        '
        Me.txtEK.BackColor = System.Drawing.Color.Transparent
        Me.txtEK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtEK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtEK.Location = New System.Drawing.Point(31, 1)
        Me.txtEK.Name = "txtEK"
        Me.txtEK.Size = New System.Drawing.Size(26, 14)
        Me.txtEK.TabIndex = 538
        Me.txtEK.Tag = "12"
        Me.txtEK.Text = "12"
        Me.txtEK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label31.Location = New System.Drawing.Point(167, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(16, 14)
        Me.Label31.TabIndex = 541
        Me.Label31.Tag = "12"
        Me.Label31.Text = "%"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTPmin_rr
        '
        Me.lblTPmin_rr.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmin_rr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmin_rr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin_rr.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblTPmin_rr.Location = New System.Drawing.Point(167, 49)
        Me.lblTPmin_rr.Name = "lblTPmin_rr"
        Me.lblTPmin_rr.Size = New System.Drawing.Size(16, 14)
        Me.lblTPmin_rr.TabIndex = 540
        Me.lblTPmin_rr.Tag = "12"
        Me.lblTPmin_rr.Text = "%"
        Me.lblTPmin_rr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTPmax
        '
        Me.lblTPmax.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTPmax.Location = New System.Drawing.Point(5, 72)
        Me.lblTPmax.Name = "lblTPmax"
        Me.lblTPmax.Size = New System.Drawing.Size(50, 14)
        Me.lblTPmax.TabIndex = 532
        Me.lblTPmax.Tag = "12"
        Me.lblTPmax.Text = "Vmax"
        Me.lblTPmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTPmin
        '
        Me.lblTPmin.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTPmin.Location = New System.Drawing.Point(5, 49)
        Me.lblTPmin.Name = "lblTPmin"
        Me.lblTPmin.Size = New System.Drawing.Size(50, 14)
        Me.lblTPmin.TabIndex = 531
        Me.lblTPmin.Tag = "12"
        Me.lblTPmin.Text = "Vmin"
        Me.lblTPmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.Transparent
        Me.lblMin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMin.Location = New System.Drawing.Point(85, 5)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(43, 14)
        Me.lblMin.TabIndex = 603
        Me.lblMin.Tag = "12"
        Me.lblMin.Text = "-Min"
        Me.lblMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMax
        '
        Me.lblMax.BackColor = System.Drawing.Color.Transparent
        Me.lblMax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMax.Location = New System.Drawing.Point(127, 5)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(43, 14)
        Me.lblMax.TabIndex = 602
        Me.lblMax.Tag = "12"
        Me.lblMax.Text = "+Max"
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(314, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 14)
        Me.Label3.TabIndex = 601
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m³/h"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(314, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 14)
        Me.Label2.TabIndex = 600
        Me.Label2.Tag = "12"
        Me.Label2.Text = "m³/h"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVZUmin
        '
        Me.lblVZUmin.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUmin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVZUmin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmin.Location = New System.Drawing.Point(224, 28)
        Me.lblVZUmin.Name = "lblVZUmin"
        Me.lblVZUmin.Size = New System.Drawing.Size(45, 14)
        Me.lblVZUmin.TabIndex = 598
        Me.lblVZUmin.Tag = "12"
        Me.lblVZUmin.Text = "Min."
        Me.lblVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVZUmax
        '
        Me.lblVZUmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUmax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVZUmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmax.Location = New System.Drawing.Point(224, 53)
        Me.lblVZUmax.Name = "lblVZUmax"
        Me.lblVZUmax.Size = New System.Drawing.Size(45, 14)
        Me.lblVZUmax.TabIndex = 597
        Me.lblVZUmax.Tag = "12"
        Me.lblVZUmax.Text = "Max."
        Me.lblVZUmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIntervalo
        '
        Me.lblIntervalo.BackColor = System.Drawing.Color.Transparent
        Me.lblIntervalo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblIntervalo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntervalo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblIntervalo.Location = New System.Drawing.Point(205, 5)
        Me.lblIntervalo.Name = "lblIntervalo"
        Me.lblIntervalo.Size = New System.Drawing.Size(166, 14)
        Me.lblIntervalo.TabIndex = 599
        Me.lblIntervalo.Tag = "12"
        Me.lblIntervalo.Text = "Intervalo"
        Me.lblIntervalo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVZUmin
        '
        Me.txtVZUmin.BackColor = System.Drawing.Color.Transparent
        Me.txtVZUmin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUmin.ForeColor = System.Drawing.Color.DimGray
        Me.txtVZUmin.Location = New System.Drawing.Point(262, 28)
        Me.txtVZUmin.Name = "txtVZUmin"
        Me.txtVZUmin.Size = New System.Drawing.Size(52, 14)
        Me.txtVZUmin.TabIndex = 596
        Me.txtVZUmin.Tag = ""
        Me.txtVZUmin.Text = "99.999"
        Me.txtVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZUMax
        '
        Me.txtVZUMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVZUMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtVZUMax.Location = New System.Drawing.Point(262, 53)
        Me.txtVZUMax.Name = "txtVZUMax"
        Me.txtVZUMax.Size = New System.Drawing.Size(52, 14)
        Me.txtVZUMax.TabIndex = 595
        Me.txtVZUMax.Tag = ""
        Me.txtVZUMax.Text = "99.999"
        Me.txtVZUMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVS
        '
        Me.txtVS.BackColor = System.Drawing.Color.Transparent
        Me.txtVS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVS.ForeColor = System.Drawing.Color.DimGray
        Me.txtVS.Location = New System.Drawing.Point(122, 52)
        Me.txtVS.Name = "txtVS"
        Me.txtVS.Size = New System.Drawing.Size(51, 15)
        Me.txtVS.TabIndex = 547
        Me.txtVS.Text = "0"
        Me.txtVS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZU
        '
        Me.txtVZU.BackColor = System.Drawing.Color.Transparent
        Me.txtVZU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVZU.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU.ForeColor = System.Drawing.Color.DimGray
        Me.txtVZU.Location = New System.Drawing.Point(122, 27)
        Me.txtVZU.Name = "txtVZU"
        Me.txtVZU.Size = New System.Drawing.Size(51, 15)
        Me.txtVZU.TabIndex = 545
        Me.txtVZU.Text = "0"
        Me.txtVZU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPT
        '
        Me.txtAPT.BackColor = System.Drawing.Color.Transparent
        Me.txtAPT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPT.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT.ForeColor = System.Drawing.Color.DimGray
        Me.txtAPT.Location = New System.Drawing.Point(122, 74)
        Me.txtAPT.Name = "txtAPT"
        Me.txtAPT.Size = New System.Drawing.Size(51, 15)
        Me.txtAPT.TabIndex = 504
        Me.txtAPT.Text = "0"
        Me.txtAPT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label96.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label96.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label96.Location = New System.Drawing.Point(7, 74)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(57, 15)
        Me.Label96.TabIndex = 503
        Me.Label96.Tag = "12"
        Me.Label96.Text = "Δpt"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label99.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label99.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label99.Location = New System.Drawing.Point(184, 74)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(40, 15)
        Me.Label99.TabIndex = 500
        Me.Label99.Tag = "12"
        Me.Label99.Text = "Pa"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label101.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label101.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label101.Location = New System.Drawing.Point(184, 52)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(40, 15)
        Me.Label101.TabIndex = 498
        Me.Label101.Tag = "12"
        Me.Label101.Text = "m/s"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label102.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label102.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label102.Location = New System.Drawing.Point(184, 27)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(40, 15)
        Me.Label102.TabIndex = 497
        Me.Label102.Tag = "12"
        Me.Label102.Text = "m³/h"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVK
        '
        Me.lblVK.BackColor = System.Drawing.Color.Transparent
        Me.lblVK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVK.Location = New System.Drawing.Point(7, 52)
        Me.lblVK.Name = "lblVK"
        Me.lblVK.Size = New System.Drawing.Size(57, 15)
        Me.lblVK.TabIndex = 495
        Me.lblVK.Tag = "12"
        Me.lblVK.Text = "vk"
        Me.lblVK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVSbis
        '
        Me.txtVSbis.BackColor = System.Drawing.Color.Transparent
        Me.txtVSbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVSbis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVSbis.ForeColor = System.Drawing.Color.DimGray
        Me.txtVSbis.Location = New System.Drawing.Point(68, 52)
        Me.txtVSbis.Name = "txtVSbis"
        Me.txtVSbis.Size = New System.Drawing.Size(51, 15)
        Me.txtVSbis.TabIndex = 496
        Me.txtVSbis.Text = "0"
        Me.txtVSbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVZUbis_r
        '
        Me.lblVZUbis_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUbis_r.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUbis_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVZUbis_r.Location = New System.Drawing.Point(7, 27)
        Me.lblVZUbis_r.Name = "lblVZUbis_r"
        Me.lblVZUbis_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVZUbis_r.TabIndex = 493
        Me.lblVZUbis_r.Tag = "12"
        Me.lblVZUbis_r.Text = "Vzu"
        Me.lblVZUbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZUbis
        '
        Me.txtVZUbis.BackColor = System.Drawing.Color.Transparent
        Me.txtVZUbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVZUbis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUbis.ForeColor = System.Drawing.Color.DimGray
        Me.txtVZUbis.Location = New System.Drawing.Point(68, 27)
        Me.txtVZUbis.Name = "txtVZUbis"
        Me.txtVZUbis.Size = New System.Drawing.Size(51, 15)
        Me.txtVZUbis.TabIndex = 494
        Me.txtVZUbis.Text = "0"
        Me.txtVZUbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picProducto
        '
        Me.picProducto.Location = New System.Drawing.Point(578, 4)
        Me.picProducto.Name = "picProducto"
        Me.picProducto.Size = New System.Drawing.Size(200, 140)
        Me.picProducto.TabIndex = 184
        Me.picProducto.TabStop = False
        '
        'pnProducto
        '
        Me.pnProducto.Controls.Add(Me.txtDatosCalculo)
        Me.pnProducto.Controls.Add(Me.txtDescripcion)
        Me.pnProducto.Controls.Add(Me.txtProducto)
        Me.pnProducto.Location = New System.Drawing.Point(8, 4)
        Me.pnProducto.Name = "pnProducto"
        Me.pnProducto.Size = New System.Drawing.Size(568, 320)
        Me.pnProducto.TabIndex = 183
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.Color.White
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescripcion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.ForeColor = System.Drawing.Color.DimGray
        Me.txtDescripcion.Location = New System.Drawing.Point(6, 32)
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.ReadOnly = True
        Me.txtDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescripcion.Size = New System.Drawing.Size(556, 256)
        Me.txtDescripcion.TabIndex = 209
        Me.txtDescripcion.Text = "Descripcion"
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(6, 4)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(556, 23)
        Me.txtProducto.TabIndex = 208
        Me.txtProducto.Tag = "12"
        Me.txtProducto.Text = "Modelo"
        '
        'txtDatosCalculo
        '
        Me.txtDatosCalculo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatosCalculo.ForeColor = System.Drawing.Color.DimGray
        Me.txtDatosCalculo.Location = New System.Drawing.Point(3, 285)
        Me.txtDatosCalculo.Name = "txtDatosCalculo"
        Me.txtDatosCalculo.Size = New System.Drawing.Size(562, 33)
        Me.txtDatosCalculo.TabIndex = 210
        Me.txtDatosCalculo.Text = "Datos calculo"
        Me.txtDatosCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmFichaREGnew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(784, 686)
        Me.MaximumSize = New System.Drawing.Size(800, 750)
        Me.Name = "frmFichaREGnew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.pnPrint.ResumeLayout(False)
        Me.pnPrint.PerformLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnValores.ResumeLayout(False)
        Me.pnMax.ResumeLayout(False)
        Me.pnMin.ResumeLayout(False)
        Me.pnEIK.ResumeLayout(False)
        CType(Me.picProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnProducto.ResumeLayout(False)
        Me.pnProducto.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
