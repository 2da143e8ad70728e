' Rebuilt layout: the first part(s) of this form's InitializeComponent were missing; this creates
' the controls that the form's code uses and places those that the remaining parts do not place.
Imports System.Windows.Forms
Imports belvovia.controles

Partial Class frmCNVA

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.spcGrande = New SplitContainer()
        Me.tsMenu = New ToolStrip()
        Me.msjTotal = New ToolStripLabel()
        Me.btnInfo = New ToolStripButton()
        Me.s1 = New ToolStripSeparator()
        Me.tsCalculo = New ToolStripButton()
        Me.tsReset = New ToolStripButton()
        Me.s2 = New ToolStripSeparator()
        Me.tsFiltroSi = New ToolStripButton()
        Me.msjFiltro = New ToolStripLabel()
        Me.s3 = New ToolStripSeparator()
        Me.tsConfor = New ToolStripButton()
        Me.tsProyecto = New ToolStripButton()
        Me.tsFicha = New ToolStripButton()
        Me.tsAlmacen = New ToolStripButton()
        Me.tsDocumentos = New ToolStripButton()
        Me.s4 = New ToolStripSeparator()
        Me.tsSalir = New ToolStripButton()
        Me.tsFiltroNo = New ToolStripButton()
        Me.tsPB = New ToolStripProgressBar()
        Me.spnInicio = New Panel()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo()
        Me.pnDatos = New belvovia.controles.miPanelTitulo()
        Me.pnVr = New Panel()
        Me.lblCalculo = New Label()
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.LblCalor01 = New Label()
        Me.lblFrio01 = New Label()
        Me.Label1 = New Label()
        Me.lblCW = New Label()
        Me.lblHR = New Label()
        Me.Label6 = New Label()
        Me.lblTr = New Label()
        Me.Label4 = New Label()
        Me.lblTSW = New Label()
        Me.Label2 = New Label()
        Me.lblTEW = New Label()
        Me.Label11 = New Label()
        Me.lblBateria = New Label()
        Me.pnTubos = New Panel()
        Me.btnT2 = New RadioButton()
        Me.btnT4 = New RadioButton()
        Me.lblTubos = New Label()
        Me.lblUso = New Label()
        Me.cmbUso = New belvovia.controles.FlatComboBox()
        Me.lblH = New Label()
        Me.cmbH = New belvovia.controles.FlatComboBox()
        Me.picDibu = New PictureBox()
        Me.picCNV = New PictureBox()
        Me.spnImg = New Panel()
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
        Me.cmbNL = New belvovia.controles.FlatComboBox()
        Me.lblNL = New Label()
        Me.spnResultado = New Panel()
        Me.pnRes1 = New belvovia.controles.miPanelRayas()
        Me.txtHRr_C = New System.Windows.Forms.Label()
        Me.lblHRr = New System.Windows.Forms.Label()
        Me.txtHRr_F = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblCalor03 = New System.Windows.Forms.Label()
        Me.lblFrio03 = New System.Windows.Forms.Label()
        Me.txtCWr_C = New System.Windows.Forms.Label()
        Me.txtTRr_C = New System.Windows.Forms.Label()
        Me.txtTEWr_C = New System.Windows.Forms.Label()
        Me.txtTSWr_C = New System.Windows.Forms.Label()
        Me.lblCWr = New System.Windows.Forms.Label()
        Me.lblTRr = New System.Windows.Forms.Label()
        Me.lblTEWR = New System.Windows.Forms.Label()
        Me.lblVPRr = New System.Windows.Forms.Label()
        Me.lblTSWr = New System.Windows.Forms.Label()
        Me.lblVRr = New System.Windows.Forms.Label()
        Me.txtCWr_F = New System.Windows.Forms.Label()
        Me.txtTRr_F = New System.Windows.Forms.Label()
        Me.txtTEWr_F = New System.Windows.Forms.Label()
        Me.txtTSWr_F = New System.Windows.Forms.Label()
        Me.txtVRr = New System.Windows.Forms.Label()
        Me.txtVRLSr = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnRes2 = New belvovia.controles.miPanelRayas()
        Me.txtLWAr = New System.Windows.Forms.Label()
        Me.lblLWAr = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCalor02 = New System.Windows.Forms.Label()
        Me.lblFrio02 = New System.Windows.Forms.Label()
        Me.txtTSAr_C = New System.Windows.Forms.Label()
        Me.txtHRSr_C = New System.Windows.Forms.Label()
        Me.txtAPWr_C = New System.Windows.Forms.Label()
        Me.txtQT_C = New System.Windows.Forms.Label()
        Me.txtQS_C = New System.Windows.Forms.Label()
        Me.lblTSAr = New System.Windows.Forms.Label()
        Me.lblAPWr = New System.Windows.Forms.Label()
        Me.lblQS = New System.Windows.Forms.Label()
        Me.lblHRSr = New System.Windows.Forms.Label()
        Me.lblQT = New System.Windows.Forms.Label()
        Me.txtTSAr_F = New System.Windows.Forms.Label()
        Me.txtHRSr_F = New System.Windows.Forms.Label()
        Me.txtAPWr_F = New System.Windows.Forms.Label()
        Me.txtQT_F = New System.Windows.Forms.Label()
        Me.txtQS_F = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.pnOpciones = New belvovia.controles.miPanelTitulo()
        Me.cmbTapa = New belvovia.controles.FlatComboBox()
        Me.lblTapa = New System.Windows.Forms.Label()
        Me.cmbBocasDia = New belvovia.controles.FlatComboBox()
        Me.cmbPosCnxW = New belvovia.controles.FlatComboBox()
        Me.lblPosCnxW = New System.Windows.Forms.Label()
        Me.cmbCnxW = New belvovia.controles.FlatComboBox()
        Me.lblCnxW = New System.Windows.Forms.Label()
        Me.cmbControl = New belvovia.controles.FlatComboBox()
        Me.lblControl = New System.Windows.Forms.Label()
        Me.cmbPatas = New belvovia.controles.FlatComboBox()
        Me.lblPatas = New System.Windows.Forms.Label()
        Me.cmbRejSop = New belvovia.controles.FlatComboBox()
        Me.lblRejSop = New System.Windows.Forms.Label()
        Me.cmbRej = New belvovia.controles.FlatComboBox()
        Me.lblRej = New System.Windows.Forms.Label()
        Me.pnRegulacion = New System.Windows.Forms.Panel()
        Me.lblRpmU = New System.Windows.Forms.Label()
        Me.pnVmotor = New System.Windows.Forms.Panel()
        Me.btnRpm100u = New System.Windows.Forms.CheckBox()
        Me.btnRpm75u = New System.Windows.Forms.CheckBox()
        Me.btnRpm25u = New CheckBox()
        Me.btnRpm50u = New CheckBox()
        Me.lblVr = New Label()
        Me.dgModels = New belvovia.controles.miDGW()
        Me.cmbBomba = New belvovia.controles.FlatComboBox()
        Me.lblBomba = New Label()
        Me.cmbRemate = New belvovia.controles.FlatComboBox()
        Me.lblRemate = New Label()
        Me.cmbAisla = New belvovia.controles.FlatComboBox()
        Me.lblAisla = New Label()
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
        Me.txtQTP_F = New Label()
        Me.Label26 = New Label()
        Me.pnPrimario = New Panel()
        Me.lblVpr = New Label()
        Me.txtVpr = New belvovia.controles.mCaja()
        Me.lstVpr = New ListBox()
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
        Me.cmbBocas = New belvovia.controles.FlatComboBox()
        Me.lblC = New Label()
        Me.lblf = New Label()
        Me.lblPrimario1 = New Label()
        Me.lblHabitacion1 = New Label()
        Me.txtHRPr_C = New Label()
        Me.lblHRPr = New Label()
        Me.txtHRPr_F = New Label()
        Me.Label42 = New Label()
        Me.pnPrimarioPar = New Panel()
        Me.btnCarcasa = New Button()
        Me.cmbVrVar = New ComboBox()
        Me.lblVENTRADA = New Label()
        Me.txtVENTRADA = New Label()
        Me.Label25 = New Label()
        Me.lblRPM = New Label()
        Me.txtTPC = New Label()
        Me.Label21 = New Label()
        Me.txtConsumo = New Label()
        Me.lblConsumo = New Label()
        Me.Label30 = New Label()
        Me.MiPanelTitulo1 = New belvovia.controles.miPanelTitulo()
        Me.FlatComboBox1 = New belvovia.controles.FlatComboBox()
        Me.Label5 = New Label()
        Me.FlatComboBox2 = New belvovia.controles.FlatComboBox()
        Me.Label20 = New Label()
        Me.FlatComboBox3 = New belvovia.controles.FlatComboBox()
        Me.Label23 = New Label()
        Me.FlatComboBox4 = New belvovia.controles.FlatComboBox()
        Me.Label24 = New Label()
        Me.FlatComboBox5 = New belvovia.controles.FlatComboBox()
        Me.Label28 = New Label()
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
        Me.pnCarcasa = New belvovia.controles.miPanelTitulo()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.cmbCarcasa = New belvovia.controles.FlatComboBox()
        Me.lblCarcasa = New System.Windows.Forms.Label()
        Me.lblLG = New System.Windows.Forms.Label()
        Me.lblLG_u = New System.Windows.Forms.Label()
        Me.txtLG = New belvovia.controles.mCaja()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtQTT_C = New System.Windows.Forms.Label()
        Me.txtQTT_F = New System.Windows.Forms.Label()
        Me.lblQTT = New System.Windows.Forms.Label()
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
        Me.tsBIM = New System.Windows.Forms.ToolStripButton()
        Me.cmbValW = New belvovia.controles.FlatComboBox()
        Me.lblRegW = New System.Windows.Forms.Label()
        Me.cmbActW = New belvovia.controles.FlatComboBox()
        Me.lblPrimario = New System.Windows.Forms.Label()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.txtSpfr = New System.Windows.Forms.Label()
        Me.lblSpfr = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCNV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.spcGrande.Panel1.SuspendLayout()
        Me.spcGrande.Panel2.SuspendLayout()
        Me.spcGrande.SuspendLayout()
        Me.spnInicio.SuspendLayout()
        Me.pnCarcasa.SuspendLayout()
        Me.pnOpciones.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        Me.MiPanelTitulo1.SuspendLayout()
        Me.pnVr.SuspendLayout()
        Me.pnRegulacion.SuspendLayout()
        Me.pnVmotor.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.pnPrimario.SuspendLayout()
        Me.pnTubos.SuspendLayout()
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
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Location = New System.Drawing.Point(4, 22)
        Me.spnResultado.Size = New System.Drawing.Size(980, 290)
        Me.spnResultado.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Location = New System.Drawing.Point(206, 3)
        Me.pnCalculo.Size = New System.Drawing.Size(250, 282)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Location = New System.Drawing.Point(459, 3)
        Me.pnDatos.Size = New System.Drawing.Size(300, 282)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Location = New System.Drawing.Point(762, 3)
        Me.pnOpciones.Size = New System.Drawing.Size(215, 282)
        Me.spnInicio.Controls.Add(Me.picDibu)
        Me.picDibu.Name = "picDibu"
        Me.picDibu.Location = New System.Drawing.Point(3, 145)
        Me.picDibu.Size = New System.Drawing.Size(200, 140)
        Me.spnInicio.Controls.Add(Me.picCNV)
        Me.picCNV.Name = "picCNV"
        Me.picCNV.Location = New System.Drawing.Point(3, 3)
        Me.picCNV.Size = New System.Drawing.Size(200, 140)
        Me.spnInicio.Controls.Add(Me.pnCarcasa)
        Me.pnCarcasa.Name = "pnCarcasa"
        Me.pnCarcasa.Location = New System.Drawing.Point(300, 80)
        Me.pnCarcasa.Size = New System.Drawing.Size(382, 117)
        Me.spnInicio.Controls.Add(Me.MiPanelTitulo1)
        Me.MiPanelTitulo1.Name = "MiPanelTitulo1"
        Me.MiPanelTitulo1.Location = New System.Drawing.Point(4, 4)
        Me.MiPanelTitulo1.Size = New System.Drawing.Size(262, 102)
        Me.pnCalculo.Controls.Add(Me.lblModelo)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Location = New System.Drawing.Point(8, 6)
        Me.lblModelo.Size = New System.Drawing.Size(110, 18)
        Me.lblModelo.Text = "Modelo"
        Me.pnCalculo.Controls.Add(Me.cmbModelo)
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Location = New System.Drawing.Point(120, 4)
        Me.cmbModelo.Size = New System.Drawing.Size(122, 22)
        Me.pnCalculo.Controls.Add(Me.lblH)
        Me.lblH.Name = "lblH"
        Me.lblH.Location = New System.Drawing.Point(8, 30)
        Me.lblH.Size = New System.Drawing.Size(110, 18)
        Me.lblH.Text = "H"
        Me.pnCalculo.Controls.Add(Me.cmbH)
        Me.cmbH.Name = "cmbH"
        Me.cmbH.Location = New System.Drawing.Point(120, 28)
        Me.cmbH.Size = New System.Drawing.Size(70, 22)
        Me.pnCalculo.Controls.Add(Me.lblNL)
        Me.lblNL.Name = "lblNL"
        Me.lblNL.Location = New System.Drawing.Point(8, 54)
        Me.lblNL.Size = New System.Drawing.Size(110, 18)
        Me.lblNL.Text = "NL"
        Me.pnCalculo.Controls.Add(Me.cmbNL)
        Me.cmbNL.Name = "cmbNL"
        Me.cmbNL.Location = New System.Drawing.Point(120, 52)
        Me.cmbNL.Size = New System.Drawing.Size(70, 22)
        Me.pnCalculo.Controls.Add(Me.lblUso)
        Me.lblUso.Name = "lblUso"
        Me.lblUso.Location = New System.Drawing.Point(8, 78)
        Me.lblUso.Size = New System.Drawing.Size(110, 18)
        Me.lblUso.Text = "Uso"
        Me.pnCalculo.Controls.Add(Me.cmbUso)
        Me.cmbUso.Name = "cmbUso"
        Me.cmbUso.Location = New System.Drawing.Point(120, 76)
        Me.cmbUso.Size = New System.Drawing.Size(122, 22)
        Me.pnCalculo.Controls.Add(Me.lblBateria)
        Me.lblBateria.Name = "lblBateria"
        Me.lblBateria.Location = New System.Drawing.Point(8, 102)
        Me.lblBateria.Size = New System.Drawing.Size(60, 18)
        Me.lblBateria.Text = "Bateria"
        Me.pnCalculo.Controls.Add(Me.pnTubos)
        Me.pnTubos.Name = "pnTubos"
        Me.pnTubos.Location = New System.Drawing.Point(70, 98)
        Me.pnTubos.Size = New System.Drawing.Size(172, 24)
        Me.pnTubos.Controls.Add(Me.btnT2)
        Me.btnT2.Name = "btnT2"
        Me.btnT2.Location = New System.Drawing.Point(2, 3)
        Me.btnT2.Size = New System.Drawing.Size(44, 18)
        Me.btnT2.Text = "2"
        Me.pnTubos.Controls.Add(Me.btnT4)
        Me.btnT4.Name = "btnT4"
        Me.btnT4.Location = New System.Drawing.Point(48, 3)
        Me.btnT4.Size = New System.Drawing.Size(44, 18)
        Me.btnT4.Text = "4"
        Me.pnTubos.Controls.Add(Me.lblTubos)
        Me.lblTubos.Name = "lblTubos"
        Me.lblTubos.Location = New System.Drawing.Point(94, 4)
        Me.lblTubos.Size = New System.Drawing.Size(76, 18)
        Me.lblTubos.Text = "Tubos"
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Location = New System.Drawing.Point(8, 126)
        Me.lblCalculo.Size = New System.Drawing.Size(110, 18)
        Me.lblCalculo.Text = "Calculo"
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Location = New System.Drawing.Point(120, 124)
        Me.cmbCalculo.Size = New System.Drawing.Size(122, 22)
        Me.pnCalculo.Controls.Add(Me.lblAltitud)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Location = New System.Drawing.Point(8, 150)
        Me.lblAltitud.Size = New System.Drawing.Size(110, 18)
        Me.lblAltitud.Text = "Altitud"
        Me.pnCalculo.Controls.Add(Me.txtAltitud)
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Location = New System.Drawing.Point(120, 148)
        Me.txtAltitud.Size = New System.Drawing.Size(70, 21)
        Me.pnCalculo.Controls.Add(Me.Label3)
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(192, 150)
        Me.Label3.Size = New System.Drawing.Size(40, 18)
        Me.Label3.Text = "m"
        Me.pnCalculo.Controls.Add(Me.pnVr)
        Me.pnVr.Name = "pnVr"
        Me.pnVr.Location = New System.Drawing.Point(2, 172)
        Me.pnVr.Size = New System.Drawing.Size(244, 26)
        Me.pnVr.Controls.Add(Me.lblVr)
        Me.lblVr.Name = "lblVr"
        Me.lblVr.Location = New System.Drawing.Point(6, 4)
        Me.lblVr.Size = New System.Drawing.Size(110, 18)
        Me.lblVr.Text = "Vr"
        Me.pnVr.Controls.Add(Me.txtVr)
        Me.txtVr.Name = "txtVr"
        Me.txtVr.Location = New System.Drawing.Point(118, 2)
        Me.txtVr.Size = New System.Drawing.Size(60, 21)
        Me.pnVr.Controls.Add(Me.cmbVrVar)
        Me.cmbVrVar.Name = "cmbVrVar"
        Me.cmbVrVar.Location = New System.Drawing.Point(180, 2)
        Me.cmbVrVar.Size = New System.Drawing.Size(60, 21)
        Me.pnCalculo.Controls.Add(Me.pnRegulacion)
        Me.pnRegulacion.Name = "pnRegulacion"
        Me.pnRegulacion.Location = New System.Drawing.Point(2, 198)
        Me.pnRegulacion.Size = New System.Drawing.Size(244, 48)
        Me.pnRegulacion.Controls.Add(Me.lblRpmU)
        Me.lblRpmU.Name = "lblRpmU"
        Me.lblRpmU.Location = New System.Drawing.Point(6, 2)
        Me.lblRpmU.Size = New System.Drawing.Size(234, 18)
        Me.lblRpmU.Text = "RpmU"
        Me.pnRegulacion.Controls.Add(Me.pnVmotor)
        Me.pnVmotor.Name = "pnVmotor"
        Me.pnVmotor.Location = New System.Drawing.Point(2, 22)
        Me.pnVmotor.Size = New System.Drawing.Size(240, 22)
        Me.pnVmotor.Controls.Add(Me.btnRpm25u)
        Me.btnRpm25u.Name = "btnRpm25u"
        Me.btnRpm25u.Location = New System.Drawing.Point(4, 2)
        Me.btnRpm25u.Size = New System.Drawing.Size(56, 18)
        Me.btnRpm25u.Text = "25 %"
        Me.pnVmotor.Controls.Add(Me.btnRpm50u)
        Me.btnRpm50u.Name = "btnRpm50u"
        Me.btnRpm50u.Location = New System.Drawing.Point(62, 2)
        Me.btnRpm50u.Size = New System.Drawing.Size(56, 18)
        Me.btnRpm50u.Text = "50 %"
        Me.pnVmotor.Controls.Add(Me.btnRpm75u)
        Me.btnRpm75u.Name = "btnRpm75u"
        Me.btnRpm75u.Location = New System.Drawing.Point(120, 2)
        Me.btnRpm75u.Size = New System.Drawing.Size(56, 18)
        Me.btnRpm75u.Text = "75 %"
        Me.pnVmotor.Controls.Add(Me.btnRpm100u)
        Me.btnRpm100u.Name = "btnRpm100u"
        Me.btnRpm100u.Location = New System.Drawing.Point(178, 2)
        Me.btnRpm100u.Size = New System.Drawing.Size(60, 18)
        Me.btnRpm100u.Text = "100 %"
        Me.pnCalculo.Controls.Add(Me.btnCarcasa)
        Me.btnCarcasa.Name = "btnCarcasa"
        Me.btnCarcasa.Location = New System.Drawing.Point(8, 254)
        Me.btnCarcasa.Size = New System.Drawing.Size(234, 22)
        Me.btnCarcasa.Text = "Carcasa"
        Me.pnDatos.Controls.Add(Me.lblHabitacion1)
        Me.lblHabitacion1.Name = "lblHabitacion1"
        Me.lblHabitacion1.Location = New System.Drawing.Point(6, 6)
        Me.lblHabitacion1.Size = New System.Drawing.Size(110, 16)
        Me.lblHabitacion1.Text = "Habitacion1"
        Me.pnDatos.Controls.Add(Me.lblFrio01)
        Me.lblFrio01.Name = "lblFrio01"
        Me.lblFrio01.Location = New System.Drawing.Point(118, 6)
        Me.lblFrio01.Size = New System.Drawing.Size(56, 16)
        Me.lblFrio01.Text = "Frio01"
        Me.pnDatos.Controls.Add(Me.LblCalor01)
        Me.LblCalor01.Name = "LblCalor01"
        Me.LblCalor01.Location = New System.Drawing.Point(176, 6)
        Me.LblCalor01.Size = New System.Drawing.Size(56, 16)
        Me.LblCalor01.Text = "LblCalor01"
        Me.pnDatos.Controls.Add(Me.lblTEW)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Location = New System.Drawing.Point(6, 26)
        Me.lblTEW.Size = New System.Drawing.Size(110, 18)
        Me.lblTEW.Text = "TEW"
        Me.pnDatos.Controls.Add(Me.txtTEW_F)
        Me.txtTEW_F.Name = "txtTEW_F"
        Me.txtTEW_F.Location = New System.Drawing.Point(118, 24)
        Me.txtTEW_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtTEW_C)
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Location = New System.Drawing.Point(176, 24)
        Me.txtTEW_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label11)
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(236, 26)
        Me.Label11.Size = New System.Drawing.Size(40, 18)
        Me.Label11.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblTSW)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Location = New System.Drawing.Point(6, 48)
        Me.lblTSW.Size = New System.Drawing.Size(110, 18)
        Me.lblTSW.Text = "TSW"
        Me.pnDatos.Controls.Add(Me.txtTSW_F)
        Me.txtTSW_F.Name = "txtTSW_F"
        Me.txtTSW_F.Location = New System.Drawing.Point(118, 46)
        Me.txtTSW_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtTSW_C)
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Location = New System.Drawing.Point(176, 46)
        Me.txtTSW_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label2)
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(236, 48)
        Me.Label2.Size = New System.Drawing.Size(40, 18)
        Me.Label2.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblCW)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Location = New System.Drawing.Point(6, 70)
        Me.lblCW.Size = New System.Drawing.Size(110, 18)
        Me.lblCW.Text = "CW"
        Me.pnDatos.Controls.Add(Me.txtCW_F)
        Me.txtCW_F.Name = "txtCW_F"
        Me.txtCW_F.Location = New System.Drawing.Point(118, 68)
        Me.txtCW_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtCW_C)
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Location = New System.Drawing.Point(176, 68)
        Me.txtCW_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label1)
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(236, 70)
        Me.Label1.Size = New System.Drawing.Size(40, 18)
        Me.Label1.Text = "l/h"
        Me.pnDatos.Controls.Add(Me.lblTr)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Location = New System.Drawing.Point(6, 92)
        Me.lblTr.Size = New System.Drawing.Size(110, 18)
        Me.lblTr.Text = "Tr"
        Me.pnDatos.Controls.Add(Me.txtTR_F)
        Me.txtTR_F.Name = "txtTR_F"
        Me.txtTR_F.Location = New System.Drawing.Point(118, 90)
        Me.txtTR_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtTR_C)
        Me.txtTR_C.Name = "txtTR_C"
        Me.txtTR_C.Location = New System.Drawing.Point(176, 90)
        Me.txtTR_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label4)
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(236, 92)
        Me.Label4.Size = New System.Drawing.Size(40, 18)
        Me.Label4.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblHR)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Location = New System.Drawing.Point(6, 114)
        Me.lblHR.Size = New System.Drawing.Size(110, 18)
        Me.lblHR.Text = "HR"
        Me.pnDatos.Controls.Add(Me.txtHR_F)
        Me.txtHR_F.Name = "txtHR_F"
        Me.txtHR_F.Location = New System.Drawing.Point(118, 112)
        Me.txtHR_F.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.txtHR_C)
        Me.txtHR_C.Name = "txtHR_C"
        Me.txtHR_C.Location = New System.Drawing.Point(176, 112)
        Me.txtHR_C.Size = New System.Drawing.Size(56, 21)
        Me.pnDatos.Controls.Add(Me.Label6)
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(236, 114)
        Me.Label6.Size = New System.Drawing.Size(40, 18)
        Me.Label6.Text = "%"
        Me.pnDatos.Controls.Add(Me.pnPrimario)
        Me.pnPrimario.Name = "pnPrimario"
        Me.pnPrimario.Location = New System.Drawing.Point(0, 136)
        Me.pnPrimario.Size = New System.Drawing.Size(298, 110)
        Me.pnPrimario.Controls.Add(Me.lblPrimario1)
        Me.lblPrimario1.Name = "lblPrimario1"
        Me.lblPrimario1.Location = New System.Drawing.Point(6, 4)
        Me.lblPrimario1.Size = New System.Drawing.Size(110, 16)
        Me.lblPrimario1.Text = "Primario1"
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
        Me.lstVpr.Size = New System.Drawing.Size(56, 32)
        Me.pnPrimario.Controls.Add(Me.lblTpr)
        Me.lblTpr.Name = "lblTpr"
        Me.lblTpr.Location = New System.Drawing.Point(6, 60)
        Me.lblTpr.Size = New System.Drawing.Size(110, 18)
        Me.lblTpr.Text = "Tpr"
        Me.pnPrimario.Controls.Add(Me.txtTPR_F)
        Me.txtTPR_F.Name = "txtTPR_F"
        Me.txtTPR_F.Location = New System.Drawing.Point(118, 58)
        Me.txtTPR_F.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.txtTPR_C)
        Me.txtTPR_C.Name = "txtTPR_C"
        Me.txtTPR_C.Location = New System.Drawing.Point(176, 58)
        Me.txtTPR_C.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.Label8)
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(236, 60)
        Me.Label8.Size = New System.Drawing.Size(40, 18)
        Me.Label8.Text = "ºC"
        Me.pnPrimario.Controls.Add(Me.lblHRp)
        Me.lblHRp.Name = "lblHRp"
        Me.lblHRp.Location = New System.Drawing.Point(6, 82)
        Me.lblHRp.Size = New System.Drawing.Size(110, 18)
        Me.lblHRp.Text = "HRp"
        Me.pnPrimario.Controls.Add(Me.txtHRP_F)
        Me.txtHRP_F.Name = "txtHRP_F"
        Me.txtHRP_F.Location = New System.Drawing.Point(118, 80)
        Me.txtHRP_F.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.txtHRP_C)
        Me.txtHRP_C.Name = "txtHRP_C"
        Me.txtHRP_C.Location = New System.Drawing.Point(176, 80)
        Me.txtHRP_C.Size = New System.Drawing.Size(56, 21)
        Me.pnPrimario.Controls.Add(Me.Label7)
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(236, 82)
        Me.Label7.Size = New System.Drawing.Size(40, 18)
        Me.Label7.Text = "%"
        Me.pnOpciones.Controls.Add(Me.lblRemate)
        Me.lblRemate.Name = "lblRemate"
        Me.lblRemate.Location = New System.Drawing.Point(6, 8)
        Me.lblRemate.Size = New System.Drawing.Size(124, 18)
        Me.lblRemate.Text = "Remate"
        Me.pnOpciones.Controls.Add(Me.cmbRemate)
        Me.cmbRemate.Name = "cmbRemate"
        Me.cmbRemate.Location = New System.Drawing.Point(132, 6)
        Me.cmbRemate.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblRejSop)
        Me.lblRejSop.Name = "lblRejSop"
        Me.lblRejSop.Location = New System.Drawing.Point(6, 30)
        Me.lblRejSop.Size = New System.Drawing.Size(124, 18)
        Me.lblRejSop.Text = "RejSop"
        Me.pnOpciones.Controls.Add(Me.cmbRejSop)
        Me.cmbRejSop.Name = "cmbRejSop"
        Me.cmbRejSop.Location = New System.Drawing.Point(132, 28)
        Me.cmbRejSop.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblRej)
        Me.lblRej.Name = "lblRej"
        Me.lblRej.Location = New System.Drawing.Point(6, 52)
        Me.lblRej.Size = New System.Drawing.Size(124, 18)
        Me.lblRej.Text = "Rej"
        Me.pnOpciones.Controls.Add(Me.cmbRej)
        Me.cmbRej.Name = "cmbRej"
        Me.cmbRej.Location = New System.Drawing.Point(132, 50)
        Me.cmbRej.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblAisla)
        Me.lblAisla.Name = "lblAisla"
        Me.lblAisla.Location = New System.Drawing.Point(6, 74)
        Me.lblAisla.Size = New System.Drawing.Size(124, 18)
        Me.lblAisla.Text = "Aisla"
        Me.pnOpciones.Controls.Add(Me.cmbAisla)
        Me.cmbAisla.Name = "cmbAisla"
        Me.cmbAisla.Location = New System.Drawing.Point(132, 72)
        Me.cmbAisla.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblPrimario)
        Me.lblPrimario.Name = "lblPrimario"
        Me.lblPrimario.Location = New System.Drawing.Point(6, 96)
        Me.lblPrimario.Size = New System.Drawing.Size(124, 18)
        Me.lblPrimario.Text = "Primario"
        Me.pnOpciones.Controls.Add(Me.cmbBocas)
        Me.cmbBocas.Name = "cmbBocas"
        Me.cmbBocas.Location = New System.Drawing.Point(132, 94)
        Me.cmbBocas.Size = New System.Drawing.Size(40, 22)
        Me.pnOpciones.Controls.Add(Me.cmbBocasDia)
        Me.cmbBocasDia.Name = "cmbBocasDia"
        Me.cmbBocasDia.Location = New System.Drawing.Point(172, 94)
        Me.cmbBocasDia.Size = New System.Drawing.Size(38, 22)
        Me.pnOpciones.Controls.Add(Me.lblPosCnxW)
        Me.lblPosCnxW.Name = "lblPosCnxW"
        Me.lblPosCnxW.Location = New System.Drawing.Point(6, 118)
        Me.lblPosCnxW.Size = New System.Drawing.Size(124, 18)
        Me.lblPosCnxW.Text = "PosCnxW"
        Me.pnOpciones.Controls.Add(Me.cmbPosCnxW)
        Me.cmbPosCnxW.Name = "cmbPosCnxW"
        Me.cmbPosCnxW.Location = New System.Drawing.Point(132, 116)
        Me.cmbPosCnxW.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblCnxW)
        Me.lblCnxW.Name = "lblCnxW"
        Me.lblCnxW.Location = New System.Drawing.Point(6, 140)
        Me.lblCnxW.Size = New System.Drawing.Size(124, 18)
        Me.lblCnxW.Text = "CnxW"
        Me.pnOpciones.Controls.Add(Me.cmbCnxW)
        Me.cmbCnxW.Name = "cmbCnxW"
        Me.cmbCnxW.Location = New System.Drawing.Point(132, 138)
        Me.cmbCnxW.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblRegW)
        Me.lblRegW.Name = "lblRegW"
        Me.lblRegW.Location = New System.Drawing.Point(6, 162)
        Me.lblRegW.Size = New System.Drawing.Size(124, 18)
        Me.lblRegW.Text = "RegW"
        Me.pnOpciones.Controls.Add(Me.cmbValW)
        Me.cmbValW.Name = "cmbValW"
        Me.cmbValW.Location = New System.Drawing.Point(132, 160)
        Me.cmbValW.Size = New System.Drawing.Size(40, 22)
        Me.pnOpciones.Controls.Add(Me.cmbActW)
        Me.cmbActW.Name = "cmbActW"
        Me.cmbActW.Location = New System.Drawing.Point(172, 160)
        Me.cmbActW.Size = New System.Drawing.Size(38, 22)
        Me.pnOpciones.Controls.Add(Me.lblControl)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Location = New System.Drawing.Point(6, 184)
        Me.lblControl.Size = New System.Drawing.Size(124, 18)
        Me.lblControl.Text = "Control"
        Me.pnOpciones.Controls.Add(Me.cmbControl)
        Me.cmbControl.Name = "cmbControl"
        Me.cmbControl.Location = New System.Drawing.Point(132, 182)
        Me.cmbControl.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblBomba)
        Me.lblBomba.Name = "lblBomba"
        Me.lblBomba.Location = New System.Drawing.Point(6, 206)
        Me.lblBomba.Size = New System.Drawing.Size(124, 18)
        Me.lblBomba.Text = "Bomba"
        Me.pnOpciones.Controls.Add(Me.cmbBomba)
        Me.cmbBomba.Name = "cmbBomba"
        Me.cmbBomba.Location = New System.Drawing.Point(132, 204)
        Me.cmbBomba.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblPatas)
        Me.lblPatas.Name = "lblPatas"
        Me.lblPatas.Location = New System.Drawing.Point(6, 228)
        Me.lblPatas.Size = New System.Drawing.Size(124, 18)
        Me.lblPatas.Text = "Patas"
        Me.pnOpciones.Controls.Add(Me.cmbPatas)
        Me.cmbPatas.Name = "cmbPatas"
        Me.cmbPatas.Location = New System.Drawing.Point(132, 226)
        Me.cmbPatas.Size = New System.Drawing.Size(78, 22)
        Me.pnOpciones.Controls.Add(Me.lblTapa)
        Me.lblTapa.Name = "lblTapa"
        Me.lblTapa.Location = New System.Drawing.Point(6, 250)
        Me.lblTapa.Size = New System.Drawing.Size(124, 18)
        Me.lblTapa.Text = "Tapa"
        Me.pnOpciones.Controls.Add(Me.cmbTapa)
        Me.cmbTapa.Name = "cmbTapa"
        Me.cmbTapa.Location = New System.Drawing.Point(132, 248)
        Me.cmbTapa.Size = New System.Drawing.Size(78, 22)
        Me.pnCarcasa.Controls.Add(Me.lblLG)
        Me.lblLG.Name = "lblLG"
        Me.lblLG.Location = New System.Drawing.Point(13, 33)
        Me.lblLG.Size = New System.Drawing.Size(180, 18)
        Me.lblLG.Text = "LG"
        Me.pnCarcasa.Controls.Add(Me.txtLG)
        Me.txtLG.Name = "txtLG"
        Me.txtLG.Location = New System.Drawing.Point(203, 30)
        Me.txtLG.Size = New System.Drawing.Size(89, 21)
        Me.pnCarcasa.Controls.Add(Me.lblLG_u)
        Me.lblLG_u.Name = "lblLG_u"
        Me.lblLG_u.Location = New System.Drawing.Point(293, 33)
        Me.lblLG_u.Size = New System.Drawing.Size(30, 18)
        Me.lblLG_u.Text = "mm"
        Me.pnCarcasa.Controls.Add(Me.lblCarcasa)
        Me.lblCarcasa.Name = "lblCarcasa"
        Me.lblCarcasa.Location = New System.Drawing.Point(13, 60)
        Me.lblCarcasa.Size = New System.Drawing.Size(180, 15)
        Me.lblCarcasa.Text = "Carcasa"
        Me.pnCarcasa.Controls.Add(Me.cmbCarcasa)
        Me.cmbCarcasa.Name = "cmbCarcasa"
        Me.cmbCarcasa.Location = New System.Drawing.Point(203, 57)
        Me.cmbCarcasa.Size = New System.Drawing.Size(58, 22)
        Me.pnCarcasa.Controls.Add(Me.btnAceptar)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Location = New System.Drawing.Point(60, 86)
        Me.btnAceptar.Size = New System.Drawing.Size(105, 24)
        Me.btnAceptar.Text = "Ok"
        Me.pnCarcasa.Controls.Add(Me.btnCancelar)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Location = New System.Drawing.Point(217, 86)
        Me.btnCancelar.Size = New System.Drawing.Size(105, 24)
        Me.btnCancelar.Text = "Cancel"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox1)
        Me.FlatComboBox1.Name = "FlatComboBox1"
        Me.FlatComboBox1.Location = New System.Drawing.Point(4, 4)
        Me.FlatComboBox1.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label5)
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(66, 4)
        Me.Label5.Size = New System.Drawing.Size(60, 18)
        Me.Label5.Text = "Label5"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox2)
        Me.FlatComboBox2.Name = "FlatComboBox2"
        Me.FlatComboBox2.Location = New System.Drawing.Point(4, 6)
        Me.FlatComboBox2.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label20)
        Me.Label20.Name = "Label20"
        Me.Label20.Location = New System.Drawing.Point(66, 6)
        Me.Label20.Size = New System.Drawing.Size(60, 18)
        Me.Label20.Text = "Label20"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox3)
        Me.FlatComboBox3.Name = "FlatComboBox3"
        Me.FlatComboBox3.Location = New System.Drawing.Point(4, 8)
        Me.FlatComboBox3.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label23)
        Me.Label23.Name = "Label23"
        Me.Label23.Location = New System.Drawing.Point(66, 8)
        Me.Label23.Size = New System.Drawing.Size(60, 18)
        Me.Label23.Text = "Label23"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox4)
        Me.FlatComboBox4.Name = "FlatComboBox4"
        Me.FlatComboBox4.Location = New System.Drawing.Point(4, 10)
        Me.FlatComboBox4.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label24)
        Me.Label24.Name = "Label24"
        Me.Label24.Location = New System.Drawing.Point(66, 10)
        Me.Label24.Size = New System.Drawing.Size(60, 18)
        Me.Label24.Text = "Label24"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox5)
        Me.FlatComboBox5.Name = "FlatComboBox5"
        Me.FlatComboBox5.Location = New System.Drawing.Point(4, 12)
        Me.FlatComboBox5.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label28)
        Me.Label28.Name = "Label28"
        Me.Label28.Location = New System.Drawing.Point(66, 12)
        Me.Label28.Size = New System.Drawing.Size(60, 18)
        Me.Label28.Text = "Label28"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox6)
        Me.FlatComboBox6.Name = "FlatComboBox6"
        Me.FlatComboBox6.Location = New System.Drawing.Point(4, 14)
        Me.FlatComboBox6.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label29)
        Me.Label29.Name = "Label29"
        Me.Label29.Location = New System.Drawing.Point(66, 14)
        Me.Label29.Size = New System.Drawing.Size(60, 18)
        Me.Label29.Text = "Label29"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox7)
        Me.FlatComboBox7.Name = "FlatComboBox7"
        Me.FlatComboBox7.Location = New System.Drawing.Point(4, 16)
        Me.FlatComboBox7.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label31)
        Me.Label31.Name = "Label31"
        Me.Label31.Location = New System.Drawing.Point(66, 16)
        Me.Label31.Size = New System.Drawing.Size(60, 18)
        Me.Label31.Text = "Label31"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox8)
        Me.FlatComboBox8.Name = "FlatComboBox8"
        Me.FlatComboBox8.Location = New System.Drawing.Point(4, 18)
        Me.FlatComboBox8.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label32)
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(66, 18)
        Me.Label32.Size = New System.Drawing.Size(60, 18)
        Me.Label32.Text = "Label32"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox9)
        Me.FlatComboBox9.Name = "FlatComboBox9"
        Me.FlatComboBox9.Location = New System.Drawing.Point(4, 20)
        Me.FlatComboBox9.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label33)
        Me.Label33.Name = "Label33"
        Me.Label33.Location = New System.Drawing.Point(66, 20)
        Me.Label33.Size = New System.Drawing.Size(60, 18)
        Me.Label33.Text = "Label33"
        Me.MiPanelTitulo1.Controls.Add(Me.FlatComboBox10)
        Me.FlatComboBox10.Name = "FlatComboBox10"
        Me.FlatComboBox10.Location = New System.Drawing.Point(4, 22)
        Me.FlatComboBox10.Size = New System.Drawing.Size(60, 21)
        Me.MiPanelTitulo1.Controls.Add(Me.Label37)
        Me.Label37.Name = "Label37"
        Me.Label37.Location = New System.Drawing.Point(66, 22)
        Me.Label37.Size = New System.Drawing.Size(60, 18)
        Me.Label37.Text = "Label37"
        Me.MiPanelTitulo1.Controls.Add(Me.lblC)
        Me.lblC.Name = "lblC"
        Me.lblC.Location = New System.Drawing.Point(130, 4)
        Me.lblC.Size = New System.Drawing.Size(40, 18)
        Me.lblC.Text = "C"
        Me.MiPanelTitulo1.Controls.Add(Me.lblf)
        Me.lblf.Name = "lblf"
        Me.lblf.Location = New System.Drawing.Point(170, 4)
        Me.lblf.Size = New System.Drawing.Size(40, 18)
        Me.lblf.Text = "f"
        Me.spnResultado.Controls.Add(Me.pnRes1)
        Me.pnRes1.Name = "pnRes1"
        Me.pnRes1.Location = New System.Drawing.Point(3, 3)
        Me.pnRes1.Size = New System.Drawing.Size(490, 281)
        Me.spnResultado.Controls.Add(Me.pnRes2)
        Me.pnRes2.Name = "pnRes2"
        Me.pnRes2.Location = New System.Drawing.Point(496, 3)
        Me.pnRes2.Size = New System.Drawing.Size(479, 281)
        Me.spnResultado.Controls.Add(Me.pnPrimarioPar)
        Me.pnPrimarioPar.Name = "pnPrimarioPar"
        Me.pnPrimarioPar.Location = New System.Drawing.Point(496, 3)
        Me.pnPrimarioPar.Size = New System.Drawing.Size(262, 102)
        Me.pnRes2.Controls.Add(Me.pnRuido)
        Me.pnRuido.Name = "pnRuido"
        Me.pnRuido.Location = New System.Drawing.Point(115, 60)
        Me.pnRuido.Size = New System.Drawing.Size(338, 59)
        Me.pnRes2.Controls.Add(Me.txtQTT_C)
        Me.pnRes2.Controls.Add(Me.Label27)
        Me.pnRes2.Controls.Add(Me.txtSpfr)
        Me.pnRes2.Controls.Add(Me.lblSpfr)
        Me.pnRes2.Controls.Add(Me.Label57)
        Me.pnRes1.Controls.Add(Me.lblFrio03)
        Me.lblFrio03.Name = "lblFrio03"
        Me.lblFrio03.Location = New System.Drawing.Point(246, 5)
        Me.lblFrio03.Size = New System.Drawing.Size(73, 15)
        Me.lblFrio03.Text = "Frio03"
        Me.pnRes1.Controls.Add(Me.lblCalor03)
        Me.lblCalor03.Name = "lblCalor03"
        Me.lblCalor03.Location = New System.Drawing.Point(329, 5)
        Me.lblCalor03.Size = New System.Drawing.Size(73, 15)
        Me.lblCalor03.Text = "Calor03"
        Me.pnRes1.Controls.Add(Me.lblTEWR)
        Me.lblTEWR.Name = "lblTEWR"
        Me.lblTEWR.Location = New System.Drawing.Point(38, 26)
        Me.lblTEWR.Size = New System.Drawing.Size(200, 15)
        Me.lblTEWR.Text = "TEWR"
        Me.pnRes1.Controls.Add(Me.txtTEWr_F)
        Me.txtTEWr_F.Name = "txtTEWr_F"
        Me.txtTEWr_F.Location = New System.Drawing.Point(246, 26)
        Me.txtTEWr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtTEWr_F.Text = "0"
        Me.pnRes1.Controls.Add(Me.txtTEWr_C)
        Me.txtTEWr_C.Name = "txtTEWr_C"
        Me.txtTEWr_C.Location = New System.Drawing.Point(329, 26)
        Me.txtTEWr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtTEWr_C.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label18)
        Me.Label18.Name = "Label18"
        Me.Label18.Location = New System.Drawing.Point(410, 26)
        Me.Label18.Size = New System.Drawing.Size(43, 15)
        Me.Label18.Text = "ºC"
        Me.pnRes1.Controls.Add(Me.lblTSWr)
        Me.lblTSWr.Name = "lblTSWr"
        Me.lblTSWr.Location = New System.Drawing.Point(38, 47)
        Me.lblTSWr.Size = New System.Drawing.Size(200, 15)
        Me.lblTSWr.Text = "TSWr"
        Me.pnRes1.Controls.Add(Me.txtTSWr_F)
        Me.txtTSWr_F.Name = "txtTSWr_F"
        Me.txtTSWr_F.Location = New System.Drawing.Point(246, 47)
        Me.txtTSWr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtTSWr_F.Text = "0"
        Me.pnRes1.Controls.Add(Me.txtTSWr_C)
        Me.txtTSWr_C.Name = "txtTSWr_C"
        Me.txtTSWr_C.Location = New System.Drawing.Point(329, 47)
        Me.txtTSWr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtTSWr_C.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label10)
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(410, 47)
        Me.Label10.Size = New System.Drawing.Size(43, 15)
        Me.Label10.Text = "ºC"
        Me.pnRes1.Controls.Add(Me.lblCWr)
        Me.lblCWr.Name = "lblCWr"
        Me.lblCWr.Location = New System.Drawing.Point(38, 68)
        Me.lblCWr.Size = New System.Drawing.Size(200, 15)
        Me.lblCWr.Text = "CWr"
        Me.pnRes1.Controls.Add(Me.txtCWr_F)
        Me.txtCWr_F.Name = "txtCWr_F"
        Me.txtCWr_F.Location = New System.Drawing.Point(246, 68)
        Me.txtCWr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtCWr_F.Text = "0"
        Me.pnRes1.Controls.Add(Me.txtCWr_C)
        Me.txtCWr_C.Name = "txtCWr_C"
        Me.txtCWr_C.Location = New System.Drawing.Point(329, 68)
        Me.txtCWr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtCWr_C.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label15)
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(410, 68)
        Me.Label15.Size = New System.Drawing.Size(43, 15)
        Me.Label15.Text = "l/h"
        Me.pnRes1.Controls.Add(Me.lblTRr)
        Me.lblTRr.Name = "lblTRr"
        Me.lblTRr.Location = New System.Drawing.Point(38, 89)
        Me.lblTRr.Size = New System.Drawing.Size(200, 15)
        Me.lblTRr.Text = "TRr"
        Me.pnRes1.Controls.Add(Me.txtTRr_F)
        Me.txtTRr_F.Name = "txtTRr_F"
        Me.txtTRr_F.Location = New System.Drawing.Point(246, 89)
        Me.txtTRr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtTRr_F.Text = "0"
        Me.pnRes1.Controls.Add(Me.txtTRr_C)
        Me.txtTRr_C.Name = "txtTRr_C"
        Me.txtTRr_C.Location = New System.Drawing.Point(329, 89)
        Me.txtTRr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtTRr_C.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label16)
        Me.Label16.Name = "Label16"
        Me.Label16.Location = New System.Drawing.Point(410, 89)
        Me.Label16.Size = New System.Drawing.Size(43, 15)
        Me.Label16.Text = "ºC"
        Me.pnRes1.Controls.Add(Me.lblHRr)
        Me.lblHRr.Name = "lblHRr"
        Me.lblHRr.Location = New System.Drawing.Point(38, 110)
        Me.lblHRr.Size = New System.Drawing.Size(200, 15)
        Me.lblHRr.Text = "HRr"
        Me.pnRes1.Controls.Add(Me.txtHRr_F)
        Me.txtHRr_F.Name = "txtHRr_F"
        Me.txtHRr_F.Location = New System.Drawing.Point(246, 110)
        Me.txtHRr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtHRr_F.Text = "0"
        Me.pnRes1.Controls.Add(Me.txtHRr_C)
        Me.txtHRr_C.Name = "txtHRr_C"
        Me.txtHRr_C.Location = New System.Drawing.Point(329, 110)
        Me.txtHRr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtHRr_C.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label22)
        Me.Label22.Name = "Label22"
        Me.Label22.Location = New System.Drawing.Point(410, 110)
        Me.Label22.Size = New System.Drawing.Size(43, 15)
        Me.Label22.Text = "%"
        Me.pnRes1.Controls.Add(Me.lblTPRr)
        Me.lblTPRr.Name = "lblTPRr"
        Me.lblTPRr.Location = New System.Drawing.Point(38, 131)
        Me.lblTPRr.Size = New System.Drawing.Size(200, 15)
        Me.lblTPRr.Text = "TPRr"
        Me.pnRes1.Controls.Add(Me.txtTPRr_F)
        Me.txtTPRr_F.Name = "txtTPRr_F"
        Me.txtTPRr_F.Location = New System.Drawing.Point(246, 131)
        Me.txtTPRr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtTPRr_F.Text = "0"
        Me.pnRes1.Controls.Add(Me.txtTPRr_C)
        Me.txtTPRr_C.Name = "txtTPRr_C"
        Me.txtTPRr_C.Location = New System.Drawing.Point(329, 131)
        Me.txtTPRr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtTPRr_C.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label17)
        Me.Label17.Name = "Label17"
        Me.Label17.Location = New System.Drawing.Point(410, 131)
        Me.Label17.Size = New System.Drawing.Size(43, 15)
        Me.Label17.Text = "ºC"
        Me.pnRes1.Controls.Add(Me.lblHRPr)
        Me.lblHRPr.Name = "lblHRPr"
        Me.lblHRPr.Location = New System.Drawing.Point(38, 152)
        Me.lblHRPr.Size = New System.Drawing.Size(200, 15)
        Me.lblHRPr.Text = "HRPr"
        Me.pnRes1.Controls.Add(Me.txtHRPr_F)
        Me.txtHRPr_F.Name = "txtHRPr_F"
        Me.txtHRPr_F.Location = New System.Drawing.Point(246, 152)
        Me.txtHRPr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtHRPr_F.Text = "0"
        Me.pnRes1.Controls.Add(Me.txtHRPr_C)
        Me.txtHRPr_C.Name = "txtHRPr_C"
        Me.txtHRPr_C.Location = New System.Drawing.Point(329, 152)
        Me.txtHRPr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtHRPr_C.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label42)
        Me.Label42.Name = "Label42"
        Me.Label42.Location = New System.Drawing.Point(410, 152)
        Me.Label42.Size = New System.Drawing.Size(43, 15)
        Me.Label42.Text = "%"
        Me.pnRes1.Controls.Add(Me.lblVRr)
        Me.lblVRr.Name = "lblVRr"
        Me.lblVRr.Location = New System.Drawing.Point(38, 173)
        Me.lblVRr.Size = New System.Drawing.Size(200, 15)
        Me.lblVRr.Text = "VRr"
        Me.pnRes1.Controls.Add(Me.txtVRr)
        Me.txtVRr.Name = "txtVRr"
        Me.txtVRr.Location = New System.Drawing.Point(246, 173)
        Me.txtVRr.Size = New System.Drawing.Size(73, 15)
        Me.txtVRr.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label19)
        Me.Label19.Name = "Label19"
        Me.Label19.Location = New System.Drawing.Point(322, 173)
        Me.Label19.Size = New System.Drawing.Size(40, 15)
        Me.Label19.Text = "m³/h"
        Me.pnRes1.Controls.Add(Me.txtVRLSr)
        Me.txtVRLSr.Name = "txtVRLSr"
        Me.txtVRLSr.Location = New System.Drawing.Point(363, 173)
        Me.txtVRLSr.Size = New System.Drawing.Size(45, 15)
        Me.txtVRLSr.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label12)
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(410, 173)
        Me.Label12.Size = New System.Drawing.Size(43, 15)
        Me.Label12.Text = "l/s"
        Me.pnRes1.Controls.Add(Me.lblVPRr)
        Me.lblVPRr.Name = "lblVPRr"
        Me.lblVPRr.Location = New System.Drawing.Point(38, 194)
        Me.lblVPRr.Size = New System.Drawing.Size(200, 15)
        Me.lblVPRr.Text = "VPRr"
        Me.pnRes1.Controls.Add(Me.txtVPRr)
        Me.txtVPRr.Name = "txtVPRr"
        Me.txtVPRr.Location = New System.Drawing.Point(246, 194)
        Me.txtVPRr.Size = New System.Drawing.Size(73, 15)
        Me.txtVPRr.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label13)
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(322, 194)
        Me.Label13.Size = New System.Drawing.Size(40, 15)
        Me.Label13.Text = "m³/h"
        Me.pnRes1.Controls.Add(Me.txtVPRLSr)
        Me.txtVPRLSr.Name = "txtVPRLSr"
        Me.txtVPRLSr.Location = New System.Drawing.Point(363, 194)
        Me.txtVPRLSr.Size = New System.Drawing.Size(45, 15)
        Me.txtVPRLSr.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label14)
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(410, 194)
        Me.Label14.Size = New System.Drawing.Size(43, 15)
        Me.Label14.Text = "l/s"
        Me.pnRes1.Controls.Add(Me.lblVENTRADA)
        Me.lblVENTRADA.Name = "lblVENTRADA"
        Me.lblVENTRADA.Location = New System.Drawing.Point(38, 215)
        Me.lblVENTRADA.Size = New System.Drawing.Size(200, 15)
        Me.lblVENTRADA.Text = "VENTRADA"
        Me.pnRes1.Controls.Add(Me.txtVENTRADA)
        Me.txtVENTRADA.Name = "txtVENTRADA"
        Me.txtVENTRADA.Location = New System.Drawing.Point(246, 215)
        Me.txtVENTRADA.Size = New System.Drawing.Size(73, 15)
        Me.txtVENTRADA.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label25)
        Me.Label25.Name = "Label25"
        Me.Label25.Location = New System.Drawing.Point(322, 215)
        Me.Label25.Size = New System.Drawing.Size(40, 15)
        Me.Label25.Text = "V"
        Me.pnRes1.Controls.Add(Me.lblRPM)
        Me.lblRPM.Name = "lblRPM"
        Me.lblRPM.Location = New System.Drawing.Point(38, 236)
        Me.lblRPM.Size = New System.Drawing.Size(200, 15)
        Me.lblRPM.Text = "RPM"
        Me.pnRes1.Controls.Add(Me.txtTPC)
        Me.txtTPC.Name = "txtTPC"
        Me.txtTPC.Location = New System.Drawing.Point(246, 236)
        Me.txtTPC.Size = New System.Drawing.Size(73, 15)
        Me.txtTPC.Text = "0"
        Me.pnRes1.Controls.Add(Me.Label21)
        Me.Label21.Name = "Label21"
        Me.Label21.Location = New System.Drawing.Point(322, 236)
        Me.Label21.Size = New System.Drawing.Size(40, 15)
        Me.Label21.Text = "%"
        Me.pnCarcasa.Visible = False
        Me.MiPanelTitulo1.Visible = False
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.dgModels.Dock = System.Windows.Forms.DockStyle.Fill
        ' The values that the form's code reads before it sets them: the boxes' numbers (iniValues,
        ' limits), the unit lists, the panel tags (button bar) and the split of the screen.
        Me.spcGrande.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.spcGrande.IsSplitterFixed = True
        Me.spcGrande.Size = New System.Drawing.Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spnInicio.Tag = "Datos Iniciales"
        Me.spnResultado.Tag = "Resultado"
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
        Me.txtLG.Text = "0"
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
        Me.txtLG.conTexto = False
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub

End Class
