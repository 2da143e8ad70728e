<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFichaCNV
    Inherits belvovia.controles.frmBaseA

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtQTT_C = New System.Windows.Forms.Label()
        Me.lblQTT = New System.Windows.Forms.Label()
        Me.txtAltura = New System.Windows.Forms.Label()
        Me.lblAltitud = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAPW_C = New System.Windows.Forms.Label()
        Me.lblAPW = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtCW_C = New System.Windows.Forms.Label()
        Me.txtTr_c = New System.Windows.Forms.Label()
        Me.txtTew_c = New System.Windows.Forms.Label()
        Me.txtTsw_c = New System.Windows.Forms.Label()
        Me.lblCW = New System.Windows.Forms.Label()
        Me.lblTR = New System.Windows.Forms.Label()
        Me.lblTEW = New System.Windows.Forms.Label()
        Me.lblTSW = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pnIMG = New System.Windows.Forms.Panel()
        Me.picCNVA = New System.Windows.Forms.PictureBox()
        Me.pnTexto = New System.Windows.Forms.Panel()
        Me.txtTextoCNVA = New System.Windows.Forms.Label()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsPortapapeles = New System.Windows.Forms.ToolStripButton()
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton()
        Me.tsPIM = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.pnPrint.SuspendLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        Me.pnCNVARes.SuspendLayout()
        Me.pnIMG.SuspendLayout()
        CType(Me.picCNVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTexto.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnPrint)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTotal.Location = New System.Drawing.Point(0, 0)
        Me.pnTotal.Size = New System.Drawing.Size(833, 574)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(833, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(833, 32)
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
        Me.pnPrint.Size = New System.Drawing.Size(833, 574)
        Me.pnPrint.TabIndex = 187
        '
        'lblDLL
        '
        Me.lblDLL.AutoSize = True
        Me.lblDLL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLL.Location = New System.Drawing.Point(716, 519)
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
        Me.txtTexto.limiteMaximo = 0.0R
        Me.txtTexto.limiteMinimo = 0.0R
        Me.txtTexto.Location = New System.Drawing.Point(414, 462)
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(409, 45)
        Me.txtTexto.TabIndex = 355
        Me.txtTexto.valorExcepcion = 0.0R
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(592, 537)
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
        Me.lblVersion.Location = New System.Drawing.Point(592, 519)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(62, 13)
        Me.lblVersion.TabIndex = 328
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picBelvovia
        '
        Me.picBelvovia.Image = My.Resources.Resources.LogoBelvovia
        Me.picBelvovia.Location = New System.Drawing.Point(415, 512)
        Me.picBelvovia.Name = "picBelvovia"
        Me.picBelvovia.Size = New System.Drawing.Size(175, 48)
        Me.picBelvovia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBelvovia.TabIndex = 188
        Me.picBelvovia.TabStop = False
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(4, 36)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(818, 24)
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
        Me.pnCalculo.donde = belvovia.controles.orientacion.derecha
        Me.pnCalculo.Location = New System.Drawing.Point(413, 63)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(409, 393)
        Me.pnCalculo.TabIndex = 325
        Me.pnCalculo.tamano = belvovia.controles.tamano.Grande
        Me.pnCalculo.titulo = "Calculo"
        '
        'pnCNVARes
        '
        Me.pnCNVARes.Controls.Add(Me.Label3)
        Me.pnCNVARes.Controls.Add(Me.txtQTT_C)
        Me.pnCNVARes.Controls.Add(Me.lblQTT)
        Me.pnCNVARes.Controls.Add(Me.txtAltura)
        Me.pnCNVARes.Controls.Add(Me.lblAltitud)
        Me.pnCNVARes.Controls.Add(Me.Label5)
        Me.pnCNVARes.Controls.Add(Me.Label4)
        Me.pnCNVARes.Controls.Add(Me.txtAPW_C)
        Me.pnCNVARes.Controls.Add(Me.lblAPW)
        Me.pnCNVARes.Controls.Add(Me.Label38)
        Me.pnCNVARes.Controls.Add(Me.txtCW_C)
        Me.pnCNVARes.Controls.Add(Me.txtTr_c)
        Me.pnCNVARes.Controls.Add(Me.txtTew_c)
        Me.pnCNVARes.Controls.Add(Me.txtTsw_c)
        Me.pnCNVARes.Controls.Add(Me.lblCW)
        Me.pnCNVARes.Controls.Add(Me.lblTR)
        Me.pnCNVARes.Controls.Add(Me.lblTEW)
        Me.pnCNVARes.Controls.Add(Me.lblTSW)
        Me.pnCNVARes.Controls.Add(Me.Label10)
        Me.pnCNVARes.Controls.Add(Me.Label18)
        Me.pnCNVARes.Controls.Add(Me.Label15)
        Me.pnCNVARes.Location = New System.Drawing.Point(47, 7)
        Me.pnCNVARes.Name = "pnCNVARes"
        Me.pnCNVARes.Size = New System.Drawing.Size(354, 360)
        Me.pnCNVARes.TabIndex = 481
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.Location = New System.Drawing.Point(289, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 15)
        Me.Label3.TabIndex = 550
        Me.Label3.Tag = "12"
        Me.Label3.Text = "W"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQTT_C
        '
        Me.txtQTT_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQTT_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTT_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTT_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtQTT_C.Location = New System.Drawing.Point(220, 181)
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
        Me.lblQTT.Location = New System.Drawing.Point(13, 181)
        Me.lblQTT.Name = "lblQTT"
        Me.lblQTT.Size = New System.Drawing.Size(197, 15)
        Me.lblQTT.TabIndex = 549
        Me.lblQTT.Tag = "12"
        Me.lblQTT.Text = "Potencia total (Qt)"
        Me.lblQTT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAltura
        '
        Me.txtAltura.BackColor = System.Drawing.Color.Transparent
        Me.txtAltura.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAltura.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAltura.Location = New System.Drawing.Point(220, 31)
        Me.txtAltura.Name = "txtAltura"
        Me.txtAltura.Size = New System.Drawing.Size(56, 15)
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
        Me.lblAltitud.Location = New System.Drawing.Point(13, 31)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Size = New System.Drawing.Size(197, 15)
        Me.lblAltitud.TabIndex = 537
        Me.lblAltitud.Tag = "12"
        Me.lblAltitud.Text = "Altura"
        Me.lblAltitud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.Location = New System.Drawing.Point(289, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 15)
        Me.Label5.TabIndex = 538
        Me.Label5.Tag = "12"
        Me.Label5.Text = "m"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.Location = New System.Drawing.Point(289, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 15)
        Me.Label4.TabIndex = 530
        Me.Label4.Tag = "12"
        Me.Label4.Text = "ºC"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAPW_C
        '
        Me.txtAPW_C.BackColor = System.Drawing.Color.Transparent
        Me.txtAPW_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPW_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPW_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAPW_C.Location = New System.Drawing.Point(220, 240)
        Me.txtAPW_C.Name = "txtAPW_C"
        Me.txtAPW_C.Size = New System.Drawing.Size(56, 15)
        Me.txtAPW_C.TabIndex = 523
        Me.txtAPW_C.Text = "0"
        Me.txtAPW_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPW
        '
        Me.lblAPW.BackColor = System.Drawing.Color.Transparent
        Me.lblAPW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPW.Location = New System.Drawing.Point(13, 240)
        Me.lblAPW.Name = "lblAPW"
        Me.lblAPW.Size = New System.Drawing.Size(197, 15)
        Me.lblAPW.TabIndex = 509
        Me.lblAPW.Tag = "12"
        Me.lblAPW.Text = "Perdida Carga"
        Me.lblAPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label38.Location = New System.Drawing.Point(289, 240)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 15)
        Me.Label38.TabIndex = 511
        Me.Label38.Tag = "12"
        Me.Label38.Text = "kPa"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCW_C
        '
        Me.txtCW_C.BackColor = System.Drawing.Color.Transparent
        Me.txtCW_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCW_C.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCW_C.Location = New System.Drawing.Point(220, 212)
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Size = New System.Drawing.Size(56, 15)
        Me.txtCW_C.TabIndex = 501
        Me.txtCW_C.Text = "0"
        Me.txtCW_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTr_c
        '
        Me.txtTr_c.BackColor = System.Drawing.Color.Transparent
        Me.txtTr_c.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTr_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTr_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtTr_c.Location = New System.Drawing.Point(220, 121)
        Me.txtTr_c.Name = "txtTr_c"
        Me.txtTr_c.Size = New System.Drawing.Size(56, 15)
        Me.txtTr_c.TabIndex = 500
        Me.txtTr_c.Text = "0"
        Me.txtTr_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTew_c
        '
        Me.txtTew_c.BackColor = System.Drawing.Color.Transparent
        Me.txtTew_c.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTew_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTew_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtTew_c.Location = New System.Drawing.Point(220, 61)
        Me.txtTew_c.Name = "txtTew_c"
        Me.txtTew_c.Size = New System.Drawing.Size(56, 15)
        Me.txtTew_c.TabIndex = 499
        Me.txtTew_c.Text = "0"
        Me.txtTew_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTsw_c
        '
        Me.txtTsw_c.BackColor = System.Drawing.Color.Transparent
        Me.txtTsw_c.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTsw_c.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTsw_c.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtTsw_c.Location = New System.Drawing.Point(220, 91)
        Me.txtTsw_c.Name = "txtTsw_c"
        Me.txtTsw_c.Size = New System.Drawing.Size(56, 15)
        Me.txtTsw_c.TabIndex = 498
        Me.txtTsw_c.Text = "0"
        Me.txtTsw_c.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCW
        '
        Me.lblCW.BackColor = System.Drawing.Color.Transparent
        Me.lblCW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCW.Location = New System.Drawing.Point(13, 212)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Size = New System.Drawing.Size(197, 15)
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
        Me.lblTR.Location = New System.Drawing.Point(13, 121)
        Me.lblTR.Name = "lblTR"
        Me.lblTR.Size = New System.Drawing.Size(197, 15)
        Me.lblTR.TabIndex = 488
        Me.lblTR.Tag = "12"
        Me.lblTR.Text = "Habitacion"
        Me.lblTR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEW
        '
        Me.lblTEW.BackColor = System.Drawing.Color.Transparent
        Me.lblTEW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEW.Location = New System.Drawing.Point(13, 61)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Size = New System.Drawing.Size(197, 15)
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
        Me.lblTSW.Location = New System.Drawing.Point(13, 91)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Size = New System.Drawing.Size(197, 15)
        Me.lblTSW.TabIndex = 486
        Me.lblTSW.Tag = "12"
        Me.lblTSW.Text = "Salida Liquido"
        Me.lblTSW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(289, 91)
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
        Me.Label18.Location = New System.Drawing.Point(289, 61)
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
        Me.Label15.Location = New System.Drawing.Point(289, 212)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 15)
        Me.Label15.TabIndex = 490
        Me.Label15.Tag = "12"
        Me.Label15.Text = "l/h"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnIMG
        '
        Me.pnIMG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnIMG.Controls.Add(Me.picCNVA)
        Me.pnIMG.Location = New System.Drawing.Point(4, 310)
        Me.pnIMG.Name = "pnIMG"
        Me.pnIMG.Size = New System.Drawing.Size(402, 252)
        Me.pnIMG.TabIndex = 392
        '
        'picCNVA
        '
        Me.picCNVA.Location = New System.Drawing.Point(8, 10)
        Me.picCNVA.Name = "picCNVA"
        Me.picCNVA.Size = New System.Drawing.Size(387, 229)
        Me.picCNVA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCNVA.TabIndex = 391
        Me.picCNVA.TabStop = False
        '
        'pnTexto
        '
        Me.pnTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnTexto.Controls.Add(Me.txtTextoCNVA)
        Me.pnTexto.Location = New System.Drawing.Point(4, 63)
        Me.pnTexto.Name = "pnTexto"
        Me.pnTexto.Padding = New System.Windows.Forms.Padding(5)
        Me.pnTexto.Size = New System.Drawing.Size(402, 236)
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
        Me.txtTextoCNVA.Size = New System.Drawing.Size(390, 224)
        Me.txtTextoCNVA.TabIndex = 330
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPortapapeles, Me.tsImprimir, Me.tsPIM, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(675, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(157, 31)
        Me.tsMenu.TabIndex = 383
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
        'frmFichaCNV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(833, 574)
        Me.Name = "frmFichaCNV"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.pnPrint.ResumeLayout(False)
        Me.pnPrint.PerformLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCNVARes.ResumeLayout(False)
        Me.pnIMG.ResumeLayout(False)
        CType(Me.picCNVA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTexto.ResumeLayout(False)
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnPrint As Panel
    Friend WithEvents txtTextoCNVA As Label
    Friend WithEvents txtProducto As Label
    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tsPortapapeles As ToolStripButton
    Friend WithEvents tsImprimir As ToolStripButton
    Friend WithEvents s4 As ToolStripSeparator
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents picBelvovia As PictureBox
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblFecha As Label
    Friend WithEvents pnCalculo As controles.miPanelTitulo
    Friend WithEvents picCNVA As PictureBox
    Friend WithEvents txtTexto As controles.mCaja
    Friend WithEvents pnIMG As Panel
    Friend WithEvents pnTexto As Panel
    Friend WithEvents lblDLL As Label
    Friend WithEvents pnCNVARes As Panel
    Friend WithEvents txtAltura As Label
    Friend WithEvents lblAltitud As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtAPW_C As Label
    Friend WithEvents lblAPW As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents txtCW_C As Label
    Friend WithEvents txtTr_c As Label
    Friend WithEvents txtTew_c As Label
    Friend WithEvents txtTsw_c As Label
    Friend WithEvents lblCW As Label
    Friend WithEvents lblTR As Label
    Friend WithEvents lblTEW As Label
    Friend WithEvents lblTSW As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtQTT_C As Label
    Friend WithEvents lblQTT As Label
    Friend WithEvents tsPIM As System.Windows.Forms.ToolStripButton
End Class
