Partial Class frmFichaCNVA
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnPrint = New System.Windows.Forms.Panel()
        Me.lblDLL = New System.Windows.Forms.Label()
        Me.txtTexto = New belvovia.controles.mCaja()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.picBelvovia = New System.Windows.Forms.PictureBox()
        Me.txtProducto = New System.Windows.Forms.Label()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.pnCNVARes = New System.Windows.Forms.Panel()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnPTP = New System.Windows.Forms.Panel()
        Me.txtQTP_F = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtQTP_C = New System.Windows.Forms.Label()
        Me.lblQTp = New System.Windows.Forms.Label()
        Me.txtQTT_F = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtQTT_C = New System.Windows.Forms.Label()
        Me.lblQTT = New System.Windows.Forms.Label()
        Me.txtVENTRADA = New System.Windows.Forms.Label()
        Me.lblVENTRADA = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtConsumo = New System.Windows.Forms.Label()
        Me.lblConsumo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRPM = New System.Windows.Forms.Label()
        Me.lblRPM = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAltura = New System.Windows.Forms.Label()
        Me.lblAltitud = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblHabitacion = New System.Windows.Forms.Label()
        Me.txtLWA = New System.Windows.Forms.Label()
        Me.lblLWA = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCalor = New System.Windows.Forms.Label()
        Me.lblFrio = New System.Windows.Forms.Label()
        Me.txtTSA_C = New System.Windows.Forms.Label()
        Me.txtHRS_C = New System.Windows.Forms.Label()
        Me.txtAPW_C = New System.Windows.Forms.Label()
        Me.txtQT_C = New System.Windows.Forms.Label()
        Me.lblTSA = New System.Windows.Forms.Label()
        Me.lblAPW = New System.Windows.Forms.Label()
        Me.txtQS_C = New System.Windows.Forms.Label()
        Me.lblHRS = New System.Windows.Forms.Label()
        Me.lblQS = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtTSA_F = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtHRS_F = New System.Windows.Forms.Label()
        Me.txtQS_F = New System.Windows.Forms.Label()
        Me.txtAPW_F = New System.Windows.Forms.Label()
        Me.txtQT_F = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblQT = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtHR_C = New System.Windows.Forms.Label()
        Me.lblHR = New System.Windows.Forms.Label()
        Me.txtHR_F = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtCW_C = New System.Windows.Forms.Label()
        Me.txtTR_C = New System.Windows.Forms.Label()
        Me.txtTEW_C = New System.Windows.Forms.Label()
        Me.txtTSW_C = New System.Windows.Forms.Label()
        Me.lblCW = New System.Windows.Forms.Label()
        Me.lblTR = New System.Windows.Forms.Label()
        Me.lblTEW = New System.Windows.Forms.Label()
        Me.lblTSW = New System.Windows.Forms.Label()
        Me.txtCW_F = New System.Windows.Forms.Label()
        Me.txtTR_F = New System.Windows.Forms.Label()
        Me.txtTEW_F = New System.Windows.Forms.Label()
        Me.txtTSW_F = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblVR = New System.Windows.Forms.Label()
        Me.txtVMH = New System.Windows.Forms.Label()
        Me.txtVLS = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnPrimarioRes = New System.Windows.Forms.Panel()
        Me.lblPrimario = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblVPR = New System.Windows.Forms.Label()
        Me.lblf = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtHRP_C = New System.Windows.Forms.Label()
        Me.txtTPR_C = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblTPR = New System.Windows.Forms.Label()
        Me.txtTPR_F = New System.Windows.Forms.Label()
        Me.lblHRP = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtHRP_F = New System.Windows.Forms.Label()
        Me.txtVPRLS = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtVPR = New System.Windows.Forms.Label()
        Me.pnIMG = New System.Windows.Forms.Panel()
        Me.picCNVA = New System.Windows.Forms.PictureBox()
        Me.pnTexto = New System.Windows.Forms.Panel()
        Me.txtTextoCNVA = New System.Windows.Forms.Label()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton()
        Me.tsPortapapeles = New System.Windows.Forms.ToolStripButton()
        Me.tsPIM = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.txtSpfr = New System.Windows.Forms.Label()
        Me.lblSPFr = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.pnPrint.SuspendLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        Me.pnCNVARes.SuspendLayout()
        Me.pnRuido.SuspendLayout()
        Me.pnPTP.SuspendLayout()
        Me.pnPrimarioRes.SuspendLayout()
        Me.pnIMG.SuspendLayout()
        CType(Me.picCNVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTexto.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnPrint)
        Me.pnTotal.Size = New System.Drawing.Size(1034, 674)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(1034, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(1034, 32)
        '
        'pnPrint
        '
        Me.pnPrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPrint.Controls.Add(Me.lblDLL)
        Me.pnPrint.Controls.Add(Me.txtTexto)
        Me.pnPrint.Controls.Add(Me.lblFecha)
        Me.pnPrint.Controls.Add(Me.lblVersion)
        Me.pnPrint.Controls.Add(Me.picBelvovia)
        Me.pnPrint.Controls.Add(Me.txtProducto)
        Me.pnPrint.Controls.Add(Me.pnCalculo)
        Me.pnPrint.Controls.Add(Me.pnIMG)
        Me.pnPrint.Controls.Add(Me.pnTexto)
        Me.pnPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnPrint.Location = New System.Drawing.Point(0, 0)
        Me.pnPrint.Name = "pnPrint"
        Me.pnPrint.Size = New System.Drawing.Size(1034, 674)
        Me.pnPrint.TabIndex = 187
        '
        'lblDLL
        '
        Me.lblDLL.AutoSize = True
        Me.lblDLL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLL.Location = New System.Drawing.Point(916, 627)
        Me.lblDLL.Name = "lblDLL"
        Me.lblDLL.Size = New System.Drawing.Size(41, 13)
        Me.lblDLL.TabIndex = 394
        Me.lblDLL.Text = "lblDLL"
        Me.lblDLL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTexto
        '
        Me.txtTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTexto.conDecimal = False
        Me.txtTexto.conNegativo = False
        Me.txtTexto.conTexto = True
        Me.txtTexto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto.ForeColor = System.Drawing.Color.Black
        Me.txtTexto.limiteMaximo = 0R
        Me.txtTexto.limiteMinimo = 0R
        Me.txtTexto.Location = New System.Drawing.Point(568, 570)
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(459, 45)
        Me.txtTexto.TabIndex = 355
        Me.txtTexto.valorExcepcion = 0R
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(746, 645)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(53, 13)
        Me.lblFecha.TabIndex = 329
        Me.lblFecha.Text = "lblFecha"
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(746, 627)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(62, 13)
        Me.lblVersion.TabIndex = 328
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picBelvovia
        '
        Me.picBelvovia.Image = My.Resources.Resources.LogoBelvovia
        Me.picBelvovia.Location = New System.Drawing.Point(569, 618)
        Me.picBelvovia.Name = "picBelvovia"
        Me.picBelvovia.Size = New System.Drawing.Size(165, 48)
        Me.picBelvovia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBelvovia.TabIndex = 188
        Me.picBelvovia.TabStop = False
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(4, 8)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(1024, 24)
        Me.txtProducto.TabIndex = 329
        Me.txtProducto.Tag = "12"
        Me.txtProducto.Text = "Modelo"
        Me.txtProducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.pnCNVARes)
        Me.pnCalculo.Controls.Add(Me.pnPrimarioRes)
        Me.pnCalculo.donde = CType(1, belvovia.controles.orientacion)
        Me.pnCalculo.Location = New System.Drawing.Point(568, 35)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(459, 531)
        Me.pnCalculo.TabIndex = 325
        Me.pnCalculo.tamano = CType(3, belvovia.controles.tamano)
        Me.pnCalculo.titulo = "Calculo"
        '
        'pnCNVARes
        '
        Me.pnCNVARes.Controls.Add(Me.txtSpfr)
        Me.pnCNVARes.Controls.Add(Me.lblSPFr)
        Me.pnCNVARes.Controls.Add(Me.Label57)
        Me.pnCNVARes.Controls.Add(Me.pnRuido)
        Me.pnCNVARes.Controls.Add(Me.pnPTP)
        Me.pnCNVARes.Controls.Add(Me.txtQTT_F)
        Me.pnCNVARes.Controls.Add(Me.Label3)
        Me.pnCNVARes.Controls.Add(Me.txtQTT_C)
        Me.pnCNVARes.Controls.Add(Me.lblQTT)
        Me.pnCNVARes.Controls.Add(Me.txtVENTRADA)
        Me.pnCNVARes.Controls.Add(Me.lblVENTRADA)
        Me.pnCNVARes.Controls.Add(Me.Label21)
        Me.pnCNVARes.Controls.Add(Me.txtConsumo)
        Me.pnCNVARes.Controls.Add(Me.lblConsumo)
        Me.pnCNVARes.Controls.Add(Me.Label9)
        Me.pnCNVARes.Controls.Add(Me.txtRPM)
        Me.pnCNVARes.Controls.Add(Me.lblRPM)
        Me.pnCNVARes.Controls.Add(Me.Label6)
        Me.pnCNVARes.Controls.Add(Me.txtAltura)
        Me.pnCNVARes.Controls.Add(Me.lblAltitud)
        Me.pnCNVARes.Controls.Add(Me.Label5)
        Me.pnCNVARes.Controls.Add(Me.lblHabitacion)
        Me.pnCNVARes.Controls.Add(Me.txtLWA)
        Me.pnCNVARes.Controls.Add(Me.lblLWA)
        Me.pnCNVARes.Controls.Add(Me.Label1)
        Me.pnCNVARes.Controls.Add(Me.lblCalor)
        Me.pnCNVARes.Controls.Add(Me.lblFrio)
        Me.pnCNVARes.Controls.Add(Me.txtTSA_C)
        Me.pnCNVARes.Controls.Add(Me.txtHRS_C)
        Me.pnCNVARes.Controls.Add(Me.txtAPW_C)
        Me.pnCNVARes.Controls.Add(Me.txtQT_C)
        Me.pnCNVARes.Controls.Add(Me.lblTSA)
        Me.pnCNVARes.Controls.Add(Me.lblAPW)
        Me.pnCNVARes.Controls.Add(Me.txtQS_C)
        Me.pnCNVARes.Controls.Add(Me.lblHRS)
        Me.pnCNVARes.Controls.Add(Me.lblQS)
        Me.pnCNVARes.Controls.Add(Me.Label39)
        Me.pnCNVARes.Controls.Add(Me.txtTSA_F)
        Me.pnCNVARes.Controls.Add(Me.Label35)
        Me.pnCNVARes.Controls.Add(Me.txtHRS_F)
        Me.pnCNVARes.Controls.Add(Me.txtQS_F)
        Me.pnCNVARes.Controls.Add(Me.txtAPW_F)
        Me.pnCNVARes.Controls.Add(Me.txtQT_F)
        Me.pnCNVARes.Controls.Add(Me.Label34)
        Me.pnCNVARes.Controls.Add(Me.lblQT)
        Me.pnCNVARes.Controls.Add(Me.Label36)
        Me.pnCNVARes.Controls.Add(Me.Label38)
        Me.pnCNVARes.Controls.Add(Me.txtHR_C)
        Me.pnCNVARes.Controls.Add(Me.lblHR)
        Me.pnCNVARes.Controls.Add(Me.txtHR_F)
        Me.pnCNVARes.Controls.Add(Me.Label22)
        Me.pnCNVARes.Controls.Add(Me.txtCW_C)
        Me.pnCNVARes.Controls.Add(Me.txtTR_C)
        Me.pnCNVARes.Controls.Add(Me.txtTEW_C)
        Me.pnCNVARes.Controls.Add(Me.txtTSW_C)
        Me.pnCNVARes.Controls.Add(Me.lblCW)
        Me.pnCNVARes.Controls.Add(Me.lblTR)
        Me.pnCNVARes.Controls.Add(Me.lblTEW)
        Me.pnCNVARes.Controls.Add(Me.lblTSW)
        Me.pnCNVARes.Controls.Add(Me.txtCW_F)
        Me.pnCNVARes.Controls.Add(Me.txtTR_F)
        Me.pnCNVARes.Controls.Add(Me.txtTEW_F)
        Me.pnCNVARes.Controls.Add(Me.txtTSW_F)
        Me.pnCNVARes.Controls.Add(Me.Label16)
        Me.pnCNVARes.Controls.Add(Me.Label10)
        Me.pnCNVARes.Controls.Add(Me.Label18)
        Me.pnCNVARes.Controls.Add(Me.Label15)
        Me.pnCNVARes.Controls.Add(Me.lblVR)
        Me.pnCNVARes.Controls.Add(Me.txtVMH)
        Me.pnCNVARes.Controls.Add(Me.txtVLS)
        Me.pnCNVARes.Controls.Add(Me.Label19)
        Me.pnCNVARes.Controls.Add(Me.Label12)
        Me.pnCNVARes.Location = New System.Drawing.Point(47, 93)
        Me.pnCNVARes.Name = "pnCNVARes"
        Me.pnCNVARes.Size = New System.Drawing.Size(407, 434)
        Me.pnCNVARes.TabIndex = 481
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
        Me.pnRuido.Controls.Add(Me.Label2)
        Me.pnRuido.Controls.Add(Me.Label4)
        Me.pnRuido.Controls.Add(Me.Label7)
        Me.pnRuido.Controls.Add(Me.Label8)
        Me.pnRuido.Controls.Add(Me.Label29)
        Me.pnRuido.Controls.Add(Me.Label25)
        Me.pnRuido.Controls.Add(Me.Label11)
        Me.pnRuido.donde = CType(0, belvovia.controles.orientacion)
        Me.pnRuido.Location = New System.Drawing.Point(80, 145)
        Me.pnRuido.Name = "pnRuido"
        Me.hpForm.SetShowHelp(Me.pnRuido, True)
        Me.pnRuido.Size = New System.Drawing.Size(318, 51)
        Me.pnRuido.TabIndex = 607
        Me.pnRuido.tamano = CType(0, belvovia.controles.tamano)
        Me.pnRuido.titulo = ""
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label41.Location = New System.Drawing.Point(9, 26)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(25, 22)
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
        Me.txt8000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt8000st.Location = New System.Drawing.Point(259, 26)
        Me.txt8000st.Name = "txt8000st"
        Me.txt8000st.Size = New System.Drawing.Size(33, 22)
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
        Me.txt4000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt4000st.Location = New System.Drawing.Point(227, 26)
        Me.txt4000st.Name = "txt4000st"
        Me.txt4000st.Size = New System.Drawing.Size(33, 22)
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
        Me.txt2000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt2000st.Location = New System.Drawing.Point(195, 26)
        Me.txt2000st.Name = "txt2000st"
        Me.txt2000st.Size = New System.Drawing.Size(33, 22)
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
        Me.txt1000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt1000st.Location = New System.Drawing.Point(163, 26)
        Me.txt1000st.Name = "txt1000st"
        Me.txt1000st.Size = New System.Drawing.Size(33, 22)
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
        Me.txt500st.ForeColor = System.Drawing.Color.DimGray
        Me.txt500st.Location = New System.Drawing.Point(131, 26)
        Me.txt500st.Name = "txt500st"
        Me.txt500st.Size = New System.Drawing.Size(33, 22)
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
        Me.txt250st.ForeColor = System.Drawing.Color.DimGray
        Me.txt250st.Location = New System.Drawing.Point(99, 26)
        Me.txt250st.Name = "txt250st"
        Me.txt250st.Size = New System.Drawing.Size(33, 22)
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
        Me.txt125st.ForeColor = System.Drawing.Color.DimGray
        Me.txt125st.Location = New System.Drawing.Point(67, 26)
        Me.txt125st.Name = "txt125st"
        Me.txt125st.Size = New System.Drawing.Size(33, 22)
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
        Me.txt63st.ForeColor = System.Drawing.Color.DimGray
        Me.txt63st.Location = New System.Drawing.Point(35, 26)
        Me.txt63st.Name = "txt63st"
        Me.txt63st.Size = New System.Drawing.Size(33, 22)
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
        Me.Label40.Location = New System.Drawing.Point(8, 7)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(25, 22)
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
        Me.Label37.Location = New System.Drawing.Point(35, 7)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 22)
        Me.Label37.TabIndex = 565
        Me.Label37.Tag = "12"
        Me.Label37.Text = "63"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(163, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 22)
        Me.Label2.TabIndex = 569
        Me.Label2.Tag = "12"
        Me.Label2.Text = "1k"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(195, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 22)
        Me.Label4.TabIndex = 570
        Me.Label4.Tag = "12"
        Me.Label4.Text = "2k"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(227, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 22)
        Me.Label7.TabIndex = 571
        Me.Label7.Tag = "12"
        Me.Label7.Text = "4k"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(259, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 22)
        Me.Label8.TabIndex = 572
        Me.Label8.Tag = "12"
        Me.Label8.Text = "8k"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(99, 7)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 22)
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
        Me.Label25.Location = New System.Drawing.Point(131, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(33, 22)
        Me.Label25.TabIndex = 568
        Me.Label25.Tag = "12"
        Me.Label25.Text = "500"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(67, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 22)
        Me.Label11.TabIndex = 567
        Me.Label11.Tag = "12"
        Me.Label11.Text = "125"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnPTP
        '
        Me.pnPTP.Controls.Add(Me.txtQTP_F)
        Me.pnPTP.Controls.Add(Me.Label26)
        Me.pnPTP.Controls.Add(Me.txtQTP_C)
        Me.pnPTP.Controls.Add(Me.lblQTp)
        Me.pnPTP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnPTP.Location = New System.Drawing.Point(3, 396)
        Me.pnPTP.Name = "pnPTP"
        Me.pnPTP.Size = New System.Drawing.Size(402, 18)
        Me.pnPTP.TabIndex = 553
        '
        'txtQTP_F
        '
        Me.txtQTP_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQTP_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTP_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTP_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQTP_F.Location = New System.Drawing.Point(213, 2)
        Me.txtQTP_F.Name = "txtQTP_F"
        Me.txtQTP_F.Size = New System.Drawing.Size(56, 15)
        Me.txtQTP_F.TabIndex = 539
        Me.txtQTP_F.Text = "0"
        Me.txtQTP_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label26.Location = New System.Drawing.Point(364, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 15)
        Me.Label26.TabIndex = 538
        Me.Label26.Tag = "12"
        Me.Label26.Text = "kW"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQTP_C
        '
        Me.txtQTP_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQTP_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTP_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTP_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQTP_C.Location = New System.Drawing.Point(295, 2)
        Me.txtQTP_C.Name = "txtQTP_C"
        Me.txtQTP_C.Size = New System.Drawing.Size(56, 15)
        Me.txtQTP_C.TabIndex = 540
        Me.txtQTP_C.Text = "0"
        Me.txtQTP_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQTp
        '
        Me.lblQTp.BackColor = System.Drawing.Color.Transparent
        Me.lblQTp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQTp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQTp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQTp.Location = New System.Drawing.Point(17, 2)
        Me.lblQTp.Name = "lblQTp"
        Me.lblQTp.Size = New System.Drawing.Size(181, 15)
        Me.lblQTp.TabIndex = 537
        Me.lblQTp.Tag = "12"
        Me.lblQTp.Text = "Potencia total primario"
        Me.lblQTp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQTT_F
        '
        Me.txtQTT_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQTT_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTT_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTT_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQTT_F.Location = New System.Drawing.Point(215, 415)
        Me.txtQTT_F.Name = "txtQTT_F"
        Me.txtQTT_F.Size = New System.Drawing.Size(56, 15)
        Me.txtQTT_F.TabIndex = 551
        Me.txtQTT_F.Text = "0"
        Me.txtQTT_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.Location = New System.Drawing.Point(366, 415)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 15)
        Me.Label3.TabIndex = 550
        Me.Label3.Tag = "12"
        Me.Label3.Text = "kW"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQTT_C
        '
        Me.txtQTT_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQTT_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTT_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTT_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQTT_C.Location = New System.Drawing.Point(297, 415)
        Me.txtQTT_C.Name = "txtQTT_C"
        Me.txtQTT_C.Size = New System.Drawing.Size(56, 15)
        Me.txtQTT_C.TabIndex = 552
        Me.txtQTT_C.Text = "0"
        Me.txtQTT_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQTT
        '
        Me.lblQTT.BackColor = System.Drawing.Color.Transparent
        Me.lblQTT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQTT.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQTT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQTT.Location = New System.Drawing.Point(5, 415)
        Me.lblQTT.Name = "lblQTT"
        Me.lblQTT.Size = New System.Drawing.Size(197, 15)
        Me.lblQTT.TabIndex = 549
        Me.lblQTT.Tag = "12"
        Me.lblQTT.Text = "Potencia total (Qt)"
        Me.lblQTT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVENTRADA
        '
        Me.txtVENTRADA.BackColor = System.Drawing.Color.Transparent
        Me.txtVENTRADA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVENTRADA.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVENTRADA.ForeColor = System.Drawing.Color.DimGray
        Me.txtVENTRADA.Location = New System.Drawing.Point(216, 59)
        Me.txtVENTRADA.Name = "txtVENTRADA"
        Me.txtVENTRADA.Size = New System.Drawing.Size(65, 15)
        Me.txtVENTRADA.TabIndex = 548
        Me.txtVENTRADA.Text = "0"
        Me.txtVENTRADA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVENTRADA
        '
        Me.lblVENTRADA.BackColor = System.Drawing.Color.Transparent
        Me.lblVENTRADA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVENTRADA.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVENTRADA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVENTRADA.Location = New System.Drawing.Point(6, 57)
        Me.lblVENTRADA.Name = "lblVENTRADA"
        Me.lblVENTRADA.Size = New System.Drawing.Size(212, 15)
        Me.lblVENTRADA.TabIndex = 546
        Me.lblVENTRADA.Tag = "12"
        Me.lblVENTRADA.Text = "Señal del ventilador"
        Me.lblVENTRADA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label21.Location = New System.Drawing.Point(284, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 15)
        Me.Label21.TabIndex = 547
        Me.Label21.Tag = "12"
        Me.Label21.Text = "V"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConsumo
        '
        Me.txtConsumo.BackColor = System.Drawing.Color.Transparent
        Me.txtConsumo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtConsumo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsumo.ForeColor = System.Drawing.Color.DimGray
        Me.txtConsumo.Location = New System.Drawing.Point(215, 93)
        Me.txtConsumo.Name = "txtConsumo"
        Me.txtConsumo.Size = New System.Drawing.Size(65, 15)
        Me.txtConsumo.TabIndex = 545
        Me.txtConsumo.Text = "0"
        Me.txtConsumo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConsumo
        '
        Me.lblConsumo.BackColor = System.Drawing.Color.Transparent
        Me.lblConsumo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConsumo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsumo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblConsumo.Location = New System.Drawing.Point(6, 93)
        Me.lblConsumo.Name = "lblConsumo"
        Me.lblConsumo.Size = New System.Drawing.Size(212, 15)
        Me.lblConsumo.TabIndex = 543
        Me.lblConsumo.Tag = "12"
        Me.lblConsumo.Text = "Consumo del ventilador"
        Me.lblConsumo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.Location = New System.Drawing.Point(284, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 15)
        Me.Label9.TabIndex = 544
        Me.Label9.Tag = "12"
        Me.Label9.Text = "W"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRPM
        '
        Me.txtRPM.BackColor = System.Drawing.Color.Transparent
        Me.txtRPM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtRPM.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRPM.ForeColor = System.Drawing.Color.DimGray
        Me.txtRPM.Location = New System.Drawing.Point(215, 40)
        Me.txtRPM.Name = "txtRPM"
        Me.txtRPM.Size = New System.Drawing.Size(65, 15)
        Me.txtRPM.TabIndex = 542
        Me.txtRPM.Text = "0"
        Me.txtRPM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRPM
        '
        Me.lblRPM.BackColor = System.Drawing.Color.Transparent
        Me.lblRPM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRPM.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRPM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRPM.Location = New System.Drawing.Point(6, 39)
        Me.lblRPM.Name = "lblRPM"
        Me.lblRPM.Size = New System.Drawing.Size(212, 15)
        Me.lblRPM.TabIndex = 540
        Me.lblRPM.Tag = "12"
        Me.lblRPM.Text = "RPM del ventilador "
        Me.lblRPM.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.Location = New System.Drawing.Point(284, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 15)
        Me.Label6.TabIndex = 541
        Me.Label6.Tag = "12"
        Me.Label6.Text = "%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAltura
        '
        Me.txtAltura.BackColor = System.Drawing.Color.Transparent
        Me.txtAltura.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAltura.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltura.ForeColor = System.Drawing.Color.DimGray
        Me.txtAltura.Location = New System.Drawing.Point(215, 21)
        Me.txtAltura.Name = "txtAltura"
        Me.txtAltura.Size = New System.Drawing.Size(65, 15)
        Me.txtAltura.TabIndex = 539
        Me.txtAltura.Text = "0"
        Me.txtAltura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAltitud
        '
        Me.lblAltitud.BackColor = System.Drawing.Color.Transparent
        Me.lblAltitud.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAltitud.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAltitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAltitud.Location = New System.Drawing.Point(6, 21)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Size = New System.Drawing.Size(212, 15)
        Me.lblAltitud.TabIndex = 537
        Me.lblAltitud.Tag = "12"
        Me.lblAltitud.Text = "Altura"
        Me.lblAltitud.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.Location = New System.Drawing.Point(284, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 15)
        Me.Label5.TabIndex = 538
        Me.Label5.Tag = "12"
        Me.Label5.Text = "m"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHabitacion
        '
        Me.lblHabitacion.AutoSize = True
        Me.lblHabitacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHabitacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHabitacion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHabitacion.ForeColor = System.Drawing.Color.White
        Me.lblHabitacion.Location = New System.Drawing.Point(5, 3)
        Me.lblHabitacion.Name = "lblHabitacion"
        Me.lblHabitacion.Size = New System.Drawing.Size(44, 14)
        Me.lblHabitacion.TabIndex = 536
        Me.lblHabitacion.Tag = "12"
        Me.lblHabitacion.Text = "CNVA"
        Me.lblHabitacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLWA
        '
        Me.txtLWA.BackColor = System.Drawing.Color.Transparent
        Me.txtLWA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWA.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWA.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWA.Location = New System.Drawing.Point(216, 129)
        Me.txtLWA.Name = "txtLWA"
        Me.txtLWA.Size = New System.Drawing.Size(65, 15)
        Me.txtLWA.TabIndex = 535
        Me.txtLWA.Text = "0"
        Me.txtLWA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLWA
        '
        Me.lblLWA.BackColor = System.Drawing.Color.Transparent
        Me.lblLWA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWA.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWA.Location = New System.Drawing.Point(6, 129)
        Me.lblLWA.Name = "lblLWA"
        Me.lblLWA.Size = New System.Drawing.Size(212, 15)
        Me.lblLWA.TabIndex = 533
        Me.lblLWA.Tag = "12"
        Me.lblLWA.Text = "Potencia sonora"
        Me.lblLWA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.Location = New System.Drawing.Point(284, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 534
        Me.Label1.Tag = "12"
        Me.Label1.Text = "dB(A)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalor
        '
        Me.lblCalor.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor.ForeColor = System.Drawing.Color.White
        Me.lblCalor.Location = New System.Drawing.Point(279, 199)
        Me.lblCalor.Name = "lblCalor"
        Me.lblCalor.Size = New System.Drawing.Size(124, 18)
        Me.lblCalor.TabIndex = 527
        Me.lblCalor.Tag = "12"
        Me.lblCalor.Text = "Calor"
        Me.lblCalor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFrio
        '
        Me.lblFrio.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio.ForeColor = System.Drawing.Color.White
        Me.lblFrio.Location = New System.Drawing.Point(154, 199)
        Me.lblFrio.Name = "lblFrio"
        Me.lblFrio.Size = New System.Drawing.Size(126, 18)
        Me.lblFrio.TabIndex = 526
        Me.lblFrio.Tag = "12"
        Me.lblFrio.Text = "Frio"
        Me.lblFrio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTSA_C
        '
        Me.txtTSA_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSA_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSA_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSA_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTSA_C.Location = New System.Drawing.Point(298, 326)
        Me.txtTSA_C.Name = "txtTSA_C"
        Me.txtTSA_C.Size = New System.Drawing.Size(56, 15)
        Me.txtTSA_C.TabIndex = 525
        Me.txtTSA_C.Text = "0"
        Me.txtTSA_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRS_C
        '
        Me.txtHRS_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRS_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRS_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRS_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRS_C.Location = New System.Drawing.Point(298, 344)
        Me.txtHRS_C.Name = "txtHRS_C"
        Me.txtHRS_C.Size = New System.Drawing.Size(56, 15)
        Me.txtHRS_C.TabIndex = 524
        Me.txtHRS_C.Text = "0"
        Me.txtHRS_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPW_C
        '
        Me.txtAPW_C.BackColor = System.Drawing.Color.Transparent
        Me.txtAPW_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPW_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPW_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtAPW_C.Location = New System.Drawing.Point(298, 272)
        Me.txtAPW_C.Name = "txtAPW_C"
        Me.txtAPW_C.Size = New System.Drawing.Size(56, 15)
        Me.txtAPW_C.TabIndex = 523
        Me.txtAPW_C.Text = "0"
        Me.txtAPW_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_C
        '
        Me.txtQT_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQT_C.Location = New System.Drawing.Point(298, 380)
        Me.txtQT_C.Name = "txtQT_C"
        Me.txtQT_C.Size = New System.Drawing.Size(56, 15)
        Me.txtQT_C.TabIndex = 522
        Me.txtQT_C.Text = "0"
        Me.txtQT_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSA
        '
        Me.lblTSA.BackColor = System.Drawing.Color.Transparent
        Me.lblTSA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSA.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSA.Location = New System.Drawing.Point(4, 326)
        Me.lblTSA.Name = "lblTSA"
        Me.lblTSA.Size = New System.Drawing.Size(199, 15)
        Me.lblTSA.TabIndex = 510
        Me.lblTSA.Tag = "12"
        Me.lblTSA.Text = "Temp. salida aire"
        Me.lblTSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPW
        '
        Me.lblAPW.BackColor = System.Drawing.Color.Transparent
        Me.lblAPW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPW.Location = New System.Drawing.Point(4, 272)
        Me.lblAPW.Name = "lblAPW"
        Me.lblAPW.Size = New System.Drawing.Size(199, 15)
        Me.lblAPW.TabIndex = 509
        Me.lblAPW.Tag = "12"
        Me.lblAPW.Text = "Perdida Carga"
        Me.lblAPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQS_C
        '
        Me.txtQS_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQS_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQS_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQS_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQS_C.Location = New System.Drawing.Point(298, 362)
        Me.txtQS_C.Name = "txtQS_C"
        Me.txtQS_C.Size = New System.Drawing.Size(56, 15)
        Me.txtQS_C.TabIndex = 521
        Me.txtQS_C.Text = "0"
        Me.txtQS_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtQS_C.Visible = False
        '
        'lblHRS
        '
        Me.lblHRS.BackColor = System.Drawing.Color.Transparent
        Me.lblHRS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRS.Location = New System.Drawing.Point(4, 344)
        Me.lblHRS.Name = "lblHRS"
        Me.lblHRS.Size = New System.Drawing.Size(199, 15)
        Me.lblHRS.TabIndex = 507
        Me.lblHRS.Tag = "12"
        Me.lblHRS.Text = "HR salida"
        Me.lblHRS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQS
        '
        Me.lblQS.BackColor = System.Drawing.Color.Transparent
        Me.lblQS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQS.Location = New System.Drawing.Point(4, 362)
        Me.lblQS.Name = "lblQS"
        Me.lblQS.Size = New System.Drawing.Size(199, 15)
        Me.lblQS.TabIndex = 508
        Me.lblQS.Tag = "12"
        Me.lblQS.Text = "Potencia Sensible CNVA"
        Me.lblQS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label39.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label39.Location = New System.Drawing.Point(367, 362)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(36, 15)
        Me.Label39.TabIndex = 512
        Me.Label39.Tag = "12"
        Me.Label39.Text = "kW"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTSA_F
        '
        Me.txtTSA_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTSA_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSA_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSA_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTSA_F.Location = New System.Drawing.Point(216, 326)
        Me.txtTSA_F.Name = "txtTSA_F"
        Me.txtTSA_F.Size = New System.Drawing.Size(56, 15)
        Me.txtTSA_F.TabIndex = 520
        Me.txtTSA_F.Text = "0"
        Me.txtTSA_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label35.Location = New System.Drawing.Point(367, 380)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(36, 15)
        Me.Label35.TabIndex = 514
        Me.Label35.Tag = "12"
        Me.Label35.Text = "kW"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHRS_F
        '
        Me.txtHRS_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRS_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRS_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRS_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRS_F.Location = New System.Drawing.Point(216, 344)
        Me.txtHRS_F.Name = "txtHRS_F"
        Me.txtHRS_F.Size = New System.Drawing.Size(56, 15)
        Me.txtHRS_F.TabIndex = 519
        Me.txtHRS_F.Text = "0"
        Me.txtHRS_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQS_F
        '
        Me.txtQS_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQS_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQS_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQS_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQS_F.Location = New System.Drawing.Point(216, 362)
        Me.txtQS_F.Name = "txtQS_F"
        Me.txtQS_F.Size = New System.Drawing.Size(56, 15)
        Me.txtQS_F.TabIndex = 516
        Me.txtQS_F.Text = "0"
        Me.txtQS_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPW_F
        '
        Me.txtAPW_F.BackColor = System.Drawing.Color.Transparent
        Me.txtAPW_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPW_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPW_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtAPW_F.Location = New System.Drawing.Point(216, 272)
        Me.txtAPW_F.Name = "txtAPW_F"
        Me.txtAPW_F.Size = New System.Drawing.Size(56, 15)
        Me.txtAPW_F.TabIndex = 518
        Me.txtAPW_F.Text = "0"
        Me.txtAPW_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_F
        '
        Me.txtQT_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQT_F.Location = New System.Drawing.Point(216, 380)
        Me.txtQT_F.Name = "txtQT_F"
        Me.txtQT_F.Size = New System.Drawing.Size(56, 15)
        Me.txtQT_F.TabIndex = 517
        Me.txtQT_F.Text = "0"
        Me.txtQT_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label34.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label34.Location = New System.Drawing.Point(367, 344)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 15)
        Me.Label34.TabIndex = 515
        Me.Label34.Tag = "12"
        Me.Label34.Text = "%"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQT
        '
        Me.lblQT.BackColor = System.Drawing.Color.Transparent
        Me.lblQT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQT.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQT.Location = New System.Drawing.Point(4, 380)
        Me.lblQT.Name = "lblQT"
        Me.lblQT.Size = New System.Drawing.Size(199, 15)
        Me.lblQT.TabIndex = 506
        Me.lblQT.Tag = "12"
        Me.lblQT.Text = "Potencia total CNV"
        Me.lblQT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label36.Location = New System.Drawing.Point(367, 326)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(36, 15)
        Me.Label36.TabIndex = 513
        Me.Label36.Tag = "12"
        Me.Label36.Text = "ºC"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label38.Location = New System.Drawing.Point(367, 272)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 15)
        Me.Label38.TabIndex = 511
        Me.Label38.Tag = "12"
        Me.Label38.Text = "kPa"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHR_C
        '
        Me.txtHR_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHR_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHR_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHR_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHR_C.Location = New System.Drawing.Point(298, 308)
        Me.txtHR_C.Name = "txtHR_C"
        Me.txtHR_C.Size = New System.Drawing.Size(56, 15)
        Me.txtHR_C.TabIndex = 505
        Me.txtHR_C.Text = "0"
        Me.txtHR_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHR
        '
        Me.lblHR.BackColor = System.Drawing.Color.Transparent
        Me.lblHR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHR.Location = New System.Drawing.Point(4, 308)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Size = New System.Drawing.Size(199, 15)
        Me.lblHR.TabIndex = 502
        Me.lblHR.Tag = "12"
        Me.lblHR.Text = "Humedad relativa"
        Me.lblHR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHR_F
        '
        Me.txtHR_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHR_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHR_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHR_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHR_F.Location = New System.Drawing.Point(216, 308)
        Me.txtHR_F.Name = "txtHR_F"
        Me.txtHR_F.Size = New System.Drawing.Size(56, 15)
        Me.txtHR_F.TabIndex = 504
        Me.txtHR_F.Text = "0"
        Me.txtHR_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label22.Location = New System.Drawing.Point(367, 308)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 15)
        Me.Label22.TabIndex = 503
        Me.Label22.Tag = "12"
        Me.Label22.Text = "%"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCW_C
        '
        Me.txtCW_C.BackColor = System.Drawing.Color.Transparent
        Me.txtCW_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCW_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtCW_C.Location = New System.Drawing.Point(298, 254)
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Size = New System.Drawing.Size(56, 15)
        Me.txtCW_C.TabIndex = 501
        Me.txtCW_C.Text = "0"
        Me.txtCW_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTR_C
        '
        Me.txtTR_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTR_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTR_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTR_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTR_C.Location = New System.Drawing.Point(298, 290)
        Me.txtTR_C.Name = "txtTR_C"
        Me.txtTR_C.Size = New System.Drawing.Size(56, 15)
        Me.txtTR_C.TabIndex = 500
        Me.txtTR_C.Text = "0"
        Me.txtTR_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEW_C
        '
        Me.txtTEW_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTEW_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEW_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEW_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTEW_C.Location = New System.Drawing.Point(298, 218)
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Size = New System.Drawing.Size(56, 15)
        Me.txtTEW_C.TabIndex = 499
        Me.txtTEW_C.Text = "0"
        Me.txtTEW_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSW_C
        '
        Me.txtTSW_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSW_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSW_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSW_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTSW_C.Location = New System.Drawing.Point(298, 236)
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Size = New System.Drawing.Size(56, 15)
        Me.txtTSW_C.TabIndex = 498
        Me.txtTSW_C.Text = "0"
        Me.txtTSW_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCW
        '
        Me.lblCW.BackColor = System.Drawing.Color.Transparent
        Me.lblCW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCW.Location = New System.Drawing.Point(4, 254)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Size = New System.Drawing.Size(199, 15)
        Me.lblCW.TabIndex = 489
        Me.lblCW.Tag = "12"
        Me.lblCW.Text = "Caudal Liquido"
        Me.lblCW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTR
        '
        Me.lblTR.BackColor = System.Drawing.Color.Transparent
        Me.lblTR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTR.Location = New System.Drawing.Point(4, 290)
        Me.lblTR.Name = "lblTR"
        Me.lblTR.Size = New System.Drawing.Size(199, 15)
        Me.lblTR.TabIndex = 488
        Me.lblTR.Tag = "12"
        Me.lblTR.Text = "Entrada aire"
        Me.lblTR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEW
        '
        Me.lblTEW.BackColor = System.Drawing.Color.Transparent
        Me.lblTEW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEW.Location = New System.Drawing.Point(4, 218)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Size = New System.Drawing.Size(199, 15)
        Me.lblTEW.TabIndex = 487
        Me.lblTEW.Tag = "12"
        Me.lblTEW.Text = "Entrada Liquido"
        Me.lblTEW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSW
        '
        Me.lblTSW.BackColor = System.Drawing.Color.Transparent
        Me.lblTSW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSW.Location = New System.Drawing.Point(4, 236)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Size = New System.Drawing.Size(199, 15)
        Me.lblTSW.TabIndex = 486
        Me.lblTSW.Tag = "12"
        Me.lblTSW.Text = "Salida Liquido"
        Me.lblTSW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCW_F
        '
        Me.txtCW_F.BackColor = System.Drawing.Color.Transparent
        Me.txtCW_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCW_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtCW_F.Location = New System.Drawing.Point(216, 254)
        Me.txtCW_F.Name = "txtCW_F"
        Me.txtCW_F.Size = New System.Drawing.Size(56, 15)
        Me.txtCW_F.TabIndex = 497
        Me.txtCW_F.Text = "0"
        Me.txtCW_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTR_F
        '
        Me.txtTR_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTR_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTR_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTR_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTR_F.Location = New System.Drawing.Point(216, 290)
        Me.txtTR_F.Name = "txtTR_F"
        Me.txtTR_F.Size = New System.Drawing.Size(56, 15)
        Me.txtTR_F.TabIndex = 496
        Me.txtTR_F.Text = "0"
        Me.txtTR_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEW_F
        '
        Me.txtTEW_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTEW_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEW_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEW_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTEW_F.Location = New System.Drawing.Point(216, 218)
        Me.txtTEW_F.Name = "txtTEW_F"
        Me.txtTEW_F.Size = New System.Drawing.Size(56, 15)
        Me.txtTEW_F.TabIndex = 495
        Me.txtTEW_F.Text = "0"
        Me.txtTEW_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSW_F
        '
        Me.txtTSW_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTSW_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSW_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSW_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTSW_F.Location = New System.Drawing.Point(216, 236)
        Me.txtTSW_F.Name = "txtTSW_F"
        Me.txtTSW_F.Size = New System.Drawing.Size(56, 15)
        Me.txtTSW_F.TabIndex = 494
        Me.txtTSW_F.Text = "0"
        Me.txtTSW_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label16.Location = New System.Drawing.Point(367, 290)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 15)
        Me.Label16.TabIndex = 493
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
        Me.Label10.Location = New System.Drawing.Point(367, 236)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 15)
        Me.Label10.TabIndex = 492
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
        Me.Label18.Location = New System.Drawing.Point(367, 218)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 15)
        Me.Label18.TabIndex = 491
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
        Me.Label15.Location = New System.Drawing.Point(367, 254)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 15)
        Me.Label15.TabIndex = 490
        Me.Label15.Tag = "12"
        Me.Label15.Text = "l/h"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVR
        '
        Me.lblVR.BackColor = System.Drawing.Color.Transparent
        Me.lblVR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVR.Location = New System.Drawing.Point(6, 111)
        Me.lblVR.Name = "lblVR"
        Me.lblVR.Size = New System.Drawing.Size(212, 15)
        Me.lblVR.TabIndex = 481
        Me.lblVR.Tag = "12"
        Me.lblVR.Text = "Caudal aire"
        Me.lblVR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVMH
        '
        Me.txtVMH.BackColor = System.Drawing.Color.Transparent
        Me.txtVMH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVMH.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVMH.ForeColor = System.Drawing.Color.DimGray
        Me.txtVMH.Location = New System.Drawing.Point(216, 111)
        Me.txtVMH.Name = "txtVMH"
        Me.txtVMH.Size = New System.Drawing.Size(65, 15)
        Me.txtVMH.TabIndex = 485
        Me.txtVMH.Text = "0"
        Me.txtVMH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVLS
        '
        Me.txtVLS.BackColor = System.Drawing.Color.Transparent
        Me.txtVLS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVLS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVLS.ForeColor = System.Drawing.Color.DimGray
        Me.txtVLS.Location = New System.Drawing.Point(324, 111)
        Me.txtVLS.Name = "txtVLS"
        Me.txtVLS.Size = New System.Drawing.Size(43, 15)
        Me.txtVLS.TabIndex = 484
        Me.txtVLS.Text = "0"
        Me.txtVLS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label19.Location = New System.Drawing.Point(367, 111)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 15)
        Me.Label19.TabIndex = 483
        Me.Label19.Tag = "12"
        Me.Label19.Text = "l/s"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label12.Location = New System.Drawing.Point(284, 111)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 15)
        Me.Label12.TabIndex = 482
        Me.Label12.Tag = "12"
        Me.Label12.Text = "m³/h"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnPrimarioRes
        '
        Me.pnPrimarioRes.BackColor = System.Drawing.Color.Transparent
        Me.pnPrimarioRes.Controls.Add(Me.lblPrimario)
        Me.pnPrimarioRes.Controls.Add(Me.lblC)
        Me.pnPrimarioRes.Controls.Add(Me.lblVPR)
        Me.pnPrimarioRes.Controls.Add(Me.lblf)
        Me.pnPrimarioRes.Controls.Add(Me.Label17)
        Me.pnPrimarioRes.Controls.Add(Me.txtHRP_C)
        Me.pnPrimarioRes.Controls.Add(Me.txtTPR_C)
        Me.pnPrimarioRes.Controls.Add(Me.Label14)
        Me.pnPrimarioRes.Controls.Add(Me.lblTPR)
        Me.pnPrimarioRes.Controls.Add(Me.txtTPR_F)
        Me.pnPrimarioRes.Controls.Add(Me.lblHRP)
        Me.pnPrimarioRes.Controls.Add(Me.Label13)
        Me.pnPrimarioRes.Controls.Add(Me.txtHRP_F)
        Me.pnPrimarioRes.Controls.Add(Me.txtVPRLS)
        Me.pnPrimarioRes.Controls.Add(Me.Label42)
        Me.pnPrimarioRes.Controls.Add(Me.txtVPR)
        Me.pnPrimarioRes.ForeColor = System.Drawing.Color.White
        Me.pnPrimarioRes.Location = New System.Drawing.Point(47, 7)
        Me.pnPrimarioRes.Name = "pnPrimarioRes"
        Me.pnPrimarioRes.Size = New System.Drawing.Size(407, 87)
        Me.pnPrimarioRes.TabIndex = 468
        '
        'lblPrimario
        '
        Me.lblPrimario.AutoSize = True
        Me.lblPrimario.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPrimario.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPrimario.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrimario.ForeColor = System.Drawing.Color.White
        Me.lblPrimario.Location = New System.Drawing.Point(3, 1)
        Me.lblPrimario.Name = "lblPrimario"
        Me.lblPrimario.Size = New System.Drawing.Size(95, 14)
        Me.lblPrimario.TabIndex = 464
        Me.lblPrimario.Tag = "12"
        Me.lblPrimario.Text = "Aire Primario"
        Me.lblPrimario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC
        '
        Me.lblC.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblC.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC.ForeColor = System.Drawing.Color.White
        Me.lblC.Location = New System.Drawing.Point(276, 41)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(102, 6)
        Me.lblC.TabIndex = 479
        Me.lblC.Tag = "12"
        Me.lblC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVPR
        '
        Me.lblVPR.BackColor = System.Drawing.Color.Transparent
        Me.lblVPR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVPR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVPR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVPR.Location = New System.Drawing.Point(5, 21)
        Me.lblVPR.Name = "lblVPR"
        Me.lblVPR.Size = New System.Drawing.Size(197, 15)
        Me.lblVPR.TabIndex = 465
        Me.lblVPR.Tag = "12"
        Me.lblVPR.Text = "Vpr"
        Me.lblVPR.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblf
        '
        Me.lblf.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblf.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblf.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblf.ForeColor = System.Drawing.Color.White
        Me.lblf.Location = New System.Drawing.Point(172, 41)
        Me.lblf.Name = "lblf"
        Me.lblf.Size = New System.Drawing.Size(104, 6)
        Me.lblf.TabIndex = 478
        Me.lblf.Tag = "12"
        Me.lblf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label17.Location = New System.Drawing.Point(369, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 15)
        Me.Label17.TabIndex = 467
        Me.Label17.Tag = "12"
        Me.Label17.Text = "ºC"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHRP_C
        '
        Me.txtHRP_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRP_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRP_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRP_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRP_C.Location = New System.Drawing.Point(299, 70)
        Me.txtHRP_C.Name = "txtHRP_C"
        Me.txtHRP_C.Size = New System.Drawing.Size(56, 15)
        Me.txtHRP_C.TabIndex = 477
        Me.txtHRP_C.Text = "0"
        Me.txtHRP_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtHRP_C.Visible = False
        '
        'txtTPR_C
        '
        Me.txtTPR_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTPR_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTPR_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPR_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTPR_C.Location = New System.Drawing.Point(299, 52)
        Me.txtTPR_C.Name = "txtTPR_C"
        Me.txtTPR_C.Size = New System.Drawing.Size(56, 15)
        Me.txtTPR_C.TabIndex = 461
        Me.txtTPR_C.Text = "0"
        Me.txtTPR_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label14.Location = New System.Drawing.Point(274, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 15)
        Me.Label14.TabIndex = 470
        Me.Label14.Tag = "12"
        Me.Label14.Text = "m³/h"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTPR
        '
        Me.lblTPR.BackColor = System.Drawing.Color.Transparent
        Me.lblTPR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTPR.Location = New System.Drawing.Point(6, 52)
        Me.lblTPR.Name = "lblTPR"
        Me.lblTPR.Size = New System.Drawing.Size(199, 15)
        Me.lblTPR.TabIndex = 458
        Me.lblTPR.Tag = "12"
        Me.lblTPR.Text = "Aire primario"
        Me.lblTPR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTPR_F
        '
        Me.txtTPR_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTPR_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTPR_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPR_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTPR_F.Location = New System.Drawing.Point(220, 52)
        Me.txtTPR_F.Name = "txtTPR_F"
        Me.txtTPR_F.Size = New System.Drawing.Size(56, 15)
        Me.txtTPR_F.TabIndex = 460
        Me.txtTPR_F.Text = "0"
        Me.txtTPR_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHRP
        '
        Me.lblHRP.BackColor = System.Drawing.Color.Transparent
        Me.lblHRP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRP.Location = New System.Drawing.Point(5, 70)
        Me.lblHRP.Name = "lblHRP"
        Me.lblHRP.Size = New System.Drawing.Size(197, 15)
        Me.lblHRP.TabIndex = 474
        Me.lblHRP.Tag = "12"
        Me.lblHRP.Text = "Humedad relativa"
        Me.lblHRP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHRP.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label13.Location = New System.Drawing.Point(366, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 15)
        Me.Label13.TabIndex = 471
        Me.Label13.Tag = "12"
        Me.Label13.Text = "l/s"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHRP_F
        '
        Me.txtHRP_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRP_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRP_F.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRP_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRP_F.Location = New System.Drawing.Point(211, 70)
        Me.txtHRP_F.Name = "txtHRP_F"
        Me.txtHRP_F.Size = New System.Drawing.Size(65, 15)
        Me.txtHRP_F.TabIndex = 476
        Me.txtHRP_F.Text = "0"
        Me.txtHRP_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtHRP_F.Visible = False
        '
        'txtVPRLS
        '
        Me.txtVPRLS.BackColor = System.Drawing.Color.Transparent
        Me.txtVPRLS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVPRLS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVPRLS.ForeColor = System.Drawing.Color.DimGray
        Me.txtVPRLS.Location = New System.Drawing.Point(304, 23)
        Me.txtVPRLS.Name = "txtVPRLS"
        Me.txtVPRLS.Size = New System.Drawing.Size(50, 15)
        Me.txtVPRLS.TabIndex = 472
        Me.txtVPRLS.Text = "0"
        Me.txtVPRLS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label42.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label42.Location = New System.Drawing.Point(369, 70)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(36, 15)
        Me.Label42.TabIndex = 475
        Me.Label42.Tag = "12"
        Me.Label42.Text = "%"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label42.Visible = False
        '
        'txtVPR
        '
        Me.txtVPR.BackColor = System.Drawing.Color.Transparent
        Me.txtVPR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVPR.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVPR.ForeColor = System.Drawing.Color.DimGray
        Me.txtVPR.Location = New System.Drawing.Point(228, 21)
        Me.txtVPR.Name = "txtVPR"
        Me.txtVPR.Size = New System.Drawing.Size(48, 15)
        Me.txtVPR.TabIndex = 473
        Me.txtVPR.Text = "0"
        Me.txtVPR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnIMG
        '
        Me.pnIMG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnIMG.Controls.Add(Me.picCNVA)
        Me.pnIMG.Location = New System.Drawing.Point(4, 335)
        Me.pnIMG.Name = "pnIMG"
        Me.pnIMG.Size = New System.Drawing.Size(559, 329)
        Me.pnIMG.TabIndex = 392
        '
        'picCNVA
        '
        Me.picCNVA.Location = New System.Drawing.Point(8, 10)
        Me.picCNVA.Name = "picCNVA"
        Me.picCNVA.Size = New System.Drawing.Size(540, 306)
        Me.picCNVA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCNVA.TabIndex = 391
        Me.picCNVA.TabStop = False
        '
        'pnTexto
        '
        Me.pnTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnTexto.Controls.Add(Me.txtTextoCNVA)
        Me.pnTexto.Location = New System.Drawing.Point(4, 31)
        Me.pnTexto.Name = "pnTexto"
        Me.pnTexto.Padding = New System.Windows.Forms.Padding(5)
        Me.pnTexto.Size = New System.Drawing.Size(559, 291)
        Me.pnTexto.TabIndex = 393
        '
        'txtTextoCNVA
        '
        Me.txtTextoCNVA.BackColor = System.Drawing.Color.White
        Me.txtTextoCNVA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTextoCNVA.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTextoCNVA.ForeColor = System.Drawing.Color.DimGray
        Me.txtTextoCNVA.Location = New System.Drawing.Point(5, 5)
        Me.txtTextoCNVA.Name = "txtTextoCNVA"
        Me.txtTextoCNVA.Size = New System.Drawing.Size(547, 279)
        Me.txtTextoCNVA.TabIndex = 330
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsImprimir, Me.tsPortapapeles, Me.tsPIM, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(907, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(126, 31)
        Me.tsMenu.TabIndex = 383
        '
        'tsImprimir
        '
        Me.tsImprimir.AutoToolTip = False
        Me.tsImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsImprimir.DoubleClickEnabled = True
        Me.tsImprimir.Image = My.Resources.Resources._24imprimir
        Me.tsImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsImprimir.Name = "tsImprimir"
        Me.tsImprimir.Size = New System.Drawing.Size(28, 28)
        Me.tsImprimir.ToolTipText = "Imprimir"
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
        'tsPIM
        '
        Me.tsPIM.BackgroundImage = My.Resources.Resources.PIM24
        Me.tsPIM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPIM.Image = My.Resources.Resources.PIM24
        Me.tsPIM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPIM.Name = "tsPIM"
        Me.tsPIM.Size = New System.Drawing.Size(28, 28)
        Me.tsPIM.Text = "PIM Text"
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
        'txtSpfr
        '
        Me.txtSpfr.BackColor = System.Drawing.Color.Transparent
        Me.txtSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpfr.ForeColor = System.Drawing.Color.DimGray
        Me.txtSpfr.Location = New System.Drawing.Point(228, 75)
        Me.txtSpfr.Name = "txtSpfr"
        Me.txtSpfr.Size = New System.Drawing.Size(53, 15)
        Me.txtSpfr.TabIndex = 610
        Me.txtSpfr.Text = "0"
        Me.txtSpfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSPFr
        '
        Me.lblSPFr.BackColor = System.Drawing.Color.Transparent
        Me.lblSPFr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSPFr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPFr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSPFr.Location = New System.Drawing.Point(6, 75)
        Me.lblSPFr.Name = "lblSPFr"
        Me.lblSPFr.Size = New System.Drawing.Size(212, 15)
        Me.lblSPFr.TabIndex = 608
        Me.lblSPFr.Tag = "12"
        Me.lblSPFr.Text = "Specific Fan Power "
        Me.lblSPFr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label57.Location = New System.Drawing.Point(284, 75)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(71, 15)
        Me.Label57.TabIndex = 609
        Me.Label57.Tag = "12"
        Me.Label57.Text = "kW/[m³/s]"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmFichaCNVA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(1034, 712)
        Me.Name = "frmFichaCNVA"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.pnPrint.ResumeLayout(False)
        Me.pnPrint.PerformLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCNVARes.ResumeLayout(False)
        Me.pnCNVARes.PerformLayout()
        Me.pnRuido.ResumeLayout(False)
        Me.pnPTP.ResumeLayout(False)
        Me.pnPrimarioRes.ResumeLayout(False)
        Me.pnPrimarioRes.PerformLayout()
        Me.pnIMG.ResumeLayout(False)
        CType(Me.picCNVA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTexto.ResumeLayout(False)
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
