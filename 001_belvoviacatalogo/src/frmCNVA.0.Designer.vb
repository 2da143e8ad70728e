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
        Me.pnCalculo.Location = New System.Drawing.Point(4, 4)
        Me.pnCalculo.Size = New System.Drawing.Size(512, 270)
        Me.pnCalculo.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Location = New System.Drawing.Point(520, 4)
        Me.pnDatos.Size = New System.Drawing.Size(2262, 270)
        Me.pnDatos.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnVr)
        Me.pnVr.Name = "pnVr"
        Me.pnVr.Location = New System.Drawing.Point(2786, 4)
        Me.pnVr.Size = New System.Drawing.Size(262, 102)
        Me.pnVr.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnTubos)
        Me.pnTubos.Name = "pnTubos"
        Me.pnTubos.Location = New System.Drawing.Point(3052, 4)
        Me.pnTubos.Size = New System.Drawing.Size(262, 102)
        Me.pnTubos.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.picDibu)
        Me.picDibu.Name = "picDibu"
        Me.picDibu.Location = New System.Drawing.Point(6, 118)
        Me.picDibu.Size = New System.Drawing.Size(200, 140)
        Me.spnInicio.Controls.Add(Me.picCNV)
        Me.picCNV.Name = "picCNV"
        Me.picCNV.Location = New System.Drawing.Point(6, 264)
        Me.picCNV.Size = New System.Drawing.Size(200, 140)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Location = New System.Drawing.Point(3318, 4)
        Me.pnOpciones.Size = New System.Drawing.Size(262, 102)
        Me.pnOpciones.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnRegulacion)
        Me.pnRegulacion.Name = "pnRegulacion"
        Me.pnRegulacion.Location = New System.Drawing.Point(3584, 4)
        Me.pnRegulacion.Size = New System.Drawing.Size(262, 102)
        Me.pnRegulacion.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnVmotor)
        Me.pnVmotor.Name = "pnVmotor"
        Me.pnVmotor.Location = New System.Drawing.Point(3850, 4)
        Me.pnVmotor.Size = New System.Drawing.Size(262, 102)
        Me.pnVmotor.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnPrimario)
        Me.pnPrimario.Name = "pnPrimario"
        Me.pnPrimario.Location = New System.Drawing.Point(4116, 4)
        Me.pnPrimario.Size = New System.Drawing.Size(262, 102)
        Me.pnPrimario.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.MiPanelTitulo1)
        Me.MiPanelTitulo1.Name = "MiPanelTitulo1"
        Me.MiPanelTitulo1.Location = New System.Drawing.Point(4382, 4)
        Me.MiPanelTitulo1.Size = New System.Drawing.Size(262, 102)
        Me.MiPanelTitulo1.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnCarcasa)
        Me.pnCarcasa.Name = "pnCarcasa"
        Me.pnCarcasa.Location = New System.Drawing.Point(4648, 4)
        Me.pnCarcasa.Size = New System.Drawing.Size(262, 102)
        Me.pnCarcasa.AutoScroll = True
        Me.spnResultado.Controls.Add(Me.pnRes1)
        Me.pnRes1.Name = "pnRes1"
        Me.pnRes1.Location = New System.Drawing.Point(4, 4)
        Me.pnRes1.Size = New System.Drawing.Size(512, 270)
        Me.spnResultado.Controls.Add(Me.pnRes2)
        Me.spnResultado.Controls.Add(Me.pnPrimarioPar)
        Me.pnPrimarioPar.Name = "pnPrimarioPar"
        Me.pnPrimarioPar.Location = New System.Drawing.Point(786, 4)
        Me.pnPrimarioPar.Size = New System.Drawing.Size(262, 102)
        Me.pnPrimarioPar.AutoScroll = True
        Me.spnResultado.Controls.Add(Me.pnRuido)
        Me.pnRuido.AutoScroll = True
        Me.spcGrande.Panel2.Controls.Add(Me.dgModels)
        Me.dgModels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnDatos.Controls.Add(Me.lblCalculo)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Location = New System.Drawing.Point(6, 22)
        Me.lblCalculo.Size = New System.Drawing.Size(110, 21)
        Me.lblCalculo.Text = "Calculo"
        Me.pnDatos.Controls.Add(Me.cmbCalculo)
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Location = New System.Drawing.Point(118, 22)
        Me.cmbCalculo.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.LblCalor01)
        Me.LblCalor01.Name = "LblCalor01"
        Me.LblCalor01.Location = New System.Drawing.Point(6, 46)
        Me.LblCalor01.Size = New System.Drawing.Size(90, 21)
        Me.LblCalor01.Text = "LblCalor01"
        Me.pnDatos.Controls.Add(Me.lblFrio01)
        Me.lblFrio01.Name = "lblFrio01"
        Me.lblFrio01.Location = New System.Drawing.Point(6, 70)
        Me.lblFrio01.Size = New System.Drawing.Size(110, 21)
        Me.lblFrio01.Text = "Frio01"
        Me.pnDatos.Controls.Add(Me.Label1)
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(6, 94)
        Me.Label1.Size = New System.Drawing.Size(90, 21)
        Me.Label1.Text = "Label1"
        Me.pnDatos.Controls.Add(Me.Label6)
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(6, 118)
        Me.Label6.Size = New System.Drawing.Size(90, 21)
        Me.Label6.Text = "Label6"
        Me.pnDatos.Controls.Add(Me.Label4)
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(6, 142)
        Me.Label4.Size = New System.Drawing.Size(90, 21)
        Me.Label4.Text = "Label4"
        Me.pnDatos.Controls.Add(Me.Label2)
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(6, 166)
        Me.Label2.Size = New System.Drawing.Size(90, 21)
        Me.Label2.Text = "Label2"
        Me.pnDatos.Controls.Add(Me.Label11)
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(6, 190)
        Me.Label11.Size = New System.Drawing.Size(90, 21)
        Me.Label11.Text = "Label11"
        Me.pnDatos.Controls.Add(Me.lblBateria)
        Me.lblBateria.Name = "lblBateria"
        Me.lblBateria.Location = New System.Drawing.Point(6, 214)
        Me.lblBateria.Size = New System.Drawing.Size(110, 21)
        Me.lblBateria.Text = "Bateria"
        Me.pnDatos.Controls.Add(Me.btnT2)
        Me.btnT2.Name = "btnT2"
        Me.btnT2.Location = New System.Drawing.Point(6, 238)
        Me.btnT2.Size = New System.Drawing.Size(90, 21)
        Me.btnT2.Text = "T2"
        Me.pnDatos.Controls.Add(Me.btnT4)
        Me.btnT4.Name = "btnT4"
        Me.btnT4.Location = New System.Drawing.Point(256, 22)
        Me.btnT4.Size = New System.Drawing.Size(90, 21)
        Me.btnT4.Text = "T4"
        Me.pnDatos.Controls.Add(Me.lblTubos)
        Me.lblTubos.Name = "lblTubos"
        Me.lblTubos.Location = New System.Drawing.Point(256, 46)
        Me.lblTubos.Size = New System.Drawing.Size(110, 21)
        Me.lblTubos.Text = "Tubos"
        Me.pnDatos.Controls.Add(Me.lblUso)
        Me.lblUso.Name = "lblUso"
        Me.lblUso.Location = New System.Drawing.Point(256, 70)
        Me.lblUso.Size = New System.Drawing.Size(110, 21)
        Me.lblUso.Text = "Uso"
        Me.pnDatos.Controls.Add(Me.cmbUso)
        Me.cmbUso.Name = "cmbUso"
        Me.cmbUso.Location = New System.Drawing.Point(368, 70)
        Me.cmbUso.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblH)
        Me.lblH.Name = "lblH"
        Me.lblH.Location = New System.Drawing.Point(256, 94)
        Me.lblH.Size = New System.Drawing.Size(110, 21)
        Me.lblH.Text = "H"
        Me.pnDatos.Controls.Add(Me.cmbH)
        Me.cmbH.Name = "cmbH"
        Me.cmbH.Location = New System.Drawing.Point(368, 94)
        Me.cmbH.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.cmbNL)
        Me.cmbNL.Name = "cmbNL"
        Me.cmbNL.Location = New System.Drawing.Point(256, 118)
        Me.cmbNL.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblNL)
        Me.lblNL.Name = "lblNL"
        Me.lblNL.Location = New System.Drawing.Point(348, 118)
        Me.lblNL.Size = New System.Drawing.Size(110, 21)
        Me.lblNL.Text = "NL"
        Me.pnDatos.Controls.Add(Me.Label22)
        Me.Label22.Name = "Label22"
        Me.Label22.Location = New System.Drawing.Point(256, 142)
        Me.Label22.Size = New System.Drawing.Size(90, 21)
        Me.Label22.Text = "Label22"
        Me.pnDatos.Controls.Add(Me.lblCalor03)
        Me.lblCalor03.Name = "lblCalor03"
        Me.lblCalor03.Location = New System.Drawing.Point(256, 166)
        Me.lblCalor03.Size = New System.Drawing.Size(110, 21)
        Me.lblCalor03.Text = "Calor03"
        Me.pnDatos.Controls.Add(Me.lblFrio03)
        Me.lblFrio03.Name = "lblFrio03"
        Me.lblFrio03.Location = New System.Drawing.Point(256, 190)
        Me.lblFrio03.Size = New System.Drawing.Size(110, 21)
        Me.lblFrio03.Text = "Frio03"
        Me.pnDatos.Controls.Add(Me.Label16)
        Me.Label16.Name = "Label16"
        Me.Label16.Location = New System.Drawing.Point(256, 214)
        Me.Label16.Size = New System.Drawing.Size(90, 21)
        Me.Label16.Text = "Label16"
        Me.pnDatos.Controls.Add(Me.Label10)
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(256, 238)
        Me.Label10.Size = New System.Drawing.Size(90, 21)
        Me.Label10.Text = "Label10"
        Me.pnDatos.Controls.Add(Me.Label19)
        Me.Label19.Name = "Label19"
        Me.Label19.Location = New System.Drawing.Point(506, 22)
        Me.Label19.Size = New System.Drawing.Size(90, 21)
        Me.Label19.Text = "Label19"
        Me.pnDatos.Controls.Add(Me.Label18)
        Me.Label18.Name = "Label18"
        Me.Label18.Location = New System.Drawing.Point(506, 46)
        Me.Label18.Size = New System.Drawing.Size(90, 21)
        Me.Label18.Text = "Label18"
        Me.pnDatos.Controls.Add(Me.Label15)
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(506, 70)
        Me.Label15.Size = New System.Drawing.Size(90, 21)
        Me.Label15.Text = "Label15"
        Me.pnDatos.Controls.Add(Me.Label12)
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(506, 94)
        Me.Label12.Size = New System.Drawing.Size(90, 21)
        Me.Label12.Text = "Label12"
        Me.pnDatos.Controls.Add(Me.cmbTapa)
        Me.cmbTapa.Name = "cmbTapa"
        Me.cmbTapa.Location = New System.Drawing.Point(506, 118)
        Me.cmbTapa.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblTapa)
        Me.lblTapa.Name = "lblTapa"
        Me.lblTapa.Location = New System.Drawing.Point(598, 118)
        Me.lblTapa.Size = New System.Drawing.Size(110, 21)
        Me.lblTapa.Text = "Tapa"
        Me.pnDatos.Controls.Add(Me.cmbBocasDia)
        Me.cmbBocasDia.Name = "cmbBocasDia"
        Me.cmbBocasDia.Location = New System.Drawing.Point(506, 142)
        Me.cmbBocasDia.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.cmbPosCnxW)
        Me.cmbPosCnxW.Name = "cmbPosCnxW"
        Me.cmbPosCnxW.Location = New System.Drawing.Point(506, 166)
        Me.cmbPosCnxW.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblPosCnxW)
        Me.lblPosCnxW.Name = "lblPosCnxW"
        Me.lblPosCnxW.Location = New System.Drawing.Point(598, 166)
        Me.lblPosCnxW.Size = New System.Drawing.Size(110, 21)
        Me.lblPosCnxW.Text = "PosCnxW"
        Me.pnDatos.Controls.Add(Me.cmbCnxW)
        Me.cmbCnxW.Name = "cmbCnxW"
        Me.cmbCnxW.Location = New System.Drawing.Point(506, 190)
        Me.cmbCnxW.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblCnxW)
        Me.lblCnxW.Name = "lblCnxW"
        Me.lblCnxW.Location = New System.Drawing.Point(598, 190)
        Me.lblCnxW.Size = New System.Drawing.Size(110, 21)
        Me.lblCnxW.Text = "CnxW"
        Me.pnDatos.Controls.Add(Me.cmbControl)
        Me.cmbControl.Name = "cmbControl"
        Me.cmbControl.Location = New System.Drawing.Point(506, 214)
        Me.cmbControl.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblControl)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Location = New System.Drawing.Point(598, 214)
        Me.lblControl.Size = New System.Drawing.Size(110, 21)
        Me.lblControl.Text = "Control"
        Me.pnDatos.Controls.Add(Me.cmbPatas)
        Me.cmbPatas.Name = "cmbPatas"
        Me.cmbPatas.Location = New System.Drawing.Point(506, 238)
        Me.cmbPatas.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblPatas)
        Me.lblPatas.Name = "lblPatas"
        Me.lblPatas.Location = New System.Drawing.Point(598, 238)
        Me.lblPatas.Size = New System.Drawing.Size(110, 21)
        Me.lblPatas.Text = "Patas"
        Me.pnDatos.Controls.Add(Me.cmbRejSop)
        Me.cmbRejSop.Name = "cmbRejSop"
        Me.cmbRejSop.Location = New System.Drawing.Point(756, 22)
        Me.cmbRejSop.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblRejSop)
        Me.lblRejSop.Name = "lblRejSop"
        Me.lblRejSop.Location = New System.Drawing.Point(848, 22)
        Me.lblRejSop.Size = New System.Drawing.Size(110, 21)
        Me.lblRejSop.Text = "RejSop"
        Me.pnDatos.Controls.Add(Me.cmbRej)
        Me.cmbRej.Name = "cmbRej"
        Me.cmbRej.Location = New System.Drawing.Point(756, 46)
        Me.cmbRej.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblRej)
        Me.lblRej.Name = "lblRej"
        Me.lblRej.Location = New System.Drawing.Point(848, 46)
        Me.lblRej.Size = New System.Drawing.Size(110, 21)
        Me.lblRej.Text = "Rej"
        Me.pnDatos.Controls.Add(Me.lblRpmU)
        Me.lblRpmU.Name = "lblRpmU"
        Me.lblRpmU.Location = New System.Drawing.Point(756, 70)
        Me.lblRpmU.Size = New System.Drawing.Size(110, 21)
        Me.lblRpmU.Text = "RpmU"
        Me.pnDatos.Controls.Add(Me.lblRPM)
        Me.lblRPM.Name = "lblRPM"
        Me.lblRPM.Location = New System.Drawing.Point(868, 70)
        Me.lblRPM.Size = New System.Drawing.Size(110, 21)
        Me.lblRPM.Text = "RPM"
        Me.pnDatos.Controls.Add(Me.btnRpm100u)
        Me.btnRpm100u.Name = "btnRpm100u"
        Me.btnRpm100u.Location = New System.Drawing.Point(756, 94)
        Me.btnRpm100u.Size = New System.Drawing.Size(90, 21)
        Me.btnRpm100u.Text = "Rpm100u"
        Me.pnDatos.Controls.Add(Me.btnRpm75u)
        Me.btnRpm75u.Name = "btnRpm75u"
        Me.btnRpm75u.Location = New System.Drawing.Point(756, 118)
        Me.btnRpm75u.Size = New System.Drawing.Size(90, 21)
        Me.btnRpm75u.Text = "Rpm75u"
        Me.pnDatos.Controls.Add(Me.btnRpm25u)
        Me.btnRpm25u.Name = "btnRpm25u"
        Me.btnRpm25u.Location = New System.Drawing.Point(756, 142)
        Me.btnRpm25u.Size = New System.Drawing.Size(90, 21)
        Me.btnRpm25u.Text = "Rpm25u"
        Me.pnDatos.Controls.Add(Me.btnRpm50u)
        Me.btnRpm50u.Name = "btnRpm50u"
        Me.btnRpm50u.Location = New System.Drawing.Point(756, 166)
        Me.btnRpm50u.Size = New System.Drawing.Size(90, 21)
        Me.btnRpm50u.Text = "Rpm50u"
        Me.pnDatos.Controls.Add(Me.cmbBomba)
        Me.cmbBomba.Name = "cmbBomba"
        Me.cmbBomba.Location = New System.Drawing.Point(756, 190)
        Me.cmbBomba.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblBomba)
        Me.lblBomba.Name = "lblBomba"
        Me.lblBomba.Location = New System.Drawing.Point(848, 190)
        Me.lblBomba.Size = New System.Drawing.Size(110, 21)
        Me.lblBomba.Text = "Bomba"
        Me.pnDatos.Controls.Add(Me.cmbRemate)
        Me.cmbRemate.Name = "cmbRemate"
        Me.cmbRemate.Location = New System.Drawing.Point(756, 214)
        Me.cmbRemate.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblRemate)
        Me.lblRemate.Name = "lblRemate"
        Me.lblRemate.Location = New System.Drawing.Point(848, 214)
        Me.lblRemate.Size = New System.Drawing.Size(110, 21)
        Me.lblRemate.Text = "Remate"
        Me.pnDatos.Controls.Add(Me.cmbAisla)
        Me.cmbAisla.Name = "cmbAisla"
        Me.cmbAisla.Location = New System.Drawing.Point(756, 238)
        Me.cmbAisla.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblAisla)
        Me.lblAisla.Name = "lblAisla"
        Me.lblAisla.Location = New System.Drawing.Point(848, 238)
        Me.lblAisla.Size = New System.Drawing.Size(110, 21)
        Me.lblAisla.Text = "Aisla"
        Me.pnDatos.Controls.Add(Me.Label8)
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(1006, 22)
        Me.Label8.Size = New System.Drawing.Size(90, 21)
        Me.Label8.Text = "Label8"
        Me.pnDatos.Controls.Add(Me.Label17)
        Me.Label17.Name = "Label17"
        Me.Label17.Location = New System.Drawing.Point(1006, 46)
        Me.Label17.Size = New System.Drawing.Size(90, 21)
        Me.Label17.Text = "Label17"
        Me.pnDatos.Controls.Add(Me.Label13)
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(1006, 70)
        Me.Label13.Size = New System.Drawing.Size(90, 21)
        Me.Label13.Text = "Label13"
        Me.pnDatos.Controls.Add(Me.Label14)
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(1006, 94)
        Me.Label14.Size = New System.Drawing.Size(90, 21)
        Me.Label14.Text = "Label14"
        Me.pnDatos.Controls.Add(Me.lblCalor04)
        Me.lblCalor04.Name = "lblCalor04"
        Me.lblCalor04.Location = New System.Drawing.Point(1006, 118)
        Me.lblCalor04.Size = New System.Drawing.Size(110, 21)
        Me.lblCalor04.Text = "Calor04"
        Me.pnDatos.Controls.Add(Me.lblFrio04)
        Me.lblFrio04.Name = "lblFrio04"
        Me.lblFrio04.Location = New System.Drawing.Point(1006, 142)
        Me.lblFrio04.Size = New System.Drawing.Size(110, 21)
        Me.lblFrio04.Text = "Frio04"
        Me.pnDatos.Controls.Add(Me.Label7)
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(1006, 166)
        Me.Label7.Size = New System.Drawing.Size(90, 21)
        Me.Label7.Text = "Label7"
        Me.pnDatos.Controls.Add(Me.Label3)
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(1006, 190)
        Me.Label3.Size = New System.Drawing.Size(90, 21)
        Me.Label3.Text = "Label3"
        Me.pnDatos.Controls.Add(Me.cmbBocas)
        Me.cmbBocas.Name = "cmbBocas"
        Me.cmbBocas.Location = New System.Drawing.Point(1006, 214)
        Me.cmbBocas.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblC)
        Me.lblC.Name = "lblC"
        Me.lblC.Location = New System.Drawing.Point(1006, 238)
        Me.lblC.Size = New System.Drawing.Size(110, 21)
        Me.lblC.Text = "C"
        Me.pnDatos.Controls.Add(Me.lblf)
        Me.lblf.Name = "lblf"
        Me.lblf.Location = New System.Drawing.Point(1256, 22)
        Me.lblf.Size = New System.Drawing.Size(110, 21)
        Me.lblf.Text = "f"
        Me.pnDatos.Controls.Add(Me.lblPrimario1)
        Me.lblPrimario1.Name = "lblPrimario1"
        Me.lblPrimario1.Location = New System.Drawing.Point(1256, 46)
        Me.lblPrimario1.Size = New System.Drawing.Size(110, 21)
        Me.lblPrimario1.Text = "Primario1"
        Me.pnDatos.Controls.Add(Me.lblHabitacion1)
        Me.lblHabitacion1.Name = "lblHabitacion1"
        Me.lblHabitacion1.Location = New System.Drawing.Point(1256, 70)
        Me.lblHabitacion1.Size = New System.Drawing.Size(110, 21)
        Me.lblHabitacion1.Text = "Habitacion1"
        Me.pnDatos.Controls.Add(Me.Label42)
        Me.Label42.Name = "Label42"
        Me.Label42.Location = New System.Drawing.Point(1256, 94)
        Me.Label42.Size = New System.Drawing.Size(90, 21)
        Me.Label42.Text = "Label42"
        Me.pnDatos.Controls.Add(Me.btnCarcasa)
        Me.btnCarcasa.Name = "btnCarcasa"
        Me.btnCarcasa.Location = New System.Drawing.Point(1256, 118)
        Me.btnCarcasa.Size = New System.Drawing.Size(90, 21)
        Me.btnCarcasa.Text = "Carcasa"
        Me.pnDatos.Controls.Add(Me.cmbCarcasa)
        Me.cmbCarcasa.Name = "cmbCarcasa"
        Me.cmbCarcasa.Location = New System.Drawing.Point(1348, 118)
        Me.cmbCarcasa.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblCarcasa)
        Me.lblCarcasa.Name = "lblCarcasa"
        Me.lblCarcasa.Location = New System.Drawing.Point(1440, 118)
        Me.lblCarcasa.Size = New System.Drawing.Size(110, 21)
        Me.lblCarcasa.Text = "Carcasa"
        Me.pnDatos.Controls.Add(Me.cmbVrVar)
        Me.cmbVrVar.Name = "cmbVrVar"
        Me.cmbVrVar.Location = New System.Drawing.Point(1256, 142)
        Me.cmbVrVar.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label25)
        Me.Label25.Name = "Label25"
        Me.Label25.Location = New System.Drawing.Point(1256, 166)
        Me.Label25.Size = New System.Drawing.Size(90, 21)
        Me.Label25.Text = "Label25"
        Me.pnDatos.Controls.Add(Me.Label21)
        Me.Label21.Name = "Label21"
        Me.Label21.Location = New System.Drawing.Point(1256, 190)
        Me.Label21.Size = New System.Drawing.Size(90, 21)
        Me.Label21.Text = "Label21"
        Me.pnDatos.Controls.Add(Me.FlatComboBox1)
        Me.FlatComboBox1.Name = "FlatComboBox1"
        Me.FlatComboBox1.Location = New System.Drawing.Point(1256, 214)
        Me.FlatComboBox1.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label5)
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(1256, 238)
        Me.Label5.Size = New System.Drawing.Size(90, 21)
        Me.Label5.Text = "Label5"
        Me.pnDatos.Controls.Add(Me.FlatComboBox2)
        Me.FlatComboBox2.Name = "FlatComboBox2"
        Me.FlatComboBox2.Location = New System.Drawing.Point(1506, 22)
        Me.FlatComboBox2.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label20)
        Me.Label20.Name = "Label20"
        Me.Label20.Location = New System.Drawing.Point(1506, 46)
        Me.Label20.Size = New System.Drawing.Size(90, 21)
        Me.Label20.Text = "Label20"
        Me.pnDatos.Controls.Add(Me.FlatComboBox3)
        Me.FlatComboBox3.Name = "FlatComboBox3"
        Me.FlatComboBox3.Location = New System.Drawing.Point(1506, 70)
        Me.FlatComboBox3.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label23)
        Me.Label23.Name = "Label23"
        Me.Label23.Location = New System.Drawing.Point(1506, 94)
        Me.Label23.Size = New System.Drawing.Size(90, 21)
        Me.Label23.Text = "Label23"
        Me.pnDatos.Controls.Add(Me.FlatComboBox4)
        Me.FlatComboBox4.Name = "FlatComboBox4"
        Me.FlatComboBox4.Location = New System.Drawing.Point(1506, 118)
        Me.FlatComboBox4.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label24)
        Me.Label24.Name = "Label24"
        Me.Label24.Location = New System.Drawing.Point(1506, 142)
        Me.Label24.Size = New System.Drawing.Size(90, 21)
        Me.Label24.Text = "Label24"
        Me.pnDatos.Controls.Add(Me.FlatComboBox5)
        Me.FlatComboBox5.Name = "FlatComboBox5"
        Me.FlatComboBox5.Location = New System.Drawing.Point(1506, 166)
        Me.FlatComboBox5.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label28)
        Me.Label28.Name = "Label28"
        Me.Label28.Location = New System.Drawing.Point(1506, 190)
        Me.Label28.Size = New System.Drawing.Size(90, 21)
        Me.Label28.Text = "Label28"
        Me.pnDatos.Controls.Add(Me.FlatComboBox6)
        Me.FlatComboBox6.Name = "FlatComboBox6"
        Me.FlatComboBox6.Location = New System.Drawing.Point(1506, 214)
        Me.FlatComboBox6.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label29)
        Me.Label29.Name = "Label29"
        Me.Label29.Location = New System.Drawing.Point(1506, 238)
        Me.Label29.Size = New System.Drawing.Size(90, 21)
        Me.Label29.Text = "Label29"
        Me.pnDatos.Controls.Add(Me.FlatComboBox7)
        Me.FlatComboBox7.Name = "FlatComboBox7"
        Me.FlatComboBox7.Location = New System.Drawing.Point(1756, 22)
        Me.FlatComboBox7.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label31)
        Me.Label31.Name = "Label31"
        Me.Label31.Location = New System.Drawing.Point(1756, 46)
        Me.Label31.Size = New System.Drawing.Size(90, 21)
        Me.Label31.Text = "Label31"
        Me.pnDatos.Controls.Add(Me.FlatComboBox8)
        Me.FlatComboBox8.Name = "FlatComboBox8"
        Me.FlatComboBox8.Location = New System.Drawing.Point(1756, 70)
        Me.FlatComboBox8.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label32)
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(1756, 94)
        Me.Label32.Size = New System.Drawing.Size(90, 21)
        Me.Label32.Text = "Label32"
        Me.pnDatos.Controls.Add(Me.FlatComboBox9)
        Me.FlatComboBox9.Name = "FlatComboBox9"
        Me.FlatComboBox9.Location = New System.Drawing.Point(1756, 118)
        Me.FlatComboBox9.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label33)
        Me.Label33.Name = "Label33"
        Me.Label33.Location = New System.Drawing.Point(1756, 142)
        Me.Label33.Size = New System.Drawing.Size(90, 21)
        Me.Label33.Text = "Label33"
        Me.pnDatos.Controls.Add(Me.FlatComboBox10)
        Me.FlatComboBox10.Name = "FlatComboBox10"
        Me.FlatComboBox10.Location = New System.Drawing.Point(1756, 166)
        Me.FlatComboBox10.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label37)
        Me.Label37.Name = "Label37"
        Me.Label37.Location = New System.Drawing.Point(1756, 190)
        Me.Label37.Size = New System.Drawing.Size(90, 21)
        Me.Label37.Text = "Label37"
        Me.pnDatos.Controls.Add(Me.btnCancelar)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Location = New System.Drawing.Point(1756, 214)
        Me.btnCancelar.Size = New System.Drawing.Size(90, 21)
        Me.btnCancelar.Text = "Cancelar"
        Me.pnDatos.Controls.Add(Me.btnAceptar)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Location = New System.Drawing.Point(1756, 238)
        Me.btnAceptar.Size = New System.Drawing.Size(90, 21)
        Me.btnAceptar.Text = "Aceptar"
        Me.pnDatos.Controls.Add(Me.Label27)
        Me.pnDatos.Controls.Add(Me.cmbValW)
        Me.cmbValW.Name = "cmbValW"
        Me.cmbValW.Location = New System.Drawing.Point(2006, 46)
        Me.cmbValW.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblRegW)
        Me.lblRegW.Name = "lblRegW"
        Me.lblRegW.Location = New System.Drawing.Point(2006, 70)
        Me.lblRegW.Size = New System.Drawing.Size(110, 21)
        Me.lblRegW.Text = "RegW"
        Me.pnDatos.Controls.Add(Me.cmbActW)
        Me.cmbActW.Name = "cmbActW"
        Me.cmbActW.Location = New System.Drawing.Point(2006, 94)
        Me.cmbActW.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.lblPrimario)
        Me.lblPrimario.Name = "lblPrimario"
        Me.lblPrimario.Location = New System.Drawing.Point(2006, 118)
        Me.lblPrimario.Size = New System.Drawing.Size(110, 21)
        Me.lblPrimario.Text = "Primario"
        Me.pnDatos.Controls.Add(Me.lblModelo)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Location = New System.Drawing.Point(2006, 142)
        Me.lblModelo.Size = New System.Drawing.Size(110, 21)
        Me.lblModelo.Text = "Modelo"
        Me.pnDatos.Controls.Add(Me.cmbModelo)
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Location = New System.Drawing.Point(2118, 142)
        Me.cmbModelo.Size = New System.Drawing.Size(90, 21)
        Me.pnDatos.Controls.Add(Me.Label57)
        Me.pnCalculo.Controls.Add(Me.lblCW)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Location = New System.Drawing.Point(6, 22)
        Me.lblCW.Size = New System.Drawing.Size(110, 21)
        Me.lblCW.Text = "CW"
        Me.pnCalculo.Controls.Add(Me.txtCW_C)
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Location = New System.Drawing.Point(118, 22)
        Me.txtCW_C.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.txtCW_F)
        Me.txtCW_F.Name = "txtCW_F"
        Me.txtCW_F.Location = New System.Drawing.Point(210, 22)
        Me.txtCW_F.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblHR)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Location = New System.Drawing.Point(6, 46)
        Me.lblHR.Size = New System.Drawing.Size(110, 21)
        Me.lblHR.Text = "HR"
        Me.pnCalculo.Controls.Add(Me.txtHR_C)
        Me.txtHR_C.Name = "txtHR_C"
        Me.txtHR_C.Location = New System.Drawing.Point(118, 46)
        Me.txtHR_C.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.txtHR_F)
        Me.txtHR_F.Name = "txtHR_F"
        Me.txtHR_F.Location = New System.Drawing.Point(210, 46)
        Me.txtHR_F.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblTr)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Location = New System.Drawing.Point(6, 70)
        Me.lblTr.Size = New System.Drawing.Size(110, 21)
        Me.lblTr.Text = "Tr"
        Me.pnCalculo.Controls.Add(Me.txtTR_C)
        Me.txtTR_C.Name = "txtTR_C"
        Me.txtTR_C.Location = New System.Drawing.Point(118, 70)
        Me.txtTR_C.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.txtTR_F)
        Me.txtTR_F.Name = "txtTR_F"
        Me.txtTR_F.Location = New System.Drawing.Point(210, 70)
        Me.txtTR_F.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblTSW)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Location = New System.Drawing.Point(6, 94)
        Me.lblTSW.Size = New System.Drawing.Size(110, 21)
        Me.lblTSW.Text = "TSW"
        Me.pnCalculo.Controls.Add(Me.txtTSW_C)
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Location = New System.Drawing.Point(118, 94)
        Me.txtTSW_C.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.txtTSW_F)
        Me.txtTSW_F.Name = "txtTSW_F"
        Me.txtTSW_F.Location = New System.Drawing.Point(210, 94)
        Me.txtTSW_F.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblTEW)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Location = New System.Drawing.Point(6, 118)
        Me.lblTEW.Size = New System.Drawing.Size(110, 21)
        Me.lblTEW.Text = "TEW"
        Me.pnCalculo.Controls.Add(Me.txtTEW_C)
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Location = New System.Drawing.Point(118, 118)
        Me.txtTEW_C.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.txtTEW_F)
        Me.txtTEW_F.Name = "txtTEW_F"
        Me.txtTEW_F.Location = New System.Drawing.Point(210, 118)
        Me.txtTEW_F.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.txtVr)
        Me.txtVr.Name = "txtVr"
        Me.txtVr.Location = New System.Drawing.Point(6, 142)
        Me.txtVr.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblVr)
        Me.lblVr.Name = "lblVr"
        Me.lblVr.Location = New System.Drawing.Point(98, 142)
        Me.lblVr.Size = New System.Drawing.Size(110, 21)
        Me.lblVr.Text = "Vr"
        Me.pnCalculo.Controls.Add(Me.txtTPR_C)
        Me.txtTPR_C.Name = "txtTPR_C"
        Me.txtTPR_C.Location = New System.Drawing.Point(6, 166)
        Me.txtTPR_C.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblTpr)
        Me.lblTpr.Name = "lblTpr"
        Me.lblTpr.Location = New System.Drawing.Point(98, 166)
        Me.lblTpr.Size = New System.Drawing.Size(110, 21)
        Me.lblTpr.Text = "Tpr"
        Me.pnCalculo.Controls.Add(Me.txtTPR_F)
        Me.txtTPR_F.Name = "txtTPR_F"
        Me.txtTPR_F.Location = New System.Drawing.Point(210, 166)
        Me.txtTPR_F.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblVpr)
        Me.lblVpr.Name = "lblVpr"
        Me.lblVpr.Location = New System.Drawing.Point(6, 190)
        Me.lblVpr.Size = New System.Drawing.Size(110, 21)
        Me.lblVpr.Text = "Vpr"
        Me.pnCalculo.Controls.Add(Me.txtVpr)
        Me.txtVpr.Name = "txtVpr"
        Me.txtVpr.Location = New System.Drawing.Point(118, 190)
        Me.txtVpr.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lstVpr)
        Me.lstVpr.Name = "lstVpr"
        Me.lstVpr.Location = New System.Drawing.Point(210, 190)
        Me.lstVpr.Size = New System.Drawing.Size(90, 60)
        Me.pnCalculo.Controls.Add(Me.txtHRP_C)
        Me.txtHRP_C.Name = "txtHRP_C"
        Me.txtHRP_C.Location = New System.Drawing.Point(6, 254)
        Me.txtHRP_C.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblHRp)
        Me.lblHRp.Name = "lblHRp"
        Me.lblHRp.Location = New System.Drawing.Point(98, 254)
        Me.lblHRp.Size = New System.Drawing.Size(110, 21)
        Me.lblHRp.Text = "HRp"
        Me.pnCalculo.Controls.Add(Me.txtHRP_F)
        Me.txtHRP_F.Name = "txtHRP_F"
        Me.txtHRP_F.Location = New System.Drawing.Point(210, 254)
        Me.txtHRP_F.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblAltitud)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Location = New System.Drawing.Point(6, 278)
        Me.lblAltitud.Size = New System.Drawing.Size(110, 21)
        Me.lblAltitud.Text = "Altitud"
        Me.pnCalculo.Controls.Add(Me.txtAltitud)
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Location = New System.Drawing.Point(118, 278)
        Me.txtAltitud.Size = New System.Drawing.Size(90, 21)
        Me.pnCalculo.Controls.Add(Me.lblLG)
        Me.lblLG.Name = "lblLG"
        Me.lblLG.Location = New System.Drawing.Point(256, 22)
        Me.lblLG.Size = New System.Drawing.Size(110, 21)
        Me.lblLG.Text = "LG"
        Me.pnCalculo.Controls.Add(Me.lblLG_u)
        Me.lblLG_u.Name = "lblLG_u"
        Me.lblLG_u.Location = New System.Drawing.Point(368, 22)
        Me.lblLG_u.Size = New System.Drawing.Size(110, 21)
        Me.lblLG_u.Text = "LG_u"
        Me.pnCalculo.Controls.Add(Me.txtLG)
        Me.txtLG.Name = "txtLG"
        Me.txtLG.Location = New System.Drawing.Point(480, 22)
        Me.txtLG.Size = New System.Drawing.Size(90, 21)
        Me.pnRes1.Controls.Add(Me.txtHRr_C)
        Me.txtHRr_C.Name = "txtHRr_C"
        Me.txtHRr_C.Location = New System.Drawing.Point(6, 22)
        Me.txtHRr_C.Size = New System.Drawing.Size(90, 21)
        Me.txtHRr_C.Text = "HRr_C"
        Me.pnRes1.Controls.Add(Me.lblHRr)
        Me.lblHRr.Name = "lblHRr"
        Me.lblHRr.Location = New System.Drawing.Point(98, 22)
        Me.lblHRr.Size = New System.Drawing.Size(110, 21)
        Me.lblHRr.Text = "HRr"
        Me.pnRes1.Controls.Add(Me.txtHRr_F)
        Me.txtHRr_F.Name = "txtHRr_F"
        Me.txtHRr_F.Location = New System.Drawing.Point(210, 22)
        Me.txtHRr_F.Size = New System.Drawing.Size(90, 21)
        Me.txtHRr_F.Text = "HRr_F"
        Me.pnRes1.Controls.Add(Me.txtCWr_C)
        Me.txtCWr_C.Name = "txtCWr_C"
        Me.txtCWr_C.Location = New System.Drawing.Point(6, 46)
        Me.txtCWr_C.Size = New System.Drawing.Size(90, 21)
        Me.txtCWr_C.Text = "CWr_C"
        Me.pnRes1.Controls.Add(Me.lblCWr)
        Me.lblCWr.Name = "lblCWr"
        Me.lblCWr.Location = New System.Drawing.Point(98, 46)
        Me.lblCWr.Size = New System.Drawing.Size(110, 21)
        Me.lblCWr.Text = "CWr"
        Me.pnRes1.Controls.Add(Me.txtCWr_F)
        Me.txtCWr_F.Name = "txtCWr_F"
        Me.txtCWr_F.Location = New System.Drawing.Point(210, 46)
        Me.txtCWr_F.Size = New System.Drawing.Size(90, 21)
        Me.txtCWr_F.Text = "CWr_F"
        Me.pnRes1.Controls.Add(Me.txtTRr_C)
        Me.txtTRr_C.Name = "txtTRr_C"
        Me.txtTRr_C.Location = New System.Drawing.Point(6, 70)
        Me.txtTRr_C.Size = New System.Drawing.Size(90, 21)
        Me.txtTRr_C.Text = "TRr_C"
        Me.pnRes1.Controls.Add(Me.lblTRr)
        Me.lblTRr.Name = "lblTRr"
        Me.lblTRr.Location = New System.Drawing.Point(98, 70)
        Me.lblTRr.Size = New System.Drawing.Size(110, 21)
        Me.lblTRr.Text = "TRr"
        Me.pnRes1.Controls.Add(Me.txtTRr_F)
        Me.txtTRr_F.Name = "txtTRr_F"
        Me.txtTRr_F.Location = New System.Drawing.Point(210, 70)
        Me.txtTRr_F.Size = New System.Drawing.Size(90, 21)
        Me.txtTRr_F.Text = "TRr_F"
        Me.pnRes1.Controls.Add(Me.txtTEWr_C)
        Me.txtTEWr_C.Name = "txtTEWr_C"
        Me.txtTEWr_C.Location = New System.Drawing.Point(6, 94)
        Me.txtTEWr_C.Size = New System.Drawing.Size(90, 21)
        Me.txtTEWr_C.Text = "TEWr_C"
        Me.pnRes1.Controls.Add(Me.lblTEWR)
        Me.lblTEWR.Name = "lblTEWR"
        Me.lblTEWR.Location = New System.Drawing.Point(98, 94)
        Me.lblTEWR.Size = New System.Drawing.Size(110, 21)
        Me.lblTEWR.Text = "TEWR"
        Me.pnRes1.Controls.Add(Me.txtTEWr_F)
        Me.txtTEWr_F.Name = "txtTEWr_F"
        Me.txtTEWr_F.Location = New System.Drawing.Point(210, 94)
        Me.txtTEWr_F.Size = New System.Drawing.Size(90, 21)
        Me.txtTEWr_F.Text = "TEWr_F"
        Me.pnRes1.Controls.Add(Me.txtTSWr_C)
        Me.txtTSWr_C.Name = "txtTSWr_C"
        Me.txtTSWr_C.Location = New System.Drawing.Point(6, 118)
        Me.txtTSWr_C.Size = New System.Drawing.Size(90, 21)
        Me.txtTSWr_C.Text = "TSWr_C"
        Me.pnRes1.Controls.Add(Me.lblTSWr)
        Me.lblTSWr.Name = "lblTSWr"
        Me.lblTSWr.Location = New System.Drawing.Point(98, 118)
        Me.lblTSWr.Size = New System.Drawing.Size(110, 21)
        Me.lblTSWr.Text = "TSWr"
        Me.pnRes1.Controls.Add(Me.txtTSWr_F)
        Me.txtTSWr_F.Name = "txtTSWr_F"
        Me.txtTSWr_F.Location = New System.Drawing.Point(210, 118)
        Me.txtTSWr_F.Size = New System.Drawing.Size(90, 21)
        Me.txtTSWr_F.Text = "TSWr_F"
        Me.pnRes1.Controls.Add(Me.lblVPRr)
        Me.lblVPRr.Name = "lblVPRr"
        Me.lblVPRr.Location = New System.Drawing.Point(6, 142)
        Me.lblVPRr.Size = New System.Drawing.Size(110, 21)
        Me.lblVPRr.Text = "VPRr"
        Me.pnRes1.Controls.Add(Me.txtVPRr)
        Me.txtVPRr.Name = "txtVPRr"
        Me.txtVPRr.Location = New System.Drawing.Point(118, 142)
        Me.txtVPRr.Size = New System.Drawing.Size(90, 21)
        Me.txtVPRr.Text = "VPRr"
        Me.pnRes1.Controls.Add(Me.lblVRr)
        Me.lblVRr.Name = "lblVRr"
        Me.lblVRr.Location = New System.Drawing.Point(6, 166)
        Me.lblVRr.Size = New System.Drawing.Size(110, 21)
        Me.lblVRr.Text = "VRr"
        Me.pnRes1.Controls.Add(Me.txtVRr)
        Me.txtVRr.Name = "txtVRr"
        Me.txtVRr.Location = New System.Drawing.Point(118, 166)
        Me.txtVRr.Size = New System.Drawing.Size(90, 21)
        Me.txtVRr.Text = "VRr"
        Me.pnRes1.Controls.Add(Me.txtVRLSr)
        Me.txtVRLSr.Name = "txtVRLSr"
        Me.txtVRLSr.Location = New System.Drawing.Point(6, 190)
        Me.txtVRLSr.Size = New System.Drawing.Size(90, 21)
        Me.txtVRLSr.Text = "VRLSr"
        Me.pnRes1.Controls.Add(Me.txtTPRr_C)
        Me.txtTPRr_C.Name = "txtTPRr_C"
        Me.txtTPRr_C.Location = New System.Drawing.Point(6, 214)
        Me.txtTPRr_C.Size = New System.Drawing.Size(90, 21)
        Me.txtTPRr_C.Text = "TPRr_C"
        Me.pnRes1.Controls.Add(Me.lblTPRr)
        Me.lblTPRr.Name = "lblTPRr"
        Me.lblTPRr.Location = New System.Drawing.Point(98, 214)
        Me.lblTPRr.Size = New System.Drawing.Size(110, 21)
        Me.lblTPRr.Text = "TPRr"
        Me.pnRes1.Controls.Add(Me.txtTPRr_F)
        Me.txtTPRr_F.Name = "txtTPRr_F"
        Me.txtTPRr_F.Location = New System.Drawing.Point(210, 214)
        Me.txtTPRr_F.Size = New System.Drawing.Size(90, 21)
        Me.txtTPRr_F.Text = "TPRr_F"
        Me.pnRes1.Controls.Add(Me.txtVPRLSr)
        Me.txtVPRLSr.Name = "txtVPRLSr"
        Me.txtVPRLSr.Location = New System.Drawing.Point(6, 238)
        Me.txtVPRLSr.Size = New System.Drawing.Size(90, 21)
        Me.txtVPRLSr.Text = "VPRLSr"
        Me.pnRes1.Controls.Add(Me.txtHRPr_C)
        Me.txtHRPr_C.Name = "txtHRPr_C"
        Me.txtHRPr_C.Location = New System.Drawing.Point(256, 22)
        Me.txtHRPr_C.Size = New System.Drawing.Size(90, 21)
        Me.txtHRPr_C.Text = "HRPr_C"
        Me.pnRes1.Controls.Add(Me.lblHRPr)
        Me.lblHRPr.Name = "lblHRPr"
        Me.lblHRPr.Location = New System.Drawing.Point(348, 22)
        Me.lblHRPr.Size = New System.Drawing.Size(110, 21)
        Me.lblHRPr.Text = "HRPr"
        Me.pnRes1.Controls.Add(Me.txtHRPr_F)
        Me.txtHRPr_F.Name = "txtHRPr_F"
        Me.txtHRPr_F.Location = New System.Drawing.Point(460, 22)
        Me.txtHRPr_F.Size = New System.Drawing.Size(90, 21)
        Me.txtHRPr_F.Text = "HRPr_F"
        Me.pnRes1.Controls.Add(Me.lblVENTRADA)
        Me.lblVENTRADA.Name = "lblVENTRADA"
        Me.lblVENTRADA.Location = New System.Drawing.Point(256, 46)
        Me.lblVENTRADA.Size = New System.Drawing.Size(110, 21)
        Me.lblVENTRADA.Text = "VENTRADA"
        Me.pnRes1.Controls.Add(Me.txtVENTRADA)
        Me.txtVENTRADA.Name = "txtVENTRADA"
        Me.txtVENTRADA.Location = New System.Drawing.Point(368, 46)
        Me.txtVENTRADA.Size = New System.Drawing.Size(90, 21)
        Me.txtVENTRADA.Text = "VENTRADA"
        Me.pnRes1.Controls.Add(Me.txtTPC)
        Me.txtTPC.Name = "txtTPC"
        Me.txtTPC.Location = New System.Drawing.Point(256, 70)
        Me.txtTPC.Size = New System.Drawing.Size(90, 21)
        Me.txtTPC.Text = "TPC"
        Me.pnRes1.Controls.Add(Me.txtQTT_C)
        Me.pnRes1.Controls.Add(Me.txtSpfr)
        Me.pnRes1.Controls.Add(Me.lblSpfr)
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
