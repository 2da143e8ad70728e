' Rebuilt layout: the first part(s) of this form's InitializeComponent were missing; this creates
' the controls that the form's code uses and places those that the remaining parts do not place.
Imports System.Windows.Forms
Imports belvovia.controles

Partial Class frmCULTRASL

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
        Me.cmbUso = New belvovia.controles.FlatComboBox()
        Me.lblGAMA = New Label()
        Me.cmbGAMA = New belvovia.controles.FlatComboBox()
        Me.picCULTRASL = New PictureBox()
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
        Me.cmbNW = New belvovia.controles.FlatComboBox()
        Me.lblNW = New Label()
        Me.pnOpciones = New belvovia.controles.miPanelTitulo()
        Me.cmbBOCADIM = New belvovia.controles.FlatComboBox()
        Me.dgModels = New belvovia.controles.miDGW()
        Me.txtTPR_C = New belvovia.controles.mCaja()
        Me.lblTpr = New Label()
        Me.txtTPR_F = New belvovia.controles.mCaja()
        Me.Label8 = New Label()
        Me.pnPrimario = New Panel()
        Me.lblVpr = New Label()
        Me.txtVpr = New belvovia.controles.mCaja()
        Me.lstVpr = New System.Windows.Forms.ComboBox()
        Me.lblCalor04 = New System.Windows.Forms.Label()
        Me.lblFrio04 = New System.Windows.Forms.Label()
        Me.txtHRP_C = New belvovia.controles.mCaja()
        Me.lblHRp = New System.Windows.Forms.Label()
        Me.txtHRP_F = New belvovia.controles.mCaja()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblAltitud = New System.Windows.Forms.Label()
        Me.txtAltitud = New belvovia.controles.mCaja()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbBOCAPOS = New belvovia.controles.FlatComboBox()
        Me.cmbVrVar = New System.Windows.Forms.ComboBox()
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
        Me.picE = New System.Windows.Forms.PictureBox()
        Me.picD = New System.Windows.Forms.PictureBox()
        Me.picJ = New System.Windows.Forms.PictureBox()
        Me.picP = New System.Windows.Forms.PictureBox()
        Me.lblALTURA = New System.Windows.Forms.Label()
        Me.cmbDIFABCOLOR = New belvovia.controles.FlatComboBox()
        Me.lblDIFAB = New System.Windows.Forms.Label()
        Me.cmbDIFAB = New belvovia.controles.FlatComboBox()
        Me.cmbDIFZU = New belvovia.controles.FlatComboBox()
        Me.cmbDIFZUCOLOR = New FlatComboBox()
        Me.lblDIFZU = New System.Windows.Forms.Label()
        Me.cmbMONTAJE = New FlatComboBox()
        Me.lblMONTAJE = New Label()
        Me.cmbCARCASACOLOR = New FlatComboBox()
        Me.lblCARCASACOLOR = New Label()
        Me.cmbCONTROL = New FlatComboBox()
        Me.lblCONTROL = New Label()
        Me.cmbCNXELEC = New FlatComboBox()
        Me.lblCNXELEC = New Label()
        Me.cmbBOMBA = New FlatComboBox()
        Me.lblBOMBA = New Label()
        Me.cmbEVACUACION = New FlatComboBox()
        Me.lblEVACUACION = New Label()
        Me.cmbCNXHIDRAPOS = New FlatComboBox()
        Me.lblCNXHIDRAPOS = New Label()
        Me.tsBIM = New ToolStripButton()
        Me.cmbALTURA = New FlatComboBox()
        Me.lblPrimario = New Label()
        Me.lblCNXHIDRAREG = New Label()
        Me.cmbCNXHIDRAREG = New FlatComboBox()
        Me.cmbMARCO = New FlatComboBox()
        Me.lblMARCO = New Label()
        Me.cmbSUJECION = New FlatComboBox()
        Me.lblSUJECION = New Label()
        Me.cmbInstalacion = New FlatComboBox()
        Me.lblInstalacion = New System.Windows.Forms.Label()
        Me.lblUso = New System.Windows.Forms.Label()
        Me.btnCurva = New System.Windows.Forms.CheckBox()
        Me.spnResultado = New System.Windows.Forms.Panel()
        Me.pnRes1 = New belvovia.controles.miPanelRayas()
        Me.lblVENTRADA = New System.Windows.Forms.Label()
        Me.txtVENTRADA = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnPrimarioPar = New System.Windows.Forms.Panel()
        Me.lblPrimario1 = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblVPRr = New System.Windows.Forms.Label()
        Me.lblf = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTPRr_F = New System.Windows.Forms.Label()
        Me.lblTPRr = New System.Windows.Forms.Label()
        Me.txtTPRr_C = New System.Windows.Forms.Label()
        Me.txtHRPr_C = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblHRPr = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtHRPr_F = New System.Windows.Forms.Label()
        Me.txtVPRLSr = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtVPRr = New System.Windows.Forms.Label()
        Me.lblHabitacion1 = New System.Windows.Forms.Label()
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
        Me.txtConsumo = New System.Windows.Forms.Label()
        Me.lblConsumo = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnPrimarioRes = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtQTP_C = New System.Windows.Forms.Label()
        Me.txtQTP_F = New System.Windows.Forms.Label()
        Me.lblQTP = New System.Windows.Forms.Label()
        Me.txtLWAr = New System.Windows.Forms.Label()
        Me.lblLWAr = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCalor02 = New System.Windows.Forms.Label()
        Me.lblFrio02 = New System.Windows.Forms.Label()
        Me.txtTSAr_C = New System.Windows.Forms.Label()
        Me.txtHRSr_C = New System.Windows.Forms.Label()
        Me.txtAPWr_C = New System.Windows.Forms.Label()
        Me.txtQT_C = New System.Windows.Forms.Label()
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
        Me.lblDbaMsj = New Label()
        Me.Label27 = New Label()
        Me.txtQTT_C = New Label()
        Me.txtQTT_F = New Label()
        Me.lblQTT = New Label()
        Me.txtSpfr = New Label()
        Me.lblSpfr = New Label()
        Me.Label57 = New Label()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCULTRASL, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.MiPanelTitulo1.SuspendLayout()
        Me.pnVr.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.pnPrimario.SuspendLayout()
        Me.spnImg.SuspendLayout()
        Me.spnResultado.SuspendLayout()
        Me.pnRes1.SuspendLayout()
        Me.pnPrimarioPar.SuspendLayout()
        Me.pnRes2.SuspendLayout()
        Me.pnRuido.SuspendLayout()
        Me.pnPrimarioRes.SuspendLayout()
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
        Me.spnInicio.Controls.Add(Me.picCULTRASL)
        Me.picCULTRASL.Name = "picCULTRASL"
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Location = New System.Drawing.Point(133, 3)
        Me.pnCalculo.Size = New System.Drawing.Size(250, 296)
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Location = New System.Drawing.Point(386, 3)
        Me.pnDatos.Size = New System.Drawing.Size(250, 296)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Location = New System.Drawing.Point(639, 3)
        Me.pnOpciones.Size = New System.Drawing.Size(338, 296)
        Me.pnCalculo.Controls.Add(Me.lblGAMA)
        Me.lblGAMA.Name = "lblGAMA"
        Me.pnCalculo.Controls.Add(Me.cmbGAMA)
        Me.cmbGAMA.Name = "cmbGAMA"
        Me.pnCalculo.Controls.Add(Me.lblNW)
        Me.lblNW.Name = "lblNW"
        Me.pnCalculo.Controls.Add(Me.cmbNW)
        Me.cmbNW.Name = "cmbNW"
        Me.pnCalculo.Controls.Add(Me.lblInstalacion)
        Me.lblInstalacion.Name = "lblInstalacion"
        Me.lblInstalacion.Location = New System.Drawing.Point(29, 66)
        Me.lblInstalacion.Size = New System.Drawing.Size(123, 22)
        Me.lblInstalacion.Text = "Instalacion"
        Me.pnCalculo.Controls.Add(Me.cmbInstalacion)
        Me.cmbInstalacion.Name = "cmbInstalacion"
        Me.cmbInstalacion.Location = New System.Drawing.Point(152, 66)
        Me.cmbInstalacion.Size = New System.Drawing.Size(89, 22)
        Me.pnCalculo.Controls.Add(Me.lblALTURA)
        Me.lblALTURA.Name = "lblALTURA"
        Me.lblALTURA.Location = New System.Drawing.Point(29, 91)
        Me.lblALTURA.Size = New System.Drawing.Size(123, 22)
        Me.lblALTURA.Text = "ALTURA"
        Me.pnCalculo.Controls.Add(Me.cmbALTURA)
        Me.cmbALTURA.Name = "cmbALTURA"
        Me.cmbALTURA.Location = New System.Drawing.Point(152, 91)
        Me.cmbALTURA.Size = New System.Drawing.Size(89, 22)
        Me.pnCalculo.Controls.Add(Me.lblUso)
        Me.lblUso.Name = "lblUso"
        Me.lblUso.Location = New System.Drawing.Point(39, 128)
        Me.lblUso.Size = New System.Drawing.Size(203, 20)
        Me.lblUso.Text = "Uso"
        Me.pnCalculo.Controls.Add(Me.cmbUso)
        Me.cmbUso.Name = "cmbUso"
        Me.pnCalculo.Controls.Add(Me.lblPrimario)
        Me.lblPrimario.Name = "lblPrimario"
        Me.lblPrimario.Location = New System.Drawing.Point(39, 183)
        Me.lblPrimario.Size = New System.Drawing.Size(203, 20)
        Me.lblPrimario.Text = "Primario"
        Me.pnCalculo.Controls.Add(Me.cmbBOCAPOS)
        Me.cmbBOCAPOS.Name = "cmbBOCAPOS"
        Me.pnCalculo.Controls.Add(Me.cmbBOCADIM)
        Me.cmbBOCADIM.Name = "cmbBOCADIM"
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Location = New System.Drawing.Point(29, 232)
        Me.lblCalculo.Size = New System.Drawing.Size(93, 22)
        Me.lblCalculo.Text = "Calculo"
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Location = New System.Drawing.Point(122, 232)
        Me.cmbCalculo.Size = New System.Drawing.Size(119, 22)
        Me.pnCalculo.Controls.Add(Me.btnCurva)
        Me.btnCurva.Name = "btnCurva"
        Me.btnCurva.Location = New System.Drawing.Point(39, 258)
        Me.btnCurva.Size = New System.Drawing.Size(203, 22)
        Me.pnDatos.Controls.Add(Me.lblFrio01)
        Me.lblFrio01.Name = "lblFrio01"
        Me.lblFrio01.Location = New System.Drawing.Point(118, 6)
        Me.lblFrio01.Size = New System.Drawing.Size(43, 16)
        Me.lblFrio01.Text = "Frio01"
        Me.pnDatos.Controls.Add(Me.LblCalor01)
        Me.LblCalor01.Name = "LblCalor01"
        Me.LblCalor01.Location = New System.Drawing.Point(162, 6)
        Me.LblCalor01.Size = New System.Drawing.Size(43, 16)
        Me.LblCalor01.Text = "Calor01"
        Me.pnDatos.Controls.Add(Me.lblTEW)
        Me.lblTEW.Name = "lblTEW"
        Me.lblTEW.Location = New System.Drawing.Point(6, 28)
        Me.lblTEW.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtTEW_F)
        Me.txtTEW_F.Name = "txtTEW_F"
        Me.txtTEW_F.Location = New System.Drawing.Point(118, 26)
        Me.txtTEW_F.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.txtTEW_C)
        Me.txtTEW_C.Name = "txtTEW_C"
        Me.txtTEW_C.Location = New System.Drawing.Point(162, 26)
        Me.txtTEW_C.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.Label11)
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(206, 28)
        Me.Label11.Size = New System.Drawing.Size(36, 18)
        Me.Label11.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblTSW)
        Me.lblTSW.Name = "lblTSW"
        Me.lblTSW.Location = New System.Drawing.Point(6, 50)
        Me.lblTSW.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtTSW_F)
        Me.txtTSW_F.Name = "txtTSW_F"
        Me.txtTSW_F.Location = New System.Drawing.Point(118, 48)
        Me.txtTSW_F.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.txtTSW_C)
        Me.txtTSW_C.Name = "txtTSW_C"
        Me.txtTSW_C.Location = New System.Drawing.Point(162, 48)
        Me.txtTSW_C.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.Label2)
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(206, 50)
        Me.Label2.Size = New System.Drawing.Size(36, 18)
        Me.Label2.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblCW)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.Location = New System.Drawing.Point(6, 72)
        Me.lblCW.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtCW_F)
        Me.txtCW_F.Name = "txtCW_F"
        Me.txtCW_F.Location = New System.Drawing.Point(118, 70)
        Me.txtCW_F.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.txtCW_C)
        Me.txtCW_C.Name = "txtCW_C"
        Me.txtCW_C.Location = New System.Drawing.Point(162, 70)
        Me.txtCW_C.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.Label1)
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(206, 72)
        Me.Label1.Size = New System.Drawing.Size(36, 18)
        Me.Label1.Text = "l/h"
        Me.pnDatos.Controls.Add(Me.lblTr)
        Me.lblTr.Name = "lblTr"
        Me.lblTr.Location = New System.Drawing.Point(6, 94)
        Me.lblTr.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtTR_F)
        Me.txtTR_F.Name = "txtTR_F"
        Me.txtTR_F.Location = New System.Drawing.Point(118, 92)
        Me.txtTR_F.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.txtTR_C)
        Me.txtTR_C.Name = "txtTR_C"
        Me.txtTR_C.Location = New System.Drawing.Point(162, 92)
        Me.txtTR_C.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.Label4)
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(206, 94)
        Me.Label4.Size = New System.Drawing.Size(36, 18)
        Me.Label4.Text = "ºC"
        Me.pnDatos.Controls.Add(Me.lblHR)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Location = New System.Drawing.Point(6, 116)
        Me.lblHR.Size = New System.Drawing.Size(110, 18)
        Me.pnDatos.Controls.Add(Me.txtHR_F)
        Me.txtHR_F.Name = "txtHR_F"
        Me.txtHR_F.Location = New System.Drawing.Point(118, 114)
        Me.txtHR_F.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.txtHR_C)
        Me.txtHR_C.Name = "txtHR_C"
        Me.txtHR_C.Location = New System.Drawing.Point(162, 114)
        Me.txtHR_C.Size = New System.Drawing.Size(43, 21)
        Me.pnDatos.Controls.Add(Me.Label6)
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(206, 116)
        Me.Label6.Size = New System.Drawing.Size(36, 18)
        Me.Label6.Text = "%"
        Me.pnDatos.Controls.Add(Me.pnPrimario)
        Me.pnPrimario.Name = "pnPrimario"
        Me.pnPrimario.Location = New System.Drawing.Point(43, 136)
        Me.pnPrimario.Size = New System.Drawing.Size(200, 92)
        Me.pnPrimario.Controls.Add(Me.lblVpr)
        Me.lblVpr.Name = "lblVpr"
        Me.lblVpr.Location = New System.Drawing.Point(0, 11)
        Me.lblVpr.Size = New System.Drawing.Size(88, 18)
        Me.lblVpr.Text = "Vpr"
        Me.pnPrimario.Controls.Add(Me.txtVpr)
        Me.txtVpr.Name = "txtVpr"
        Me.txtVpr.Location = New System.Drawing.Point(90, 9)
        Me.pnPrimario.Controls.Add(Me.lstVpr)
        Me.lstVpr.Name = "lstVpr"
        Me.pnPrimario.Controls.Add(Me.lblFrio04)
        Me.lblFrio04.Name = "lblFrio04"
        Me.lblFrio04.Location = New System.Drawing.Point(75, 31)
        Me.lblFrio04.Size = New System.Drawing.Size(43, 16)
        Me.lblFrio04.Text = "Frio04"
        Me.pnPrimario.Controls.Add(Me.lblCalor04)
        Me.lblCalor04.Name = "lblCalor04"
        Me.lblCalor04.Location = New System.Drawing.Point(119, 31)
        Me.lblCalor04.Size = New System.Drawing.Size(43, 16)
        Me.lblCalor04.Text = "Calor04"
        Me.pnPrimario.Controls.Add(Me.lblTpr)
        Me.lblTpr.Name = "lblTpr"
        Me.lblTpr.Location = New System.Drawing.Point(0, 49)
        Me.lblTpr.Size = New System.Drawing.Size(74, 18)
        Me.lblTpr.Text = "Tpr"
        Me.pnPrimario.Controls.Add(Me.txtTPR_F)
        Me.txtTPR_F.Name = "txtTPR_F"
        Me.txtTPR_F.Location = New System.Drawing.Point(75, 47)
        Me.txtTPR_F.Size = New System.Drawing.Size(43, 21)
        Me.pnPrimario.Controls.Add(Me.txtTPR_C)
        Me.txtTPR_C.Name = "txtTPR_C"
        Me.txtTPR_C.Location = New System.Drawing.Point(119, 47)
        Me.txtTPR_C.Size = New System.Drawing.Size(43, 21)
        Me.pnPrimario.Controls.Add(Me.Label8)
        Me.Label8.Name = "Label8"
        Me.pnPrimario.Controls.Add(Me.lblHRp)
        Me.lblHRp.Name = "lblHRp"
        Me.lblHRp.Location = New System.Drawing.Point(0, 71)
        Me.lblHRp.Size = New System.Drawing.Size(74, 18)
        Me.lblHRp.Text = "HRp"
        Me.pnPrimario.Controls.Add(Me.txtHRP_F)
        Me.txtHRP_F.Name = "txtHRP_F"
        Me.txtHRP_F.Location = New System.Drawing.Point(75, 69)
        Me.txtHRP_F.Size = New System.Drawing.Size(43, 21)
        Me.pnPrimario.Controls.Add(Me.txtHRP_C)
        Me.txtHRP_C.Name = "txtHRP_C"
        Me.txtHRP_C.Location = New System.Drawing.Point(119, 69)
        Me.txtHRP_C.Size = New System.Drawing.Size(43, 21)
        Me.pnPrimario.Controls.Add(Me.Label7)
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(163, 71)
        Me.Label7.Size = New System.Drawing.Size(29, 18)
        Me.Label7.Text = "%"
        Me.pnDatos.Controls.Add(Me.lblAltitud)
        Me.lblAltitud.Name = "lblAltitud"
        Me.lblAltitud.Location = New System.Drawing.Point(6, 234)
        Me.lblAltitud.Size = New System.Drawing.Size(110, 18)
        Me.lblAltitud.Text = "Altitud"
        Me.pnDatos.Controls.Add(Me.txtAltitud)
        Me.txtAltitud.Name = "txtAltitud"
        Me.txtAltitud.Location = New System.Drawing.Point(118, 232)
        Me.txtAltitud.Size = New System.Drawing.Size(87, 21)
        Me.pnDatos.Controls.Add(Me.Label3)
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(207, 234)
        Me.Label3.Size = New System.Drawing.Size(36, 18)
        Me.Label3.Text = "m"
        Me.pnDatos.Controls.Add(Me.pnVr)
        Me.pnVr.Name = "pnVr"
        Me.pnVr.Location = New System.Drawing.Point(0, 256)
        Me.pnVr.Size = New System.Drawing.Size(248, 26)
        Me.pnVr.Controls.Add(Me.txtVr)
        Me.txtVr.Name = "txtVr"
        Me.txtVr.Location = New System.Drawing.Point(118, 2)
        Me.txtVr.Size = New System.Drawing.Size(43, 21)
        Me.pnVr.Controls.Add(Me.cmbVrVar)
        Me.cmbVrVar.Name = "cmbVrVar"
        Me.cmbVrVar.Location = New System.Drawing.Point(162, 2)
        Me.cmbVrVar.Size = New System.Drawing.Size(80, 21)
        Me.pnOpciones.Controls.Add(Me.lblDIFZU)
        Me.lblDIFZU.Name = "lblDIFZU"
        Me.lblDIFZU.Location = New System.Drawing.Point(6, 8)
        Me.lblDIFZU.Size = New System.Drawing.Size(150, 18)
        Me.lblDIFZU.Text = "DIFZU"
        Me.pnOpciones.Controls.Add(Me.cmbDIFZU)
        Me.cmbDIFZU.Name = "cmbDIFZU"
        Me.cmbDIFZU.Location = New System.Drawing.Point(158, 6)
        Me.cmbDIFZU.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.cmbDIFZUCOLOR)
        Me.cmbDIFZUCOLOR.Name = "cmbDIFZUCOLOR"
        Me.cmbDIFZUCOLOR.Location = New System.Drawing.Point(245, 6)
        Me.cmbDIFZUCOLOR.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblDIFAB)
        Me.lblDIFAB.Name = "lblDIFAB"
        Me.lblDIFAB.Location = New System.Drawing.Point(6, 30)
        Me.lblDIFAB.Size = New System.Drawing.Size(150, 18)
        Me.lblDIFAB.Text = "DIFAB"
        Me.pnOpciones.Controls.Add(Me.cmbDIFAB)
        Me.cmbDIFAB.Name = "cmbDIFAB"
        Me.cmbDIFAB.Location = New System.Drawing.Point(158, 28)
        Me.cmbDIFAB.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.cmbDIFABCOLOR)
        Me.cmbDIFABCOLOR.Name = "cmbDIFABCOLOR"
        Me.cmbDIFABCOLOR.Location = New System.Drawing.Point(245, 28)
        Me.cmbDIFABCOLOR.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblMONTAJE)
        Me.lblMONTAJE.Name = "lblMONTAJE"
        Me.lblMONTAJE.Location = New System.Drawing.Point(6, 52)
        Me.lblMONTAJE.Size = New System.Drawing.Size(150, 18)
        Me.lblMONTAJE.Text = "MONTAJE"
        Me.pnOpciones.Controls.Add(Me.cmbMONTAJE)
        Me.cmbMONTAJE.Name = "cmbMONTAJE"
        Me.cmbMONTAJE.Location = New System.Drawing.Point(158, 50)
        Me.cmbMONTAJE.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblCARCASACOLOR)
        Me.lblCARCASACOLOR.Name = "lblCARCASACOLOR"
        Me.lblCARCASACOLOR.Location = New System.Drawing.Point(6, 74)
        Me.lblCARCASACOLOR.Size = New System.Drawing.Size(150, 18)
        Me.lblCARCASACOLOR.Text = "CARCASACOLOR"
        Me.pnOpciones.Controls.Add(Me.cmbCARCASACOLOR)
        Me.cmbCARCASACOLOR.Name = "cmbCARCASACOLOR"
        Me.cmbCARCASACOLOR.Location = New System.Drawing.Point(158, 72)
        Me.cmbCARCASACOLOR.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblCONTROL)
        Me.lblCONTROL.Name = "lblCONTROL"
        Me.lblCONTROL.Location = New System.Drawing.Point(6, 96)
        Me.lblCONTROL.Size = New System.Drawing.Size(150, 18)
        Me.lblCONTROL.Text = "CONTROL"
        Me.pnOpciones.Controls.Add(Me.cmbCONTROL)
        Me.cmbCONTROL.Name = "cmbCONTROL"
        Me.cmbCONTROL.Location = New System.Drawing.Point(158, 94)
        Me.cmbCONTROL.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblCNXELEC)
        Me.lblCNXELEC.Name = "lblCNXELEC"
        Me.lblCNXELEC.Location = New System.Drawing.Point(6, 118)
        Me.lblCNXELEC.Size = New System.Drawing.Size(150, 18)
        Me.lblCNXELEC.Text = "CNXELEC"
        Me.pnOpciones.Controls.Add(Me.cmbCNXELEC)
        Me.cmbCNXELEC.Name = "cmbCNXELEC"
        Me.cmbCNXELEC.Location = New System.Drawing.Point(158, 116)
        Me.cmbCNXELEC.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblBOMBA)
        Me.lblBOMBA.Name = "lblBOMBA"
        Me.lblBOMBA.Location = New System.Drawing.Point(6, 140)
        Me.lblBOMBA.Size = New System.Drawing.Size(150, 18)
        Me.lblBOMBA.Text = "BOMBA"
        Me.pnOpciones.Controls.Add(Me.cmbBOMBA)
        Me.cmbBOMBA.Name = "cmbBOMBA"
        Me.cmbBOMBA.Location = New System.Drawing.Point(158, 138)
        Me.cmbBOMBA.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblEVACUACION)
        Me.lblEVACUACION.Name = "lblEVACUACION"
        Me.lblEVACUACION.Location = New System.Drawing.Point(6, 162)
        Me.lblEVACUACION.Size = New System.Drawing.Size(150, 18)
        Me.lblEVACUACION.Text = "EVACUACION"
        Me.pnOpciones.Controls.Add(Me.cmbEVACUACION)
        Me.cmbEVACUACION.Name = "cmbEVACUACION"
        Me.cmbEVACUACION.Location = New System.Drawing.Point(158, 160)
        Me.cmbEVACUACION.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblCNXHIDRAPOS)
        Me.lblCNXHIDRAPOS.Name = "lblCNXHIDRAPOS"
        Me.lblCNXHIDRAPOS.Location = New System.Drawing.Point(6, 184)
        Me.lblCNXHIDRAPOS.Size = New System.Drawing.Size(150, 18)
        Me.lblCNXHIDRAPOS.Text = "CNXHIDRAPOS"
        Me.pnOpciones.Controls.Add(Me.cmbCNXHIDRAPOS)
        Me.cmbCNXHIDRAPOS.Name = "cmbCNXHIDRAPOS"
        Me.cmbCNXHIDRAPOS.Location = New System.Drawing.Point(158, 182)
        Me.cmbCNXHIDRAPOS.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblCNXHIDRAREG)
        Me.lblCNXHIDRAREG.Name = "lblCNXHIDRAREG"
        Me.lblCNXHIDRAREG.Location = New System.Drawing.Point(6, 206)
        Me.lblCNXHIDRAREG.Size = New System.Drawing.Size(150, 18)
        Me.lblCNXHIDRAREG.Text = "CNXHIDRAREG"
        Me.pnOpciones.Controls.Add(Me.cmbCNXHIDRAREG)
        Me.cmbCNXHIDRAREG.Name = "cmbCNXHIDRAREG"
        Me.cmbCNXHIDRAREG.Location = New System.Drawing.Point(158, 204)
        Me.cmbCNXHIDRAREG.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblMARCO)
        Me.lblMARCO.Name = "lblMARCO"
        Me.lblMARCO.Location = New System.Drawing.Point(6, 228)
        Me.lblMARCO.Size = New System.Drawing.Size(150, 18)
        Me.lblMARCO.Text = "MARCO"
        Me.pnOpciones.Controls.Add(Me.cmbMARCO)
        Me.cmbMARCO.Name = "cmbMARCO"
        Me.cmbMARCO.Location = New System.Drawing.Point(158, 226)
        Me.cmbMARCO.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.lblSUJECION)
        Me.lblSUJECION.Name = "lblSUJECION"
        Me.lblSUJECION.Location = New System.Drawing.Point(6, 250)
        Me.lblSUJECION.Size = New System.Drawing.Size(150, 18)
        Me.lblSUJECION.Text = "SUJECION"
        Me.pnOpciones.Controls.Add(Me.cmbSUJECION)
        Me.cmbSUJECION.Name = "cmbSUJECION"
        Me.cmbSUJECION.Location = New System.Drawing.Point(158, 248)
        Me.cmbSUJECION.Size = New System.Drawing.Size(85, 22)
        Me.pnOpciones.Controls.Add(Me.picE)
        Me.picE.Name = "picE"
        Me.picE.Location = New System.Drawing.Point(250, 52)
        Me.picE.Size = New System.Drawing.Size(80, 52)
        Me.pnOpciones.Controls.Add(Me.picD)
        Me.picD.Name = "picD"
        Me.picD.Location = New System.Drawing.Point(250, 108)
        Me.picD.Size = New System.Drawing.Size(80, 52)
        Me.pnOpciones.Controls.Add(Me.picJ)
        Me.picJ.Name = "picJ"
        Me.picJ.Location = New System.Drawing.Point(250, 164)
        Me.picJ.Size = New System.Drawing.Size(80, 52)
        Me.pnOpciones.Controls.Add(Me.picP)
        Me.picP.Name = "picP"
        Me.picP.Location = New System.Drawing.Point(250, 220)
        Me.picP.Size = New System.Drawing.Size(80, 52)
        ' The values that the form's code reads before it sets them: the boxes' numbers (iniValues,
        ' limits), the unit lists, the panel tags (button bar) and the split of the screen.
        Me.spcGrande.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.spcGrande.IsSplitterFixed = True
        Me.spcGrande.Size = New System.Drawing.Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.spnInicio.Tag = "Datos Iniciales"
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
