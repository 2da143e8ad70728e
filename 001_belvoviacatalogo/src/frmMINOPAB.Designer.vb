<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMINOPAB
    Inherits controles.frmBaseA

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents spcGrande As System.Windows.Forms.SplitContainer
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents pnCalculo As controles.miPanelTitulo
    Friend WithEvents pnDatos As controles.miPanelTitulo
    Friend WithEvents picMINOPAB As System.Windows.Forms.PictureBox
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents Botonera As controles.miVector
    Friend WithEvents dgModels As controles.miDGW
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents lblColorLama As System.Windows.Forms.Label
    Friend WithEvents cmbColorLama As controles.FlatComboBox
    Friend WithEvents lblNW As Label
    Friend WithEvents cmbNW As controles.FlatComboBox
    Friend WithEvents picP As System.Windows.Forms.PictureBox
    Friend WithEvents picE As System.Windows.Forms.PictureBox
    Friend WithEvents cmbConexion As controles.FlatComboBox
    Friend WithEvents lblConexion As Label
    Friend WithEvents lblAccesorios As Label
    Friend WithEvents cmbAccesorios As controles.FlatComboBox
    Friend WithEvents cmbFijacion As controles.FlatComboBox
    Friend WithEvents lblFijacion As Label
    Friend WithEvents lblPlaca As Label
    Friend WithEvents cmbPlaca As controles.FlatComboBox
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsPB As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents msjTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCalculo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFiltroSi As System.Windows.Forms.ToolStripButton
    Friend WithEvents msjFiltro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsFiltroNo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsConfor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblVena As System.Windows.Forms.Label
    Friend WithEvents cmbVena As controles.FlatComboBox
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents rXkr As System.Windows.Forms.Label
    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents txtTV As controles.mCaja
    Friend WithEvents txtI As controles.mCaja
    Friend WithEvents txtXKR As controles.mCaja
    Friend WithEvents txtATK As controles.mCaja
    Friend WithEvents txtVMAX As controles.mCaja
    Friend WithEvents txtX As controles.mCaja
    Friend WithEvents txtLWA As controles.mCaja
    Friend WithEvents txtAPT As controles.mCaja
    Friend WithEvents txtVZU As controles.mCaja
    Friend WithEvents lblTv As System.Windows.Forms.Label
    Friend WithEvents lblI As System.Windows.Forms.Label
    Friend WithEvents lblXkr As System.Windows.Forms.Label
    Friend WithEvents lblXkr_u As System.Windows.Forms.Label
    Friend WithEvents lblAtk As System.Windows.Forms.Label
    Friend WithEvents lblAtk_u As System.Windows.Forms.Label
    Friend WithEvents lblVmax As System.Windows.Forms.Label
    Friend WithEvents lblVmax_u As System.Windows.Forms.Label
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents lblX_u As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblApt_u As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblLwa_u As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblVzu_u As System.Windows.Forms.Label
    Friend WithEvents lblMarco As System.Windows.Forms.Label
    Friend WithEvents cmbMarco As controles.FlatComboBox
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label

    ' Layout as frmMINODSA's, with the DSX controls (lamella colour, direction, picture E).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMINOPAB))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.Botonera = New belvovia.controles.miVector()
        Me.lblBIMPlenum = New System.Windows.Forms.Label()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.picP = New System.Windows.Forms.PictureBox()
        Me.picE = New System.Windows.Forms.PictureBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.rApt = New System.Windows.Forms.Label()
        Me.rTv = New System.Windows.Forms.Label()
        Me.rI = New System.Windows.Forms.Label()
        Me.rXkr = New System.Windows.Forms.Label()
        Me.rAtk = New System.Windows.Forms.Label()
        Me.rVmax = New System.Windows.Forms.Label()
        Me.rX = New System.Windows.Forms.Label()
        Me.rLwa = New System.Windows.Forms.Label()
        Me.rVzu = New System.Windows.Forms.Label()
        Me.txtTV = New belvovia.controles.mCaja()
        Me.txtI = New belvovia.controles.mCaja()
        Me.txtXKR = New belvovia.controles.mCaja()
        Me.txtATK = New belvovia.controles.mCaja()
        Me.txtVMAX = New belvovia.controles.mCaja()
        Me.txtX = New belvovia.controles.mCaja()
        Me.txtLWA = New belvovia.controles.mCaja()
        Me.txtAPT = New belvovia.controles.mCaja()
        Me.txtVZU = New belvovia.controles.mCaja()
        Me.lblTv = New System.Windows.Forms.Label()
        Me.lblI = New System.Windows.Forms.Label()
        Me.lblXkr = New System.Windows.Forms.Label()
        Me.lblXkr_u = New System.Windows.Forms.Label()
        Me.lblAtk = New System.Windows.Forms.Label()
        Me.lblAtk_u = New System.Windows.Forms.Label()
        Me.lblVmax = New System.Windows.Forms.Label()
        Me.lblVmax_u = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblX_u = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.lblApt_u = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblLwa_u = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblVena = New System.Windows.Forms.Label()
        Me.cmbVena = New belvovia.controles.FlatComboBox()
        Me.lblPlaca = New System.Windows.Forms.Label()
        Me.lblNW = New System.Windows.Forms.Label()
        Me.cmbPlaca = New belvovia.controles.FlatComboBox()
        Me.cmbNW = New belvovia.controles.FlatComboBox()
        Me.lblAccesorios = New System.Windows.Forms.Label()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbAccesorios = New belvovia.controles.FlatComboBox()
        Me.cmbTipo = New belvovia.controles.FlatComboBox()
        Me.cmbFijacion = New belvovia.controles.FlatComboBox()
        Me.lblColorLama = New System.Windows.Forms.Label()
        Me.lblFijacion = New System.Windows.Forms.Label()
        Me.lblMarco = New System.Windows.Forms.Label()
        Me.cmbConexion = New belvovia.controles.FlatComboBox()
        Me.cmbMarco = New belvovia.controles.FlatComboBox()
        Me.lblConexion = New System.Windows.Forms.Label()
        Me.cmbColorLama = New belvovia.controles.FlatComboBox()
        Me.picMINOPAB = New System.Windows.Forms.PictureBox()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.dgModels = New belvovia.controles.miDGW()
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
        CType(Me.picP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picMINOPAB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(727, 577)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(727, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(727, 32)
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
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        Me.spcGrande.Panel1.Controls.Add(Me.lblBIMPlenum)
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.spcGrande.Size = New System.Drawing.Size(727, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spcGrande.TabIndex = 1
        '
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.White
        Me.Botonera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = System.Drawing.Color.White
        Me.Botonera.Location = New System.Drawing.Point(4, -1)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(395, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'lblBIMPlenum
        '
        Me.lblBIMPlenum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBIMPlenum.BackColor = System.Drawing.Color.Transparent
        Me.lblBIMPlenum.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBIMPlenum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBIMPlenum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBIMPlenum.Location = New System.Drawing.Point(241, 1)
        Me.lblBIMPlenum.Name = "lblBIMPlenum"
        Me.lblBIMPlenum.Size = New System.Drawing.Size(479, 18)
        Me.lblBIMPlenum.TabIndex = 431
        Me.lblBIMPlenum.Tag = "12"
        Me.lblBIMPlenum.Text = "Valores de cálculo solo para plenum de conexión estándar"
        Me.lblBIMPlenum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBIMPlenum.Visible = False
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.picP)
        Me.spnInicio.Controls.Add(Me.picE)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picMINOPAB)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(725, 290)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'picP
        '
        Me.picP.Location = New System.Drawing.Point(139, 221)
        Me.picP.Name = "picP"
        Me.picP.Size = New System.Drawing.Size(64, 64)
        Me.picP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picP.TabIndex = 383
        Me.picP.TabStop = False
        '
        'picE
        '
        Me.picE.Location = New System.Drawing.Point(3, 221)
        Me.picE.Name = "picE"
        Me.picE.Size = New System.Drawing.Size(64, 64)
        Me.picE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picE.TabIndex = 381
        Me.picE.TabStop = False
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.rApt)
        Me.pnCalculo.Controls.Add(Me.rTv)
        Me.pnCalculo.Controls.Add(Me.rI)
        Me.pnCalculo.Controls.Add(Me.rXkr)
        Me.pnCalculo.Controls.Add(Me.rAtk)
        Me.pnCalculo.Controls.Add(Me.rVmax)
        Me.pnCalculo.Controls.Add(Me.rX)
        Me.pnCalculo.Controls.Add(Me.rLwa)
        Me.pnCalculo.Controls.Add(Me.rVzu)
        Me.pnCalculo.Controls.Add(Me.txtTV)
        Me.pnCalculo.Controls.Add(Me.txtI)
        Me.pnCalculo.Controls.Add(Me.txtXKR)
        Me.pnCalculo.Controls.Add(Me.txtATK)
        Me.pnCalculo.Controls.Add(Me.txtVMAX)
        Me.pnCalculo.Controls.Add(Me.txtX)
        Me.pnCalculo.Controls.Add(Me.txtLWA)
        Me.pnCalculo.Controls.Add(Me.txtAPT)
        Me.pnCalculo.Controls.Add(Me.txtVZU)
        Me.pnCalculo.Controls.Add(Me.lblTv)
        Me.pnCalculo.Controls.Add(Me.lblI)
        Me.pnCalculo.Controls.Add(Me.lblXkr)
        Me.pnCalculo.Controls.Add(Me.lblXkr_u)
        Me.pnCalculo.Controls.Add(Me.lblAtk)
        Me.pnCalculo.Controls.Add(Me.lblAtk_u)
        Me.pnCalculo.Controls.Add(Me.lblVmax)
        Me.pnCalculo.Controls.Add(Me.lblVmax_u)
        Me.pnCalculo.Controls.Add(Me.lblX)
        Me.pnCalculo.Controls.Add(Me.lblX_u)
        Me.pnCalculo.Controls.Add(Me.lblApt)
        Me.pnCalculo.Controls.Add(Me.lblApt_u)
        Me.pnCalculo.Controls.Add(Me.Label52)
        Me.pnCalculo.Controls.Add(Me.lblLwa_u)
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.donde = belvovia.controles.orientacion.centro
        Me.pnCalculo.Location = New System.Drawing.Point(462, 3)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(257, 282)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.mediana
        Me.pnCalculo.titulo = "Calculos"
        '
        'rApt
        '
        Me.rApt.BackColor = System.Drawing.Color.Transparent
        Me.rApt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rApt.ForeColor = System.Drawing.Color.Black
        Me.rApt.Location = New System.Drawing.Point(160, 26)
        Me.rApt.Margin = New System.Windows.Forms.Padding(3)
        Me.rApt.Name = "rApt"
        Me.rApt.Size = New System.Drawing.Size(45, 20)
        Me.rApt.TabIndex = 655
        Me.rApt.Tag = "12"
        Me.rApt.Text = "0"
        Me.rApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rTv
        '
        Me.rTv.BackColor = System.Drawing.Color.Transparent
        Me.rTv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rTv.ForeColor = System.Drawing.Color.Black
        Me.rTv.Location = New System.Drawing.Point(160, 254)
        Me.rTv.Margin = New System.Windows.Forms.Padding(3)
        Me.rTv.Name = "rTv"
        Me.rTv.Size = New System.Drawing.Size(45, 20)
        Me.rTv.TabIndex = 654
        Me.rTv.Tag = "12"
        Me.rTv.Text = "0"
        Me.rTv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rI
        '
        Me.rI.BackColor = System.Drawing.Color.Transparent
        Me.rI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rI.ForeColor = System.Drawing.Color.Black
        Me.rI.Location = New System.Drawing.Point(160, 236)
        Me.rI.Margin = New System.Windows.Forms.Padding(3)
        Me.rI.Name = "rI"
        Me.rI.Size = New System.Drawing.Size(45, 20)
        Me.rI.TabIndex = 653
        Me.rI.Tag = "12"
        Me.rI.Text = "0"
        Me.rI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rXkr
        '
        Me.rXkr.BackColor = System.Drawing.Color.Transparent
        Me.rXkr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rXkr.ForeColor = System.Drawing.Color.Black
        Me.rXkr.Location = New System.Drawing.Point(160, 160)
        Me.rXkr.Margin = New System.Windows.Forms.Padding(3)
        Me.rXkr.Name = "rXkr"
        Me.rXkr.Size = New System.Drawing.Size(45, 20)
        Me.rXkr.TabIndex = 652
        Me.rXkr.Tag = "12"
        Me.rXkr.Text = "0"
        Me.rXkr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAtk
        '
        Me.rAtk.BackColor = System.Drawing.Color.Transparent
        Me.rAtk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAtk.ForeColor = System.Drawing.Color.Black
        Me.rAtk.Location = New System.Drawing.Point(160, 142)
        Me.rAtk.Margin = New System.Windows.Forms.Padding(3)
        Me.rAtk.Name = "rAtk"
        Me.rAtk.Size = New System.Drawing.Size(45, 20)
        Me.rAtk.TabIndex = 651
        Me.rAtk.Tag = "12"
        Me.rAtk.Text = "0"
        Me.rAtk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVmax
        '
        Me.rVmax.BackColor = System.Drawing.Color.Transparent
        Me.rVmax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVmax.ForeColor = System.Drawing.Color.Black
        Me.rVmax.Location = New System.Drawing.Point(160, 94)
        Me.rVmax.Margin = New System.Windows.Forms.Padding(3)
        Me.rVmax.Name = "rVmax"
        Me.rVmax.Size = New System.Drawing.Size(45, 20)
        Me.rVmax.TabIndex = 650
        Me.rVmax.Tag = "12"
        Me.rVmax.Text = "0"
        Me.rVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rX
        '
        Me.rX.BackColor = System.Drawing.Color.Transparent
        Me.rX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rX.ForeColor = System.Drawing.Color.Black
        Me.rX.Location = New System.Drawing.Point(160, 75)
        Me.rX.Margin = New System.Windows.Forms.Padding(3)
        Me.rX.Name = "rX"
        Me.rX.Size = New System.Drawing.Size(45, 20)
        Me.rX.TabIndex = 649
        Me.rX.Tag = "12"
        Me.rX.Text = "0"
        Me.rX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwa
        '
        Me.rLwa.BackColor = System.Drawing.Color.Transparent
        Me.rLwa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwa.ForeColor = System.Drawing.Color.Black
        Me.rLwa.Location = New System.Drawing.Point(160, 45)
        Me.rLwa.Margin = New System.Windows.Forms.Padding(3)
        Me.rLwa.Name = "rLwa"
        Me.rLwa.Size = New System.Drawing.Size(45, 20)
        Me.rLwa.TabIndex = 648
        Me.rLwa.Tag = "12"
        Me.rLwa.Text = "0"
        Me.rLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVzu
        '
        Me.rVzu.BackColor = System.Drawing.Color.Transparent
        Me.rVzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVzu.ForeColor = System.Drawing.Color.Black
        Me.rVzu.Location = New System.Drawing.Point(160, 8)
        Me.rVzu.Margin = New System.Windows.Forms.Padding(3)
        Me.rVzu.Name = "rVzu"
        Me.rVzu.Size = New System.Drawing.Size(45, 20)
        Me.rVzu.TabIndex = 647
        Me.rVzu.Tag = "12"
        Me.rVzu.Text = "0"
        Me.rVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTV
        '
        Me.txtTV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTV.conDecimal = True
        Me.txtTV.conNegativo = False
        Me.txtTV.conTexto = False
        Me.txtTV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTV.ForeColor = System.Drawing.Color.Black
        Me.txtTV.limiteMaximo = 0R
        Me.txtTV.limiteMinimo = 0R
        Me.txtTV.Location = New System.Drawing.Point(112, 254)
        Me.txtTV.Multiline = True
        Me.txtTV.Name = "txtTV"
        Me.txtTV.Size = New System.Drawing.Size(46, 20)
        Me.txtTV.TabIndex = 640
        Me.txtTV.Text = "0"
        Me.txtTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTV.valorExcepcion = 0R
        '
        'txtI
        '
        Me.txtI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtI.conDecimal = True
        Me.txtI.conNegativo = False
        Me.txtI.conTexto = False
        Me.txtI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtI.ForeColor = System.Drawing.Color.Black
        Me.txtI.limiteMaximo = 0R
        Me.txtI.limiteMinimo = 0R
        Me.txtI.Location = New System.Drawing.Point(112, 236)
        Me.txtI.Multiline = True
        Me.txtI.Name = "txtI"
        Me.txtI.Size = New System.Drawing.Size(46, 20)
        Me.txtI.TabIndex = 639
        Me.txtI.Text = "0"
        Me.txtI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtI.valorExcepcion = 0R
        '
        'txtXKR
        '
        Me.txtXKR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtXKR.conDecimal = True
        Me.txtXKR.conNegativo = False
        Me.txtXKR.conTexto = False
        Me.txtXKR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXKR.ForeColor = System.Drawing.Color.Black
        Me.txtXKR.limiteMaximo = 0R
        Me.txtXKR.limiteMinimo = 0R
        Me.txtXKR.Location = New System.Drawing.Point(112, 160)
        Me.txtXKR.Multiline = True
        Me.txtXKR.Name = "txtXKR"
        Me.txtXKR.Size = New System.Drawing.Size(46, 20)
        Me.txtXKR.TabIndex = 638
        Me.txtXKR.Text = "0"
        Me.txtXKR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtXKR.valorExcepcion = 0R
        '
        'txtATK
        '
        Me.txtATK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATK.conDecimal = True
        Me.txtATK.conNegativo = False
        Me.txtATK.conTexto = False
        Me.txtATK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATK.ForeColor = System.Drawing.Color.Black
        Me.txtATK.limiteMaximo = 0R
        Me.txtATK.limiteMinimo = 0R
        Me.txtATK.Location = New System.Drawing.Point(112, 142)
        Me.txtATK.Multiline = True
        Me.txtATK.Name = "txtATK"
        Me.txtATK.Size = New System.Drawing.Size(46, 20)
        Me.txtATK.TabIndex = 637
        Me.txtATK.Text = "0"
        Me.txtATK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtATK.valorExcepcion = 0R
        '
        'txtVMAX
        '
        Me.txtVMAX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVMAX.conDecimal = True
        Me.txtVMAX.conNegativo = False
        Me.txtVMAX.conTexto = False
        Me.txtVMAX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVMAX.ForeColor = System.Drawing.Color.Black
        Me.txtVMAX.limiteMaximo = 0R
        Me.txtVMAX.limiteMinimo = 0R
        Me.txtVMAX.Location = New System.Drawing.Point(112, 94)
        Me.txtVMAX.Multiline = True
        Me.txtVMAX.Name = "txtVMAX"
        Me.txtVMAX.Size = New System.Drawing.Size(46, 20)
        Me.txtVMAX.TabIndex = 636
        Me.txtVMAX.Text = "0"
        Me.txtVMAX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVMAX.valorExcepcion = 0R
        '
        'txtX
        '
        Me.txtX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtX.conDecimal = True
        Me.txtX.conNegativo = False
        Me.txtX.conTexto = False
        Me.txtX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtX.ForeColor = System.Drawing.Color.Black
        Me.txtX.limiteMaximo = 0R
        Me.txtX.limiteMinimo = 0R
        Me.txtX.Location = New System.Drawing.Point(112, 75)
        Me.txtX.Multiline = True
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(46, 20)
        Me.txtX.TabIndex = 634
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtX.valorExcepcion = 0R
        '
        'txtLWA
        '
        Me.txtLWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLWA.conDecimal = False
        Me.txtLWA.conNegativo = False
        Me.txtLWA.conTexto = False
        Me.txtLWA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWA.ForeColor = System.Drawing.Color.Black
        Me.txtLWA.limiteMaximo = 0R
        Me.txtLWA.limiteMinimo = 0R
        Me.txtLWA.Location = New System.Drawing.Point(112, 45)
        Me.txtLWA.Multiline = True
        Me.txtLWA.Name = "txtLWA"
        Me.txtLWA.Size = New System.Drawing.Size(46, 20)
        Me.txtLWA.TabIndex = 633
        Me.txtLWA.Text = "0"
        Me.txtLWA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLWA.valorExcepcion = 0R
        '
        'txtAPT
        '
        Me.txtAPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPT.conDecimal = False
        Me.txtAPT.conNegativo = False
        Me.txtAPT.conTexto = False
        Me.txtAPT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT.ForeColor = System.Drawing.Color.Black
        Me.txtAPT.limiteMaximo = 0R
        Me.txtAPT.limiteMinimo = 0R
        Me.txtAPT.Location = New System.Drawing.Point(112, 26)
        Me.txtAPT.Multiline = True
        Me.txtAPT.Name = "txtAPT"
        Me.txtAPT.Size = New System.Drawing.Size(46, 20)
        Me.txtAPT.TabIndex = 632
        Me.txtAPT.Text = "0"
        Me.txtAPT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAPT.valorExcepcion = 0R
        '
        'txtVZU
        '
        Me.txtVZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZU.conDecimal = False
        Me.txtVZU.conNegativo = False
        Me.txtVZU.conTexto = False
        Me.txtVZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU.ForeColor = System.Drawing.Color.Black
        Me.txtVZU.limiteMaximo = 0R
        Me.txtVZU.limiteMinimo = 0R
        Me.txtVZU.Location = New System.Drawing.Point(112, 8)
        Me.txtVZU.Multiline = True
        Me.txtVZU.Name = "txtVZU"
        Me.txtVZU.Size = New System.Drawing.Size(46, 20)
        Me.txtVZU.TabIndex = 631
        Me.txtVZU.Text = "0"
        Me.txtVZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVZU.valorExcepcion = 0R
        '
        'lblTv
        '
        Me.lblTv.BackColor = System.Drawing.Color.Transparent
        Me.lblTv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTv.Location = New System.Drawing.Point(41, 254)
        Me.lblTv.Name = "lblTv"
        Me.lblTv.Size = New System.Drawing.Size(68, 20)
        Me.lblTv.TabIndex = 628
        Me.lblTv.Tag = "12"
        Me.lblTv.Text = "TV"
        Me.lblTv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblI
        '
        Me.lblI.BackColor = System.Drawing.Color.Transparent
        Me.lblI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblI.Location = New System.Drawing.Point(41, 236)
        Me.lblI.Name = "lblI"
        Me.lblI.Size = New System.Drawing.Size(68, 20)
        Me.lblI.TabIndex = 627
        Me.lblI.Tag = "12"
        Me.lblI.Text = "I"
        Me.lblI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXkr
        '
        Me.lblXkr.BackColor = System.Drawing.Color.Transparent
        Me.lblXkr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXkr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblXkr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXkr.Location = New System.Drawing.Point(41, 160)
        Me.lblXkr.Name = "lblXkr"
        Me.lblXkr.Size = New System.Drawing.Size(68, 20)
        Me.lblXkr.TabIndex = 626
        Me.lblXkr.Tag = "12"
        Me.lblXkr.Text = "Xkr"
        Me.lblXkr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXkr_u
        '
        Me.lblXkr_u.BackColor = System.Drawing.Color.Transparent
        Me.lblXkr_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXkr_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXkr_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblXkr_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXkr_u.Location = New System.Drawing.Point(205, 160)
        Me.lblXkr_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblXkr_u.Name = "lblXkr_u"
        Me.lblXkr_u.Size = New System.Drawing.Size(44, 20)
        Me.lblXkr_u.TabIndex = 625
        Me.lblXkr_u.Tag = "12"
        Me.lblXkr_u.Text = "m"
        Me.lblXkr_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAtk
        '
        Me.lblAtk.BackColor = System.Drawing.Color.Transparent
        Me.lblAtk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAtk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtk.Location = New System.Drawing.Point(41, 142)
        Me.lblAtk.Name = "lblAtk"
        Me.lblAtk.Size = New System.Drawing.Size(68, 20)
        Me.lblAtk.TabIndex = 624
        Me.lblAtk.Tag = "12"
        Me.lblAtk.Text = "Δtk"
        Me.lblAtk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAtk_u
        '
        Me.lblAtk_u.BackColor = System.Drawing.Color.Transparent
        Me.lblAtk_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtk_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtk_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblAtk_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtk_u.Location = New System.Drawing.Point(205, 142)
        Me.lblAtk_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblAtk_u.Name = "lblAtk_u"
        Me.lblAtk_u.Size = New System.Drawing.Size(44, 20)
        Me.lblAtk_u.TabIndex = 623
        Me.lblAtk_u.Tag = "12"
        Me.lblAtk_u.Text = "K"
        Me.lblAtk_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVmax
        '
        Me.lblVmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmax.Location = New System.Drawing.Point(41, 94)
        Me.lblVmax.Name = "lblVmax"
        Me.lblVmax.Size = New System.Drawing.Size(68, 20)
        Me.lblVmax.TabIndex = 622
        Me.lblVmax.Tag = "12"
        Me.lblVmax.Text = "Vmax"
        Me.lblVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVmax_u
        '
        Me.lblVmax_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVmax_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmax_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmax_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVmax_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmax_u.Location = New System.Drawing.Point(205, 94)
        Me.lblVmax_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVmax_u.Name = "lblVmax_u"
        Me.lblVmax_u.Size = New System.Drawing.Size(44, 20)
        Me.lblVmax_u.TabIndex = 621
        Me.lblVmax_u.Tag = "12"
        Me.lblVmax_u.Text = "m/s"
        Me.lblVmax_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblX
        '
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX.Location = New System.Drawing.Point(41, 75)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(68, 20)
        Me.lblX.TabIndex = 620
        Me.lblX.Tag = "12"
        Me.lblX.Text = "x + y"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblX_u
        '
        Me.lblX_u.BackColor = System.Drawing.Color.Transparent
        Me.lblX_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblX_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX_u.Location = New System.Drawing.Point(205, 75)
        Me.lblX_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblX_u.Name = "lblX_u"
        Me.lblX_u.Size = New System.Drawing.Size(44, 20)
        Me.lblX_u.TabIndex = 619
        Me.lblX_u.Tag = "12"
        Me.lblX_u.Text = "m"
        Me.lblX_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(41, 26)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(68, 20)
        Me.lblApt.TabIndex = 618
        Me.lblApt.Tag = "12"
        Me.lblApt.Text = "Δpt"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApt_u
        '
        Me.lblApt_u.BackColor = System.Drawing.Color.Transparent
        Me.lblApt_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblApt_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt_u.Location = New System.Drawing.Point(205, 26)
        Me.lblApt_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblApt_u.Name = "lblApt_u"
        Me.lblApt_u.Size = New System.Drawing.Size(44, 20)
        Me.lblApt_u.TabIndex = 617
        Me.lblApt_u.Tag = "12"
        Me.lblApt_u.Text = "Pa"
        Me.lblApt_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label52.Location = New System.Drawing.Point(41, 45)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(68, 20)
        Me.Label52.TabIndex = 616
        Me.Label52.Tag = "12"
        Me.Label52.Text = "Lwa"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwa_u
        '
        Me.lblLwa_u.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwa_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa_u.Location = New System.Drawing.Point(205, 45)
        Me.lblLwa_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblLwa_u.Name = "lblLwa_u"
        Me.lblLwa_u.Size = New System.Drawing.Size(44, 20)
        Me.lblLwa_u.TabIndex = 615
        Me.lblLwa_u.Tag = "12"
        Me.lblLwa_u.Text = "dB(A)"
        Me.lblLwa_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(41, 8)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(68, 20)
        Me.lblVzu.TabIndex = 614
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "Vzu"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu_u
        '
        Me.lblVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu_u.Location = New System.Drawing.Point(205, 8)
        Me.lblVzu_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(44, 20)
        Me.lblVzu_u.TabIndex = 613
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.lblVena)
        Me.pnDatos.Controls.Add(Me.cmbVena)
        Me.pnDatos.Controls.Add(Me.lblPlaca)
        Me.pnDatos.Controls.Add(Me.lblNW)
        Me.pnDatos.Controls.Add(Me.cmbPlaca)
        Me.pnDatos.Controls.Add(Me.cmbNW)
        Me.pnDatos.Controls.Add(Me.lblAccesorios)
        Me.pnDatos.Controls.Add(Me.lblTipo)
        Me.pnDatos.Controls.Add(Me.cmbAccesorios)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.cmbFijacion)
        Me.pnDatos.Controls.Add(Me.lblColorLama)
        Me.pnDatos.Controls.Add(Me.lblFijacion)
        Me.pnDatos.Controls.Add(Me.lblMarco)
        Me.pnDatos.Controls.Add(Me.cmbConexion)
        Me.pnDatos.Controls.Add(Me.cmbMarco)
        Me.pnDatos.Controls.Add(Me.lblConexion)
        Me.pnDatos.Controls.Add(Me.cmbColorLama)
        Me.pnDatos.donde = belvovia.controles.orientacion.centro
        Me.pnDatos.Location = New System.Drawing.Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(257, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.mediana
        Me.pnDatos.titulo = "Datos"
        '
        'lblVena
        '
        Me.lblVena.BackColor = System.Drawing.Color.Transparent
        Me.lblVena.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVena.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVena.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVena.Location = New System.Drawing.Point(38, 62)
        Me.lblVena.Name = "lblVena"
        Me.lblVena.Size = New System.Drawing.Size(121, 18)
        Me.lblVena.TabIndex = 445
        Me.lblVena.Tag = "12"
        Me.lblVena.Text = "Vena de aire"
        Me.lblVena.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbVena
        '
        Me.cmbVena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVena.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVena.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbVena.Location = New System.Drawing.Point(163, 60)
        Me.cmbVena.MaxLength = 4
        Me.cmbVena.Name = "cmbVena"
        Me.cmbVena.Size = New System.Drawing.Size(90, 22)
        Me.cmbVena.TabIndex = 444
        '
        'lblPlaca
        '
        Me.lblPlaca.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaca.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPlaca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlaca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPlaca.Location = New System.Drawing.Point(38, 112)
        Me.lblPlaca.Name = "lblPlaca"
        Me.lblPlaca.Size = New System.Drawing.Size(142, 18)
        Me.lblPlaca.TabIndex = 443
        Me.lblPlaca.Tag = "12"
        Me.lblPlaca.Text = "Placa frontal"
        Me.lblPlaca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNW
        '
        Me.lblNW.BackColor = System.Drawing.Color.Transparent
        Me.lblNW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNW.Location = New System.Drawing.Point(38, 37)
        Me.lblNW.Name = "lblNW"
        Me.lblNW.Size = New System.Drawing.Size(142, 18)
        Me.lblNW.TabIndex = 422
        Me.lblNW.Tag = "12"
        Me.lblNW.Text = "Tamaño"
        Me.lblNW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPlaca
        '
        Me.cmbPlaca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlaca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPlaca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPlaca.Location = New System.Drawing.Point(181, 110)
        Me.cmbPlaca.MaxLength = 4
        Me.cmbPlaca.Name = "cmbPlaca"
        Me.cmbPlaca.Size = New System.Drawing.Size(72, 22)
        Me.cmbPlaca.TabIndex = 442
        '
        'cmbNW
        '
        Me.cmbNW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbNW.Location = New System.Drawing.Point(181, 35)
        Me.cmbNW.MaxLength = 4
        Me.cmbNW.Name = "cmbNW"
        Me.cmbNW.Size = New System.Drawing.Size(72, 22)
        Me.cmbNW.TabIndex = 421
        '
        'lblAccesorios
        '
        Me.lblAccesorios.BackColor = System.Drawing.Color.Transparent
        Me.lblAccesorios.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAccesorios.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccesorios.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAccesorios.Location = New System.Drawing.Point(38, 187)
        Me.lblAccesorios.Name = "lblAccesorios"
        Me.lblAccesorios.Size = New System.Drawing.Size(142, 18)
        Me.lblAccesorios.TabIndex = 435
        Me.lblAccesorios.Tag = "12"
        Me.lblAccesorios.Text = "Accesorios"
        Me.lblAccesorios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(38, 12)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(88, 18)
        Me.lblTipo.TabIndex = 420
        Me.lblTipo.Tag = "12"
        Me.lblTipo.Text = "Typ"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAccesorios
        '
        Me.cmbAccesorios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccesorios.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAccesorios.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAccesorios.Location = New System.Drawing.Point(181, 185)
        Me.cmbAccesorios.MaxLength = 4
        Me.cmbAccesorios.Name = "cmbAccesorios"
        Me.cmbAccesorios.Size = New System.Drawing.Size(72, 22)
        Me.cmbAccesorios.TabIndex = 434
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTipo.Location = New System.Drawing.Point(131, 10)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(122, 22)
        Me.cmbTipo.TabIndex = 419
        '
        'cmbFijacion
        '
        Me.cmbFijacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFijacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFijacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFijacion.Location = New System.Drawing.Point(181, 210)
        Me.cmbFijacion.MaxLength = 4
        Me.cmbFijacion.Name = "cmbFijacion"
        Me.cmbFijacion.Size = New System.Drawing.Size(72, 22)
        Me.cmbFijacion.TabIndex = 436
        '
        'lblColorLama
        '
        Me.lblColorLama.BackColor = System.Drawing.Color.Transparent
        Me.lblColorLama.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblColorLama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorLama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblColorLama.Location = New System.Drawing.Point(38, 87)
        Me.lblColorLama.Name = "lblColorLama"
        Me.lblColorLama.Size = New System.Drawing.Size(142, 18)
        Me.lblColorLama.TabIndex = 427
        Me.lblColorLama.Tag = "12"
        Me.lblColorLama.Text = "Color tobera"
        Me.lblColorLama.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFijacion
        '
        Me.lblFijacion.BackColor = System.Drawing.Color.Transparent
        Me.lblFijacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFijacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFijacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFijacion.Location = New System.Drawing.Point(38, 212)
        Me.lblFijacion.Name = "lblFijacion"
        Me.lblFijacion.Size = New System.Drawing.Size(142, 18)
        Me.lblFijacion.TabIndex = 437
        Me.lblFijacion.Tag = "12"
        Me.lblFijacion.Text = "Fijación"
        Me.lblFijacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMarco
        '
        Me.lblMarco.BackColor = System.Drawing.Color.Transparent
        Me.lblMarco.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMarco.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMarco.Location = New System.Drawing.Point(38, 137)
        Me.lblMarco.Name = "lblMarco"
        Me.lblMarco.Size = New System.Drawing.Size(142, 18)
        Me.lblMarco.TabIndex = 429
        Me.lblMarco.Tag = "12"
        Me.lblMarco.Text = "Plenum"
        Me.lblMarco.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbConexion
        '
        Me.cmbConexion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConexion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbConexion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbConexion.Location = New System.Drawing.Point(181, 160)
        Me.cmbConexion.MaxLength = 4
        Me.cmbConexion.Name = "cmbConexion"
        Me.cmbConexion.Size = New System.Drawing.Size(72, 22)
        Me.cmbConexion.TabIndex = 432
        '
        'cmbMarco
        '
        Me.cmbMarco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMarco.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMarco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMarco.Location = New System.Drawing.Point(181, 135)
        Me.cmbMarco.MaxLength = 4
        Me.cmbMarco.Name = "cmbMarco"
        Me.cmbMarco.Size = New System.Drawing.Size(72, 22)
        Me.cmbMarco.TabIndex = 428
        '
        'lblConexion
        '
        Me.lblConexion.BackColor = System.Drawing.Color.Transparent
        Me.lblConexion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConexion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConexion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblConexion.Location = New System.Drawing.Point(38, 162)
        Me.lblConexion.Name = "lblConexion"
        Me.lblConexion.Size = New System.Drawing.Size(142, 18)
        Me.lblConexion.TabIndex = 433
        Me.lblConexion.Tag = "12"
        Me.lblConexion.Text = "Conexión conductos"
        Me.lblConexion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbColorLama
        '
        Me.cmbColorLama.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColorLama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColorLama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbColorLama.Location = New System.Drawing.Point(181, 85)
        Me.cmbColorLama.MaxLength = 4
        Me.cmbColorLama.Name = "cmbColorLama"
        Me.cmbColorLama.Size = New System.Drawing.Size(72, 22)
        Me.cmbColorLama.TabIndex = 426
        '
        'picMINOPAB
        '
        Me.picMINOPAB.BackColor = System.Drawing.Color.White
        Me.picMINOPAB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMINOPAB.Location = New System.Drawing.Point(3, 3)
        Me.picMINOPAB.Name = "picMINOPAB"
        Me.picMINOPAB.Size = New System.Drawing.Size(200, 140)
        Me.picMINOPAB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMINOPAB.TabIndex = 375
        Me.picMINOPAB.TabStop = False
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
        'dgModels
        '
        Me.dgModels.AllowUserToAddRows = False
        Me.dgModels.AllowUserToDeleteRows = False
        Me.dgModels.AllowUserToOrderColumns = True
        Me.dgModels.AllowUserToResizeColumns = False
        Me.dgModels.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgModels.BackgroundColor = System.Drawing.Color.White
        Me.dgModels.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgModels.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgModels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgModels.EnableHeadersVisualStyles = False
        Me.dgModels.GridColor = System.Drawing.Color.DimGray
        Me.dgModels.Location = New System.Drawing.Point(0, 0)
        Me.dgModels.MultiSelect = False
        Me.dgModels.Name = "dgModels"
        Me.dgModels.ReadOnly = True
        Me.dgModels.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModels.RowHeadersVisible = False
        Me.dgModels.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgModels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgModels.Size = New System.Drawing.Size(727, 259)
        Me.dgModels.TabIndex = 478
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.tsInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsConfor, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(357, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(368, 31)
        Me.tsMenu.TabIndex = 385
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
        'frmMINOPAB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(727, 612)
        Me.Name = "frmMINOPAB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        CType(Me.picMINOPAB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
