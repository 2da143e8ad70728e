Partial Class frmFichaDifusorCompleta
    Inherits belvovia.controles.frmBaseA

#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsPortapapeles = New System.Windows.Forms.ToolStripButton()
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton()
        Me.tsPIM = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnPrint = New System.Windows.Forms.Panel()
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
        Me.picVena = New System.Windows.Forms.PictureBox()
        Me.legATK = New System.Windows.Forms.Label()
        Me.txtVmaxSM = New System.Windows.Forms.Label()
        Me.pnRuido = New belvovia.controles.miPanelTitulo(Me.components)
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
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.legEH = New System.Windows.Forms.Label()
        Me.LegXa = New System.Windows.Forms.Label()
        Me.lblXa = New System.Windows.Forms.Label()
        Me.lblEH = New System.Windows.Forms.Label()
        Me.lblXau = New System.Windows.Forms.Label()
        Me.lblEHu = New System.Windows.Forms.Label()
        Me.txtEH = New System.Windows.Forms.Label()
        Me.txtXa = New System.Windows.Forms.Label()
        Me.legApt = New System.Windows.Forms.Label()
        Me.legVzu = New System.Windows.Forms.Label()
        Me.legX = New System.Windows.Forms.Label()
        Me.legY = New System.Windows.Forms.Label()
        Me.legVmax = New System.Windows.Forms.Label()
        Me.legLwa = New System.Windows.Forms.Label()
        Me.legATH = New System.Windows.Forms.Label()
        Me.legYh = New System.Windows.Forms.Label()
        Me.legI = New System.Windows.Forms.Label()
        Me.legXkr = New System.Windows.Forms.Label()
        Me.legTV = New System.Windows.Forms.Label()
        Me.lblTV = New System.Windows.Forms.Label()
        Me.lblI = New System.Windows.Forms.Label()
        Me.lblAtok = New System.Windows.Forms.Label()
        Me.lblXKR = New System.Windows.Forms.Label()
        Me.lblYh = New System.Windows.Forms.Label()
        Me.lblAtoH = New System.Windows.Forms.Label()
        Me.lblXKRu = New System.Windows.Forms.Label()
        Me.lblYHu = New System.Windows.Forms.Label()
        Me.lblATHu = New System.Windows.Forms.Label()
        Me.lblVmax = New System.Windows.Forms.Label()
        Me.lblATKu = New System.Windows.Forms.Label()
        Me.lbly = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblXu = New System.Windows.Forms.Label()
        Me.lblYu = New System.Windows.Forms.Label()
        Me.lblVMAXu = New System.Windows.Forms.Label()
        Me.txtYh = New System.Windows.Forms.Label()
        Me.txtI = New System.Windows.Forms.Label()
        Me.txtTv = New System.Windows.Forms.Label()
        Me.txtAth = New System.Windows.Forms.Label()
        Me.txtAtk = New System.Windows.Forms.Label()
        Me.txtXkr = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.Label()
        Me.txtVmax = New System.Windows.Forms.Label()
        Me.lblVzu_U = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtVzu = New System.Windows.Forms.Label()
        Me.txtApt = New System.Windows.Forms.Label()
        Me.txtLwa = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblLwa = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.picBelvovia = New System.Windows.Forms.PictureBox()
        Me.txtTexto = New belvovia.controles.mCaja()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.picProducto = New System.Windows.Forms.PictureBox()
        Me.pnProducto = New System.Windows.Forms.Panel()
        Me.txtDescripcionSK = New belvovia.controles.BelvoviaTextBox()
        Me.txtSK = New System.Windows.Forms.TextBox()
        Me.txtDatosCalculo = New System.Windows.Forms.Label()
        Me.txtDescripcion = New belvovia.controles.BelvoviaTextBox()
        Me.txtProducto = New System.Windows.Forms.TextBox()
        Me.legVmit = New System.Windows.Forms.Label()
        Me.lblVmit = New System.Windows.Forms.Label()
        Me.lblVmitU = New System.Windows.Forms.Label()
        Me.txtVmit = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.pnPrint.SuspendLayout()
        Me.pnValores.SuspendLayout()
        CType(Me.picVena, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnRuido.SuspendLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnProducto.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnPrint)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.None
        Me.pnTotal.Location = New System.Drawing.Point(0, 33)
        Me.pnTotal.Size = New System.Drawing.Size(1016, 612)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(1019, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(1019, 32)
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPortapapeles, Me.tsImprimir, Me.tsPIM, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(912, 1)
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
        Me.pnPrint.Controls.Add(Me.pnValores)
        Me.pnPrint.Controls.Add(Me.picBelvovia)
        Me.pnPrint.Controls.Add(Me.txtTexto)
        Me.pnPrint.Controls.Add(Me.lblFecha)
        Me.pnPrint.Controls.Add(Me.lblVersion)
        Me.pnPrint.Controls.Add(Me.picProducto)
        Me.pnPrint.Controls.Add(Me.pnProducto)
        Me.pnPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnPrint.Location = New System.Drawing.Point(0, 0)
        Me.pnPrint.Name = "pnPrint"
        Me.pnPrint.Size = New System.Drawing.Size(1016, 612)
        Me.pnPrint.TabIndex = 187
        '
        'pnValores
        '
        Me.pnValores.BackColor = System.Drawing.Color.White
        Me.pnValores.borde = True
        Me.pnValores.colorBelvovia = False
        Me.pnValores.Controls.Add(Me.legVmit)
        Me.pnValores.Controls.Add(Me.lblVmit)
        Me.pnValores.Controls.Add(Me.lblVmitU)
        Me.pnValores.Controls.Add(Me.txtVmit)
        Me.pnValores.Controls.Add(Me.picVena)
        Me.pnValores.Controls.Add(Me.legATK)
        Me.pnValores.Controls.Add(Me.txtVmaxSM)
        Me.pnValores.Controls.Add(Me.pnRuido)
        Me.pnValores.Controls.Add(Me.legEH)
        Me.pnValores.Controls.Add(Me.LegXa)
        Me.pnValores.Controls.Add(Me.lblXa)
        Me.pnValores.Controls.Add(Me.lblEH)
        Me.pnValores.Controls.Add(Me.lblXau)
        Me.pnValores.Controls.Add(Me.lblEHu)
        Me.pnValores.Controls.Add(Me.txtEH)
        Me.pnValores.Controls.Add(Me.txtXa)
        Me.pnValores.Controls.Add(Me.legApt)
        Me.pnValores.Controls.Add(Me.legVzu)
        Me.pnValores.Controls.Add(Me.legX)
        Me.pnValores.Controls.Add(Me.legY)
        Me.pnValores.Controls.Add(Me.legVmax)
        Me.pnValores.Controls.Add(Me.legLwa)
        Me.pnValores.Controls.Add(Me.legATH)
        Me.pnValores.Controls.Add(Me.legYh)
        Me.pnValores.Controls.Add(Me.legI)
        Me.pnValores.Controls.Add(Me.legXkr)
        Me.pnValores.Controls.Add(Me.legTV)
        Me.pnValores.Controls.Add(Me.lblTV)
        Me.pnValores.Controls.Add(Me.lblI)
        Me.pnValores.Controls.Add(Me.lblAtok)
        Me.pnValores.Controls.Add(Me.lblXKR)
        Me.pnValores.Controls.Add(Me.lblYh)
        Me.pnValores.Controls.Add(Me.lblAtoH)
        Me.pnValores.Controls.Add(Me.lblXKRu)
        Me.pnValores.Controls.Add(Me.lblYHu)
        Me.pnValores.Controls.Add(Me.lblATHu)
        Me.pnValores.Controls.Add(Me.lblVmax)
        Me.pnValores.Controls.Add(Me.lblATKu)
        Me.pnValores.Controls.Add(Me.lbly)
        Me.pnValores.Controls.Add(Me.lblX)
        Me.pnValores.Controls.Add(Me.lblXu)
        Me.pnValores.Controls.Add(Me.lblYu)
        Me.pnValores.Controls.Add(Me.lblVMAXu)
        Me.pnValores.Controls.Add(Me.txtYh)
        Me.pnValores.Controls.Add(Me.txtI)
        Me.pnValores.Controls.Add(Me.txtTv)
        Me.pnValores.Controls.Add(Me.txtAth)
        Me.pnValores.Controls.Add(Me.txtAtk)
        Me.pnValores.Controls.Add(Me.txtXkr)
        Me.pnValores.Controls.Add(Me.txtX)
        Me.pnValores.Controls.Add(Me.txtY)
        Me.pnValores.Controls.Add(Me.txtVmax)
        Me.pnValores.Controls.Add(Me.lblVzu_U)
        Me.pnValores.Controls.Add(Me.Label8)
        Me.pnValores.Controls.Add(Me.Label11)
        Me.pnValores.Controls.Add(Me.txtVzu)
        Me.pnValores.Controls.Add(Me.txtApt)
        Me.pnValores.Controls.Add(Me.txtLwa)
        Me.pnValores.Controls.Add(Me.lblVzu)
        Me.pnValores.Controls.Add(Me.lblLwa)
        Me.pnValores.Controls.Add(Me.lblApt)
        Me.pnValores.donde = belvovia.controles.orientacion.izquierda
        Me.pnValores.lin = 30
        Me.pnValores.Location = New System.Drawing.Point(520, 8)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(493, 601)
        Me.pnValores.TabIndex = 185
        Me.pnValores.tamano = belvovia.controles.tamano.grande
        Me.pnValores.titulo = "Datos Calculo"
        '
        'picVena
        '
        Me.picVena.BackColor = System.Drawing.Color.Transparent
        Me.picVena.Location = New System.Drawing.Point(46, 376)
        Me.picVena.Name = "picVena"
        Me.picVena.Size = New System.Drawing.Size(400, 224)
        Me.picVena.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picVena.TabIndex = 609
        Me.picVena.TabStop = False
        '
        'legATK
        '
        Me.legATK.BackColor = System.Drawing.Color.Transparent
        Me.legATK.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legATK.ForeColor = System.Drawing.Color.DarkOrange
        Me.legATK.Location = New System.Drawing.Point(175, 222)
        Me.legATK.Name = "legATK"
        Me.legATK.Size = New System.Drawing.Size(310, 18)
        Me.legATK.TabIndex = 608
        Me.legATK.Tag = ""
        Me.legATK.Text = "Temperaturdifferenz zwischen Zuluft- und Raumtemperatur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.legATK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legATK.Visible = False
        '
        'txtVmaxSM
        '
        Me.txtVmaxSM.BackColor = System.Drawing.Color.Transparent
        Me.txtVmaxSM.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmaxSM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVmaxSM.Location = New System.Drawing.Point(61, 181)
        Me.txtVmaxSM.Name = "txtVmaxSM"
        Me.txtVmaxSM.Size = New System.Drawing.Size(115, 18)
        Me.txtVmaxSM.TabIndex = 607
        Me.txtVmaxSM.Tag = ""
        Me.txtVmaxSM.Text = "S: 0,00 - M: 0,00"
        Me.txtVmaxSM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVmaxSM.Visible = False
        '
        'pnRuido
        '
        Me.pnRuido.BackColor = System.Drawing.Color.Transparent
        Me.pnRuido.borde = False
        Me.pnRuido.colorBelvovia = True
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
        Me.pnRuido.Controls.Add(Me.Label37)
        Me.pnRuido.Controls.Add(Me.Label18)
        Me.pnRuido.Controls.Add(Me.Label17)
        Me.pnRuido.Controls.Add(Me.Label12)
        Me.pnRuido.Controls.Add(Me.Label9)
        Me.pnRuido.Controls.Add(Me.Label29)
        Me.pnRuido.Controls.Add(Me.Label25)
        Me.pnRuido.Controls.Add(Me.Label21)
        Me.pnRuido.donde = belvovia.controles.orientacion.izquierda
        Me.pnRuido.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnRuido.Location = New System.Drawing.Point(25, 102)
        Me.pnRuido.Name = "pnRuido"
        Me.hpForm.SetShowHelp(Me.pnRuido, True)
        Me.pnRuido.Size = New System.Drawing.Size(316, 36)
        Me.pnRuido.TabIndex = 606
        Me.pnRuido.tamano = belvovia.controles.tamano.pequeño
        Me.pnRuido.titulo = ""
        Me.pnRuido.Visible = False
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label41.Location = New System.Drawing.Point(6, 19)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(21, 15)
        Me.Label41.TabIndex = 575
        Me.Label41.Tag = "12"
        Me.Label41.Text = "dB"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt8000st
        '
        Me.txt8000st.BackColor = System.Drawing.Color.White
        Me.txt8000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000st.Location = New System.Drawing.Point(266, 19)
        Me.txt8000st.Name = "txt8000st"
        Me.txt8000st.Size = New System.Drawing.Size(34, 15)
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
        Me.txt4000st.Location = New System.Drawing.Point(233, 19)
        Me.txt4000st.Name = "txt4000st"
        Me.txt4000st.Size = New System.Drawing.Size(34, 15)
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
        Me.txt2000st.Location = New System.Drawing.Point(200, 19)
        Me.txt2000st.Name = "txt2000st"
        Me.txt2000st.Size = New System.Drawing.Size(34, 15)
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
        Me.txt1000st.Location = New System.Drawing.Point(167, 19)
        Me.txt1000st.Name = "txt1000st"
        Me.txt1000st.Size = New System.Drawing.Size(34, 15)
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
        Me.txt500st.Location = New System.Drawing.Point(134, 19)
        Me.txt500st.Name = "txt500st"
        Me.txt500st.Size = New System.Drawing.Size(34, 15)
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
        Me.txt250st.Location = New System.Drawing.Point(101, 19)
        Me.txt250st.Name = "txt250st"
        Me.txt250st.Size = New System.Drawing.Size(34, 15)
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
        Me.txt125st.Location = New System.Drawing.Point(68, 19)
        Me.txt125st.Name = "txt125st"
        Me.txt125st.Size = New System.Drawing.Size(34, 15)
        Me.txt125st.TabIndex = 557
        Me.txt125st.Tag = ""
        Me.txt125st.Text = "0"
        Me.txt125st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt63st
        '
        Me.txt63st.BackColor = System.Drawing.Color.White
        Me.txt63st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63st.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63st.Location = New System.Drawing.Point(35, 19)
        Me.txt63st.Name = "txt63st"
        Me.txt63st.Size = New System.Drawing.Size(34, 15)
        Me.txt63st.TabIndex = 559
        Me.txt63st.Tag = ""
        Me.txt63st.Text = "0"
        Me.txt63st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label40.Location = New System.Drawing.Point(6, 2)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(25, 14)
        Me.Label40.TabIndex = 573
        Me.Label40.Tag = ""
        Me.Label40.Text = "Hz"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label37.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(35, 2)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 18)
        Me.Label37.TabIndex = 565
        Me.Label37.Tag = "12"
        Me.Label37.Text = "63"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(167, 2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 18)
        Me.Label18.TabIndex = 569
        Me.Label18.Tag = "12"
        Me.Label18.Text = "1k"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(200, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 18)
        Me.Label17.TabIndex = 570
        Me.Label17.Tag = "12"
        Me.Label17.Text = "2k"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(233, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 18)
        Me.Label12.TabIndex = 571
        Me.Label12.Tag = "12"
        Me.Label12.Text = "4k"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(266, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 18)
        Me.Label9.TabIndex = 572
        Me.Label9.Tag = "12"
        Me.Label9.Text = "8k"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(101, 2)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 18)
        Me.Label29.TabIndex = 566
        Me.Label29.Tag = "12"
        Me.Label29.Text = "250"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(134, 2)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(34, 18)
        Me.Label25.TabIndex = 568
        Me.Label25.Tag = "12"
        Me.Label25.Text = "500"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(68, 2)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 18)
        Me.Label21.TabIndex = 567
        Me.Label21.Tag = "12"
        Me.Label21.Text = "125"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legEH
        '
        Me.legEH.BackColor = System.Drawing.Color.Transparent
        Me.legEH.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legEH.ForeColor = System.Drawing.Color.DarkOrange
        Me.legEH.Location = New System.Drawing.Point(175, 342)
        Me.legEH.Name = "legEH"
        Me.legEH.Size = New System.Drawing.Size(310, 22)
        Me.legEH.TabIndex = 349
        Me.legEH.Tag = ""
        Me.legEH.Text = "Einbauhöhe"
        Me.legEH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legEH.Visible = False
        '
        'LegXa
        '
        Me.LegXa.BackColor = System.Drawing.Color.Transparent
        Me.LegXa.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LegXa.ForeColor = System.Drawing.Color.DarkOrange
        Me.LegXa.Location = New System.Drawing.Point(175, 361)
        Me.LegXa.Name = "LegXa"
        Me.LegXa.Size = New System.Drawing.Size(310, 22)
        Me.LegXa.TabIndex = 350
        Me.LegXa.Tag = ""
        Me.LegXa.Text = "halber Auslass-Abstand"
        Me.LegXa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LegXa.Visible = False
        '
        'lblXa
        '
        Me.lblXa.BackColor = System.Drawing.Color.Transparent
        Me.lblXa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblXa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXa.Location = New System.Drawing.Point(6, 362)
        Me.lblXa.Name = "lblXa"
        Me.lblXa.Size = New System.Drawing.Size(57, 18)
        Me.lblXa.TabIndex = 344
        Me.lblXa.Tag = "13"
        Me.lblXa.Text = "Xa"
        Me.lblXa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblXa.Visible = False
        '
        'lblEH
        '
        Me.lblEH.BackColor = System.Drawing.Color.Transparent
        Me.lblEH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEH.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEH.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEH.Location = New System.Drawing.Point(6, 343)
        Me.lblEH.Name = "lblEH"
        Me.lblEH.Size = New System.Drawing.Size(57, 18)
        Me.lblEH.TabIndex = 343
        Me.lblEH.Tag = "12"
        Me.lblEH.Text = "EH"
        Me.lblEH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttForm.SetToolTip(Me.lblEH, "zz")
        Me.lblEH.Visible = False
        '
        'lblXau
        '
        Me.lblXau.BackColor = System.Drawing.Color.Transparent
        Me.lblXau.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXau.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXau.ForeColor = System.Drawing.Color.Firebrick
        Me.lblXau.Location = New System.Drawing.Point(116, 362)
        Me.lblXau.Name = "lblXau"
        Me.lblXau.Size = New System.Drawing.Size(37, 18)
        Me.lblXau.TabIndex = 348
        Me.lblXau.Tag = "12"
        Me.lblXau.Text = "m"
        Me.lblXau.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXau.Visible = False
        '
        'lblEHu
        '
        Me.lblEHu.BackColor = System.Drawing.Color.Transparent
        Me.lblEHu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEHu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEHu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblEHu.Location = New System.Drawing.Point(116, 343)
        Me.lblEHu.Name = "lblEHu"
        Me.lblEHu.Size = New System.Drawing.Size(37, 18)
        Me.lblEHu.TabIndex = 347
        Me.lblEHu.Tag = "12"
        Me.lblEHu.Text = "m"
        Me.lblEHu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEHu.Visible = False
        '
        'txtEH
        '
        Me.txtEH.BackColor = System.Drawing.Color.Transparent
        Me.txtEH.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtEH.Location = New System.Drawing.Point(68, 343)
        Me.txtEH.Name = "txtEH"
        Me.txtEH.Size = New System.Drawing.Size(47, 18)
        Me.txtEH.TabIndex = 345
        Me.txtEH.Tag = ""
        Me.txtEH.Text = "0"
        Me.txtEH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtEH.Visible = False
        '
        'txtXa
        '
        Me.txtXa.BackColor = System.Drawing.Color.Transparent
        Me.txtXa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtXa.Location = New System.Drawing.Point(68, 362)
        Me.txtXa.Name = "txtXa"
        Me.txtXa.Size = New System.Drawing.Size(47, 18)
        Me.txtXa.TabIndex = 346
        Me.txtXa.Tag = ""
        Me.txtXa.Text = "0"
        Me.txtXa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtXa.Visible = False
        '
        'legApt
        '
        Me.legApt.BackColor = System.Drawing.Color.Transparent
        Me.legApt.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legApt.ForeColor = System.Drawing.Color.DarkOrange
        Me.legApt.Location = New System.Drawing.Point(175, 62)
        Me.legApt.Name = "legApt"
        Me.legApt.Size = New System.Drawing.Size(310, 18)
        Me.legApt.TabIndex = 342
        Me.legApt.Tag = ""
        Me.legApt.Text = "Druckverlust  "
        Me.legApt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legVzu
        '
        Me.legVzu.BackColor = System.Drawing.Color.Transparent
        Me.legVzu.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVzu.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVzu.Location = New System.Drawing.Point(175, 38)
        Me.legVzu.Name = "legVzu"
        Me.legVzu.Size = New System.Drawing.Size(310, 22)
        Me.legVzu.TabIndex = 341
        Me.legVzu.Tag = ""
        Me.legVzu.Text = " Zuluftvolumen  /  Abluftvolumen"
        Me.legVzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legX
        '
        Me.legX.BackColor = System.Drawing.Color.Transparent
        Me.legX.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legX.ForeColor = System.Drawing.Color.DarkOrange
        Me.legX.Location = New System.Drawing.Point(175, 139)
        Me.legX.Name = "legX"
        Me.legX.Size = New System.Drawing.Size(310, 22)
        Me.legX.TabIndex = 339
        Me.legX.Tag = ""
        Me.legX.Text = "horizontaler Strahlweg  "
        Me.legX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legX.Visible = False
        '
        'legY
        '
        Me.legY.BackColor = System.Drawing.Color.Transparent
        Me.legY.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legY.ForeColor = System.Drawing.Color.DarkOrange
        Me.legY.Location = New System.Drawing.Point(175, 161)
        Me.legY.Name = "legY"
        Me.legY.Size = New System.Drawing.Size(310, 18)
        Me.legY.TabIndex = 340
        Me.legY.Tag = ""
        Me.legY.Text = " vertikaler Strahlweg  "
        Me.legY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legY.Visible = False
        '
        'legVmax
        '
        Me.legVmax.BackColor = System.Drawing.Color.Transparent
        Me.legVmax.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVmax.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVmax.Location = New System.Drawing.Point(175, 181)
        Me.legVmax.Name = "legVmax"
        Me.legVmax.Size = New System.Drawing.Size(310, 18)
        Me.legVmax.TabIndex = 338
        Me.legVmax.Tag = ""
        Me.legVmax.Text = " maximale Strahlendgeschwindigkeit  "
        Me.legVmax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVmax.Visible = False
        '
        'legLwa
        '
        Me.legLwa.BackColor = System.Drawing.Color.Transparent
        Me.legLwa.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legLwa.ForeColor = System.Drawing.Color.DarkOrange
        Me.legLwa.Location = New System.Drawing.Point(175, 82)
        Me.legLwa.Name = "legLwa"
        Me.legLwa.Size = New System.Drawing.Size(310, 18)
        Me.legLwa.TabIndex = 337
        Me.legLwa.Tag = ""
        Me.legLwa.Text = " A-bewerteter Schalleistungspegel  "
        Me.legLwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legATH
        '
        Me.legATH.BackColor = System.Drawing.Color.Transparent
        Me.legATH.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legATH.ForeColor = System.Drawing.Color.DarkOrange
        Me.legATH.Location = New System.Drawing.Point(175, 262)
        Me.legATH.Name = "legATH"
        Me.legATH.Size = New System.Drawing.Size(310, 18)
        Me.legATH.TabIndex = 336
        Me.legATH.Tag = ""
        Me.legATH.Text = "Temperaturdifferenz zwischen Zuluft- und Raumtemperatur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.legATH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legATH.Visible = False
        '
        'legYh
        '
        Me.legYh.BackColor = System.Drawing.Color.Transparent
        Me.legYh.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legYh.ForeColor = System.Drawing.Color.DarkOrange
        Me.legYh.Location = New System.Drawing.Point(175, 283)
        Me.legYh.Name = "legYh"
        Me.legYh.Size = New System.Drawing.Size(310, 18)
        Me.legYh.TabIndex = 334
        Me.legYh.Tag = ""
        Me.legYh.Text = "maximale Eindringtiefe im Heizfall  "
        Me.legYh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legYh.Visible = False
        '
        'legI
        '
        Me.legI.BackColor = System.Drawing.Color.Transparent
        Me.legI.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legI.ForeColor = System.Drawing.Color.DarkOrange
        Me.legI.Location = New System.Drawing.Point(175, 303)
        Me.legI.Name = "legI"
        Me.legI.Size = New System.Drawing.Size(310, 18)
        Me.legI.TabIndex = 335
        Me.legI.Tag = ""
        Me.legI.Text = "Induktionsverhaltnis"
        Me.legI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legI.Visible = False
        '
        'legXkr
        '
        Me.legXkr.BackColor = System.Drawing.Color.Transparent
        Me.legXkr.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legXkr.ForeColor = System.Drawing.Color.DarkOrange
        Me.legXkr.Location = New System.Drawing.Point(175, 242)
        Me.legXkr.Name = "legXkr"
        Me.legXkr.Size = New System.Drawing.Size(310, 18)
        Me.legXkr.TabIndex = 333
        Me.legXkr.Tag = ""
        Me.legXkr.Text = "kritischer Strahlweg  "
        Me.legXkr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legXkr.Visible = False
        '
        'legTV
        '
        Me.legTV.BackColor = System.Drawing.Color.Transparent
        Me.legTV.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legTV.ForeColor = System.Drawing.Color.DarkOrange
        Me.legTV.Location = New System.Drawing.Point(175, 323)
        Me.legTV.Name = "legTV"
        Me.legTV.Size = New System.Drawing.Size(310, 18)
        Me.legTV.TabIndex = 331
        Me.legTV.Tag = ""
        Me.legTV.Text = "Temperaturverhaltnis"
        Me.legTV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legTV.Visible = False
        '
        'lblTV
        '
        Me.lblTV.BackColor = System.Drawing.Color.Transparent
        Me.lblTV.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTV.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTV.Location = New System.Drawing.Point(6, 323)
        Me.lblTV.Name = "lblTV"
        Me.lblTV.Size = New System.Drawing.Size(57, 18)
        Me.lblTV.TabIndex = 191
        Me.lblTV.Tag = "13"
        Me.lblTV.Text = "TV"
        Me.lblTV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTV.Visible = False
        '
        'lblI
        '
        Me.lblI.BackColor = System.Drawing.Color.Transparent
        Me.lblI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblI.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblI.Location = New System.Drawing.Point(6, 303)
        Me.lblI.Name = "lblI"
        Me.lblI.Size = New System.Drawing.Size(57, 18)
        Me.lblI.TabIndex = 195
        Me.lblI.Tag = "13"
        Me.lblI.Text = "i"
        Me.lblI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblI.Visible = False
        '
        'lblAtok
        '
        Me.lblAtok.BackColor = System.Drawing.Color.Transparent
        Me.lblAtok.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtok.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtok.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAtok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtok.Location = New System.Drawing.Point(6, 222)
        Me.lblAtok.Name = "lblAtok"
        Me.lblAtok.Size = New System.Drawing.Size(57, 18)
        Me.lblAtok.TabIndex = 196
        Me.lblAtok.Tag = "12"
        Me.lblAtok.Text = "ΔTk"
        Me.lblAtok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAtok.Visible = False
        '
        'lblXKR
        '
        Me.lblXKR.BackColor = System.Drawing.Color.Transparent
        Me.lblXKR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXKR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXKR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblXKR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXKR.Location = New System.Drawing.Point(6, 242)
        Me.lblXKR.Name = "lblXKR"
        Me.lblXKR.Size = New System.Drawing.Size(57, 18)
        Me.lblXKR.TabIndex = 192
        Me.lblXKR.Tag = "13"
        Me.lblXKR.Text = "Xkr"
        Me.lblXKR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblXKR.Visible = False
        '
        'lblYh
        '
        Me.lblYh.BackColor = System.Drawing.Color.Transparent
        Me.lblYh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblYh.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblYh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYh.Location = New System.Drawing.Point(6, 283)
        Me.lblYh.Name = "lblYh"
        Me.lblYh.Size = New System.Drawing.Size(57, 18)
        Me.lblYh.TabIndex = 189
        Me.lblYh.Tag = "12"
        Me.lblYh.Text = "Yh"
        Me.lblYh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblYh.Visible = False
        '
        'lblAtoH
        '
        Me.lblAtoH.BackColor = System.Drawing.Color.Transparent
        Me.lblAtoH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtoH.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtoH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAtoH.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtoH.Location = New System.Drawing.Point(6, 262)
        Me.lblAtoH.Name = "lblAtoH"
        Me.lblAtoH.Size = New System.Drawing.Size(57, 18)
        Me.lblAtoH.TabIndex = 197
        Me.lblAtoH.Tag = "12"
        Me.lblAtoH.Text = "Δth"
        Me.lblAtoH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAtoH.Visible = False
        '
        'lblXKRu
        '
        Me.lblXKRu.BackColor = System.Drawing.Color.Transparent
        Me.lblXKRu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXKRu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXKRu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblXKRu.Location = New System.Drawing.Point(116, 242)
        Me.lblXKRu.Name = "lblXKRu"
        Me.lblXKRu.Size = New System.Drawing.Size(42, 18)
        Me.lblXKRu.TabIndex = 308
        Me.lblXKRu.Tag = "12"
        Me.lblXKRu.Text = "m"
        Me.lblXKRu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXKRu.Visible = False
        '
        'lblYHu
        '
        Me.lblYHu.BackColor = System.Drawing.Color.Transparent
        Me.lblYHu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblYHu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYHu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblYHu.Location = New System.Drawing.Point(116, 283)
        Me.lblYHu.Name = "lblYHu"
        Me.lblYHu.Size = New System.Drawing.Size(42, 18)
        Me.lblYHu.TabIndex = 307
        Me.lblYHu.Tag = "12"
        Me.lblYHu.Text = "m"
        Me.lblYHu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYHu.Visible = False
        '
        'lblATHu
        '
        Me.lblATHu.BackColor = System.Drawing.Color.Transparent
        Me.lblATHu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblATHu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATHu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblATHu.Location = New System.Drawing.Point(116, 262)
        Me.lblATHu.Name = "lblATHu"
        Me.lblATHu.Size = New System.Drawing.Size(42, 18)
        Me.lblATHu.TabIndex = 306
        Me.lblATHu.Tag = "12"
        Me.lblATHu.Text = "K"
        Me.lblATHu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblATHu.Visible = False
        '
        'lblVmax
        '
        Me.lblVmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmax.Location = New System.Drawing.Point(6, 181)
        Me.lblVmax.Name = "lblVmax"
        Me.lblVmax.Size = New System.Drawing.Size(57, 18)
        Me.lblVmax.TabIndex = 194
        Me.lblVmax.Tag = "14"
        Me.lblVmax.Text = "Vmax"
        Me.lblVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVmax.Visible = False
        '
        'lblATKu
        '
        Me.lblATKu.BackColor = System.Drawing.Color.Transparent
        Me.lblATKu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblATKu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATKu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblATKu.Location = New System.Drawing.Point(116, 222)
        Me.lblATKu.Name = "lblATKu"
        Me.lblATKu.Size = New System.Drawing.Size(42, 18)
        Me.lblATKu.TabIndex = 305
        Me.lblATKu.Tag = "12"
        Me.lblATKu.Text = "K"
        Me.lblATKu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblATKu.Visible = False
        '
        'lbly
        '
        Me.lbly.BackColor = System.Drawing.Color.Transparent
        Me.lbly.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbly.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbly.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbly.Location = New System.Drawing.Point(6, 161)
        Me.lbly.Name = "lbly"
        Me.lbly.Size = New System.Drawing.Size(57, 18)
        Me.lbly.TabIndex = 193
        Me.lbly.Tag = "13"
        Me.lbly.Text = "y"
        Me.lbly.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbly.Visible = False
        '
        'lblX
        '
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX.Location = New System.Drawing.Point(6, 141)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(57, 18)
        Me.lblX.TabIndex = 190
        Me.lblX.Tag = "12"
        Me.lblX.Text = "x"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttForm.SetToolTip(Me.lblX, "zz")
        Me.lblX.Visible = False
        '
        'lblXu
        '
        Me.lblXu.BackColor = System.Drawing.Color.Transparent
        Me.lblXu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblXu.Location = New System.Drawing.Point(116, 141)
        Me.lblXu.Name = "lblXu"
        Me.lblXu.Size = New System.Drawing.Size(42, 18)
        Me.lblXu.TabIndex = 304
        Me.lblXu.Tag = "12"
        Me.lblXu.Text = "m"
        Me.lblXu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXu.Visible = False
        '
        'lblYu
        '
        Me.lblYu.BackColor = System.Drawing.Color.Transparent
        Me.lblYu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblYu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblYu.Location = New System.Drawing.Point(116, 161)
        Me.lblYu.Name = "lblYu"
        Me.lblYu.Size = New System.Drawing.Size(42, 18)
        Me.lblYu.TabIndex = 303
        Me.lblYu.Tag = "12"
        Me.lblYu.Text = "m"
        Me.lblYu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYu.Visible = False
        '
        'lblVMAXu
        '
        Me.lblVMAXu.BackColor = System.Drawing.Color.Transparent
        Me.lblVMAXu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVMAXu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMAXu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVMAXu.Location = New System.Drawing.Point(116, 184)
        Me.lblVMAXu.Name = "lblVMAXu"
        Me.lblVMAXu.Size = New System.Drawing.Size(34, 18)
        Me.lblVMAXu.TabIndex = 302
        Me.lblVMAXu.Tag = "12"
        Me.lblVMAXu.Text = "m/s"
        Me.lblVMAXu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVMAXu.Visible = False
        '
        'txtYh
        '
        Me.txtYh.BackColor = System.Drawing.Color.Transparent
        Me.txtYh.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtYh.Location = New System.Drawing.Point(68, 283)
        Me.txtYh.Name = "txtYh"
        Me.txtYh.Size = New System.Drawing.Size(47, 18)
        Me.txtYh.TabIndex = 300
        Me.txtYh.Tag = My.Resources.DISA300.Combinaciones
        Me.txtYh.Text = "0"
        Me.txtYh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtYh.Visible = False
        '
        'txtI
        '
        Me.txtI.BackColor = System.Drawing.Color.Transparent
        Me.txtI.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtI.Location = New System.Drawing.Point(68, 303)
        Me.txtI.Name = "txtI"
        Me.txtI.Size = New System.Drawing.Size(47, 18)
        Me.txtI.TabIndex = 301
        Me.txtI.Tag = My.Resources.DISA300.Combinaciones
        Me.txtI.Text = "0"
        Me.txtI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtI.Visible = False
        '
        'txtTv
        '
        Me.txtTv.BackColor = System.Drawing.Color.Transparent
        Me.txtTv.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtTv.Location = New System.Drawing.Point(68, 323)
        Me.txtTv.Name = "txtTv"
        Me.txtTv.Size = New System.Drawing.Size(47, 18)
        Me.txtTv.TabIndex = 299
        Me.txtTv.Tag = My.Resources.DISA300.Combinaciones
        Me.txtTv.Text = "0"
        Me.txtTv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtTv.Visible = False
        '
        'txtAth
        '
        Me.txtAth.BackColor = System.Drawing.Color.Transparent
        Me.txtAth.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAth.Location = New System.Drawing.Point(68, 262)
        Me.txtAth.Name = "txtAth"
        Me.txtAth.Size = New System.Drawing.Size(47, 18)
        Me.txtAth.TabIndex = 297
        Me.txtAth.Tag = My.Resources.DISA300.Combinaciones
        Me.txtAth.Text = "0"
        Me.txtAth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAth.Visible = False
        '
        'txtAtk
        '
        Me.txtAtk.BackColor = System.Drawing.Color.Transparent
        Me.txtAtk.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAtk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAtk.Location = New System.Drawing.Point(68, 222)
        Me.txtAtk.Name = "txtAtk"
        Me.txtAtk.Size = New System.Drawing.Size(47, 18)
        Me.txtAtk.TabIndex = 298
        Me.txtAtk.Tag = My.Resources.DISA300.Combinaciones
        Me.txtAtk.Text = "0"
        Me.txtAtk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAtk.Visible = False
        '
        'txtXkr
        '
        Me.txtXkr.BackColor = System.Drawing.Color.Transparent
        Me.txtXkr.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXkr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtXkr.Location = New System.Drawing.Point(68, 242)
        Me.txtXkr.Name = "txtXkr"
        Me.txtXkr.Size = New System.Drawing.Size(47, 18)
        Me.txtXkr.TabIndex = 296
        Me.txtXkr.Tag = My.Resources.DISA300.Combinaciones
        Me.txtXkr.Text = "0"
        Me.txtXkr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtXkr.Visible = False
        '
        'txtX
        '
        Me.txtX.BackColor = System.Drawing.Color.Transparent
        Me.txtX.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtX.Location = New System.Drawing.Point(68, 141)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(47, 18)
        Me.txtX.TabIndex = 294
        Me.txtX.Tag = My.Resources.DISA300.Combinaciones
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtX.Visible = False
        '
        'txtY
        '
        Me.txtY.BackColor = System.Drawing.Color.Transparent
        Me.txtY.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtY.Location = New System.Drawing.Point(68, 161)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(47, 18)
        Me.txtY.TabIndex = 295
        Me.txtY.Tag = My.Resources.DISA300.Combinaciones
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtY.Visible = False
        '
        'txtVmax
        '
        Me.txtVmax.BackColor = System.Drawing.Color.Transparent
        Me.txtVmax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVmax.Location = New System.Drawing.Point(68, 184)
        Me.txtVmax.Name = "txtVmax"
        Me.txtVmax.Size = New System.Drawing.Size(47, 18)
        Me.txtVmax.TabIndex = 293
        Me.txtVmax.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVmax.Text = "0"
        Me.txtVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVmax.Visible = False
        '
        'lblVzu_U
        '
        Me.lblVzu_U.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_U.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_U.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_U.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVzu_U.Location = New System.Drawing.Point(116, 36)
        Me.lblVzu_U.Name = "lblVzu_U"
        Me.lblVzu_U.Size = New System.Drawing.Size(66, 30)
        Me.lblVzu_U.TabIndex = 291
        Me.lblVzu_U.Tag = "12"
        Me.lblVzu_U.Text = "m³/h "
        Me.lblVzu_U.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(116, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 18)
        Me.Label8.TabIndex = 289
        Me.Label8.Tag = "12"
        Me.Label8.Text = "dB(A)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(116, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 18)
        Me.Label11.TabIndex = 292
        Me.Label11.Tag = "12"
        Me.Label11.Text = "Pa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.Transparent
        Me.txtVzu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzu.Location = New System.Drawing.Point(63, 41)
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(52, 18)
        Me.txtVzu.TabIndex = 287
        Me.txtVzu.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVzu.Text = "0"
        Me.txtVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtApt
        '
        Me.txtApt.BackColor = System.Drawing.Color.Transparent
        Me.txtApt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtApt.Location = New System.Drawing.Point(63, 62)
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(52, 18)
        Me.txtApt.TabIndex = 288
        Me.txtApt.Tag = My.Resources.DISA300.Combinaciones
        Me.txtApt.Text = "0"
        Me.txtApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwa
        '
        Me.txtLwa.BackColor = System.Drawing.Color.Transparent
        Me.txtLwa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwa.Location = New System.Drawing.Point(63, 82)
        Me.txtLwa.Name = "txtLwa"
        Me.txtLwa.Size = New System.Drawing.Size(52, 18)
        Me.txtLwa.TabIndex = 284
        Me.txtLwa.Tag = My.Resources.DISA300.Combinaciones
        Me.txtLwa.Text = "0"
        Me.txtLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(6, 41)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(57, 18)
        Me.lblVzu.TabIndex = 281
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "Vzu"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwa
        '
        Me.lblLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa.Location = New System.Drawing.Point(6, 82)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(57, 18)
        Me.lblLwa.TabIndex = 282
        Me.lblLwa.Tag = "12"
        Me.lblLwa.Text = "Lwa"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(6, 62)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(57, 18)
        Me.lblApt.TabIndex = 283
        Me.lblApt.Tag = "12"
        Me.lblApt.Text = "Δpt"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picBelvovia
        '
        Me.picBelvovia.Image = My.Resources.Resources.LogoBelvovia
        Me.picBelvovia.Location = New System.Drawing.Point(309, 8)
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
        Me.txtTexto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto.ForeColor = System.Drawing.Color.Black
        Me.txtTexto.limiteMaximo = 0.0R
        Me.txtTexto.limiteMinimo = 0.0R
        Me.txtTexto.Location = New System.Drawing.Point(214, 87)
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(295, 57)
        Me.txtTexto.TabIndex = 3
        Me.txtTexto.valorExcepcion = 0.0R
        '
        'lblFecha
        '
        Me.lblFecha.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(409, 68)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(100, 14)
        Me.lblFecha.TabIndex = 4
        Me.lblFecha.Text = "lblFecha"
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(294, 68)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(100, 14)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picProducto
        '
        Me.picProducto.Location = New System.Drawing.Point(8, 5)
        Me.picProducto.Name = "picProducto"
        Me.picProducto.Size = New System.Drawing.Size(200, 140)
        Me.picProducto.TabIndex = 184
        Me.picProducto.TabStop = False
        '
        'pnProducto
        '
        Me.pnProducto.Controls.Add(Me.txtDescripcionSK)
        Me.pnProducto.Controls.Add(Me.txtSK)
        Me.pnProducto.Controls.Add(Me.txtDatosCalculo)
        Me.pnProducto.Controls.Add(Me.txtDescripcion)
        Me.pnProducto.Controls.Add(Me.txtProducto)
        Me.pnProducto.Location = New System.Drawing.Point(5, 149)
        Me.pnProducto.Name = "pnProducto"
        Me.pnProducto.Size = New System.Drawing.Size(512, 459)
        Me.pnProducto.TabIndex = 183
        '
        'txtDescripcionSK
        '
        Me.txtDescripcionSK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescripcionSK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcionSK.ForeColor = System.Drawing.Color.DimGray
        Me.txtDescripcionSK.Location = New System.Drawing.Point(7, 322)
        Me.txtDescripcionSK.Multiline = True
        Me.txtDescripcionSK.Name = "txtDescripcionSK"
        Me.txtDescripcionSK.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescripcionSK.Size = New System.Drawing.Size(497, 130)
        Me.txtDescripcionSK.TabIndex = 211
        Me.txtDescripcionSK.Text = "Descripcion"
        '
        'txtSK
        '
        Me.txtSK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSK.ForeColor = System.Drawing.Color.DimGray
        Me.txtSK.Location = New System.Drawing.Point(6, 303)
        Me.txtSK.Name = "txtSK"
        Me.txtSK.Size = New System.Drawing.Size(497, 15)
        Me.txtSK.TabIndex = 210
        Me.txtSK.Text = "SK"
        '
        'txtDatosCalculo
        '
        Me.txtDatosCalculo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDatosCalculo.ForeColor = System.Drawing.Color.DimGray
        Me.txtDatosCalculo.Location = New System.Drawing.Point(6, 266)
        Me.txtDatosCalculo.Name = "txtDatosCalculo"
        Me.txtDatosCalculo.Size = New System.Drawing.Size(493, 33)
        Me.txtDatosCalculo.TabIndex = 209
        Me.txtDatosCalculo.Text = "Datos calculo"
        Me.txtDatosCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.Color.White
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescripcion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.ForeColor = System.Drawing.Color.DimGray
        Me.txtDescripcion.Location = New System.Drawing.Point(6, 30)
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.ReadOnly = True
        Me.txtDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescripcion.Size = New System.Drawing.Size(498, 233)
        Me.txtDescripcion.TabIndex = 0
        Me.txtDescripcion.Text = "Descripcion"
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(5, 8)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.ReadOnly = True
        Me.txtProducto.Size = New System.Drawing.Size(502, 16)
        Me.txtProducto.TabIndex = 208
        Me.txtProducto.Tag = "12"
        Me.txtProducto.Text = "Modelo"
        '
        'legVmit
        '
        Me.legVmit.BackColor = System.Drawing.Color.Transparent
        Me.legVmit.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVmit.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVmit.Location = New System.Drawing.Point(175, 202)
        Me.legVmit.Name = "legVmit"
        Me.legVmit.Size = New System.Drawing.Size(310, 18)
        Me.legVmit.TabIndex = 613
        Me.legVmit.Tag = ""
        Me.legVmit.Text = "mittlere Strahlendgeschwindigkeit"
        Me.legVmit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVmit.Visible = False
        '
        'lblVmit
        '
        Me.lblVmit.BackColor = System.Drawing.Color.Transparent
        Me.lblVmit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmit.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVmit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmit.Location = New System.Drawing.Point(6, 202)
        Me.lblVmit.Name = "lblVmit"
        Me.lblVmit.Size = New System.Drawing.Size(57, 18)
        Me.lblVmit.TabIndex = 610
        Me.lblVmit.Tag = "12"
        Me.lblVmit.Text = "Vmit"
        Me.lblVmit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttForm.SetToolTip(Me.lblVmit, "zz")
        Me.lblVmit.Visible = False
        '
        'lblVmitU
        '
        Me.lblVmitU.BackColor = System.Drawing.Color.Transparent
        Me.lblVmitU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmitU.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmitU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVmitU.Location = New System.Drawing.Point(116, 202)
        Me.lblVmitU.Name = "lblVmitU"
        Me.lblVmitU.Size = New System.Drawing.Size(42, 18)
        Me.lblVmitU.TabIndex = 612
        Me.lblVmitU.Tag = "12"
        Me.lblVmitU.Text = "m/s"
        Me.lblVmitU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmitU.Visible = False
        '
        'txtVmit
        '
        Me.txtVmit.BackColor = System.Drawing.Color.Transparent
        Me.txtVmit.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVmit.Location = New System.Drawing.Point(68, 202)
        Me.txtVmit.Name = "txtVmit"
        Me.txtVmit.Size = New System.Drawing.Size(47, 18)
        Me.txtVmit.TabIndex = 611
        Me.txtVmit.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVmit.Text = "0"
        Me.txtVmit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVmit.Visible = False
        '
        'frmFichaDifusorCompleta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(1019, 647)
        Me.MaximumSize = New System.Drawing.Size(1120, 716)
        Me.Name = "frmFichaDifusorCompleta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.pnPrint.ResumeLayout(False)
        Me.pnPrint.PerformLayout()
        Me.pnValores.ResumeLayout(False)
        CType(Me.picVena, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRuido.ResumeLayout(False)
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnProducto.ResumeLayout(False)
        Me.pnProducto.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
