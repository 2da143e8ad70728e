Partial Class frmVMPQ
    Inherits controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVMPQ))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.spcGrande = New System.Windows.Forms.SplitContainer
        Me.Botonera = New belvovia.controles.miVector
        Me.spnInicio = New System.Windows.Forms.Panel
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.grRS = New System.Windows.Forms.GroupBox
        Me.lblHtmin = New System.Windows.Forms.Label
        Me.lblHtMax = New System.Windows.Forms.Label
        Me.trbRS = New System.Windows.Forms.TrackBar
        Me.txtRs = New belvovia.controles.mCaja
        Me.lblCalculo = New System.Windows.Forms.Label
        Me.cmbCalculo = New belvovia.controles.FlatComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtApt = New belvovia.controles.mCaja
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtLwaAB = New belvovia.controles.mCaja
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.txtLwaST = New belvovia.controles.mCaja
        Me.lblVzu = New System.Windows.Forms.Label
        Me.lblVzu_u = New System.Windows.Forms.Label
        Me.txtVzu = New belvovia.controles.mCaja
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.chkZSQ = New System.Windows.Forms.CheckBox
        Me.cmbDS = New belvovia.controles.FlatComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbMaterial = New belvovia.controles.FlatComboBox
        Me.lblMaterial = New System.Windows.Forms.Label
        Me.cmbH = New belvovia.controles.FlatComboBox
        Me.lstH = New System.Windows.Forms.ListBox
        Me.lblH = New System.Windows.Forms.Label
        Me.cmbB = New belvovia.controles.FlatComboBox
        Me.lstB = New System.Windows.Forms.ListBox
        Me.lblB = New System.Windows.Forms.Label
        Me.lblMotor = New System.Windows.Forms.Label
        Me.cmbMotor = New belvovia.controles.FlatComboBox
        Me.picVMP = New System.Windows.Forms.PictureBox
        Me.spnResultado = New System.Windows.Forms.Panel
        Me.pnRes = New belvovia.controles.miPanelRayas(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblAtenuacion = New System.Windows.Forms.Label
        Me.Lpa = New System.Windows.Forms.Label
        Me.rLWAAb = New System.Windows.Forms.Label
        Me.rLWASt = New System.Windows.Forms.Label
        Me.r63Ab = New System.Windows.Forms.Label
        Me.r125Ab = New System.Windows.Forms.Label
        Me.r250Ab = New System.Windows.Forms.Label
        Me.r500Ab = New System.Windows.Forms.Label
        Me.r1000Ab = New System.Windows.Forms.Label
        Me.r2000Ab = New System.Windows.Forms.Label
        Me.r4000Ab = New System.Windows.Forms.Label
        Me.r8000Ab = New System.Windows.Forms.Label
        Me.rLPAb = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.r63St = New System.Windows.Forms.Label
        Me.r125St = New System.Windows.Forms.Label
        Me.r250St = New System.Windows.Forms.Label
        Me.r500St = New System.Windows.Forms.Label
        Me.r1000St = New System.Windows.Forms.Label
        Me.r2000St = New System.Windows.Forms.Label
        Me.r4000St = New System.Windows.Forms.Label
        Me.r8000St = New System.Windows.Forms.Label
        Me.rLPSt = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.lblRS_r = New System.Windows.Forms.Label
        Me.txtRS_r = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblVZUmin = New System.Windows.Forms.Label
        Me.lblVZUmax = New System.Windows.Forms.Label
        Me.lblIntervalo = New System.Windows.Forms.Label
        Me.txtVZUmin = New System.Windows.Forms.Label
        Me.txtVZUMax = New System.Windows.Forms.Label
        Me.txtAPT_r = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblVS_r = New System.Windows.Forms.Label
        Me.txtVS_r = New System.Windows.Forms.Label
        Me.lblVZU_r = New System.Windows.Forms.Label
        Me.txtVZU_r = New System.Windows.Forms.Label
        Me.spnImg = New System.Windows.Forms.Panel
        Me.visorHtml = New System.Windows.Forms.WebBrowser
        Me.pnGrid = New System.Windows.Forms.Panel
        Me.dgSeleccion = New belvovia.controles.miDGW
        Me.tsMenu = New System.Windows.Forms.ToolStrip
        Me.tsPB = New System.Windows.Forms.ToolStripProgressBar
        Me.msjTotal = New System.Windows.Forms.ToolStripLabel
        Me.btnInfo = New System.Windows.Forms.ToolStripButton
        Me.s1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsBIM = New System.Windows.Forms.ToolStripButton
        Me.tsCalculo = New System.Windows.Forms.ToolStripButton
        Me.tsReset = New System.Windows.Forms.ToolStripButton
        Me.s2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsFiltroSi = New System.Windows.Forms.ToolStripButton
        Me.msjFiltro = New System.Windows.Forms.ToolStripLabel
        Me.tsFiltroNo = New System.Windows.Forms.ToolStripButton
        Me.s3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsSD = New System.Windows.Forms.ToolStripButton
        Me.tsProyecto = New System.Windows.Forms.ToolStripButton
        Me.tsFicha = New System.Windows.Forms.ToolStripButton
        Me.tsAlmacen = New System.Windows.Forms.ToolStripButton
        Me.tsDocumentos = New System.Windows.Forms.ToolStripButton
        Me.s4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsSalir = New System.Windows.Forms.ToolStripButton
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcGrande.Panel1.SuspendLayout()
        Me.spcGrande.Panel2.SuspendLayout()
        Me.spcGrande.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        Me.grRS.SuspendLayout()
        CType(Me.trbRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDatos.SuspendLayout()
        CType(Me.picVMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnResultado.SuspendLayout()
        Me.pnRes.SuspendLayout()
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
        Me.miTitulo.Text = "VMPQ"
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
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        '
        'spcGrande.Panel2
        '
        Me.spcGrande.Panel2.Controls.Add(Me.pnGrid)
        Me.spcGrande.Size = New System.Drawing.Size(784, 500)
        Me.spcGrande.SplitterDistance = 250
        Me.spcGrande.TabIndex = 0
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
        Me.Botonera.Size = New System.Drawing.Size(472, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.spnInicio.Controls.Add(Me.picVMP)
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(777, 225)
        Me.spnInicio.TabIndex = 348
        Me.spnInicio.Tag = "Datos Iniciales"
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.grRS)
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.pnCalculo.Controls.Add(Me.Label56)
        Me.pnCalculo.Controls.Add(Me.Label58)
        Me.pnCalculo.Controls.Add(Me.txtApt)
        Me.pnCalculo.Controls.Add(Me.Label54)
        Me.pnCalculo.Controls.Add(Me.Label55)
        Me.pnCalculo.Controls.Add(Me.txtLwaAB)
        Me.pnCalculo.Controls.Add(Me.Label52)
        Me.pnCalculo.Controls.Add(Me.Label53)
        Me.pnCalculo.Controls.Add(Me.txtLwaST)
        Me.pnCalculo.Controls.Add(Me.lblVzu)
        Me.pnCalculo.Controls.Add(Me.lblVzu_u)
        Me.pnCalculo.Controls.Add(Me.txtVzu)
        Me.pnCalculo.donde = belvovia.controles.orientacion.Derecha
        Me.pnCalculo.Location = New System.Drawing.Point(475, 9)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(294, 210)
        Me.pnCalculo.TabIndex = 378
        Me.pnCalculo.tamano = belvovia.controles.tamano.pequenio
        Me.pnCalculo.titulo = "Calculos"
        '
        'grRS
        '
        Me.grRS.Controls.Add(Me.lblHtmin)
        Me.grRS.Controls.Add(Me.lblHtMax)
        Me.grRS.Controls.Add(Me.trbRS)
        Me.grRS.Controls.Add(Me.txtRs)
        Me.grRS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.grRS.Location = New System.Drawing.Point(55, 64)
        Me.grRS.Name = "grRS"
        Me.grRS.Size = New System.Drawing.Size(231, 62)
        Me.grRS.TabIndex = 0
        Me.grRS.TabStop = False
        Me.grRS.Text = "RS"
        '
        'lblHtmin
        '
        Me.lblHtmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHtmin.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblHtmin.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHtmin.Location = New System.Drawing.Point(5, 35)
        Me.lblHtmin.Name = "lblHtmin"
        Me.lblHtmin.Size = New System.Drawing.Size(20, 16)
        Me.lblHtmin.TabIndex = 464
        Me.lblHtmin.Text = "1"
        Me.lblHtmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHtMax
        '
        Me.lblHtMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHtMax.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblHtMax.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHtMax.Location = New System.Drawing.Point(154, 35)
        Me.lblHtMax.Name = "lblHtMax"
        Me.lblHtMax.Size = New System.Drawing.Size(22, 16)
        Me.lblHtMax.TabIndex = 465
        Me.lblHtMax.Text = "10"
        Me.lblHtMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'trbRS
        '
        Me.trbRS.BackColor = System.Drawing.Color.White
        Me.trbRS.LargeChange = 10
        Me.trbRS.Location = New System.Drawing.Point(5, 15)
        Me.trbRS.Maximum = 100
        Me.trbRS.Minimum = 10
        Me.trbRS.Name = "trbRS"
        Me.trbRS.Size = New System.Drawing.Size(178, 45)
        Me.trbRS.TabIndex = 463
        Me.trbRS.TickFrequency = 5
        Me.trbRS.Value = 50
        '
        'txtRs
        '
        Me.txtRs.BackColor = System.Drawing.Color.White
        Me.txtRs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRs.conDecimal = True
        Me.txtRs.conNegativo = False
        Me.txtRs.conTexto = False
        Me.txtRs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtRs.limiteMaximo = 10.0R
        Me.txtRs.limiteMinimo = 1.0R
        Me.txtRs.Location = New System.Drawing.Point(185, 23)
        Me.txtRs.MaxLength = 5
        Me.txtRs.Multiline = True
        Me.txtRs.Name = "txtRs"
        Me.txtRs.Size = New System.Drawing.Size(34, 21)
        Me.txtRs.TabIndex = 394
        Me.txtRs.Tag = ""
        Me.txtRs.Text = "0"
        Me.txtRs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRs.valorExcepcion = 0.0R
        '
        'lblCalculo
        '
        Me.lblCalculo.BackColor = System.Drawing.Color.Transparent
        Me.lblCalculo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCalculo.Location = New System.Drawing.Point(48, 8)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Size = New System.Drawing.Size(101, 20)
        Me.lblCalculo.TabIndex = 461
        Me.lblCalculo.Tag = "12"
        Me.lblCalculo.Text = "Calculo"
        Me.lblCalculo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalculo
        '
        Me.cmbCalculo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalculo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalculo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCalculo.Location = New System.Drawing.Point(157, 8)
        Me.cmbCalculo.MaxLength = 4
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Size = New System.Drawing.Size(115, 22)
        Me.cmbCalculo.TabIndex = 462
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
        Me.txtApt.limiteMaximo = 0.0R
        Me.txtApt.limiteMinimo = 0.0R
        Me.txtApt.Location = New System.Drawing.Point(199, 133)
        Me.txtApt.MaxLength = 5
        Me.txtApt.Multiline = True
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(43, 21)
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
        'txtLwaAB
        '
        Me.txtLwaAB.BackColor = System.Drawing.Color.White
        Me.txtLwaAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaAB.conDecimal = False
        Me.txtLwaAB.conNegativo = False
        Me.txtLwaAB.conTexto = False
        Me.txtLwaAB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaAB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaAB.limiteMaximo = 0.0R
        Me.txtLwaAB.limiteMinimo = 0.0R
        Me.txtLwaAB.Location = New System.Drawing.Point(199, 181)
        Me.txtLwaAB.MaxLength = 5
        Me.txtLwaAB.Multiline = True
        Me.txtLwaAB.Name = "txtLwaAB"
        Me.txtLwaAB.Size = New System.Drawing.Size(43, 21)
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
        'txtLwaST
        '
        Me.txtLwaST.BackColor = System.Drawing.Color.White
        Me.txtLwaST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaST.conDecimal = False
        Me.txtLwaST.conNegativo = False
        Me.txtLwaST.conTexto = False
        Me.txtLwaST.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaST.limiteMaximo = 0.0R
        Me.txtLwaST.limiteMinimo = 0.0R
        Me.txtLwaST.Location = New System.Drawing.Point(199, 161)
        Me.txtLwaST.MaxLength = 5
        Me.txtLwaST.Multiline = True
        Me.txtLwaST.Name = "txtLwaST"
        Me.txtLwaST.Size = New System.Drawing.Size(43, 21)
        Me.txtLwaST.TabIndex = 397
        Me.txtLwaST.Tag = ""
        Me.txtLwaST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLwaST.valorExcepcion = 0.0R
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(91, 40)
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
        Me.lblVzu_u.Location = New System.Drawing.Point(246, 40)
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
        Me.txtVzu.limiteMaximo = 0.0R
        Me.txtVzu.limiteMinimo = 0.0R
        Me.txtVzu.Location = New System.Drawing.Point(197, 40)
        Me.txtVzu.MaxLength = 5
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(45, 21)
        Me.txtVzu.TabIndex = 388
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVzu.valorExcepcion = 0.0R
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.chkZSQ)
        Me.pnDatos.Controls.Add(Me.cmbDS)
        Me.pnDatos.Controls.Add(Me.Label4)
        Me.pnDatos.Controls.Add(Me.cmbMaterial)
        Me.pnDatos.Controls.Add(Me.lblMaterial)
        Me.pnDatos.Controls.Add(Me.cmbH)
        Me.pnDatos.Controls.Add(Me.lstH)
        Me.pnDatos.Controls.Add(Me.lblH)
        Me.pnDatos.Controls.Add(Me.cmbB)
        Me.pnDatos.Controls.Add(Me.lstB)
        Me.pnDatos.Controls.Add(Me.lblB)
        Me.pnDatos.Controls.Add(Me.lblMotor)
        Me.pnDatos.Controls.Add(Me.cmbMotor)
        Me.pnDatos.donde = belvovia.controles.orientacion.Derecha
        Me.pnDatos.Location = New System.Drawing.Point(211, 9)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(261, 210)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.pequenio
        Me.pnDatos.titulo = "Datos"
        '
        'chkZSQ
        '
        Me.chkZSQ.BackColor = System.Drawing.Color.Transparent
        Me.chkZSQ.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkZSQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkZSQ.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkZSQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.chkZSQ.Location = New System.Drawing.Point(139, 178)
        Me.chkZSQ.Name = "chkZSQ"
        Me.chkZSQ.Size = New System.Drawing.Size(69, 22)
        Me.chkZSQ.TabIndex = 473
        Me.chkZSQ.Text = "ZSQ"
        Me.chkZSQ.UseVisualStyleBackColor = False
        '
        'cmbDS
        '
        Me.cmbDS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbDS.Location = New System.Drawing.Point(199, 85)
        Me.cmbDS.MaxLength = 4
        Me.cmbDS.Name = "cmbDS"
        Me.cmbDS.Size = New System.Drawing.Size(58, 22)
        Me.cmbDS.TabIndex = 470
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(39, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 15)
        Me.Label4.TabIndex = 469
        Me.Label4.Tag = "12"
        Me.Label4.Text = "DS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMaterial
        '
        Me.cmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMaterial.Location = New System.Drawing.Point(199, 59)
        Me.cmbMaterial.MaxLength = 4
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(58, 22)
        Me.cmbMaterial.TabIndex = 468
        '
        'lblMaterial
        '
        Me.lblMaterial.BackColor = System.Drawing.Color.Transparent
        Me.lblMaterial.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMaterial.Location = New System.Drawing.Point(39, 60)
        Me.lblMaterial.Name = "lblMaterial"
        Me.lblMaterial.Size = New System.Drawing.Size(160, 15)
        Me.lblMaterial.TabIndex = 467
        Me.lblMaterial.Tag = "12"
        Me.lblMaterial.Text = "Material"
        Me.lblMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbH
        '
        Me.cmbH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbH.Items.AddRange(New Object() {"0", "0"})
        Me.cmbH.Location = New System.Drawing.Point(199, 29)
        Me.cmbH.MaxLength = 4
        Me.cmbH.Name = "cmbH"
        Me.cmbH.Size = New System.Drawing.Size(58, 22)
        Me.cmbH.TabIndex = 425
        '
        'lstH
        '
        Me.lstH.BackColor = System.Drawing.Color.White
        Me.lstH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstH.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstH.ItemHeight = 19
        Me.lstH.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstH.Location = New System.Drawing.Point(182, 29)
        Me.lstH.Name = "lstH"
        Me.lstH.Size = New System.Drawing.Size(31, 21)
        Me.lstH.TabIndex = 427
        '
        'lblH
        '
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblH.Location = New System.Drawing.Point(47, 29)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(132, 15)
        Me.lblH.TabIndex = 426
        Me.lblH.Tag = "12"
        Me.lblH.Text = "H"
        Me.lblH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbB
        '
        Me.cmbB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbB.Items.AddRange(New Object() {"0", "0"})
        Me.cmbB.Location = New System.Drawing.Point(199, 10)
        Me.cmbB.MaxLength = 4
        Me.cmbB.Name = "cmbB"
        Me.cmbB.Size = New System.Drawing.Size(58, 22)
        Me.cmbB.TabIndex = 422
        '
        'lstB
        '
        Me.lstB.BackColor = System.Drawing.Color.White
        Me.lstB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstB.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstB.ItemHeight = 19
        Me.lstB.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstB.Location = New System.Drawing.Point(182, 10)
        Me.lstB.Name = "lstB"
        Me.lstB.Size = New System.Drawing.Size(31, 21)
        Me.lstB.TabIndex = 424
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblB.Location = New System.Drawing.Point(47, 10)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(132, 15)
        Me.lblB.TabIndex = 423
        Me.lblB.Tag = "12"
        Me.lblB.Text = "B"
        Me.lblB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMotor
        '
        Me.lblMotor.BackColor = System.Drawing.Color.Transparent
        Me.lblMotor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMotor.Location = New System.Drawing.Point(39, 111)
        Me.lblMotor.Name = "lblMotor"
        Me.lblMotor.Size = New System.Drawing.Size(160, 15)
        Me.lblMotor.TabIndex = 360
        Me.lblMotor.Tag = "12"
        Me.lblMotor.Text = "Motor"
        Me.lblMotor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbMotor
        '
        Me.cmbMotor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMotor.Location = New System.Drawing.Point(199, 109)
        Me.cmbMotor.MaxLength = 4
        Me.cmbMotor.Name = "cmbMotor"
        Me.cmbMotor.Size = New System.Drawing.Size(58, 22)
        Me.cmbMotor.TabIndex = 359
        '
        'picVMP
        '
        Me.picVMP.BackColor = System.Drawing.Color.White
        Me.picVMP.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picVMP.Location = New System.Drawing.Point(9, 9)
        Me.picVMP.Name = "picVMP"
        Me.picVMP.Size = New System.Drawing.Size(195, 210)
        Me.picVMP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picVMP.TabIndex = 375
        Me.picVMP.TabStop = False
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnRes)
        Me.spnResultado.Location = New System.Drawing.Point(13, 25)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(768, 216)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnRes
        '
        Me.pnRes.BackColor = System.Drawing.Color.White
        Me.pnRes.borde = True
        Me.pnRes.colorBelvovia = True
        Me.pnRes.Controls.Add(Me.Label5)
        Me.pnRes.Controls.Add(Me.Label29)
        Me.pnRes.Controls.Add(Me.Label30)
        Me.pnRes.Controls.Add(Me.lblAtenuacion)
        Me.pnRes.Controls.Add(Me.Lpa)
        Me.pnRes.Controls.Add(Me.rLWAAb)
        Me.pnRes.Controls.Add(Me.rLWASt)
        Me.pnRes.Controls.Add(Me.r63Ab)
        Me.pnRes.Controls.Add(Me.r125Ab)
        Me.pnRes.Controls.Add(Me.r250Ab)
        Me.pnRes.Controls.Add(Me.r500Ab)
        Me.pnRes.Controls.Add(Me.r1000Ab)
        Me.pnRes.Controls.Add(Me.r2000Ab)
        Me.pnRes.Controls.Add(Me.r4000Ab)
        Me.pnRes.Controls.Add(Me.r8000Ab)
        Me.pnRes.Controls.Add(Me.rLPAb)
        Me.pnRes.Controls.Add(Me.Label76)
        Me.pnRes.Controls.Add(Me.Label77)
        Me.pnRes.Controls.Add(Me.Label78)
        Me.pnRes.Controls.Add(Me.Label79)
        Me.pnRes.Controls.Add(Me.Label80)
        Me.pnRes.Controls.Add(Me.Label81)
        Me.pnRes.Controls.Add(Me.Label82)
        Me.pnRes.Controls.Add(Me.Label83)
        Me.pnRes.Controls.Add(Me.Label84)
        Me.pnRes.Controls.Add(Me.Label85)
        Me.pnRes.Controls.Add(Me.r63St)
        Me.pnRes.Controls.Add(Me.r125St)
        Me.pnRes.Controls.Add(Me.r250St)
        Me.pnRes.Controls.Add(Me.r500St)
        Me.pnRes.Controls.Add(Me.r1000St)
        Me.pnRes.Controls.Add(Me.r2000St)
        Me.pnRes.Controls.Add(Me.r4000St)
        Me.pnRes.Controls.Add(Me.r8000St)
        Me.pnRes.Controls.Add(Me.rLPSt)
        Me.pnRes.Controls.Add(Me.Label97)
        Me.pnRes.Controls.Add(Me.Label98)
        Me.pnRes.Controls.Add(Me.Label100)
        Me.pnRes.Controls.Add(Me.lblRS_r)
        Me.pnRes.Controls.Add(Me.txtRS_r)
        Me.pnRes.Controls.Add(Me.Label3)
        Me.pnRes.Controls.Add(Me.Label2)
        Me.pnRes.Controls.Add(Me.lblVZUmin)
        Me.pnRes.Controls.Add(Me.lblVZUmax)
        Me.pnRes.Controls.Add(Me.lblIntervalo)
        Me.pnRes.Controls.Add(Me.txtVZUmin)
        Me.pnRes.Controls.Add(Me.txtVZUMax)
        Me.pnRes.Controls.Add(Me.txtAPT_r)
        Me.pnRes.Controls.Add(Me.Label14)
        Me.pnRes.Controls.Add(Me.Label1)
        Me.pnRes.Controls.Add(Me.Label8)
        Me.pnRes.Controls.Add(Me.Label10)
        Me.pnRes.Controls.Add(Me.lblVS_r)
        Me.pnRes.Controls.Add(Me.txtVS_r)
        Me.pnRes.Controls.Add(Me.lblVZU_r)
        Me.pnRes.Controls.Add(Me.txtVZU_r)
        Me.pnRes.donde = belvovia.controles.orientacion.Derecha
        Me.pnRes.lin = 9
        Me.pnRes.Location = New System.Drawing.Point(6, 7)
        Me.pnRes.Name = "pnRes"
        Me.pnRes.Size = New System.Drawing.Size(765, 200)
        Me.pnRes.TabIndex = 326
        Me.pnRes.tamano = belvovia.controles.tamano.pequenio
        Me.pnRes.titulo = ""
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(383, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 18)
        Me.Label5.TabIndex = 589
        Me.Label5.Tag = "12"
        Me.Label5.Text = "Lwa"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Location = New System.Drawing.Point(469, 122)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 18)
        Me.Label29.TabIndex = 588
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
        Me.Label30.Location = New System.Drawing.Point(132, 139)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 18)
        Me.Label30.TabIndex = 587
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
        Me.lblAtenuacion.Location = New System.Drawing.Point(158, 160)
        Me.lblAtenuacion.Name = "lblAtenuacion"
        Me.lblAtenuacion.Size = New System.Drawing.Size(350, 18)
        Me.lblAtenuacion.TabIndex = 586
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
        Me.Lpa.Location = New System.Drawing.Point(426, 104)
        Me.Lpa.Name = "Lpa"
        Me.Lpa.Size = New System.Drawing.Size(37, 18)
        Me.Lpa.TabIndex = 585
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
        Me.rLWAAb.Location = New System.Drawing.Point(390, 140)
        Me.rLWAAb.Name = "rLWAAb"
        Me.rLWAAb.Size = New System.Drawing.Size(31, 18)
        Me.rLWAAb.TabIndex = 584
        Me.rLWAAb.Text = "0"
        Me.rLWAAb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLWASt
        '
        Me.rLWASt.BackColor = System.Drawing.Color.Transparent
        Me.rLWASt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLWASt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLWASt.ForeColor = System.Drawing.Color.DimGray
        Me.rLWASt.Location = New System.Drawing.Point(390, 123)
        Me.rLWASt.Name = "rLWASt"
        Me.rLWASt.Size = New System.Drawing.Size(31, 18)
        Me.rLWASt.TabIndex = 583
        Me.rLWASt.Text = "0"
        Me.rLWASt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r63Ab
        '
        Me.r63Ab.BackColor = System.Drawing.Color.White
        Me.r63Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63Ab.Location = New System.Drawing.Point(157, 139)
        Me.r63Ab.Name = "r63Ab"
        Me.r63Ab.Size = New System.Drawing.Size(30, 18)
        Me.r63Ab.TabIndex = 577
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
        Me.r125Ab.Location = New System.Drawing.Point(184, 139)
        Me.r125Ab.Name = "r125Ab"
        Me.r125Ab.Size = New System.Drawing.Size(30, 18)
        Me.r125Ab.TabIndex = 575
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
        Me.r250Ab.Location = New System.Drawing.Point(211, 139)
        Me.r250Ab.Name = "r250Ab"
        Me.r250Ab.Size = New System.Drawing.Size(30, 18)
        Me.r250Ab.TabIndex = 576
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
        Me.r500Ab.Location = New System.Drawing.Point(238, 139)
        Me.r500Ab.Name = "r500Ab"
        Me.r500Ab.Size = New System.Drawing.Size(30, 18)
        Me.r500Ab.TabIndex = 578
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
        Me.r1000Ab.Location = New System.Drawing.Point(265, 139)
        Me.r1000Ab.Name = "r1000Ab"
        Me.r1000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r1000Ab.TabIndex = 579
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
        Me.r2000Ab.Location = New System.Drawing.Point(293, 139)
        Me.r2000Ab.Name = "r2000Ab"
        Me.r2000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r2000Ab.TabIndex = 580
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
        Me.r4000Ab.Location = New System.Drawing.Point(320, 139)
        Me.r4000Ab.Name = "r4000Ab"
        Me.r4000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r4000Ab.TabIndex = 581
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
        Me.r8000Ab.Location = New System.Drawing.Point(347, 139)
        Me.r8000Ab.Name = "r8000Ab"
        Me.r8000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r8000Ab.TabIndex = 582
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
        Me.rLPAb.Location = New System.Drawing.Point(426, 139)
        Me.rLPAb.Name = "rLPAb"
        Me.rLPAb.Size = New System.Drawing.Size(37, 18)
        Me.rLPAb.TabIndex = 574
        Me.rLPAb.Text = "0"
        Me.rLPAb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label76.Location = New System.Drawing.Point(132, 122)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(21, 18)
        Me.Label76.TabIndex = 573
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
        Me.Label77.Location = New System.Drawing.Point(184, 105)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(30, 18)
        Me.Label77.TabIndex = 566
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
        Me.Label78.Location = New System.Drawing.Point(238, 105)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(30, 18)
        Me.Label78.TabIndex = 567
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
        Me.Label79.Location = New System.Drawing.Point(211, 105)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(30, 18)
        Me.Label79.TabIndex = 565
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
        Me.Label80.Location = New System.Drawing.Point(347, 105)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(30, 18)
        Me.Label80.TabIndex = 571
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
        Me.Label81.Location = New System.Drawing.Point(320, 105)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(30, 18)
        Me.Label81.TabIndex = 570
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
        Me.Label82.Location = New System.Drawing.Point(293, 105)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(30, 18)
        Me.Label82.TabIndex = 569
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
        Me.Label83.Location = New System.Drawing.Point(265, 105)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(30, 18)
        Me.Label83.TabIndex = 568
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
        Me.Label84.Location = New System.Drawing.Point(157, 105)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(30, 18)
        Me.Label84.TabIndex = 564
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
        Me.Label85.Location = New System.Drawing.Point(132, 105)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(21, 18)
        Me.Label85.TabIndex = 572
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
        Me.r63St.Location = New System.Drawing.Point(157, 122)
        Me.r63St.Name = "r63St"
        Me.r63St.Size = New System.Drawing.Size(30, 18)
        Me.r63St.TabIndex = 558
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
        Me.r125St.Location = New System.Drawing.Point(184, 122)
        Me.r125St.Name = "r125St"
        Me.r125St.Size = New System.Drawing.Size(30, 18)
        Me.r125St.TabIndex = 556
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
        Me.r250St.Location = New System.Drawing.Point(211, 122)
        Me.r250St.Name = "r250St"
        Me.r250St.Size = New System.Drawing.Size(30, 18)
        Me.r250St.TabIndex = 557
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
        Me.r500St.Location = New System.Drawing.Point(238, 122)
        Me.r500St.Name = "r500St"
        Me.r500St.Size = New System.Drawing.Size(30, 18)
        Me.r500St.TabIndex = 559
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
        Me.r1000St.Location = New System.Drawing.Point(265, 122)
        Me.r1000St.Name = "r1000St"
        Me.r1000St.Size = New System.Drawing.Size(30, 18)
        Me.r1000St.TabIndex = 560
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
        Me.r2000St.Location = New System.Drawing.Point(293, 122)
        Me.r2000St.Name = "r2000St"
        Me.r2000St.Size = New System.Drawing.Size(30, 18)
        Me.r2000St.TabIndex = 561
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
        Me.r4000St.Location = New System.Drawing.Point(320, 122)
        Me.r4000St.Name = "r4000St"
        Me.r4000St.Size = New System.Drawing.Size(30, 18)
        Me.r4000St.TabIndex = 562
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
        Me.r8000St.Location = New System.Drawing.Point(347, 122)
        Me.r8000St.Name = "r8000St"
        Me.r8000St.Size = New System.Drawing.Size(30, 18)
        Me.r8000St.TabIndex = 563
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
        Me.rLPSt.Location = New System.Drawing.Point(426, 122)
        Me.rLPSt.Name = "rLPSt"
        Me.rLPSt.Size = New System.Drawing.Size(37, 18)
        Me.rLPSt.TabIndex = 555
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
        Me.Label97.Location = New System.Drawing.Point(68, 139)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(61, 18)
        Me.Label97.TabIndex = 554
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
        Me.Label98.Location = New System.Drawing.Point(75, 122)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(54, 18)
        Me.Label98.TabIndex = 553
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
        Me.Label100.Location = New System.Drawing.Point(469, 139)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(39, 18)
        Me.Label100.TabIndex = 552
        Me.Label100.Tag = "12"
        Me.Label100.Text = "dB(A)"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRS_r
        '
        Me.lblRS_r.BackColor = System.Drawing.Color.Transparent
        Me.lblRS_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRS_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRS_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRS_r.Location = New System.Drawing.Point(71, 27)
        Me.lblRS_r.Name = "lblRS_r"
        Me.lblRS_r.Size = New System.Drawing.Size(57, 15)
        Me.lblRS_r.TabIndex = 550
        Me.lblRS_r.Tag = "12"
        Me.lblRS_r.Text = "RS"
        Me.lblRS_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRS_r
        '
        Me.txtRS_r.BackColor = System.Drawing.Color.Transparent
        Me.txtRS_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtRS_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRS_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtRS_r.Location = New System.Drawing.Point(136, 27)
        Me.txtRS_r.Name = "txtRS_r"
        Me.txtRS_r.Size = New System.Drawing.Size(51, 15)
        Me.txtRS_r.TabIndex = 551
        Me.txtRS_r.Text = "0"
        Me.txtRS_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(482, 44)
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
        Me.Label2.Location = New System.Drawing.Point(482, 25)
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
        Me.lblVZUmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVZUmin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmin.Location = New System.Drawing.Point(368, 25)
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
        Me.lblVZUmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVZUmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmax.Location = New System.Drawing.Point(368, 44)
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
        Me.lblIntervalo.Location = New System.Drawing.Point(354, 7)
        Me.lblIntervalo.Name = "lblIntervalo"
        Me.lblIntervalo.Size = New System.Drawing.Size(230, 14)
        Me.lblIntervalo.TabIndex = 546
        Me.lblIntervalo.Tag = "12"
        Me.lblIntervalo.Text = "Intervalo"
        Me.lblIntervalo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVZUmin
        '
        Me.txtVZUmin.BackColor = System.Drawing.Color.Transparent
        Me.txtVZUmin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVZUmin.Location = New System.Drawing.Point(426, 25)
        Me.txtVZUmin.Name = "txtVZUmin"
        Me.txtVZUmin.Size = New System.Drawing.Size(56, 14)
        Me.txtVZUmin.TabIndex = 543
        Me.txtVZUmin.Tag = ""
        Me.txtVZUmin.Text = "0"
        Me.txtVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZUMax
        '
        Me.txtVZUMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVZUMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVZUMax.Location = New System.Drawing.Point(426, 44)
        Me.txtVZUMax.Name = "txtVZUMax"
        Me.txtVZUMax.Size = New System.Drawing.Size(56, 14)
        Me.txtVZUMax.TabIndex = 542
        Me.txtVZUMax.Tag = ""
        Me.txtVZUMax.Text = "0"
        Me.txtVZUMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPT_r
        '
        Me.txtAPT_r.BackColor = System.Drawing.Color.Transparent
        Me.txtAPT_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPT_r.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtAPT_r.Location = New System.Drawing.Point(136, 72)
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
        Me.Label14.Location = New System.Drawing.Point(71, 73)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 15)
        Me.Label14.TabIndex = 414
        Me.Label14.Tag = "12"
        Me.Label14.Text = "Δpt"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(192, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 15)
        Me.Label1.TabIndex = 411
        Me.Label1.Tag = "12"
        Me.Label1.Text = "Pa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(192, 49)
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
        Me.Label10.Location = New System.Drawing.Point(192, 6)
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
        Me.lblVS_r.Location = New System.Drawing.Point(71, 49)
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
        Me.txtVS_r.Location = New System.Drawing.Point(136, 49)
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
        Me.lblVZU_r.Location = New System.Drawing.Point(71, 6)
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
        Me.txtVZU_r.Location = New System.Drawing.Point(136, 6)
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
        'pnGrid
        '
        Me.pnGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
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
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgSeleccion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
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
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.btnInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsSD, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(439, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(340, 31)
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
        'frmVMPQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(784, 540)
        Me.Name = "frmVMPQ"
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
        Me.grRS.ResumeLayout(False)
        Me.grRS.PerformLayout()
        CType(Me.trbRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDatos.ResumeLayout(False)
        CType(Me.picVMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRes.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
