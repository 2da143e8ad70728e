Partial Class frmCarga
    Inherits controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarga))
        Me.mTab = New belvovia.controles.TabControlEx()
        Me.TabProyecto = New System.Windows.Forms.TabPage()
        Me.pnProyecto = New belvovia.controles.miPanelTitulo(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txt_p_texto = New belvovia.controles.mCaja()
        Me.txt_P_Id = New belvovia.controles.mCaja()
        Me.lbl_p_texto = New System.Windows.Forms.Label()
        Me.lbl_P_Id = New System.Windows.Forms.Label()
        Me.lbl_P_Fecha = New System.Windows.Forms.Label()
        Me.txt_p_fecha = New System.Windows.Forms.DateTimePicker()
        Me.TabHabitacion = New System.Windows.Forms.TabPage()
        Me.pnCargasinternas = New belvovia.controles.miPanelTitulo(Me.components)
        Me.gbCargasAdicionales = New System.Windows.Forms.GroupBox()
        Me.chk_h_luceS = New System.Windows.Forms.CheckBox()
        Me.lbl_h_lucesU = New System.Windows.Forms.Label()
        Me.tx_h_lucesU = New belvovia.controles.mCaja()
        Me.lbl_h_lucesU_u = New System.Windows.Forms.Label()
        Me.lbl_h_lucesP = New System.Windows.Forms.Label()
        Me.tx_h_lucesP = New belvovia.controles.mCaja()
        Me.lbl_h_lucesP_u = New System.Windows.Forms.Label()
        Me.lbl_h_cia = New System.Windows.Forms.Label()
        Me.tx_h_cia = New belvovia.controles.mCaja()
        Me.lbl_h_cia_u = New System.Windows.Forms.Label()
        Me.gbPersonas = New System.Windows.Forms.GroupBox()
        Me.gbActividad = New System.Windows.Forms.GroupBox()
        Me.rb_p_aalta = New System.Windows.Forms.RadioButton()
        Me.rb_p_abaja = New System.Windows.Forms.RadioButton()
        Me.rb_p_amedia = New System.Windows.Forms.RadioButton()
        Me.lbl_p_numero = New System.Windows.Forms.Label()
        Me.tx_p_numero = New belvovia.controles.mCaja()
        Me.pnHabitacion = New belvovia.controles.miPanelTitulo(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_h_dim = New System.Windows.Forms.Label()
        Me.gbZonaClimatica = New System.Windows.Forms.GroupBox()
        Me.cmb_h_zona = New belvovia.controles.FlatComboBox()
        Me.pnSituacion = New System.Windows.Forms.Panel()
        Me.rb_h_afueras = New System.Windows.Forms.RadioButton()
        Me.rb_h_centrociudad = New System.Windows.Forms.RadioButton()
        Me.gbTemperaturas = New System.Windows.Forms.GroupBox()
        Me.lbl_h_temp = New System.Windows.Forms.Label()
        Me.tx_h_temp = New belvovia.controles.mCaja()
        Me.lbl_h_temp_U = New System.Windows.Forms.Label()
        Me.gbDimensiones = New System.Windows.Forms.GroupBox()
        Me.cmb_h_tipo = New belvovia.controles.FlatComboBox()
        Me.lbl_h_largo = New System.Windows.Forms.Label()
        Me.tx_h_largo = New belvovia.controles.mCaja()
        Me.lbl_h_largo_u = New System.Windows.Forms.Label()
        Me.lbl_h_ancho = New System.Windows.Forms.Label()
        Me.tx_h_ancho = New belvovia.controles.mCaja()
        Me.lbl_h_ancho_u = New System.Windows.Forms.Label()
        Me.lbl_h_alto = New System.Windows.Forms.Label()
        Me.tx_h_alto = New belvovia.controles.mCaja()
        Me.lbl_h_alto_u = New System.Windows.Forms.Label()
        Me.TabOrientaG = New System.Windows.Forms.TabPage()
        Me.pnOrientacion = New belvovia.controles.miPanelTitulo(Me.components)
        Me.gbTecho = New System.Windows.Forms.GroupBox()
        Me.cmb_t_exterior = New belvovia.controles.FlatComboBox()
        Me.chk_h_SuperiorTechoInclinado = New System.Windows.Forms.CheckBox()
        Me.chk_h_superiorK = New System.Windows.Forms.CheckBox()
        Me.gbParedes = New System.Windows.Forms.GroupBox()
        Me.cmb_s_exterior = New belvovia.controles.FlatComboBox()
        Me.chk_h_inferiorK = New System.Windows.Forms.CheckBox()
        Me.chk_h_lateralesK = New System.Windows.Forms.CheckBox()
        Me.tlpOrienta = New System.Windows.Forms.TableLayoutPanel()
        Me.btn00 = New System.Windows.Forms.Button()
        Me.btn10 = New System.Windows.Forms.Button()
        Me.btn20 = New System.Windows.Forms.Button()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.pn11 = New System.Windows.Forms.Panel()
        Me.tblParedes = New System.Windows.Forms.TableLayoutPanel()
        Me.btnP1inter = New System.Windows.Forms.Button()
        Me.btnP3inter = New System.Windows.Forms.Button()
        Me.btnP4inter = New System.Windows.Forms.Button()
        Me.btnP2inter = New System.Windows.Forms.Button()
        Me.btn21 = New System.Windows.Forms.Button()
        Me.btn02 = New System.Windows.Forms.Button()
        Me.btn12 = New System.Windows.Forms.Button()
        Me.btn22 = New System.Windows.Forms.Button()
        Me.TabOrientaD = New System.Windows.Forms.TabPage()
        Me.pnParedes = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblMurosExteriores = New System.Windows.Forms.Label()
        Me.cmb_p_exterior = New belvovia.controles.FlatComboBox()
        Me.lblVentanaCristal = New System.Windows.Forms.Label()
        Me.cmb_v_cristal = New belvovia.controles.FlatComboBox()
        Me.gbP3 = New System.Windows.Forms.GroupBox()
        Me.gbP3innen = New System.Windows.Forms.GroupBox()
        Me.cmb_p3_Innen = New belvovia.controles.FlatComboBox()
        Me.lbl_p3_innen = New System.Windows.Forms.Label()
        Me.gbP3v = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmb_p3_ventanaaisla = New belvovia.controles.FlatComboBox()
        Me.tx_p3_ventanaB = New belvovia.controles.mCaja()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tx_p3_ventanaH = New belvovia.controles.mCaja()
        Me.tx_p3_ventanaUnidades = New belvovia.controles.mCaja()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmb_p3_orientacion = New belvovia.controles.FlatComboBox()
        Me.gbP1 = New System.Windows.Forms.GroupBox()
        Me.gbP1innen = New System.Windows.Forms.GroupBox()
        Me.cmb_p1_Innen = New belvovia.controles.FlatComboBox()
        Me.lbl_p1_innen = New System.Windows.Forms.Label()
        Me.gbP1v = New System.Windows.Forms.GroupBox()
        Me.lbl_p1_ventanatam = New System.Windows.Forms.Label()
        Me.lbl_p1_ventanaUnid = New System.Windows.Forms.Label()
        Me.cmb_p1_ventanaaisla = New belvovia.controles.FlatComboBox()
        Me.tx_p1_ventanaB = New belvovia.controles.mCaja()
        Me.lbl_p1_ventanaaisla = New System.Windows.Forms.Label()
        Me.tx_p1_ventanaH = New belvovia.controles.mCaja()
        Me.tx_p1_ventanaUnidades = New belvovia.controles.mCaja()
        Me.lbl_p1_o = New System.Windows.Forms.Label()
        Me.cmb_p1_orientacion = New belvovia.controles.FlatComboBox()
        Me.gbP2 = New System.Windows.Forms.GroupBox()
        Me.gbP2innen = New System.Windows.Forms.GroupBox()
        Me.cmb_p2_Innen = New belvovia.controles.FlatComboBox()
        Me.lbl_p2_Innen = New System.Windows.Forms.Label()
        Me.gbP2v = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_p2_ventanaaisla = New belvovia.controles.FlatComboBox()
        Me.tx_p2_ventanaB = New belvovia.controles.mCaja()
        Me.lbl_p2_ventanaaisla = New System.Windows.Forms.Label()
        Me.tx_p2_ventanaH = New belvovia.controles.mCaja()
        Me.tx_p2_ventanaUnidades = New belvovia.controles.mCaja()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_p2_orientacion = New belvovia.controles.FlatComboBox()
        Me.gbP4 = New System.Windows.Forms.GroupBox()
        Me.gbP4innen = New System.Windows.Forms.GroupBox()
        Me.cmb_p4_Innen = New belvovia.controles.FlatComboBox()
        Me.lbl_p4_innen = New System.Windows.Forms.Label()
        Me.gbP4v = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmb_p4_ventanaaisla = New belvovia.controles.FlatComboBox()
        Me.tx_p4_ventanaB = New belvovia.controles.mCaja()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tx_p4_ventanaH = New belvovia.controles.mCaja()
        Me.tx_p4_ventanaUnidades = New belvovia.controles.mCaja()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmb_p4_orientacion = New belvovia.controles.FlatComboBox()
        Me.gbTechoAisla = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmb_t_ventanaaisla = New belvovia.controles.FlatComboBox()
        Me.tx_t_ventanaB = New belvovia.controles.mCaja()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tx_t_ventanaH = New belvovia.controles.mCaja()
        Me.tx_t_ventanaUnidades = New belvovia.controles.mCaja()
        Me.TabResultado = New System.Windows.Forms.TabPage()
        Me.pnResultado = New belvovia.controles.miPanelRayas(Me.components)
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.txtMomento_r = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCargasInteriores_r = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblPersonas_r = New System.Windows.Forms.Label()
        Me.txtParedesInt_R = New System.Windows.Forms.Label()
        Me.txtPersonas_r = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblParedesInt_R = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblIluminacion_r = New System.Windows.Forms.Label()
        Me.lblCargasInt_r = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCargasInt_r = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtIluminacion_r = New System.Windows.Forms.Label()
        Me.grpCargasExteriores = New System.Windows.Forms.GroupBox()
        Me.txtCargasExteriores_r = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblVentanas_R = New System.Windows.Forms.Label()
        Me.txtParedesExt_R = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblParedesExt_R = New System.Windows.Forms.Label()
        Me.txtVentanas_R = New System.Windows.Forms.Label()
        Me.txtTotal_R = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblTotal_R = New System.Windows.Forms.Label()
        Me.tsmenu = New System.Windows.Forms.ToolStrip()
        Me.btnCalcula = New System.Windows.Forms.ToolStripButton()
        Me.btnReset = New System.Windows.Forms.ToolStripButton()
        Me.btnPorta = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnExit = New System.Windows.Forms.ToolStripButton()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.mTab.SuspendLayout()
        Me.TabProyecto.SuspendLayout()
        Me.pnProyecto.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabHabitacion.SuspendLayout()
        Me.pnCargasinternas.SuspendLayout()
        Me.gbCargasAdicionales.SuspendLayout()
        Me.gbPersonas.SuspendLayout()
        Me.gbActividad.SuspendLayout()
        Me.pnHabitacion.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbZonaClimatica.SuspendLayout()
        Me.pnSituacion.SuspendLayout()
        Me.gbTemperaturas.SuspendLayout()
        Me.gbDimensiones.SuspendLayout()
        Me.TabOrientaG.SuspendLayout()
        Me.pnOrientacion.SuspendLayout()
        Me.gbTecho.SuspendLayout()
        Me.gbParedes.SuspendLayout()
        Me.tlpOrienta.SuspendLayout()
        Me.pn11.SuspendLayout()
        Me.tblParedes.SuspendLayout()
        Me.TabOrientaD.SuspendLayout()
        Me.pnParedes.SuspendLayout()
        Me.gbP3.SuspendLayout()
        Me.gbP3innen.SuspendLayout()
        Me.gbP3v.SuspendLayout()
        Me.gbP1.SuspendLayout()
        Me.gbP1innen.SuspendLayout()
        Me.gbP1v.SuspendLayout()
        Me.gbP2.SuspendLayout()
        Me.gbP2innen.SuspendLayout()
        Me.gbP2v.SuspendLayout()
        Me.gbP4.SuspendLayout()
        Me.gbP4innen.SuspendLayout()
        Me.gbP4v.SuspendLayout()
        Me.gbTechoAisla.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabResultado.SuspendLayout()
        Me.pnResultado.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.grpCargasExteriores.SuspendLayout()
        Me.tsmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.mTab)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.None
        Me.pnTotal.Location = New System.Drawing.Point(0, 33)
        Me.pnTotal.Size = New System.Drawing.Size(651, 511)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsmenu)
        Me.pnTitulo.Size = New System.Drawing.Size(651, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsmenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(651, 32)
        Me.miTitulo.Text = "Kühllast  rechner"
        '
        'mTab
        '
        Me.mTab.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.mTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.mTab.Controls.Add(Me.TabProyecto)
        Me.mTab.Controls.Add(Me.TabHabitacion)
        Me.mTab.Controls.Add(Me.TabOrientaG)
        Me.mTab.Controls.Add(Me.TabOrientaD)
        Me.mTab.Controls.Add(Me.TabResultado)
        Me.mTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mTab.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.mTab.HeaderAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.mTab.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.mTab.HeaderBorderColor = System.Drawing.Color.Transparent
        Me.mTab.HeaderFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTab.HeaderForeColor = System.Drawing.Color.White
        Me.mTab.HeaderHeight = 64
        Me.mTab.HeaderSelectedBackColor = System.Drawing.Color.White
        Me.mTab.HeaderSelectedForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.mTab.HeaderWidth = 120
        Me.mTab.ItemSize = New System.Drawing.Size(64, 120)
        Me.mTab.Location = New System.Drawing.Point(0, 0)
        Me.mTab.Multiline = True
        Me.mTab.Name = "mTab"
        Me.mTab.SelectedIndex = 0
        Me.mTab.Size = New System.Drawing.Size(651, 511)
        Me.mTab.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.mTab.TabIndex = 2
        '
        'TabProyecto
        '
        Me.TabProyecto.BackColor = System.Drawing.Color.White
        Me.TabProyecto.Controls.Add(Me.pnProyecto)
        Me.TabProyecto.Location = New System.Drawing.Point(124, 4)
        Me.TabProyecto.Name = "TabProyecto"
        Me.TabProyecto.Padding = New System.Windows.Forms.Padding(3)
        Me.TabProyecto.Size = New System.Drawing.Size(523, 503)
        Me.TabProyecto.TabIndex = 0
        Me.TabProyecto.Text = "Project"
        '
        'pnProyecto
        '
        Me.pnProyecto.BackColor = System.Drawing.Color.White
        Me.pnProyecto.borde = False
        Me.pnProyecto.colorBelvovia = True
        Me.pnProyecto.Controls.Add(Me.PictureBox2)
        Me.pnProyecto.Controls.Add(Me.txt_p_texto)
        Me.pnProyecto.Controls.Add(Me.txt_P_Id)
        Me.pnProyecto.Controls.Add(Me.lbl_p_texto)
        Me.pnProyecto.Controls.Add(Me.lbl_P_Id)
        Me.pnProyecto.Controls.Add(Me.lbl_P_Fecha)
        Me.pnProyecto.Controls.Add(Me.txt_p_fecha)
        Me.pnProyecto.donde = belvovia.controles.orientacion.arriba
        Me.pnProyecto.Location = New System.Drawing.Point(15, 10)
        Me.pnProyecto.Name = "pnProyecto"
        Me.pnProyecto.Size = New System.Drawing.Size(492, 263)
        Me.pnProyecto.TabIndex = 19
        Me.pnProyecto.tamano = belvovia.controles.tamano.normal
        Me.pnProyecto.titulo = "Project"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.LogoBelvovia
        Me.PictureBox2.Location = New System.Drawing.Point(325, 9)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(158, 33)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 482
        Me.PictureBox2.TabStop = False
        '
        'txt_p_texto
        '
        Me.txt_p_texto.BackColor = System.Drawing.Color.White
        Me.txt_p_texto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_p_texto.conDecimal = True
        Me.txt_p_texto.conNegativo = True
        Me.txt_p_texto.conTexto = True
        Me.txt_p_texto.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txt_p_texto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt_p_texto.limiteMaximo = 0R
        Me.txt_p_texto.limiteMinimo = 0R
        Me.txt_p_texto.Location = New System.Drawing.Point(127, 160)
        Me.txt_p_texto.MaxLength = 210
        Me.txt_p_texto.Multiline = True
        Me.txt_p_texto.Name = "txt_p_texto"
        Me.txt_p_texto.Size = New System.Drawing.Size(218, 84)
        Me.txt_p_texto.TabIndex = 455
        Me.txt_p_texto.valorExcepcion = 0R
        '
        'txt_P_Id
        '
        Me.txt_P_Id.BackColor = System.Drawing.Color.White
        Me.txt_P_Id.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_Id.conDecimal = True
        Me.txt_P_Id.conNegativo = True
        Me.txt_P_Id.conTexto = True
        Me.txt_P_Id.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txt_P_Id.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txt_P_Id.limiteMaximo = 0R
        Me.txt_P_Id.limiteMinimo = 0R
        Me.txt_P_Id.Location = New System.Drawing.Point(127, 63)
        Me.txt_P_Id.MaxLength = 35
        Me.txt_P_Id.Multiline = True
        Me.txt_P_Id.Name = "txt_P_Id"
        Me.txt_P_Id.Size = New System.Drawing.Size(218, 21)
        Me.txt_P_Id.TabIndex = 454
        Me.txt_P_Id.valorExcepcion = 0R
        '
        'lbl_p_texto
        '
        Me.lbl_p_texto.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p_texto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p_texto.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p_texto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p_texto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p_texto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p_texto.Location = New System.Drawing.Point(33, 160)
        Me.lbl_p_texto.Name = "lbl_p_texto"
        Me.lbl_p_texto.Size = New System.Drawing.Size(83, 17)
        Me.lbl_p_texto.TabIndex = 453
        Me.lbl_p_texto.Tag = "12"
        Me.lbl_p_texto.Text = "Texte:"
        Me.lbl_p_texto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_P_Id
        '
        Me.lbl_P_Id.BackColor = System.Drawing.Color.Transparent
        Me.lbl_P_Id.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_P_Id.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_P_Id.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_P_Id.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_P_Id.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_P_Id.Location = New System.Drawing.Point(33, 63)
        Me.lbl_P_Id.Name = "lbl_P_Id"
        Me.lbl_P_Id.Size = New System.Drawing.Size(83, 17)
        Me.lbl_P_Id.TabIndex = 452
        Me.lbl_P_Id.Tag = "12"
        Me.lbl_P_Id.Text = "Projekt"
        Me.lbl_P_Id.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_P_Fecha
        '
        Me.lbl_P_Fecha.BackColor = System.Drawing.Color.Transparent
        Me.lbl_P_Fecha.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_P_Fecha.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_P_Fecha.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_P_Fecha.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_P_Fecha.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_P_Fecha.Location = New System.Drawing.Point(33, 107)
        Me.lbl_P_Fecha.Name = "lbl_P_Fecha"
        Me.lbl_P_Fecha.Size = New System.Drawing.Size(83, 17)
        Me.lbl_P_Fecha.TabIndex = 451
        Me.lbl_P_Fecha.Tag = "12"
        Me.lbl_P_Fecha.Text = "Datum"
        Me.lbl_P_Fecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_p_fecha
        '
        Me.txt_p_fecha.CalendarFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.txt_p_fecha.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.txt_p_fecha.CalendarMonthBackground = System.Drawing.Color.White
        Me.txt_p_fecha.CalendarTitleBackColor = System.Drawing.Color.WhiteSmoke
        Me.txt_p_fecha.CalendarTrailingForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.txt_p_fecha.CustomFormat = "dd - MMM - yyyy "
        Me.txt_p_fecha.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.txt_p_fecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txt_p_fecha.Location = New System.Drawing.Point(127, 103)
        Me.txt_p_fecha.Name = "txt_p_fecha"
        Me.txt_p_fecha.Size = New System.Drawing.Size(134, 21)
        Me.txt_p_fecha.TabIndex = 2
        '
        'TabHabitacion
        '
        Me.TabHabitacion.BackColor = System.Drawing.Color.White
        Me.TabHabitacion.Controls.Add(Me.pnCargasinternas)
        Me.TabHabitacion.Controls.Add(Me.pnHabitacion)
        Me.TabHabitacion.Location = New System.Drawing.Point(124, 4)
        Me.TabHabitacion.Name = "TabHabitacion"
        Me.TabHabitacion.Padding = New System.Windows.Forms.Padding(3)
        Me.TabHabitacion.Size = New System.Drawing.Size(523, 503)
        Me.TabHabitacion.TabIndex = 1
        Me.TabHabitacion.Text = "Raumdaten"
        '
        'pnCargasinternas
        '
        Me.pnCargasinternas.BackColor = System.Drawing.Color.White
        Me.pnCargasinternas.borde = False
        Me.pnCargasinternas.colorBelvovia = True
        Me.pnCargasinternas.Controls.Add(Me.gbCargasAdicionales)
        Me.pnCargasinternas.Controls.Add(Me.gbPersonas)
        Me.pnCargasinternas.donde = belvovia.controles.orientacion.arriba
        Me.pnCargasinternas.Location = New System.Drawing.Point(15, 303)
        Me.pnCargasinternas.Name = "pnCargasinternas"
        Me.pnCargasinternas.Size = New System.Drawing.Size(492, 192)
        Me.pnCargasinternas.TabIndex = 15
        Me.pnCargasinternas.tamano = belvovia.controles.tamano.peque
        Me.pnCargasinternas.titulo = "Innere Lasten und Wärmequellen "
        '
        'gbCargasAdicionales
        '
        Me.gbCargasAdicionales.Controls.Add(Me.chk_h_luceS)
        Me.gbCargasAdicionales.Controls.Add(Me.lbl_h_lucesU)
        Me.gbCargasAdicionales.Controls.Add(Me.tx_h_lucesU)
        Me.gbCargasAdicionales.Controls.Add(Me.lbl_h_lucesU_u)
        Me.gbCargasAdicionales.Controls.Add(Me.lbl_h_lucesP)
        Me.gbCargasAdicionales.Controls.Add(Me.tx_h_lucesP)
        Me.gbCargasAdicionales.Controls.Add(Me.lbl_h_lucesP_u)
        Me.gbCargasAdicionales.Controls.Add(Me.lbl_h_cia)
        Me.gbCargasAdicionales.Controls.Add(Me.tx_h_cia)
        Me.gbCargasAdicionales.Controls.Add(Me.lbl_h_cia_u)
        Me.gbCargasAdicionales.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbCargasAdicionales.ForeColor = System.Drawing.Color.DimGray
        Me.gbCargasAdicionales.Location = New System.Drawing.Point(214, 28)
        Me.gbCargasAdicionales.Name = "gbCargasAdicionales"
        Me.gbCargasAdicionales.Size = New System.Drawing.Size(267, 155)
        Me.gbCargasAdicionales.TabIndex = 2
        Me.gbCargasAdicionales.TabStop = False
        Me.gbCargasAdicionales.Text = "Innere Lasten "
        '
        'chk_h_luceS
        '
        Me.chk_h_luceS.BackColor = System.Drawing.Color.White
        Me.chk_h_luceS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_h_luceS.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chk_h_luceS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.chk_h_luceS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_h_luceS.Location = New System.Drawing.Point(7, 104)
        Me.chk_h_luceS.Name = "chk_h_luceS"
        Me.chk_h_luceS.Size = New System.Drawing.Size(253, 22)
        Me.chk_h_luceS.TabIndex = 457
        Me.chk_h_luceS.Text = "Sind die Leuchten frei hängend montiert?"
        Me.chk_h_luceS.UseVisualStyleBackColor = False
        '
        'lbl_h_lucesU
        '
        Me.lbl_h_lucesU.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_lucesU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_lucesU.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_h_lucesU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_h_lucesU.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_lucesU.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_lucesU.Location = New System.Drawing.Point(17, 80)
        Me.lbl_h_lucesU.Name = "lbl_h_lucesU"
        Me.lbl_h_lucesU.Size = New System.Drawing.Size(128, 17)
        Me.lbl_h_lucesU.TabIndex = 456
        Me.lbl_h_lucesU.Tag = "12"
        Me.lbl_h_lucesU.Text = "Anzahl der Leuchten"
        Me.lbl_h_lucesU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx_h_lucesU
        '
        Me.tx_h_lucesU.BackColor = System.Drawing.Color.White
        Me.tx_h_lucesU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_h_lucesU.conDecimal = False
        Me.tx_h_lucesU.conNegativo = False
        Me.tx_h_lucesU.conTexto = False
        Me.tx_h_lucesU.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_h_lucesU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_h_lucesU.limiteMaximo = 0R
        Me.tx_h_lucesU.limiteMinimo = 0R
        Me.tx_h_lucesU.Location = New System.Drawing.Point(149, 76)
        Me.tx_h_lucesU.MaxLength = 4
        Me.tx_h_lucesU.Multiline = True
        Me.tx_h_lucesU.Name = "tx_h_lucesU"
        Me.tx_h_lucesU.Size = New System.Drawing.Size(45, 21)
        Me.tx_h_lucesU.TabIndex = 454
        Me.tx_h_lucesU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_h_lucesU.valorExcepcion = 0R
        '
        'lbl_h_lucesU_u
        '
        Me.lbl_h_lucesU_u.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_lucesU_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_lucesU_u.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_h_lucesU_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbl_h_lucesU_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_lucesU_u.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_lucesU_u.Location = New System.Drawing.Point(195, 80)
        Me.lbl_h_lucesU_u.Name = "lbl_h_lucesU_u"
        Me.lbl_h_lucesU_u.Size = New System.Drawing.Size(37, 17)
        Me.lbl_h_lucesU_u.TabIndex = 455
        Me.lbl_h_lucesU_u.Tag = "12"
        Me.lbl_h_lucesU_u.Text = "Stck"
        Me.lbl_h_lucesU_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_h_lucesP
        '
        Me.lbl_h_lucesP.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_lucesP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_lucesP.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_h_lucesP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_h_lucesP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_lucesP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_lucesP.Location = New System.Drawing.Point(17, 50)
        Me.lbl_h_lucesP.Name = "lbl_h_lucesP"
        Me.lbl_h_lucesP.Size = New System.Drawing.Size(128, 17)
        Me.lbl_h_lucesP.TabIndex = 453
        Me.lbl_h_lucesP.Tag = "12"
        Me.lbl_h_lucesP.Text = "Leuchten-Anschlußleistung"
        Me.lbl_h_lucesP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx_h_lucesP
        '
        Me.tx_h_lucesP.BackColor = System.Drawing.Color.White
        Me.tx_h_lucesP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_h_lucesP.conDecimal = False
        Me.tx_h_lucesP.conNegativo = False
        Me.tx_h_lucesP.conTexto = False
        Me.tx_h_lucesP.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_h_lucesP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_h_lucesP.limiteMaximo = 0R
        Me.tx_h_lucesP.limiteMinimo = 0R
        Me.tx_h_lucesP.Location = New System.Drawing.Point(149, 46)
        Me.tx_h_lucesP.MaxLength = 4
        Me.tx_h_lucesP.Multiline = True
        Me.tx_h_lucesP.Name = "tx_h_lucesP"
        Me.tx_h_lucesP.Size = New System.Drawing.Size(45, 21)
        Me.tx_h_lucesP.TabIndex = 451
        Me.tx_h_lucesP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_h_lucesP.valorExcepcion = 0R
        '
        'lbl_h_lucesP_u
        '
        Me.lbl_h_lucesP_u.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_lucesP_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_lucesP_u.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_h_lucesP_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbl_h_lucesP_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_lucesP_u.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_lucesP_u.Location = New System.Drawing.Point(195, 50)
        Me.lbl_h_lucesP_u.Name = "lbl_h_lucesP_u"
        Me.lbl_h_lucesP_u.Size = New System.Drawing.Size(22, 17)
        Me.lbl_h_lucesP_u.TabIndex = 452
        Me.lbl_h_lucesP_u.Tag = "12"
        Me.lbl_h_lucesP_u.Text = "W."
        Me.lbl_h_lucesP_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_h_cia
        '
        Me.lbl_h_cia.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_cia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_cia.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_h_cia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_h_cia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_cia.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_cia.Location = New System.Drawing.Point(5, 21)
        Me.lbl_h_cia.Name = "lbl_h_cia"
        Me.lbl_h_cia.Size = New System.Drawing.Size(140, 17)
        Me.lbl_h_cia.TabIndex = 450
        Me.lbl_h_cia.Tag = "12"
        Me.lbl_h_cia.Text = "Zusätzliche Innere Lasten"
        Me.lbl_h_cia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx_h_cia
        '
        Me.tx_h_cia.BackColor = System.Drawing.Color.White
        Me.tx_h_cia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_h_cia.conDecimal = False
        Me.tx_h_cia.conNegativo = False
        Me.tx_h_cia.conTexto = False
        Me.tx_h_cia.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_h_cia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_h_cia.limiteMaximo = 0R
        Me.tx_h_cia.limiteMinimo = 0R
        Me.tx_h_cia.Location = New System.Drawing.Point(149, 17)
        Me.tx_h_cia.MaxLength = 4
        Me.tx_h_cia.Multiline = True
        Me.tx_h_cia.Name = "tx_h_cia"
        Me.tx_h_cia.Size = New System.Drawing.Size(45, 21)
        Me.tx_h_cia.TabIndex = 448
        Me.tx_h_cia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_h_cia.valorExcepcion = 0R
        '
        'lbl_h_cia_u
        '
        Me.lbl_h_cia_u.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_cia_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_cia_u.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_h_cia_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbl_h_cia_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_cia_u.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_cia_u.Location = New System.Drawing.Point(195, 21)
        Me.lbl_h_cia_u.Name = "lbl_h_cia_u"
        Me.lbl_h_cia_u.Size = New System.Drawing.Size(22, 17)
        Me.lbl_h_cia_u.TabIndex = 449
        Me.lbl_h_cia_u.Tag = "12"
        Me.lbl_h_cia_u.Text = "W."
        Me.lbl_h_cia_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbPersonas
        '
        Me.gbPersonas.Controls.Add(Me.gbActividad)
        Me.gbPersonas.Controls.Add(Me.lbl_p_numero)
        Me.gbPersonas.Controls.Add(Me.tx_p_numero)
        Me.gbPersonas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbPersonas.ForeColor = System.Drawing.Color.DimGray
        Me.gbPersonas.Location = New System.Drawing.Point(7, 28)
        Me.gbPersonas.Name = "gbPersonas"
        Me.gbPersonas.Size = New System.Drawing.Size(201, 155)
        Me.gbPersonas.TabIndex = 1
        Me.gbPersonas.TabStop = False
        Me.gbPersonas.Text = "Personen und Tätigkeitsgrad"
        '
        'gbActividad
        '
        Me.gbActividad.Controls.Add(Me.rb_p_aalta)
        Me.gbActividad.Controls.Add(Me.rb_p_abaja)
        Me.gbActividad.Controls.Add(Me.rb_p_amedia)
        Me.gbActividad.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gbActividad.ForeColor = System.Drawing.Color.DimGray
        Me.gbActividad.Location = New System.Drawing.Point(12, 49)
        Me.gbActividad.Name = "gbActividad"
        Me.gbActividad.Size = New System.Drawing.Size(163, 100)
        Me.gbActividad.TabIndex = 6
        Me.gbActividad.TabStop = False
        Me.gbActividad.Text = "Tätigkeit"
        '
        'rb_p_aalta
        '
        Me.rb_p_aalta.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.rb_p_aalta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.rb_p_aalta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rb_p_aalta.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rb_p_aalta.Location = New System.Drawing.Point(21, 69)
        Me.rb_p_aalta.Name = "rb_p_aalta"
        Me.rb_p_aalta.Size = New System.Drawing.Size(71, 18)
        Me.rb_p_aalta.TabIndex = 2
        Me.rb_p_aalta.TabStop = True
        Me.rb_p_aalta.Text = "schwere"
        Me.ttForm.SetToolTip(Me.rb_p_aalta, "schwere körperliche Tätigkeit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Aktivitätsgrad IV nach DIN 1946-2)")
        Me.rb_p_aalta.UseVisualStyleBackColor = True
        '
        'rb_p_abaja
        '
        Me.rb_p_abaja.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.rb_p_abaja.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.rb_p_abaja.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rb_p_abaja.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rb_p_abaja.Location = New System.Drawing.Point(23, 21)
        Me.rb_p_abaja.Name = "rb_p_abaja"
        Me.rb_p_abaja.Size = New System.Drawing.Size(54, 18)
        Me.rb_p_abaja.TabIndex = 0
        Me.rb_p_abaja.TabStop = True
        Me.rb_p_abaja.Text = "leicht"
        Me.ttForm.SetToolTip(Me.rb_p_abaja, "körperlich nicht tätig bis leichte Arbeit im Stehen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Aktivitätsgrad I bis II nach DIN 1946-2" & _
                ")")
        Me.rb_p_abaja.UseVisualStyleBackColor = True
        '
        'rb_p_amedia
        '
        Me.rb_p_amedia.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.rb_p_amedia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.rb_p_amedia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rb_p_amedia.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rb_p_amedia.Location = New System.Drawing.Point(21, 45)
        Me.rb_p_amedia.Name = "rb_p_amedia"
        Me.rb_p_amedia.Size = New System.Drawing.Size(56, 18)
        Me.rb_p_amedia.TabIndex = 1
        Me.rb_p_amedia.TabStop = True
        Me.rb_p_amedia.Text = "mittel"
        Me.ttForm.SetToolTip(Me.rb_p_amedia, "mäßig schwere körperliche Tätigkeit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Aktivitätsgrad III nach DIN 1946-2)")
        Me.rb_p_amedia.UseVisualStyleBackColor = True
        '
        'lbl_p_numero
        '
        Me.lbl_p_numero.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p_numero.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p_numero.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p_numero.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p_numero.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p_numero.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p_numero.Location = New System.Drawing.Point(9, 22)
        Me.lbl_p_numero.Name = "lbl_p_numero"
        Me.lbl_p_numero.Size = New System.Drawing.Size(114, 17)
        Me.lbl_p_numero.TabIndex = 450
        Me.lbl_p_numero.Tag = "12"
        Me.lbl_p_numero.Text = "Personenanzahl"
        Me.lbl_p_numero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx_p_numero
        '
        Me.tx_p_numero.BackColor = System.Drawing.Color.White
        Me.tx_p_numero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p_numero.conDecimal = False
        Me.tx_p_numero.conNegativo = False
        Me.tx_p_numero.conTexto = False
        Me.tx_p_numero.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p_numero.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p_numero.limiteMaximo = 0R
        Me.tx_p_numero.limiteMinimo = 0R
        Me.tx_p_numero.Location = New System.Drawing.Point(129, 20)
        Me.tx_p_numero.MaxLength = 4
        Me.tx_p_numero.Multiline = True
        Me.tx_p_numero.Name = "tx_p_numero"
        Me.tx_p_numero.Size = New System.Drawing.Size(45, 21)
        Me.tx_p_numero.TabIndex = 448
        Me.tx_p_numero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p_numero.valorExcepcion = 0R
        '
        'pnHabitacion
        '
        Me.pnHabitacion.BackColor = System.Drawing.Color.White
        Me.pnHabitacion.borde = False
        Me.pnHabitacion.colorBelvovia = True
        Me.pnHabitacion.Controls.Add(Me.PictureBox1)
        Me.pnHabitacion.Controls.Add(Me.lbl_h_dim)
        Me.pnHabitacion.Controls.Add(Me.gbZonaClimatica)
        Me.pnHabitacion.Controls.Add(Me.gbTemperaturas)
        Me.pnHabitacion.Controls.Add(Me.gbDimensiones)
        Me.pnHabitacion.donde = belvovia.controles.orientacion.arriba
        Me.pnHabitacion.Location = New System.Drawing.Point(15, 10)
        Me.pnHabitacion.Name = "pnHabitacion"
        Me.pnHabitacion.Size = New System.Drawing.Size(492, 287)
        Me.pnHabitacion.TabIndex = 9
        Me.pnHabitacion.tamano = belvovia.controles.tamano.peque
        Me.pnHabitacion.titulo = "Raumdaten"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(19, 171)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(136, 110)
        Me.PictureBox1.TabIndex = 459
        Me.PictureBox1.TabStop = False
        '
        'lbl_h_dim
        '
        Me.lbl_h_dim.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_dim.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_h_dim.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_dim.Location = New System.Drawing.Point(161, 174)
        Me.lbl_h_dim.Name = "lbl_h_dim"
        Me.lbl_h_dim.Size = New System.Drawing.Size(220, 110)
        Me.lbl_h_dim.TabIndex = 457
        '
        'gbZonaClimatica
        '
        Me.gbZonaClimatica.Controls.Add(Me.cmb_h_zona)
        Me.gbZonaClimatica.Controls.Add(Me.pnSituacion)
        Me.gbZonaClimatica.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbZonaClimatica.ForeColor = System.Drawing.Color.DimGray
        Me.gbZonaClimatica.Location = New System.Drawing.Point(260, 30)
        Me.gbZonaClimatica.Name = "gbZonaClimatica"
        Me.gbZonaClimatica.Size = New System.Drawing.Size(225, 81)
        Me.gbZonaClimatica.TabIndex = 1
        Me.gbZonaClimatica.TabStop = False
        Me.gbZonaClimatica.Text = "Klimazone"
        '
        'cmb_h_zona
        '
        Me.cmb_h_zona.DropDownHeight = 100
        Me.cmb_h_zona.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_h_zona.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_h_zona.FormattingEnabled = True
        Me.cmb_h_zona.IntegralHeight = False
        Me.cmb_h_zona.Location = New System.Drawing.Point(8, 19)
        Me.cmb_h_zona.Name = "cmb_h_zona"
        Me.cmb_h_zona.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_h_zona.Size = New System.Drawing.Size(211, 22)
        Me.cmb_h_zona.TabIndex = 453
        '
        'pnSituacion
        '
        Me.pnSituacion.Controls.Add(Me.rb_h_afueras)
        Me.pnSituacion.Controls.Add(Me.rb_h_centrociudad)
        Me.pnSituacion.Location = New System.Drawing.Point(8, 49)
        Me.pnSituacion.Name = "pnSituacion"
        Me.pnSituacion.Size = New System.Drawing.Size(211, 20)
        Me.pnSituacion.TabIndex = 452
        '
        'rb_h_afueras
        '
        Me.rb_h_afueras.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.rb_h_afueras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.rb_h_afueras.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rb_h_afueras.Location = New System.Drawing.Point(116, 0)
        Me.rb_h_afueras.Name = "rb_h_afueras"
        Me.rb_h_afueras.Size = New System.Drawing.Size(89, 20)
        Me.rb_h_afueras.TabIndex = 1
        Me.rb_h_afueras.TabStop = True
        Me.rb_h_afueras.Text = "Umgebung"
        Me.rb_h_afueras.UseVisualStyleBackColor = True
        '
        'rb_h_centrociudad
        '
        Me.rb_h_centrociudad.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.rb_h_centrociudad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.rb_h_centrociudad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rb_h_centrociudad.Location = New System.Drawing.Point(4, 0)
        Me.rb_h_centrociudad.Name = "rb_h_centrociudad"
        Me.rb_h_centrociudad.Size = New System.Drawing.Size(109, 20)
        Me.rb_h_centrociudad.TabIndex = 0
        Me.rb_h_centrociudad.TabStop = True
        Me.rb_h_centrociudad.Text = "Stadt-Zentrum"
        Me.rb_h_centrociudad.UseVisualStyleBackColor = True
        '
        'gbTemperaturas
        '
        Me.gbTemperaturas.Controls.Add(Me.lbl_h_temp)
        Me.gbTemperaturas.Controls.Add(Me.tx_h_temp)
        Me.gbTemperaturas.Controls.Add(Me.lbl_h_temp_U)
        Me.gbTemperaturas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbTemperaturas.ForeColor = System.Drawing.Color.DimGray
        Me.gbTemperaturas.Location = New System.Drawing.Point(259, 117)
        Me.gbTemperaturas.Name = "gbTemperaturas"
        Me.gbTemperaturas.Size = New System.Drawing.Size(225, 51)
        Me.gbTemperaturas.TabIndex = 1
        Me.gbTemperaturas.TabStop = False
        Me.gbTemperaturas.Text = "Raumtemperatur"
        '
        'lbl_h_temp
        '
        Me.lbl_h_temp.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_temp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_temp.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_h_temp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_h_temp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_temp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_temp.Location = New System.Drawing.Point(12, 16)
        Me.lbl_h_temp.Name = "lbl_h_temp"
        Me.lbl_h_temp.Size = New System.Drawing.Size(125, 17)
        Me.lbl_h_temp.TabIndex = 450
        Me.lbl_h_temp.Tag = "12"
        Me.lbl_h_temp.Text = "Raumtemperatur"
        Me.lbl_h_temp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx_h_temp
        '
        Me.tx_h_temp.BackColor = System.Drawing.Color.White
        Me.tx_h_temp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_h_temp.conDecimal = False
        Me.tx_h_temp.conNegativo = False
        Me.tx_h_temp.conTexto = False
        Me.tx_h_temp.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_h_temp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_h_temp.limiteMaximo = 0R
        Me.tx_h_temp.limiteMinimo = 0R
        Me.tx_h_temp.Location = New System.Drawing.Point(149, 14)
        Me.tx_h_temp.MaxLength = 4
        Me.tx_h_temp.Multiline = True
        Me.tx_h_temp.Name = "tx_h_temp"
        Me.tx_h_temp.Size = New System.Drawing.Size(45, 21)
        Me.tx_h_temp.TabIndex = 448
        Me.tx_h_temp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ttForm.SetToolTip(Me.tx_h_temp, ">=18  <=26")
        Me.tx_h_temp.valorExcepcion = 0R
        '
        'lbl_h_temp_U
        '
        Me.lbl_h_temp_U.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_temp_U.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_temp_U.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_h_temp_U.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbl_h_temp_U.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_temp_U.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_temp_U.Location = New System.Drawing.Point(195, 17)
        Me.lbl_h_temp_U.Name = "lbl_h_temp_U"
        Me.lbl_h_temp_U.Size = New System.Drawing.Size(29, 18)
        Me.lbl_h_temp_U.TabIndex = 449
        Me.lbl_h_temp_U.Tag = "12"
        Me.lbl_h_temp_U.Text = "ºC"
        Me.lbl_h_temp_U.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbDimensiones
        '
        Me.gbDimensiones.Controls.Add(Me.cmb_h_tipo)
        Me.gbDimensiones.Controls.Add(Me.lbl_h_largo)
        Me.gbDimensiones.Controls.Add(Me.tx_h_largo)
        Me.gbDimensiones.Controls.Add(Me.lbl_h_largo_u)
        Me.gbDimensiones.Controls.Add(Me.lbl_h_ancho)
        Me.gbDimensiones.Controls.Add(Me.tx_h_ancho)
        Me.gbDimensiones.Controls.Add(Me.lbl_h_ancho_u)
        Me.gbDimensiones.Controls.Add(Me.lbl_h_alto)
        Me.gbDimensiones.Controls.Add(Me.tx_h_alto)
        Me.gbDimensiones.Controls.Add(Me.lbl_h_alto_u)
        Me.gbDimensiones.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbDimensiones.ForeColor = System.Drawing.Color.DimGray
        Me.gbDimensiones.Location = New System.Drawing.Point(8, 30)
        Me.gbDimensiones.Name = "gbDimensiones"
        Me.gbDimensiones.Size = New System.Drawing.Size(245, 138)
        Me.gbDimensiones.TabIndex = 0
        Me.gbDimensiones.TabStop = False
        Me.gbDimensiones.Text = "Raumgröße"
        '
        'cmb_h_tipo
        '
        Me.cmb_h_tipo.DropDownHeight = 100
        Me.cmb_h_tipo.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_h_tipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_h_tipo.FormattingEnabled = True
        Me.cmb_h_tipo.IntegralHeight = False
        Me.cmb_h_tipo.Location = New System.Drawing.Point(11, 83)
        Me.cmb_h_tipo.Name = "cmb_h_tipo"
        Me.cmb_h_tipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_h_tipo.Size = New System.Drawing.Size(211, 22)
        Me.cmb_h_tipo.TabIndex = 458
        '
        'lbl_h_largo
        '
        Me.lbl_h_largo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_largo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_largo.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_h_largo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_h_largo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_largo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_largo.Location = New System.Drawing.Point(9, 56)
        Me.lbl_h_largo.Name = "lbl_h_largo"
        Me.lbl_h_largo.Size = New System.Drawing.Size(128, 17)
        Me.lbl_h_largo.TabIndex = 456
        Me.lbl_h_largo.Tag = "12"
        Me.lbl_h_largo.Text = "(L) Raumlänge"
        Me.lbl_h_largo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx_h_largo
        '
        Me.tx_h_largo.BackColor = System.Drawing.Color.White
        Me.tx_h_largo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_h_largo.conDecimal = True
        Me.tx_h_largo.conNegativo = False
        Me.tx_h_largo.conTexto = False
        Me.tx_h_largo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_h_largo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_h_largo.limiteMaximo = 0R
        Me.tx_h_largo.limiteMinimo = 0R
        Me.tx_h_largo.Location = New System.Drawing.Point(149, 54)
        Me.tx_h_largo.MaxLength = 4
        Me.tx_h_largo.Multiline = True
        Me.tx_h_largo.Name = "tx_h_largo"
        Me.tx_h_largo.Size = New System.Drawing.Size(45, 21)
        Me.tx_h_largo.TabIndex = 454
        Me.tx_h_largo.Text = "0"
        Me.tx_h_largo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_h_largo.valorExcepcion = 0R
        '
        'lbl_h_largo_u
        '
        Me.lbl_h_largo_u.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_largo_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_largo_u.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_h_largo_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbl_h_largo_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_largo_u.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_largo_u.Location = New System.Drawing.Point(195, 57)
        Me.lbl_h_largo_u.Name = "lbl_h_largo_u"
        Me.lbl_h_largo_u.Size = New System.Drawing.Size(22, 18)
        Me.lbl_h_largo_u.TabIndex = 455
        Me.lbl_h_largo_u.Tag = "12"
        Me.lbl_h_largo_u.Text = "m"
        Me.lbl_h_largo_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_h_ancho
        '
        Me.lbl_h_ancho.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_ancho.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_ancho.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_h_ancho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_h_ancho.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_ancho.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_ancho.Location = New System.Drawing.Point(9, 36)
        Me.lbl_h_ancho.Name = "lbl_h_ancho"
        Me.lbl_h_ancho.Size = New System.Drawing.Size(128, 17)
        Me.lbl_h_ancho.TabIndex = 453
        Me.lbl_h_ancho.Tag = "12"
        Me.lbl_h_ancho.Text = "(B) Raumbreite"
        Me.lbl_h_ancho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx_h_ancho
        '
        Me.tx_h_ancho.BackColor = System.Drawing.Color.White
        Me.tx_h_ancho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_h_ancho.conDecimal = True
        Me.tx_h_ancho.conNegativo = False
        Me.tx_h_ancho.conTexto = False
        Me.tx_h_ancho.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_h_ancho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_h_ancho.limiteMaximo = 0R
        Me.tx_h_ancho.limiteMinimo = 0R
        Me.tx_h_ancho.Location = New System.Drawing.Point(149, 34)
        Me.tx_h_ancho.MaxLength = 4
        Me.tx_h_ancho.Multiline = True
        Me.tx_h_ancho.Name = "tx_h_ancho"
        Me.tx_h_ancho.Size = New System.Drawing.Size(45, 21)
        Me.tx_h_ancho.TabIndex = 451
        Me.tx_h_ancho.Text = "0"
        Me.tx_h_ancho.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_h_ancho.valorExcepcion = 0R
        '
        'lbl_h_ancho_u
        '
        Me.lbl_h_ancho_u.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_ancho_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_ancho_u.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_h_ancho_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbl_h_ancho_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_ancho_u.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_ancho_u.Location = New System.Drawing.Point(195, 37)
        Me.lbl_h_ancho_u.Name = "lbl_h_ancho_u"
        Me.lbl_h_ancho_u.Size = New System.Drawing.Size(22, 18)
        Me.lbl_h_ancho_u.TabIndex = 452
        Me.lbl_h_ancho_u.Tag = "12"
        Me.lbl_h_ancho_u.Text = "m"
        Me.lbl_h_ancho_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_h_alto
        '
        Me.lbl_h_alto.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_alto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_alto.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_h_alto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_h_alto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_alto.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_alto.Location = New System.Drawing.Point(9, 16)
        Me.lbl_h_alto.Name = "lbl_h_alto"
        Me.lbl_h_alto.Size = New System.Drawing.Size(128, 17)
        Me.lbl_h_alto.TabIndex = 450
        Me.lbl_h_alto.Tag = "12"
        Me.lbl_h_alto.Text = "(H) Raumhöhe"
        Me.lbl_h_alto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx_h_alto
        '
        Me.tx_h_alto.BackColor = System.Drawing.Color.White
        Me.tx_h_alto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_h_alto.conDecimal = True
        Me.tx_h_alto.conNegativo = False
        Me.tx_h_alto.conTexto = False
        Me.tx_h_alto.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_h_alto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_h_alto.limiteMaximo = 0R
        Me.tx_h_alto.limiteMinimo = 0R
        Me.tx_h_alto.Location = New System.Drawing.Point(149, 14)
        Me.tx_h_alto.MaxLength = 4
        Me.tx_h_alto.Multiline = True
        Me.tx_h_alto.Name = "tx_h_alto"
        Me.tx_h_alto.Size = New System.Drawing.Size(45, 21)
        Me.tx_h_alto.TabIndex = 448
        Me.tx_h_alto.Text = "0"
        Me.tx_h_alto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_h_alto.valorExcepcion = 0R
        '
        'lbl_h_alto_u
        '
        Me.lbl_h_alto_u.BackColor = System.Drawing.Color.Transparent
        Me.lbl_h_alto_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_h_alto_u.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_h_alto_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbl_h_alto_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_h_alto_u.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_h_alto_u.Location = New System.Drawing.Point(195, 17)
        Me.lbl_h_alto_u.Name = "lbl_h_alto_u"
        Me.lbl_h_alto_u.Size = New System.Drawing.Size(22, 18)
        Me.lbl_h_alto_u.TabIndex = 449
        Me.lbl_h_alto_u.Tag = "12"
        Me.lbl_h_alto_u.Text = "m"
        Me.lbl_h_alto_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabOrientaG
        '
        Me.TabOrientaG.BackColor = System.Drawing.Color.White
        Me.TabOrientaG.Controls.Add(Me.pnOrientacion)
        Me.TabOrientaG.Location = New System.Drawing.Point(124, 4)
        Me.TabOrientaG.Name = "TabOrientaG"
        Me.TabOrientaG.Size = New System.Drawing.Size(523, 503)
        Me.TabOrientaG.TabIndex = 2
        Me.TabOrientaG.Text = "Orienta G"
        '
        'pnOrientacion
        '
        Me.pnOrientacion.BackColor = System.Drawing.Color.White
        Me.pnOrientacion.borde = False
        Me.pnOrientacion.colorBelvovia = True
        Me.pnOrientacion.Controls.Add(Me.gbTecho)
        Me.pnOrientacion.Controls.Add(Me.gbParedes)
        Me.pnOrientacion.Controls.Add(Me.tlpOrienta)
        Me.pnOrientacion.donde = belvovia.controles.orientacion.arriba
        Me.pnOrientacion.Location = New System.Drawing.Point(15, 10)
        Me.pnOrientacion.Name = "pnOrientacion"
        Me.pnOrientacion.Size = New System.Drawing.Size(492, 459)
        Me.pnOrientacion.TabIndex = 11
        Me.pnOrientacion.tamano = belvovia.controles.tamano.peque
        Me.pnOrientacion.titulo = "Himmelsrichtung ""Norden"" und Innenwände "
        '
        'gbTecho
        '
        Me.gbTecho.Controls.Add(Me.cmb_t_exterior)
        Me.gbTecho.Controls.Add(Me.chk_h_SuperiorTechoInclinado)
        Me.gbTecho.Controls.Add(Me.chk_h_superiorK)
        Me.gbTecho.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbTecho.ForeColor = System.Drawing.Color.DimGray
        Me.gbTecho.Location = New System.Drawing.Point(249, 339)
        Me.gbTecho.Name = "gbTecho"
        Me.gbTecho.Size = New System.Drawing.Size(232, 117)
        Me.gbTecho.TabIndex = 474
        Me.gbTecho.TabStop = False
        Me.gbTecho.Text = "Räume oberhalb"
        '
        'cmb_t_exterior
        '
        Me.cmb_t_exterior.DropDownHeight = 100
        Me.cmb_t_exterior.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_t_exterior.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_t_exterior.FormattingEnabled = True
        Me.cmb_t_exterior.IntegralHeight = False
        Me.cmb_t_exterior.Location = New System.Drawing.Point(9, 89)
        Me.cmb_t_exterior.Name = "cmb_t_exterior"
        Me.cmb_t_exterior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_t_exterior.Size = New System.Drawing.Size(217, 22)
        Me.cmb_t_exterior.TabIndex = 464
        '
        'chk_h_SuperiorTechoInclinado
        '
        Me.chk_h_SuperiorTechoInclinado.BackColor = System.Drawing.Color.White
        Me.chk_h_SuperiorTechoInclinado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_h_SuperiorTechoInclinado.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chk_h_SuperiorTechoInclinado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.chk_h_SuperiorTechoInclinado.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_h_SuperiorTechoInclinado.Location = New System.Drawing.Point(6, 45)
        Me.chk_h_SuperiorTechoInclinado.Name = "chk_h_SuperiorTechoInclinado"
        Me.chk_h_SuperiorTechoInclinado.Size = New System.Drawing.Size(217, 21)
        Me.chk_h_SuperiorTechoInclinado.TabIndex = 462
        Me.chk_h_SuperiorTechoInclinado.Text = "Ist ein Flachdach oberhalb?"
        Me.chk_h_SuperiorTechoInclinado.UseVisualStyleBackColor = False
        '
        'chk_h_superiorK
        '
        Me.chk_h_superiorK.BackColor = System.Drawing.Color.White
        Me.chk_h_superiorK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_h_superiorK.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chk_h_superiorK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.chk_h_superiorK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_h_superiorK.Location = New System.Drawing.Point(6, 21)
        Me.chk_h_superiorK.Name = "chk_h_superiorK"
        Me.chk_h_superiorK.Size = New System.Drawing.Size(217, 20)
        Me.chk_h_superiorK.TabIndex = 459
        Me.chk_h_superiorK.Text = "Sind klimatisierte Räume oberhalb?"
        Me.chk_h_superiorK.UseVisualStyleBackColor = False
        '
        'gbParedes
        '
        Me.gbParedes.Controls.Add(Me.cmb_s_exterior)
        Me.gbParedes.Controls.Add(Me.chk_h_inferiorK)
        Me.gbParedes.Controls.Add(Me.chk_h_lateralesK)
        Me.gbParedes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbParedes.ForeColor = System.Drawing.Color.DimGray
        Me.gbParedes.Location = New System.Drawing.Point(11, 339)
        Me.gbParedes.Name = "gbParedes"
        Me.gbParedes.Size = New System.Drawing.Size(232, 117)
        Me.gbParedes.TabIndex = 472
        Me.gbParedes.TabStop = False
        Me.gbParedes.Text = " Räume nebenan und unterhalb"
        '
        'cmb_s_exterior
        '
        Me.cmb_s_exterior.DropDownHeight = 100
        Me.cmb_s_exterior.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_s_exterior.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_s_exterior.FormattingEnabled = True
        Me.cmb_s_exterior.IntegralHeight = False
        Me.cmb_s_exterior.Location = New System.Drawing.Point(9, 89)
        Me.cmb_s_exterior.Name = "cmb_s_exterior"
        Me.cmb_s_exterior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_s_exterior.Size = New System.Drawing.Size(217, 22)
        Me.cmb_s_exterior.TabIndex = 463
        '
        'chk_h_inferiorK
        '
        Me.chk_h_inferiorK.BackColor = System.Drawing.Color.White
        Me.chk_h_inferiorK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_h_inferiorK.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chk_h_inferiorK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.chk_h_inferiorK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_h_inferiorK.Location = New System.Drawing.Point(9, 42)
        Me.chk_h_inferiorK.Name = "chk_h_inferiorK"
        Me.chk_h_inferiorK.Size = New System.Drawing.Size(217, 32)
        Me.chk_h_inferiorK.TabIndex = 457
        Me.chk_h_inferiorK.Text = "Sind klimatisierte Räume, ein Keller oder Erdreich unterhalb? "
        Me.chk_h_inferiorK.UseVisualStyleBackColor = False
        '
        'chk_h_lateralesK
        '
        Me.chk_h_lateralesK.BackColor = System.Drawing.Color.White
        Me.chk_h_lateralesK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_h_lateralesK.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chk_h_lateralesK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.chk_h_lateralesK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_h_lateralesK.Location = New System.Drawing.Point(9, 21)
        Me.chk_h_lateralesK.Name = "chk_h_lateralesK"
        Me.chk_h_lateralesK.Size = New System.Drawing.Size(217, 20)
        Me.chk_h_lateralesK.TabIndex = 458
        Me.chk_h_lateralesK.Text = "Sind klimatisierte Räume nebenan?"
        Me.chk_h_lateralesK.UseVisualStyleBackColor = False
        '
        'tlpOrienta
        '
        Me.tlpOrienta.ColumnCount = 3
        Me.tlpOrienta.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpOrienta.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 326.0!))
        Me.tlpOrienta.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpOrienta.Controls.Add(Me.btn00, 0, 0)
        Me.tlpOrienta.Controls.Add(Me.btn10, 1, 0)
        Me.tlpOrienta.Controls.Add(Me.btn20, 2, 0)
        Me.tlpOrienta.Controls.Add(Me.btn01, 0, 1)
        Me.tlpOrienta.Controls.Add(Me.pn11, 1, 1)
        Me.tlpOrienta.Controls.Add(Me.btn21, 2, 1)
        Me.tlpOrienta.Controls.Add(Me.btn02, 0, 2)
        Me.tlpOrienta.Controls.Add(Me.btn12, 1, 2)
        Me.tlpOrienta.Controls.Add(Me.btn22, 2, 2)
        Me.tlpOrienta.Location = New System.Drawing.Point(47, 29)
        Me.tlpOrienta.Name = "tlpOrienta"
        Me.tlpOrienta.RowCount = 3
        Me.tlpOrienta.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpOrienta.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 226.0!))
        Me.tlpOrienta.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tlpOrienta.Size = New System.Drawing.Size(398, 298)
        Me.tlpOrienta.TabIndex = 17
        '
        'btn00
        '
        Me.btn00.BackColor = System.Drawing.Color.White
        Me.btn00.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn00.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn00.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn00.Location = New System.Drawing.Point(3, 3)
        Me.btn00.Name = "btn00"
        Me.btn00.Size = New System.Drawing.Size(30, 30)
        Me.btn00.TabIndex = 17
        Me.btn00.UseVisualStyleBackColor = False
        '
        'btn10
        '
        Me.btn10.BackColor = System.Drawing.Color.White
        Me.btn10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn10.Location = New System.Drawing.Point(39, 3)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(320, 30)
        Me.btn10.TabIndex = 13
        Me.btn10.UseVisualStyleBackColor = False
        '
        'btn20
        '
        Me.btn20.BackColor = System.Drawing.Color.White
        Me.btn20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn20.Location = New System.Drawing.Point(365, 3)
        Me.btn20.Name = "btn20"
        Me.btn20.Size = New System.Drawing.Size(30, 30)
        Me.btn20.TabIndex = 16
        Me.btn20.UseVisualStyleBackColor = False
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.White
        Me.btn01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn01.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn01.Location = New System.Drawing.Point(3, 39)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(30, 220)
        Me.btn01.TabIndex = 18
        Me.btn01.UseVisualStyleBackColor = False
        '
        'pn11
        '
        Me.pn11.BackgroundImage = CType(resources.GetObject("pn11.BackgroundImage"), System.Drawing.Image)
        Me.pn11.Controls.Add(Me.tblParedes)
        Me.pn11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pn11.Location = New System.Drawing.Point(39, 39)
        Me.pn11.Name = "pn11"
        Me.pn11.Size = New System.Drawing.Size(320, 220)
        Me.pn11.TabIndex = 1
        '
        'tblParedes
        '
        Me.tblParedes.BackColor = System.Drawing.Color.Transparent
        Me.tblParedes.ColumnCount = 3
        Me.tblParedes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tblParedes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 272.0!))
        Me.tblParedes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tblParedes.Controls.Add(Me.btnP1inter, 1, 0)
        Me.tblParedes.Controls.Add(Me.btnP3inter, 1, 2)
        Me.tblParedes.Controls.Add(Me.btnP4inter, 0, 0)
        Me.tblParedes.Controls.Add(Me.btnP2inter, 2, 0)
        Me.tblParedes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblParedes.Location = New System.Drawing.Point(0, 0)
        Me.tblParedes.Margin = New System.Windows.Forms.Padding(1)
        Me.tblParedes.Name = "tblParedes"
        Me.tblParedes.RowCount = 3
        Me.tblParedes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tblParedes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 168.0!))
        Me.tblParedes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tblParedes.Size = New System.Drawing.Size(320, 220)
        Me.tblParedes.TabIndex = 0
        '
        'btnP1inter
        '
        Me.btnP1inter.BackColor = System.Drawing.Color.Transparent
        Me.btnP1inter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnP1inter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnP1inter.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.btnP1inter.ForeColor = System.Drawing.Color.Gray
        Me.btnP1inter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnP1inter.Location = New System.Drawing.Point(27, 3)
        Me.btnP1inter.Name = "btnP1inter"
        Me.btnP1inter.Size = New System.Drawing.Size(266, 20)
        Me.btnP1inter.TabIndex = 18
        Me.btnP1inter.UseVisualStyleBackColor = False
        '
        'btnP3inter
        '
        Me.btnP3inter.BackColor = System.Drawing.Color.Transparent
        Me.btnP3inter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnP3inter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnP3inter.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.btnP3inter.ForeColor = System.Drawing.Color.Gray
        Me.btnP3inter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnP3inter.Location = New System.Drawing.Point(27, 197)
        Me.btnP3inter.Name = "btnP3inter"
        Me.btnP3inter.Size = New System.Drawing.Size(266, 20)
        Me.btnP3inter.TabIndex = 19
        Me.btnP3inter.UseVisualStyleBackColor = False
        '
        'btnP4inter
        '
        Me.btnP4inter.BackColor = System.Drawing.Color.Transparent
        Me.btnP4inter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnP4inter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnP4inter.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.btnP4inter.ForeColor = System.Drawing.Color.Gray
        Me.btnP4inter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnP4inter.Location = New System.Drawing.Point(3, 3)
        Me.btnP4inter.Name = "btnP4inter"
        Me.tblParedes.SetRowSpan(Me.btnP4inter, 3)
        Me.btnP4inter.Size = New System.Drawing.Size(18, 214)
        Me.btnP4inter.TabIndex = 21
        Me.btnP4inter.UseVisualStyleBackColor = False
        '
        'btnP2inter
        '
        Me.btnP2inter.BackColor = System.Drawing.Color.Transparent
        Me.btnP2inter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnP2inter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnP2inter.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.btnP2inter.ForeColor = System.Drawing.Color.Gray
        Me.btnP2inter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnP2inter.Location = New System.Drawing.Point(299, 3)
        Me.btnP2inter.Name = "btnP2inter"
        Me.tblParedes.SetRowSpan(Me.btnP2inter, 3)
        Me.btnP2inter.Size = New System.Drawing.Size(18, 214)
        Me.btnP2inter.TabIndex = 20
        Me.btnP2inter.UseVisualStyleBackColor = False
        '
        'btn21
        '
        Me.btn21.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn21.Location = New System.Drawing.Point(365, 39)
        Me.btn21.Name = "btn21"
        Me.btn21.Size = New System.Drawing.Size(30, 220)
        Me.btn21.TabIndex = 19
        Me.btn21.UseVisualStyleBackColor = False
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.Color.White
        Me.btn02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn02.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn02.Location = New System.Drawing.Point(3, 265)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(30, 30)
        Me.btn02.TabIndex = 15
        Me.btn02.UseVisualStyleBackColor = False
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.Color.White
        Me.btn12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn12.Location = New System.Drawing.Point(39, 265)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(320, 30)
        Me.btn12.TabIndex = 14
        Me.btn12.UseVisualStyleBackColor = False
        '
        'btn22
        '
        Me.btn22.BackColor = System.Drawing.Color.White
        Me.btn22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn22.Location = New System.Drawing.Point(365, 265)
        Me.btn22.Name = "btn22"
        Me.btn22.Size = New System.Drawing.Size(30, 30)
        Me.btn22.TabIndex = 12
        Me.btn22.UseVisualStyleBackColor = False
        '
        'TabOrientaD
        '
        Me.TabOrientaD.BackColor = System.Drawing.Color.White
        Me.TabOrientaD.Controls.Add(Me.pnParedes)
        Me.TabOrientaD.Location = New System.Drawing.Point(124, 4)
        Me.TabOrientaD.Name = "TabOrientaD"
        Me.TabOrientaD.Size = New System.Drawing.Size(523, 503)
        Me.TabOrientaD.TabIndex = 3
        Me.TabOrientaD.Text = "Orienta D"
        '
        'pnParedes
        '
        Me.pnParedes.BackColor = System.Drawing.Color.White
        Me.pnParedes.borde = False
        Me.pnParedes.colorBelvovia = True
        Me.pnParedes.Controls.Add(Me.lblMurosExteriores)
        Me.pnParedes.Controls.Add(Me.cmb_p_exterior)
        Me.pnParedes.Controls.Add(Me.lblVentanaCristal)
        Me.pnParedes.Controls.Add(Me.cmb_v_cristal)
        Me.pnParedes.Controls.Add(Me.gbP3)
        Me.pnParedes.Controls.Add(Me.gbP1)
        Me.pnParedes.Controls.Add(Me.gbP2)
        Me.pnParedes.Controls.Add(Me.gbP4)
        Me.pnParedes.Controls.Add(Me.gbTechoAisla)
        Me.pnParedes.donde = belvovia.controles.orientacion.arriba
        Me.pnParedes.Location = New System.Drawing.Point(15, 8)
        Me.pnParedes.Name = "pnParedes"
        Me.pnParedes.Size = New System.Drawing.Size(492, 492)
        Me.pnParedes.TabIndex = 11
        Me.pnParedes.tamano = belvovia.controles.tamano.peque
        Me.pnParedes.titulo = "Himmelsrichtung ""Norden"" und Innenwände "
        '
        'lblMurosExteriores
        '
        Me.lblMurosExteriores.BackColor = System.Drawing.Color.Transparent
        Me.lblMurosExteriores.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMurosExteriores.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblMurosExteriores.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMurosExteriores.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMurosExteriores.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMurosExteriores.Location = New System.Drawing.Point(29, 32)
        Me.lblMurosExteriores.Name = "lblMurosExteriores"
        Me.lblMurosExteriores.Size = New System.Drawing.Size(139, 17)
        Me.lblMurosExteriores.TabIndex = 476
        Me.lblMurosExteriores.Tag = "12"
        Me.lblMurosExteriores.Text = "Wandausführung"
        Me.lblMurosExteriores.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_p_exterior
        '
        Me.cmb_p_exterior.DropDownHeight = 100
        Me.cmb_p_exterior.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p_exterior.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p_exterior.FormattingEnabled = True
        Me.cmb_p_exterior.IntegralHeight = False
        Me.cmb_p_exterior.Location = New System.Drawing.Point(32, 49)
        Me.cmb_p_exterior.Name = "cmb_p_exterior"
        Me.cmb_p_exterior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p_exterior.Size = New System.Drawing.Size(428, 22)
        Me.cmb_p_exterior.TabIndex = 475
        '
        'lblVentanaCristal
        '
        Me.lblVentanaCristal.BackColor = System.Drawing.Color.Transparent
        Me.lblVentanaCristal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVentanaCristal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblVentanaCristal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVentanaCristal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVentanaCristal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVentanaCristal.Location = New System.Drawing.Point(29, 76)
        Me.lblVentanaCristal.Name = "lblVentanaCristal"
        Me.lblVentanaCristal.Size = New System.Drawing.Size(139, 17)
        Me.lblVentanaCristal.TabIndex = 474
        Me.lblVentanaCristal.Tag = "12"
        Me.lblVentanaCristal.Text = "Fensteraufbau"
        Me.lblVentanaCristal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_v_cristal
        '
        Me.cmb_v_cristal.DropDownHeight = 100
        Me.cmb_v_cristal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_v_cristal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_v_cristal.FormattingEnabled = True
        Me.cmb_v_cristal.IntegralHeight = False
        Me.cmb_v_cristal.Location = New System.Drawing.Point(32, 93)
        Me.cmb_v_cristal.Name = "cmb_v_cristal"
        Me.cmb_v_cristal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_v_cristal.Size = New System.Drawing.Size(428, 22)
        Me.cmb_v_cristal.TabIndex = 472
        '
        'gbP3
        '
        Me.gbP3.Controls.Add(Me.gbP3innen)
        Me.gbP3.Controls.Add(Me.gbP3v)
        Me.gbP3.Controls.Add(Me.Label10)
        Me.gbP3.Controls.Add(Me.cmb_p3_orientacion)
        Me.gbP3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP3.ForeColor = System.Drawing.Color.DimGray
        Me.gbP3.Location = New System.Drawing.Point(32, 267)
        Me.gbP3.Name = "gbP3"
        Me.gbP3.Size = New System.Drawing.Size(428, 73)
        Me.gbP3.TabIndex = 463
        Me.gbP3.TabStop = False
        Me.gbP3.Text = "Wänd 3"
        '
        'gbP3innen
        '
        Me.gbP3innen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbP3innen.Controls.Add(Me.cmb_p3_Innen)
        Me.gbP3innen.Controls.Add(Me.lbl_p3_innen)
        Me.gbP3innen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP3innen.ForeColor = System.Drawing.Color.DimGray
        Me.gbP3innen.Location = New System.Drawing.Point(151, 70)
        Me.gbP3innen.Name = "gbP3innen"
        Me.gbP3innen.Size = New System.Drawing.Size(265, 59)
        Me.gbP3innen.TabIndex = 471
        Me.gbP3innen.TabStop = False
        Me.gbP3innen.Text = "Innenwand"
        '
        'cmb_p3_Innen
        '
        Me.cmb_p3_Innen.DropDownHeight = 100
        Me.cmb_p3_Innen.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p3_Innen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p3_Innen.FormattingEnabled = True
        Me.cmb_p3_Innen.IntegralHeight = False
        Me.cmb_p3_Innen.Location = New System.Drawing.Point(8, 33)
        Me.cmb_p3_Innen.Name = "cmb_p3_Innen"
        Me.cmb_p3_Innen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p3_Innen.Size = New System.Drawing.Size(193, 22)
        Me.cmb_p3_Innen.TabIndex = 462
        '
        'lbl_p3_innen
        '
        Me.lbl_p3_innen.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p3_innen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p3_innen.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p3_innen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p3_innen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p3_innen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p3_innen.Location = New System.Drawing.Point(10, 16)
        Me.lbl_p3_innen.Name = "lbl_p3_innen"
        Me.lbl_p3_innen.Size = New System.Drawing.Size(188, 17)
        Me.lbl_p3_innen.TabIndex = 468
        Me.lbl_p3_innen.Tag = "12"
        Me.lbl_p3_innen.Text = "Innenwandaufbau"
        Me.lbl_p3_innen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbP3v
        '
        Me.gbP3v.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbP3v.Controls.Add(Me.Label7)
        Me.gbP3v.Controls.Add(Me.Label8)
        Me.gbP3v.Controls.Add(Me.cmb_p3_ventanaaisla)
        Me.gbP3v.Controls.Add(Me.tx_p3_ventanaB)
        Me.gbP3v.Controls.Add(Me.Label9)
        Me.gbP3v.Controls.Add(Me.tx_p3_ventanaH)
        Me.gbP3v.Controls.Add(Me.tx_p3_ventanaUnidades)
        Me.gbP3v.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP3v.ForeColor = System.Drawing.Color.DimGray
        Me.gbP3v.Location = New System.Drawing.Point(149, 9)
        Me.gbP3v.Name = "gbP3v"
        Me.gbP3v.Size = New System.Drawing.Size(265, 59)
        Me.gbP3v.TabIndex = 469
        Me.gbP3v.TabStop = False
        Me.gbP3v.Text = "Fenster"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 17)
        Me.Label7.TabIndex = 457
        Me.Label7.Tag = "12"
        Me.Label7.Text = "(BxH) m."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(71, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 17)
        Me.Label8.TabIndex = 455
        Me.Label8.Tag = "12"
        Me.Label8.Text = "Anzahl"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_p3_ventanaaisla
        '
        Me.cmb_p3_ventanaaisla.DropDownHeight = 100
        Me.cmb_p3_ventanaaisla.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p3_ventanaaisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p3_ventanaaisla.FormattingEnabled = True
        Me.cmb_p3_ventanaaisla.IntegralHeight = False
        Me.cmb_p3_ventanaaisla.Location = New System.Drawing.Point(122, 33)
        Me.cmb_p3_ventanaaisla.Name = "cmb_p3_ventanaaisla"
        Me.cmb_p3_ventanaaisla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p3_ventanaaisla.Size = New System.Drawing.Size(133, 22)
        Me.cmb_p3_ventanaaisla.TabIndex = 462
        '
        'tx_p3_ventanaB
        '
        Me.tx_p3_ventanaB.BackColor = System.Drawing.Color.White
        Me.tx_p3_ventanaB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p3_ventanaB.conDecimal = True
        Me.tx_p3_ventanaB.conNegativo = False
        Me.tx_p3_ventanaB.conTexto = False
        Me.tx_p3_ventanaB.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p3_ventanaB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p3_ventanaB.limiteMaximo = 0R
        Me.tx_p3_ventanaB.limiteMinimo = 0R
        Me.tx_p3_ventanaB.Location = New System.Drawing.Point(4, 34)
        Me.tx_p3_ventanaB.MaxLength = 4
        Me.tx_p3_ventanaB.Multiline = True
        Me.tx_p3_ventanaB.Name = "tx_p3_ventanaB"
        Me.tx_p3_ventanaB.Size = New System.Drawing.Size(30, 21)
        Me.tx_p3_ventanaB.TabIndex = 463
        Me.tx_p3_ventanaB.Text = "0"
        Me.tx_p3_ventanaB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p3_ventanaB.valorExcepcion = 0R
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(124, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 17)
        Me.Label9.TabIndex = 468
        Me.Label9.Tag = "12"
        Me.Label9.Text = "Sonnenschutz"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tx_p3_ventanaH
        '
        Me.tx_p3_ventanaH.BackColor = System.Drawing.Color.White
        Me.tx_p3_ventanaH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p3_ventanaH.conDecimal = True
        Me.tx_p3_ventanaH.conNegativo = False
        Me.tx_p3_ventanaH.conTexto = False
        Me.tx_p3_ventanaH.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p3_ventanaH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p3_ventanaH.limiteMaximo = 0R
        Me.tx_p3_ventanaH.limiteMinimo = 0R
        Me.tx_p3_ventanaH.Location = New System.Drawing.Point(36, 34)
        Me.tx_p3_ventanaH.MaxLength = 4
        Me.tx_p3_ventanaH.Multiline = True
        Me.tx_p3_ventanaH.Name = "tx_p3_ventanaH"
        Me.tx_p3_ventanaH.Size = New System.Drawing.Size(30, 21)
        Me.tx_p3_ventanaH.TabIndex = 464
        Me.tx_p3_ventanaH.Text = "0"
        Me.tx_p3_ventanaH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p3_ventanaH.valorExcepcion = 0R
        '
        'tx_p3_ventanaUnidades
        '
        Me.tx_p3_ventanaUnidades.BackColor = System.Drawing.Color.White
        Me.tx_p3_ventanaUnidades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p3_ventanaUnidades.conDecimal = False
        Me.tx_p3_ventanaUnidades.conNegativo = False
        Me.tx_p3_ventanaUnidades.conTexto = False
        Me.tx_p3_ventanaUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p3_ventanaUnidades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p3_ventanaUnidades.limiteMaximo = 0R
        Me.tx_p3_ventanaUnidades.limiteMinimo = 0R
        Me.tx_p3_ventanaUnidades.Location = New System.Drawing.Point(84, 34)
        Me.tx_p3_ventanaUnidades.MaxLength = 4
        Me.tx_p3_ventanaUnidades.Multiline = True
        Me.tx_p3_ventanaUnidades.Name = "tx_p3_ventanaUnidades"
        Me.tx_p3_ventanaUnidades.Size = New System.Drawing.Size(30, 21)
        Me.tx_p3_ventanaUnidades.TabIndex = 465
        Me.tx_p3_ventanaUnidades.Text = "0"
        Me.tx_p3_ventanaUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p3_ventanaUnidades.valorExcepcion = 0R
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(6, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(139, 17)
        Me.Label10.TabIndex = 467
        Me.Label10.Tag = "12"
        Me.Label10.Text = "Himmelsrichtung "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_p3_orientacion
        '
        Me.cmb_p3_orientacion.DropDownHeight = 100
        Me.cmb_p3_orientacion.Enabled = False
        Me.cmb_p3_orientacion.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p3_orientacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p3_orientacion.FormattingEnabled = True
        Me.cmb_p3_orientacion.IntegralHeight = False
        Me.cmb_p3_orientacion.Location = New System.Drawing.Point(6, 42)
        Me.cmb_p3_orientacion.Name = "cmb_p3_orientacion"
        Me.cmb_p3_orientacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p3_orientacion.Size = New System.Drawing.Size(139, 22)
        Me.cmb_p3_orientacion.TabIndex = 461
        '
        'gbP1
        '
        Me.gbP1.Controls.Add(Me.gbP1innen)
        Me.gbP1.Controls.Add(Me.gbP1v)
        Me.gbP1.Controls.Add(Me.lbl_p1_o)
        Me.gbP1.Controls.Add(Me.cmb_p1_orientacion)
        Me.gbP1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP1.ForeColor = System.Drawing.Color.DimGray
        Me.gbP1.Location = New System.Drawing.Point(32, 123)
        Me.gbP1.Name = "gbP1"
        Me.gbP1.Size = New System.Drawing.Size(428, 75)
        Me.gbP1.TabIndex = 461
        Me.gbP1.TabStop = False
        Me.gbP1.Text = "Wänd 1"
        '
        'gbP1innen
        '
        Me.gbP1innen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbP1innen.Controls.Add(Me.cmb_p1_Innen)
        Me.gbP1innen.Controls.Add(Me.lbl_p1_innen)
        Me.gbP1innen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP1innen.ForeColor = System.Drawing.Color.DimGray
        Me.gbP1innen.Location = New System.Drawing.Point(151, 72)
        Me.gbP1innen.Name = "gbP1innen"
        Me.gbP1innen.Size = New System.Drawing.Size(265, 59)
        Me.gbP1innen.TabIndex = 470
        Me.gbP1innen.TabStop = False
        Me.gbP1innen.Text = "Innenwand"
        '
        'cmb_p1_Innen
        '
        Me.cmb_p1_Innen.DropDownHeight = 100
        Me.cmb_p1_Innen.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p1_Innen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p1_Innen.FormattingEnabled = True
        Me.cmb_p1_Innen.IntegralHeight = False
        Me.cmb_p1_Innen.Location = New System.Drawing.Point(8, 33)
        Me.cmb_p1_Innen.Name = "cmb_p1_Innen"
        Me.cmb_p1_Innen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p1_Innen.Size = New System.Drawing.Size(193, 22)
        Me.cmb_p1_Innen.TabIndex = 462
        '
        'lbl_p1_innen
        '
        Me.lbl_p1_innen.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p1_innen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p1_innen.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p1_innen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p1_innen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p1_innen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p1_innen.Location = New System.Drawing.Point(10, 16)
        Me.lbl_p1_innen.Name = "lbl_p1_innen"
        Me.lbl_p1_innen.Size = New System.Drawing.Size(188, 17)
        Me.lbl_p1_innen.TabIndex = 468
        Me.lbl_p1_innen.Tag = "12"
        Me.lbl_p1_innen.Text = "Innenwandaufbau"
        Me.lbl_p1_innen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbP1v
        '
        Me.gbP1v.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbP1v.Controls.Add(Me.lbl_p1_ventanatam)
        Me.gbP1v.Controls.Add(Me.lbl_p1_ventanaUnid)
        Me.gbP1v.Controls.Add(Me.cmb_p1_ventanaaisla)
        Me.gbP1v.Controls.Add(Me.tx_p1_ventanaB)
        Me.gbP1v.Controls.Add(Me.lbl_p1_ventanaaisla)
        Me.gbP1v.Controls.Add(Me.tx_p1_ventanaH)
        Me.gbP1v.Controls.Add(Me.tx_p1_ventanaUnidades)
        Me.gbP1v.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP1v.ForeColor = System.Drawing.Color.DimGray
        Me.gbP1v.Location = New System.Drawing.Point(149, 9)
        Me.gbP1v.Name = "gbP1v"
        Me.gbP1v.Size = New System.Drawing.Size(265, 59)
        Me.gbP1v.TabIndex = 469
        Me.gbP1v.TabStop = False
        Me.gbP1v.Text = "Fenster"
        '
        'lbl_p1_ventanatam
        '
        Me.lbl_p1_ventanatam.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p1_ventanatam.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p1_ventanatam.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p1_ventanatam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p1_ventanatam.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p1_ventanatam.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p1_ventanatam.Location = New System.Drawing.Point(6, 16)
        Me.lbl_p1_ventanatam.Name = "lbl_p1_ventanatam"
        Me.lbl_p1_ventanatam.Size = New System.Drawing.Size(60, 17)
        Me.lbl_p1_ventanatam.TabIndex = 457
        Me.lbl_p1_ventanatam.Tag = "12"
        Me.lbl_p1_ventanatam.Text = "(BxH) m."
        Me.lbl_p1_ventanatam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_p1_ventanaUnid
        '
        Me.lbl_p1_ventanaUnid.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p1_ventanaUnid.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p1_ventanaUnid.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p1_ventanaUnid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p1_ventanaUnid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p1_ventanaUnid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p1_ventanaUnid.Location = New System.Drawing.Point(71, 16)
        Me.lbl_p1_ventanaUnid.Name = "lbl_p1_ventanaUnid"
        Me.lbl_p1_ventanaUnid.Size = New System.Drawing.Size(43, 17)
        Me.lbl_p1_ventanaUnid.TabIndex = 455
        Me.lbl_p1_ventanaUnid.Tag = "12"
        Me.lbl_p1_ventanaUnid.Text = "Anzahl"
        Me.lbl_p1_ventanaUnid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_p1_ventanaaisla
        '
        Me.cmb_p1_ventanaaisla.DropDownHeight = 100
        Me.cmb_p1_ventanaaisla.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p1_ventanaaisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p1_ventanaaisla.FormattingEnabled = True
        Me.cmb_p1_ventanaaisla.IntegralHeight = False
        Me.cmb_p1_ventanaaisla.Location = New System.Drawing.Point(122, 33)
        Me.cmb_p1_ventanaaisla.Name = "cmb_p1_ventanaaisla"
        Me.cmb_p1_ventanaaisla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p1_ventanaaisla.Size = New System.Drawing.Size(133, 22)
        Me.cmb_p1_ventanaaisla.TabIndex = 462
        '
        'tx_p1_ventanaB
        '
        Me.tx_p1_ventanaB.BackColor = System.Drawing.Color.White
        Me.tx_p1_ventanaB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p1_ventanaB.conDecimal = True
        Me.tx_p1_ventanaB.conNegativo = False
        Me.tx_p1_ventanaB.conTexto = False
        Me.tx_p1_ventanaB.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p1_ventanaB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p1_ventanaB.limiteMaximo = 0R
        Me.tx_p1_ventanaB.limiteMinimo = 0R
        Me.tx_p1_ventanaB.Location = New System.Drawing.Point(4, 34)
        Me.tx_p1_ventanaB.MaxLength = 4
        Me.tx_p1_ventanaB.Multiline = True
        Me.tx_p1_ventanaB.Name = "tx_p1_ventanaB"
        Me.tx_p1_ventanaB.Size = New System.Drawing.Size(30, 21)
        Me.tx_p1_ventanaB.TabIndex = 463
        Me.tx_p1_ventanaB.Text = "0"
        Me.tx_p1_ventanaB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p1_ventanaB.valorExcepcion = 0R
        '
        'lbl_p1_ventanaaisla
        '
        Me.lbl_p1_ventanaaisla.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p1_ventanaaisla.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p1_ventanaaisla.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p1_ventanaaisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p1_ventanaaisla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p1_ventanaaisla.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p1_ventanaaisla.Location = New System.Drawing.Point(124, 16)
        Me.lbl_p1_ventanaaisla.Name = "lbl_p1_ventanaaisla"
        Me.lbl_p1_ventanaaisla.Size = New System.Drawing.Size(133, 17)
        Me.lbl_p1_ventanaaisla.TabIndex = 468
        Me.lbl_p1_ventanaaisla.Tag = "12"
        Me.lbl_p1_ventanaaisla.Text = "Sonnenschutz"
        Me.lbl_p1_ventanaaisla.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tx_p1_ventanaH
        '
        Me.tx_p1_ventanaH.BackColor = System.Drawing.Color.White
        Me.tx_p1_ventanaH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p1_ventanaH.conDecimal = True
        Me.tx_p1_ventanaH.conNegativo = False
        Me.tx_p1_ventanaH.conTexto = False
        Me.tx_p1_ventanaH.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p1_ventanaH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p1_ventanaH.limiteMaximo = 0R
        Me.tx_p1_ventanaH.limiteMinimo = 0R
        Me.tx_p1_ventanaH.Location = New System.Drawing.Point(36, 34)
        Me.tx_p1_ventanaH.MaxLength = 4
        Me.tx_p1_ventanaH.Multiline = True
        Me.tx_p1_ventanaH.Name = "tx_p1_ventanaH"
        Me.tx_p1_ventanaH.Size = New System.Drawing.Size(30, 21)
        Me.tx_p1_ventanaH.TabIndex = 464
        Me.tx_p1_ventanaH.Text = "0"
        Me.tx_p1_ventanaH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p1_ventanaH.valorExcepcion = 0R
        '
        'tx_p1_ventanaUnidades
        '
        Me.tx_p1_ventanaUnidades.BackColor = System.Drawing.Color.White
        Me.tx_p1_ventanaUnidades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p1_ventanaUnidades.conDecimal = False
        Me.tx_p1_ventanaUnidades.conNegativo = False
        Me.tx_p1_ventanaUnidades.conTexto = False
        Me.tx_p1_ventanaUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p1_ventanaUnidades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p1_ventanaUnidades.limiteMaximo = 0R
        Me.tx_p1_ventanaUnidades.limiteMinimo = 0R
        Me.tx_p1_ventanaUnidades.Location = New System.Drawing.Point(84, 34)
        Me.tx_p1_ventanaUnidades.MaxLength = 4
        Me.tx_p1_ventanaUnidades.Multiline = True
        Me.tx_p1_ventanaUnidades.Name = "tx_p1_ventanaUnidades"
        Me.tx_p1_ventanaUnidades.Size = New System.Drawing.Size(30, 21)
        Me.tx_p1_ventanaUnidades.TabIndex = 465
        Me.tx_p1_ventanaUnidades.Text = "0"
        Me.tx_p1_ventanaUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p1_ventanaUnidades.valorExcepcion = 0R
        '
        'lbl_p1_o
        '
        Me.lbl_p1_o.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p1_o.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p1_o.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p1_o.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p1_o.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p1_o.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p1_o.Location = New System.Drawing.Point(6, 25)
        Me.lbl_p1_o.Name = "lbl_p1_o"
        Me.lbl_p1_o.Size = New System.Drawing.Size(139, 17)
        Me.lbl_p1_o.TabIndex = 467
        Me.lbl_p1_o.Tag = "12"
        Me.lbl_p1_o.Text = "Himmelsrichtung "
        Me.lbl_p1_o.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_p1_orientacion
        '
        Me.cmb_p1_orientacion.DropDownHeight = 100
        Me.cmb_p1_orientacion.Enabled = False
        Me.cmb_p1_orientacion.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p1_orientacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p1_orientacion.FormattingEnabled = True
        Me.cmb_p1_orientacion.IntegralHeight = False
        Me.cmb_p1_orientacion.Location = New System.Drawing.Point(6, 42)
        Me.cmb_p1_orientacion.Name = "cmb_p1_orientacion"
        Me.cmb_p1_orientacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p1_orientacion.Size = New System.Drawing.Size(139, 22)
        Me.cmb_p1_orientacion.TabIndex = 461
        '
        'gbP2
        '
        Me.gbP2.Controls.Add(Me.gbP2innen)
        Me.gbP2.Controls.Add(Me.gbP2v)
        Me.gbP2.Controls.Add(Me.Label6)
        Me.gbP2.Controls.Add(Me.cmb_p2_orientacion)
        Me.gbP2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP2.ForeColor = System.Drawing.Color.DimGray
        Me.gbP2.Location = New System.Drawing.Point(32, 195)
        Me.gbP2.Name = "gbP2"
        Me.gbP2.Size = New System.Drawing.Size(428, 75)
        Me.gbP2.TabIndex = 462
        Me.gbP2.TabStop = False
        Me.gbP2.Text = "Wänd 2"
        '
        'gbP2innen
        '
        Me.gbP2innen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbP2innen.Controls.Add(Me.cmb_p2_Innen)
        Me.gbP2innen.Controls.Add(Me.lbl_p2_Innen)
        Me.gbP2innen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP2innen.ForeColor = System.Drawing.Color.DimGray
        Me.gbP2innen.Location = New System.Drawing.Point(151, 74)
        Me.gbP2innen.Name = "gbP2innen"
        Me.gbP2innen.Size = New System.Drawing.Size(265, 59)
        Me.gbP2innen.TabIndex = 471
        Me.gbP2innen.TabStop = False
        Me.gbP2innen.Text = "Innenwand"
        '
        'cmb_p2_Innen
        '
        Me.cmb_p2_Innen.DropDownHeight = 100
        Me.cmb_p2_Innen.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p2_Innen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p2_Innen.FormattingEnabled = True
        Me.cmb_p2_Innen.IntegralHeight = False
        Me.cmb_p2_Innen.Location = New System.Drawing.Point(8, 33)
        Me.cmb_p2_Innen.Name = "cmb_p2_Innen"
        Me.cmb_p2_Innen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p2_Innen.Size = New System.Drawing.Size(193, 22)
        Me.cmb_p2_Innen.TabIndex = 462
        '
        'lbl_p2_Innen
        '
        Me.lbl_p2_Innen.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p2_Innen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p2_Innen.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p2_Innen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p2_Innen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p2_Innen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p2_Innen.Location = New System.Drawing.Point(10, 16)
        Me.lbl_p2_Innen.Name = "lbl_p2_Innen"
        Me.lbl_p2_Innen.Size = New System.Drawing.Size(188, 17)
        Me.lbl_p2_Innen.TabIndex = 468
        Me.lbl_p2_Innen.Tag = "12"
        Me.lbl_p2_Innen.Text = "Innenwandaufbau"
        Me.lbl_p2_Innen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbP2v
        '
        Me.gbP2v.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbP2v.Controls.Add(Me.Label1)
        Me.gbP2v.Controls.Add(Me.Label2)
        Me.gbP2v.Controls.Add(Me.cmb_p2_ventanaaisla)
        Me.gbP2v.Controls.Add(Me.tx_p2_ventanaB)
        Me.gbP2v.Controls.Add(Me.lbl_p2_ventanaaisla)
        Me.gbP2v.Controls.Add(Me.tx_p2_ventanaH)
        Me.gbP2v.Controls.Add(Me.tx_p2_ventanaUnidades)
        Me.gbP2v.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP2v.ForeColor = System.Drawing.Color.DimGray
        Me.gbP2v.Location = New System.Drawing.Point(149, 9)
        Me.gbP2v.Name = "gbP2v"
        Me.gbP2v.Size = New System.Drawing.Size(265, 59)
        Me.gbP2v.TabIndex = 469
        Me.gbP2v.TabStop = False
        Me.gbP2v.Text = "Fenster"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 17)
        Me.Label1.TabIndex = 457
        Me.Label1.Tag = "12"
        Me.Label1.Text = "(BxH) m."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(71, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 17)
        Me.Label2.TabIndex = 455
        Me.Label2.Tag = "12"
        Me.Label2.Text = "Anzahl"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_p2_ventanaaisla
        '
        Me.cmb_p2_ventanaaisla.DropDownHeight = 100
        Me.cmb_p2_ventanaaisla.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p2_ventanaaisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p2_ventanaaisla.FormattingEnabled = True
        Me.cmb_p2_ventanaaisla.IntegralHeight = False
        Me.cmb_p2_ventanaaisla.Location = New System.Drawing.Point(122, 33)
        Me.cmb_p2_ventanaaisla.Name = "cmb_p2_ventanaaisla"
        Me.cmb_p2_ventanaaisla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p2_ventanaaisla.Size = New System.Drawing.Size(133, 22)
        Me.cmb_p2_ventanaaisla.TabIndex = 462
        '
        'tx_p2_ventanaB
        '
        Me.tx_p2_ventanaB.BackColor = System.Drawing.Color.White
        Me.tx_p2_ventanaB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p2_ventanaB.conDecimal = True
        Me.tx_p2_ventanaB.conNegativo = False
        Me.tx_p2_ventanaB.conTexto = False
        Me.tx_p2_ventanaB.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p2_ventanaB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p2_ventanaB.limiteMaximo = 0R
        Me.tx_p2_ventanaB.limiteMinimo = 0R
        Me.tx_p2_ventanaB.Location = New System.Drawing.Point(4, 34)
        Me.tx_p2_ventanaB.MaxLength = 4
        Me.tx_p2_ventanaB.Multiline = True
        Me.tx_p2_ventanaB.Name = "tx_p2_ventanaB"
        Me.tx_p2_ventanaB.Size = New System.Drawing.Size(30, 21)
        Me.tx_p2_ventanaB.TabIndex = 463
        Me.tx_p2_ventanaB.Text = "0"
        Me.tx_p2_ventanaB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p2_ventanaB.valorExcepcion = 0R
        '
        'lbl_p2_ventanaaisla
        '
        Me.lbl_p2_ventanaaisla.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p2_ventanaaisla.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p2_ventanaaisla.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p2_ventanaaisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p2_ventanaaisla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p2_ventanaaisla.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p2_ventanaaisla.Location = New System.Drawing.Point(124, 16)
        Me.lbl_p2_ventanaaisla.Name = "lbl_p2_ventanaaisla"
        Me.lbl_p2_ventanaaisla.Size = New System.Drawing.Size(133, 17)
        Me.lbl_p2_ventanaaisla.TabIndex = 468
        Me.lbl_p2_ventanaaisla.Tag = "12"
        Me.lbl_p2_ventanaaisla.Text = "Sonnenschutz"
        Me.lbl_p2_ventanaaisla.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tx_p2_ventanaH
        '
        Me.tx_p2_ventanaH.BackColor = System.Drawing.Color.White
        Me.tx_p2_ventanaH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p2_ventanaH.conDecimal = True
        Me.tx_p2_ventanaH.conNegativo = False
        Me.tx_p2_ventanaH.conTexto = False
        Me.tx_p2_ventanaH.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p2_ventanaH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p2_ventanaH.limiteMaximo = 0R
        Me.tx_p2_ventanaH.limiteMinimo = 0R
        Me.tx_p2_ventanaH.Location = New System.Drawing.Point(36, 34)
        Me.tx_p2_ventanaH.MaxLength = 4
        Me.tx_p2_ventanaH.Multiline = True
        Me.tx_p2_ventanaH.Name = "tx_p2_ventanaH"
        Me.tx_p2_ventanaH.Size = New System.Drawing.Size(30, 21)
        Me.tx_p2_ventanaH.TabIndex = 464
        Me.tx_p2_ventanaH.Text = "0"
        Me.tx_p2_ventanaH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p2_ventanaH.valorExcepcion = 0R
        '
        'tx_p2_ventanaUnidades
        '
        Me.tx_p2_ventanaUnidades.BackColor = System.Drawing.Color.White
        Me.tx_p2_ventanaUnidades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p2_ventanaUnidades.conDecimal = False
        Me.tx_p2_ventanaUnidades.conNegativo = False
        Me.tx_p2_ventanaUnidades.conTexto = False
        Me.tx_p2_ventanaUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p2_ventanaUnidades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p2_ventanaUnidades.limiteMaximo = 0R
        Me.tx_p2_ventanaUnidades.limiteMinimo = 0R
        Me.tx_p2_ventanaUnidades.Location = New System.Drawing.Point(84, 34)
        Me.tx_p2_ventanaUnidades.MaxLength = 4
        Me.tx_p2_ventanaUnidades.Multiline = True
        Me.tx_p2_ventanaUnidades.Name = "tx_p2_ventanaUnidades"
        Me.tx_p2_ventanaUnidades.Size = New System.Drawing.Size(30, 21)
        Me.tx_p2_ventanaUnidades.TabIndex = 465
        Me.tx_p2_ventanaUnidades.Text = "0"
        Me.tx_p2_ventanaUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p2_ventanaUnidades.valorExcepcion = 0R
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(6, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 17)
        Me.Label6.TabIndex = 467
        Me.Label6.Tag = "12"
        Me.Label6.Text = "Himmelsrichtung "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_p2_orientacion
        '
        Me.cmb_p2_orientacion.DropDownHeight = 100
        Me.cmb_p2_orientacion.Enabled = False
        Me.cmb_p2_orientacion.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p2_orientacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p2_orientacion.FormattingEnabled = True
        Me.cmb_p2_orientacion.IntegralHeight = False
        Me.cmb_p2_orientacion.Location = New System.Drawing.Point(6, 42)
        Me.cmb_p2_orientacion.Name = "cmb_p2_orientacion"
        Me.cmb_p2_orientacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p2_orientacion.Size = New System.Drawing.Size(139, 22)
        Me.cmb_p2_orientacion.TabIndex = 461
        '
        'gbP4
        '
        Me.gbP4.Controls.Add(Me.gbP4innen)
        Me.gbP4.Controls.Add(Me.gbP4v)
        Me.gbP4.Controls.Add(Me.Label14)
        Me.gbP4.Controls.Add(Me.cmb_p4_orientacion)
        Me.gbP4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP4.ForeColor = System.Drawing.Color.DimGray
        Me.gbP4.Location = New System.Drawing.Point(32, 337)
        Me.gbP4.Name = "gbP4"
        Me.gbP4.Size = New System.Drawing.Size(428, 75)
        Me.gbP4.TabIndex = 464
        Me.gbP4.TabStop = False
        Me.gbP4.Text = "Wänd 4"
        '
        'gbP4innen
        '
        Me.gbP4innen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbP4innen.Controls.Add(Me.cmb_p4_Innen)
        Me.gbP4innen.Controls.Add(Me.lbl_p4_innen)
        Me.gbP4innen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP4innen.ForeColor = System.Drawing.Color.DimGray
        Me.gbP4innen.Location = New System.Drawing.Point(149, 74)
        Me.gbP4innen.Name = "gbP4innen"
        Me.gbP4innen.Size = New System.Drawing.Size(265, 59)
        Me.gbP4innen.TabIndex = 471
        Me.gbP4innen.TabStop = False
        Me.gbP4innen.Text = "Innenwand"
        '
        'cmb_p4_Innen
        '
        Me.cmb_p4_Innen.DropDownHeight = 100
        Me.cmb_p4_Innen.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p4_Innen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p4_Innen.FormattingEnabled = True
        Me.cmb_p4_Innen.IntegralHeight = False
        Me.cmb_p4_Innen.Location = New System.Drawing.Point(8, 33)
        Me.cmb_p4_Innen.Name = "cmb_p4_Innen"
        Me.cmb_p4_Innen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p4_Innen.Size = New System.Drawing.Size(193, 22)
        Me.cmb_p4_Innen.TabIndex = 462
        '
        'lbl_p4_innen
        '
        Me.lbl_p4_innen.BackColor = System.Drawing.Color.Transparent
        Me.lbl_p4_innen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl_p4_innen.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_p4_innen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lbl_p4_innen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_p4_innen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_p4_innen.Location = New System.Drawing.Point(10, 16)
        Me.lbl_p4_innen.Name = "lbl_p4_innen"
        Me.lbl_p4_innen.Size = New System.Drawing.Size(188, 17)
        Me.lbl_p4_innen.TabIndex = 468
        Me.lbl_p4_innen.Tag = "12"
        Me.lbl_p4_innen.Text = "Innenwandaufbau"
        Me.lbl_p4_innen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbP4v
        '
        Me.gbP4v.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbP4v.Controls.Add(Me.Label11)
        Me.gbP4v.Controls.Add(Me.Label12)
        Me.gbP4v.Controls.Add(Me.cmb_p4_ventanaaisla)
        Me.gbP4v.Controls.Add(Me.tx_p4_ventanaB)
        Me.gbP4v.Controls.Add(Me.Label13)
        Me.gbP4v.Controls.Add(Me.tx_p4_ventanaH)
        Me.gbP4v.Controls.Add(Me.tx_p4_ventanaUnidades)
        Me.gbP4v.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbP4v.ForeColor = System.Drawing.Color.DimGray
        Me.gbP4v.Location = New System.Drawing.Point(149, 9)
        Me.gbP4v.Name = "gbP4v"
        Me.gbP4v.Size = New System.Drawing.Size(265, 59)
        Me.gbP4v.TabIndex = 469
        Me.gbP4v.TabStop = False
        Me.gbP4v.Text = "Fenster"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(6, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 17)
        Me.Label11.TabIndex = 457
        Me.Label11.Tag = "12"
        Me.Label11.Text = "(BxH) m."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(71, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 17)
        Me.Label12.TabIndex = 455
        Me.Label12.Tag = "12"
        Me.Label12.Text = "Anzahl"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_p4_ventanaaisla
        '
        Me.cmb_p4_ventanaaisla.DropDownHeight = 100
        Me.cmb_p4_ventanaaisla.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p4_ventanaaisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p4_ventanaaisla.FormattingEnabled = True
        Me.cmb_p4_ventanaaisla.IntegralHeight = False
        Me.cmb_p4_ventanaaisla.Location = New System.Drawing.Point(122, 33)
        Me.cmb_p4_ventanaaisla.Name = "cmb_p4_ventanaaisla"
        Me.cmb_p4_ventanaaisla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p4_ventanaaisla.Size = New System.Drawing.Size(133, 22)
        Me.cmb_p4_ventanaaisla.TabIndex = 462
        '
        'tx_p4_ventanaB
        '
        Me.tx_p4_ventanaB.BackColor = System.Drawing.Color.White
        Me.tx_p4_ventanaB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p4_ventanaB.conDecimal = True
        Me.tx_p4_ventanaB.conNegativo = False
        Me.tx_p4_ventanaB.conTexto = False
        Me.tx_p4_ventanaB.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p4_ventanaB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p4_ventanaB.limiteMaximo = 0R
        Me.tx_p4_ventanaB.limiteMinimo = 0R
        Me.tx_p4_ventanaB.Location = New System.Drawing.Point(4, 34)
        Me.tx_p4_ventanaB.MaxLength = 4
        Me.tx_p4_ventanaB.Multiline = True
        Me.tx_p4_ventanaB.Name = "tx_p4_ventanaB"
        Me.tx_p4_ventanaB.Size = New System.Drawing.Size(30, 21)
        Me.tx_p4_ventanaB.TabIndex = 463
        Me.tx_p4_ventanaB.Text = "0"
        Me.tx_p4_ventanaB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p4_ventanaB.valorExcepcion = 0R
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(124, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(133, 17)
        Me.Label13.TabIndex = 468
        Me.Label13.Tag = "12"
        Me.Label13.Text = "Sonnenschutz"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tx_p4_ventanaH
        '
        Me.tx_p4_ventanaH.BackColor = System.Drawing.Color.White
        Me.tx_p4_ventanaH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p4_ventanaH.conDecimal = True
        Me.tx_p4_ventanaH.conNegativo = False
        Me.tx_p4_ventanaH.conTexto = False
        Me.tx_p4_ventanaH.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p4_ventanaH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p4_ventanaH.limiteMaximo = 0R
        Me.tx_p4_ventanaH.limiteMinimo = 0R
        Me.tx_p4_ventanaH.Location = New System.Drawing.Point(36, 34)
        Me.tx_p4_ventanaH.MaxLength = 4
        Me.tx_p4_ventanaH.Multiline = True
        Me.tx_p4_ventanaH.Name = "tx_p4_ventanaH"
        Me.tx_p4_ventanaH.Size = New System.Drawing.Size(30, 21)
        Me.tx_p4_ventanaH.TabIndex = 464
        Me.tx_p4_ventanaH.Text = "0"
        Me.tx_p4_ventanaH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p4_ventanaH.valorExcepcion = 0R
        '
        'tx_p4_ventanaUnidades
        '
        Me.tx_p4_ventanaUnidades.BackColor = System.Drawing.Color.White
        Me.tx_p4_ventanaUnidades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_p4_ventanaUnidades.conDecimal = False
        Me.tx_p4_ventanaUnidades.conNegativo = False
        Me.tx_p4_ventanaUnidades.conTexto = False
        Me.tx_p4_ventanaUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_p4_ventanaUnidades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_p4_ventanaUnidades.limiteMaximo = 0R
        Me.tx_p4_ventanaUnidades.limiteMinimo = 0R
        Me.tx_p4_ventanaUnidades.Location = New System.Drawing.Point(84, 34)
        Me.tx_p4_ventanaUnidades.MaxLength = 4
        Me.tx_p4_ventanaUnidades.Multiline = True
        Me.tx_p4_ventanaUnidades.Name = "tx_p4_ventanaUnidades"
        Me.tx_p4_ventanaUnidades.Size = New System.Drawing.Size(30, 21)
        Me.tx_p4_ventanaUnidades.TabIndex = 465
        Me.tx_p4_ventanaUnidades.Text = "0"
        Me.tx_p4_ventanaUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_p4_ventanaUnidades.valorExcepcion = 0R
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(6, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(139, 17)
        Me.Label14.TabIndex = 467
        Me.Label14.Tag = "12"
        Me.Label14.Text = "Himmelsrichtung "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmb_p4_orientacion
        '
        Me.cmb_p4_orientacion.DropDownHeight = 100
        Me.cmb_p4_orientacion.Enabled = False
        Me.cmb_p4_orientacion.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_p4_orientacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_p4_orientacion.FormattingEnabled = True
        Me.cmb_p4_orientacion.IntegralHeight = False
        Me.cmb_p4_orientacion.Location = New System.Drawing.Point(6, 42)
        Me.cmb_p4_orientacion.Name = "cmb_p4_orientacion"
        Me.cmb_p4_orientacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_p4_orientacion.Size = New System.Drawing.Size(139, 22)
        Me.cmb_p4_orientacion.TabIndex = 461
        '
        'gbTechoAisla
        '
        Me.gbTechoAisla.Controls.Add(Me.GroupBox8)
        Me.gbTechoAisla.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.gbTechoAisla.ForeColor = System.Drawing.Color.DimGray
        Me.gbTechoAisla.Location = New System.Drawing.Point(32, 409)
        Me.gbTechoAisla.Name = "gbTechoAisla"
        Me.gbTechoAisla.Size = New System.Drawing.Size(428, 72)
        Me.gbTechoAisla.TabIndex = 465
        Me.gbTechoAisla.TabStop = False
        Me.gbTechoAisla.Text = "Decke/Dach"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.cmb_t_ventanaaisla)
        Me.GroupBox8.Controls.Add(Me.tx_t_ventanaB)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.tx_t_ventanaH)
        Me.GroupBox8.Controls.Add(Me.tx_t_ventanaUnidades)
        Me.GroupBox8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox8.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox8.Location = New System.Drawing.Point(149, 9)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(267, 59)
        Me.GroupBox8.TabIndex = 469
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Fenster"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(6, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 17)
        Me.Label15.TabIndex = 457
        Me.Label15.Tag = "12"
        Me.Label15.Text = "(BxH) m."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(71, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 17)
        Me.Label16.TabIndex = 455
        Me.Label16.Tag = "12"
        Me.Label16.Text = "Anzahl"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_t_ventanaaisla
        '
        Me.cmb_t_ventanaaisla.DropDownHeight = 100
        Me.cmb_t_ventanaaisla.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.cmb_t_ventanaaisla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmb_t_ventanaaisla.FormattingEnabled = True
        Me.cmb_t_ventanaaisla.IntegralHeight = False
        Me.cmb_t_ventanaaisla.Location = New System.Drawing.Point(122, 33)
        Me.cmb_t_ventanaaisla.Name = "cmb_t_ventanaaisla"
        Me.cmb_t_ventanaaisla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmb_t_ventanaaisla.Size = New System.Drawing.Size(133, 22)
        Me.cmb_t_ventanaaisla.TabIndex = 462
        '
        'tx_t_ventanaB
        '
        Me.tx_t_ventanaB.BackColor = System.Drawing.Color.White
        Me.tx_t_ventanaB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_t_ventanaB.conDecimal = True
        Me.tx_t_ventanaB.conNegativo = False
        Me.tx_t_ventanaB.conTexto = False
        Me.tx_t_ventanaB.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_t_ventanaB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_t_ventanaB.limiteMaximo = 0R
        Me.tx_t_ventanaB.limiteMinimo = 0R
        Me.tx_t_ventanaB.Location = New System.Drawing.Point(4, 34)
        Me.tx_t_ventanaB.MaxLength = 4
        Me.tx_t_ventanaB.Multiline = True
        Me.tx_t_ventanaB.Name = "tx_t_ventanaB"
        Me.tx_t_ventanaB.Size = New System.Drawing.Size(30, 21)
        Me.tx_t_ventanaB.TabIndex = 463
        Me.tx_t_ventanaB.Text = "0"
        Me.tx_t_ventanaB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_t_ventanaB.valorExcepcion = 0R
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(124, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(133, 17)
        Me.Label17.TabIndex = 468
        Me.Label17.Tag = "12"
        Me.Label17.Text = "Sonnenschutz"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tx_t_ventanaH
        '
        Me.tx_t_ventanaH.BackColor = System.Drawing.Color.White
        Me.tx_t_ventanaH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_t_ventanaH.conDecimal = True
        Me.tx_t_ventanaH.conNegativo = False
        Me.tx_t_ventanaH.conTexto = False
        Me.tx_t_ventanaH.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_t_ventanaH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_t_ventanaH.limiteMaximo = 0R
        Me.tx_t_ventanaH.limiteMinimo = 0R
        Me.tx_t_ventanaH.Location = New System.Drawing.Point(36, 34)
        Me.tx_t_ventanaH.MaxLength = 4
        Me.tx_t_ventanaH.Multiline = True
        Me.tx_t_ventanaH.Name = "tx_t_ventanaH"
        Me.tx_t_ventanaH.Size = New System.Drawing.Size(30, 21)
        Me.tx_t_ventanaH.TabIndex = 464
        Me.tx_t_ventanaH.Text = "0"
        Me.tx_t_ventanaH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_t_ventanaH.valorExcepcion = 0R
        '
        'tx_t_ventanaUnidades
        '
        Me.tx_t_ventanaUnidades.BackColor = System.Drawing.Color.White
        Me.tx_t_ventanaUnidades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tx_t_ventanaUnidades.conDecimal = False
        Me.tx_t_ventanaUnidades.conNegativo = False
        Me.tx_t_ventanaUnidades.conTexto = False
        Me.tx_t_ventanaUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tx_t_ventanaUnidades.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.tx_t_ventanaUnidades.limiteMaximo = 0R
        Me.tx_t_ventanaUnidades.limiteMinimo = 0R
        Me.tx_t_ventanaUnidades.Location = New System.Drawing.Point(84, 34)
        Me.tx_t_ventanaUnidades.MaxLength = 4
        Me.tx_t_ventanaUnidades.Multiline = True
        Me.tx_t_ventanaUnidades.Name = "tx_t_ventanaUnidades"
        Me.tx_t_ventanaUnidades.Size = New System.Drawing.Size(30, 21)
        Me.tx_t_ventanaUnidades.TabIndex = 465
        Me.tx_t_ventanaUnidades.Text = "0"
        Me.tx_t_ventanaUnidades.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx_t_ventanaUnidades.valorExcepcion = 0R
        '
        'TabResultado
        '
        Me.TabResultado.BackColor = System.Drawing.Color.White
        Me.TabResultado.Controls.Add(Me.pnResultado)
        Me.TabResultado.Location = New System.Drawing.Point(124, 4)
        Me.TabResultado.Name = "TabResultado"
        Me.TabResultado.Size = New System.Drawing.Size(523, 503)
        Me.TabResultado.TabIndex = 4
        Me.TabResultado.Text = "Ergebnis "
        '
        'pnResultado
        '
        Me.pnResultado.BackColor = System.Drawing.Color.White
        Me.pnResultado.borde = False
        Me.pnResultado.colorBelvovia = True
        Me.pnResultado.Controls.Add(Me.picLogo)
        Me.pnResultado.Controls.Add(Me.txtMomento_r)
        Me.pnResultado.Controls.Add(Me.GroupBox1)
        Me.pnResultado.Controls.Add(Me.grpCargasExteriores)
        Me.pnResultado.Controls.Add(Me.txtTotal_R)
        Me.pnResultado.Controls.Add(Me.Label22)
        Me.pnResultado.Controls.Add(Me.lblTotal_R)
        Me.pnResultado.donde = belvovia.controles.orientacion.arriba
        Me.pnResultado.lin = 18
        Me.pnResultado.Location = New System.Drawing.Point(15, 10)
        Me.pnResultado.Name = "pnResultado"
        Me.pnResultado.Size = New System.Drawing.Size(492, 480)
        Me.pnResultado.TabIndex = 18
        Me.pnResultado.tamano = belvovia.controles.tamano.normal
        Me.pnResultado.titulo = "Ergebnis "
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Image = My.Resources.Resources.LogoBelvovia
        Me.picLogo.Location = New System.Drawing.Point(324, 9)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(158, 33)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 481
        Me.picLogo.TabStop = False
        '
        'txtMomento_r
        '
        Me.txtMomento_r.BackColor = System.Drawing.Color.Transparent
        Me.txtMomento_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtMomento_r.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtMomento_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtMomento_r.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtMomento_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtMomento_r.Location = New System.Drawing.Point(51, 86)
        Me.txtMomento_r.Name = "txtMomento_r"
        Me.txtMomento_r.Size = New System.Drawing.Size(413, 14)
        Me.txtMomento_r.TabIndex = 480
        Me.txtMomento_r.Tag = "12"
        Me.txtMomento_r.Text = "Zeitpunkt der maximalen Kühllast im"
        Me.txtMomento_r.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtCargasInteriores_r)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.lblPersonas_r)
        Me.GroupBox1.Controls.Add(Me.txtParedesInt_R)
        Me.GroupBox1.Controls.Add(Me.txtPersonas_r)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.lblParedesInt_R)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.lblIluminacion_r)
        Me.GroupBox1.Controls.Add(Me.lblCargasInt_r)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtCargasInt_r)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtIluminacion_r)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox1.Location = New System.Drawing.Point(44, 142)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 165)
        Me.GroupBox1.TabIndex = 479
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Innenlast"
        '
        'txtCargasInteriores_r
        '
        Me.txtCargasInteriores_r.BackColor = System.Drawing.Color.Transparent
        Me.txtCargasInteriores_r.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtCargasInteriores_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtCargasInteriores_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCargasInteriores_r.Location = New System.Drawing.Point(295, 134)
        Me.txtCargasInteriores_r.Name = "txtCargasInteriores_r"
        Me.txtCargasInteriores_r.Size = New System.Drawing.Size(54, 14)
        Me.txtCargasInteriores_r.TabIndex = 480
        Me.txtCargasInteriores_r.Text = "0"
        Me.txtCargasInteriores_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label32.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label32.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label32.Location = New System.Drawing.Point(361, 134)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 14)
        Me.Label32.TabIndex = 479
        Me.Label32.Tag = "12"
        Me.Label32.Text = "W."
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label33.Location = New System.Drawing.Point(38, 134)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(224, 14)
        Me.Label33.TabIndex = 478
        Me.Label33.Tag = "12"
        Me.Label33.Text = "Gesamte Innenlast"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPersonas_r
        '
        Me.lblPersonas_r.BackColor = System.Drawing.Color.Transparent
        Me.lblPersonas_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPersonas_r.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblPersonas_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPersonas_r.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPersonas_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPersonas_r.Location = New System.Drawing.Point(7, 21)
        Me.lblPersonas_r.Name = "lblPersonas_r"
        Me.lblPersonas_r.Size = New System.Drawing.Size(272, 14)
        Me.lblPersonas_r.TabIndex = 475
        Me.lblPersonas_r.Tag = "12"
        Me.lblPersonas_r.Text = "Personenwärme [trocken+feucht]"
        Me.lblPersonas_r.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtParedesInt_R
        '
        Me.txtParedesInt_R.BackColor = System.Drawing.Color.Transparent
        Me.txtParedesInt_R.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtParedesInt_R.ForeColor = System.Drawing.Color.DimGray
        Me.txtParedesInt_R.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtParedesInt_R.Location = New System.Drawing.Point(295, 107)
        Me.txtParedesInt_R.Name = "txtParedesInt_R"
        Me.txtParedesInt_R.Size = New System.Drawing.Size(54, 14)
        Me.txtParedesInt_R.TabIndex = 474
        Me.txtParedesInt_R.Text = "0"
        Me.txtParedesInt_R.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPersonas_r
        '
        Me.txtPersonas_r.BackColor = System.Drawing.Color.Transparent
        Me.txtPersonas_r.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtPersonas_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtPersonas_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPersonas_r.Location = New System.Drawing.Point(295, 21)
        Me.txtPersonas_r.Name = "txtPersonas_r"
        Me.txtPersonas_r.Size = New System.Drawing.Size(54, 14)
        Me.txtPersonas_r.TabIndex = 477
        Me.txtPersonas_r.Text = "0"
        Me.txtPersonas_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label30.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label30.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(361, 107)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 14)
        Me.Label30.TabIndex = 473
        Me.Label30.Tag = "12"
        Me.Label30.Text = "W."
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblParedesInt_R
        '
        Me.lblParedesInt_R.BackColor = System.Drawing.Color.Transparent
        Me.lblParedesInt_R.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblParedesInt_R.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblParedesInt_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblParedesInt_R.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblParedesInt_R.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblParedesInt_R.Location = New System.Drawing.Point(7, 107)
        Me.lblParedesInt_R.Name = "lblParedesInt_R"
        Me.lblParedesInt_R.Size = New System.Drawing.Size(272, 14)
        Me.lblParedesInt_R.TabIndex = 472
        Me.lblParedesInt_R.Tag = "12"
        Me.lblParedesInt_R.Text = "Transmission durch Innenwände"
        Me.lblParedesInt_R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label31.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label31.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(361, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(27, 14)
        Me.Label31.TabIndex = 476
        Me.Label31.Tag = "12"
        Me.Label31.Text = "W."
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIluminacion_r
        '
        Me.lblIluminacion_r.BackColor = System.Drawing.Color.Transparent
        Me.lblIluminacion_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblIluminacion_r.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblIluminacion_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblIluminacion_r.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIluminacion_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblIluminacion_r.Location = New System.Drawing.Point(7, 52)
        Me.lblIluminacion_r.Name = "lblIluminacion_r"
        Me.lblIluminacion_r.Size = New System.Drawing.Size(272, 14)
        Me.lblIluminacion_r.TabIndex = 453
        Me.lblIluminacion_r.Tag = "12"
        Me.lblIluminacion_r.Text = "Beleuchtungswärme"
        Me.lblIluminacion_r.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCargasInt_r
        '
        Me.lblCargasInt_r.BackColor = System.Drawing.Color.Transparent
        Me.lblCargasInt_r.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCargasInt_r.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblCargasInt_r.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCargasInt_r.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCargasInt_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCargasInt_r.Location = New System.Drawing.Point(7, 80)
        Me.lblCargasInt_r.Name = "lblCargasInt_r"
        Me.lblCargasInt_r.Size = New System.Drawing.Size(272, 14)
        Me.lblCargasInt_r.TabIndex = 455
        Me.lblCargasInt_r.Tag = "12"
        Me.lblCargasInt_r.Text = "Inneren Lasten"
        Me.lblCargasInt_r.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label21.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(361, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 14)
        Me.Label21.TabIndex = 459
        Me.Label21.Tag = "12"
        Me.Label21.Text = "W."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCargasInt_r
        '
        Me.txtCargasInt_r.BackColor = System.Drawing.Color.Transparent
        Me.txtCargasInt_r.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtCargasInt_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtCargasInt_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCargasInt_r.Location = New System.Drawing.Point(295, 80)
        Me.txtCargasInt_r.Name = "txtCargasInt_r"
        Me.txtCargasInt_r.Size = New System.Drawing.Size(54, 14)
        Me.txtCargasInt_r.TabIndex = 467
        Me.txtCargasInt_r.Text = "0"
        Me.txtCargasInt_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label23.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(361, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 14)
        Me.Label23.TabIndex = 461
        Me.Label23.Tag = "12"
        Me.Label23.Text = "W."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIluminacion_r
        '
        Me.txtIluminacion_r.BackColor = System.Drawing.Color.Transparent
        Me.txtIluminacion_r.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtIluminacion_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtIluminacion_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtIluminacion_r.Location = New System.Drawing.Point(295, 52)
        Me.txtIluminacion_r.Name = "txtIluminacion_r"
        Me.txtIluminacion_r.Size = New System.Drawing.Size(54, 14)
        Me.txtIluminacion_r.TabIndex = 465
        Me.txtIluminacion_r.Text = "0"
        Me.txtIluminacion_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpCargasExteriores
        '
        Me.grpCargasExteriores.BackColor = System.Drawing.Color.Transparent
        Me.grpCargasExteriores.Controls.Add(Me.txtCargasExteriores_r)
        Me.grpCargasExteriores.Controls.Add(Me.Label4)
        Me.grpCargasExteriores.Controls.Add(Me.Label28)
        Me.grpCargasExteriores.Controls.Add(Me.lblVentanas_R)
        Me.grpCargasExteriores.Controls.Add(Me.txtParedesExt_R)
        Me.grpCargasExteriores.Controls.Add(Me.Label18)
        Me.grpCargasExteriores.Controls.Add(Me.Label5)
        Me.grpCargasExteriores.Controls.Add(Me.lblParedesExt_R)
        Me.grpCargasExteriores.Controls.Add(Me.txtVentanas_R)
        Me.grpCargasExteriores.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grpCargasExteriores.ForeColor = System.Drawing.Color.DimGray
        Me.grpCargasExteriores.Location = New System.Drawing.Point(44, 327)
        Me.grpCargasExteriores.Name = "grpCargasExteriores"
        Me.grpCargasExteriores.Size = New System.Drawing.Size(420, 107)
        Me.grpCargasExteriores.TabIndex = 478
        Me.grpCargasExteriores.TabStop = False
        Me.grpCargasExteriores.Text = "Außenlast"
        '
        'txtCargasExteriores_r
        '
        Me.txtCargasExteriores_r.BackColor = System.Drawing.Color.Transparent
        Me.txtCargasExteriores_r.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtCargasExteriores_r.ForeColor = System.Drawing.Color.DimGray
        Me.txtCargasExteriores_r.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCargasExteriores_r.Location = New System.Drawing.Point(295, 80)
        Me.txtCargasExteriores_r.Name = "txtCargasExteriores_r"
        Me.txtCargasExteriores_r.Size = New System.Drawing.Size(54, 14)
        Me.txtCargasExteriores_r.TabIndex = 474
        Me.txtCargasExteriores_r.Text = "0"
        Me.txtCargasExteriores_r.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(361, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 14)
        Me.Label4.TabIndex = 473
        Me.Label4.Tag = "12"
        Me.Label4.Text = "W."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label28.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(41, 80)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(229, 14)
        Me.Label28.TabIndex = 472
        Me.Label28.Tag = "12"
        Me.Label28.Text = "Gesamte Außenlast"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVentanas_R
        '
        Me.lblVentanas_R.BackColor = System.Drawing.Color.Transparent
        Me.lblVentanas_R.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVentanas_R.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblVentanas_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVentanas_R.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVentanas_R.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVentanas_R.Location = New System.Drawing.Point(7, 22)
        Me.lblVentanas_R.Name = "lblVentanas_R"
        Me.lblVentanas_R.Size = New System.Drawing.Size(282, 14)
        Me.lblVentanas_R.TabIndex = 451
        Me.lblVentanas_R.Tag = "12"
        Me.lblVentanas_R.Text = "Fenster Sonneneinstrahlung und Transmission"
        Me.lblVentanas_R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtParedesExt_R
        '
        Me.txtParedesExt_R.BackColor = System.Drawing.Color.Transparent
        Me.txtParedesExt_R.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtParedesExt_R.ForeColor = System.Drawing.Color.DimGray
        Me.txtParedesExt_R.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtParedesExt_R.Location = New System.Drawing.Point(295, 53)
        Me.txtParedesExt_R.Name = "txtParedesExt_R"
        Me.txtParedesExt_R.Size = New System.Drawing.Size(54, 14)
        Me.txtParedesExt_R.TabIndex = 471
        Me.txtParedesExt_R.Text = "0"
        Me.txtParedesExt_R.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label18.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(361, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 14)
        Me.Label18.TabIndex = 457
        Me.Label18.Tag = "12"
        Me.Label18.Text = "W."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(361, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 14)
        Me.Label5.TabIndex = 470
        Me.Label5.Tag = "12"
        Me.Label5.Text = "W."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblParedesExt_R
        '
        Me.lblParedesExt_R.BackColor = System.Drawing.Color.Transparent
        Me.lblParedesExt_R.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblParedesExt_R.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lblParedesExt_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblParedesExt_R.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblParedesExt_R.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblParedesExt_R.Location = New System.Drawing.Point(7, 53)
        Me.lblParedesExt_R.Name = "lblParedesExt_R"
        Me.lblParedesExt_R.Size = New System.Drawing.Size(272, 14)
        Me.lblParedesExt_R.TabIndex = 469
        Me.lblParedesExt_R.Tag = "12"
        Me.lblParedesExt_R.Text = "Transmission durch Außenwände"
        Me.lblParedesExt_R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVentanas_R
        '
        Me.txtVentanas_R.BackColor = System.Drawing.Color.Transparent
        Me.txtVentanas_R.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtVentanas_R.ForeColor = System.Drawing.Color.DimGray
        Me.txtVentanas_R.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtVentanas_R.Location = New System.Drawing.Point(295, 22)
        Me.txtVentanas_R.Name = "txtVentanas_R"
        Me.txtVentanas_R.Size = New System.Drawing.Size(54, 14)
        Me.txtVentanas_R.TabIndex = 463
        Me.txtVentanas_R.Text = "0"
        Me.txtVentanas_R.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_R
        '
        Me.txtTotal_R.BackColor = System.Drawing.Color.Transparent
        Me.txtTotal_R.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtTotal_R.ForeColor = System.Drawing.Color.DimGray
        Me.txtTotal_R.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtTotal_R.Location = New System.Drawing.Point(339, 458)
        Me.txtTotal_R.Name = "txtTotal_R"
        Me.txtTotal_R.Size = New System.Drawing.Size(54, 14)
        Me.txtTotal_R.TabIndex = 468
        Me.txtTotal_R.Text = "0"
        Me.txtTotal_R.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(403, 458)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 14)
        Me.Label22.TabIndex = 462
        Me.Label22.Tag = "12"
        Me.Label22.Text = "W."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotal_R
        '
        Me.lblTotal_R.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal_R.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTotal_R.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTotal_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTotal_R.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTotal_R.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTotal_R.Location = New System.Drawing.Point(133, 458)
        Me.lblTotal_R.Name = "lblTotal_R"
        Me.lblTotal_R.Size = New System.Drawing.Size(181, 14)
        Me.lblTotal_R.TabIndex = 456
        Me.lblTotal_R.Tag = "12"
        Me.lblTotal_R.Text = "Gesamte Raumkühllast"
        Me.lblTotal_R.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsmenu
        '
        Me.tsmenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsmenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsmenu.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsmenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsmenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCalcula, Me.btnReset, Me.btnPorta, Me.btnPrint, Me.btnExit})
        Me.tsmenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsmenu.Location = New System.Drawing.Point(468, 0)
        Me.tsmenu.Name = "tsmenu"
        Me.tsmenu.Size = New System.Drawing.Size(183, 32)
        Me.tsmenu.TabIndex = 4
        Me.tsmenu.Text = "tsMenu"
        '
        'btnCalcula
        '
        Me.btnCalcula.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCalcula.Image = My.Resources.Resources.btnCalculadora32
        Me.btnCalcula.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCalcula.Name = "btnCalcula"
        Me.btnCalcula.Size = New System.Drawing.Size(36, 29)
        Me.btnCalcula.ToolTipText = "Berechnung"
        '
        'btnReset
        '
        Me.btnReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnReset.Image = My.Resources.Resources.btnReset32
        Me.btnReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(36, 29)
        Me.btnReset.Text = "btnReset"
        Me.btnReset.ToolTipText = "Reset"
        '
        'btnPorta
        '
        Me.btnPorta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPorta.Image = My.Resources.Resources.btnPortapapeles32
        Me.btnPorta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPorta.Name = "btnPorta"
        Me.btnPorta.Size = New System.Drawing.Size(36, 29)
        Me.btnPorta.Text = "ToolStripButton1"
        Me.btnPorta.ToolTipText = "Clipboard"
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Image = My.Resources.Resources.btnImprimir32
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(36, 29)
        Me.btnPrint.Text = "ToolStripButton3"
        Me.btnPrint.ToolTipText = "Print"
        '
        'btnExit
        '
        Me.btnExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnExit.Image = My.Resources.Resources.btnSalir32
        Me.btnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(36, 29)
        Me.btnExit.Text = "ToolStripButton4"
        Me.btnExit.ToolTipText = "Exit"
        '
        'frmCarga
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(651, 542)
        Me.Name = "frmCarga"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.mTab.ResumeLayout(False)
        Me.TabProyecto.ResumeLayout(False)
        Me.pnProyecto.ResumeLayout(False)
        Me.pnProyecto.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabHabitacion.ResumeLayout(False)
        Me.pnCargasinternas.ResumeLayout(False)
        Me.gbCargasAdicionales.ResumeLayout(False)
        Me.gbCargasAdicionales.PerformLayout()
        Me.gbPersonas.ResumeLayout(False)
        Me.gbPersonas.PerformLayout()
        Me.gbActividad.ResumeLayout(False)
        Me.pnHabitacion.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbZonaClimatica.ResumeLayout(False)
        Me.pnSituacion.ResumeLayout(False)
        Me.gbTemperaturas.ResumeLayout(False)
        Me.gbTemperaturas.PerformLayout()
        Me.gbDimensiones.ResumeLayout(False)
        Me.gbDimensiones.PerformLayout()
        Me.TabOrientaG.ResumeLayout(False)
        Me.pnOrientacion.ResumeLayout(False)
        Me.gbTecho.ResumeLayout(False)
        Me.gbParedes.ResumeLayout(False)
        Me.tlpOrienta.ResumeLayout(False)
        Me.pn11.ResumeLayout(False)
        Me.tblParedes.ResumeLayout(False)
        Me.TabOrientaD.ResumeLayout(False)
        Me.pnParedes.ResumeLayout(False)
        Me.gbP3.ResumeLayout(False)
        Me.gbP3innen.ResumeLayout(False)
        Me.gbP3v.ResumeLayout(False)
        Me.gbP3v.PerformLayout()
        Me.gbP1.ResumeLayout(False)
        Me.gbP1innen.ResumeLayout(False)
        Me.gbP1v.ResumeLayout(False)
        Me.gbP1v.PerformLayout()
        Me.gbP2.ResumeLayout(False)
        Me.gbP2innen.ResumeLayout(False)
        Me.gbP2v.ResumeLayout(False)
        Me.gbP2v.PerformLayout()
        Me.gbP4.ResumeLayout(False)
        Me.gbP4innen.ResumeLayout(False)
        Me.gbP4v.ResumeLayout(False)
        Me.gbP4v.PerformLayout()
        Me.gbTechoAisla.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabResultado.ResumeLayout(False)
        Me.pnResultado.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpCargasExteriores.ResumeLayout(False)
        Me.tsmenu.ResumeLayout(False)
        Me.tsmenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
