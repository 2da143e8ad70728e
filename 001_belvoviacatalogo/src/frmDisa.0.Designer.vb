' Rebuilt layout: the first part(s) of this form's InitializeComponent were missing; this creates
' the controls that the form's code uses and places those that the remaining parts do not place.
' Each pair of option buttons stands in the panel that its declarations name (pnPosConex, pnTubos,
' pnRanuras), so that each pair is one choice. The input page is laid out as frmD601's: the pictures,
' then the data, calculation and option panels side by side; the distances and levels of the
' velocity (spnVel, which the code treats as a page of the button bar) have their own page.
Imports System.Windows.Forms
Imports belvovia.controles

Partial Class frmDisa

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label3 = New Label()
        Me.Label8 = New Label()
        Me.lblPR = New Label()
        Me.txtPR_f = New Label()
        Me.lblHR = New Label()
        Me.txtHR_f = New belvovia.controles.mCaja()
        Me.lstV = New ListBox()
        Me.txtT2_C = New belvovia.controles.mCaja()
        Me.lblT2 = New Label()
        Me.txtT2_F = New belvovia.controles.mCaja()
        Me.Label7 = New Label()
        Me.rbV = New RadioButton()
        Me.rbPs = New RadioButton()
        Me.txtV = New belvovia.controles.mCaja()
        Me.txtPs = New belvovia.controles.mCaja()
        Me.Label13 = New Label()
        Me.lblV = New Label()
        Me.lblPs = New Label()
        Me.txtTw_C = New belvovia.controles.mCaja()
        Me.txtVw_C = New belvovia.controles.mCaja()
        Me.txtT1_C = New belvovia.controles.mCaja()
        Me.lblVw = New Label()
        Me.lblTw = New Label()
        Me.txtTw_F = New belvovia.controles.mCaja()
        Me.txtVw_F = New belvovia.controles.mCaja()
        Me.Label4 = New Label()
        Me.Label6 = New Label()
        Me.lblT1 = New Label()
        Me.txtT1_F = New belvovia.controles.mCaja()
        Me.Label11 = New Label()
        Me.lblCalor = New Label()
        Me.lblFrio = New Label()
        Me.picDISA = New PictureBox()
        Me.tsMenu = New ToolStrip()
        Me.msjTotal = New ToolStripLabel()
        Me.btnInfo = New ToolStripButton()
        Me.s1 = New ToolStripSeparator()
        Me.tsCalculo = New ToolStripButton()
        Me.tsReset = New ToolStripButton()
        Me.s2 = New ToolStripSeparator()
        Me.tsFiltroSi = New ToolStripButton()
        Me.msjFiltro = New ToolStripLabel()
        Me.tsFiltroNo = New ToolStripButton()
        Me.s3 = New ToolStripSeparator()
        Me.tsConfor = New ToolStripButton()
        Me.tsProyecto = New ToolStripButton()
        Me.tsAlmacen = New ToolStripButton()
        Me.tsDocumentos = New ToolStripButton()
        Me.s4 = New ToolStripSeparator()
        Me.tsSalir = New ToolStripButton()
        Me.Botonera = New belvovia.controles.miVector()
        Me.spnResultado = New Panel()
        Me.pnRes1 = New belvovia.controles.miPanelRayas()
        Me.LblCalor01 = New Label()
        Me.lblFrio01 = New Label()
        Me.txtCA_C = New Label()
        Me.txtTEA_C = New Label()
        Me.txtTAP_C = New Label()
        Me.txtTAA_C = New Label()
        Me.lblCA = New Label()
        Me.lblTEA = New Label()
        Me.lblTAP = New Label()
        Me.lblCAPmh = New Label()
        Me.lblPEP = New Label()
        Me.lblTAA = New Label()
        Me.lblCAPls = New Label()
        Me.txtCA_F = New Label()
        Me.txtTEA_F = New Label()
        Me.txtTAP_F = New Label()
        Me.txtTAA_F = New Label()
        Me.spcGrande = New System.Windows.Forms.SplitContainer()
        Me.dgSeleccion = New belvovia.controles.nuevoDG()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.pnOpciones = New belvovia.controles.miPanelTitulo()
        Me.lblPosCarcasa = New Label()
        Me.cmbPosCarcasa = New belvovia.controles.FlatComboBox()
        Me.cmbRemate = New belvovia.controles.FlatComboBox()
        Me.lblRemate = New Label()
        Me.pnPA = New Panel()
        Me.chkCAB = New CheckBox()
        Me.chkCZU = New CheckBox()
        Me.lblRejilla = New Label()
        Me.lblPAa = New Label()
        Me.lblPAz = New Label()
        Me.cmbPAa = New belvovia.controles.FlatComboBox()
        Me.cmbPAz = New belvovia.controles.FlatComboBox()
        Me.pnDifusor = New Panel()
        Me.lblDifusorB = New Label()
        Me.cmbLama = New belvovia.controles.FlatComboBox()
        Me.lblLama = New Label()
        Me.cmbDifusor = New belvovia.controles.FlatComboBox()
        Me.lblDifusor = New Label()
        Me.pnPosConex = New Panel()
        Me.lblPosicion = New Label()
        Me.btnH = New RadioButton()
        Me.btnV = New RadioButton()
        Me.cmbConAire = New belvovia.controles.FlatComboBox()
        Me.lblConAire = New Label()
        Me.cmbConAgua = New belvovia.controles.FlatComboBox()
        Me.lblConAgua = New Label()
        Me.pnDatos = New belvovia.controles.miPanelTitulo()
        Me.pnTubos = New Panel()
        Me.btnT2 = New RadioButton()
        Me.btnT4 = New RadioButton()
        Me.lblTubos = New Label()
        Me.lblUso = New Label()
        Me.cmbUso = New belvovia.controles.FlatComboBox()
        Me.txtL = New belvovia.controles.FlatComboBox()
        Me.cmbDiametroConex = New belvovia.controles.FlatComboBox()
        Me.pnRanuras = New Panel()
        Me.btnR1 = New RadioButton()
        Me.btnR2 = New RadioButton()
        Me.lstD = New ListBox()
        Me.lstL = New ListBox()
        Me.lblAirC = New Label()
        Me.cmbConexiones = New belvovia.controles.FlatComboBox()
        Me.lblToberas = New Label()
        Me.cmbToberas = New belvovia.controles.FlatComboBox()
        Me.lblModelo = New Label()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.lblRanuras = New Label()
        Me.lblL = New Label()
        Me.lblD = New Label()
        Me.Label10 = New Label()
        Me.Label5 = New Label()
        Me.picDibu = New PictureBox()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo()
        Me.txtATw_C = New belvovia.controles.mCaja()
        Me.lblAT = New Label()
        Me.txtATw_F = New belvovia.controles.mCaja()
        Me.Label17 = New Label()
        Me.lblCalculo = New Label()
        Me.cmbCalculo = New belvovia.controles.FlatComboBox()
        Me.txtCAPmh = New System.Windows.Forms.Label()
        Me.txtCAPls = New System.Windows.Forms.Label()
        Me.txtPEP = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnRes2 = New belvovia.controles.miPanelRayas()
        Me.lblAtenuacion = New System.Windows.Forms.Label()
        Me.lblCalor02 = New System.Windows.Forms.Label()
        Me.lblFrio02 = New System.Windows.Forms.Label()
        Me.txtSTA_C = New System.Windows.Forms.Label()
        Me.txtPCA_C = New System.Windows.Forms.Label()
        Me.txtPLAg_C = New System.Windows.Forms.Label()
        Me.txtPLA_C = New System.Windows.Forms.Label()
        Me.txtPT_C = New System.Windows.Forms.Label()
        Me.lblPSo = New System.Windows.Forms.Label()
        Me.lblSTA = New System.Windows.Forms.Label()
        Me.lblPLAg = New System.Windows.Forms.Label()
        Me.lblPT = New System.Windows.Forms.Label()
        Me.lblPCA = New System.Windows.Forms.Label()
        Me.lblPLA = New System.Windows.Forms.Label()
        Me.txtLWA = New System.Windows.Forms.Label()
        Me.txtSTA_F = New System.Windows.Forms.Label()
        Me.txtPCA_F = New System.Windows.Forms.Label()
        Me.txtPLAg_F = New System.Windows.Forms.Label()
        Me.txtPLA_F = New System.Windows.Forms.Label()
        Me.txtPT_F = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.spnVel = New System.Windows.Forms.Panel()
        Me.pnVmax = New belvovia.controles.miPanelTitulo()
        Me.pnLpa = New System.Windows.Forms.Panel()
        Me.txtLpa = New belvovia.controles.mCaja()
        Me.txtLpa_U = New System.Windows.Forms.Label()
        Me.lblLpa = New System.Windows.Forms.Label()
        Me.lblL1 = New System.Windows.Forms.Label()
        Me.picCuarto = New System.Windows.Forms.PictureBox()
        Me.txtLsu = New belvovia.controles.mCaja()
        Me.lblSu = New System.Windows.Forms.Label()
        Me.txtL2_U = New System.Windows.Forms.Label()
        Me.txtY = New belvovia.controles.mCaja()
        Me.lblY = New System.Windows.Forms.Label()
        Me.txtY_U = New System.Windows.Forms.Label()
        Me.txtX = New belvovia.controles.mCaja()
        Me.lblX = New System.Windows.Forms.Label()
        Me.txtX_U = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.tsFicha = New System.Windows.Forms.ToolStripButton()
        Me.chkValvulas = New System.Windows.Forms.CheckBox()
        Me.pnLG = New System.Windows.Forms.Panel()
        Me.lblLG = New System.Windows.Forms.Label()
        Me.lblLG_u = New System.Windows.Forms.Label()
        Me.txtLG = New belvovia.controles.mCaja()
        Me.chkBandeja = New System.Windows.Forms.CheckBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.picDISA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCuarto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.spnInicio.Controls.Add(Me.picDISA)
        Me.picDISA.Name = "picDISA"
        Me.picDISA.Location = New System.Drawing.Point(3, 3)
        Me.picDISA.Size = New System.Drawing.Size(200, 140)
        Me.spnInicio.Controls.Add(Me.pnOpciones)
        Me.pnOpciones.Name = "pnOpciones"
        Me.pnOpciones.Location = New System.Drawing.Point(743, 3)
        Me.pnOpciones.Size = New System.Drawing.Size(236, 282)
        Me.pnOpciones.AutoScroll = True
        Me.pnOpciones.Controls.Add(Me.pnPA)
        Me.pnPA.Name = "pnPA"
        Me.pnPA.Location = New System.Drawing.Point(2, 210)
        Me.pnPA.Size = New System.Drawing.Size(232, 50)
        Me.pnPA.AutoScroll = True
        Me.pnOpciones.Controls.Add(Me.pnDifusor)
        Me.pnDifusor.Name = "pnDifusor"
        Me.pnDifusor.Location = New System.Drawing.Point(2, 158)
        Me.pnDifusor.Size = New System.Drawing.Size(232, 50)
        Me.pnDifusor.AutoScroll = True
        Me.pnOpciones.Controls.Add(Me.pnPosConex)
        Me.pnPosConex.Name = "pnPosConex"
        Me.pnPosConex.Location = New System.Drawing.Point(2, 84)
        Me.pnPosConex.Size = New System.Drawing.Size(232, 72)
        Me.pnPosConex.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.pnDatos)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Location = New System.Drawing.Point(209, 3)
        Me.pnDatos.Size = New System.Drawing.Size(290, 282)
        Me.pnDatos.AutoScroll = True
        Me.pnDatos.Controls.Add(Me.pnTubos)
        Me.pnTubos.Name = "pnTubos"
        Me.pnTubos.Location = New System.Drawing.Point(188, 127)
        Me.pnTubos.Size = New System.Drawing.Size(100, 24)
        Me.pnTubos.AutoScroll = True
        Me.pnDatos.Controls.Add(Me.pnRanuras)
        Me.pnRanuras.Name = "pnRanuras"
        Me.pnRanuras.Location = New System.Drawing.Point(188, 43)
        Me.pnRanuras.Size = New System.Drawing.Size(100, 24)
        Me.pnRanuras.AutoScroll = True
        Me.spnInicio.Controls.Add(Me.picDibu)
        Me.picDibu.Name = "picDibu"
        Me.picDibu.Location = New System.Drawing.Point(3, 145)
        Me.picDibu.Size = New System.Drawing.Size(200, 140)
        Me.spnInicio.Controls.Add(Me.pnCalculo)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Location = New System.Drawing.Point(501, 3)
        Me.pnCalculo.Size = New System.Drawing.Size(240, 282)
        Me.pnCalculo.AutoScroll = True
        Me.spnVel.Controls.Add(Me.pnVmax)
        Me.pnVmax.Name = "pnVmax"
        Me.pnVmax.Location = New System.Drawing.Point(4, 3)
        Me.pnVmax.Size = New System.Drawing.Size(330, 282)
        Me.pnVmax.AutoScroll = True
        Me.pnVmax.Controls.Add(Me.pnLpa)
        Me.pnLpa.Name = "pnLpa"
        Me.pnLpa.Location = New System.Drawing.Point(30, 102)
        Me.pnLpa.Size = New System.Drawing.Size(290, 26)
        Me.pnLpa.AutoScroll = True
        Me.spnVel.Controls.Add(Me.picCuarto)
        Me.picCuarto.Name = "picCuarto"
        Me.picCuarto.Location = New System.Drawing.Point(350, 2)
        Me.picCuarto.Size = New System.Drawing.Size(560, 280)
        Me.pnOpciones.Controls.Add(Me.pnLG)
        Me.pnLG.Name = "pnLG"
        Me.pnLG.Location = New System.Drawing.Point(2, 54)
        Me.pnLG.Size = New System.Drawing.Size(232, 28)
        Me.pnLG.AutoScroll = True
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(989, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        Me.pnTotal.Location = New System.Drawing.Point(0, 35)
        Me.pnTotal.Size = New System.Drawing.Size(989, 577)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msjTotal, Me.btnInfo, Me.s1, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsConfor, Me.tsProyecto, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir, Me.tsFicha})
        Me.msjTotal.Name = "msjTotal"
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Text = "Info"
        Me.btnInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = My.Resources.Resources._24informacion
        Me.s1.Name = "s1"
        Me.tsCalculo.Name = "tsCalculo"
        Me.tsCalculo.Text = "Calculo"
        Me.tsCalculo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCalculo.Image = My.Resources.Resources._24calcular
        Me.tsReset.Name = "tsReset"
        Me.tsReset.Text = "Reset"
        Me.tsReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = My.Resources.Resources._24nuevo
        Me.s2.Name = "s2"
        Me.tsFiltroSi.Name = "tsFiltroSi"
        Me.tsFiltroSi.Text = "FiltroSi"
        Me.tsFiltroSi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFiltroSi.Image = My.Resources.Resources._24filtrar_1
        Me.msjFiltro.Name = "msjFiltro"
        Me.msjFiltro.Text = "msjFiltro"
        Me.tsFiltroNo.Name = "tsFiltroNo"
        Me.tsFiltroNo.Text = "FiltroNo"
        Me.tsFiltroNo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFiltroNo.Image = My.Resources.Resources._24filtrar_
        Me.s3.Name = "s3"
        Me.tsConfor.Name = "tsConfor"
        Me.tsConfor.Text = "Confor"
        Me.tsConfor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfor.Image = My.Resources.Resources._24confor
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Text = "Proyecto"
        Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = My.Resources.Resources._24proyecto
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Text = "Almacen"
        Me.tsAlmacen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = My.Resources.Resources._24tabla
        Me.tsDocumentos.Name = "tsDocumentos"
        Me.tsDocumentos.Text = "Documentos"
        Me.tsDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Image = My.Resources.Resources._24documentos
        Me.s4.Name = "s4"
        Me.tsSalir.Name = "tsSalir"
        Me.tsSalir.Text = "Salir"
        Me.tsSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSalir.Image = My.Resources.Resources._24salir
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Text = "Ficha"
        Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = My.Resources.Resources._24ficha
        Me.spcGrande.Panel1.Controls.Add(Me.Botonera)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.Location = New System.Drawing.Point(4, 2)
        Me.Botonera.Size = New System.Drawing.Size(627, 24)
        Me.spcGrande.Panel1.Controls.Add(Me.spnResultado)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Location = New System.Drawing.Point(4, 22)
        Me.spnResultado.Size = New System.Drawing.Size(980, 290)
        Me.spnResultado.AutoScroll = True
        Me.spcGrande.Panel1.Controls.Add(Me.spnInicio)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Location = New System.Drawing.Point(4, 22)
        Me.spnInicio.Size = New System.Drawing.Size(980, 290)
        Me.spnInicio.AutoScroll = True
        Me.spcGrande.Panel1.Controls.Add(Me.spnVel)
        Me.spnVel.Name = "spnVel"
        Me.spnVel.Location = New System.Drawing.Point(4, 22)
        Me.spnVel.Size = New System.Drawing.Size(980, 290)
        Me.spnVel.AutoScroll = True
        Me.spcGrande.Panel1.Controls.Add(Me.spnImg)
        Me.spnImg.Name = "spnImg"
        Me.spnImg.Location = New System.Drawing.Point(4, 22)
        Me.spnImg.Size = New System.Drawing.Size(980, 290)
        Me.spnResultado.Controls.Add(Me.pnRes1)
        Me.pnRes1.Name = "pnRes1"
        Me.pnRes1.Location = New System.Drawing.Point(4, 3)
        Me.pnRes1.Size = New System.Drawing.Size(471, 281)
        Me.spnResultado.Controls.Add(Me.pnRes2)
        Me.pnRes2.Name = "pnRes2"
        Me.pnRes2.Location = New System.Drawing.Point(477, 3)
        Me.pnRes2.Size = New System.Drawing.Size(500, 281)
        Me.pnTotal.Controls.Add(Me.spcGrande)
        Me.spcGrande.Name = "spcGrande"
        Me.spcGrande.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcGrande.Panel2.Controls.Add(Me.dgSeleccion)
        Me.dgSeleccion.Name = "dgSeleccion"
        Me.dgSeleccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spnImg.Controls.Add(Me.visorHtml)
        Me.visorHtml.Name = "visorHtml"
        Me.visorHtml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnCalculo.Controls.Add(Me.Label3)
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(138, 232)
        Me.Label3.Size = New System.Drawing.Size(42, 18)
        Me.Label3.Text = "%"
        Me.pnCalculo.Controls.Add(Me.Label8)
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(138, 254)
        Me.Label8.Size = New System.Drawing.Size(42, 18)
        Me.Label8.Text = "ºC"
        Me.pnCalculo.Controls.Add(Me.lblPR)
        Me.lblPR.Name = "lblPR"
        Me.lblPR.Location = New System.Drawing.Point(8, 254)
        Me.lblPR.Size = New System.Drawing.Size(74, 18)
        Me.lblPR.Text = "PR"
        Me.pnCalculo.Controls.Add(Me.lblHR)
        Me.lblHR.Name = "lblHR"
        Me.lblHR.Location = New System.Drawing.Point(8, 232)
        Me.lblHR.Size = New System.Drawing.Size(74, 18)
        Me.lblHR.Text = "HR"
        Me.pnCalculo.Controls.Add(Me.Label7)
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(192, 142)
        Me.Label7.Size = New System.Drawing.Size(42, 18)
        Me.Label7.Text = "ºC"
        Me.pnCalculo.Controls.Add(Me.rbV)
        Me.rbV.Name = "rbV"
        Me.rbV.Location = New System.Drawing.Point(8, 10)
        Me.rbV.Size = New System.Drawing.Size(18, 18)
        Me.rbV.Text = "V"
        Me.pnCalculo.Controls.Add(Me.rbPs)
        Me.rbPs.Name = "rbPs"
        Me.rbPs.Location = New System.Drawing.Point(8, 34)
        Me.rbPs.Size = New System.Drawing.Size(18, 18)
        Me.rbPs.Text = "Ps"
        Me.pnCalculo.Controls.Add(Me.Label13)
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(172, 34)
        Me.Label13.Size = New System.Drawing.Size(60, 18)
        Me.Label13.Text = "Pa"
        Me.pnCalculo.Controls.Add(Me.Label4)
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(192, 164)
        Me.Label4.Size = New System.Drawing.Size(42, 18)
        Me.Label4.Text = "ºC"
        Me.pnCalculo.Controls.Add(Me.Label6)
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(192, 186)
        Me.Label6.Size = New System.Drawing.Size(42, 18)
        Me.Label6.Text = "l/h"
        Me.pnCalculo.Controls.Add(Me.Label11)
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(192, 120)
        Me.Label11.Size = New System.Drawing.Size(42, 18)
        Me.Label11.Text = "ºC"
        Me.pnCalculo.Controls.Add(Me.lblCalor)
        Me.lblCalor.Name = "lblCalor"
        Me.lblCalor.Location = New System.Drawing.Point(138, 102)
        Me.lblCalor.Size = New System.Drawing.Size(52, 14)
        Me.lblCalor.Text = "Calor"
        Me.pnCalculo.Controls.Add(Me.lblFrio)
        Me.lblFrio.Name = "lblFrio"
        Me.lblFrio.Location = New System.Drawing.Point(84, 102)
        Me.lblFrio.Size = New System.Drawing.Size(52, 14)
        Me.lblFrio.Text = "Frio"
        Me.pnRes1.Controls.Add(Me.LblCalor01)
        Me.LblCalor01.Name = "LblCalor01"
        Me.LblCalor01.Location = New System.Drawing.Point(290, 4)
        Me.LblCalor01.Size = New System.Drawing.Size(70, 15)
        Me.LblCalor01.Text = "LblCalor01"
        Me.pnRes1.Controls.Add(Me.lblFrio01)
        Me.lblFrio01.Name = "lblFrio01"
        Me.lblFrio01.Location = New System.Drawing.Point(215, 4)
        Me.lblFrio01.Size = New System.Drawing.Size(70, 15)
        Me.lblFrio01.Text = "Frio01"
        Me.pnOpciones.Controls.Add(Me.lblPosCarcasa)
        Me.lblPosCarcasa.Name = "lblPosCarcasa"
        Me.lblPosCarcasa.Location = New System.Drawing.Point(8, 8)
        Me.lblPosCarcasa.Size = New System.Drawing.Size(130, 18)
        Me.lblPosCarcasa.Text = "PosCarcasa"
        Me.pnOpciones.Controls.Add(Me.cmbPosCarcasa)
        Me.cmbPosCarcasa.Name = "cmbPosCarcasa"
        Me.cmbPosCarcasa.Location = New System.Drawing.Point(140, 6)
        Me.cmbPosCarcasa.Size = New System.Drawing.Size(88, 22)
        Me.pnOpciones.Controls.Add(Me.cmbRemate)
        Me.cmbRemate.Name = "cmbRemate"
        Me.cmbRemate.Location = New System.Drawing.Point(140, 30)
        Me.cmbRemate.Size = New System.Drawing.Size(88, 22)
        Me.pnOpciones.Controls.Add(Me.lblRemate)
        Me.lblRemate.Name = "lblRemate"
        Me.lblRemate.Location = New System.Drawing.Point(8, 32)
        Me.lblRemate.Size = New System.Drawing.Size(130, 18)
        Me.lblRemate.Text = "Remate"
        Me.pnPA.Controls.Add(Me.chkCAB)
        Me.chkCAB.Name = "chkCAB"
        Me.chkCAB.Location = New System.Drawing.Point(66, 27)
        Me.chkCAB.Size = New System.Drawing.Size(50, 18)
        Me.chkCAB.Text = "CAB"
        Me.pnPA.Controls.Add(Me.chkCZU)
        Me.chkCZU.Name = "chkCZU"
        Me.chkCZU.Location = New System.Drawing.Point(66, 3)
        Me.chkCZU.Size = New System.Drawing.Size(50, 18)
        Me.chkCZU.Text = "CZU"
        Me.pnPA.Controls.Add(Me.lblRejilla)
        Me.lblRejilla.Name = "lblRejilla"
        Me.lblRejilla.Location = New System.Drawing.Point(6, 4)
        Me.lblRejilla.Size = New System.Drawing.Size(60, 18)
        Me.lblRejilla.Text = "Rejilla"
        Me.pnPA.Controls.Add(Me.lblPAa)
        Me.lblPAa.Name = "lblPAa"
        Me.lblPAa.Location = New System.Drawing.Point(118, 28)
        Me.lblPAa.Size = New System.Drawing.Size(40, 18)
        Me.lblPAa.Text = "PAa"
        Me.pnPA.Controls.Add(Me.cmbPAa)
        Me.cmbPAa.Name = "cmbPAa"
        Me.cmbPAa.Location = New System.Drawing.Point(160, 26)
        Me.cmbPAa.Size = New System.Drawing.Size(66, 22)
        Me.pnPA.Controls.Add(Me.lblPAz)
        Me.lblPAz.Name = "lblPAz"
        Me.lblPAz.Location = New System.Drawing.Point(118, 4)
        Me.lblPAz.Size = New System.Drawing.Size(40, 18)
        Me.lblPAz.Text = "PAz"
        Me.pnPA.Controls.Add(Me.cmbPAz)
        Me.cmbPAz.Name = "cmbPAz"
        Me.cmbPAz.Location = New System.Drawing.Point(160, 2)
        Me.cmbPAz.Size = New System.Drawing.Size(66, 22)
        Me.pnDifusor.Controls.Add(Me.lblDifusorB)
        Me.lblDifusorB.Name = "lblDifusorB"
        Me.lblDifusorB.Location = New System.Drawing.Point(6, 4)
        Me.lblDifusorB.Size = New System.Drawing.Size(130, 18)
        Me.lblDifusorB.Text = "DifusorB"
        Me.pnDifusor.Controls.Add(Me.cmbLama)
        Me.cmbLama.Name = "cmbLama"
        Me.cmbLama.Location = New System.Drawing.Point(138, 26)
        Me.cmbLama.Size = New System.Drawing.Size(88, 22)
        Me.pnDifusor.Controls.Add(Me.lblLama)
        Me.lblLama.Name = "lblLama"
        Me.lblLama.Location = New System.Drawing.Point(6, 28)
        Me.lblLama.Size = New System.Drawing.Size(130, 18)
        Me.lblLama.Text = "Lama"
        Me.pnDifusor.Controls.Add(Me.cmbDifusor)
        Me.cmbDifusor.Name = "cmbDifusor"
        Me.cmbDifusor.Location = New System.Drawing.Point(138, 2)
        Me.cmbDifusor.Size = New System.Drawing.Size(88, 22)
        Me.pnDifusor.Controls.Add(Me.lblDifusor)
        Me.lblDifusor.Name = "lblDifusor"
        Me.lblDifusor.Location = New System.Drawing.Point(6, 4)
        Me.lblDifusor.Size = New System.Drawing.Size(130, 18)
        Me.lblDifusor.Text = "Difusor"
        Me.pnPosConex.Controls.Add(Me.lblPosicion)
        Me.lblPosicion.Name = "lblPosicion"
        Me.lblPosicion.Location = New System.Drawing.Point(6, 4)
        Me.lblPosicion.Size = New System.Drawing.Size(90, 18)
        Me.lblPosicion.Text = "Posicion"
        Me.pnPosConex.Controls.Add(Me.btnH)
        Me.btnH.Name = "btnH"
        Me.btnH.Location = New System.Drawing.Point(98, 3)
        Me.btnH.Size = New System.Drawing.Size(60, 18)
        Me.btnH.Text = "H"
        Me.pnPosConex.Controls.Add(Me.cmbConAire)
        Me.cmbConAire.Name = "cmbConAire"
        Me.cmbConAire.Location = New System.Drawing.Point(138, 24)
        Me.cmbConAire.Size = New System.Drawing.Size(88, 22)
        Me.pnPosConex.Controls.Add(Me.lblConAire)
        Me.lblConAire.Name = "lblConAire"
        Me.lblConAire.Location = New System.Drawing.Point(6, 26)
        Me.lblConAire.Size = New System.Drawing.Size(130, 18)
        Me.lblConAire.Text = "ConAire"
        Me.pnPosConex.Controls.Add(Me.cmbConAgua)
        Me.cmbConAgua.Name = "cmbConAgua"
        Me.cmbConAgua.Location = New System.Drawing.Point(138, 48)
        Me.cmbConAgua.Size = New System.Drawing.Size(88, 22)
        Me.pnPosConex.Controls.Add(Me.lblConAgua)
        Me.lblConAgua.Name = "lblConAgua"
        Me.lblConAgua.Location = New System.Drawing.Point(6, 50)
        Me.lblConAgua.Size = New System.Drawing.Size(130, 18)
        Me.lblConAgua.Text = "ConAgua"
        Me.pnTubos.Controls.Add(Me.btnT4)
        Me.btnT4.Name = "btnT4"
        Me.btnT4.Location = New System.Drawing.Point(50, 3)
        Me.btnT4.Size = New System.Drawing.Size(46, 18)
        Me.btnT4.Text = "T4"
        Me.pnDatos.Controls.Add(Me.lblTubos)
        Me.lblTubos.Name = "lblTubos"
        Me.lblTubos.Location = New System.Drawing.Point(10, 131)
        Me.lblTubos.Size = New System.Drawing.Size(170, 18)
        Me.lblTubos.Text = "Tubos"
        Me.pnDatos.Controls.Add(Me.lblUso)
        Me.lblUso.Name = "lblUso"
        Me.lblUso.Location = New System.Drawing.Point(10, 159)
        Me.lblUso.Size = New System.Drawing.Size(96, 18)
        Me.lblUso.Text = "Uso"
        Me.pnDatos.Controls.Add(Me.cmbUso)
        Me.cmbUso.Name = "cmbUso"
        Me.cmbUso.Location = New System.Drawing.Point(108, 157)
        Me.cmbUso.Size = New System.Drawing.Size(175, 22)
        Me.pnDatos.Controls.Add(Me.txtL)
        Me.txtL.Name = "txtL"
        Me.txtL.Location = New System.Drawing.Point(190, 185)
        Me.txtL.Size = New System.Drawing.Size(58, 20)
        Me.pnDatos.Controls.Add(Me.lstL)
        Me.lstL.Name = "lstL"
        Me.lstL.Location = New System.Drawing.Point(158, 186)
        Me.lstL.Size = New System.Drawing.Size(30, 18)
        Me.pnDatos.Controls.Add(Me.lblL)
        Me.lblL.Name = "lblL"
        Me.lblL.Location = New System.Drawing.Point(10, 187)
        Me.lblL.Size = New System.Drawing.Size(146, 18)
        Me.lblL.Text = "L"
        Me.pnDatos.Controls.Add(Me.cmbDiametroConex)
        Me.cmbDiametroConex.Name = "cmbDiametroConex"
        Me.cmbDiametroConex.Location = New System.Drawing.Point(190, 213)
        Me.cmbDiametroConex.Size = New System.Drawing.Size(58, 22)
        Me.pnRanuras.Controls.Add(Me.btnR1)
        Me.btnR1.Name = "btnR1"
        Me.btnR1.Location = New System.Drawing.Point(2, 3)
        Me.btnR1.Size = New System.Drawing.Size(46, 18)
        Me.btnR1.Text = "R1"
        Me.pnRanuras.Controls.Add(Me.btnR2)
        Me.btnR2.Name = "btnR2"
        Me.btnR2.Location = New System.Drawing.Point(50, 3)
        Me.btnR2.Size = New System.Drawing.Size(46, 18)
        Me.btnR2.Text = "R2"
        Me.pnDatos.Controls.Add(Me.lstD)
        Me.lstD.Name = "lstD"
        Me.lstD.Location = New System.Drawing.Point(158, 214)
        Me.lstD.Size = New System.Drawing.Size(30, 18)
        Me.pnDatos.Controls.Add(Me.lblD)
        Me.lblD.Name = "lblD"
        Me.lblD.Location = New System.Drawing.Point(10, 215)
        Me.lblD.Size = New System.Drawing.Size(146, 18)
        Me.lblD.Text = "D"
        Me.pnDatos.Controls.Add(Me.lblAirC)
        Me.lblAirC.Name = "lblAirC"
        Me.lblAirC.Location = New System.Drawing.Point(10, 103)
        Me.lblAirC.Size = New System.Drawing.Size(170, 18)
        Me.lblAirC.Text = "AirC"
        Me.pnDatos.Controls.Add(Me.cmbConexiones)
        Me.cmbConexiones.Name = "cmbConexiones"
        Me.cmbConexiones.Location = New System.Drawing.Point(190, 101)
        Me.cmbConexiones.Size = New System.Drawing.Size(93, 22)
        Me.pnDatos.Controls.Add(Me.lblToberas)
        Me.lblToberas.Name = "lblToberas"
        Me.lblToberas.Location = New System.Drawing.Point(10, 75)
        Me.lblToberas.Size = New System.Drawing.Size(170, 18)
        Me.lblToberas.Text = "Toberas"
        Me.pnDatos.Controls.Add(Me.cmbToberas)
        Me.cmbToberas.Name = "cmbToberas"
        Me.cmbToberas.Location = New System.Drawing.Point(190, 73)
        Me.cmbToberas.Size = New System.Drawing.Size(93, 22)
        Me.pnDatos.Controls.Add(Me.lblModelo)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Location = New System.Drawing.Point(10, 19)
        Me.lblModelo.Size = New System.Drawing.Size(170, 18)
        Me.lblModelo.Text = "Modelo"
        Me.pnDatos.Controls.Add(Me.cmbModelo)
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Location = New System.Drawing.Point(190, 17)
        Me.cmbModelo.Size = New System.Drawing.Size(93, 22)
        Me.pnDatos.Controls.Add(Me.lblRanuras)
        Me.lblRanuras.Name = "lblRanuras"
        Me.lblRanuras.Location = New System.Drawing.Point(10, 47)
        Me.lblRanuras.Size = New System.Drawing.Size(170, 18)
        Me.lblRanuras.Text = "Ranuras"
        Me.pnDatos.Controls.Add(Me.Label10)
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(250, 187)
        Me.Label10.Size = New System.Drawing.Size(36, 18)
        Me.Label10.Text = "mm"
        Me.pnDatos.Controls.Add(Me.Label5)
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(250, 215)
        Me.Label5.Size = New System.Drawing.Size(36, 18)
        Me.Label5.Text = "mm"
        Me.pnCalculo.Controls.Add(Me.lblAT)
        Me.lblAT.Name = "lblAT"
        Me.lblAT.Location = New System.Drawing.Point(8, 208)
        Me.lblAT.Size = New System.Drawing.Size(74, 18)
        Me.lblAT.Text = "AT"
        Me.pnCalculo.Controls.Add(Me.Label17)
        Me.Label17.Name = "Label17"
        Me.Label17.Location = New System.Drawing.Point(192, 208)
        Me.Label17.Size = New System.Drawing.Size(42, 18)
        Me.Label17.Text = "K"
        Me.pnCalculo.Controls.Add(Me.lblCalculo)
        Me.lblCalculo.Name = "lblCalculo"
        Me.lblCalculo.Location = New System.Drawing.Point(8, 58)
        Me.lblCalculo.Size = New System.Drawing.Size(224, 16)
        Me.lblCalculo.Text = "Calculo"
        Me.pnCalculo.Controls.Add(Me.cmbCalculo)
        Me.cmbCalculo.Name = "cmbCalculo"
        Me.cmbCalculo.Location = New System.Drawing.Point(8, 74)
        Me.cmbCalculo.Size = New System.Drawing.Size(224, 22)
        Me.pnRes1.Controls.Add(Me.Label16)
        Me.Label16.Name = "Label16"
        Me.Label16.Location = New System.Drawing.Point(365, 112)
        Me.Label16.Size = New System.Drawing.Size(50, 15)
        Me.Label16.Text = "K"
        Me.pnRes1.Controls.Add(Me.Label1)
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(365, 24)
        Me.Label1.Size = New System.Drawing.Size(50, 15)
        Me.Label1.Text = "l/h"
        Me.pnRes1.Controls.Add(Me.Label19)
        Me.Label19.Name = "Label19"
        Me.Label19.Location = New System.Drawing.Point(365, 156)
        Me.Label19.Size = New System.Drawing.Size(50, 15)
        Me.Label19.Text = "W"
        Me.pnRes1.Controls.Add(Me.Label18)
        Me.Label18.Name = "Label18"
        Me.Label18.Location = New System.Drawing.Point(365, 134)
        Me.Label18.Size = New System.Drawing.Size(50, 15)
        Me.Label18.Text = "kPa"
        Me.pnRes1.Controls.Add(Me.Label15)
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(365, 90)
        Me.Label15.Size = New System.Drawing.Size(50, 15)
        Me.Label15.Text = "ºC"
        Me.pnRes1.Controls.Add(Me.Label12)
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(365, 46)
        Me.Label12.Size = New System.Drawing.Size(50, 15)
        Me.Label12.Text = "ºC"
        Me.pnRes1.Controls.Add(Me.Label14)
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(365, 68)
        Me.Label14.Size = New System.Drawing.Size(50, 15)
        Me.Label14.Text = "ºC"
        Me.pnRes2.Controls.Add(Me.lblAtenuacion)
        Me.lblAtenuacion.Name = "lblAtenuacion"
        Me.lblAtenuacion.Location = New System.Drawing.Point(10, 160)
        Me.lblAtenuacion.Size = New System.Drawing.Size(480, 30)
        Me.lblAtenuacion.Text = "Atenuacion"
        Me.pnRes2.Controls.Add(Me.lblCalor02)
        Me.lblCalor02.Name = "lblCalor02"
        Me.lblCalor02.Location = New System.Drawing.Point(290, 4)
        Me.lblCalor02.Size = New System.Drawing.Size(70, 15)
        Me.lblCalor02.Text = "Calor02"
        Me.pnRes2.Controls.Add(Me.lblFrio02)
        Me.lblFrio02.Name = "lblFrio02"
        Me.lblFrio02.Location = New System.Drawing.Point(215, 4)
        Me.lblFrio02.Size = New System.Drawing.Size(70, 15)
        Me.lblFrio02.Text = "Frio02"
        Me.pnRes2.Controls.Add(Me.lblPSo)
        Me.lblPSo.Name = "lblPSo"
        Me.lblPSo.Location = New System.Drawing.Point(10, 90)
        Me.lblPSo.Size = New System.Drawing.Size(200, 15)
        Me.lblPSo.Text = "PSo"
        Me.pnRes2.Controls.Add(Me.Label33)
        Me.Label33.Name = "Label33"
        Me.Label33.Location = New System.Drawing.Point(290, 24)
        Me.Label33.Size = New System.Drawing.Size(50, 15)
        Me.Label33.Text = "m³/h"
        Me.pnRes2.Controls.Add(Me.Label34)
        Me.Label34.Name = "Label34"
        Me.Label34.Location = New System.Drawing.Point(290, 46)
        Me.Label34.Size = New System.Drawing.Size(50, 15)
        Me.Label34.Text = "l/s"
        Me.pnRes2.Controls.Add(Me.Label35)
        Me.Label35.Name = "Label35"
        Me.Label35.Location = New System.Drawing.Point(290, 68)
        Me.Label35.Size = New System.Drawing.Size(50, 15)
        Me.Label35.Text = "Pa"
        Me.pnRes2.Controls.Add(Me.Label36)
        Me.Label36.Name = "Label36"
        Me.Label36.Location = New System.Drawing.Point(290, 90)
        Me.Label36.Size = New System.Drawing.Size(50, 15)
        Me.Label36.Text = "dB(A)"
        Me.pnRes1.Controls.Add(Me.Label38)
        Me.Label38.Name = "Label38"
        Me.Label38.Location = New System.Drawing.Point(365, 178)
        Me.Label38.Size = New System.Drawing.Size(50, 15)
        Me.Label38.Text = "W"
        Me.pnRes1.Controls.Add(Me.Label39)
        Me.Label39.Name = "Label39"
        Me.Label39.Location = New System.Drawing.Point(365, 200)
        Me.Label39.Size = New System.Drawing.Size(50, 15)
        Me.Label39.Text = "W"
        Me.pnVmax.Controls.Add(Me.lblL1)
        Me.lblL1.Name = "lblL1"
        Me.lblL1.Location = New System.Drawing.Point(36, 106)
        Me.lblL1.Size = New System.Drawing.Size(280, 18)
        Me.lblL1.Text = "L1"
        Me.pnVmax.Controls.Add(Me.lblSu)
        Me.lblSu.Name = "lblSu"
        Me.lblSu.Location = New System.Drawing.Point(36, 80)
        Me.lblSu.Size = New System.Drawing.Size(100, 18)
        Me.lblSu.Text = "Su"
        Me.pnOpciones.Controls.Add(Me.chkValvulas)
        Me.chkValvulas.Name = "chkValvulas"
        Me.chkValvulas.Location = New System.Drawing.Point(8, 262)
        Me.chkValvulas.Size = New System.Drawing.Size(108, 18)
        Me.chkValvulas.Text = "Valvulas"
        Me.pnOpciones.Controls.Add(Me.chkBandeja)
        Me.chkBandeja.Name = "chkBandeja"
        Me.chkBandeja.Location = New System.Drawing.Point(120, 262)
        Me.chkBandeja.Size = New System.Drawing.Size(108, 18)
        Me.chkBandeja.Text = "Bandeja"
        Me.pnCalculo.Controls.Add(Me.txtPR_f)
        Me.txtPR_f.Name = "txtPR_f"
        Me.txtPR_f.Location = New System.Drawing.Point(84, 254)
        Me.txtPR_f.Size = New System.Drawing.Size(52, 18)
        Me.txtPR_f.Text = "PR_f"
        Me.pnRes1.Controls.Add(Me.txtCA_C)
        Me.txtCA_C.Name = "txtCA_C"
        Me.txtCA_C.Location = New System.Drawing.Point(290, 24)
        Me.txtCA_C.Size = New System.Drawing.Size(70, 15)
        Me.txtCA_C.Text = "CA_C"
        Me.pnRes1.Controls.Add(Me.lblCA)
        Me.lblCA.Name = "lblCA"
        Me.lblCA.Location = New System.Drawing.Point(10, 24)
        Me.lblCA.Size = New System.Drawing.Size(200, 15)
        Me.lblCA.Text = "CA"
        Me.pnRes1.Controls.Add(Me.txtCA_F)
        Me.txtCA_F.Name = "txtCA_F"
        Me.txtCA_F.Location = New System.Drawing.Point(215, 24)
        Me.txtCA_F.Size = New System.Drawing.Size(70, 15)
        Me.txtCA_F.Text = "CA_F"
        Me.pnRes1.Controls.Add(Me.txtTEA_C)
        Me.txtTEA_C.Name = "txtTEA_C"
        Me.txtTEA_C.Location = New System.Drawing.Point(290, 46)
        Me.txtTEA_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTEA_C.Text = "TEA_C"
        Me.pnRes1.Controls.Add(Me.lblTEA)
        Me.lblTEA.Name = "lblTEA"
        Me.lblTEA.Location = New System.Drawing.Point(10, 46)
        Me.lblTEA.Size = New System.Drawing.Size(200, 15)
        Me.lblTEA.Text = "TEA"
        Me.pnRes1.Controls.Add(Me.txtTEA_F)
        Me.txtTEA_F.Name = "txtTEA_F"
        Me.txtTEA_F.Location = New System.Drawing.Point(215, 46)
        Me.txtTEA_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTEA_F.Text = "TEA_F"
        Me.pnRes1.Controls.Add(Me.txtTAP_C)
        Me.txtTAP_C.Name = "txtTAP_C"
        Me.txtTAP_C.Location = New System.Drawing.Point(290, 68)
        Me.txtTAP_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTAP_C.Text = "TAP_C"
        Me.pnRes1.Controls.Add(Me.lblTAP)
        Me.lblTAP.Name = "lblTAP"
        Me.lblTAP.Location = New System.Drawing.Point(10, 68)
        Me.lblTAP.Size = New System.Drawing.Size(200, 15)
        Me.lblTAP.Text = "TAP"
        Me.pnRes1.Controls.Add(Me.txtTAP_F)
        Me.txtTAP_F.Name = "txtTAP_F"
        Me.txtTAP_F.Location = New System.Drawing.Point(215, 68)
        Me.txtTAP_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTAP_F.Text = "TAP_F"
        Me.pnRes1.Controls.Add(Me.txtTAA_C)
        Me.txtTAA_C.Name = "txtTAA_C"
        Me.txtTAA_C.Location = New System.Drawing.Point(290, 90)
        Me.txtTAA_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTAA_C.Text = "TAA_C"
        Me.pnRes1.Controls.Add(Me.lblTAA)
        Me.lblTAA.Name = "lblTAA"
        Me.lblTAA.Location = New System.Drawing.Point(10, 90)
        Me.lblTAA.Size = New System.Drawing.Size(200, 15)
        Me.lblTAA.Text = "TAA"
        Me.pnRes1.Controls.Add(Me.txtTAA_F)
        Me.txtTAA_F.Name = "txtTAA_F"
        Me.txtTAA_F.Location = New System.Drawing.Point(215, 90)
        Me.txtTAA_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTAA_F.Text = "TAA_F"
        Me.pnRes2.Controls.Add(Me.lblCAPmh)
        Me.lblCAPmh.Name = "lblCAPmh"
        Me.lblCAPmh.Location = New System.Drawing.Point(10, 24)
        Me.lblCAPmh.Size = New System.Drawing.Size(200, 15)
        Me.lblCAPmh.Text = "CAPmh"
        Me.pnRes2.Controls.Add(Me.txtCAPmh)
        Me.txtCAPmh.Name = "txtCAPmh"
        Me.txtCAPmh.Location = New System.Drawing.Point(215, 24)
        Me.txtCAPmh.Size = New System.Drawing.Size(70, 15)
        Me.txtCAPmh.Text = "CAPmh"
        Me.pnRes2.Controls.Add(Me.lblPEP)
        Me.lblPEP.Name = "lblPEP"
        Me.lblPEP.Location = New System.Drawing.Point(10, 68)
        Me.lblPEP.Size = New System.Drawing.Size(200, 15)
        Me.lblPEP.Text = "PEP"
        Me.pnRes2.Controls.Add(Me.txtPEP)
        Me.txtPEP.Name = "txtPEP"
        Me.txtPEP.Location = New System.Drawing.Point(215, 68)
        Me.txtPEP.Size = New System.Drawing.Size(70, 15)
        Me.txtPEP.Text = "PEP"
        Me.pnRes2.Controls.Add(Me.lblCAPls)
        Me.lblCAPls.Name = "lblCAPls"
        Me.lblCAPls.Location = New System.Drawing.Point(10, 46)
        Me.lblCAPls.Size = New System.Drawing.Size(200, 15)
        Me.lblCAPls.Text = "CAPls"
        Me.pnRes2.Controls.Add(Me.txtCAPls)
        Me.txtCAPls.Name = "txtCAPls"
        Me.txtCAPls.Location = New System.Drawing.Point(215, 46)
        Me.txtCAPls.Size = New System.Drawing.Size(70, 15)
        Me.txtCAPls.Text = "CAPls"
        Me.pnRes1.Controls.Add(Me.txtSTA_C)
        Me.txtSTA_C.Name = "txtSTA_C"
        Me.txtSTA_C.Location = New System.Drawing.Point(290, 112)
        Me.txtSTA_C.Size = New System.Drawing.Size(70, 15)
        Me.txtSTA_C.Text = "STA_C"
        Me.pnRes1.Controls.Add(Me.lblSTA)
        Me.lblSTA.Name = "lblSTA"
        Me.lblSTA.Location = New System.Drawing.Point(10, 112)
        Me.lblSTA.Size = New System.Drawing.Size(200, 15)
        Me.lblSTA.Text = "STA"
        Me.pnRes1.Controls.Add(Me.txtSTA_F)
        Me.txtSTA_F.Name = "txtSTA_F"
        Me.txtSTA_F.Location = New System.Drawing.Point(215, 112)
        Me.txtSTA_F.Size = New System.Drawing.Size(70, 15)
        Me.txtSTA_F.Text = "STA_F"
        Me.pnRes1.Controls.Add(Me.txtPCA_C)
        Me.txtPCA_C.Name = "txtPCA_C"
        Me.txtPCA_C.Location = New System.Drawing.Point(290, 134)
        Me.txtPCA_C.Size = New System.Drawing.Size(70, 15)
        Me.txtPCA_C.Text = "PCA_C"
        Me.pnRes1.Controls.Add(Me.lblPCA)
        Me.lblPCA.Name = "lblPCA"
        Me.lblPCA.Location = New System.Drawing.Point(10, 134)
        Me.lblPCA.Size = New System.Drawing.Size(200, 15)
        Me.lblPCA.Text = "PCA"
        Me.pnRes1.Controls.Add(Me.txtPCA_F)
        Me.txtPCA_F.Name = "txtPCA_F"
        Me.txtPCA_F.Location = New System.Drawing.Point(215, 134)
        Me.txtPCA_F.Size = New System.Drawing.Size(70, 15)
        Me.txtPCA_F.Text = "PCA_F"
        Me.pnRes1.Controls.Add(Me.txtPLAg_C)
        Me.txtPLAg_C.Name = "txtPLAg_C"
        Me.txtPLAg_C.Location = New System.Drawing.Point(290, 178)
        Me.txtPLAg_C.Size = New System.Drawing.Size(70, 15)
        Me.txtPLAg_C.Text = "PLAg_C"
        Me.pnRes1.Controls.Add(Me.lblPLAg)
        Me.lblPLAg.Name = "lblPLAg"
        Me.lblPLAg.Location = New System.Drawing.Point(10, 178)
        Me.lblPLAg.Size = New System.Drawing.Size(200, 15)
        Me.lblPLAg.Text = "PLAg"
        Me.pnRes1.Controls.Add(Me.txtPLAg_F)
        Me.txtPLAg_F.Name = "txtPLAg_F"
        Me.txtPLAg_F.Location = New System.Drawing.Point(215, 178)
        Me.txtPLAg_F.Size = New System.Drawing.Size(70, 15)
        Me.txtPLAg_F.Text = "PLAg_F"
        Me.pnRes1.Controls.Add(Me.txtPLA_C)
        Me.txtPLA_C.Name = "txtPLA_C"
        Me.txtPLA_C.Location = New System.Drawing.Point(290, 156)
        Me.txtPLA_C.Size = New System.Drawing.Size(70, 15)
        Me.txtPLA_C.Text = "PLA_C"
        Me.pnRes1.Controls.Add(Me.lblPLA)
        Me.lblPLA.Name = "lblPLA"
        Me.lblPLA.Location = New System.Drawing.Point(10, 156)
        Me.lblPLA.Size = New System.Drawing.Size(200, 15)
        Me.lblPLA.Text = "PLA"
        Me.pnRes1.Controls.Add(Me.txtPLA_F)
        Me.txtPLA_F.Name = "txtPLA_F"
        Me.txtPLA_F.Location = New System.Drawing.Point(215, 156)
        Me.txtPLA_F.Size = New System.Drawing.Size(70, 15)
        Me.txtPLA_F.Text = "PLA_F"
        Me.pnRes1.Controls.Add(Me.txtPT_C)
        Me.txtPT_C.Name = "txtPT_C"
        Me.txtPT_C.Location = New System.Drawing.Point(290, 200)
        Me.txtPT_C.Size = New System.Drawing.Size(70, 15)
        Me.txtPT_C.Text = "PT_C"
        Me.pnRes1.Controls.Add(Me.lblPT)
        Me.lblPT.Name = "lblPT"
        Me.lblPT.Location = New System.Drawing.Point(10, 200)
        Me.lblPT.Size = New System.Drawing.Size(200, 15)
        Me.lblPT.Text = "PT"
        Me.pnRes1.Controls.Add(Me.txtPT_F)
        Me.txtPT_F.Name = "txtPT_F"
        Me.txtPT_F.Location = New System.Drawing.Point(215, 200)
        Me.txtPT_F.Size = New System.Drawing.Size(70, 15)
        Me.txtPT_F.Text = "PT_F"
        Me.pnRes2.Controls.Add(Me.txtLWA)
        Me.txtLWA.Name = "txtLWA"
        Me.txtLWA.Location = New System.Drawing.Point(215, 90)
        Me.txtLWA.Size = New System.Drawing.Size(70, 15)
        Me.txtLWA.Text = "LWA"
        Me.pnLpa.Controls.Add(Me.txtLpa_U)
        Me.txtLpa_U.Name = "txtLpa_U"
        Me.txtLpa_U.Location = New System.Drawing.Point(166, 4)
        Me.txtLpa_U.Size = New System.Drawing.Size(40, 18)
        Me.txtLpa_U.Text = "m"
        Me.pnVmax.Controls.Add(Me.txtL2_U)
        Me.txtL2_U.Name = "txtL2_U"
        Me.txtL2_U.Location = New System.Drawing.Point(196, 80)
        Me.txtL2_U.Size = New System.Drawing.Size(40, 18)
        Me.txtL2_U.Text = "m"
        Me.pnVmax.Controls.Add(Me.txtY_U)
        Me.txtY_U.Name = "txtY_U"
        Me.txtY_U.Location = New System.Drawing.Point(196, 56)
        Me.txtY_U.Size = New System.Drawing.Size(40, 18)
        Me.txtY_U.Text = "m"
        Me.pnVmax.Controls.Add(Me.txtX_U)
        Me.txtX_U.Name = "txtX_U"
        Me.txtX_U.Location = New System.Drawing.Point(196, 32)
        Me.txtX_U.Size = New System.Drawing.Size(40, 18)
        Me.txtX_U.Text = "m"
        Me.pnCalculo.Controls.Add(Me.txtHR_f)
        Me.txtHR_f.Name = "txtHR_f"
        Me.txtHR_f.Location = New System.Drawing.Point(84, 230)
        Me.txtHR_f.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.lstV)
        Me.lstV.Name = "lstV"
        Me.lstV.Location = New System.Drawing.Point(172, 9)
        Me.lstV.Size = New System.Drawing.Size(60, 18)
        Me.pnCalculo.Controls.Add(Me.txtV)
        Me.txtV.Name = "txtV"
        Me.txtV.Location = New System.Drawing.Point(118, 8)
        Me.txtV.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.lblV)
        Me.lblV.Name = "lblV"
        Me.lblV.Location = New System.Drawing.Point(28, 10)
        Me.lblV.Size = New System.Drawing.Size(88, 18)
        Me.lblV.Text = "V"
        Me.pnPosConex.Controls.Add(Me.btnV)
        Me.btnV.Name = "btnV"
        Me.btnV.Location = New System.Drawing.Point(160, 3)
        Me.btnV.Size = New System.Drawing.Size(60, 18)
        Me.btnV.Text = "V"
        Me.pnCalculo.Controls.Add(Me.txtT2_C)
        Me.txtT2_C.Name = "txtT2_C"
        Me.txtT2_C.Location = New System.Drawing.Point(138, 140)
        Me.txtT2_C.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.lblT2)
        Me.lblT2.Name = "lblT2"
        Me.lblT2.Location = New System.Drawing.Point(8, 142)
        Me.lblT2.Size = New System.Drawing.Size(74, 18)
        Me.lblT2.Text = "T2"
        Me.pnCalculo.Controls.Add(Me.txtT2_F)
        Me.txtT2_F.Name = "txtT2_F"
        Me.txtT2_F.Location = New System.Drawing.Point(84, 140)
        Me.txtT2_F.Size = New System.Drawing.Size(52, 21)
        Me.pnTubos.Controls.Add(Me.btnT2)
        Me.btnT2.Name = "btnT2"
        Me.btnT2.Location = New System.Drawing.Point(2, 3)
        Me.btnT2.Size = New System.Drawing.Size(46, 18)
        Me.btnT2.Text = "T2"
        Me.pnCalculo.Controls.Add(Me.txtPs)
        Me.txtPs.Name = "txtPs"
        Me.txtPs.Location = New System.Drawing.Point(118, 32)
        Me.txtPs.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.lblPs)
        Me.lblPs.Name = "lblPs"
        Me.lblPs.Location = New System.Drawing.Point(28, 34)
        Me.lblPs.Size = New System.Drawing.Size(88, 18)
        Me.lblPs.Text = "Ps"
        Me.pnCalculo.Controls.Add(Me.txtTw_C)
        Me.txtTw_C.Name = "txtTw_C"
        Me.txtTw_C.Location = New System.Drawing.Point(138, 162)
        Me.txtTw_C.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.lblTw)
        Me.lblTw.Name = "lblTw"
        Me.lblTw.Location = New System.Drawing.Point(8, 164)
        Me.lblTw.Size = New System.Drawing.Size(74, 18)
        Me.lblTw.Text = "Tw"
        Me.pnCalculo.Controls.Add(Me.txtTw_F)
        Me.txtTw_F.Name = "txtTw_F"
        Me.txtTw_F.Location = New System.Drawing.Point(84, 162)
        Me.txtTw_F.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.txtVw_C)
        Me.txtVw_C.Name = "txtVw_C"
        Me.txtVw_C.Location = New System.Drawing.Point(138, 184)
        Me.txtVw_C.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.lblVw)
        Me.lblVw.Name = "lblVw"
        Me.lblVw.Location = New System.Drawing.Point(8, 186)
        Me.lblVw.Size = New System.Drawing.Size(74, 18)
        Me.lblVw.Text = "Vw"
        Me.pnCalculo.Controls.Add(Me.txtVw_F)
        Me.txtVw_F.Name = "txtVw_F"
        Me.txtVw_F.Location = New System.Drawing.Point(84, 184)
        Me.txtVw_F.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.txtT1_C)
        Me.txtT1_C.Name = "txtT1_C"
        Me.txtT1_C.Location = New System.Drawing.Point(138, 118)
        Me.txtT1_C.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.lblT1)
        Me.lblT1.Name = "lblT1"
        Me.lblT1.Location = New System.Drawing.Point(8, 120)
        Me.lblT1.Size = New System.Drawing.Size(74, 18)
        Me.lblT1.Text = "T1"
        Me.pnCalculo.Controls.Add(Me.txtT1_F)
        Me.txtT1_F.Name = "txtT1_F"
        Me.txtT1_F.Location = New System.Drawing.Point(84, 118)
        Me.txtT1_F.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.txtATw_C)
        Me.txtATw_C.Name = "txtATw_C"
        Me.txtATw_C.Location = New System.Drawing.Point(138, 206)
        Me.txtATw_C.Size = New System.Drawing.Size(52, 21)
        Me.pnCalculo.Controls.Add(Me.txtATw_F)
        Me.txtATw_F.Name = "txtATw_F"
        Me.txtATw_F.Location = New System.Drawing.Point(84, 206)
        Me.txtATw_F.Size = New System.Drawing.Size(52, 21)
        Me.pnLpa.Controls.Add(Me.txtLpa)
        Me.txtLpa.Name = "txtLpa"
        Me.txtLpa.Location = New System.Drawing.Point(110, 2)
        Me.txtLpa.Size = New System.Drawing.Size(52, 21)
        Me.pnLpa.Controls.Add(Me.lblLpa)
        Me.lblLpa.Name = "lblLpa"
        Me.lblLpa.Location = New System.Drawing.Point(6, 4)
        Me.lblLpa.Size = New System.Drawing.Size(100, 18)
        Me.lblLpa.Text = "Lpa"
        Me.pnVmax.Controls.Add(Me.txtLsu)
        Me.txtLsu.Name = "txtLsu"
        Me.txtLsu.Location = New System.Drawing.Point(140, 78)
        Me.txtLsu.Size = New System.Drawing.Size(52, 21)
        Me.pnVmax.Controls.Add(Me.txtY)
        Me.txtY.Name = "txtY"
        Me.txtY.Location = New System.Drawing.Point(140, 54)
        Me.txtY.Size = New System.Drawing.Size(52, 21)
        Me.pnVmax.Controls.Add(Me.lblY)
        Me.lblY.Name = "lblY"
        Me.lblY.Location = New System.Drawing.Point(36, 56)
        Me.lblY.Size = New System.Drawing.Size(100, 18)
        Me.lblY.Text = "Y"
        Me.pnVmax.Controls.Add(Me.txtX)
        Me.txtX.Name = "txtX"
        Me.txtX.Location = New System.Drawing.Point(140, 30)
        Me.txtX.Size = New System.Drawing.Size(52, 21)
        Me.pnVmax.Controls.Add(Me.lblX)
        Me.lblX.Name = "lblX"
        Me.lblX.Location = New System.Drawing.Point(36, 32)
        Me.lblX.Size = New System.Drawing.Size(100, 18)
        Me.lblX.Text = "X"
        Me.pnLG.Controls.Add(Me.lblLG)
        Me.lblLG.Name = "lblLG"
        Me.lblLG.Location = New System.Drawing.Point(6, 4)
        Me.lblLG.Size = New System.Drawing.Size(132, 18)
        Me.lblLG.Text = "LG"
        Me.pnLG.Controls.Add(Me.lblLG_u)
        Me.lblLG_u.Name = "lblLG_u"
        Me.lblLG_u.Location = New System.Drawing.Point(192, 4)
        Me.lblLG_u.Size = New System.Drawing.Size(36, 18)
        Me.lblLG_u.Text = "mm"
        Me.pnLG.Controls.Add(Me.txtLG)
        Me.txtLG.Name = "txtLG"
        Me.txtLG.Location = New System.Drawing.Point(138, 2)
        Me.txtLG.Size = New System.Drawing.Size(52, 21)
        CType(Me.picDISA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCuarto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRes1.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        Me.pnOpciones.ResumeLayout(False)
        Me.pnPA.ResumeLayout(False)
        Me.pnDifusor.ResumeLayout(False)
        Me.pnPosConex.ResumeLayout(False)
        Me.pnDatos.ResumeLayout(False)
        Me.pnTubos.ResumeLayout(False)
        Me.pnRanuras.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnRes2.ResumeLayout(False)
        Me.spnVel.ResumeLayout(False)
        Me.pnVmax.ResumeLayout(False)
        Me.pnLpa.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        Me.pnLG.ResumeLayout(False)
        ' The values that the form's code reads before it sets them: the unit and comparator lists
        ' (lstV, lstL, lstD), the primary-air choices (OPCIONES "CZU <z> CAB <a>", "---" for none),
        ' the panel tags (button bar) and the split of the screen.
        Me.spcGrande.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.spcGrande.IsSplitterFixed = True
        Me.spcGrande.Size = New System.Drawing.Size(989, 577)
        Me.spcGrande.SplitterDistance = 314
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.Location = New System.Drawing.Point(622, 1)
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.spnInicio.Tag = "Datos Iniciales"
        Me.spnResultado.Tag = "Resultado"
        Me.spnImg.Tag = "Imagenes"
        Me.spnVel.Tag = "Velocidad"
        Me.lstV.Items.AddRange(New Object() {"m³/h", "l/s"})
        Me.lstL.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstD.Items.AddRange(New Object() {"=", "<", ">"})
        Me.cmbPAz.Items.AddRange(New Object() {"---", "PA"})
        Me.cmbPAa.Items.AddRange(New Object() {"---", "PA"})
        Me.txtLpa.Text = "0"
        Me.txtLsu.Text = "0"
        Me.txtX.Text = "0"
        Me.txtY.Text = "0"
        Me.txtLG.Text = "0"
        ' Numeric boxes: numbers only (their limits are checked), decimals where the code writes them.
        Me.txtHR_f.conTexto = False
        Me.txtHR_f.conDecimal = True
        Me.txtT2_C.conTexto = False
        Me.txtT2_C.conDecimal = True
        Me.txtT2_F.conTexto = False
        Me.txtT2_F.conDecimal = True
        Me.txtV.conTexto = False
        Me.txtV.conDecimal = True
        Me.txtPs.conTexto = False
        Me.txtPs.conDecimal = True
        Me.txtTw_C.conTexto = False
        Me.txtTw_C.conDecimal = True
        Me.txtVw_C.conTexto = False
        Me.txtT1_C.conTexto = False
        Me.txtT1_C.conDecimal = True
        Me.txtTw_F.conTexto = False
        Me.txtTw_F.conDecimal = True
        Me.txtVw_F.conTexto = False
        Me.txtT1_F.conTexto = False
        Me.txtT1_F.conDecimal = True
        Me.txtATw_C.conTexto = False
        Me.txtATw_C.conDecimal = True
        Me.txtATw_F.conTexto = False
        Me.txtATw_F.conDecimal = True
        Me.txtLpa.conTexto = False
        Me.txtLpa.conDecimal = True
        Me.txtLsu.conTexto = False
        Me.txtLsu.conDecimal = True
        Me.txtY.conTexto = False
        Me.txtY.conDecimal = True
        Me.txtX.conTexto = False
        Me.txtX.conDecimal = True
        Me.txtLG.conTexto = False
        Me.ClientSize = New System.Drawing.Size(989, 612)
        Me.Name = "frmDisa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
