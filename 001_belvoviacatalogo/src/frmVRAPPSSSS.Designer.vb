Partial Class frmVRAPPSSSS
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVRAPPSSSS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblCalculo = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtApt = New belvovia.controles.mCaja()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cmbCaudal = New belvovia.controles.FlatComboBox()
        Me.txtLwaAB = New belvovia.controles.mCaja()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblCaudal = New System.Windows.Forms.Label()
        Me.txtLwaST = New belvovia.controles.mCaja()
        Me.lblVs = New System.Windows.Forms.Label()
        Me.lblVs_u = New System.Windows.Forms.Label()
        Me.txtVs = New belvovia.controles.mCaja()
        Me.txtVsBis = New belvovia.controles.mCaja()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.txtVzu = New belvovia.controles.mCaja()
        Me.txtVzuBis = New belvovia.controles.mCaja()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbMotor = New belvovia.controles.FlatComboBox()
        Me.cmbNW = New belvovia.controles.FlatComboBox()
        Me.lstNW = New System.Windows.Forms.ListBox()
        Me.lblNW = New System.Windows.Forms.Label()
        Me.lblAire = New System.Windows.Forms.Label()
        Me.cmbFlujo = New belvovia.controles.FlatComboBox()
        Me.lblMotor = New System.Windows.Forms.Label()
        Me.picVRA = New System.Windows.Forms.PictureBox()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.pnMinimo = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txt63ab_bis = New System.Windows.Forms.Label()
        Me.txt125ab_bis = New System.Windows.Forms.Label()
        Me.txt250ab_bis = New System.Windows.Forms.Label()
        Me.txt500ab_bis = New System.Windows.Forms.Label()
        Me.txt1000ab_bis = New System.Windows.Forms.Label()
        Me.txt2000ab_bis = New System.Windows.Forms.Label()
        Me.txt4000ab_bis = New System.Windows.Forms.Label()
        Me.txt8000ab_bis = New System.Windows.Forms.Label()
        Me.txtLWAabbis_r = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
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
        Me.txt63st_bis = New System.Windows.Forms.Label()
        Me.txt125st_bis = New System.Windows.Forms.Label()
        Me.txt250st_bis = New System.Windows.Forms.Label()
        Me.txt500st_bis = New System.Windows.Forms.Label()
        Me.txt1000st_bis = New System.Windows.Forms.Label()
        Me.txt2000st_bis = New System.Windows.Forms.Label()
        Me.txt4000st_bis = New System.Windows.Forms.Label()
        Me.txt8000st_bis = New System.Windows.Forms.Label()
        Me.txtLWAstbis_r = New System.Windows.Forms.Label()
        Me.txtAPTbis_r = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.lblVSbis_r = New System.Windows.Forms.Label()
        Me.txtVSbis_r = New System.Windows.Forms.Label()
        Me.lblVZUbis_r = New System.Windows.Forms.Label()
        Me.txtVZUbis_r = New System.Windows.Forms.Label()
        Me.pnLim = New belvovia.controles.miPanelTitulo(Me.components)
        Me.pnEIK = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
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
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblTPmin_rr = New System.Windows.Forms.Label()
        Me.lblTPmax = New System.Windows.Forms.Label()
        Me.lblTPmin = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVZUmin = New System.Windows.Forms.Label()
        Me.lblVZUmax = New System.Windows.Forms.Label()
        Me.lblIntervalo = New System.Windows.Forms.Label()
        Me.txtVZUmin = New System.Windows.Forms.Label()
        Me.txtVZUMax = New System.Windows.Forms.Label()
        Me.pnMaximo = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txt63ab = New System.Windows.Forms.Label()
        Me.txt125ab = New System.Windows.Forms.Label()
        Me.txt250ab = New System.Windows.Forms.Label()
        Me.txt500ab = New System.Windows.Forms.Label()
        Me.txt1000ab = New System.Windows.Forms.Label()
        Me.txt2000ab = New System.Windows.Forms.Label()
        Me.txt4000ab = New System.Windows.Forms.Label()
        Me.txt8000ab = New System.Windows.Forms.Label()
        Me.txtLWAab_r = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txt63st = New System.Windows.Forms.Label()
        Me.txt125st = New System.Windows.Forms.Label()
        Me.txt250st = New System.Windows.Forms.Label()
        Me.txt500st = New System.Windows.Forms.Label()
        Me.txt1000st = New System.Windows.Forms.Label()
        Me.txt2000st = New System.Windows.Forms.Label()
        Me.txt4000st = New System.Windows.Forms.Label()
        Me.txt8000st = New System.Windows.Forms.Label()
        Me.txtLWAst_r = New System.Windows.Forms.Label()
        Me.txtAPT_r = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblVS_r = New System.Windows.Forms.Label()
        Me.txtVS_r = New System.Windows.Forms.Label()
        Me.lblVZU_r = New System.Windows.Forms.Label()
        Me.txtVZU_r = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
        Me.pnGrid = New System.Windows.Forms.Panel()
        Me.dgSeleccion = New belvovia.controles.miDGW()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsPB = New System.Windows.Forms.ToolStripProgressBar()
        Me.msjTotal = New System.Windows.Forms.ToolStripLabel()
        Me.btnInfo = New System.Windows.Forms.ToolStripButton()
        Me.s1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsCalculo = New System.Windows.Forms.ToolStripButton()
        Me.tsReset = New System.Windows.Forms.ToolStripButton()
        Me.s2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsFiltroSi = New System.Windows.Forms.ToolStripButton()
        Me.msjFiltro = New System.Windows.Forms.ToolStripLabel()
        Me.tsFiltroNo = New System.Windows.Forms.ToolStripButton()
        Me.s3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSD = New System.Windows.Forms.ToolStripButton()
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
        Me.pnCalculo.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        CType(Me.picVRA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        Me.pnMinimo.SuspendLayout()
        Me.pnLim.SuspendLayout()
        Me.pnEIK.SuspendLayout()
        Me.pnMaximo.SuspendLayout()
        Me.spnImg.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.pnTotal.Size = New System.Drawing.Size(784, 502)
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
        Me.miTitulo.Text = "VRA-R-E-PPS"
        '
        'spcGrande
        '
        Me.spcGrande.IsSplitterFixed = True
        Me.spcGrande.Location = New System.Drawing.Point(0, 0)
        Me.spcGrande.Name = "spcGrande"
        Me.spcGrande.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcGrande.Panel1
        '
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.pnGrid)
        Me.spcGrande.Size = New System.Drawing.Size(784, 500)
        Me.spcGrande.SplitterDistance = 250
        Me.spcGrande.TabIndex = 0
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picVRA)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(775, 222)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.pnCalculo.Controls.Add(Me.lblMin)
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.pnCalculo.Controls.Add(Me.lblMax)
        Me.pnCalculo.Controls.Add(Me.Label56)
        Me.pnCalculo.Controls.Add(Me.Label58)
        Me.pnCalculo.Controls.Add(Me.txtApt)
        Me.pnCalculo.Controls.Add(Me.Label54)
        Me.pnCalculo.Controls.Add(Me.Label55)
        Me.pnCalculo.Controls.Add(Me.cmbCaudal)
        Me.pnCalculo.Controls.Add(Me.txtLwaAB)
        Me.pnCalculo.Controls.Add(Me.Label52)
        Me.pnCalculo.Controls.Add(Me.Label53)
        Me.pnCalculo.Controls.Add(Me.lblCaudal)
        Me.pnCalculo.Controls.Add(Me.txtLwaST)
        Me.pnCalculo.Controls.Add(Me.lblVs)
        Me.pnCalculo.Controls.Add(Me.lblVs_u)
        Me.pnCalculo.Controls.Add(Me.txtVs)
        Me.pnCalculo.Controls.Add(Me.txtVsBis)
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.Controls.Add(Me.txtVzu)
        Me.pnCalculo.Controls.Add(Me.txtVzuBis)
        Me.pnCalculo.donde = belvovia.controles.orientacion.IZQUIERDA
        Me.pnCalculo.Location = New System.Drawing.Point(475, 9)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(294, 210)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.PEQUEÑO
        Me.pnCalculo.titulo = "Calculos"
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = System.Drawing.Color.Transparent
        Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCalculo.Location = New System.Drawing.Point(40, 38)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Size = New System.Drawing.Size(124, 20)
        Me.lblCalculo.TabIndex = 461
        Me.lblCalculo.Tag = "12"
        Me.lblCalculo.Text = "Calculo"
        Me.lblCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.Transparent
        Me.lblMin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMin.Location = New System.Drawing.Point(157, 67)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(43, 14)
        Me.lblMin.TabIndex = 547
        Me.lblMin.Tag = "12"
        Me.lblMin.Text = "-Min"
        Me.lblMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalculo
        '
        Me.cmbCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCalculo.Location = New System.Drawing.Point(171, 38)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(115, 22)
        Me.cmbCalculo.TabIndex = 462
        '
        'lblMax
        '
        Me.lblMax.BackColor = System.Drawing.Color.Transparent
        Me.lblMax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMax.Location = New System.Drawing.Point(199, 67)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(43, 14)
        Me.lblMax.TabIndex = 546
        Me.lblMax.Tag = "12"
        Me.lblMax.Text = "+Max"
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label56.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label56.Location = New System.Drawing.Point(91, 133)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(61, 21)
        Me.Label56.TabIndex = 405
        Me.Label56.Tag = "12"
        Me.Label56.Text = "Δpt"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label58.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label58.Location = New System.Drawing.Point(246, 133)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(36, 21)
        Me.Label58.TabIndex = 404
        Me.Label58.Tag = "12"
        Me.Label58.Text = "Pa"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApt
        '
        Me.txtApt.BackColor = System.Drawing.Color.White
        Me.txtApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApt.conDecimal = False
        Me.txtApt.conNegativo = False
        Me.txtApt.conTexto = False
        Me.txtApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtApt.limiteMaximo = 0R
        Me.txtApt.limiteMinimo = 0R
        Me.txtApt.Location = New System.Drawing.Point(199, 133)
        Me.txtApt.MaxLength = 5
        Me.txtApt.Multiline = True
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(45, 21)
        Me.txtApt.TabIndex = 403
        Me.txtApt.Tag = ""
        Me.txtApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtApt.valorExcepcion = 0.0R
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label54.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label54.Location = New System.Drawing.Point(91, 181)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(61, 21)
        Me.Label54.TabIndex = 402
        Me.Label54.Tag = "12"
        Me.Label54.Text = "Lwa (ab)"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label55.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label55.Location = New System.Drawing.Point(246, 181)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(36, 21)
        Me.Label55.TabIndex = 401
        Me.Label55.Tag = "12"
        Me.Label55.Text = "dB(A)"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCaudal
        '
        Me.cmbCaudal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCaudal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCaudal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCaudal.Location = New System.Drawing.Point(171, 12)
        Me.cmbCaudal.MaxLength = 4
        Me.cmbCaudal.Name = "cmbCaudal"
        Me.cmbCaudal.Size = New System.Drawing.Size(115, 22)
        Me.cmbCaudal.TabIndex = 412
        '
        'txtLwaAB
        '
        Me.txtLwaAB.BackColor = System.Drawing.Color.White
        Me.txtLwaAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaAB.conDecimal = False
        Me.txtLwaAB.conNegativo = False
        Me.txtLwaAB.conTexto = False
        Me.txtLwaAB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaAB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaAB.limiteMaximo = 0R
        Me.txtLwaAB.limiteMinimo = 0R
        Me.txtLwaAB.Location = New System.Drawing.Point(199, 181)
        Me.txtLwaAB.MaxLength = 5
        Me.txtLwaAB.Multiline = True
        Me.txtLwaAB.Name = "txtLwaAB"
        Me.txtLwaAB.Size = New System.Drawing.Size(45, 21)
        Me.txtLwaAB.TabIndex = 400
        Me.txtLwaAB.Tag = ""
        Me.txtLwaAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLwaAB.valorExcepcion = 0.0R
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label52.Location = New System.Drawing.Point(91, 161)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(61, 21)
        Me.Label52.TabIndex = 399
        Me.Label52.Tag = "12"
        Me.Label52.Text = "Lwa (st)"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label53.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label53.Location = New System.Drawing.Point(246, 161)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(36, 21)
        Me.Label53.TabIndex = 398
        Me.Label53.Tag = "12"
        Me.Label53.Text = "dB(A)"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCaudal
        '
        Me.lblCaudal.BackColor = System.Drawing.Color.Transparent
        Me.lblCaudal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCaudal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaudal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCaudal.Location = New System.Drawing.Point(40, 13)
        Me.lblCaudal.Name = "lblCaudal"
        Me.lblCaudal.Size = New System.Drawing.Size(124, 21)
        Me.lblCaudal.TabIndex = 407
        Me.lblCaudal.Tag = "12"
        Me.lblCaudal.Text = "Caudal"
        Me.lblCaudal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwaST
        '
        Me.txtLwaST.BackColor = System.Drawing.Color.White
        Me.txtLwaST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaST.conDecimal = False
        Me.txtLwaST.conNegativo = False
        Me.txtLwaST.conTexto = False
        Me.txtLwaST.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaST.limiteMaximo = 0R
        Me.txtLwaST.limiteMinimo = 0R
        Me.txtLwaST.Location = New System.Drawing.Point(199, 161)
        Me.txtLwaST.MaxLength = 5
        Me.txtLwaST.Multiline = True
        Me.txtLwaST.Name = "txtLwaST"
        Me.txtLwaST.Size = New System.Drawing.Size(45, 21)
        Me.txtLwaST.TabIndex = 397
        Me.txtLwaST.Tag = ""
        Me.txtLwaST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLwaST.valorExcepcion = 0.0R
        '
        'lblVs
        '
        Me.lblVs.BackColor = System.Drawing.Color.Transparent
        Me.lblVs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVs.Location = New System.Drawing.Point(91, 104)
        Me.lblVs.Name = "lblVs"
        Me.lblVs.Size = New System.Drawing.Size(61, 21)
        Me.lblVs.TabIndex = 396
        Me.lblVs.Tag = "12"
        Me.lblVs.Text = "Vs"
        Me.lblVs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVs_u
        '
        Me.lblVs_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVs_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVs_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVs_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVs_u.Location = New System.Drawing.Point(246, 104)
        Me.lblVs_u.Name = "lblVs_u"
        Me.lblVs_u.Size = New System.Drawing.Size(36, 21)
        Me.lblVs_u.TabIndex = 395
        Me.lblVs_u.Tag = "12"
        Me.lblVs_u.Text = "m/s"
        Me.lblVs_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVs
        '
        Me.txtVs.BackColor = System.Drawing.Color.White
        Me.txtVs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVs.conDecimal = True
        Me.txtVs.conNegativo = False
        Me.txtVs.conTexto = False
        Me.txtVs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVs.limiteMaximo = 0R
        Me.txtVs.limiteMinimo = 0R
        Me.txtVs.Location = New System.Drawing.Point(199, 104)
        Me.txtVs.MaxLength = 5
        Me.txtVs.Multiline = True
        Me.txtVs.Name = "txtVs"
        Me.txtVs.Size = New System.Drawing.Size(45, 21)
        Me.txtVs.TabIndex = 394
        Me.txtVs.Tag = ""
        Me.txtVs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVs.valorExcepcion = 0.0R
        '
        'txtVsBis
        '
        Me.txtVsBis.BackColor = System.Drawing.Color.White
        Me.txtVsBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVsBis.conDecimal = True
        Me.txtVsBis.conNegativo = False
        Me.txtVsBis.conTexto = False
        Me.txtVsBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVsBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVsBis.limiteMaximo = 0R
        Me.txtVsBis.limiteMinimo = 0R
        Me.txtVsBis.Location = New System.Drawing.Point(157, 104)
        Me.txtVsBis.MaxLength = 5
        Me.txtVsBis.Multiline = True
        Me.txtVsBis.Name = "txtVsBis"
        Me.txtVsBis.Size = New System.Drawing.Size(45, 21)
        Me.txtVsBis.TabIndex = 391
        Me.txtVsBis.Tag = ""
        Me.txtVsBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVsBis.valorExcepcion = 0.0R
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(91, 84)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(61, 21)
        Me.lblVzu.TabIndex = 390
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
        Me.lblVzu_u.Location = New System.Drawing.Point(246, 84)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(36, 21)
        Me.lblVzu_u.TabIndex = 389
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.White
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.conDecimal = False
        Me.txtVzu.conNegativo = False
        Me.txtVzu.conTexto = False
        Me.txtVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzu.limiteMaximo = 0R
        Me.txtVzu.limiteMinimo = 0R
        Me.txtVzu.Location = New System.Drawing.Point(199, 84)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(45, 21)
        Me.txtVzu.TabIndex = 388
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0.0R
        '
        'txtVzuBis
        '
        Me.txtVzuBis.BackColor = System.Drawing.Color.White
        Me.txtVzuBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzuBis.conDecimal = False
        Me.txtVzuBis.conNegativo = False
        Me.txtVzuBis.conTexto = False
        Me.txtVzuBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzuBis.limiteMaximo = 0R
        Me.txtVzuBis.limiteMinimo = 0R
        Me.txtVzuBis.Location = New System.Drawing.Point(157, 84)
        Me.txtVzuBis.MaxLength = 5
        Me.txtVzuBis.Multiline = True
        Me.txtVzuBis.Name = "txtVzuBis"
        Me.txtVzuBis.Size = New System.Drawing.Size(45, 21)
        Me.txtVzuBis.TabIndex = 385
        Me.txtVzuBis.Tag = ""
        Me.txtVzuBis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzuBis.valorExcepcion = 0.0R
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.cmbMotor)
        Me.pnDatos.Controls.Add(Me.cmbNW)
        Me.pnDatos.Controls.Add(Me.lstNW)
        Me.pnDatos.Controls.Add(Me.lblNW)
        Me.pnDatos.Controls.Add(Me.lblAire)
        Me.pnDatos.Controls.Add(Me.cmbFlujo)
        Me.pnDatos.Controls.Add(Me.lblMotor)
        Me.pnDatos.donde = belvovia.controles.orientacion.IZQUIERDA
        Me.pnDatos.Location = New System.Drawing.Point(211, 9)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(261, 210)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.PEQUEÑO
        Me.pnDatos.titulo = "Datos"
        '
        'cmbMotor
        '
        Me.cmbMotor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotor.DropDownWidth = 225
        Me.cmbMotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMotor.Location = New System.Drawing.Point(41, 58)
        Me.cmbMotor.MaxLength = 4
        Me.cmbMotor.Name = "cmbMotor"
        Me.cmbMotor.Size = New System.Drawing.Size(213, 22)
        Me.cmbMotor.TabIndex = 359
        '
        'cmbNW
        '
        Me.cmbNW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbNW.Items.AddRange(New Object() {"0", "0"})
        Me.cmbNW.Location = New System.Drawing.Point(148, 10)
        Me.cmbNW.MaxLength = 4
        Me.cmbNW.Name = "cmbNW"
        Me.cmbNW.Size = New System.Drawing.Size(107, 22)
        Me.cmbNW.TabIndex = 415
        '
        'lstNW
        '
        Me.lstNW.BackColor = System.Drawing.Color.White
        Me.lstNW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstNW.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstNW.ItemHeight = 19
        Me.lstNW.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstNW.Location = New System.Drawing.Point(134, 10)
        Me.lstNW.Name = "lstNW"
        Me.lstNW.Size = New System.Drawing.Size(32, 21)
        Me.lstNW.TabIndex = 418
        '
        'lblNW
        '
        Me.lblNW.BackColor = System.Drawing.Color.Transparent
        Me.lblNW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNW.Location = New System.Drawing.Point(41, 10)
        Me.lblNW.Name = "lblNW"
        Me.lblNW.Size = New System.Drawing.Size(89, 18)
        Me.lblNW.TabIndex = 416
        Me.lblNW.Tag = "12"
        Me.lblNW.Text = "NW"
        Me.lblNW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAire
        '
        Me.lblAire.BackColor = System.Drawing.Color.Transparent
        Me.lblAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAire.Location = New System.Drawing.Point(41, 93)
        Me.lblAire.Name = "lblAire"
        Me.lblAire.Size = New System.Drawing.Size(88, 18)
        Me.lblAire.TabIndex = 410
        Me.lblAire.Tag = "12"
        Me.lblAire.Text = "Aire"
        Me.lblAire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFlujo
        '
        Me.cmbFlujo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFlujo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFlujo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFlujo.Location = New System.Drawing.Point(133, 91)
        Me.cmbFlujo.MaxLength = 4
        Me.cmbFlujo.Name = "cmbFlujo"
        Me.cmbFlujo.Size = New System.Drawing.Size(122, 22)
        Me.cmbFlujo.TabIndex = 409
        '
        'lblMotor
        '
        Me.lblMotor.BackColor = System.Drawing.Color.Transparent
        Me.lblMotor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMotor.Location = New System.Drawing.Point(41, 41)
        Me.lblMotor.Name = "lblMotor"
        Me.lblMotor.Size = New System.Drawing.Size(88, 18)
        Me.lblMotor.TabIndex = 360
        Me.lblMotor.Tag = "12"
        Me.lblMotor.Text = "Motor"
        Me.lblMotor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picVRA
        '
        Me.picVRA.BackColor = System.Drawing.Color.White
        Me.picVRA.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picVRA.Location = New System.Drawing.Point(9, 9)
        Me.picVRA.Name = "picVRA"
        Me.picVRA.Size = New System.Drawing.Size(195, 210)
        Me.picVRA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picVRA.TabIndex = 375
        Me.picVRA.TabStop = False
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnMinimo)
        Me.spnResultado.Controls.Add(Me.pnLim)
        Me.spnResultado.Controls.Add(Me.pnMaximo)
        Me.spnResultado.Location = New System.Drawing.Point(13, 25)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(768, 216)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnMinimo
        '
        Me.pnMinimo.BackColor = System.Drawing.Color.White
        Me.pnMinimo.borde = True
        Me.pnMinimo.colorBelvovia = True
        Me.pnMinimo.Controls.Add(Me.Label50)
        Me.pnMinimo.Controls.Add(Me.Label51)
        Me.pnMinimo.Controls.Add(Me.Label57)
        Me.pnMinimo.Controls.Add(Me.Label59)
        Me.pnMinimo.Controls.Add(Me.Label60)
        Me.pnMinimo.Controls.Add(Me.Label61)
        Me.pnMinimo.Controls.Add(Me.Label62)
        Me.pnMinimo.Controls.Add(Me.Label63)
        Me.pnMinimo.Controls.Add(Me.Label64)
        Me.pnMinimo.Controls.Add(Me.Label65)
        Me.pnMinimo.Controls.Add(Me.txt63ab_bis)
        Me.pnMinimo.Controls.Add(Me.txt125ab_bis)
        Me.pnMinimo.Controls.Add(Me.txt250ab_bis)
        Me.pnMinimo.Controls.Add(Me.txt500ab_bis)
        Me.pnMinimo.Controls.Add(Me.txt1000ab_bis)
        Me.pnMinimo.Controls.Add(Me.txt2000ab_bis)
        Me.pnMinimo.Controls.Add(Me.txt4000ab_bis)
        Me.pnMinimo.Controls.Add(Me.txt8000ab_bis)
        Me.pnMinimo.Controls.Add(Me.txtLWAabbis_r)
        Me.pnMinimo.Controls.Add(Me.Label75)
        Me.pnMinimo.Controls.Add(Me.Label76)
        Me.pnMinimo.Controls.Add(Me.Label77)
        Me.pnMinimo.Controls.Add(Me.Label78)
        Me.pnMinimo.Controls.Add(Me.Label79)
        Me.pnMinimo.Controls.Add(Me.Label80)
        Me.pnMinimo.Controls.Add(Me.Label81)
        Me.pnMinimo.Controls.Add(Me.Label82)
        Me.pnMinimo.Controls.Add(Me.Label83)
        Me.pnMinimo.Controls.Add(Me.Label84)
        Me.pnMinimo.Controls.Add(Me.Label85)
        Me.pnMinimo.Controls.Add(Me.txt63st_bis)
        Me.pnMinimo.Controls.Add(Me.txt125st_bis)
        Me.pnMinimo.Controls.Add(Me.txt250st_bis)
        Me.pnMinimo.Controls.Add(Me.txt500st_bis)
        Me.pnMinimo.Controls.Add(Me.txt1000st_bis)
        Me.pnMinimo.Controls.Add(Me.txt2000st_bis)
        Me.pnMinimo.Controls.Add(Me.txt4000st_bis)
        Me.pnMinimo.Controls.Add(Me.txt8000st_bis)
        Me.pnMinimo.Controls.Add(Me.txtLWAstbis_r)
        Me.pnMinimo.Controls.Add(Me.txtAPTbis_r)
        Me.pnMinimo.Controls.Add(Me.Label96)
        Me.pnMinimo.Controls.Add(Me.Label97)
        Me.pnMinimo.Controls.Add(Me.Label98)
        Me.pnMinimo.Controls.Add(Me.Label99)
        Me.pnMinimo.Controls.Add(Me.Label100)
        Me.pnMinimo.Controls.Add(Me.Label101)
        Me.pnMinimo.Controls.Add(Me.Label102)
        Me.pnMinimo.Controls.Add(Me.lblVSbis_r)
        Me.pnMinimo.Controls.Add(Me.txtVSbis_r)
        Me.pnMinimo.Controls.Add(Me.lblVZUbis_r)
        Me.pnMinimo.Controls.Add(Me.txtVZUbis_r)
        Me.pnMinimo.donde = belvovia.controles.orientacion.IZQUIERDA
        Me.pnMinimo.lin = 5
        Me.pnMinimo.Location = New System.Drawing.Point(3, 74)
        Me.pnMinimo.Name = "pnMinimo"
        Me.pnMinimo.Size = New System.Drawing.Size(382, 147)
        Me.pnMinimo.TabIndex = 493
        Me.pnMinimo.tamano = belvovia.controles.tamano.PEQUEÑO
        Me.pnMinimo.titulo = "Minimo"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label50.Location = New System.Drawing.Point(98, 127)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(22, 15)
        Me.Label50.TabIndex = 492
        Me.Label50.Tag = "12"
        Me.Label50.Text = "dB"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(147, 109)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(30, 18)
        Me.Label51.TabIndex = 485
        Me.Label51.Tag = "12"
        Me.Label51.Text = "125"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(201, 109)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(30, 18)
        Me.Label57.TabIndex = 486
        Me.Label57.Tag = "12"
        Me.Label57.Text = "500"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label59.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(174, 109)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(30, 18)
        Me.Label59.TabIndex = 484
        Me.Label59.Tag = "12"
        Me.Label59.Text = "250"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label60.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(310, 109)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(30, 18)
        Me.Label60.TabIndex = 490
        Me.Label60.Tag = "12"
        Me.Label60.Text = "8k"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label61.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(283, 109)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(30, 18)
        Me.Label61.TabIndex = 489
        Me.Label61.Tag = "12"
        Me.Label61.Text = "4k"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label62.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(256, 109)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(30, 18)
        Me.Label62.TabIndex = 488
        Me.Label62.Tag = "12"
        Me.Label62.Text = "2k"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label63.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.White
        Me.Label63.Location = New System.Drawing.Point(228, 109)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(30, 18)
        Me.Label63.TabIndex = 487
        Me.Label63.Tag = "12"
        Me.Label63.Text = "1k"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label64.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Location = New System.Drawing.Point(120, 109)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(30, 18)
        Me.Label64.TabIndex = 483
        Me.Label64.Tag = "12"
        Me.Label64.Text = "63"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label65.Location = New System.Drawing.Point(98, 109)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(22, 14)
        Me.Label65.TabIndex = 491
        Me.Label65.Tag = ""
        Me.Label65.Text = "Hz"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt63ab_bis
        '
        Me.txt63ab_bis.BackColor = System.Drawing.Color.White
        Me.txt63ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63ab_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63ab_bis.Location = New System.Drawing.Point(120, 126)
        Me.txt63ab_bis.Name = "txt63ab_bis"
        Me.txt63ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt63ab_bis.TabIndex = 477
        Me.txt63ab_bis.Tag = ""
        Me.txt63ab_bis.Text = "0"
        Me.txt63ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125ab_bis
        '
        Me.txt125ab_bis.BackColor = System.Drawing.Color.White
        Me.txt125ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125ab_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125ab_bis.Location = New System.Drawing.Point(147, 126)
        Me.txt125ab_bis.Name = "txt125ab_bis"
        Me.txt125ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt125ab_bis.TabIndex = 475
        Me.txt125ab_bis.Tag = ""
        Me.txt125ab_bis.Text = "0"
        Me.txt125ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250ab_bis
        '
        Me.txt250ab_bis.BackColor = System.Drawing.Color.White
        Me.txt250ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250ab_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250ab_bis.Location = New System.Drawing.Point(174, 126)
        Me.txt250ab_bis.Name = "txt250ab_bis"
        Me.txt250ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt250ab_bis.TabIndex = 476
        Me.txt250ab_bis.Tag = ""
        Me.txt250ab_bis.Text = "0"
        Me.txt250ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500ab_bis
        '
        Me.txt500ab_bis.BackColor = System.Drawing.Color.White
        Me.txt500ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500ab_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500ab_bis.Location = New System.Drawing.Point(201, 126)
        Me.txt500ab_bis.Name = "txt500ab_bis"
        Me.txt500ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt500ab_bis.TabIndex = 478
        Me.txt500ab_bis.Tag = ""
        Me.txt500ab_bis.Text = "0"
        Me.txt500ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000ab_bis
        '
        Me.txt1000ab_bis.BackColor = System.Drawing.Color.White
        Me.txt1000ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000ab_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000ab_bis.Location = New System.Drawing.Point(228, 126)
        Me.txt1000ab_bis.Name = "txt1000ab_bis"
        Me.txt1000ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt1000ab_bis.TabIndex = 479
        Me.txt1000ab_bis.Tag = ""
        Me.txt1000ab_bis.Text = "0"
        Me.txt1000ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000ab_bis
        '
        Me.txt2000ab_bis.BackColor = System.Drawing.Color.White
        Me.txt2000ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000ab_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000ab_bis.Location = New System.Drawing.Point(256, 126)
        Me.txt2000ab_bis.Name = "txt2000ab_bis"
        Me.txt2000ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt2000ab_bis.TabIndex = 480
        Me.txt2000ab_bis.Tag = ""
        Me.txt2000ab_bis.Text = "0"
        Me.txt2000ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000ab_bis
        '
        Me.txt4000ab_bis.BackColor = System.Drawing.Color.White
        Me.txt4000ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000ab_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000ab_bis.Location = New System.Drawing.Point(283, 126)
        Me.txt4000ab_bis.Name = "txt4000ab_bis"
        Me.txt4000ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt4000ab_bis.TabIndex = 481
        Me.txt4000ab_bis.Tag = ""
        Me.txt4000ab_bis.Text = "0"
        Me.txt4000ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000ab_bis
        '
        Me.txt8000ab_bis.BackColor = System.Drawing.Color.White
        Me.txt8000ab_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000ab_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000ab_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000ab_bis.Location = New System.Drawing.Point(310, 126)
        Me.txt8000ab_bis.Name = "txt8000ab_bis"
        Me.txt8000ab_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt8000ab_bis.TabIndex = 482
        Me.txt8000ab_bis.Tag = ""
        Me.txt8000ab_bis.Text = "0"
        Me.txt8000ab_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAabbis_r
        '
        Me.txtLWAabbis_r.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAabbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAabbis_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAabbis_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAabbis_r.Location = New System.Drawing.Point(341, 125)
        Me.txtLWAabbis_r.Name = "txtLWAabbis_r"
        Me.txtLWAabbis_r.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAabbis_r.TabIndex = 474
        Me.txtLWAabbis_r.Text = "0"
        Me.txtLWAabbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label75.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label75.Location = New System.Drawing.Point(341, 108)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(40, 18)
        Me.Label75.TabIndex = 473
        Me.Label75.Tag = "12"
        Me.Label75.Text = "dB(A)"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label76.Location = New System.Drawing.Point(98, 79)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(22, 15)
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
        Me.Label77.Location = New System.Drawing.Point(147, 61)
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
        Me.Label78.Location = New System.Drawing.Point(201, 61)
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
        Me.Label79.Location = New System.Drawing.Point(174, 61)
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
        Me.Label80.Location = New System.Drawing.Point(310, 61)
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
        Me.Label81.Location = New System.Drawing.Point(283, 61)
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
        Me.Label82.Location = New System.Drawing.Point(256, 61)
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
        Me.Label83.Location = New System.Drawing.Point(228, 61)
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
        Me.Label84.Location = New System.Drawing.Point(120, 61)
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
        Me.Label85.Location = New System.Drawing.Point(98, 61)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(22, 14)
        Me.Label85.TabIndex = 471
        Me.Label85.Tag = ""
        Me.Label85.Text = "Hz"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt63st_bis
        '
        Me.txt63st_bis.BackColor = System.Drawing.Color.White
        Me.txt63st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63st_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63st_bis.Location = New System.Drawing.Point(120, 78)
        Me.txt63st_bis.Name = "txt63st_bis"
        Me.txt63st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt63st_bis.TabIndex = 457
        Me.txt63st_bis.Tag = ""
        Me.txt63st_bis.Text = "0"
        Me.txt63st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125st_bis
        '
        Me.txt125st_bis.BackColor = System.Drawing.Color.White
        Me.txt125st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125st_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125st_bis.Location = New System.Drawing.Point(147, 78)
        Me.txt125st_bis.Name = "txt125st_bis"
        Me.txt125st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt125st_bis.TabIndex = 455
        Me.txt125st_bis.Tag = ""
        Me.txt125st_bis.Text = "0"
        Me.txt125st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250st_bis
        '
        Me.txt250st_bis.BackColor = System.Drawing.Color.White
        Me.txt250st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250st_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250st_bis.Location = New System.Drawing.Point(174, 78)
        Me.txt250st_bis.Name = "txt250st_bis"
        Me.txt250st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt250st_bis.TabIndex = 456
        Me.txt250st_bis.Tag = ""
        Me.txt250st_bis.Text = "0"
        Me.txt250st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500st_bis
        '
        Me.txt500st_bis.BackColor = System.Drawing.Color.White
        Me.txt500st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500st_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500st_bis.Location = New System.Drawing.Point(201, 78)
        Me.txt500st_bis.Name = "txt500st_bis"
        Me.txt500st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt500st_bis.TabIndex = 458
        Me.txt500st_bis.Tag = ""
        Me.txt500st_bis.Text = "0"
        Me.txt500st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000st_bis
        '
        Me.txt1000st_bis.BackColor = System.Drawing.Color.White
        Me.txt1000st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000st_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000st_bis.Location = New System.Drawing.Point(228, 78)
        Me.txt1000st_bis.Name = "txt1000st_bis"
        Me.txt1000st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt1000st_bis.TabIndex = 459
        Me.txt1000st_bis.Tag = ""
        Me.txt1000st_bis.Text = "0"
        Me.txt1000st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000st_bis
        '
        Me.txt2000st_bis.BackColor = System.Drawing.Color.White
        Me.txt2000st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000st_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000st_bis.Location = New System.Drawing.Point(256, 78)
        Me.txt2000st_bis.Name = "txt2000st_bis"
        Me.txt2000st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt2000st_bis.TabIndex = 460
        Me.txt2000st_bis.Tag = ""
        Me.txt2000st_bis.Text = "0"
        Me.txt2000st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000st_bis
        '
        Me.txt4000st_bis.BackColor = System.Drawing.Color.White
        Me.txt4000st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000st_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000st_bis.Location = New System.Drawing.Point(283, 78)
        Me.txt4000st_bis.Name = "txt4000st_bis"
        Me.txt4000st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt4000st_bis.TabIndex = 461
        Me.txt4000st_bis.Tag = ""
        Me.txt4000st_bis.Text = "0"
        Me.txt4000st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000st_bis
        '
        Me.txt8000st_bis.BackColor = System.Drawing.Color.White
        Me.txt8000st_bis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000st_bis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000st_bis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000st_bis.Location = New System.Drawing.Point(310, 78)
        Me.txt8000st_bis.Name = "txt8000st_bis"
        Me.txt8000st_bis.Size = New System.Drawing.Size(30, 15)
        Me.txt8000st_bis.TabIndex = 462
        Me.txt8000st_bis.Tag = ""
        Me.txt8000st_bis.Text = "0"
        Me.txt8000st_bis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAstbis_r
        '
        Me.txtLWAstbis_r.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAstbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAstbis_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAstbis_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAstbis_r.Location = New System.Drawing.Point(339, 77)
        Me.txtLWAstbis_r.Name = "txtLWAstbis_r"
        Me.txtLWAstbis_r.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAstbis_r.TabIndex = 416
        Me.txtLWAstbis_r.Text = "0"
        Me.txtLWAstbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPTbis_r
        '
        Me.txtAPTbis_r.BackColor = System.Drawing.Color.Transparent
        Me.txtAPTbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPTbis_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPTbis_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtAPTbis_r.Location = New System.Drawing.Point(107, 33)
        Me.txtAPTbis_r.Name = "txtAPTbis_r"
        Me.txtAPTbis_r.Size = New System.Drawing.Size(51, 15)
        Me.txtAPTbis_r.TabIndex = 415
        Me.txtAPTbis_r.Text = "0"
        Me.txtAPTbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label96.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label96.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label96.Location = New System.Drawing.Point(46, 33)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(57, 15)
        Me.Label96.TabIndex = 414
        Me.Label96.Tag = "12"
        Me.Label96.Text = "Δpt"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label97.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label97.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label97.Location = New System.Drawing.Point(38, 99)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(61, 15)
        Me.Label97.TabIndex = 413
        Me.Label97.Tag = "12"
        Me.Label97.Text = "Lwa (ab)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label98.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label98.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label98.Location = New System.Drawing.Point(38, 53)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(61, 15)
        Me.Label98.TabIndex = 412
        Me.Label98.Tag = "12"
        Me.Label98.Text = "Lwa (st)"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label99.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label99.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label99.Location = New System.Drawing.Point(163, 33)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(36, 15)
        Me.Label99.TabIndex = 411
        Me.Label99.Tag = "12"
        Me.Label99.Text = "Pa"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label100.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label100.Location = New System.Drawing.Point(339, 60)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(40, 18)
        Me.Label100.TabIndex = 409
        Me.Label100.Tag = "12"
        Me.Label100.Text = "dB(A)"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label101.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label101.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label101.Location = New System.Drawing.Point(322, 7)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(36, 15)
        Me.Label101.TabIndex = 408
        Me.Label101.Tag = "12"
        Me.Label101.Text = "m/s"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label102.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label102.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label102.Location = New System.Drawing.Point(163, 7)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(36, 15)
        Me.Label102.TabIndex = 406
        Me.Label102.Tag = "12"
        Me.Label102.Text = "m³/h"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVSbis_r
        '
        Me.lblVSbis_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVSbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVSbis_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVSbis_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVSbis_r.Location = New System.Drawing.Point(205, 7)
        Me.lblVSbis_r.Name = "lblVSbis_r"
        Me.lblVSbis_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVSbis_r.TabIndex = 350
        Me.lblVSbis_r.Tag = "12"
        Me.lblVSbis_r.Text = "Vs"
        Me.lblVSbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVSbis_r
        '
        Me.txtVSbis_r.BackColor = System.Drawing.Color.Transparent
        Me.txtVSbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVSbis_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVSbis_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtVSbis_r.Location = New System.Drawing.Point(266, 7)
        Me.txtVSbis_r.Name = "txtVSbis_r"
        Me.txtVSbis_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVSbis_r.TabIndex = 352
        Me.txtVSbis_r.Text = "0"
        Me.txtVSbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVZUbis_r
        '
        Me.lblVZUbis_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUbis_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUbis_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVZUbis_r.Location = New System.Drawing.Point(46, 7)
        Me.lblVZUbis_r.Name = "lblVZUbis_r"
        Me.lblVZUbis_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVZUbis_r.TabIndex = 344
        Me.lblVZUbis_r.Tag = "12"
        Me.lblVZUbis_r.Text = "Vzu"
        Me.lblVZUbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZUbis_r
        '
        Me.txtVZUbis_r.BackColor = System.Drawing.Color.Transparent
        Me.txtVZUbis_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVZUbis_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUbis_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtVZUbis_r.Location = New System.Drawing.Point(107, 7)
        Me.txtVZUbis_r.Name = "txtVZUbis_r"
        Me.txtVZUbis_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVZUbis_r.TabIndex = 346
        Me.txtVZUbis_r.Text = "0"
        Me.txtVZUbis_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnLim
        '
        Me.pnLim.BackColor = System.Drawing.Color.White
        Me.pnLim.borde = True
        Me.pnLim.colorBelvovia = True
        Me.pnLim.Controls.Add(Me.pnEIK)
        Me.pnLim.Controls.Add(Me.Label3)
        Me.pnLim.Controls.Add(Me.Label2)
        Me.pnLim.Controls.Add(Me.lblVZUmin)
        Me.pnLim.Controls.Add(Me.lblVZUmax)
        Me.pnLim.Controls.Add(Me.lblIntervalo)
        Me.pnLim.Controls.Add(Me.txtVZUmin)
        Me.pnLim.Controls.Add(Me.txtVZUMax)
        Me.pnLim.donde = belvovia.controles.orientacion.IZQUIERDA
        Me.pnLim.Location = New System.Drawing.Point(5, 6)
        Me.pnLim.Name = "pnLim"
        Me.pnLim.Size = New System.Drawing.Size(765, 66)
        Me.pnLim.TabIndex = 419
        Me.pnLim.tamano = belvovia.controles.tamano.MAS70
        Me.pnLim.titulo = ""
        '
        'pnEIK
        '
        Me.pnEIK.Controls.Add(Me.Label34)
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
        Me.pnEIK.Controls.Add(Me.Label32)
        Me.pnEIK.Controls.Add(Me.Label31)
        Me.pnEIK.Controls.Add(Me.lblTPmin_rr)
        Me.pnEIK.Controls.Add(Me.lblTPmax)
        Me.pnEIK.Controls.Add(Me.lblTPmin)
        Me.pnEIK.Location = New System.Drawing.Point(43, 4)
        Me.pnEIK.Name = "pnEIK"
        Me.pnEIK.Size = New System.Drawing.Size(453, 56)
        Me.pnEIK.TabIndex = 553
        Me.pnEIK.Visible = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label34.Location = New System.Drawing.Point(3, 3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(32, 14)
        Me.Label34.TabIndex = 537
        Me.Label34.Tag = "12"
        Me.Label34.Text = "EK"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(210, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 14)
        Me.Label4.TabIndex = 552
        Me.Label4.Tag = "12"
        Me.Label4.Text = "m³/h"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTPmax
        '
        Me.txtTPmax.BackColor = System.Drawing.Color.White
        Me.txtTPmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtTPmax.Location = New System.Drawing.Point(247, 41)
        Me.txtTPmax.Name = "txtTPmax"
        Me.txtTPmax.Size = New System.Drawing.Size(29, 14)
        Me.txtTPmax.TabIndex = 535
        Me.txtTPmax.Tag = ""
        Me.txtTPmax.Text = "0"
        Me.txtTPmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTPmin_r
        '
        Me.lblTPmin_r.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmin_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmin_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin_r.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblTPmin_r.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTPmin_r.Location = New System.Drawing.Point(210, 22)
        Me.lblTPmin_r.Name = "lblTPmin_r"
        Me.lblTPmin_r.Size = New System.Drawing.Size(36, 14)
        Me.lblTPmin_r.TabIndex = 551
        Me.lblTPmin_r.Tag = "12"
        Me.lblTPmin_r.Text = "m³/h"
        Me.lblTPmin_r.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTPmin
        '
        Me.txtTPmin.BackColor = System.Drawing.Color.White
        Me.txtTPmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtTPmin.Location = New System.Drawing.Point(247, 22)
        Me.txtTPmin.Name = "txtTPmin"
        Me.txtTPmin.Size = New System.Drawing.Size(29, 14)
        Me.txtTPmin.TabIndex = 534
        Me.txtTPmin.Tag = ""
        Me.txtTPmin.Text = "0"
        Me.txtTPmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCNmin
        '
        Me.txtCNmin.BackColor = System.Drawing.Color.White
        Me.txtCNmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtCNmin.Location = New System.Drawing.Point(154, 22)
        Me.txtCNmin.Name = "txtCNmin"
        Me.txtCNmin.Size = New System.Drawing.Size(56, 14)
        Me.txtCNmin.TabIndex = 550
        Me.txtCNmin.Tag = ""
        Me.txtCNmin.Text = "0"
        Me.txtCNmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCNom
        '
        Me.lblCNom.BackColor = System.Drawing.Color.Transparent
        Me.lblCNom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCNom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCNom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCNom.Location = New System.Drawing.Point(97, 3)
        Me.lblCNom.Name = "lblCNom"
        Me.lblCNom.Size = New System.Drawing.Size(52, 14)
        Me.lblCNom.TabIndex = 530
        Me.lblCNom.Tag = "12"
        Me.lblCNom.Text = "C. Nominal"
        Me.lblCNom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCNmax
        '
        Me.txtCNmax.BackColor = System.Drawing.Color.White
        Me.txtCNmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtCNmax.Location = New System.Drawing.Point(154, 41)
        Me.txtCNmax.Name = "txtCNmax"
        Me.txtCNmax.Size = New System.Drawing.Size(56, 14)
        Me.txtCNmax.TabIndex = 549
        Me.txtCNmax.Tag = ""
        Me.txtCNmax.Text = "0"
        Me.txtCNmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label35.Location = New System.Drawing.Point(210, 3)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 14)
        Me.Label35.TabIndex = 536
        Me.Label35.Tag = "12"
        Me.Label35.Text = "m³/h"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Location = New System.Drawing.Point(63, 3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(39, 14)
        Me.Label33.TabIndex = 539
        Me.Label33.Tag = "12"
        Me.Label33.Text = "m/s"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCN12
        '
        Me.txtCN12.BackColor = System.Drawing.Color.White
        Me.txtCN12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCN12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtCN12.Location = New System.Drawing.Point(162, 3)
        Me.txtCN12.Name = "txtCN12"
        Me.txtCN12.Size = New System.Drawing.Size(48, 14)
        Me.txtCN12.TabIndex = 533
        Me.txtCN12.Tag = ""
        Me.txtCN12.Text = "0"
        Me.txtCN12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(36, 3)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(26, 14)
        Me.Label32.TabIndex = 538
        Me.Label32.Tag = "12"
        Me.Label32.Text = "12"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label31.Location = New System.Drawing.Point(290, 41)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 14)
        Me.Label31.TabIndex = 541
        Me.Label31.Tag = "12"
        Me.Label31.Text = "% Max"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTPmin_rr
        '
        Me.lblTPmin_rr.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmin_rr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmin_rr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin_rr.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblTPmin_rr.Location = New System.Drawing.Point(290, 22)
        Me.lblTPmin_rr.Name = "lblTPmin_rr"
        Me.lblTPmin_rr.Size = New System.Drawing.Size(74, 14)
        Me.lblTPmin_rr.TabIndex = 540
        Me.lblTPmin_rr.Tag = "12"
        Me.lblTPmin_rr.Text = "% Min"
        Me.lblTPmin_rr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTPmax
        '
        Me.lblTPmax.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTPmax.Location = New System.Drawing.Point(97, 41)
        Me.lblTPmax.Name = "lblTPmax"
        Me.lblTPmax.Size = New System.Drawing.Size(52, 14)
        Me.lblTPmax.TabIndex = 532
        Me.lblTPmax.Tag = "12"
        Me.lblTPmax.Text = "C. Maximo"
        Me.lblTPmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTPmin
        '
        Me.lblTPmin.BackColor = System.Drawing.Color.Transparent
        Me.lblTPmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTPmin.Location = New System.Drawing.Point(97, 22)
        Me.lblTPmin.Name = "lblTPmin"
        Me.lblTPmin.Size = New System.Drawing.Size(52, 14)
        Me.lblTPmin.TabIndex = 531
        Me.lblTPmin.Tag = "12"
        Me.lblTPmin.Text = "C. Minimo"
        Me.lblTPmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(642, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 14)
        Me.Label3.TabIndex = 548
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m³/h"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(642, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 14)
        Me.Label2.TabIndex = 547
        Me.Label2.Tag = "12"
        Me.Label2.Text = "m³/h"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVZUmin
        '
        Me.lblVZUmin.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVZUmin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmin.Location = New System.Drawing.Point(528, 27)
        Me.lblVZUmin.Name = "lblVZUmin"
        Me.lblVZUmin.Size = New System.Drawing.Size(58, 14)
        Me.lblVZUmin.TabIndex = 545
        Me.lblVZUmin.Tag = "12"
        Me.lblVZUmin.Text = "Min."
        Me.lblVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVZUmax
        '
        Me.lblVZUmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVZUmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmax.Location = New System.Drawing.Point(528, 46)
        Me.lblVZUmax.Name = "lblVZUmax"
        Me.lblVZUmax.Size = New System.Drawing.Size(58, 14)
        Me.lblVZUmax.TabIndex = 544
        Me.lblVZUmax.Tag = "12"
        Me.lblVZUmax.Text = "Max."
        Me.lblVZUmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIntervalo
        '
        Me.lblIntervalo.BackColor = System.Drawing.Color.Transparent
        Me.lblIntervalo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblIntervalo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntervalo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblIntervalo.Location = New System.Drawing.Point(514, 9)
        Me.lblIntervalo.Name = "lblIntervalo"
        Me.lblIntervalo.Size = New System.Drawing.Size(230, 14)
        Me.lblIntervalo.TabIndex = 546
        Me.lblIntervalo.Tag = "12"
        Me.lblIntervalo.Text = "Intervalo"
        Me.lblIntervalo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVZUmin
        '
        Me.txtVZUmin.BackColor = System.Drawing.Color.White
        Me.txtVZUmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVZUmin.Location = New System.Drawing.Point(586, 27)
        Me.txtVZUmin.Name = "txtVZUmin"
        Me.txtVZUmin.Size = New System.Drawing.Size(56, 14)
        Me.txtVZUmin.TabIndex = 543
        Me.txtVZUmin.Tag = ""
        Me.txtVZUmin.Text = "0"
        Me.txtVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZUMax
        '
        Me.txtVZUMax.BackColor = System.Drawing.Color.White
        Me.txtVZUMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVZUMax.Location = New System.Drawing.Point(586, 46)
        Me.txtVZUMax.Name = "txtVZUMax"
        Me.txtVZUMax.Size = New System.Drawing.Size(56, 14)
        Me.txtVZUMax.TabIndex = 542
        Me.txtVZUMax.Tag = ""
        Me.txtVZUMax.Text = "0"
        Me.txtVZUMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnMaximo
        '
        Me.pnMaximo.BackColor = System.Drawing.Color.White
        Me.pnMaximo.borde = True
        Me.pnMaximo.colorBelvovia = True
        Me.pnMaximo.Controls.Add(Me.Label5)
        Me.pnMaximo.Controls.Add(Me.Label19)
        Me.pnMaximo.Controls.Add(Me.Label20)
        Me.pnMaximo.Controls.Add(Me.Label22)
        Me.pnMaximo.Controls.Add(Me.Label23)
        Me.pnMaximo.Controls.Add(Me.Label24)
        Me.pnMaximo.Controls.Add(Me.Label26)
        Me.pnMaximo.Controls.Add(Me.Label27)
        Me.pnMaximo.Controls.Add(Me.Label28)
        Me.pnMaximo.Controls.Add(Me.Label36)
        Me.pnMaximo.Controls.Add(Me.txt63ab)
        Me.pnMaximo.Controls.Add(Me.txt125ab)
        Me.pnMaximo.Controls.Add(Me.txt250ab)
        Me.pnMaximo.Controls.Add(Me.txt500ab)
        Me.pnMaximo.Controls.Add(Me.txt1000ab)
        Me.pnMaximo.Controls.Add(Me.txt2000ab)
        Me.pnMaximo.Controls.Add(Me.txt4000ab)
        Me.pnMaximo.Controls.Add(Me.txt8000ab)
        Me.pnMaximo.Controls.Add(Me.txtLWAab_r)
        Me.pnMaximo.Controls.Add(Me.Label49)
        Me.pnMaximo.Controls.Add(Me.Label41)
        Me.pnMaximo.Controls.Add(Me.Label21)
        Me.pnMaximo.Controls.Add(Me.Label25)
        Me.pnMaximo.Controls.Add(Me.Label29)
        Me.pnMaximo.Controls.Add(Me.Label9)
        Me.pnMaximo.Controls.Add(Me.Label12)
        Me.pnMaximo.Controls.Add(Me.Label17)
        Me.pnMaximo.Controls.Add(Me.Label18)
        Me.pnMaximo.Controls.Add(Me.Label37)
        Me.pnMaximo.Controls.Add(Me.Label40)
        Me.pnMaximo.Controls.Add(Me.txt63st)
        Me.pnMaximo.Controls.Add(Me.txt125st)
        Me.pnMaximo.Controls.Add(Me.txt250st)
        Me.pnMaximo.Controls.Add(Me.txt500st)
        Me.pnMaximo.Controls.Add(Me.txt1000st)
        Me.pnMaximo.Controls.Add(Me.txt2000st)
        Me.pnMaximo.Controls.Add(Me.txt4000st)
        Me.pnMaximo.Controls.Add(Me.txt8000st)
        Me.pnMaximo.Controls.Add(Me.txtLWAst_r)
        Me.pnMaximo.Controls.Add(Me.txtAPT_r)
        Me.pnMaximo.Controls.Add(Me.Label14)
        Me.pnMaximo.Controls.Add(Me.Label15)
        Me.pnMaximo.Controls.Add(Me.Label16)
        Me.pnMaximo.Controls.Add(Me.Label1)
        Me.pnMaximo.Controls.Add(Me.Label7)
        Me.pnMaximo.Controls.Add(Me.Label8)
        Me.pnMaximo.Controls.Add(Me.Label10)
        Me.pnMaximo.Controls.Add(Me.lblVS_r)
        Me.pnMaximo.Controls.Add(Me.txtVS_r)
        Me.pnMaximo.Controls.Add(Me.lblVZU_r)
        Me.pnMaximo.Controls.Add(Me.txtVZU_r)
        Me.pnMaximo.donde = belvovia.controles.orientacion.IZQUIERDA
        Me.pnMaximo.lin = 5
        Me.pnMaximo.Location = New System.Drawing.Point(388, 74)
        Me.pnMaximo.Name = "pnMaximo"
        Me.pnMaximo.Size = New System.Drawing.Size(382, 147)
        Me.pnMaximo.TabIndex = 326
        Me.pnMaximo.tamano = belvovia.controles.tamano.PEQUEÑO
        Me.pnMaximo.titulo = "Maximo"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.Location = New System.Drawing.Point(91, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 15)
        Me.Label5.TabIndex = 492
        Me.Label5.Tag = "12"
        Me.Label5.Text = "dB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(145, 109)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 18)
        Me.Label19.TabIndex = 485
        Me.Label19.Tag = "12"
        Me.Label19.Text = "125"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(199, 109)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 18)
        Me.Label20.TabIndex = 486
        Me.Label20.Tag = "12"
        Me.Label20.Text = "500"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(172, 109)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 18)
        Me.Label22.TabIndex = 484
        Me.Label22.Tag = "12"
        Me.Label22.Text = "250"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(307, 109)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 18)
        Me.Label23.TabIndex = 490
        Me.Label23.Tag = "12"
        Me.Label23.Text = "8k"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(280, 109)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 18)
        Me.Label24.TabIndex = 489
        Me.Label24.Tag = "12"
        Me.Label24.Text = "4k"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(253, 109)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 18)
        Me.Label26.TabIndex = 488
        Me.Label26.Tag = "12"
        Me.Label26.Text = "2k"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(226, 109)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 18)
        Me.Label27.TabIndex = 487
        Me.Label27.Tag = "12"
        Me.Label27.Text = "1k"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(118, 109)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 18)
        Me.Label28.TabIndex = 483
        Me.Label28.Tag = "12"
        Me.Label28.Text = "63"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label36.Location = New System.Drawing.Point(91, 109)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(21, 14)
        Me.Label36.TabIndex = 491
        Me.Label36.Tag = ""
        Me.Label36.Text = "Hz"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt63ab
        '
        Me.txt63ab.BackColor = System.Drawing.Color.White
        Me.txt63ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63ab.Location = New System.Drawing.Point(118, 126)
        Me.txt63ab.Name = "txt63ab"
        Me.txt63ab.Size = New System.Drawing.Size(30, 15)
        Me.txt63ab.TabIndex = 477
        Me.txt63ab.Tag = ""
        Me.txt63ab.Text = "0"
        Me.txt63ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125ab
        '
        Me.txt125ab.BackColor = System.Drawing.Color.White
        Me.txt125ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125ab.Location = New System.Drawing.Point(145, 126)
        Me.txt125ab.Name = "txt125ab"
        Me.txt125ab.Size = New System.Drawing.Size(30, 15)
        Me.txt125ab.TabIndex = 475
        Me.txt125ab.Tag = ""
        Me.txt125ab.Text = "0"
        Me.txt125ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250ab
        '
        Me.txt250ab.BackColor = System.Drawing.Color.White
        Me.txt250ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250ab.Location = New System.Drawing.Point(172, 126)
        Me.txt250ab.Name = "txt250ab"
        Me.txt250ab.Size = New System.Drawing.Size(30, 15)
        Me.txt250ab.TabIndex = 476
        Me.txt250ab.Tag = ""
        Me.txt250ab.Text = "0"
        Me.txt250ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500ab
        '
        Me.txt500ab.BackColor = System.Drawing.Color.White
        Me.txt500ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500ab.Location = New System.Drawing.Point(199, 126)
        Me.txt500ab.Name = "txt500ab"
        Me.txt500ab.Size = New System.Drawing.Size(30, 15)
        Me.txt500ab.TabIndex = 478
        Me.txt500ab.Tag = ""
        Me.txt500ab.Text = "0"
        Me.txt500ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000ab
        '
        Me.txt1000ab.BackColor = System.Drawing.Color.White
        Me.txt1000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000ab.Location = New System.Drawing.Point(226, 126)
        Me.txt1000ab.Name = "txt1000ab"
        Me.txt1000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt1000ab.TabIndex = 479
        Me.txt1000ab.Tag = ""
        Me.txt1000ab.Text = "0"
        Me.txt1000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000ab
        '
        Me.txt2000ab.BackColor = System.Drawing.Color.White
        Me.txt2000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000ab.Location = New System.Drawing.Point(253, 126)
        Me.txt2000ab.Name = "txt2000ab"
        Me.txt2000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt2000ab.TabIndex = 480
        Me.txt2000ab.Tag = ""
        Me.txt2000ab.Text = "0"
        Me.txt2000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000ab
        '
        Me.txt4000ab.BackColor = System.Drawing.Color.White
        Me.txt4000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000ab.Location = New System.Drawing.Point(280, 126)
        Me.txt4000ab.Name = "txt4000ab"
        Me.txt4000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt4000ab.TabIndex = 481
        Me.txt4000ab.Tag = ""
        Me.txt4000ab.Text = "0"
        Me.txt4000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000ab
        '
        Me.txt8000ab.BackColor = System.Drawing.Color.White
        Me.txt8000ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000ab.Location = New System.Drawing.Point(307, 126)
        Me.txt8000ab.Name = "txt8000ab"
        Me.txt8000ab.Size = New System.Drawing.Size(30, 15)
        Me.txt8000ab.TabIndex = 482
        Me.txt8000ab.Tag = ""
        Me.txt8000ab.Text = "0"
        Me.txt8000ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAab_r
        '
        Me.txtLWAab_r.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAab_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAab_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAab_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAab_r.Location = New System.Drawing.Point(341, 125)
        Me.txtLWAab_r.Name = "txtLWAab_r"
        Me.txtLWAab_r.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAab_r.TabIndex = 474
        Me.txtLWAab_r.Text = "0"
        Me.txtLWAab_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label49.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label49.Location = New System.Drawing.Point(341, 108)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(39, 18)
        Me.Label49.TabIndex = 473
        Me.Label49.Tag = "12"
        Me.Label49.Text = "dB(A)"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label41.Location = New System.Drawing.Point(89, 79)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(21, 15)
        Me.Label41.TabIndex = 472
        Me.Label41.Tag = "12"
        Me.Label41.Text = "dB"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(143, 61)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 18)
        Me.Label21.TabIndex = 465
        Me.Label21.Tag = "12"
        Me.Label21.Text = "125"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(197, 61)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 18)
        Me.Label25.TabIndex = 466
        Me.Label25.Tag = "12"
        Me.Label25.Text = "500"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(170, 61)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 18)
        Me.Label29.TabIndex = 464
        Me.Label29.Tag = "12"
        Me.Label29.Text = "250"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(305, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 18)
        Me.Label9.TabIndex = 470
        Me.Label9.Tag = "12"
        Me.Label9.Text = "8k"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(278, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 18)
        Me.Label12.TabIndex = 469
        Me.Label12.Tag = "12"
        Me.Label12.Text = "4k"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(251, 61)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 18)
        Me.Label17.TabIndex = 468
        Me.Label17.Tag = "12"
        Me.Label17.Text = "2k"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(224, 61)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 18)
        Me.Label18.TabIndex = 467
        Me.Label18.Tag = "12"
        Me.Label18.Text = "1k"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(116, 61)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 18)
        Me.Label37.TabIndex = 463
        Me.Label37.Tag = "12"
        Me.Label37.Text = "63"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label40.Location = New System.Drawing.Point(89, 61)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(21, 14)
        Me.Label40.TabIndex = 471
        Me.Label40.Tag = ""
        Me.Label40.Text = "Hz"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt63st
        '
        Me.txt63st.BackColor = System.Drawing.Color.White
        Me.txt63st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt63st.Location = New System.Drawing.Point(116, 78)
        Me.txt63st.Name = "txt63st"
        Me.txt63st.Size = New System.Drawing.Size(30, 15)
        Me.txt63st.TabIndex = 457
        Me.txt63st.Tag = ""
        Me.txt63st.Text = "0"
        Me.txt63st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125st
        '
        Me.txt125st.BackColor = System.Drawing.Color.White
        Me.txt125st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt125st.Location = New System.Drawing.Point(143, 78)
        Me.txt125st.Name = "txt125st"
        Me.txt125st.Size = New System.Drawing.Size(30, 15)
        Me.txt125st.TabIndex = 455
        Me.txt125st.Tag = ""
        Me.txt125st.Text = "0"
        Me.txt125st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250st
        '
        Me.txt250st.BackColor = System.Drawing.Color.White
        Me.txt250st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt250st.Location = New System.Drawing.Point(170, 78)
        Me.txt250st.Name = "txt250st"
        Me.txt250st.Size = New System.Drawing.Size(30, 15)
        Me.txt250st.TabIndex = 456
        Me.txt250st.Tag = ""
        Me.txt250st.Text = "0"
        Me.txt250st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500st
        '
        Me.txt500st.BackColor = System.Drawing.Color.White
        Me.txt500st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt500st.Location = New System.Drawing.Point(197, 78)
        Me.txt500st.Name = "txt500st"
        Me.txt500st.Size = New System.Drawing.Size(30, 15)
        Me.txt500st.TabIndex = 458
        Me.txt500st.Tag = ""
        Me.txt500st.Text = "0"
        Me.txt500st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000st
        '
        Me.txt1000st.BackColor = System.Drawing.Color.White
        Me.txt1000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt1000st.Location = New System.Drawing.Point(224, 78)
        Me.txt1000st.Name = "txt1000st"
        Me.txt1000st.Size = New System.Drawing.Size(30, 15)
        Me.txt1000st.TabIndex = 459
        Me.txt1000st.Tag = ""
        Me.txt1000st.Text = "0"
        Me.txt1000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000st
        '
        Me.txt2000st.BackColor = System.Drawing.Color.White
        Me.txt2000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt2000st.Location = New System.Drawing.Point(251, 78)
        Me.txt2000st.Name = "txt2000st"
        Me.txt2000st.Size = New System.Drawing.Size(30, 15)
        Me.txt2000st.TabIndex = 460
        Me.txt2000st.Tag = ""
        Me.txt2000st.Text = "0"
        Me.txt2000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000st
        '
        Me.txt4000st.BackColor = System.Drawing.Color.White
        Me.txt4000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt4000st.Location = New System.Drawing.Point(278, 78)
        Me.txt4000st.Name = "txt4000st"
        Me.txt4000st.Size = New System.Drawing.Size(30, 15)
        Me.txt4000st.TabIndex = 461
        Me.txt4000st.Tag = ""
        Me.txt4000st.Text = "0"
        Me.txt4000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt8000st
        '
        Me.txt8000st.BackColor = System.Drawing.Color.White
        Me.txt8000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000st.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt8000st.Location = New System.Drawing.Point(305, 78)
        Me.txt8000st.Name = "txt8000st"
        Me.txt8000st.Size = New System.Drawing.Size(30, 15)
        Me.txt8000st.TabIndex = 462
        Me.txt8000st.Tag = ""
        Me.txt8000st.Text = "0"
        Me.txt8000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAst_r
        '
        Me.txtLWAst_r.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAst_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAst_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAst_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAst_r.Location = New System.Drawing.Point(339, 77)
        Me.txtLWAst_r.Name = "txtLWAst_r"
        Me.txtLWAst_r.Size = New System.Drawing.Size(31, 15)
        Me.txtLWAst_r.TabIndex = 416
        Me.txtLWAst_r.Text = "0"
        Me.txtLWAst_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPT_r
        '
        Me.txtAPT_r.BackColor = System.Drawing.Color.Transparent
        Me.txtAPT_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPT_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtAPT_r.Location = New System.Drawing.Point(107, 33)
        Me.txtAPT_r.Name = "txtAPT_r"
        Me.txtAPT_r.Size = New System.Drawing.Size(51, 15)
        Me.txtAPT_r.TabIndex = 415
        Me.txtAPT_r.Text = "0"
        Me.txtAPT_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Location = New System.Drawing.Point(46, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 15)
        Me.Label14.TabIndex = 414
        Me.Label14.Tag = "12"
        Me.Label14.Text = "Δpt"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Location = New System.Drawing.Point(36, 95)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 15)
        Me.Label15.TabIndex = 413
        Me.Label15.Tag = "12"
        Me.Label15.Text = "Lwa (ab)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(36, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 15)
        Me.Label16.TabIndex = 412
        Me.Label16.Tag = "12"
        Me.Label16.Text = "Lwa (st)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(163, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 15)
        Me.Label1.TabIndex = 411
        Me.Label1.Tag = "12"
        Me.Label1.Text = "Pa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(339, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 18)
        Me.Label7.TabIndex = 409
        Me.Label7.Tag = "12"
        Me.Label7.Text = "dB(A)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(322, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 15)
        Me.Label8.TabIndex = 408
        Me.Label8.Tag = "12"
        Me.Label8.Text = "m/s"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Location = New System.Drawing.Point(163, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 15)
        Me.Label10.TabIndex = 406
        Me.Label10.Tag = "12"
        Me.Label10.Text = "m³/h"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVS_r
        '
        Me.lblVS_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVS_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVS_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVS_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVS_r.Location = New System.Drawing.Point(205, 7)
        Me.lblVS_r.Name = "lblVS_r"
        Me.lblVS_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVS_r.TabIndex = 350
        Me.lblVS_r.Tag = "12"
        Me.lblVS_r.Text = "Vs"
        Me.lblVS_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVS_r
        '
        Me.txtVS_r.BackColor = System.Drawing.Color.Transparent
        Me.txtVS_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVS_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVS_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtVS_r.Location = New System.Drawing.Point(266, 7)
        Me.txtVS_r.Name = "txtVS_r"
        Me.txtVS_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVS_r.TabIndex = 352
        Me.txtVS_r.Text = "0"
        Me.txtVS_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVZU_r
        '
        Me.lblVZU_r.BackColor = System.Drawing.Color.Transparent
        Me.lblVZU_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZU_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZU_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVZU_r.Location = New System.Drawing.Point(46, 7)
        Me.lblVZU_r.Name = "lblVZU_r"
        Me.lblVZU_r.Size = New System.Drawing.Size(57, 15)
        Me.lblVZU_r.TabIndex = 344
        Me.lblVZU_r.Tag = "12"
        Me.lblVZU_r.Text = "Vzu"
        Me.lblVZU_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZU_r
        '
        Me.txtVZU_r.BackColor = System.Drawing.Color.Transparent
        Me.txtVZU_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVZU_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtVZU_r.Location = New System.Drawing.Point(107, 7)
        Me.txtVZU_r.Name = "txtVZU_r"
        Me.txtVZU_r.Size = New System.Drawing.Size(51, 15)
        Me.txtVZU_r.TabIndex = 346
        Me.txtVZU_r.Text = "0"
        Me.txtVZU_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.White
        Me.Botonera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = System.Drawing.Color.White
        Me.Botonera.Location = New System.Drawing.Point(4, 2)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(627, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'pnGrid
        '
        Me.pnGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(784, 246)
        Me.pnGrid.TabIndex = 271
        '
        'dgSeleccion
        '
        Me.dgSeleccion.AllowUserToAddRows = False
        Me.dgSeleccion.AllowUserToDeleteRows = False
        Me.dgSeleccion.AllowUserToOrderColumns = True
        Me.dgSeleccion.AllowUserToResizeColumns = False
        Me.dgSeleccion.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgSeleccion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgSeleccion.autoajuste = True
        Me.dgSeleccion.BackgroundColor = System.Drawing.Color.White
        Me.dgSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgSeleccion.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgSeleccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSeleccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSeleccion.EnableHeadersVisualStyles = False
        Me.dgSeleccion.GridColor = System.Drawing.Color.DimGray
        Me.dgSeleccion.Location = New System.Drawing.Point(0, 0)
        Me.dgSeleccion.MultiSelect = False
        Me.dgSeleccion.Name = "dgSeleccion"
        Me.dgSeleccion.ReadOnly = True
        Me.dgSeleccion.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgSeleccion.RowHeadersVisible = False
        Me.dgSeleccion.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgSeleccion.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSeleccion.Size = New System.Drawing.Size(782, 244)
        Me.dgSeleccion.TabIndex = 477
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.btnInfo, Me.s1, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsSD, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(467, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(312, 31)
        Me.tsMenu.TabIndex = 383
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
        'btnInfo
        '
        Me.btnInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = My.Resources.Resources._24informacion
        Me.btnInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(28, 28)
        Me.btnInfo.Visible = False
        '
        's1
        '
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(6, 31)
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
        'tsSD
        '
        Me.tsSD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSD.Image = My.Resources.Resources._24silenciador
        Me.tsSD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSD.Name = "tsSD"
        Me.tsSD.Size = New System.Drawing.Size(28, 28)
        Me.tsSD.Text = "ToolStripButton6"
        Me.tsSD.ToolTipText = "Silenciador"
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
        'frmVRAPPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(784, 540)
        Me.Name = "frmVRAPPS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        CType(Me.picVRA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnMinimo.ResumeLayout(False)
        Me.pnLim.ResumeLayout(False)
        Me.pnEIK.ResumeLayout(False)
        Me.pnMaximo.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
