<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFichaFK
    Inherits belvovia.controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnPrint = New System.Windows.Forms.Panel
        Me.txtTexto = New belvovia.controles.mCaja
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
        Me.legApt = New System.Windows.Forms.Label
        Me.legVzu = New System.Windows.Forms.Label
        Me.rLwaTotal = New System.Windows.Forms.Label
        Me.rVzuTotal = New System.Windows.Forms.Label
        Me.rAptTotal = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblFILr = New System.Windows.Forms.Label
        Me.lblVzuVab = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.legLwa = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblVzu_U = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.rVzuFil = New System.Windows.Forms.Label
        Me.rAptFil = New System.Windows.Forms.Label
        Me.picFK = New System.Windows.Forms.PictureBox
        Me.lblDLL = New System.Windows.Forms.Label
        Me.lblFecha = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.picBelvovia = New System.Windows.Forms.PictureBox
        Me.pnTexto = New System.Windows.Forms.Panel
        Me.txtFiltroCode = New System.Windows.Forms.TextBox
        Me.txtDifusorCode = New System.Windows.Forms.TextBox
        Me.txtFiltroTexto = New belvovia.controles.BelvoviaTextBox
        Me.txtDifusorTexto = New belvovia.controles.BelvoviaTextBox
        Me.txtCajaTexto = New belvovia.controles.BelvoviaTextBox
        Me.txtCajaCode = New System.Windows.Forms.TextBox
        Me.tsPIM = New System.Windows.Forms.ToolStripButton
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsPortapapeles = New System.Windows.Forms.ToolStripButton
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton
        Me.s4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsSalir = New System.Windows.Forms.ToolStripButton
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.pnPrint.SuspendLayout()
        Me.pnValores.SuspendLayout()
        CType(Me.picFK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTexto.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnPrint)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.None
        Me.pnTotal.Size = New System.Drawing.Size(801, 666)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(802, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(802, 32)
        '
        'pnPrint
        '
        Me.pnPrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnPrint.Controls.Add(Me.txtTexto)
        Me.pnPrint.Controls.Add(Me.pnValores)
        Me.pnPrint.Controls.Add(Me.picFK)
        Me.pnPrint.Controls.Add(Me.lblDLL)
        Me.pnPrint.Controls.Add(Me.lblFecha)
        Me.pnPrint.Controls.Add(Me.lblVersion)
        Me.pnPrint.Controls.Add(Me.picBelvovia)
        Me.pnPrint.Controls.Add(Me.pnTexto)
        Me.pnPrint.Location = New System.Drawing.Point(0, 0)
        Me.pnPrint.Name = "pnPrint"
        Me.pnPrint.Size = New System.Drawing.Size(796, 661)
        Me.pnPrint.TabIndex = 187
        '
        'txtTexto
        '
        Me.txtTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTexto.conDecimal = False
        Me.txtTexto.conNegativo = False
        Me.txtTexto.conTexto = True
        Me.txtTexto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto.ForeColor = System.Drawing.Color.Black
        Me.txtTexto.limiteMaximo = 0
        Me.txtTexto.limiteMinimo = 0
        Me.txtTexto.Location = New System.Drawing.Point(550, 497)
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(240, 160)
        Me.txtTexto.TabIndex = 397
        Me.txtTexto.valorExcepcion = 0
        '
        'pnValores
        '
        Me.pnValores.BackColor = System.Drawing.Color.White
        Me.pnValores.borde = True
        Me.pnValores.colorBelvovia = False
        Me.pnValores.Controls.Add(Me.legApt)
        Me.pnValores.Controls.Add(Me.legVzu)
        Me.pnValores.Controls.Add(Me.rLwaTotal)
        Me.pnValores.Controls.Add(Me.rVzuTotal)
        Me.pnValores.Controls.Add(Me.rAptTotal)
        Me.pnValores.Controls.Add(Me.lblTotal)
        Me.pnValores.Controls.Add(Me.lblFILr)
        Me.pnValores.Controls.Add(Me.lblVzuVab)
        Me.pnValores.Controls.Add(Me.Label5)
        Me.pnValores.Controls.Add(Me.Label52)
        Me.pnValores.Controls.Add(Me.legLwa)
        Me.pnValores.Controls.Add(Me.Label8)
        Me.pnValores.Controls.Add(Me.lblVzu_U)
        Me.pnValores.Controls.Add(Me.Label11)
        Me.pnValores.Controls.Add(Me.rVzuFil)
        Me.pnValores.Controls.Add(Me.rAptFil)
        Me.pnValores.donde = belvovia.controles.orientacion.derecha
        Me.pnValores.lin = 7
        Me.pnValores.Location = New System.Drawing.Point(5, 497)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(546, 161)
        Me.pnValores.TabIndex = 396
        Me.pnValores.tamano = belvovia.controles.tamano.maxi
        Me.pnValores.titulo = ""
        '
        'legApt
        '
        Me.legApt.BackColor = System.Drawing.Color.Transparent
        Me.legApt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legApt.ForeColor = System.Drawing.Color.DarkOrange
        Me.legApt.Location = New System.Drawing.Point(281, 73)
        Me.legApt.Name = "legApt"
        Me.legApt.Size = New System.Drawing.Size(257, 18)
        Me.legApt.TabIndex = 342
        Me.legApt.Tag = ""
        Me.legApt.Text = " Druckverlust  "
        Me.legApt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legVzu
        '
        Me.legVzu.BackColor = System.Drawing.Color.Transparent
        Me.legVzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVzu.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVzu.Location = New System.Drawing.Point(281, 49)
        Me.legVzu.Name = "legVzu"
        Me.legVzu.Size = New System.Drawing.Size(254, 18)
        Me.legVzu.TabIndex = 341
        Me.legVzu.Tag = ""
        Me.legVzu.Text = " Zuluftvolumen  /  Abluftvolumen"
        Me.legVzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rLwaTotal
        '
        Me.rLwaTotal.BackColor = System.Drawing.Color.Transparent
        Me.rLwaTotal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.rLwaTotal.Location = New System.Drawing.Point(164, 95)
        Me.rLwaTotal.Name = "rLwaTotal"
        Me.rLwaTotal.Size = New System.Drawing.Size(63, 18)
        Me.rLwaTotal.TabIndex = 643
        Me.rLwaTotal.Tag = My.Resources.DISA300.Combinaciones
        Me.rLwaTotal.Text = "0"
        Me.rLwaTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVzuTotal
        '
        Me.rVzuTotal.BackColor = System.Drawing.Color.Transparent
        Me.rVzuTotal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVzuTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.rVzuTotal.Location = New System.Drawing.Point(164, 49)
        Me.rVzuTotal.Name = "rVzuTotal"
        Me.rVzuTotal.Size = New System.Drawing.Size(63, 18)
        Me.rVzuTotal.TabIndex = 641
        Me.rVzuTotal.Tag = My.Resources.DISA300.Combinaciones
        Me.rVzuTotal.Text = "1234"
        Me.rVzuTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAptTotal
        '
        Me.rAptTotal.BackColor = System.Drawing.Color.Transparent
        Me.rAptTotal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAptTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.rAptTotal.Location = New System.Drawing.Point(164, 73)
        Me.rAptTotal.Name = "rAptTotal"
        Me.rAptTotal.Size = New System.Drawing.Size(63, 18)
        Me.rAptTotal.TabIndex = 642
        Me.rAptTotal.Tag = My.Resources.DISA300.Combinaciones
        Me.rAptTotal.Text = "0"
        Me.rAptTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTotal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTotal.Location = New System.Drawing.Point(146, 24)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(81, 18)
        Me.lblTotal.TabIndex = 636
        Me.lblTotal.Tag = "12"
        Me.lblTotal.Text = "Total"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFILr
        '
        Me.lblFILr.BackColor = System.Drawing.Color.Transparent
        Me.lblFILr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFILr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFILr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFILr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFILr.Location = New System.Drawing.Point(84, 24)
        Me.lblFILr.Name = "lblFILr"
        Me.lblFILr.Size = New System.Drawing.Size(63, 18)
        Me.lblFILr.TabIndex = 635
        Me.lblFILr.Tag = "12"
        Me.lblFILr.Text = "FIL"
        Me.lblFILr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzuVab
        '
        Me.lblVzuVab.BackColor = System.Drawing.Color.Transparent
        Me.lblVzuVab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzuVab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzuVab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzuVab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzuVab.Location = New System.Drawing.Point(11, 47)
        Me.lblVzuVab.Name = "lblVzuVab"
        Me.lblVzuVab.Size = New System.Drawing.Size(61, 20)
        Me.lblVzuVab.TabIndex = 625
        Me.lblVzuVab.Tag = "12"
        Me.lblVzuVab.Text = "Vzu/Vab"
        Me.lblVzuVab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(11, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 20)
        Me.Label5.TabIndex = 626
        Me.Label5.Tag = "12"
        Me.Label5.Text = "Δpt"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label52.Location = New System.Drawing.Point(11, 93)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(61, 20)
        Me.Label52.TabIndex = 623
        Me.Label52.Tag = "12"
        Me.Label52.Text = "Lwa"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legLwa
        '
        Me.legLwa.BackColor = System.Drawing.Color.Transparent
        Me.legLwa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legLwa.ForeColor = System.Drawing.Color.DarkOrange
        Me.legLwa.Location = New System.Drawing.Point(281, 95)
        Me.legLwa.Name = "legLwa"
        Me.legLwa.Size = New System.Drawing.Size(257, 18)
        Me.legLwa.TabIndex = 346
        Me.legLwa.Tag = ""
        Me.legLwa.Text = " A-bewerteter Schalleistungspegel  "
        Me.legLwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(226, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 18)
        Me.Label8.TabIndex = 345
        Me.Label8.Tag = "12"
        Me.Label8.Text = "dB(A)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVzu_U
        '
        Me.lblVzu_U.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_U.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_U.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_U.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVzu_U.Location = New System.Drawing.Point(226, 49)
        Me.lblVzu_U.Name = "lblVzu_U"
        Me.lblVzu_U.Size = New System.Drawing.Size(49, 18)
        Me.lblVzu_U.TabIndex = 291
        Me.lblVzu_U.Tag = "12"
        Me.lblVzu_U.Text = "m³/h "
        Me.lblVzu_U.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(226, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 18)
        Me.Label11.TabIndex = 292
        Me.Label11.Tag = "12"
        Me.Label11.Text = "Pa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rVzuFil
        '
        Me.rVzuFil.BackColor = System.Drawing.Color.Transparent
        Me.rVzuFil.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVzuFil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.rVzuFil.Location = New System.Drawing.Point(84, 49)
        Me.rVzuFil.Name = "rVzuFil"
        Me.rVzuFil.Size = New System.Drawing.Size(63, 18)
        Me.rVzuFil.TabIndex = 287
        Me.rVzuFil.Tag = My.Resources.DISA300.Combinaciones
        Me.rVzuFil.Text = "0"
        Me.rVzuFil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAptFil
        '
        Me.rAptFil.BackColor = System.Drawing.Color.Transparent
        Me.rAptFil.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAptFil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.rAptFil.Location = New System.Drawing.Point(84, 73)
        Me.rAptFil.Name = "rAptFil"
        Me.rAptFil.Size = New System.Drawing.Size(63, 18)
        Me.rAptFil.TabIndex = 288
        Me.rAptFil.Tag = My.Resources.DISA300.Combinaciones
        Me.rAptFil.Text = "0"
        Me.rAptFil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picFK
        '
        Me.picFK.Location = New System.Drawing.Point(555, 6)
        Me.picFK.Name = "picFK"
        Me.picFK.Size = New System.Drawing.Size(235, 177)
        Me.picFK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFK.TabIndex = 395
        Me.picFK.TabStop = False
        '
        'lblDLL
        '
        Me.lblDLL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDLL.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblDLL.Location = New System.Drawing.Point(603, 298)
        Me.lblDLL.Name = "lblDLL"
        Me.lblDLL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDLL.Size = New System.Drawing.Size(147, 13)
        Me.lblDLL.TabIndex = 394
        Me.lblDLL.Text = "lblDLL"
        Me.lblDLL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(581, 271)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(46, 13)
        Me.lblFecha.TabIndex = 329
        Me.lblFecha.Text = "lblFecha"
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(581, 249)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(52, 13)
        Me.lblVersion.TabIndex = 328
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picBelvovia
        '
        Me.picBelvovia.Image = My.Resources.Resources.LogoBelvovia
        Me.picBelvovia.Location = New System.Drawing.Point(584, 191)
        Me.picBelvovia.Name = "picBelvovia"
        Me.picBelvovia.Size = New System.Drawing.Size(166, 48)
        Me.picBelvovia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBelvovia.TabIndex = 188
        Me.picBelvovia.TabStop = False
        '
        'pnTexto
        '
        Me.pnTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnTexto.Controls.Add(Me.txtFiltroCode)
        Me.pnTexto.Controls.Add(Me.txtDifusorCode)
        Me.pnTexto.Controls.Add(Me.txtFiltroTexto)
        Me.pnTexto.Controls.Add(Me.txtDifusorTexto)
        Me.pnTexto.Controls.Add(Me.txtCajaTexto)
        Me.pnTexto.Controls.Add(Me.txtCajaCode)
        Me.pnTexto.Location = New System.Drawing.Point(5, 6)
        Me.pnTexto.Name = "pnTexto"
        Me.pnTexto.Padding = New System.Windows.Forms.Padding(5)
        Me.pnTexto.Size = New System.Drawing.Size(546, 485)
        Me.pnTexto.TabIndex = 393
        '
        'txtFiltroCode
        '
        Me.txtFiltroCode.BackColor = System.Drawing.Color.White
        Me.txtFiltroCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFiltroCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiltroCode.ForeColor = System.Drawing.Color.DimGray
        Me.txtFiltroCode.Location = New System.Drawing.Point(5, 345)
        Me.txtFiltroCode.Name = "txtFiltroCode"
        Me.txtFiltroCode.ReadOnly = True
        Me.txtFiltroCode.Size = New System.Drawing.Size(539, 15)
        Me.txtFiltroCode.TabIndex = 335
        Me.txtFiltroCode.Text = "Filtro"
        '
        'txtDifusorCode
        '
        Me.txtDifusorCode.BackColor = System.Drawing.Color.White
        Me.txtDifusorCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDifusorCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDifusorCode.ForeColor = System.Drawing.Color.DimGray
        Me.txtDifusorCode.Location = New System.Drawing.Point(5, 201)
        Me.txtDifusorCode.Name = "txtDifusorCode"
        Me.txtDifusorCode.ReadOnly = True
        Me.txtDifusorCode.Size = New System.Drawing.Size(539, 15)
        Me.txtDifusorCode.TabIndex = 334
        Me.txtDifusorCode.Text = "Difusor"
        '
        'txtFiltroTexto
        '
        Me.txtFiltroTexto.BackColor = System.Drawing.Color.White
        Me.txtFiltroTexto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFiltroTexto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiltroTexto.ForeColor = System.Drawing.Color.DimGray
        Me.txtFiltroTexto.Location = New System.Drawing.Point(6, 363)
        Me.txtFiltroTexto.Multiline = True
        Me.txtFiltroTexto.Name = "txtFiltroTexto"
        Me.txtFiltroTexto.ReadOnly = True
        Me.txtFiltroTexto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFiltroTexto.Size = New System.Drawing.Size(533, 113)
        Me.txtFiltroTexto.TabIndex = 332
        Me.txtFiltroTexto.Text = " "
        '
        'txtDifusorTexto
        '
        Me.txtDifusorTexto.BackColor = System.Drawing.Color.White
        Me.txtDifusorTexto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDifusorTexto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDifusorTexto.ForeColor = System.Drawing.Color.DimGray
        Me.txtDifusorTexto.Location = New System.Drawing.Point(6, 219)
        Me.txtDifusorTexto.Multiline = True
        Me.txtDifusorTexto.Name = "txtDifusorTexto"
        Me.txtDifusorTexto.ReadOnly = True
        Me.txtDifusorTexto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDifusorTexto.Size = New System.Drawing.Size(533, 123)
        Me.txtDifusorTexto.TabIndex = 331
        '
        'txtCajaTexto
        '
        Me.txtCajaTexto.BackColor = System.Drawing.Color.White
        Me.txtCajaTexto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCajaTexto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCajaTexto.ForeColor = System.Drawing.Color.DimGray
        Me.txtCajaTexto.Location = New System.Drawing.Point(6, 22)
        Me.txtCajaTexto.Multiline = True
        Me.txtCajaTexto.Name = "txtCajaTexto"
        Me.txtCajaTexto.ReadOnly = True
        Me.txtCajaTexto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCajaTexto.Size = New System.Drawing.Size(533, 171)
        Me.txtCajaTexto.TabIndex = 330
        '
        'txtCajaCode
        '
        Me.txtCajaCode.BackColor = System.Drawing.Color.White
        Me.txtCajaCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCajaCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCajaCode.ForeColor = System.Drawing.Color.DimGray
        Me.txtCajaCode.Location = New System.Drawing.Point(5, 4)
        Me.txtCajaCode.Name = "txtCajaCode"
        Me.txtCajaCode.ReadOnly = True
        Me.txtCajaCode.Size = New System.Drawing.Size(539, 15)
        Me.txtCajaCode.TabIndex = 329
        Me.txtCajaCode.Tag = ""
        Me.txtCajaCode.Text = "Modelo"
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
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPortapapeles, Me.tsImprimir, Me.tsPIM, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(703, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(98, 31)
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
        'frmFichaFK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(802, 711)
        Me.Name = "frmFichaFK"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.pnPrint.ResumeLayout(False)
        Me.pnPrint.PerformLayout()
        Me.pnValores.ResumeLayout(False)
        CType(Me.picFK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTexto.ResumeLayout(False)
        Me.pnTexto.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnPrint As System.Windows.Forms.Panel
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsPortapapeles As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents picBelvovia As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents pnTexto As System.Windows.Forms.Panel
    Friend WithEvents lblDLL As System.Windows.Forms.Label
    Friend WithEvents txtCajaTexto As belvovia.controles.BelvoviaTextBox
    Friend WithEvents txtCajaCode As System.Windows.Forms.TextBox
    Friend WithEvents txtFiltroTexto As belvovia.controles.BelvoviaTextBox
    Friend WithEvents txtFiltroCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDifusorTexto As belvovia.controles.BelvoviaTextBox
    Friend WithEvents txtDifusorCode As System.Windows.Forms.TextBox
    Friend WithEvents picFK As System.Windows.Forms.PictureBox
    Friend WithEvents pnValores As belvovia.controles.miPanelRayas
    Friend WithEvents legApt As System.Windows.Forms.Label
    Friend WithEvents legVzu As System.Windows.Forms.Label
    Friend WithEvents lblVzu_U As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents rVzuFil As System.Windows.Forms.Label
    Friend WithEvents rAptFil As System.Windows.Forms.Label
    Friend WithEvents legLwa As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblVzuVab As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblFILr As System.Windows.Forms.Label
    Friend WithEvents rLwaTotal As System.Windows.Forms.Label
    Friend WithEvents rVzuTotal As System.Windows.Forms.Label
    Friend WithEvents rAptTotal As System.Windows.Forms.Label
    Friend WithEvents txtTexto As belvovia.controles.mCaja
    Friend WithEvents tsPIM As System.Windows.Forms.ToolStripButton
End Class
