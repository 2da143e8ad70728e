' Rebuilt layout: the first part(s) of this form's InitializeComponent were missing; this creates
' the controls that the form's code uses and places those that the remaining parts do not place.
Imports System.Windows.Forms
Imports belvovia.controles

Partial Class frmCTT

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.spcGrande = New Windows.Forms.SplitContainer()
        Me.tsMenu = New Windows.Forms.ToolStrip()
        Me.msjTotal = New Windows.Forms.ToolStripLabel()
        Me.btnInfo = New Windows.Forms.ToolStripButton()
        Me.s1 = New Windows.Forms.ToolStripSeparator()
        Me.tsCalculo = New Windows.Forms.ToolStripButton()
        Me.tsReset = New Windows.Forms.ToolStripButton()
        Me.s2 = New Windows.Forms.ToolStripSeparator()
        Me.tsFiltroSi = New Windows.Forms.ToolStripButton()
        Me.msjFiltro = New Windows.Forms.ToolStripLabel()
        Me.s3 = New Windows.Forms.ToolStripSeparator()
        Me.tsConfor = New Windows.Forms.ToolStripButton()
        Me.tsProyecto = New Windows.Forms.ToolStripButton()
        Me.tsFicha = New Windows.Forms.ToolStripButton()
        Me.tsAlmacen = New Windows.Forms.ToolStripButton()
        Me.tsDocumentos = New Windows.Forms.ToolStripButton()
        Me.s4 = New Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New Windows.Forms.ToolStripButton()
        Me.tsFiltroNo = New Windows.Forms.ToolStripButton()
        Me.spnInicio = New Windows.Forms.Panel()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo()
        Me.pnDatos = New belvovia.controles.miPanelTitulo()
        Me.pnVr = New Windows.Forms.Panel()
        Me.lblCalculo = New Windows.Forms.Label()
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.LblCalor01 = New Windows.Forms.Label()
        Me.lblFrio01 = New Windows.Forms.Label()
        Me.Label1 = New Windows.Forms.Label()
        Me.lblCW = New Windows.Forms.Label()
        Me.lblHR = New Windows.Forms.Label()
        Me.Label6 = New Windows.Forms.Label()
        Me.lblTr = New Windows.Forms.Label()
        Me.Label4 = New Windows.Forms.Label()
        Me.lblTSW = New Windows.Forms.Label()
        Me.Label2 = New Windows.Forms.Label()
        Me.lblTEW = New Windows.Forms.Label()
        Me.Label11 = New Windows.Forms.Label()
        Me.lblBateria = New Windows.Forms.Label()
        Me.cmbUso = New belvovia.controles.FlatComboBox()
        Me.lblFamilia = New Windows.Forms.Label()
        Me.cmbFamilia = New belvovia.controles.FlatComboBox()
        Me.picCTT = New PictureBox()
        Me.spnImg = New Windows.Forms.Panel()
        Me.visorHtml = New WebBrowser()
        Me.Botonera = New belvovia.controles.miVector()
        Me.txtVr = New belvovia.controles.mCaja()
        Me.txtCW_C = New belvovia.controles.mCaja()
        Me.txtCW_F = New belvovia.controles.mCaja()
        Me.txtHR_C = New belvovia.controles.mCaja()
        Me.txtHR_F = New belvovia.controles.mCaja()
        Me.txtTR_C = New belvovia.controles.mCaja()
        Me.txtTR_F = New belvovia.controles.mCaja()
        Me.txtTSW_C = New belvovia.controles.mCaja()
        Me.txtTSW_F = New belvovia.controles.mCaja()
        Me.txtTEW_C = New belvovia.controles.mCaja()
        Me.txtTEW_F = New belvovia.controles.mCaja()
        Me.cmbGama = New belvovia.controles.FlatComboBox()
        Me.lblGama = New Windows.Forms.Label()
        Me.spnResultado = New Windows.Forms.Panel()
        Me.pnRes1 = New belvovia.controles.miPanelRayas()
        Me.txtHRr_C = New Windows.Forms.Label()
        Me.lblHRr = New Windows.Forms.Label()
        Me.txtHRr_F = New Windows.Forms.Label()
        Me.Label22 = New Windows.Forms.Label()
        Me.lblCalor03 = New Windows.Forms.Label()
        Me.lblFrio03 = New Windows.Forms.Label()
        Me.txtCWr_C = New Windows.Forms.Label()
        Me.txtTRr_C = New Windows.Forms.Label()
        Me.txtTEWr_C = New Windows.Forms.Label()
        Me.txtTSWr_C = New Windows.Forms.Label()
        Me.lblCWr = New Label()
        Me.lblTRr = New Label()
        Me.lblTEWR = New Label()
        Me.lblVPRr = New Label()
        Me.lblTSWr = New Label()
        Me.lblVRr = New Label()
        Me.txtCWr_F = New Label()
        Me.txtTRr_F = New Label()
        Me.txtTEWr_F = New Label()
        Me.txtTSWr_F = New Label()
        Me.txtVRr = New Label()
        Me.txtVRLSr = New Label()
        Me.Label16 = New Label()
        Me.Label10 = New Label()
        Me.Label19 = New Label()
        Me.Label18 = New Label()
        Me.Label15 = New Label()
        Me.Label12 = New Label()
        Me.pnRes2 = New belvovia.controles.miPanelRayas()
        Me.txtLWAr = New Label()
        Me.lblLWAr = New Label()
        Me.Label9 = New Label()
        Me.lblCalor02 = New Label()
        Me.lblFrio02 = New Label()
        Me.txtTSAr_C = New Label()
        Me.txtHRSr_C = New Label()
        Me.txtAPWr_C = New Label()
        Me.txtQT_C = New Label()
        Me.lblTSAr = New Label()
        Me.lblAPWr = New Label()
        Me.lblQS = New Label()
        Me.lblHRSr = New Label()
        Me.lblQT = New Label()
        Me.txtTSAr_F = New Label()
        Me.txtHRSr_F = New Label()
        Me.txtAPWr_F = New Label()
        Me.Label34 = New Label()
        Me.Label35 = New Label()
        Me.Label36 = New Label()
        Me.Label38 = New Label()
        Me.Label39 = New Label()
        Me.pnOpciones = New belvovia.controles.miPanelTitulo()
        Me.cmbBocasTipo = New belvovia.controles.FlatComboBox()
        Me.dgModels = New belvovia.controles.miDGW()
        Me.txtTPR_C = New belvovia.controles.mCaja()
        Me.lblTpr = New Label()
        Me.txtTPR_F = New belvovia.controles.mCaja()
        Me.Label8 = New Label()
        Me.txtTPRr_C = New Label()
        Me.lblTPRr = New Label()
        Me.txtTPRr_F = New Label()
        Me.Label17 = New Label()
        Me.txtQTP_C = New Label()
        Me.lblQTP = New Label()
        Me.Label26 = New Label()
        Me.pnPrimario = New Panel()
        Me.lblVpr = New Label()
        Me.txtVpr = New belvovia.controles.mCaja()
        Me.lstVpr = New ComboBox()
        Me.txtVPRr = New Label()
        Me.txtVPRLSr = New Label()
        Me.Label13 = New Label()
        Me.Label14 = New Label()
        Me.lblCalor04 = New Label()
        Me.lblFrio04 = New Label()
        Me.txtHRP_C = New belvovia.controles.mCaja()
        Me.lblHRp = New Label()
        Me.txtHRP_F = New belvovia.controles.mCaja()
        Me.Label7 = New Label()
        Me.lblAltitud = New Label()
        Me.txtAltitud = New belvovia.controles.mCaja()
        Me.Label3 = New Label()
        Me.cmbBocasPos = New belvovia.controles.FlatComboBox()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblf = New System.Windows.Forms.Label()
        Me.lblPrimario1 = New System.Windows.Forms.Label()
        Me.lblHabitacion1 = New System.Windows.Forms.Label()
        Me.txtHRPr_C = New System.Windows.Forms.Label()
        Me.lblHRPr = New System.Windows.Forms.Label()
        Me.txtHRPr_F = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.pnPrimarioPar = New System.Windows.Forms.Panel()
        Me.cmbVrVar = New System.Windows.Forms.ComboBox()
        Me.lblVENTRADA = New System.Windows.Forms.Label()
        Me.txtVENTRADA = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblRPM = New System.Windows.Forms.Label()
        Me.txtTPC = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtConsumo = New System.Windows.Forms.Label()
        Me.lblConsumo = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.MiPanelTitulo1 = New belvovia.controles.miPanelTitulo()
        Me.FlatComboBox1 = New belvovia.controles.FlatComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FlatComboBox2 = New belvovia.controles.FlatComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.FlatComboBox3 = New belvovia.controles.FlatComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.FlatComboBox4 = New belvovia.controles.FlatComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.FlatComboBox5 = New belvovia.controles.FlatComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.FlatComboBox6 = New belvovia.controles.FlatComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.FlatComboBox7 = New belvovia.controles.FlatComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.FlatComboBox8 = New belvovia.controles.FlatComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.FlatComboBox9 = New belvovia.controles.FlatComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.FlatComboBox10 = New belvovia.controles.FlatComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.pnPrimarioRes = New System.Windows.Forms.Panel()
        Me.pnRuido = New belvovia.controles.miPanelTitulo()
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
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.picE = New System.Windows.Forms.PictureBox()
        Me.picD = New System.Windows.Forms.PictureBox()
        Me.picJ = New System.Windows.Forms.PictureBox()
        Me.picP = New System.Windows.Forms.PictureBox()
        Me.lblAlto = New System.Windows.Forms.Label()
        Me.cmbDifAbColor = New belvovia.controles.FlatComboBox()
        Me.lblDifAb = New System.Windows.Forms.Label()
        Me.cmbDifAb = New belvovia.controles.FlatComboBox()
        Me.cmbDifZu = New belvovia.controles.FlatComboBox()
        Me.cmbDifZuColor = New belvovia.controles.FlatComboBox()
        Me.lblDifZu = New System.Windows.Forms.Label()
        Me.cmbMontaje = New belvovia.controles.FlatComboBox()
        Me.lblMontaje = New System.Windows.Forms.Label()
        Me.cmbPosicion = New belvovia.controles.FlatComboBox()
        Me.lblPosicion = New System.Windows.Forms.Label()
        Me.cmbControl = New belvovia.controles.FlatComboBox()
        Me.lblControl = New System.Windows.Forms.Label()
        Me.cmbCnxElectrica = New belvovia.controles.FlatComboBox()
        Me.lblCnxElectrica = New System.Windows.Forms.Label()
        Me.cmbFiltro = New belvovia.controles.FlatComboBox()
        Me.lblFiltro = New System.Windows.Forms.Label()
        Me.cmbBandeja = New belvovia.controles.FlatComboBox()
        Me.lblBandeja = New System.Windows.Forms.Label()
        Me.cmbPosCnxW = New belvovia.controles.FlatComboBox()
        Me.lblPosCnxW = New System.Windows.Forms.Label()
        Me.txtQTP_F = New System.Windows.Forms.Label()
        Me.txtQT_F = New System.Windows.Forms.Label()
        Me.txtQS_F = New System.Windows.Forms.Label()
        Me.tsBIM = New System.Windows.Forms.ToolStripButton()
        Me.cmbAltura = New belvovia.controles.FlatComboBox()
        Me.lblPrimario = New System.Windows.Forms.Label()
        Me.pnRegulacion = New System.Windows.Forms.Panel()
        Me.lblRpmU = New System.Windows.Forms.Label()
        Me.pnVmotor = New System.Windows.Forms.Panel()
        Me.btnRpm100u = New System.Windows.Forms.CheckBox()
        Me.btnRpm75u = New System.Windows.Forms.CheckBox()
        Me.btnRpm25u = New System.Windows.Forms.CheckBox()
        Me.btnRpm50u = New System.Windows.Forms.CheckBox()
        Me.lblCnxW = New System.Windows.Forms.Label()
        Me.cmbCnxW = New belvovia.controles.FlatComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtQTT_C = New System.Windows.Forms.Label()
        Me.txtQTT_F = New System.Windows.Forms.Label()
        Me.lblQTT = New System.Windows.Forms.Label()
        Me.txtSpfr = New System.Windows.Forms.Label()
        Me.lblSpfr = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCTT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.spcGrande.Panel1.SuspendLayout()
        Me.spcGrande.Panel2.SuspendLayout()
        Me.spcGrande.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        Me.pnOpciones.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        Me.pnRegulacion.SuspendLayout()
        Me.pnVmotor.SuspendLayout()
        Me.MiPanelTitulo1.SuspendLayout()
        Me.pnVr.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.pnPrimario.SuspendLayout()
        Me.spnResultado.SuspendLayout()
        Me.pnRes1.SuspendLayout()
        Me.pnPrimarioPar.SuspendLayout()
        Me.pnRes2.SuspendLayout()
        Me.pnRuido.SuspendLayout()
        Me.pnPrimarioRes.SuspendLayout()
        Me.spnImg.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.spcGrande.Name = "spcGrande"
        Me.spcGrande.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(989, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(989, 577)
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.Right
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Size = New System.Drawing.Size(980, 290)
        Me.spnInicio.AutoScroll = True
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
        Me.spnResultado.AutoScroll = True
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.dgModels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spnInicio.Controls.Add(Me.picCTT)
        Me.picCTT.Name = "picCTT"
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Location = New System.Drawing.Point(133, 3)
        Me.pnCalculo.Size = New System.Drawing.Size(262, 296)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Location = New System.Drawing.Point(398, 3)
        Me.pnDatos.Size = New System.Drawing.Size(288, 296)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Location = New System.Drawing.Point(689, 3)
        Me.pnOpciones.Size = New System.Drawing.Size(288, 296)
        Me.pnCalculo.Controls.Add(Me.lblFamilia)
        Me.lblFamilia.Name = "lblFamilia"
        Me.pnCalculo.Controls.Add(Me.cmbFamilia)
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.pnCalculo.Controls.Add(Me.lblGama)
        Me.lblGama.Name = "lblGama"
        Me.lblGama.Location = New System.Drawing.Point(29, 31)
        Me.lblGama.Size = New System.Drawing.Size(123, 22)
        Me.lblGama.Text = "Gama"
        Me.pnCalculo.Controls.Add(Me.cmbGama)
        Me.cmbGama.Name = "cmbGama"
        Me.cmbGama.Location = New System.Drawing.Point(152, 31)
        Me.cmbGama.Size = New System.Drawing.Size(89, 22)
        Me.pnCalculo.Controls.Add(Me.lblAlto)
        Me.lblAlto.Name = "lblAlto"
        Me.lblAlto.Location = New System.Drawing.Point(29, 54)
        Me.lblAlto.Size = New System.Drawing.Size(123, 22)
        Me.lblAlto.Text = "Alto"
        Me.pnCalculo.Controls.Add(Me.cmbAltura)
        Me.cmbAltura.Name = "cmbAltura"
        Me.cmbAltura.Location = New System.Drawing.Point(152, 54)
        Me.cmbAltura.Size = New System.Drawing.Size(89, 22)
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Location = New System.Drawing.Point(29, 76)
        Me.lblCalculo.Size = New System.Drawing.Size(93, 22)
        Me.lblCalculo.Text = "Calculo"
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Location = New System.Drawing.Point(122, 76)
        Me.cmbCalculo.Size = New System.Drawing.Size(119, 22)
        Me.pnCalculo.Controls.Add(Me.lblBateria)
        Me.lblBateria.Name = "lblBateria"
        Me.lblBateria.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.pnCalculo.Controls.Add(Me.cmbUso)
        Me.cmbUso.Name = "cmbUso"
        Me.pnCalculo.Controls.Add(Me.lblPrimario)
        Me.lblPrimario.Name = "lblPrimario"
        Me.lblPrimario.Location = New System.Drawing.Point(39, 161)
        Me.lblPrimario.Size = New System.Drawing.Size(203, 20)
        Me.lblPrimario.Text = "Primario"
        Me.pnCalculo.Controls.Add(Me.cmbBocasPos)
        Me.cmbBocasPos.Name = "cmbBocasPos"
        Me.pnCalculo.Controls.Add(Me.cmbBocasTipo)
        Me.cmbBocasTipo.Name = "cmbBocasTipo"
        Me.pnCalculo.Controls.Add(Me.pnVr)
        Me.pnVr.Name = "pnVr"
        Me.pnVr.Location = New System.Drawing.Point(35, 208)
        Me.pnVr.Size = New System.Drawing.Size(210, 26)
        Me.pnVr.Controls.Add(Me.txtVr)
        Me.txtVr.Name = "txtVr"
        Me.txtVr.Location = New System.Drawing.Point(4, 2)
        Me.txtVr.Size = New System.Drawing.Size(100, 21)
        Me.pnVr.Controls.Add(Me.cmbVrVar)
        Me.cmbVrVar.Name = "cmbVrVar"
        Me.cmbVrVar.Location = New System.Drawing.Point(106, 2)
        Me.cmbVrVar.Size = New System.Drawing.Size(100, 21)
        Me.pnCalculo.Controls.Add(Me.pnRegulacion)
        Me.pnRegulacion.Name = "pnRegulacion"
        Me.pnRegulacion.Location = New System.Drawing.Point(31, 236)
        Me.pnRegulacion.Size = New System.Drawing.Size(230, 48)
        Me.pnRegulacion.Controls.Add(Me.lblRpmU)
        Me.lblRpmU.Name = "lblRpmU"
        Me.lblRpmU.Location = New System.Drawing.Point(8, 2)
        Me.lblRpmU.Size = New System.Drawing.Size(200, 18)
        Me.lblRpmU.Text = "RpmU"
        Me.pnRegulacion.Controls.Add(Me.pnVmotor)
        Me.pnVmotor.Name = "pnVmotor"
        Me.pnVmotor.Location = New System.Drawing.Point(0, 22)
        Me.pnVmotor.Size = New System.Drawing.Size(230, 22)
        Me.pnVmotor.Controls.Add(Me.btnRpm25u)
        Me.btnRpm25u.Name = "btnRpm25u"
        Me.btnRpm25u.Location = New System.Drawing.Point(6, 2)
        Me.btnRpm25u.Size = New System.Drawing.Size(54, 18)
        Me.btnRpm25u.Text = "25 %"
        Me.pnVmotor.Controls.Add(Me.btnRpm50u)
        Me.btnRpm50u.Name = "btnRpm50u"
        Me.btnRpm50u.Location = New System.Drawing.Point(60, 2)
        Me.btnRpm50u.Size = New System.Drawing.Size(54, 18)
        Me.btnRpm50u.Text = "50 %"
        Me.pnVmotor.Controls.Add(Me.btnRpm75u)
        Me.btnRpm75u.Name = "btnRpm75u"
        Me.btnRpm75u.Location = New System.Drawing.Point(114, 2)
        Me.btnRpm75u.Size = New System.Drawing.Size(54, 18)
        Me.btnRpm75u.Text = "75 %"
        Me.pnVmotor.Controls.Add(Me.btnRpm100u)
        Me.btnRpm100u.Name = "btnRpm100u"
        Me.btnRpm100u.Location = New System.Drawing.Point(168, 2)
        Me.btnRpm100u.Size = New System.Drawing.Size(62, 18)
        Me.btnRpm100u.Text = "100 %"
        Me.pnDatos.Controls.Add(Me.lblFrio01)
        Me.lblFrio01.Name = "lblFrio01"
        Me.lblFrio01.Location = New System.Drawing.Point(118, 6)
        Me.lblFrio01.Size = New System.Drawing.Size(56, 16)
        Me.lblFrio01.Text = "Frio01"
        Me.pnDatos.Controls.Add(Me.LblCalor01)
        Me.LblCalor01.Name = "LblCalor01"
        Me.LblCalor01.Location = New System.Drawing.Point(176, 6)
        Me.LblCalor01.Size = New System.Drawing.Size(56, 16)
        Me.LblCalor01.Text = "Calor01"
        Me.pnDatos.Controls.Add(Me.lblTEW)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Location = New System.Drawing.Point(6, 28)
        Me.lblTEW.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtTEW_F)
        Me.txtTEW_F.Name = "txtTEW_F"
        Me.txtTEW_F.Location = New System.Drawing.Point(118, 26)
        Me.txtTEW_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtTEW_C)
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Location = New System.Drawing.Point(176, 26)
        Me.txtTEW_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label11)
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(234, 28)
        Me.Label11.Size = New System.Drawing.Size(40, 18)
        Me.Label11.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblTSW)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Location = New System.Drawing.Point(6, 50)
        Me.lblTSW.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtTSW_F)
        Me.txtTSW_F.Name = "txtTSW_F"
        Me.txtTSW_F.Location = New System.Drawing.Point(118, 48)
        Me.txtTSW_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtTSW_C)
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Location = New System.Drawing.Point(176, 48)
        Me.txtTSW_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label2)
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(234, 50)
        Me.Label2.Size = New System.Drawing.Size(40, 18)
        Me.Label2.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblCW)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Location = New System.Drawing.Point(6, 72)
        Me.lblCW.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtCW_F)
        Me.txtCW_F.Name = "txtCW_F"
        Me.txtCW_F.Location = New System.Drawing.Point(118, 70)
        Me.txtCW_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtCW_C)
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Location = New System.Drawing.Point(176, 70)
        Me.txtCW_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label1)
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(234, 72)
        Me.Label1.Size = New System.Drawing.Size(40, 18)
        Me.Label1.Text = "l/h"
        Me.pnDatos.Controls.Add(Me.lblTr)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Location = New System.Drawing.Point(6, 94)
        Me.lblTr.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtTR_F)
        Me.txtTR_F.Name = "txtTR_F"
        Me.txtTR_F.Location = New System.Drawing.Point(118, 92)
        Me.txtTR_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtTR_C)
        Me.txtTR_C.Name = "txtTR_C"
        Me.txtTR_C.Location = New System.Drawing.Point(176, 92)
        Me.txtTR_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label4)
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(234, 94)
        Me.Label4.Size = New System.Drawing.Size(40, 18)
        Me.Label4.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblHR)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Location = New System.Drawing.Point(6, 116)
        Me.lblHR.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtHR_F)
        Me.txtHR_F.Name = "txtHR_F"
        Me.txtHR_F.Location = New System.Drawing.Point(118, 114)
        Me.txtHR_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtHR_C)
        Me.txtHR_C.Name = "txtHR_C"
        Me.txtHR_C.Location = New System.Drawing.Point(176, 114)
        Me.txtHR_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label6)
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(234, 116)
        Me.Label6.Size = New System.Drawing.Size(40, 18)
        Me.Label6.Text = "%"
        Me.pnDatos.Controls.Add(Me.pnPrimario)
        Me.pnPrimario.Name = "pnPrimario"
        Me.pnPrimario.Location = New System.Drawing.Point(0, 136)
        Me.pnPrimario.Size = New System.Drawing.Size(286, 92)
        Me.pnPrimario.Controls.Add(Me.lblFrio04)
        Me.lblFrio04.Name = "lblFrio04"
        Me.lblFrio04.Location = New System.Drawing.Point(118, 4)
        Me.lblFrio04.Size = New System.Drawing.Size(56, 16)
        Me.lblFrio04.Text = "Frio04"
        Me.pnPrimario.Controls.Add(Me.lblCalor04)
        Me.lblCalor04.Name = "lblCalor04"
        Me.lblCalor04.Location = New System.Drawing.Point(176, 4)
        Me.lblCalor04.Size = New System.Drawing.Size(56, 16)
        Me.lblCalor04.Text = "Calor04"
        Me.pnPrimario.Controls.Add(Me.lblVpr)
        Me.lblVpr.Name = "lblVpr"
        Me.lblVpr.Location = New System.Drawing.Point(6, 24)
        Me.lblVpr.Size = New System.Drawing.Size(110, 18)
        Me.lblVpr.Text = "Vpr"
        Me.pnPrimario.Controls.Add(Me.txtVpr)
        Me.txtVpr.Name = "txtVpr"
        Me.txtVpr.Location = New System.Drawing.Point(118, 22)
        Me.txtVpr.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.lstVpr)
        Me.lstVpr.Name = "lstVpr"
        Me.lstVpr.Location = New System.Drawing.Point(176, 22)
        Me.lstVpr.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.lblTpr)
        Me.lblTpr.Name = "lblTpr"
        Me.lblTpr.Location = New System.Drawing.Point(6, 46)
        Me.lblTpr.Size = New System.Drawing.Size(110, 18)
        Me.lblTpr.Text = "Tpr"
        Me.pnPrimario.Controls.Add(Me.txtTPR_F)
        Me.txtTPR_F.Name = "txtTPR_F"
        Me.txtTPR_F.Location = New System.Drawing.Point(118, 44)
        Me.txtTPR_F.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.txtTPR_C)
        Me.txtTPR_C.Name = "txtTPR_C"
        Me.txtTPR_C.Location = New System.Drawing.Point(176, 44)
        Me.txtTPR_C.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.Label8)
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(236, 46)
        Me.Label8.Size = New System.Drawing.Size(40, 18)
        Me.Label8.Text = "ºC"
        Me.pnPrimario.Controls.Add(Me.lblHRp)
        Me.lblHRp.Name = "lblHRp"
        Me.lblHRp.Location = New System.Drawing.Point(6, 68)
        Me.lblHRp.Size = New System.Drawing.Size(110, 18)
        Me.lblHRp.Text = "HRp"
        Me.pnPrimario.Controls.Add(Me.txtHRP_F)
        Me.txtHRP_F.Name = "txtHRP_F"
        Me.txtHRP_F.Location = New System.Drawing.Point(118, 66)
        Me.txtHRP_F.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.txtHRP_C)
        Me.txtHRP_C.Name = "txtHRP_C"
        Me.txtHRP_C.Location = New System.Drawing.Point(176, 66)
        Me.txtHRP_C.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.Label7)
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(236, 68)
        Me.Label7.Size = New System.Drawing.Size(40, 18)
        Me.Label7.Text = "%"
        Me.pnDatos.Controls.Add(Me.lblAltitud)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Location = New System.Drawing.Point(6, 234)
        Me.lblAltitud.Size = New System.Drawing.Size(110, 18)
        Me.lblAltitud.Text = "Altitud"
        Me.pnDatos.Controls.Add(Me.txtAltitud)
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Location = New System.Drawing.Point(118, 232)
        Me.txtAltitud.Size = New System.Drawing.Size(114, 21)
        Me.pnDatos.Controls.Add(Me.Label3)
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(236, 234)
        Me.Label3.Size = New System.Drawing.Size(40, 18)
        Me.Label3.Text = "m"
        Me.pnOpciones.Controls.Add(Me.lblDifZu)
        Me.lblDifZu.Name = "lblDifZu"
        Me.lblDifZu.Location = New System.Drawing.Point(6, 8)
        Me.lblDifZu.Size = New System.Drawing.Size(124, 18)
        Me.lblDifZu.Text = "DifZu"
        Me.pnOpciones.Controls.Add(Me.cmbDifZu)
        Me.cmbDifZu.Name = "cmbDifZu"
        Me.cmbDifZu.Location = New System.Drawing.Point(132, 6)
        Me.cmbDifZu.Size = New System.Drawing.Size(75, 22)
        Me.pnOpciones.Controls.Add(Me.cmbDifZuColor)
        Me.cmbDifZuColor.Name = "cmbDifZuColor"
        Me.cmbDifZuColor.Location = New System.Drawing.Point(209, 6)
        Me.cmbDifZuColor.Size = New System.Drawing.Size(75, 22)
        Me.pnOpciones.Controls.Add(Me.lblDifAb)
        Me.lblDifAb.Name = "lblDifAb"
        Me.lblDifAb.Location = New System.Drawing.Point(6, 30)
        Me.lblDifAb.Size = New System.Drawing.Size(124, 18)
        Me.lblDifAb.Text = "DifAb"
        Me.pnOpciones.Controls.Add(Me.cmbDifAb)
        Me.cmbDifAb.Name = "cmbDifAb"
        Me.cmbDifAb.Location = New System.Drawing.Point(132, 28)
        Me.cmbDifAb.Size = New System.Drawing.Size(75, 22)
        Me.pnOpciones.Controls.Add(Me.cmbDifAbColor)
        Me.cmbDifAbColor.Name = "cmbDifAbColor"
        Me.cmbDifAbColor.Location = New System.Drawing.Point(209, 28)
        Me.cmbDifAbColor.Size = New System.Drawing.Size(75, 22)
        Me.pnOpciones.Controls.Add(Me.lblMontaje)
        Me.lblMontaje.Name = "lblMontaje"
        Me.lblMontaje.Location = New System.Drawing.Point(6, 52)
        Me.lblMontaje.Size = New System.Drawing.Size(124, 18)
        Me.lblMontaje.Text = "Montaje"
        Me.pnOpciones.Controls.Add(Me.cmbMontaje)
        Me.cmbMontaje.Name = "cmbMontaje"
        Me.cmbMontaje.Location = New System.Drawing.Point(132, 50)
        Me.cmbMontaje.Size = New System.Drawing.Size(152, 22)
        Me.pnOpciones.Controls.Add(Me.lblPosicion)
        Me.lblPosicion.Name = "lblPosicion"
        Me.lblPosicion.Location = New System.Drawing.Point(6, 74)
        Me.lblPosicion.Size = New System.Drawing.Size(124, 18)
        Me.lblPosicion.Text = "Posicion"
        Me.pnOpciones.Controls.Add(Me.cmbPosicion)
        Me.cmbPosicion.Name = "cmbPosicion"
        Me.cmbPosicion.Location = New System.Drawing.Point(132, 72)
        Me.cmbPosicion.Size = New System.Drawing.Size(152, 22)
        Me.pnOpciones.Controls.Add(Me.lblControl)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Location = New System.Drawing.Point(6, 96)
        Me.lblControl.Size = New System.Drawing.Size(124, 18)
        Me.lblControl.Text = "Control"
        Me.pnOpciones.Controls.Add(Me.cmbControl)
        Me.cmbControl.Name = "cmbControl"
        Me.cmbControl.Location = New System.Drawing.Point(132, 94)
        Me.cmbControl.Size = New System.Drawing.Size(152, 22)
        Me.pnOpciones.Controls.Add(Me.lblCnxElectrica)
        Me.lblCnxElectrica.Name = "lblCnxElectrica"
        Me.lblCnxElectrica.Location = New System.Drawing.Point(6, 118)
        Me.lblCnxElectrica.Size = New System.Drawing.Size(124, 18)
        Me.lblCnxElectrica.Text = "CnxElectrica"
        Me.pnOpciones.Controls.Add(Me.cmbCnxElectrica)
        Me.cmbCnxElectrica.Name = "cmbCnxElectrica"
        Me.cmbCnxElectrica.Location = New System.Drawing.Point(132, 116)
        Me.cmbCnxElectrica.Size = New System.Drawing.Size(152, 22)
        Me.pnOpciones.Controls.Add(Me.lblFiltro)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Location = New System.Drawing.Point(6, 140)
        Me.lblFiltro.Size = New System.Drawing.Size(124, 18)
        Me.lblFiltro.Text = "Filtro"
        Me.pnOpciones.Controls.Add(Me.cmbFiltro)
        Me.cmbFiltro.Name = "cmbFiltro"
        Me.cmbFiltro.Location = New System.Drawing.Point(132, 138)
        Me.cmbFiltro.Size = New System.Drawing.Size(152, 22)
        Me.pnOpciones.Controls.Add(Me.lblBandeja)
        Me.lblBandeja.Name = "lblBandeja"
        Me.lblBandeja.Location = New System.Drawing.Point(6, 162)
        Me.lblBandeja.Size = New System.Drawing.Size(124, 18)
        Me.lblBandeja.Text = "Bandeja"
        Me.pnOpciones.Controls.Add(Me.cmbBandeja)
        Me.cmbBandeja.Name = "cmbBandeja"
        Me.cmbBandeja.Location = New System.Drawing.Point(132, 160)
        Me.cmbBandeja.Size = New System.Drawing.Size(152, 22)
        Me.pnOpciones.Controls.Add(Me.lblPosCnxW)
        Me.lblPosCnxW.Name = "lblPosCnxW"
        Me.lblPosCnxW.Location = New System.Drawing.Point(6, 184)
        Me.lblPosCnxW.Size = New System.Drawing.Size(124, 18)
        Me.lblPosCnxW.Text = "PosCnxW"
        Me.pnOpciones.Controls.Add(Me.cmbPosCnxW)
        Me.cmbPosCnxW.Name = "cmbPosCnxW"
        Me.cmbPosCnxW.Location = New System.Drawing.Point(132, 182)
        Me.cmbPosCnxW.Size = New System.Drawing.Size(152, 22)
        Me.pnOpciones.Controls.Add(Me.lblCnxW)
        Me.lblCnxW.Name = "lblCnxW"
        Me.lblCnxW.Location = New System.Drawing.Point(6, 206)
        Me.lblCnxW.Size = New System.Drawing.Size(124, 18)
        Me.lblCnxW.Text = "CnxW"
        Me.pnOpciones.Controls.Add(Me.cmbCnxW)
        Me.cmbCnxW.Name = "cmbCnxW"
        Me.cmbCnxW.Location = New System.Drawing.Point(132, 204)
        Me.cmbCnxW.Size = New System.Drawing.Size(152, 22)
        Me.pnOpciones.Controls.Add(Me.picE)
        Me.picE.Name = "picE"
        Me.picE.Location = New System.Drawing.Point(6, 232)
        Me.picE.Size = New System.Drawing.Size(66, 60)
        Me.pnOpciones.Controls.Add(Me.picD)
        Me.picD.Name = "picD"
        Me.picD.Location = New System.Drawing.Point(76, 232)
        Me.picD.Size = New System.Drawing.Size(66, 60)
        Me.pnOpciones.Controls.Add(Me.picJ)
        Me.picJ.Name = "picJ"
        Me.picJ.Location = New System.Drawing.Point(146, 232)
        Me.picJ.Size = New System.Drawing.Size(66, 60)
        Me.pnOpciones.Controls.Add(Me.picP)
        Me.picP.Name = "picP"
        Me.picP.Location = New System.Drawing.Point(216, 232)
        Me.picP.Size = New System.Drawing.Size(66, 60)
        ' The values that the form's code reads before it sets them: the boxes' numbers (iniValues,
        ' limits), the unit lists, the panel tags (button bar) and the split of the screen.
        Me.spcGrande.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.spcGrande.IsSplitterFixed = True
        Me.spcGrande.Size = New System.Drawing.Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spnInicio.Tag = "Datos Iniciales"
        Me.lstVpr.Items.AddRange(New Object() {"m³/h", "l/s"})
        Me.txtVr.Text = "0"
        Me.txtCW_C.Text = "0"
        Me.txtCW_F.Text = "0"
        Me.txtHR_C.Text = "0"
        Me.txtHR_F.Text = "0"
        Me.txtTR_C.Text = "0"
        Me.txtTR_F.Text = "0"
        Me.txtTSW_C.Text = "0"
        Me.txtTSW_F.Text = "0"
        Me.txtTEW_C.Text = "0"
        Me.txtTEW_F.Text = "0"
        Me.txtTPR_C.Text = "0"
        Me.txtTPR_F.Text = "0"
        Me.txtVpr.Text = "0"
        Me.txtHRP_C.Text = "0"
        Me.txtHRP_F.Text = "0"
        Me.txtAltitud.Text = "0"
        ' Numeric boxes: numbers only (their limits are checked), decimals where the code writes them.
        Me.txtVr.conTexto = False
        Me.txtVr.conDecimal = True
        Me.txtCW_C.conTexto = False
        Me.txtCW_C.conDecimal = True
        Me.txtCW_F.conTexto = False
        Me.txtCW_F.conDecimal = True
        Me.txtHR_C.conTexto = False
        Me.txtHR_C.conDecimal = True
        Me.txtHR_F.conTexto = False
        Me.txtHR_F.conDecimal = True
        Me.txtTR_C.conTexto = False
        Me.txtTR_C.conDecimal = True
        Me.txtTR_F.conTexto = False
        Me.txtTR_F.conDecimal = True
        Me.txtTSW_C.conTexto = False
        Me.txtTSW_C.conDecimal = True
        Me.txtTSW_F.conTexto = False
        Me.txtTSW_F.conDecimal = True
        Me.txtTEW_C.conTexto = False
        Me.txtTEW_C.conDecimal = True
        Me.txtTEW_F.conTexto = False
        Me.txtTEW_F.conDecimal = True
        Me.txtTPR_C.conTexto = False
        Me.txtTPR_C.conDecimal = True
        Me.txtTPR_F.conTexto = False
        Me.txtTPR_F.conDecimal = True
        Me.txtVpr.conTexto = False
        Me.txtVpr.conDecimal = True
        Me.txtHRP_C.conTexto = False
        Me.txtHRP_C.conDecimal = True
        Me.txtHRP_F.conTexto = False
        Me.txtHRP_F.conDecimal = True
        Me.txtAltitud.conTexto = False
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub

End Class
