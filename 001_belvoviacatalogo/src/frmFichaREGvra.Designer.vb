Partial Class frmFichaREGvra
    Inherits controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsPortapapeles = New System.Windows.Forms.ToolStripButton()
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnPrint = New System.Windows.Forms.Panel()
        Me.picBelvovia = New System.Windows.Forms.PictureBox()
        Me.txtTexto = New belvovia.controles.mCaja()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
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
        Me.pnMax = New belvovia.controles.miPanelTitulo(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtLWAst = New System.Windows.Forms.Label()
        Me.txt8000st = New System.Windows.Forms.Label()
        Me.txt4000st = New System.Windows.Forms.Label()
        Me.txt2000st = New System.Windows.Forms.Label()
        Me.txt1000st = New System.Windows.Forms.Label()
        Me.txt500st = New System.Windows.Forms.Label()
        Me.txt250st = New System.Windows.Forms.Label()
        Me.txt125st = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt63st = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt63ab = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txt125ab = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txt250ab = New System.Windows.Forms.Label()
        Me.txtLWAab = New System.Windows.Forms.Label()
        Me.txt500ab = New System.Windows.Forms.Label()
        Me.txt8000ab = New System.Windows.Forms.Label()
        Me.txt1000ab = New System.Windows.Forms.Label()
        Me.txt4000ab = New System.Windows.Forms.Label()
        Me.txt2000ab = New System.Windows.Forms.Label()
        Me.pnMIn = New belvovia.controles.miPanelTitulo(Me.components)
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.txtLWAstbis = New System.Windows.Forms.Label()
        Me.txt8000st_bis = New System.Windows.Forms.Label()
        Me.txt4000st_bis = New System.Windows.Forms.Label()
        Me.txt2000st_bis = New System.Windows.Forms.Label()
        Me.txt1000st_bis = New System.Windows.Forms.Label()
        Me.txt500st_bis = New System.Windows.Forms.Label()
        Me.txt250st_bis = New System.Windows.Forms.Label()
        Me.txt125st_bis = New System.Windows.Forms.Label()
        Me.txt63st_bis = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtLWAabbis = New System.Windows.Forms.Label()
        Me.txt8000ab_bis = New System.Windows.Forms.Label()
        Me.txt4000ab_bis = New System.Windows.Forms.Label()
        Me.txt2000ab_bis = New System.Windows.Forms.Label()
        Me.txt1000ab_bis = New System.Windows.Forms.Label()
        Me.txt500ab_bis = New System.Windows.Forms.Label()
        Me.txt250ab_bis = New System.Windows.Forms.Label()
        Me.txt125ab_bis = New System.Windows.Forms.Label()
        Me.txt63ab_bis = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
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
        Me.lblVSbis_r = New System.Windows.Forms.Label()
        Me.txtVSbis = New System.Windows.Forms.Label()
        Me.lblVZUbis_r = New System.Windows.Forms.Label()
        Me.txtVZUbis = New System.Windows.Forms.Label()
        Me.picProducto = New System.Windows.Forms.PictureBox()
        Me.pnProducto = New System.Windows.Forms.Panel()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtProducto = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.pnPrint.SuspendLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnValores.SuspendLayout()
        Me.pnEIK.SuspendLayout()
        Me.pnMax.SuspendLayout()
        Me.pnMIn.SuspendLayout()
        CType(Me.picProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnProducto.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnPrint)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.None
        Me.pnTotal.Location = New System.Drawing.Point(4, 37)
        Me.pnTotal.Size = New System.Drawing.Size(786, 509)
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
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPortapapeles, Me.tsImprimir, Me.s4, Me.tsSalir})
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
        Me.pnPrint.Size = New System.Drawing.Size(786, 509)
        Me.pnPrint.TabIndex = 187
        '
        'picBelvovia
        '
        Me.picBelvovia.Image = My.Resources.Resources.LogoBelvovia
        Me.picBelvovia.Location = New System.Drawing.Point(580, 155)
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
        Me.txtTexto.Location = New System.Drawing.Point(580, 286)
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(200, 214)
        Me.txtTexto.TabIndex = 3
        Me.txtTexto.valorExcepcion = 0.0R
        '
        'lblFecha
        '
        Me.lblFecha.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(580, 261)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(190, 14)
        Me.lblFecha.TabIndex = 4
        Me.lblFecha.Text = "lblFecha"
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(580, 233)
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
        Me.pnValores.Controls.Add(Me.pnEIK)
        Me.pnValores.Controls.Add(Me.pnMax)
        Me.pnValores.Controls.Add(Me.pnMIn)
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
        Me.pnValores.Controls.Add(Me.lblVSbis_r)
        Me.pnValores.Controls.Add(Me.txtVSbis)
        Me.pnValores.Controls.Add(Me.lblVZUbis_r)
        Me.pnValores.Controls.Add(Me.txtVZUbis)
        Me.pnValores.donde = CType(0, belvovia.controles.orientacion)
        Me.pnValores.lin = CType(14, Short)
        Me.pnValores.Location = New System.Drawing.Point(8, 174)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(568, 325)
        Me.pnValores.TabIndex = 185
        Me.pnValores.tamano = CType(0, belvovia.controles.tamano)
        Me.pnValores.titulo = ""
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
        'pnMax
        '
        Me.pnMax.BackColor = System.Drawing.Color.Transparent
        Me.pnMax.borde = True
        Me.pnMax.colorBelvovia = True
        Me.pnMax.Controls.Add(Me.Label16)
        Me.pnMax.Controls.Add(Me.Label7)
        Me.pnMax.Controls.Add(Me.Label15)
        Me.pnMax.Controls.Add(Me.txtLWAst)
        Me.pnMax.Controls.Add(Me.txt8000st)
        Me.pnMax.Controls.Add(Me.txt4000st)
        Me.pnMax.Controls.Add(Me.txt2000st)
        Me.pnMax.Controls.Add(Me.txt1000st)
        Me.pnMax.Controls.Add(Me.txt500st)
        Me.pnMax.Controls.Add(Me.txt250st)
        Me.pnMax.Controls.Add(Me.txt125st)
        Me.pnMax.Controls.Add(Me.Label5)
        Me.pnMax.Controls.Add(Me.txt63st)
        Me.pnMax.Controls.Add(Me.Label19)
        Me.pnMax.Controls.Add(Me.Label40)
        Me.pnMax.Controls.Add(Me.Label20)
        Me.pnMax.Controls.Add(Me.Label37)
        Me.pnMax.Controls.Add(Me.Label22)
        Me.pnMax.Controls.Add(Me.Label18)
        Me.pnMax.Controls.Add(Me.Label23)
        Me.pnMax.Controls.Add(Me.Label17)
        Me.pnMax.Controls.Add(Me.Label24)
        Me.pnMax.Controls.Add(Me.Label12)
        Me.pnMax.Controls.Add(Me.Label26)
        Me.pnMax.Controls.Add(Me.Label9)
        Me.pnMax.Controls.Add(Me.Label27)
        Me.pnMax.Controls.Add(Me.Label29)
        Me.pnMax.Controls.Add(Me.Label28)
        Me.pnMax.Controls.Add(Me.Label25)
        Me.pnMax.Controls.Add(Me.Label36)
        Me.pnMax.Controls.Add(Me.Label21)
        Me.pnMax.Controls.Add(Me.txt63ab)
        Me.pnMax.Controls.Add(Me.Label41)
        Me.pnMax.Controls.Add(Me.txt125ab)
        Me.pnMax.Controls.Add(Me.Label49)
        Me.pnMax.Controls.Add(Me.txt250ab)
        Me.pnMax.Controls.Add(Me.txtLWAab)
        Me.pnMax.Controls.Add(Me.txt500ab)
        Me.pnMax.Controls.Add(Me.txt8000ab)
        Me.pnMax.Controls.Add(Me.txt1000ab)
        Me.pnMax.Controls.Add(Me.txt4000ab)
        Me.pnMax.Controls.Add(Me.txt2000ab)
        Me.pnMax.donde = CType(1, belvovia.controles.orientacion)
        Me.pnMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnMax.Location = New System.Drawing.Point(12, 215)
        Me.pnMax.Name = "pnMax"
        Me.pnMax.Size = New System.Drawing.Size(417, 103)
        Me.pnMax.TabIndex = 605
        Me.pnMax.tamano = CType(2, belvovia.controles.tamano)
        Me.pnMax.titulo = "+Max "
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(37, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 15)
        Me.Label16.TabIndex = 552
        Me.Label16.Tag = "12"
        Me.Label16.Text = "Lwa (st)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(372, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 18)
        Me.Label7.TabIndex = 550
        Me.Label7.Tag = "12"
        Me.Label7.Text = "dB(A)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(37, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 15)
        Me.Label15.TabIndex = 553
        Me.Label15.Tag = "12"
        Me.Label15.Text = "Lwa (ab)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAst
        '
        Me.txtLWAst.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAst.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAst.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAst.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAst.Location = New System.Drawing.Point(375, 37)
        Me.txtLWAst.Name = "txtLWAst"
        Me.txtLWAst.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAst.TabIndex = 556
        Me.txtLWAst.Text = "0"
        Me.txtLWAst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000st
        '
        Me.txt8000st.BackColor = System.Drawing.Color.White
        Me.txt8000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000st.Location = New System.Drawing.Point(338, 38)
        Me.txt8000st.Name = "txt8000st"
        Me.txt8000st.Size = New System.Drawing.Size(30, 15)
        Me.txt8000st.TabIndex = 564
        Me.txt8000st.Tag = ""
        Me.txt8000st.Text = "0"
        Me.txt8000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000st
        '
        Me.txt4000st.BackColor = System.Drawing.Color.White
        Me.txt4000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000st.Location = New System.Drawing.Point(309, 38)
        Me.txt4000st.Name = "txt4000st"
        Me.txt4000st.Size = New System.Drawing.Size(30, 15)
        Me.txt4000st.TabIndex = 563
        Me.txt4000st.Tag = ""
        Me.txt4000st.Text = "0"
        Me.txt4000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000st
        '
        Me.txt2000st.BackColor = System.Drawing.Color.White
        Me.txt2000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000st.Location = New System.Drawing.Point(283, 38)
        Me.txt2000st.Name = "txt2000st"
        Me.txt2000st.Size = New System.Drawing.Size(30, 15)
        Me.txt2000st.TabIndex = 562
        Me.txt2000st.Tag = ""
        Me.txt2000st.Text = "0"
        Me.txt2000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000st
        '
        Me.txt1000st.BackColor = System.Drawing.Color.White
        Me.txt1000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000st.Location = New System.Drawing.Point(254, 38)
        Me.txt1000st.Name = "txt1000st"
        Me.txt1000st.Size = New System.Drawing.Size(30, 15)
        Me.txt1000st.TabIndex = 561
        Me.txt1000st.Tag = ""
        Me.txt1000st.Text = "0"
        Me.txt1000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500st
        '
        Me.txt500st.BackColor = System.Drawing.Color.White
        Me.txt500st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500st.Location = New System.Drawing.Point(225, 38)
        Me.txt500st.Name = "txt500st"
        Me.txt500st.Size = New System.Drawing.Size(30, 15)
        Me.txt500st.TabIndex = 560
        Me.txt500st.Tag = ""
        Me.txt500st.Text = "0"
        Me.txt500st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250st
        '
        Me.txt250st.BackColor = System.Drawing.Color.White
        Me.txt250st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250st.Location = New System.Drawing.Point(196, 38)
        Me.txt250st.Name = "txt250st"
        Me.txt250st.Size = New System.Drawing.Size(30, 15)
        Me.txt250st.TabIndex = 558
        Me.txt250st.Tag = ""
        Me.txt250st.Text = "0"
        Me.txt250st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125st
        '
        Me.txt125st.BackColor = System.Drawing.Color.White
        Me.txt125st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125st.Location = New System.Drawing.Point(167, 38)
        Me.txt125st.Name = "txt125st"
        Me.txt125st.Size = New System.Drawing.Size(30, 15)
        Me.txt125st.TabIndex = 557
        Me.txt125st.Tag = ""
        Me.txt125st.Text = "0"
        Me.txt125st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.Location = New System.Drawing.Point(108, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 15)
        Me.Label5.TabIndex = 594
        Me.Label5.Tag = "12"
        Me.Label5.Text = "dB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt63st
        '
        Me.txt63st.BackColor = System.Drawing.Color.White
        Me.txt63st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63st.Location = New System.Drawing.Point(138, 38)
        Me.txt63st.Name = "txt63st"
        Me.txt63st.Size = New System.Drawing.Size(30, 15)
        Me.txt63st.TabIndex = 559
        Me.txt63st.Tag = ""
        Me.txt63st.Text = "0"
        Me.txt63st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(167, 66)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 18)
        Me.Label19.TabIndex = 587
        Me.Label19.Tag = "12"
        Me.Label19.Text = "125"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label40.Location = New System.Drawing.Point(108, 21)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(27, 14)
        Me.Label40.TabIndex = 573
        Me.Label40.Tag = ""
        Me.Label40.Text = "Hz"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(225, 66)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 18)
        Me.Label20.TabIndex = 588
        Me.Label20.Tag = "12"
        Me.Label20.Text = "500"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label37.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(138, 21)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 18)
        Me.Label37.TabIndex = 565
        Me.Label37.Tag = "12"
        Me.Label37.Text = "63"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(196, 66)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 18)
        Me.Label22.TabIndex = 586
        Me.Label22.Tag = "12"
        Me.Label22.Text = "250"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(254, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 18)
        Me.Label18.TabIndex = 569
        Me.Label18.Tag = "12"
        Me.Label18.Text = "1k"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(338, 66)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 18)
        Me.Label23.TabIndex = 592
        Me.Label23.Tag = "12"
        Me.Label23.Text = "8k"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(283, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 18)
        Me.Label17.TabIndex = 570
        Me.Label17.Tag = "12"
        Me.Label17.Text = "2k"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(309, 66)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 18)
        Me.Label24.TabIndex = 591
        Me.Label24.Tag = "12"
        Me.Label24.Text = "4k"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(309, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 18)
        Me.Label12.TabIndex = 571
        Me.Label12.Tag = "12"
        Me.Label12.Text = "4k"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(283, 66)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 18)
        Me.Label26.TabIndex = 590
        Me.Label26.Tag = "12"
        Me.Label26.Text = "2k"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(338, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 18)
        Me.Label9.TabIndex = 572
        Me.Label9.Tag = "12"
        Me.Label9.Text = "8k"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label27.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(254, 66)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 18)
        Me.Label27.TabIndex = 589
        Me.Label27.Tag = "12"
        Me.Label27.Text = "1k"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(196, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 18)
        Me.Label29.TabIndex = 566
        Me.Label29.Tag = "12"
        Me.Label29.Text = "250"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(138, 66)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 18)
        Me.Label28.TabIndex = 585
        Me.Label28.Tag = "12"
        Me.Label28.Text = "63"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(225, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 18)
        Me.Label25.TabIndex = 568
        Me.Label25.Tag = "12"
        Me.Label25.Text = "500"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label36.Location = New System.Drawing.Point(108, 66)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 14)
        Me.Label36.TabIndex = 593
        Me.Label36.Tag = ""
        Me.Label36.Text = "Hz"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(167, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 18)
        Me.Label21.TabIndex = 567
        Me.Label21.Tag = "12"
        Me.Label21.Text = "125"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt63ab
        '
        Me.txt63ab.BackColor = System.Drawing.Color.White
        Me.txt63ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63ab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63ab.Location = New System.Drawing.Point(138, 83)
        Me.txt63ab.Name = "txt63ab"
        Me.txt63ab.Size = New System.Drawing.Size(30, 15)
        Me.txt63ab.TabIndex = 579
        Me.txt63ab.Tag = ""
        Me.txt63ab.Text = "0"
        Me.txt63ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label41.Location = New System.Drawing.Point(108, 39)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 15)
        Me.Label41.TabIndex = 574
        Me.Label41.Tag = "12"
        Me.Label41.Text = "dB"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt125ab
        '
        Me.txt125ab.BackColor = System.Drawing.Color.White
        Me.txt125ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125ab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125ab.Location = New System.Drawing.Point(167, 83)
        Me.txt125ab.Name = "txt125ab"
        Me.txt125ab.Size = New System.Drawing.Size(30, 15)
        Me.txt125ab.TabIndex = 577
        Me.txt125ab.Tag = ""
        Me.txt125ab.Text = "0"
        Me.txt125ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label49.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label49.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Location = New System.Drawing.Point(372, 65)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(41, 18)
        Me.Label49.TabIndex = 575
        Me.Label49.Tag = "12"
        Me.Label49.Text = "dB(A)"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt250ab
        '
        Me.txt250ab.BackColor = System.Drawing.Color.White
        Me.txt250ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250ab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250ab.Location = New System.Drawing.Point(196, 83)
        Me.txt250ab.Name = "txt250ab"
        Me.txt250ab.Size = New System.Drawing.Size(30, 15)
        Me.txt250ab.TabIndex = 578
        Me.txt250ab.Tag = ""
        Me.txt250ab.Text = "0"
        Me.txt250ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAab
        '
        Me.txtLWAab.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAab.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAab.Location = New System.Drawing.Point(375, 82)
        Me.txtLWAab.Name = "txtLWAab"
        Me.txtLWAab.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAab.TabIndex = 576
        Me.txtLWAab.Text = "0"
        Me.txtLWAab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500ab
        '
        Me.txt500ab.BackColor = System.Drawing.Color.White
        Me.txt500ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500ab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500ab.Location = New System.Drawing.Point(225, 83)
        Me.txt500ab.Name = "txt500ab"
        Me.txt500ab.Size = New System.Drawing.Size(30, 15)
        Me.txt500ab.TabIndex = 580
        Me.txt500ab.Tag = ""
        Me.txt500ab.Text = "0"
        Me.txt500ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000ab
        '
        Me.txt8000ab.BackColor = System.Drawing.Color.White
        Me.txt8000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000ab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000ab.Location = New System.Drawing.Point(338, 83)
        Me.txt8000ab.Name = "txt8000ab"
        Me.txt8000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt8000ab.TabIndex = 584
        Me.txt8000ab.Tag = ""
        Me.txt8000ab.Text = "0"
        Me.txt8000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000ab
        '
        Me.txt1000ab.BackColor = System.Drawing.Color.White
        Me.txt1000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000ab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000ab.Location = New System.Drawing.Point(254, 83)
        Me.txt1000ab.Name = "txt1000ab"
        Me.txt1000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt1000ab.TabIndex = 581
        Me.txt1000ab.Tag = ""
        Me.txt1000ab.Text = "0"
        Me.txt1000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000ab
        '
        Me.txt4000ab.BackColor = System.Drawing.Color.White
        Me.txt4000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000ab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000ab.Location = New System.Drawing.Point(309, 83)
        Me.txt4000ab.Name = "txt4000ab"
        Me.txt4000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt4000ab.TabIndex = 583
        Me.txt4000ab.Tag = ""
        Me.txt4000ab.Text = "0"
        Me.txt4000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000ab
        '
        Me.txt2000ab.BackColor = System.Drawing.Color.White
        Me.txt2000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000ab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000ab.Location = New System.Drawing.Point(283, 83)
        Me.txt2000ab.Name = "txt2000ab"
        Me.txt2000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt2000ab.TabIndex = 582
        Me.txt2000ab.Tag = ""
        Me.txt2000ab.Text = "0"
        Me.txt2000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnMIn
        '
        Me.pnMIn.BackColor = System.Drawing.Color.Transparent
        Me.pnMIn.borde = True
        Me.pnMIn.colorBelvovia = True
        Me.pnMIn.Controls.Add(Me.Label98)
        Me.pnMIn.Controls.Add(Me.Label100)
        Me.pnMIn.Controls.Add(Me.Label97)
        Me.pnMIn.Controls.Add(Me.txtLWAstbis)
        Me.pnMIn.Controls.Add(Me.txt8000st_bis)
        Me.pnMIn.Controls.Add(Me.txt4000st_bis)
        Me.pnMIn.Controls.Add(Me.txt2000st_bis)
        Me.pnMIn.Controls.Add(Me.txt1000st_bis)
        Me.pnMIn.Controls.Add(Me.txt500st_bis)
        Me.pnMIn.Controls.Add(Me.txt250st_bis)
        Me.pnMIn.Controls.Add(Me.txt125st_bis)
        Me.pnMIn.Controls.Add(Me.txt63st_bis)
        Me.pnMIn.Controls.Add(Me.Label85)
        Me.pnMIn.Controls.Add(Me.Label84)
        Me.pnMIn.Controls.Add(Me.Label83)
        Me.pnMIn.Controls.Add(Me.Label82)
        Me.pnMIn.Controls.Add(Me.Label81)
        Me.pnMIn.Controls.Add(Me.Label80)
        Me.pnMIn.Controls.Add(Me.Label79)
        Me.pnMIn.Controls.Add(Me.Label78)
        Me.pnMIn.Controls.Add(Me.Label77)
        Me.pnMIn.Controls.Add(Me.Label76)
        Me.pnMIn.Controls.Add(Me.Label75)
        Me.pnMIn.Controls.Add(Me.txtLWAabbis)
        Me.pnMIn.Controls.Add(Me.txt8000ab_bis)
        Me.pnMIn.Controls.Add(Me.txt4000ab_bis)
        Me.pnMIn.Controls.Add(Me.txt2000ab_bis)
        Me.pnMIn.Controls.Add(Me.txt1000ab_bis)
        Me.pnMIn.Controls.Add(Me.txt500ab_bis)
        Me.pnMIn.Controls.Add(Me.txt250ab_bis)
        Me.pnMIn.Controls.Add(Me.txt125ab_bis)
        Me.pnMIn.Controls.Add(Me.txt63ab_bis)
        Me.pnMIn.Controls.Add(Me.Label65)
        Me.pnMIn.Controls.Add(Me.Label64)
        Me.pnMIn.Controls.Add(Me.Label63)
        Me.pnMIn.Controls.Add(Me.Label62)
        Me.pnMIn.Controls.Add(Me.Label61)
        Me.pnMIn.Controls.Add(Me.Label60)
        Me.pnMIn.Controls.Add(Me.Label59)
        Me.pnMIn.Controls.Add(Me.Label57)
        Me.pnMIn.Controls.Add(Me.Label51)
        Me.pnMIn.Controls.Add(Me.Label50)
        Me.pnMIn.donde = CType(1, belvovia.controles.orientacion)
        Me.pnMIn.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnMIn.Location = New System.Drawing.Point(12, 103)
        Me.pnMIn.Name = "pnMIn"
        Me.pnMIn.Size = New System.Drawing.Size(417, 103)
        Me.pnMIn.TabIndex = 604
        Me.pnMIn.tamano = CType(2, belvovia.controles.tamano)
        Me.pnMIn.titulo = "-Min"
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label98.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label98.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label98.Location = New System.Drawing.Point(37, 8)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(72, 15)
        Me.Label98.TabIndex = 501
        Me.Label98.Tag = "12"
        Me.Label98.Text = "Lwa (st)"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label100.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label100.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label100.Location = New System.Drawing.Point(372, 18)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(41, 18)
        Me.Label100.TabIndex = 499
        Me.Label100.Tag = "12"
        Me.Label100.Text = "dB(A)"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label97.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label97.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label97.Location = New System.Drawing.Point(37, 50)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(72, 15)
        Me.Label97.TabIndex = 502
        Me.Label97.Tag = "12"
        Me.Label97.Text = "Lwa (ab)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAstbis
        '
        Me.txtLWAstbis.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAstbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAstbis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAstbis.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAstbis.Location = New System.Drawing.Point(375, 35)
        Me.txtLWAstbis.Name = "txtLWAstbis"
        Me.txtLWAstbis.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAstbis.TabIndex = 505
        Me.txtLWAstbis.Text = "0"
        Me.txtLWAstbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000st_bis
        '
        Me.txt8000st_bis.BackColor = System.Drawing.Color.White
        Me.txt8000st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000st_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000st_bis.Location = New System.Drawing.Point(338, 36)
        Me.txt8000st_bis.Name = "txt8000st_bis"
        Me.txt8000st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt8000st_bis.TabIndex = 513
        Me.txt8000st_bis.Tag = ""
        Me.txt8000st_bis.Text = "0"
        Me.txt8000st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000st_bis
        '
        Me.txt4000st_bis.BackColor = System.Drawing.Color.White
        Me.txt4000st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000st_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000st_bis.Location = New System.Drawing.Point(309, 36)
        Me.txt4000st_bis.Name = "txt4000st_bis"
        Me.txt4000st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt4000st_bis.TabIndex = 512
        Me.txt4000st_bis.Tag = ""
        Me.txt4000st_bis.Text = "0"
        Me.txt4000st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000st_bis
        '
        Me.txt2000st_bis.BackColor = System.Drawing.Color.White
        Me.txt2000st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000st_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000st_bis.Location = New System.Drawing.Point(283, 36)
        Me.txt2000st_bis.Name = "txt2000st_bis"
        Me.txt2000st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt2000st_bis.TabIndex = 511
        Me.txt2000st_bis.Tag = ""
        Me.txt2000st_bis.Text = "0"
        Me.txt2000st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000st_bis
        '
        Me.txt1000st_bis.BackColor = System.Drawing.Color.White
        Me.txt1000st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000st_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000st_bis.Location = New System.Drawing.Point(254, 36)
        Me.txt1000st_bis.Name = "txt1000st_bis"
        Me.txt1000st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt1000st_bis.TabIndex = 510
        Me.txt1000st_bis.Tag = ""
        Me.txt1000st_bis.Text = "0"
        Me.txt1000st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500st_bis
        '
        Me.txt500st_bis.BackColor = System.Drawing.Color.White
        Me.txt500st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500st_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500st_bis.Location = New System.Drawing.Point(225, 36)
        Me.txt500st_bis.Name = "txt500st_bis"
        Me.txt500st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt500st_bis.TabIndex = 509
        Me.txt500st_bis.Tag = ""
        Me.txt500st_bis.Text = "0"
        Me.txt500st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250st_bis
        '
        Me.txt250st_bis.BackColor = System.Drawing.Color.White
        Me.txt250st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250st_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250st_bis.Location = New System.Drawing.Point(196, 36)
        Me.txt250st_bis.Name = "txt250st_bis"
        Me.txt250st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt250st_bis.TabIndex = 507
        Me.txt250st_bis.Tag = ""
        Me.txt250st_bis.Text = "0"
        Me.txt250st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125st_bis
        '
        Me.txt125st_bis.BackColor = System.Drawing.Color.White
        Me.txt125st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125st_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125st_bis.Location = New System.Drawing.Point(167, 36)
        Me.txt125st_bis.Name = "txt125st_bis"
        Me.txt125st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt125st_bis.TabIndex = 506
        Me.txt125st_bis.Tag = ""
        Me.txt125st_bis.Text = "0"
        Me.txt125st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt63st_bis
        '
        Me.txt63st_bis.BackColor = System.Drawing.Color.White
        Me.txt63st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63st_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63st_bis.Location = New System.Drawing.Point(138, 36)
        Me.txt63st_bis.Name = "txt63st_bis"
        Me.txt63st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt63st_bis.TabIndex = 508
        Me.txt63st_bis.Tag = ""
        Me.txt63st_bis.Text = "0"
        Me.txt63st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label85.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label85.Location = New System.Drawing.Point(108, 19)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(27, 14)
        Me.Label85.TabIndex = 522
        Me.Label85.Tag = ""
        Me.Label85.Text = "Hz"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label84.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label84.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.White
        Me.Label84.Location = New System.Drawing.Point(138, 19)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(30, 18)
        Me.Label84.TabIndex = 514
        Me.Label84.Tag = "12"
        Me.Label84.Text = "63"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label83.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(254, 19)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(30, 18)
        Me.Label83.TabIndex = 518
        Me.Label83.Tag = "12"
        Me.Label83.Text = "1k"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label82.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(283, 19)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(30, 18)
        Me.Label82.TabIndex = 519
        Me.Label82.Tag = "12"
        Me.Label82.Text = "2k"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label81.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.White
        Me.Label81.Location = New System.Drawing.Point(309, 19)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(30, 18)
        Me.Label81.TabIndex = 520
        Me.Label81.Tag = "12"
        Me.Label81.Text = "4k"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label80.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(338, 19)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(30, 18)
        Me.Label80.TabIndex = 521
        Me.Label80.Tag = "12"
        Me.Label80.Text = "8k"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label79.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.White
        Me.Label79.Location = New System.Drawing.Point(196, 19)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(30, 18)
        Me.Label79.TabIndex = 515
        Me.Label79.Tag = "12"
        Me.Label79.Text = "250"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label78.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.White
        Me.Label78.Location = New System.Drawing.Point(225, 19)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(30, 18)
        Me.Label78.TabIndex = 517
        Me.Label78.Tag = "12"
        Me.Label78.Text = "500"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label77.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.White
        Me.Label77.Location = New System.Drawing.Point(167, 19)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(30, 18)
        Me.Label77.TabIndex = 516
        Me.Label77.Tag = "12"
        Me.Label77.Text = "125"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label76.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label76.Location = New System.Drawing.Point(108, 37)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(27, 15)
        Me.Label76.TabIndex = 523
        Me.Label76.Tag = "12"
        Me.Label76.Text = "dB"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label75.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label75.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label75.Location = New System.Drawing.Point(372, 67)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(41, 18)
        Me.Label75.TabIndex = 524
        Me.Label75.Tag = "12"
        Me.Label75.Text = "dB(A)"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLWAabbis
        '
        Me.txtLWAabbis.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAabbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAabbis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAabbis.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAabbis.Location = New System.Drawing.Point(375, 84)
        Me.txtLWAabbis.Name = "txtLWAabbis"
        Me.txtLWAabbis.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAabbis.TabIndex = 525
        Me.txtLWAabbis.Text = "0"
        Me.txtLWAabbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000ab_bis
        '
        Me.txt8000ab_bis.BackColor = System.Drawing.Color.White
        Me.txt8000ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000ab_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000ab_bis.Location = New System.Drawing.Point(338, 85)
        Me.txt8000ab_bis.Name = "txt8000ab_bis"
        Me.txt8000ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt8000ab_bis.TabIndex = 533
        Me.txt8000ab_bis.Tag = ""
        Me.txt8000ab_bis.Text = "0"
        Me.txt8000ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000ab_bis
        '
        Me.txt4000ab_bis.BackColor = System.Drawing.Color.White
        Me.txt4000ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000ab_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000ab_bis.Location = New System.Drawing.Point(309, 85)
        Me.txt4000ab_bis.Name = "txt4000ab_bis"
        Me.txt4000ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt4000ab_bis.TabIndex = 532
        Me.txt4000ab_bis.Tag = ""
        Me.txt4000ab_bis.Text = "0"
        Me.txt4000ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000ab_bis
        '
        Me.txt2000ab_bis.BackColor = System.Drawing.Color.White
        Me.txt2000ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000ab_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000ab_bis.Location = New System.Drawing.Point(283, 85)
        Me.txt2000ab_bis.Name = "txt2000ab_bis"
        Me.txt2000ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt2000ab_bis.TabIndex = 531
        Me.txt2000ab_bis.Tag = ""
        Me.txt2000ab_bis.Text = "0"
        Me.txt2000ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000ab_bis
        '
        Me.txt1000ab_bis.BackColor = System.Drawing.Color.White
        Me.txt1000ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000ab_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000ab_bis.Location = New System.Drawing.Point(254, 85)
        Me.txt1000ab_bis.Name = "txt1000ab_bis"
        Me.txt1000ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt1000ab_bis.TabIndex = 530
        Me.txt1000ab_bis.Tag = ""
        Me.txt1000ab_bis.Text = "0"
        Me.txt1000ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500ab_bis
        '
        Me.txt500ab_bis.BackColor = System.Drawing.Color.White
        Me.txt500ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500ab_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500ab_bis.Location = New System.Drawing.Point(225, 85)
        Me.txt500ab_bis.Name = "txt500ab_bis"
        Me.txt500ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt500ab_bis.TabIndex = 529
        Me.txt500ab_bis.Tag = ""
        Me.txt500ab_bis.Text = "0"
        Me.txt500ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250ab_bis
        '
        Me.txt250ab_bis.BackColor = System.Drawing.Color.White
        Me.txt250ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250ab_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250ab_bis.Location = New System.Drawing.Point(196, 85)
        Me.txt250ab_bis.Name = "txt250ab_bis"
        Me.txt250ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt250ab_bis.TabIndex = 527
        Me.txt250ab_bis.Tag = ""
        Me.txt250ab_bis.Text = "0"
        Me.txt250ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125ab_bis
        '
        Me.txt125ab_bis.BackColor = System.Drawing.Color.White
        Me.txt125ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125ab_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125ab_bis.Location = New System.Drawing.Point(167, 85)
        Me.txt125ab_bis.Name = "txt125ab_bis"
        Me.txt125ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt125ab_bis.TabIndex = 526
        Me.txt125ab_bis.Tag = ""
        Me.txt125ab_bis.Text = "0"
        Me.txt125ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt63ab_bis
        '
        Me.txt63ab_bis.BackColor = System.Drawing.Color.White
        Me.txt63ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63ab_bis.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63ab_bis.Location = New System.Drawing.Point(138, 85)
        Me.txt63ab_bis.Name = "txt63ab_bis"
        Me.txt63ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt63ab_bis.TabIndex = 528
        Me.txt63ab_bis.Tag = ""
        Me.txt63ab_bis.Text = "0"
        Me.txt63ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label65.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label65.Location = New System.Drawing.Point(108, 68)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(27, 14)
        Me.Label65.TabIndex = 542
        Me.Label65.Tag = ""
        Me.Label65.Text = "Hz"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label64.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label64.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Location = New System.Drawing.Point(138, 68)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(30, 18)
        Me.Label64.TabIndex = 534
        Me.Label64.Tag = "12"
        Me.Label64.Text = "63"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label63.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label63.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.White
        Me.Label63.Location = New System.Drawing.Point(254, 68)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(30, 18)
        Me.Label63.TabIndex = 538
        Me.Label63.Tag = "12"
        Me.Label63.Text = "1k"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label62.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label62.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(283, 68)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(30, 18)
        Me.Label62.TabIndex = 539
        Me.Label62.Tag = "12"
        Me.Label62.Text = "2k"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label61.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label61.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(309, 68)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(30, 18)
        Me.Label61.TabIndex = 540
        Me.Label61.Tag = "12"
        Me.Label61.Text = "4k"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label60.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label60.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(338, 68)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(30, 18)
        Me.Label60.TabIndex = 541
        Me.Label60.Tag = "12"
        Me.Label60.Text = "8k"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label59.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label59.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(196, 68)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(30, 18)
        Me.Label59.TabIndex = 535
        Me.Label59.Tag = "12"
        Me.Label59.Text = "250"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(225, 68)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(30, 18)
        Me.Label57.TabIndex = 537
        Me.Label57.Tag = "12"
        Me.Label57.Text = "500"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label51.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(167, 68)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(30, 18)
        Me.Label51.TabIndex = 536
        Me.Label51.Tag = "12"
        Me.Label51.Text = "125"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label50.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label50.Location = New System.Drawing.Point(108, 86)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(27, 15)
        Me.Label50.TabIndex = 543
        Me.Label50.Tag = "12"
        Me.Label50.Text = "dB"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lblIntervalo.Size = New System.Drawing.Size(167, 14)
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
        'lblVSbis_r
        '
        Me.lblVSbis_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVSbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVSbis_r.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVSbis_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVSbis_r.Location = New System.Drawing.Point(7, 52)
        Me.lblVSbis_r.Name = "lblVSbis_r"
        Me.lblVSbis_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVSbis_r.TabIndex = 495
        Me.lblVSbis_r.Tag = "12"
        Me.lblVSbis_r.Text = "vk"
        Me.lblVSbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.picProducto.Location = New System.Drawing.Point(580, 9)
        Me.picProducto.Name = "picProducto"
        Me.picProducto.Size = New System.Drawing.Size(200, 140)
        Me.picProducto.TabIndex = 184
        Me.picProducto.TabStop = False
        '
        'pnProducto
        '
        Me.pnProducto.Controls.Add(Me.txtDescripcion)
        Me.pnProducto.Controls.Add(Me.txtProducto)
        Me.pnProducto.Location = New System.Drawing.Point(8, 9)
        Me.pnProducto.Name = "pnProducto"
        Me.pnProducto.Size = New System.Drawing.Size(568, 162)
        Me.pnProducto.TabIndex = 183
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.ForeColor = System.Drawing.Color.DimGray
        Me.txtDescripcion.Location = New System.Drawing.Point(9, 39)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(552, 116)
        Me.txtDescripcion.TabIndex = 0
        Me.txtDescripcion.Text = "Descripcion"
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(9, 4)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(552, 24)
        Me.txtProducto.TabIndex = 208
        Me.txtProducto.Tag = "12"
        Me.txtProducto.Text = "Modelo"
        Me.txtProducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmFichaREGvra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(784, 549)
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmFichaREGvra"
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
        Me.pnEIK.ResumeLayout(False)
        Me.pnMax.ResumeLayout(False)
        Me.pnMIn.ResumeLayout(False)
        CType(Me.picProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnProducto.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
