Partial Class frmFKF
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFKF))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgModels = New belvovia.controles.miDGW()
        Me.pnDatos = New System.Windows.Forms.Panel()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnCalculoFil = New System.Windows.Forms.Button()
        Me.pnCalculo = New System.Windows.Forms.Panel()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.rApt = New System.Windows.Forms.Label()
        Me.txtVZU = New belvovia.controles.mCaja()
        Me.lblApt_u = New System.Windows.Forms.Label()
        Me.txtAPT = New belvovia.controles.mCaja()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.rVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.pnFiltro = New System.Windows.Forms.Panel()
        Me.btnUXAH13 = New System.Windows.Forms.CheckBox()
        Me.btnUXAH14 = New System.Windows.Forms.CheckBox()
        Me.picFKF = New System.Windows.Forms.PictureBox()
        Me.pnFDQJcalculo = New System.Windows.Forms.Panel()
        Me.dgDQJ = New belvovia.controles.miDGW()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCalculoDQJ = New System.Windows.Forms.Button()
        Me.lblLamasDQJ = New System.Windows.Forms.Label()
        Me.cmbLamasDQJ = New belvovia.controles.FlatComboBox()
        Me.rAptFil = New System.Windows.Forms.Label()
        Me.pnFDQJcode = New System.Windows.Forms.Panel()
        Me.btnFDQJ = New System.Windows.Forms.Button()
        Me.lblFDQJtexto = New System.Windows.Forms.Label()
        Me.lblFDQJcode = New System.Windows.Forms.TextBox()
        Me.rAptTotal = New System.Windows.Forms.Label()
        Me.pnFPILcalculo = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgPIL = New belvovia.controles.miDGW()
        Me.btnCalculoPil = New System.Windows.Forms.Button()
        Me.lblCaudalPIL = New System.Windows.Forms.Label()
        Me.cmbCaudalPIL = New belvovia.controles.FlatComboBox()
        Me.rLwaTotal = New System.Windows.Forms.Label()
        Me.rVzuFil = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblLwa_u = New System.Windows.Forms.Label()
        Me.lblVzuVab = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnFILCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.pnFilcode = New System.Windows.Forms.Panel()
        Me.lblFILcode = New System.Windows.Forms.TextBox()
        Me.lblFILtexto = New System.Windows.Forms.Label()
        Me.btnFIL = New System.Windows.Forms.Button()
        Me.pnFKFcode = New System.Windows.Forms.Panel()
        Me.lblFKFcode = New System.Windows.Forms.TextBox()
        Me.lblFKFtexto = New System.Windows.Forms.Label()
        Me.btnFKF = New System.Windows.Forms.Button()
        Me.pnFinal = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblEsquema = New System.Windows.Forms.Label()
        Me.rVzuTotal = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblFILr = New System.Windows.Forms.Label()
        Me.pnFPILcode = New System.Windows.Forms.Panel()
        Me.btnFPIL = New System.Windows.Forms.Button()
        Me.lblFPILtexto = New System.Windows.Forms.Label()
        Me.lblFPILcode = New System.Windows.Forms.TextBox()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsPB = New System.Windows.Forms.ToolStripProgressBar()
        Me.msjTotal = New System.Windows.Forms.ToolStripLabel()
        Me.tsInfo = New System.Windows.Forms.ToolStripButton()
        Me.tsBIM = New System.Windows.Forms.ToolStripButton()
        Me.msjFiltro = New System.Windows.Forms.ToolStripLabel()
        Me.s3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsFicha = New System.Windows.Forms.ToolStripButton()
        Me.tsDocumentos = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnFDAVcode = New System.Windows.Forms.Panel()
        Me.btnFDAV = New System.Windows.Forms.Button()
        Me.lblFDAVtexto = New System.Windows.Forms.Label()
        Me.lblFDAVcode = New System.Windows.Forms.TextBox()
        Me.pnFDAVcalculo = New System.Windows.Forms.Panel()
        Me.dgDAV = New belvovia.controles.miDGW()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCalculoDav = New System.Windows.Forms.Button()
        Me.pnTotal.SuspendLayout
        Me.pnTitulo.SuspendLayout
        CType(Me.dgModels,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnDatos.SuspendLayout
        Me.pnCalculo.SuspendLayout
        Me.pnFiltro.SuspendLayout
        CType(Me.picFKF,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnFDQJcalculo.SuspendLayout
        CType(Me.dgDQJ,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnFDQJcode.SuspendLayout
        Me.pnFPILcalculo.SuspendLayout
        CType(Me.dgPIL,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnFILCalculo.SuspendLayout
        Me.pnFilcode.SuspendLayout
        Me.pnFKFcode.SuspendLayout
        Me.pnFinal.SuspendLayout
        Me.pnFPILcode.SuspendLayout
        Me.tsMenu.SuspendLayout
        Me.pnFDAVcode.SuspendLayout
        Me.pnFDAVcalculo.SuspendLayout
        CType(Me.dgDAV,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnFILCalculo)
        Me.pnTotal.Controls.Add(Me.pnFilcode)
        Me.pnTotal.Controls.Add(Me.pnFKFcode)
        Me.pnTotal.Controls.Add(Me.pnFinal)
        Me.pnTotal.Controls.Add(Me.pnFDAVcalculo)
        Me.pnTotal.Controls.Add(Me.pnFPILcode)
        Me.pnTotal.Controls.Add(Me.pnFDAVcode)
        Me.pnTotal.Controls.Add(Me.pnFDQJcode)
        Me.pnTotal.Controls.Add(Me.pnFDQJcalculo)
        Me.pnTotal.Controls.Add(Me.pnFPILcalculo)
        Me.pnTotal.Location = New System.Drawing.Point(0, 33)
        Me.pnTotal.Size = New System.Drawing.Size(977, 536)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(977, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(977, 32)
        '
        'dgModels
        '
        Me.dgModels.AllowUserToAddRows = false
        Me.dgModels.AllowUserToDeleteRows = false
        Me.dgModels.AllowUserToOrderColumns = true
        Me.dgModels.AllowUserToResizeColumns = false
        Me.dgModels.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgModels.BackgroundColor = System.Drawing.Color.White
        Me.dgModels.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgModels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgModels.EnableHeadersVisualStyles = false
        Me.dgModels.GridColor = System.Drawing.Color.DimGray
        Me.dgModels.Location = New System.Drawing.Point(3, 174)
        Me.dgModels.MultiSelect = false
        Me.dgModels.Name = "dgModels"
        Me.dgModels.ReadOnly = true
        Me.dgModels.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgModels.RowHeadersVisible = false
        Me.dgModels.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgModels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgModels.Size = New System.Drawing.Size(524, 180)
        Me.dgModels.TabIndex = 479
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.Controls.Add(Me.btnReset)
        Me.pnDatos.Controls.Add(Me.btnCalculoFil)
        Me.pnDatos.Controls.Add(Me.pnCalculo)
        Me.pnDatos.Controls.Add(Me.pnFiltro)
        Me.pnDatos.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.pnDatos.Location = New System.Drawing.Point(207, 29)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(322, 140)
        Me.pnDatos.TabIndex = 377
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnReset.ForeColor = System.Drawing.Color.White
        Me.btnReset.Location = New System.Drawing.Point(216, 111)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(104, 22)
        Me.btnReset.TabIndex = 612
        Me.btnReset.Tag = "Z"
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = false
        '
        'btnCalculoFil
        '
        Me.btnCalculoFil.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnCalculoFil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculoFil.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnCalculoFil.ForeColor = System.Drawing.Color.White
        Me.btnCalculoFil.Location = New System.Drawing.Point(109, 111)
        Me.btnCalculoFil.Name = "btnCalculoFil"
        Me.btnCalculoFil.Size = New System.Drawing.Size(104, 22)
        Me.btnCalculoFil.TabIndex = 611
        Me.btnCalculoFil.Tag = "Z"
        Me.btnCalculoFil.Text = "Calcular"
        Me.btnCalculoFil.UseVisualStyleBackColor = false
        '
        'pnCalculo
        '
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.rApt)
        Me.pnCalculo.Controls.Add(Me.txtVZU)
        Me.pnCalculo.Controls.Add(Me.lblApt_u)
        Me.pnCalculo.Controls.Add(Me.txtAPT)
        Me.pnCalculo.Controls.Add(Me.lblApt)
        Me.pnCalculo.Controls.Add(Me.rVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.Location = New System.Drawing.Point(109, 8)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(211, 97)
        Me.pnCalculo.TabIndex = 610
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(6, 20)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(59, 20)
        Me.lblVzu.TabIndex = 408
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "Vzu/Vab"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rApt
        '
        Me.rApt.BackColor = System.Drawing.Color.Transparent
        Me.rApt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rApt.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rApt.ForeColor = System.Drawing.Color.Black
        Me.rApt.Location = New System.Drawing.Point(118, 39)
        Me.rApt.Margin = New System.Windows.Forms.Padding(3)
        Me.rApt.Name = "rApt"
        Me.rApt.Size = New System.Drawing.Size(41, 20)
        Me.rApt.TabIndex = 609
        Me.rApt.Tag = "12"
        Me.rApt.Text = "0"
        Me.rApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZU
        '
        Me.txtVZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZU.conDecimal = false
        Me.txtVZU.conNegativo = false
        Me.txtVZU.conTexto = false
        Me.txtVZU.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVZU.ForeColor = System.Drawing.Color.Black
        Me.txtVZU.limiteMaximo = 0R
        Me.txtVZU.limiteMinimo = 0R
        Me.txtVZU.Location = New System.Drawing.Point(68, 20)
        Me.txtVZU.Multiline = true
        Me.txtVZU.Name = "txtVZU"
        Me.txtVZU.Size = New System.Drawing.Size(46, 20)
        Me.txtVZU.TabIndex = 467
        Me.txtVZU.Text = "0"
        Me.txtVZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVZU.valorExcepcion = 0R
        '
        'lblApt_u
        '
        Me.lblApt_u.BackColor = System.Drawing.Color.Transparent
        Me.lblApt_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt_u.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblApt_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblApt_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt_u.Location = New System.Drawing.Point(158, 39)
        Me.lblApt_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblApt_u.Name = "lblApt_u"
        Me.lblApt_u.Size = New System.Drawing.Size(40, 20)
        Me.lblApt_u.TabIndex = 419
        Me.lblApt_u.Tag = "12"
        Me.lblApt_u.Text = "Pa"
        Me.lblApt_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAPT
        '
        Me.txtAPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPT.conDecimal = false
        Me.txtAPT.conNegativo = false
        Me.txtAPT.conTexto = false
        Me.txtAPT.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAPT.ForeColor = System.Drawing.Color.Black
        Me.txtAPT.limiteMaximo = 0R
        Me.txtAPT.limiteMinimo = 0R
        Me.txtAPT.Location = New System.Drawing.Point(68, 39)
        Me.txtAPT.Multiline = true
        Me.txtAPT.Name = "txtAPT"
        Me.txtAPT.Size = New System.Drawing.Size(46, 20)
        Me.txtAPT.TabIndex = 468
        Me.txtAPT.Text = "0"
        Me.txtAPT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAPT.valorExcepcion = 0R
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(6, 39)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(59, 20)
        Me.lblApt.TabIndex = 420
        Me.lblApt.Tag = "12"
        Me.lblApt.Text = "Δpt"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVzu
        '
        Me.rVzu.BackColor = System.Drawing.Color.Transparent
        Me.rVzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVzu.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rVzu.ForeColor = System.Drawing.Color.Black
        Me.rVzu.Location = New System.Drawing.Point(118, 20)
        Me.rVzu.Margin = New System.Windows.Forms.Padding(3)
        Me.rVzu.Name = "rVzu"
        Me.rVzu.Size = New System.Drawing.Size(41, 20)
        Me.rVzu.TabIndex = 601
        Me.rVzu.Tag = "12"
        Me.rVzu.Text = "0"
        Me.rVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu_u
        '
        Me.lblVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_u.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu_u.Location = New System.Drawing.Point(158, 20)
        Me.lblVzu_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(40, 20)
        Me.lblVzu_u.TabIndex = 407
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnFiltro
        '
        Me.pnFiltro.BackColor = System.Drawing.Color.White
        Me.pnFiltro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnFiltro.Controls.Add(Me.btnUXAH13)
        Me.pnFiltro.Controls.Add(Me.btnUXAH14)
        Me.pnFiltro.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.pnFiltro.Location = New System.Drawing.Point(8, 8)
        Me.pnFiltro.Name = "pnFiltro"
        Me.pnFiltro.Size = New System.Drawing.Size(99, 125)
        Me.pnFiltro.TabIndex = 435
        '
        'btnUXAH13
        '
        Me.btnUXAH13.BackColor = System.Drawing.Color.White
        Me.btnUXAH13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUXAH13.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnUXAH13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnUXAH13.Location = New System.Drawing.Point(3, 85)
        Me.btnUXAH13.Name = "btnUXAH13"
        Me.btnUXAH13.Size = New System.Drawing.Size(91, 18)
        Me.btnUXAH13.TabIndex = 177
        Me.btnUXAH13.Tag = "UXA-H13"
        Me.btnUXAH13.Text = "UXA-H13"
        Me.btnUXAH13.UseVisualStyleBackColor = false
        '
        'btnUXAH14
        '
        Me.btnUXAH14.BackColor = System.Drawing.Color.White
        Me.btnUXAH14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUXAH14.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnUXAH14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnUXAH14.Location = New System.Drawing.Point(3, 104)
        Me.btnUXAH14.Name = "btnUXAH14"
        Me.btnUXAH14.Size = New System.Drawing.Size(91, 18)
        Me.btnUXAH14.TabIndex = 178
        Me.btnUXAH14.Tag = "UXA-H14"
        Me.btnUXAH14.Text = "UXA-H14"
        Me.btnUXAH14.UseVisualStyleBackColor = false
        '
        'picFKF
        '
        Me.picFKF.BackColor = System.Drawing.Color.White
        Me.picFKF.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.picFKF.Location = New System.Drawing.Point(3, 29)
        Me.picFKF.Name = "picFKF"
        Me.picFKF.Size = New System.Drawing.Size(200, 140)
        Me.picFKF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picFKF.TabIndex = 375
        Me.picFKF.TabStop = false
        '
        'pnFDQJcalculo
        '
        Me.pnFDQJcalculo.BackColor = System.Drawing.Color.White
        Me.pnFDQJcalculo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnFDQJcalculo.Controls.Add(Me.dgDQJ)
        Me.pnFDQJcalculo.Controls.Add(Me.Label2)
        Me.pnFDQJcalculo.Controls.Add(Me.btnCalculoDQJ)
        Me.pnFDQJcalculo.Controls.Add(Me.lblLamasDQJ)
        Me.pnFDQJcalculo.Controls.Add(Me.cmbLamasDQJ)
        Me.pnFDQJcalculo.Location = New System.Drawing.Point(3, 362)
        Me.pnFDQJcalculo.Name = "pnFDQJcalculo"
        Me.pnFDQJcalculo.Size = New System.Drawing.Size(297, 169)
        Me.pnFDQJcalculo.TabIndex = 434
        Me.pnFDQJcalculo.Visible = false
        '
        'dgDQJ
        '
        Me.dgDQJ.AllowUserToAddRows = false
        Me.dgDQJ.AllowUserToDeleteRows = false
        Me.dgDQJ.AllowUserToOrderColumns = true
        Me.dgDQJ.AllowUserToResizeColumns = false
        Me.dgDQJ.AllowUserToResizeRows = false
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgDQJ.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgDQJ.BackgroundColor = System.Drawing.Color.White
        Me.dgDQJ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDQJ.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgDQJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDQJ.EnableHeadersVisualStyles = false
        Me.dgDQJ.GridColor = System.Drawing.Color.DimGray
        Me.dgDQJ.Location = New System.Drawing.Point(2, 33)
        Me.dgDQJ.MultiSelect = false
        Me.dgDQJ.Name = "dgDQJ"
        Me.dgDQJ.ReadOnly = true
        Me.dgDQJ.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgDQJ.RowHeadersVisible = false
        Me.dgDQJ.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDQJ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDQJ.Size = New System.Drawing.Size(291, 134)
        Me.dgDQJ.TabIndex = 643
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 635
        Me.Label2.Tag = "12"
        Me.Label2.Text = "DQJ-Q"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalculoDQJ
        '
        Me.btnCalculoDQJ.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnCalculoDQJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculoDQJ.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnCalculoDQJ.ForeColor = System.Drawing.Color.White
        Me.btnCalculoDQJ.Image = CType(resources.GetObject("btnCalculoDQJ.Image"),System.Drawing.Image)
        Me.btnCalculoDQJ.Location = New System.Drawing.Point(262, 1)
        Me.btnCalculoDQJ.Name = "btnCalculoDQJ"
        Me.btnCalculoDQJ.Size = New System.Drawing.Size(32, 32)
        Me.btnCalculoDQJ.TabIndex = 628
        Me.btnCalculoDQJ.Tag = ""
        Me.btnCalculoDQJ.UseVisualStyleBackColor = false
        '
        'lblLamasDQJ
        '
        Me.lblLamasDQJ.BackColor = System.Drawing.Color.Transparent
        Me.lblLamasDQJ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLamasDQJ.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblLamasDQJ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblLamasDQJ.Location = New System.Drawing.Point(65, 5)
        Me.lblLamasDQJ.Name = "lblLamasDQJ"
        Me.lblLamasDQJ.Size = New System.Drawing.Size(127, 18)
        Me.lblLamasDQJ.TabIndex = 461
        Me.lblLamasDQJ.Tag = "12"
        Me.lblLamasDQJ.Text = "Disposición lamas"
        Me.lblLamasDQJ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLamasDQJ
        '
        Me.cmbLamasDQJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLamasDQJ.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbLamasDQJ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbLamasDQJ.Location = New System.Drawing.Point(193, 3)
        Me.cmbLamasDQJ.MaxLength = 4
        Me.cmbLamasDQJ.Name = "cmbLamasDQJ"
        Me.cmbLamasDQJ.Size = New System.Drawing.Size(59, 22)
        Me.cmbLamasDQJ.TabIndex = 460
        '
        'rAptFil
        '
        Me.rAptFil.BackColor = System.Drawing.Color.Transparent
        Me.rAptFil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAptFil.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rAptFil.ForeColor = System.Drawing.Color.Black
        Me.rAptFil.Location = New System.Drawing.Point(53, 118)
        Me.rAptFil.Margin = New System.Windows.Forms.Padding(3)
        Me.rAptFil.Name = "rAptFil"
        Me.rAptFil.Size = New System.Drawing.Size(57, 20)
        Me.rAptFil.TabIndex = 630
        Me.rAptFil.Tag = "12"
        Me.rAptFil.Text = "0"
        Me.rAptFil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnFDQJcode
        '
        Me.pnFDQJcode.Controls.Add(Me.btnFDQJ)
        Me.pnFDQJcode.Controls.Add(Me.lblFDQJtexto)
        Me.pnFDQJcode.Controls.Add(Me.lblFDQJcode)
        Me.pnFDQJcode.Location = New System.Drawing.Point(545, 363)
        Me.pnFDQJcode.Name = "pnFDQJcode"
        Me.pnFDQJcode.Size = New System.Drawing.Size(423, 168)
        Me.pnFDQJcode.TabIndex = 629
        '
        'btnFDQJ
        '
        Me.btnFDQJ.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnFDQJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFDQJ.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnFDQJ.ForeColor = System.Drawing.Color.White
        Me.btnFDQJ.Location = New System.Drawing.Point(2, 3)
        Me.btnFDQJ.Name = "btnFDQJ"
        Me.btnFDQJ.Size = New System.Drawing.Size(111, 22)
        Me.btnFDQJ.TabIndex = 256
        Me.btnFDQJ.Tag = "Z"
        Me.btnFDQJ.Text = "FDQJ"
        Me.btnFDQJ.UseVisualStyleBackColor = false
        '
        'lblFDQJtexto
        '
        Me.lblFDQJtexto.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFDQJtexto.ForeColor = System.Drawing.Color.DimGray
        Me.lblFDQJtexto.Location = New System.Drawing.Point(4, 45)
        Me.lblFDQJtexto.Name = "lblFDQJtexto"
        Me.lblFDQJtexto.Size = New System.Drawing.Size(411, 86)
        Me.lblFDQJtexto.TabIndex = 257
        Me.lblFDQJtexto.Text = "Descripcion FDQJ"
        '
        'lblFDQJcode
        '
        Me.lblFDQJcode.BackColor = System.Drawing.Color.White
        Me.lblFDQJcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblFDQJcode.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFDQJcode.ForeColor = System.Drawing.Color.DimGray
        Me.lblFDQJcode.Location = New System.Drawing.Point(4, 29)
        Me.lblFDQJcode.Name = "lblFDQJcode"
        Me.lblFDQJcode.Size = New System.Drawing.Size(410, 15)
        Me.lblFDQJcode.TabIndex = 258
        Me.lblFDQJcode.Text = "FDQJ-Code"
        '
        'rAptTotal
        '
        Me.rAptTotal.BackColor = System.Drawing.Color.Transparent
        Me.rAptTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAptTotal.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rAptTotal.ForeColor = System.Drawing.Color.Black
        Me.rAptTotal.Location = New System.Drawing.Point(127, 118)
        Me.rAptTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.rAptTotal.Name = "rAptTotal"
        Me.rAptTotal.Size = New System.Drawing.Size(57, 20)
        Me.rAptTotal.TabIndex = 627
        Me.rAptTotal.Tag = "12"
        Me.rAptTotal.Text = "0"
        Me.rAptTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnFPILcalculo
        '
        Me.pnFPILcalculo.BackColor = System.Drawing.Color.White
        Me.pnFPILcalculo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnFPILcalculo.Controls.Add(Me.Label1)
        Me.pnFPILcalculo.Controls.Add(Me.dgPIL)
        Me.pnFPILcalculo.Controls.Add(Me.btnCalculoPil)
        Me.pnFPILcalculo.Controls.Add(Me.lblCaudalPIL)
        Me.pnFPILcalculo.Controls.Add(Me.cmbCaudalPIL)
        Me.pnFPILcalculo.Location = New System.Drawing.Point(3, 362)
        Me.pnFPILcalculo.Name = "pnFPILcalculo"
        Me.pnFPILcalculo.Size = New System.Drawing.Size(297, 169)
        Me.pnFPILcalculo.TabIndex = 435
        Me.pnFPILcalculo.Visible = false
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 18)
        Me.Label1.TabIndex = 643
        Me.Label1.Tag = "12"
        Me.Label1.Text = "PIL"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgPIL
        '
        Me.dgPIL.AllowUserToAddRows = false
        Me.dgPIL.AllowUserToDeleteRows = false
        Me.dgPIL.AllowUserToOrderColumns = true
        Me.dgPIL.AllowUserToResizeColumns = false
        Me.dgPIL.AllowUserToResizeRows = false
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgPIL.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgPIL.BackgroundColor = System.Drawing.Color.White
        Me.dgPIL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgPIL.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgPIL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPIL.EnableHeadersVisualStyles = false
        Me.dgPIL.GridColor = System.Drawing.Color.DimGray
        Me.dgPIL.Location = New System.Drawing.Point(3, 33)
        Me.dgPIL.MultiSelect = false
        Me.dgPIL.Name = "dgPIL"
        Me.dgPIL.ReadOnly = true
        Me.dgPIL.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgPIL.RowHeadersVisible = false
        Me.dgPIL.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgPIL.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPIL.Size = New System.Drawing.Size(291, 134)
        Me.dgPIL.TabIndex = 642
        '
        'btnCalculoPil
        '
        Me.btnCalculoPil.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnCalculoPil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculoPil.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnCalculoPil.ForeColor = System.Drawing.Color.White
        Me.btnCalculoPil.Image = CType(resources.GetObject("btnCalculoPil.Image"),System.Drawing.Image)
        Me.btnCalculoPil.Location = New System.Drawing.Point(262, 1)
        Me.btnCalculoPil.Name = "btnCalculoPil"
        Me.btnCalculoPil.Size = New System.Drawing.Size(32, 32)
        Me.btnCalculoPil.TabIndex = 641
        Me.btnCalculoPil.Tag = ""
        Me.btnCalculoPil.UseVisualStyleBackColor = false
        '
        'lblCaudalPIL
        '
        Me.lblCaudalPIL.BackColor = System.Drawing.Color.Transparent
        Me.lblCaudalPIL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCaudalPIL.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblCaudalPIL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblCaudalPIL.Location = New System.Drawing.Point(40, 7)
        Me.lblCaudalPIL.Name = "lblCaudalPIL"
        Me.lblCaudalPIL.Size = New System.Drawing.Size(142, 18)
        Me.lblCaudalPIL.TabIndex = 434
        Me.lblCaudalPIL.Tag = "12"
        Me.lblCaudalPIL.Text = "Caudal aire"
        Me.lblCaudalPIL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCaudalPIL
        '
        Me.cmbCaudalPIL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaudalPIL.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbCaudalPIL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.cmbCaudalPIL.Location = New System.Drawing.Point(184, 5)
        Me.cmbCaudalPIL.MaxLength = 4
        Me.cmbCaudalPIL.Name = "cmbCaudalPIL"
        Me.cmbCaudalPIL.Size = New System.Drawing.Size(72, 22)
        Me.cmbCaudalPIL.TabIndex = 433
        '
        'rLwaTotal
        '
        Me.rLwaTotal.BackColor = System.Drawing.Color.Transparent
        Me.rLwaTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwaTotal.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rLwaTotal.ForeColor = System.Drawing.Color.Black
        Me.rLwaTotal.Location = New System.Drawing.Point(127, 146)
        Me.rLwaTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.rLwaTotal.Name = "rLwaTotal"
        Me.rLwaTotal.Size = New System.Drawing.Size(57, 20)
        Me.rLwaTotal.TabIndex = 626
        Me.rLwaTotal.Tag = "12"
        Me.rLwaTotal.Text = "0"
        Me.rLwaTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVzuFil
        '
        Me.rVzuFil.BackColor = System.Drawing.Color.Transparent
        Me.rVzuFil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVzuFil.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rVzuFil.ForeColor = System.Drawing.Color.Black
        Me.rVzuFil.Location = New System.Drawing.Point(53, 89)
        Me.rVzuFil.Margin = New System.Windows.Forms.Padding(3)
        Me.rVzuFil.Name = "rVzuFil"
        Me.rVzuFil.Size = New System.Drawing.Size(57, 20)
        Me.rVzuFil.TabIndex = 625
        Me.rVzuFil.Tag = "12"
        Me.rVzuFil.Text = "0"
        Me.rVzuFil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(5, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 20)
        Me.Label5.TabIndex = 624
        Me.Label5.Tag = "12"
        Me.Label5.Text = "Δpt"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(186, 118)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 20)
        Me.Label6.TabIndex = 623
        Me.Label6.Tag = "12"
        Me.Label6.Text = "Pa"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label52.Location = New System.Drawing.Point(5, 146)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(43, 20)
        Me.Label52.TabIndex = 622
        Me.Label52.Tag = "12"
        Me.Label52.Text = "Lwa"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwa_u
        '
        Me.lblLwa_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_u.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblLwa_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwa_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa_u.Location = New System.Drawing.Point(186, 146)
        Me.lblLwa_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLwa_u.Name = "lblLwa_u"
        Me.lblLwa_u.Size = New System.Drawing.Size(41, 20)
        Me.lblLwa_u.TabIndex = 621
        Me.lblLwa_u.Tag = "12"
        Me.lblLwa_u.Text = "dB(A)"
        Me.lblLwa_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVzuVab
        '
        Me.lblVzuVab.BackColor = System.Drawing.Color.Transparent
        Me.lblVzuVab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzuVab.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblVzuVab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblVzuVab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzuVab.Location = New System.Drawing.Point(5, 89)
        Me.lblVzuVab.Name = "lblVzuVab"
        Me.lblVzuVab.Size = New System.Drawing.Size(43, 20)
        Me.lblVzuVab.TabIndex = 620
        Me.lblVzuVab.Tag = "12"
        Me.lblVzuVab.Text = "Vzu"
        Me.lblVzuVab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(186, 89)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 20)
        Me.Label8.TabIndex = 619
        Me.Label8.Tag = "12"
        Me.Label8.Text = "m³/h"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnFILCalculo
        '
        Me.pnFILCalculo.BackColor = System.Drawing.Color.White
        Me.pnFILCalculo.borde = true
        Me.pnFILCalculo.colorBelvovia = true
        Me.pnFILCalculo.Controls.Add(Me.pnDatos)
        Me.pnFILCalculo.Controls.Add(Me.dgModels)
        Me.pnFILCalculo.Controls.Add(Me.picFKF)
        Me.pnFILCalculo.donde = belvovia.controles.orientacion.derecha
        Me.pnFILCalculo.Location = New System.Drawing.Point(0, 0)
        Me.pnFILCalculo.Name = "pnFILCalculo"
        Me.pnFILCalculo.Size = New System.Drawing.Size(535, 357)
        Me.pnFILCalculo.TabIndex = 465
        Me.pnFILCalculo.tamano = belvovia.controles.tamano.mediano
        Me.pnFILCalculo.titulo = "FIL (calculo)"
        '
        'pnFilcode
        '
        Me.pnFilcode.BackColor = System.Drawing.Color.White
        Me.pnFilcode.Controls.Add(Me.lblFILcode)
        Me.pnFilcode.Controls.Add(Me.lblFILtexto)
        Me.pnFilcode.Controls.Add(Me.btnFIL)
        Me.pnFilcode.Location = New System.Drawing.Point(545, 1)
        Me.pnFilcode.Name = "pnFilcode"
        Me.pnFilcode.Size = New System.Drawing.Size(423, 176)
        Me.pnFilcode.TabIndex = 466
        '
        'lblFILcode
        '
        Me.lblFILcode.BackColor = System.Drawing.Color.White
        Me.lblFILcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblFILcode.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFILcode.ForeColor = System.Drawing.Color.DimGray
        Me.lblFILcode.Location = New System.Drawing.Point(4, 29)
        Me.lblFILcode.Name = "lblFILcode"
        Me.lblFILcode.Size = New System.Drawing.Size(410, 15)
        Me.lblFILcode.TabIndex = 254
        Me.lblFILcode.Text = "FIL-Code"
        '
        'lblFILtexto
        '
        Me.lblFILtexto.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFILtexto.ForeColor = System.Drawing.Color.DimGray
        Me.lblFILtexto.Location = New System.Drawing.Point(4, 47)
        Me.lblFILtexto.Name = "lblFILtexto"
        Me.lblFILtexto.Size = New System.Drawing.Size(410, 83)
        Me.lblFILtexto.TabIndex = 252
        Me.lblFILtexto.Text = "Descripcion FIL"
        '
        'btnFIL
        '
        Me.btnFIL.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnFIL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFIL.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnFIL.ForeColor = System.Drawing.Color.White
        Me.btnFIL.Location = New System.Drawing.Point(3, 3)
        Me.btnFIL.Name = "btnFIL"
        Me.btnFIL.Size = New System.Drawing.Size(111, 22)
        Me.btnFIL.TabIndex = 248
        Me.btnFIL.Tag = "Z"
        Me.btnFIL.Text = "F I L"
        Me.btnFIL.UseVisualStyleBackColor = false
        '
        'pnFKFcode
        '
        Me.pnFKFcode.BackColor = System.Drawing.Color.White
        Me.pnFKFcode.Controls.Add(Me.lblFKFcode)
        Me.pnFKFcode.Controls.Add(Me.lblFKFtexto)
        Me.pnFKFcode.Controls.Add(Me.btnFKF)
        Me.pnFKFcode.Location = New System.Drawing.Point(545, 181)
        Me.pnFKFcode.Name = "pnFKFcode"
        Me.pnFKFcode.Size = New System.Drawing.Size(423, 176)
        Me.pnFKFcode.TabIndex = 467
        '
        'lblFKFcode
        '
        Me.lblFKFcode.BackColor = System.Drawing.Color.White
        Me.lblFKFcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblFKFcode.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFKFcode.ForeColor = System.Drawing.Color.DimGray
        Me.lblFKFcode.Location = New System.Drawing.Point(4, 31)
        Me.lblFKFcode.Name = "lblFKFcode"
        Me.lblFKFcode.Size = New System.Drawing.Size(410, 15)
        Me.lblFKFcode.TabIndex = 258
        Me.lblFKFcode.Text = "FKF-Code"
        '
        'lblFKFtexto
        '
        Me.lblFKFtexto.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFKFtexto.ForeColor = System.Drawing.Color.DimGray
        Me.lblFKFtexto.Location = New System.Drawing.Point(4, 49)
        Me.lblFKFtexto.Name = "lblFKFtexto"
        Me.lblFKFtexto.Size = New System.Drawing.Size(411, 121)
        Me.lblFKFtexto.TabIndex = 257
        Me.lblFKFtexto.Text = "Descripcion FKF"
        '
        'btnFKF
        '
        Me.btnFKF.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnFKF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFKF.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnFKF.ForeColor = System.Drawing.Color.White
        Me.btnFKF.Location = New System.Drawing.Point(3, 5)
        Me.btnFKF.Name = "btnFKF"
        Me.btnFKF.Size = New System.Drawing.Size(111, 22)
        Me.btnFKF.TabIndex = 256
        Me.btnFKF.Tag = "Z"
        Me.btnFKF.Text = "F K F"
        Me.btnFKF.UseVisualStyleBackColor = false
        '
        'pnFinal
        '
        Me.pnFinal.BackColor = System.Drawing.Color.White
        Me.pnFinal.borde = true
        Me.pnFinal.colorBelvovia = true
        Me.pnFinal.Controls.Add(Me.lblEsquema)
        Me.pnFinal.Controls.Add(Me.rVzuTotal)
        Me.pnFinal.Controls.Add(Me.lblTotal)
        Me.pnFinal.Controls.Add(Me.lblFILr)
        Me.pnFinal.Controls.Add(Me.rAptFil)
        Me.pnFinal.Controls.Add(Me.lblVzuVab)
        Me.pnFinal.Controls.Add(Me.Label8)
        Me.pnFinal.Controls.Add(Me.rAptTotal)
        Me.pnFinal.Controls.Add(Me.lblLwa_u)
        Me.pnFinal.Controls.Add(Me.rLwaTotal)
        Me.pnFinal.Controls.Add(Me.Label52)
        Me.pnFinal.Controls.Add(Me.rVzuFil)
        Me.pnFinal.Controls.Add(Me.Label6)
        Me.pnFinal.Controls.Add(Me.Label5)
        Me.pnFinal.donde = belvovia.controles.orientacion.derecha
        Me.pnFinal.lin = 6
        Me.pnFinal.Location = New System.Drawing.Point(305, 362)
        Me.pnFinal.Name = "pnFinal"
        Me.pnFinal.Size = New System.Drawing.Size(230, 169)
        Me.pnFinal.TabIndex = 630
        Me.pnFinal.tamano = belvovia.controles.tamano.mediano
        Me.pnFinal.titulo = ""
        '
        'lblEsquema
        '
        Me.lblEsquema.BackColor = System.Drawing.Color.Transparent
        Me.lblEsquema.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEsquema.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblEsquema.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblEsquema.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEsquema.Location = New System.Drawing.Point(9, 30)
        Me.lblEsquema.Name = "lblEsquema"
        Me.lblEsquema.Size = New System.Drawing.Size(213, 20)
        Me.lblEsquema.TabIndex = 637
        Me.lblEsquema.Tag = "12"
        Me.lblEsquema.Text = "NW = "
        Me.lblEsquema.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rVzuTotal
        '
        Me.rVzuTotal.BackColor = System.Drawing.Color.Transparent
        Me.rVzuTotal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVzuTotal.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.rVzuTotal.ForeColor = System.Drawing.Color.Black
        Me.rVzuTotal.Location = New System.Drawing.Point(127, 89)
        Me.rVzuTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.rVzuTotal.Name = "rVzuTotal"
        Me.rVzuTotal.Size = New System.Drawing.Size(57, 20)
        Me.rVzuTotal.TabIndex = 633
        Me.rVzuTotal.Tag = "12"
        Me.rVzuTotal.Text = "0"
        Me.rVzuTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblTotal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTotal.Location = New System.Drawing.Point(127, 56)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(95, 20)
        Me.lblTotal.TabIndex = 632
        Me.lblTotal.Tag = "12"
        Me.lblTotal.Text = "Total"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFILr
        '
        Me.lblFILr.BackColor = System.Drawing.Color.Transparent
        Me.lblFILr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFILr.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFILr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.lblFILr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFILr.Location = New System.Drawing.Point(53, 56)
        Me.lblFILr.Name = "lblFILr"
        Me.lblFILr.Size = New System.Drawing.Size(57, 20)
        Me.lblFILr.TabIndex = 631
        Me.lblFILr.Tag = "12"
        Me.lblFILr.Text = "FIL"
        Me.lblFILr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnFPILcode
        '
        Me.pnFPILcode.Controls.Add(Me.btnFPIL)
        Me.pnFPILcode.Controls.Add(Me.lblFPILtexto)
        Me.pnFPILcode.Controls.Add(Me.lblFPILcode)
        Me.pnFPILcode.Location = New System.Drawing.Point(545, 363)
        Me.pnFPILcode.Name = "pnFPILcode"
        Me.pnFPILcode.Size = New System.Drawing.Size(423, 168)
        Me.pnFPILcode.TabIndex = 630
        '
        'btnFPIL
        '
        Me.btnFPIL.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnFPIL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFPIL.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnFPIL.ForeColor = System.Drawing.Color.White
        Me.btnFPIL.Location = New System.Drawing.Point(2, 3)
        Me.btnFPIL.Name = "btnFPIL"
        Me.btnFPIL.Size = New System.Drawing.Size(111, 22)
        Me.btnFPIL.TabIndex = 256
        Me.btnFPIL.Tag = "Z"
        Me.btnFPIL.Text = "FPIL"
        Me.btnFPIL.UseVisualStyleBackColor = false
        '
        'lblFPILtexto
        '
        Me.lblFPILtexto.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFPILtexto.ForeColor = System.Drawing.Color.DimGray
        Me.lblFPILtexto.Location = New System.Drawing.Point(4, 45)
        Me.lblFPILtexto.Name = "lblFPILtexto"
        Me.lblFPILtexto.Size = New System.Drawing.Size(411, 86)
        Me.lblFPILtexto.TabIndex = 257
        Me.lblFPILtexto.Text = "Descripcion FPIL"
        '
        'lblFPILcode
        '
        Me.lblFPILcode.BackColor = System.Drawing.Color.White
        Me.lblFPILcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblFPILcode.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFPILcode.ForeColor = System.Drawing.Color.DimGray
        Me.lblFPILcode.Location = New System.Drawing.Point(4, 29)
        Me.lblFPILcode.Name = "lblFPILcode"
        Me.lblFPILcode.Size = New System.Drawing.Size(410, 15)
        Me.lblFPILcode.TabIndex = 258
        Me.lblFPILcode.Text = "FPIL-Code"
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(153,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.tsInfo, Me.tsBIM, Me.msjFiltro, Me.s3, Me.tsFicha, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(808, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(160, 31)
        Me.tsMenu.TabIndex = 384
        '
        'tsPB
        '
        Me.tsPB.BackColor = System.Drawing.Color.White
        Me.tsPB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(153,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.tsPB.Margin = New System.Windows.Forms.Padding(1)
        Me.tsPB.Name = "tsPB"
        Me.tsPB.Size = New System.Drawing.Size(200, 29)
        Me.tsPB.Step = 1
        Me.tsPB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.tsPB.Visible = false
        '
        'msjTotal
        '
        Me.msjTotal.ActiveLinkColor = System.Drawing.Color.White
        Me.msjTotal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.msjTotal.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.msjTotal.ForeColor = System.Drawing.Color.White
        Me.msjTotal.LinkColor = System.Drawing.Color.White
        Me.msjTotal.Name = "msjTotal"
        Me.msjTotal.Size = New System.Drawing.Size(0, 28)
        Me.msjTotal.VisitedLinkColor = System.Drawing.Color.White
        '
        'tsInfo
        '
        Me.tsInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(153,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.tsInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsInfo.Image = My.Resources.Resources._24informacion
        Me.tsInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsInfo.Name = "tsInfo"
        Me.tsInfo.Size = New System.Drawing.Size(28, 28)
        '
        'tsBIM
        '
        Me.tsBIM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBIM.Image = CType(resources.GetObject("tsBIM.Image"),System.Drawing.Image)
        Me.tsBIM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBIM.Name = "tsBIM"
        Me.tsBIM.Size = New System.Drawing.Size(28, 28)
        Me.tsBIM.ToolTipText = "BIM"
        '
        'msjFiltro
        '
        Me.msjFiltro.ActiveLinkColor = System.Drawing.Color.White
        Me.msjFiltro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.msjFiltro.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.msjFiltro.ForeColor = System.Drawing.Color.White
        Me.msjFiltro.LinkColor = System.Drawing.Color.White
        Me.msjFiltro.Name = "msjFiltro"
        Me.msjFiltro.Size = New System.Drawing.Size(0, 28)
        Me.msjFiltro.VisitedLinkColor = System.Drawing.Color.White
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(6, 31)
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = My.Resources.Resources._24ficha
        Me.tsFicha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New System.Drawing.Size(28, 28)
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
        'pnFDAVcode
        '
        Me.pnFDAVcode.Controls.Add(Me.btnFDAV)
        Me.pnFDAVcode.Controls.Add(Me.lblFDAVtexto)
        Me.pnFDAVcode.Controls.Add(Me.lblFDAVcode)
        Me.pnFDAVcode.Location = New System.Drawing.Point(545, 363)
        Me.pnFDAVcode.Name = "pnFDAVcode"
        Me.pnFDAVcode.Size = New System.Drawing.Size(423, 168)
        Me.pnFDAVcode.TabIndex = 630
        '
        'btnFDAV
        '
        Me.btnFDAV.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnFDAV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFDAV.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnFDAV.ForeColor = System.Drawing.Color.White
        Me.btnFDAV.Location = New System.Drawing.Point(2, 3)
        Me.btnFDAV.Name = "btnFDAV"
        Me.btnFDAV.Size = New System.Drawing.Size(111, 22)
        Me.btnFDAV.TabIndex = 256
        Me.btnFDAV.Tag = "Z"
        Me.btnFDAV.Text = "FDAV"
        Me.btnFDAV.UseVisualStyleBackColor = false
        '
        'lblFDAVtexto
        '
        Me.lblFDAVtexto.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFDAVtexto.ForeColor = System.Drawing.Color.DimGray
        Me.lblFDAVtexto.Location = New System.Drawing.Point(4, 45)
        Me.lblFDAVtexto.Name = "lblFDAVtexto"
        Me.lblFDAVtexto.Size = New System.Drawing.Size(411, 86)
        Me.lblFDAVtexto.TabIndex = 257
        Me.lblFDAVtexto.Text = "Descripcion FDAV"
        '
        'lblFDAVcode
        '
        Me.lblFDAVcode.BackColor = System.Drawing.Color.White
        Me.lblFDAVcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblFDAVcode.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFDAVcode.ForeColor = System.Drawing.Color.DimGray
        Me.lblFDAVcode.Location = New System.Drawing.Point(4, 29)
        Me.lblFDAVcode.Name = "lblFDAVcode"
        Me.lblFDAVcode.Size = New System.Drawing.Size(410, 15)
        Me.lblFDAVcode.TabIndex = 258
        Me.lblFDAVcode.Text = "FDAV-Code"
        '
        'pnFDAVcalculo
        '
        Me.pnFDAVcalculo.BackColor = System.Drawing.Color.White
        Me.pnFDAVcalculo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnFDAVcalculo.Controls.Add(Me.dgDAV)
        Me.pnFDAVcalculo.Controls.Add(Me.Label3)
        Me.pnFDAVcalculo.Controls.Add(Me.btnCalculoDav)
        Me.pnFDAVcalculo.Location = New System.Drawing.Point(3, 362)
        Me.pnFDAVcalculo.Name = "pnFDAVcalculo"
        Me.pnFDAVcalculo.Size = New System.Drawing.Size(297, 169)
        Me.pnFDAVcalculo.TabIndex = 643
        Me.pnFDAVcalculo.Visible = false
        '
        'dgDAV
        '
        Me.dgDAV.AllowUserToAddRows = false
        Me.dgDAV.AllowUserToDeleteRows = false
        Me.dgDAV.AllowUserToOrderColumns = true
        Me.dgDAV.AllowUserToResizeColumns = false
        Me.dgDAV.AllowUserToResizeRows = false
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgDAV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgDAV.BackgroundColor = System.Drawing.Color.White
        Me.dgDAV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDAV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgDAV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDAV.EnableHeadersVisualStyles = false
        Me.dgDAV.GridColor = System.Drawing.Color.DimGray
        Me.dgDAV.Location = New System.Drawing.Point(2, 33)
        Me.dgDAV.MultiSelect = false
        Me.dgDAV.Name = "dgDAV"
        Me.dgDAV.ReadOnly = true
        Me.dgDAV.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgDAV.RowHeadersVisible = false
        Me.dgDAV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDAV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDAV.Size = New System.Drawing.Size(291, 134)
        Me.dgDAV.TabIndex = 644
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.Label3.Location = New System.Drawing.Point(5, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 20)
        Me.Label3.TabIndex = 642
        Me.Label3.Tag = "12"
        Me.Label3.Text = "DAV-Q"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCalculoDav
        '
        Me.btnCalculoDav.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(159,Byte),Integer), CType(CType(89,Byte),Integer))
        Me.btnCalculoDav.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculoDav.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold)
        Me.btnCalculoDav.ForeColor = System.Drawing.Color.White
        Me.btnCalculoDav.Image = My.Resources.Resources.btnCalculadora32
        Me.btnCalculoDav.Location = New System.Drawing.Point(262, 1)
        Me.btnCalculoDav.Name = "btnCalculoDav"
        Me.btnCalculoDav.Size = New System.Drawing.Size(32, 32)
        Me.btnCalculoDav.TabIndex = 641
        Me.btnCalculoDav.Tag = ""
        Me.btnCalculoDav.UseVisualStyleBackColor = false
        '
        'frmFKF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96!, 96!)
        Me.ClientSize = New System.Drawing.Size(977, 569)
        Me.Name = "frmFKF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(false)
        Me.pnTitulo.ResumeLayout(false)
        Me.pnTitulo.PerformLayout
        CType(Me.dgModels,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnDatos.ResumeLayout(false)
        Me.pnCalculo.ResumeLayout(false)
        Me.pnCalculo.PerformLayout
        Me.pnFiltro.ResumeLayout(false)
        CType(Me.picFKF,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnFDQJcalculo.ResumeLayout(false)
        CType(Me.dgDQJ,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnFDQJcode.ResumeLayout(false)
        Me.pnFDQJcode.PerformLayout
        Me.pnFPILcalculo.ResumeLayout(false)
        CType(Me.dgPIL,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnFILCalculo.ResumeLayout(false)
        Me.pnFilcode.ResumeLayout(false)
        Me.pnFilcode.PerformLayout
        Me.pnFKFcode.ResumeLayout(false)
        Me.pnFKFcode.PerformLayout
        Me.pnFinal.ResumeLayout(false)
        Me.pnFPILcode.ResumeLayout(false)
        Me.pnFPILcode.PerformLayout
        Me.tsMenu.ResumeLayout(false)
        Me.tsMenu.PerformLayout
        Me.pnFDAVcode.ResumeLayout(false)
        Me.pnFDAVcode.PerformLayout
        Me.pnFDAVcalculo.ResumeLayout(false)
        CType(Me.dgDAV,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
End Class
