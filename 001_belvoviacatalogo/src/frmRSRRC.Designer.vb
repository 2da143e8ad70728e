Partial Class frmRSRRC
    Inherits belvovia.controles.frmBase

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnImagen = New System.Windows.Forms.Panel()
        Me.pnResultado = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblLwa_RR_T = New System.Windows.Forms.Label()
        Me.lblApt_RR_T = New System.Windows.Forms.Label()
        Me.txtDBBrr = New System.Windows.Forms.Label()
        Me.txtNW_RR = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblNW_RR = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtVZU_RR = New System.Windows.Forms.Label()
        Me.txtL_RR = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblLargo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAPT_RR = New System.Windows.Forms.Label()
        Me.txtVS_RR = New System.Windows.Forms.Label()
        Me.txtLWA_RR = New System.Windows.Forms.Label()
        Me.pnInicio = New belvovia.controles.miPanelTitulo(Me.components)
        Me.btnVzu = New System.Windows.Forms.RadioButton()
        Me.btnVs = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtVs = New belvovia.controles.mCaja()
        Me.pnImpulsion = New System.Windows.Forms.Panel()
        Me.btnImpulsion = New System.Windows.Forms.RadioButton()
        Me.btnRetorno = New System.Windows.Forms.RadioButton()
        Me.lblAire = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNW = New belvovia.controles.FlatComboBox()
        Me.lblNV = New System.Windows.Forms.Label()
        Me.txtVzu = New belvovia.controles.mCaja()
        Me.pnDBB = New belvovia.controles.miPanelTitulo(Me.components)
        Me.txtRanuras_DBB = New System.Windows.Forms.Label()
        Me.lblRanuras = New System.Windows.Forms.Label()
        Me.txtST_DBB = New System.Windows.Forms.Label()
        Me.lblUnidadesDBB = New System.Windows.Forms.Label()
        Me.txtL_DBB = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblL_DBB = New System.Windows.Forms.Label()
        Me.lblDBBRR = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtApt_DBB = New System.Windows.Forms.Label()
        Me.txtLwa_DBB = New System.Windows.Forms.Label()
        Me.pnRS = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblLwaST_RSdb = New System.Windows.Forms.Label()
        Me.txtLwaST_RS = New System.Windows.Forms.Label()
        Me.cmbModelosRS = New belvovia.controles.FlatComboBox()
        Me.lblLWA_U = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtL_RS = New belvovia.controles.FlatComboBox()
        Me.lblL_RS = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtApt_RS = New System.Windows.Forms.Label()
        Me.txtLwa_RS = New System.Windows.Forms.Label()
        Me.pnVR = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbModelosVR = New belvovia.controles.FlatComboBox()
        Me.txtL_VR = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblL_VR = New System.Windows.Forms.Label()
        Me.lblLwaABdb = New System.Windows.Forms.Label()
        Me.txtLwaAB_VR = New System.Windows.Forms.Label()
        Me.lblLwaSTdb = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtApt_VR = New belvovia.controles.mCaja()
        Me.txtLwaST_VR = New System.Windows.Forms.Label()
        Me.pnBK = New belvovia.controles.miPanelTitulo(Me.components)
        Me.cmbModelosBK = New belvovia.controles.FlatComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtL_BK = New belvovia.controles.FlatComboBox()
        Me.lblL_BK = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtApt_BK = New System.Windows.Forms.Label()
        Me.txtLwa_BK = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.tbMenu = New System.Windows.Forms.ToolStrip()
        Me.S1 = New System.Windows.Forms.ToolStripSeparator()
        Me.s2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbEjecuta = New belvovia.controles.FlatComboBox()
        Me.btnGraba = New System.Windows.Forms.ToolStripButton()
        Me.btnPorta = New System.Windows.Forms.ToolStripButton()
        Me.btnImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btnDocumentos = New System.Windows.Forms.ToolStripButton()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.lblVzu_RR = New System.Windows.Forms.Label()
        Me.lblLwa_RR = New System.Windows.Forms.Label()
        Me.lblVs_RR = New System.Windows.Forms.Label()
        Me.lblApt_RR = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.btnDBB = New System.Windows.Forms.Button()
        Me.lblLwa_DBB = New System.Windows.Forms.Label()
        Me.lblAPT_DBB = New System.Windows.Forms.Label()
        Me.lblLwaST_RS = New System.Windows.Forms.Label()
        Me.btnRS = New System.Windows.Forms.Button()
        Me.lblLwa_RS = New System.Windows.Forms.Label()
        Me.lblAPT_RS = New System.Windows.Forms.Label()
        Me.btnVR = New System.Windows.Forms.Button()
        Me.lblLwaAB_VK = New System.Windows.Forms.Label()
        Me.lblLwaST_VK = New System.Windows.Forms.Label()
        Me.lblAPT_VR = New System.Windows.Forms.Label()
        Me.btnBK = New System.Windows.Forms.Button()
        Me.lblLwa_BK = New System.Windows.Forms.Label()
        Me.lblApt_BK = New System.Windows.Forms.Label()
        Me.picDBB = New System.Windows.Forms.PictureBox()
        Me.picRS = New System.Windows.Forms.PictureBox()
        Me.picVR = New System.Windows.Forms.PictureBox()
        Me.picBK = New System.Windows.Forms.PictureBox()
        Me.picFondo = New System.Windows.Forms.PictureBox()
        Me.pnTotal.SuspendLayout()
        Me.pnImagen.SuspendLayout()
        Me.pnResultado.SuspendLayout()
        Me.pnInicio.SuspendLayout()
        Me.pnImpulsion.SuspendLayout()
        Me.pnDBB.SuspendLayout()
        Me.pnRS.SuspendLayout()
        Me.pnVR.SuspendLayout()
        Me.pnBK.SuspendLayout()
        Me.tbMenu.SuspendLayout()
        CType(Me.picDBB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFondo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.tbMenu)
        Me.pnTotal.Controls.Add(Me.pnImagen)
        Me.pnTotal.Controls.Add(Me.lblTitulo)
        Me.pnTotal.Size = New System.Drawing.Size(964, 622)
        Me.pnTotal.Controls.SetChildIndex(Me.lblTitulo, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.pnImagen, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.tbMenu, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Location = New System.Drawing.Point(9, 6)
        '
        'ttForm
        '
        Me.ttForm.AutoPopDelay = 1000
        Me.ttForm.InitialDelay = 500
        Me.ttForm.ReshowDelay = 100
        '
        'pnImagen
        '
        Me.pnImagen.BackColor = System.Drawing.Color.White
        Me.pnImagen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnImagen.Controls.Add(Me.pnResultado)
        Me.pnImagen.Controls.Add(Me.pnInicio)
        Me.pnImagen.Controls.Add(Me.pnDBB)
        Me.pnImagen.Controls.Add(Me.pnRS)
        Me.pnImagen.Controls.Add(Me.pnVR)
        Me.pnImagen.Controls.Add(Me.pnBK)
        Me.pnImagen.Controls.Add(Me.picDBB)
        Me.pnImagen.Controls.Add(Me.picRS)
        Me.pnImagen.Controls.Add(Me.picVR)
        Me.pnImagen.Controls.Add(Me.picBK)
        Me.pnImagen.Controls.Add(Me.picFondo)
        Me.pnImagen.Location = New System.Drawing.Point(5, 35)
        Me.pnImagen.Name = "pnImagen"
        Me.pnImagen.Size = New System.Drawing.Size(943, 575)
        Me.pnImagen.TabIndex = 0
        '
        'pnResultado
        '
        Me.pnResultado.BackColor = System.Drawing.Color.White
        Me.pnResultado.borde = True
        Me.pnResultado.colorBelvovia = True
        Me.pnResultado.Controls.Add(Me.lblLwa_RR_T)
        Me.pnResultado.Controls.Add(Me.lblApt_RR_T)
        Me.pnResultado.Controls.Add(Me.txtDBBrr)
        Me.pnResultado.Controls.Add(Me.txtNW_RR)
        Me.pnResultado.Controls.Add(Me.Label14)
        Me.pnResultado.Controls.Add(Me.lblNW_RR)
        Me.pnResultado.Controls.Add(Me.Label12)
        Me.pnResultado.Controls.Add(Me.txtVZU_RR)
        Me.pnResultado.Controls.Add(Me.lblVzu_RR)
        Me.pnResultado.Controls.Add(Me.txtL_RR)
        Me.pnResultado.Controls.Add(Me.Label26)
        Me.pnResultado.Controls.Add(Me.lblLargo)
        Me.pnResultado.Controls.Add(Me.Label4)
        Me.pnResultado.Controls.Add(Me.Label9)
        Me.pnResultado.Controls.Add(Me.Label15)
        Me.pnResultado.Controls.Add(Me.txtAPT_RR)
        Me.pnResultado.Controls.Add(Me.txtVS_RR)
        Me.pnResultado.Controls.Add(Me.txtLWA_RR)
        Me.pnResultado.Controls.Add(Me.lblLwa_RR)
        Me.pnResultado.Controls.Add(Me.lblVs_RR)
        Me.pnResultado.Controls.Add(Me.lblApt_RR)
        Me.pnResultado.donde = belvovia.controles.orientacion.derecha
        Me.pnResultado.lin = 8
        Me.pnResultado.Location = New System.Drawing.Point(406, 12)
        Me.pnResultado.Name = "pnResultado"
        Me.pnResultado.Size = New System.Drawing.Size(528, 159)
        Me.pnResultado.TabIndex = 0
        Me.pnResultado.tamano = belvovia.controles.tamano.muyPequeño
        Me.pnResultado.titulo = "Resultado"
        '
        'lblLwa_RR_T
        '
        Me.lblLwa_RR_T.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_RR_T.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_RR_T.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_RR_T.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa_RR_T.Location = New System.Drawing.Point(278, 139)
        Me.lblLwa_RR_T.Name = "lblLwa_RR_T"
        Me.lblLwa_RR_T.Size = New System.Drawing.Size(239, 18)
        Me.lblLwa_RR_T.TabIndex = 385
        Me.lblLwa_RR_T.Tag = "12"
        Me.lblLwa_RR_T.Text = "Lange"
        Me.lblLwa_RR_T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblApt_RR_T
        '
        Me.lblApt_RR_T.BackColor = System.Drawing.Color.Transparent
        Me.lblApt_RR_T.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt_RR_T.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt_RR_T.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt_RR_T.Location = New System.Drawing.Point(278, 120)
        Me.lblApt_RR_T.Name = "lblApt_RR_T"
        Me.lblApt_RR_T.Size = New System.Drawing.Size(239, 18)
        Me.lblApt_RR_T.TabIndex = 384
        Me.lblApt_RR_T.Tag = "12"
        Me.lblApt_RR_T.Text = "Gesamtdruckverlust"
        Me.lblApt_RR_T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDBBrr
        '
        Me.txtDBBrr.BackColor = System.Drawing.Color.Transparent
        Me.txtDBBrr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtDBBrr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDBBrr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDBBrr.Location = New System.Drawing.Point(278, 21)
        Me.txtDBBrr.Name = "txtDBBrr"
        Me.txtDBBrr.Size = New System.Drawing.Size(233, 77)
        Me.txtDBBrr.TabIndex = 383
        Me.txtDBBrr.Tag = "12"
        Me.txtDBBrr.Text = "DBB-RR-Z"
        '
        'txtNW_RR
        '
        Me.txtNW_RR.BackColor = System.Drawing.Color.Transparent
        Me.txtNW_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNW_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtNW_RR.Location = New System.Drawing.Point(160, 21)
        Me.txtNW_RR.Name = "txtNW_RR"
        Me.txtNW_RR.Size = New System.Drawing.Size(56, 18)
        Me.txtNW_RR.TabIndex = 382
        Me.txtNW_RR.Tag = ""
        Me.txtNW_RR.Text = "0"
        Me.txtNW_RR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label14.Location = New System.Drawing.Point(219, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 18)
        Me.Label14.TabIndex = 381
        Me.Label14.Tag = "12"
        Me.Label14.Text = "mm"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNW_RR
        '
        Me.lblNW_RR.BackColor = System.Drawing.Color.Transparent
        Me.lblNW_RR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNW_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNW_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNW_RR.Location = New System.Drawing.Point(105, 21)
        Me.lblNW_RR.Name = "lblNW_RR"
        Me.lblNW_RR.Size = New System.Drawing.Size(56, 18)
        Me.lblNW_RR.TabIndex = 380
        Me.lblNW_RR.Tag = "12"
        Me.lblNW_RR.Text = "NW"
        Me.lblNW_RR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label12.Location = New System.Drawing.Point(219, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 18)
        Me.Label12.TabIndex = 379
        Me.Label12.Tag = "12"
        Me.Label12.Text = "m³/h"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVZU_RR
        '
        Me.txtVZU_RR.BackColor = System.Drawing.Color.Transparent
        Me.txtVZU_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtVZU_RR.Location = New System.Drawing.Point(160, 80)
        Me.txtVZU_RR.Name = "txtVZU_RR"
        Me.txtVZU_RR.Size = New System.Drawing.Size(56, 18)
        Me.txtVZU_RR.TabIndex = 378
        Me.txtVZU_RR.Tag = ""
        Me.txtVZU_RR.Text = "0"
        Me.txtVZU_RR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtL_RR
        '
        Me.txtL_RR.BackColor = System.Drawing.Color.Transparent
        Me.txtL_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtL_RR.Location = New System.Drawing.Point(160, 41)
        Me.txtL_RR.Name = "txtL_RR"
        Me.txtL_RR.Size = New System.Drawing.Size(56, 18)
        Me.txtL_RR.TabIndex = 376
        Me.txtL_RR.Tag = ""
        Me.txtL_RR.Text = "0"
        Me.txtL_RR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label26.Location = New System.Drawing.Point(219, 41)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 18)
        Me.Label26.TabIndex = 375
        Me.Label26.Tag = "12"
        Me.Label26.Text = "mm"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLargo
        '
        Me.lblLargo.BackColor = System.Drawing.Color.Transparent
        Me.lblLargo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLargo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLargo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLargo.Location = New System.Drawing.Point(105, 41)
        Me.lblLargo.Name = "lblLargo"
        Me.lblLargo.Size = New System.Drawing.Size(56, 18)
        Me.lblLargo.TabIndex = 374
        Me.lblLargo.Tag = "12"
        Me.lblLargo.Text = "Lange"
        Me.lblLargo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label4.Location = New System.Drawing.Point(219, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 18)
        Me.Label4.TabIndex = 317
        Me.Label4.Tag = "12"
        Me.Label4.Text = "dB(A)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.Location = New System.Drawing.Point(219, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 18)
        Me.Label9.TabIndex = 320
        Me.Label9.Tag = "12"
        Me.Label9.Text = "m/s"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label15.Location = New System.Drawing.Point(219, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 18)
        Me.Label15.TabIndex = 319
        Me.Label15.Tag = "12"
        Me.Label15.Text = "Pa"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAPT_RR
        '
        Me.txtAPT_RR.BackColor = System.Drawing.Color.Transparent
        Me.txtAPT_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPT_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtAPT_RR.Location = New System.Drawing.Point(160, 120)
        Me.txtAPT_RR.Name = "txtAPT_RR"
        Me.txtAPT_RR.Size = New System.Drawing.Size(56, 18)
        Me.txtAPT_RR.TabIndex = 316
        Me.txtAPT_RR.Tag = ""
        Me.txtAPT_RR.Text = "0"
        Me.txtAPT_RR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVS_RR
        '
        Me.txtVS_RR.BackColor = System.Drawing.Color.Transparent
        Me.txtVS_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVS_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtVS_RR.Location = New System.Drawing.Point(160, 99)
        Me.txtVS_RR.Name = "txtVS_RR"
        Me.txtVS_RR.Size = New System.Drawing.Size(56, 18)
        Me.txtVS_RR.TabIndex = 315
        Me.txtVS_RR.Tag = ""
        Me.txtVS_RR.Text = "0"
        Me.txtVS_RR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWA_RR
        '
        Me.txtLWA_RR.BackColor = System.Drawing.Color.Transparent
        Me.txtLWA_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWA_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLWA_RR.Location = New System.Drawing.Point(160, 139)
        Me.txtLWA_RR.Name = "txtLWA_RR"
        Me.txtLWA_RR.Size = New System.Drawing.Size(56, 18)
        Me.txtLWA_RR.TabIndex = 313
        Me.txtLWA_RR.Tag = ""
        Me.txtLWA_RR.Text = "0"
        Me.txtLWA_RR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnInicio
        '
        Me.pnInicio.BackColor = System.Drawing.Color.White
        Me.pnInicio.borde = True
        Me.pnInicio.colorBelvovia = True
        Me.pnInicio.Controls.Add(Me.btnVzu)
        Me.pnInicio.Controls.Add(Me.btnVs)
        Me.pnInicio.Controls.Add(Me.Label28)
        Me.pnInicio.Controls.Add(Me.Label29)
        Me.pnInicio.Controls.Add(Me.txtVs)
        Me.pnInicio.Controls.Add(Me.pnImpulsion)
        Me.pnInicio.Controls.Add(Me.lblAire)
        Me.pnInicio.Controls.Add(Me.Label13)
        Me.pnInicio.Controls.Add(Me.lblVzu)
        Me.pnInicio.Controls.Add(Me.txtNW)
        Me.pnInicio.Controls.Add(Me.lblNV)
        Me.pnInicio.Controls.Add(Me.txtVzu)
        Me.pnInicio.donde = belvovia.controles.orientacion.derecha
        Me.pnInicio.Location = New System.Drawing.Point(7, 12)
        Me.pnInicio.Name = "pnInicio"
        Me.pnInicio.Size = New System.Drawing.Size(399, 159)
        Me.pnInicio.TabIndex = 9
        Me.pnInicio.tamano = belvovia.controles.tamano.pequeño
        Me.pnInicio.titulo = "Datos"
        '
        'btnVzu
        '
        Me.btnVzu.BackColor = System.Drawing.Color.White
        Me.btnVzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnVzu.Location = New System.Drawing.Point(65, 57)
        Me.btnVzu.Name = "btnVzu"
        Me.btnVzu.Size = New System.Drawing.Size(16, 25)
        Me.btnVzu.TabIndex = 367
        Me.btnVzu.UseVisualStyleBackColor = False
        '
        'btnVs
        '
        Me.btnVs.BackColor = System.Drawing.Color.Transparent
        Me.btnVs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnVs.Location = New System.Drawing.Point(64, 106)
        Me.btnVs.Name = "btnVs"
        Me.btnVs.Size = New System.Drawing.Size(16, 27)
        Me.btnVs.TabIndex = 368
        Me.btnVs.Tag = ""
        Me.btnVs.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label28.Location = New System.Drawing.Point(173, 111)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 18)
        Me.Label28.TabIndex = 366
        Me.Label28.Tag = "12"
        Me.Label28.Text = "m/s"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtVs.Location = New System.Drawing.Point(114, 109)
        Me.txtVs.MaxLength = 30
        Me.txtVs.Multiline = True
        Me.txtVs.Name = "txtVs"
        Me.txtVs.Size = New System.Drawing.Size(54, 22)
        Me.txtVs.TabIndex = 364
        Me.txtVs.Tag = "Vzu"
        Me.txtVs.Text = "5"
        Me.txtVs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnImpulsion
        '
        Me.pnImpulsion.BackColor = System.Drawing.Color.White
        Me.pnImpulsion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnImpulsion.Controls.Add(Me.btnImpulsion)
        Me.pnImpulsion.Controls.Add(Me.btnRetorno)
        Me.pnImpulsion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnImpulsion.Location = New System.Drawing.Point(225, 33)
        Me.pnImpulsion.Name = "pnImpulsion"
        Me.pnImpulsion.Size = New System.Drawing.Size(151, 105)
        Me.pnImpulsion.TabIndex = 362
        '
        'btnImpulsion
        '
        Me.btnImpulsion.BackColor = System.Drawing.Color.White
        Me.btnImpulsion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImpulsion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpulsion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnImpulsion.Location = New System.Drawing.Point(10, 17)
        Me.btnImpulsion.Name = "btnImpulsion"
        Me.btnImpulsion.Size = New System.Drawing.Size(94, 18)
        Me.btnImpulsion.TabIndex = 168
        Me.btnImpulsion.Text = "Impulsion"
        Me.btnImpulsion.UseVisualStyleBackColor = False
        '
        'btnRetorno
        '
        Me.btnRetorno.BackColor = System.Drawing.Color.White
        Me.btnRetorno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRetorno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetorno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnRetorno.Location = New System.Drawing.Point(10, 59)
        Me.btnRetorno.Name = "btnRetorno"
        Me.btnRetorno.Size = New System.Drawing.Size(94, 18)
        Me.btnRetorno.TabIndex = 170
        Me.btnRetorno.Tag = "lamasAB.gif"
        Me.btnRetorno.Text = "Retorno"
        Me.btnRetorno.UseVisualStyleBackColor = False
        '
        'lblAire
        '
        Me.lblAire.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAire.ForeColor = System.Drawing.Color.White
        Me.lblAire.Location = New System.Drawing.Point(225, 17)
        Me.lblAire.Name = "lblAire"
        Me.lblAire.Size = New System.Drawing.Size(151, 16)
        Me.lblAire.TabIndex = 363
        Me.lblAire.Tag = "12"
        Me.lblAire.Text = "Flujo de Aire"
        Me.lblAire.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label13.Location = New System.Drawing.Point(173, 60)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 18)
        Me.Label13.TabIndex = 359
        Me.Label13.Tag = "12"
        Me.Label13.Text = "m³/h"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNW
        '
        Me.txtNW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtNW.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.txtNW.Location = New System.Drawing.Point(114, 17)
        Me.txtNW.MaxLength = 4
        Me.txtNW.Name = "txtNW"
        Me.txtNW.Size = New System.Drawing.Size(95, 21)
        Me.txtNW.TabIndex = 360
        '
        'lblNV
        '
        Me.lblNV.BackColor = System.Drawing.Color.Transparent
        Me.lblNV.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNV.Location = New System.Drawing.Point(42, 17)
        Me.lblNV.Name = "lblNV"
        Me.lblNV.Size = New System.Drawing.Size(63, 18)
        Me.lblNV.TabIndex = 361
        Me.lblNV.Tag = "12"
        Me.lblNV.Text = "NW"
        Me.lblNV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txtVzu.Location = New System.Drawing.Point(114, 59)
        Me.txtVzu.MaxLength = 30
        Me.txtVzu.Multiline = True
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(54, 22)
        Me.txtVzu.TabIndex = 357
        Me.txtVzu.Tag = "Vzu"
        Me.txtVzu.Text = "0"
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnDBB
        '
        Me.pnDBB.BackColor = System.Drawing.Color.White
        Me.pnDBB.borde = True
        Me.pnDBB.colorBelvovia = True
        Me.pnDBB.Controls.Add(Me.txtRanuras_DBB)
        Me.pnDBB.Controls.Add(Me.lblRanuras)
        Me.pnDBB.Controls.Add(Me.txtST_DBB)
        Me.pnDBB.Controls.Add(Me.lblUnidadesDBB)
        Me.pnDBB.Controls.Add(Me.txtL_DBB)
        Me.pnDBB.Controls.Add(Me.Label25)
        Me.pnDBB.Controls.Add(Me.lblL_DBB)
        Me.pnDBB.Controls.Add(Me.lblDBBRR)
        Me.pnDBB.Controls.Add(Me.btnDBB)
        Me.pnDBB.Controls.Add(Me.Label10)
        Me.pnDBB.Controls.Add(Me.Label17)
        Me.pnDBB.Controls.Add(Me.txtApt_DBB)
        Me.pnDBB.Controls.Add(Me.txtLwa_DBB)
        Me.pnDBB.Controls.Add(Me.lblLwa_DBB)
        Me.pnDBB.Controls.Add(Me.lblAPT_DBB)
        Me.pnDBB.donde = belvovia.controles.orientacion.derecha
        Me.pnDBB.Location = New System.Drawing.Point(604, 387)
        Me.pnDBB.Name = "pnDBB"
        Me.pnDBB.Size = New System.Drawing.Size(330, 186)
        Me.pnDBB.TabIndex = 8
        Me.pnDBB.tamano = belvovia.controles.tamano.pequeño
        Me.pnDBB.titulo = "DBB-RR"
        '
        'txtRanuras_DBB
        '
        Me.txtRanuras_DBB.BackColor = System.Drawing.Color.Transparent
        Me.txtRanuras_DBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRanuras_DBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtRanuras_DBB.Location = New System.Drawing.Point(115, 71)
        Me.txtRanuras_DBB.Name = "txtRanuras_DBB"
        Me.txtRanuras_DBB.Size = New System.Drawing.Size(56, 18)
        Me.txtRanuras_DBB.TabIndex = 386
        Me.txtRanuras_DBB.Tag = ""
        Me.txtRanuras_DBB.Text = "0"
        Me.txtRanuras_DBB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRanuras
        '
        Me.lblRanuras.BackColor = System.Drawing.Color.Transparent
        Me.lblRanuras.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRanuras.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRanuras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRanuras.Location = New System.Drawing.Point(43, 71)
        Me.lblRanuras.Name = "lblRanuras"
        Me.lblRanuras.Size = New System.Drawing.Size(65, 18)
        Me.lblRanuras.TabIndex = 385
        Me.lblRanuras.Tag = "12"
        Me.lblRanuras.Text = "Ranuras"
        Me.lblRanuras.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtST_DBB
        '
        Me.txtST_DBB.BackColor = System.Drawing.Color.Transparent
        Me.txtST_DBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtST_DBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtST_DBB.Location = New System.Drawing.Point(115, 31)
        Me.txtST_DBB.Name = "txtST_DBB"
        Me.txtST_DBB.Size = New System.Drawing.Size(56, 18)
        Me.txtST_DBB.TabIndex = 384
        Me.txtST_DBB.Tag = ""
        Me.txtST_DBB.Text = "0"
        Me.txtST_DBB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUnidadesDBB
        '
        Me.lblUnidadesDBB.BackColor = System.Drawing.Color.Transparent
        Me.lblUnidadesDBB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblUnidadesDBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnidadesDBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblUnidadesDBB.Location = New System.Drawing.Point(43, 31)
        Me.lblUnidadesDBB.Name = "lblUnidadesDBB"
        Me.lblUnidadesDBB.Size = New System.Drawing.Size(65, 18)
        Me.lblUnidadesDBB.TabIndex = 383
        Me.lblUnidadesDBB.Tag = "12"
        Me.lblUnidadesDBB.Text = "Unidades"
        Me.lblUnidadesDBB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtL_DBB
        '
        Me.txtL_DBB.BackColor = System.Drawing.Color.Transparent
        Me.txtL_DBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL_DBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtL_DBB.Location = New System.Drawing.Point(115, 51)
        Me.txtL_DBB.Name = "txtL_DBB"
        Me.txtL_DBB.Size = New System.Drawing.Size(56, 18)
        Me.txtL_DBB.TabIndex = 382
        Me.txtL_DBB.Tag = ""
        Me.txtL_DBB.Text = "0"
        Me.txtL_DBB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label25.Location = New System.Drawing.Point(170, 51)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 18)
        Me.Label25.TabIndex = 381
        Me.Label25.Tag = "12"
        Me.Label25.Text = "mm"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL_DBB
        '
        Me.lblL_DBB.BackColor = System.Drawing.Color.Transparent
        Me.lblL_DBB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL_DBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL_DBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL_DBB.Location = New System.Drawing.Point(43, 51)
        Me.lblL_DBB.Name = "lblL_DBB"
        Me.lblL_DBB.Size = New System.Drawing.Size(65, 18)
        Me.lblL_DBB.TabIndex = 380
        Me.lblL_DBB.Tag = "12"
        Me.lblL_DBB.Text = "L"
        Me.lblL_DBB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDBBRR
        '
        Me.lblDBBRR.BackColor = System.Drawing.Color.Transparent
        Me.lblDBBRR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDBBRR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBBRR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDBBRR.Location = New System.Drawing.Point(58, 10)
        Me.lblDBBRR.Name = "lblDBBRR"
        Me.lblDBBRR.Size = New System.Drawing.Size(255, 18)
        Me.lblDBBRR.TabIndex = 378
        Me.lblDBBRR.Tag = "12"
        Me.lblDBBRR.Text = "DBB-RR-Z"
        Me.lblDBBRR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(170, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 18)
        Me.Label10.TabIndex = 357
        Me.Label10.Tag = "12"
        Me.Label10.Text = "dB(A)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label17.Location = New System.Drawing.Point(170, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 18)
        Me.Label17.TabIndex = 358
        Me.Label17.Tag = "12"
        Me.Label17.Text = "Pa"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApt_DBB
        '
        Me.txtApt_DBB.BackColor = System.Drawing.Color.Transparent
        Me.txtApt_DBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt_DBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtApt_DBB.Location = New System.Drawing.Point(115, 95)
        Me.txtApt_DBB.Name = "txtApt_DBB"
        Me.txtApt_DBB.Size = New System.Drawing.Size(56, 18)
        Me.txtApt_DBB.TabIndex = 356
        Me.txtApt_DBB.Tag = ""
        Me.txtApt_DBB.Text = "0"
        Me.txtApt_DBB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwa_DBB
        '
        Me.txtLwa_DBB.BackColor = System.Drawing.Color.Transparent
        Me.txtLwa_DBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwa_DBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLwa_DBB.Location = New System.Drawing.Point(115, 117)
        Me.txtLwa_DBB.Name = "txtLwa_DBB"
        Me.txtLwa_DBB.Size = New System.Drawing.Size(56, 18)
        Me.txtLwa_DBB.TabIndex = 355
        Me.txtLwa_DBB.Tag = ""
        Me.txtLwa_DBB.Text = "0"
        Me.txtLwa_DBB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnRS
        '
        Me.pnRS.BackColor = System.Drawing.Color.White
        Me.pnRS.borde = True
        Me.pnRS.colorBelvovia = True
        Me.pnRS.Controls.Add(Me.lblLwaST_RSdb)
        Me.pnRS.Controls.Add(Me.txtLwaST_RS)
        Me.pnRS.Controls.Add(Me.lblLwaST_RS)
        Me.pnRS.Controls.Add(Me.cmbModelosRS)
        Me.pnRS.Controls.Add(Me.btnRS)
        Me.pnRS.Controls.Add(Me.lblLWA_U)
        Me.pnRS.Controls.Add(Me.Label2)
        Me.pnRS.Controls.Add(Me.txtL_RS)
        Me.pnRS.Controls.Add(Me.lblL_RS)
        Me.pnRS.Controls.Add(Me.Label16)
        Me.pnRS.Controls.Add(Me.txtApt_RS)
        Me.pnRS.Controls.Add(Me.txtLwa_RS)
        Me.pnRS.Controls.Add(Me.lblLwa_RS)
        Me.pnRS.Controls.Add(Me.lblAPT_RS)
        Me.pnRS.donde = belvovia.controles.orientacion.derecha
        Me.pnRS.Location = New System.Drawing.Point(405, 387)
        Me.pnRS.Name = "pnRS"
        Me.pnRS.Size = New System.Drawing.Size(200, 186)
        Me.pnRS.TabIndex = 7
        Me.pnRS.tamano = belvovia.controles.tamano.pequeño
        Me.pnRS.titulo = "RS-RR"
        '
        'lblLwaST_RSdb
        '
        Me.lblLwaST_RSdb.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaST_RSdb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaST_RSdb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaST_RSdb.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwaST_RSdb.Location = New System.Drawing.Point(155, 99)
        Me.lblLwaST_RSdb.Name = "lblLwaST_RSdb"
        Me.lblLwaST_RSdb.Size = New System.Drawing.Size(39, 18)
        Me.lblLwaST_RSdb.TabIndex = 379
        Me.lblLwaST_RSdb.Tag = "12"
        Me.lblLwaST_RSdb.Text = "dB(A)"
        Me.lblLwaST_RSdb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLwaST_RS
        '
        Me.txtLwaST_RS.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaST_RS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaST_RS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLwaST_RS.Location = New System.Drawing.Point(98, 99)
        Me.txtLwaST_RS.Name = "txtLwaST_RS"
        Me.txtLwaST_RS.Size = New System.Drawing.Size(56, 18)
        Me.txtLwaST_RS.TabIndex = 378
        Me.txtLwaST_RS.Tag = ""
        Me.txtLwaST_RS.Text = "0"
        Me.txtLwaST_RS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbModelosRS
        '
        Me.cmbModelosRS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelosRS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelosRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbModelosRS.Location = New System.Drawing.Point(66, 10)
        Me.cmbModelosRS.MaxLength = 4
        Me.cmbModelosRS.Name = "cmbModelosRS"
        Me.cmbModelosRS.Size = New System.Drawing.Size(108, 22)
        Me.cmbModelosRS.TabIndex = 376
        '
        'lblLWA_U
        '
        Me.lblLWA_U.BackColor = System.Drawing.Color.Transparent
        Me.lblLWA_U.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWA_U.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWA_U.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLWA_U.Location = New System.Drawing.Point(155, 120)
        Me.lblLWA_U.Name = "lblLWA_U"
        Me.lblLWA_U.Size = New System.Drawing.Size(39, 18)
        Me.lblLWA_U.TabIndex = 304
        Me.lblLWA_U.Tag = "12"
        Me.lblLWA_U.Text = "dB(A)"
        Me.lblLWA_U.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label2.Location = New System.Drawing.Point(154, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 18)
        Me.Label2.TabIndex = 369
        Me.Label2.Tag = "12"
        Me.Label2.Text = "mm"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtL_RS
        '
        Me.txtL_RS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtL_RS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL_RS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.txtL_RS.Location = New System.Drawing.Point(98, 41)
        Me.txtL_RS.MaxLength = 4
        Me.txtL_RS.Name = "txtL_RS"
        Me.txtL_RS.Size = New System.Drawing.Size(56, 21)
        Me.txtL_RS.TabIndex = 367
        '
        'lblL_RS
        '
        Me.lblL_RS.BackColor = System.Drawing.Color.Transparent
        Me.lblL_RS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL_RS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL_RS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL_RS.Location = New System.Drawing.Point(40, 44)
        Me.lblL_RS.Name = "lblL_RS"
        Me.lblL_RS.Size = New System.Drawing.Size(56, 18)
        Me.lblL_RS.TabIndex = 368
        Me.lblL_RS.Tag = "12"
        Me.lblL_RS.Text = "L"
        Me.lblL_RS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label16.Location = New System.Drawing.Point(155, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 18)
        Me.Label16.TabIndex = 307
        Me.Label16.Tag = "12"
        Me.Label16.Text = "Pa"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApt_RS
        '
        Me.txtApt_RS.BackColor = System.Drawing.Color.Transparent
        Me.txtApt_RS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt_RS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtApt_RS.Location = New System.Drawing.Point(98, 73)
        Me.txtApt_RS.Name = "txtApt_RS"
        Me.txtApt_RS.Size = New System.Drawing.Size(56, 18)
        Me.txtApt_RS.TabIndex = 303
        Me.txtApt_RS.Tag = ""
        Me.txtApt_RS.Text = "0"
        Me.txtApt_RS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwa_RS
        '
        Me.txtLwa_RS.BackColor = System.Drawing.Color.Transparent
        Me.txtLwa_RS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwa_RS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLwa_RS.Location = New System.Drawing.Point(98, 120)
        Me.txtLwa_RS.Name = "txtLwa_RS"
        Me.txtLwa_RS.Size = New System.Drawing.Size(56, 18)
        Me.txtLwa_RS.TabIndex = 299
        Me.txtLwa_RS.Tag = ""
        Me.txtLwa_RS.Text = "0"
        Me.txtLwa_RS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnVR
        '
        Me.pnVR.BackColor = System.Drawing.Color.White
        Me.pnVR.borde = True
        Me.pnVR.colorBelvovia = True
        Me.pnVR.Controls.Add(Me.cmbModelosVR)
        Me.pnVR.Controls.Add(Me.txtL_VR)
        Me.pnVR.Controls.Add(Me.Label3)
        Me.pnVR.Controls.Add(Me.lblL_VR)
        Me.pnVR.Controls.Add(Me.btnVR)
        Me.pnVR.Controls.Add(Me.lblLwaABdb)
        Me.pnVR.Controls.Add(Me.txtLwaAB_VR)
        Me.pnVR.Controls.Add(Me.lblLwaAB_VK)
        Me.pnVR.Controls.Add(Me.lblLwaSTdb)
        Me.pnVR.Controls.Add(Me.Label6)
        Me.pnVR.Controls.Add(Me.txtApt_VR)
        Me.pnVR.Controls.Add(Me.txtLwaST_VR)
        Me.pnVR.Controls.Add(Me.lblLwaST_VK)
        Me.pnVR.Controls.Add(Me.lblAPT_VR)
        Me.pnVR.donde = belvovia.controles.orientacion.derecha
        Me.pnVR.Location = New System.Drawing.Point(206, 387)
        Me.pnVR.Name = "pnVR"
        Me.pnVR.Size = New System.Drawing.Size(200, 186)
        Me.pnVR.TabIndex = 6
        Me.pnVR.Tag = ""
        Me.pnVR.tamano = belvovia.controles.tamano.pequeño
        Me.pnVR.titulo = "VRA-R"
        '
        'cmbModelosVR
        '
        Me.cmbModelosVR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelosVR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelosVR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbModelosVR.Location = New System.Drawing.Point(65, 10)
        Me.cmbModelosVR.MaxLength = 4
        Me.cmbModelosVR.Name = "cmbModelosVR"
        Me.cmbModelosVR.Size = New System.Drawing.Size(109, 22)
        Me.cmbModelosVR.TabIndex = 374
        '
        'txtL_VR
        '
        Me.txtL_VR.BackColor = System.Drawing.Color.Transparent
        Me.txtL_VR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL_VR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtL_VR.Location = New System.Drawing.Point(97, 44)
        Me.txtL_VR.Name = "txtL_VR"
        Me.txtL_VR.Size = New System.Drawing.Size(56, 18)
        Me.txtL_VR.TabIndex = 373
        Me.txtL_VR.Tag = ""
        Me.txtL_VR.Text = "0"
        Me.txtL_VR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.Location = New System.Drawing.Point(153, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 18)
        Me.Label3.TabIndex = 372
        Me.Label3.Tag = "12"
        Me.Label3.Text = "mm"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblL_VR
        '
        Me.lblL_VR.BackColor = System.Drawing.Color.Transparent
        Me.lblL_VR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL_VR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL_VR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL_VR.Location = New System.Drawing.Point(41, 44)
        Me.lblL_VR.Name = "lblL_VR"
        Me.lblL_VR.Size = New System.Drawing.Size(56, 18)
        Me.lblL_VR.TabIndex = 371
        Me.lblL_VR.Tag = "12"
        Me.lblL_VR.Text = "L"
        Me.lblL_VR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLwaABdb
        '
        Me.lblLwaABdb.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaABdb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaABdb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaABdb.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwaABdb.Location = New System.Drawing.Point(153, 120)
        Me.lblLwaABdb.Name = "lblLwaABdb"
        Me.lblLwaABdb.Size = New System.Drawing.Size(39, 18)
        Me.lblLwaABdb.TabIndex = 313
        Me.lblLwaABdb.Tag = "12"
        Me.lblLwaABdb.Text = "dB(A)"
        Me.lblLwaABdb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLwaAB_VR
        '
        Me.txtLwaAB_VR.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaAB_VR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaAB_VR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLwaAB_VR.Location = New System.Drawing.Point(97, 120)
        Me.txtLwaAB_VR.Name = "txtLwaAB_VR"
        Me.txtLwaAB_VR.Size = New System.Drawing.Size(56, 18)
        Me.txtLwaAB_VR.TabIndex = 312
        Me.txtLwaAB_VR.Tag = ""
        Me.txtLwaAB_VR.Text = "0"
        Me.txtLwaAB_VR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwaSTdb
        '
        Me.lblLwaSTdb.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaSTdb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaSTdb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaSTdb.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblLwaSTdb.Location = New System.Drawing.Point(153, 99)
        Me.lblLwaSTdb.Name = "lblLwaSTdb"
        Me.lblLwaSTdb.Size = New System.Drawing.Size(39, 18)
        Me.lblLwaSTdb.TabIndex = 307
        Me.lblLwaSTdb.Tag = "12"
        Me.lblLwaSTdb.Text = "dB(A)"
        Me.lblLwaSTdb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label6.Location = New System.Drawing.Point(153, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 18)
        Me.Label6.TabIndex = 310
        Me.Label6.Tag = "12"
        Me.Label6.Text = "Pa"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApt_VR
        '
        Me.txtApt_VR.BackColor = System.Drawing.Color.White
        Me.txtApt_VR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApt_VR.conDecimal = False
        Me.txtApt_VR.conNegativo = False
        Me.txtApt_VR.conTexto = False
        Me.txtApt_VR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt_VR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtApt_VR.limiteMaximo = 0R
        Me.txtApt_VR.limiteMinimo = 0R
        Me.txtApt_VR.Location = New System.Drawing.Point(93, 69)
        Me.txtApt_VR.Multiline = True
        Me.txtApt_VR.Name = "txtApt_VR"
        Me.txtApt_VR.Size = New System.Drawing.Size(56, 22)
        Me.txtApt_VR.TabIndex = 306
        Me.txtApt_VR.Tag = ""
        Me.txtApt_VR.Text = "100"
        Me.txtApt_VR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLwaST_VR
        '
        Me.txtLwaST_VR.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaST_VR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaST_VR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLwaST_VR.Location = New System.Drawing.Point(97, 99)
        Me.txtLwaST_VR.Name = "txtLwaST_VR"
        Me.txtLwaST_VR.Size = New System.Drawing.Size(56, 18)
        Me.txtLwaST_VR.TabIndex = 302
        Me.txtLwaST_VR.Tag = ""
        Me.txtLwaST_VR.Text = "0"
        Me.txtLwaST_VR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnBK
        '
        Me.pnBK.BackColor = System.Drawing.Color.White
        Me.pnBK.borde = True
        Me.pnBK.colorBelvovia = True
        Me.pnBK.Controls.Add(Me.cmbEjecuta)
        Me.pnBK.Controls.Add(Me.cmbModelosBK)
        Me.pnBK.Controls.Add(Me.btnBK)
        Me.pnBK.Controls.Add(Me.Label1)
        Me.pnBK.Controls.Add(Me.txtL_BK)
        Me.pnBK.Controls.Add(Me.lblL_BK)
        Me.pnBK.Controls.Add(Me.Label8)
        Me.pnBK.Controls.Add(Me.Label11)
        Me.pnBK.Controls.Add(Me.txtApt_BK)
        Me.pnBK.Controls.Add(Me.txtLwa_BK)
        Me.pnBK.Controls.Add(Me.lblLwa_BK)
        Me.pnBK.Controls.Add(Me.lblApt_BK)
        Me.pnBK.donde = belvovia.controles.orientacion.derecha
        Me.pnBK.Location = New System.Drawing.Point(7, 387)
        Me.pnBK.Name = "pnBK"
        Me.pnBK.Size = New System.Drawing.Size(200, 186)
        Me.pnBK.TabIndex = 5
        Me.pnBK.tamano = belvovia.controles.tamano.pequeño
        Me.pnBK.titulo = "BSK-RPR"
        '
        'cmbModelosBK
        '
        Me.cmbModelosBK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelosBK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelosBK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbModelosBK.Location = New System.Drawing.Point(50, 10)
        Me.cmbModelosBK.MaxLength = 4
        Me.cmbModelosBK.Name = "cmbModelosBK"
        Me.cmbModelosBK.Size = New System.Drawing.Size(137, 22)
        Me.cmbModelosBK.TabIndex = 378
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.Location = New System.Drawing.Point(153, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 18)
        Me.Label1.TabIndex = 364
        Me.Label1.Tag = "12"
        Me.Label1.Text = "mm"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtL_BK
        '
        Me.txtL_BK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtL_BK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL_BK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.txtL_BK.Location = New System.Drawing.Point(95, 70)
        Me.txtL_BK.MaxLength = 4
        Me.txtL_BK.Name = "txtL_BK"
        Me.txtL_BK.Size = New System.Drawing.Size(56, 21)
        Me.txtL_BK.TabIndex = 362
        '
        'lblL_BK
        '
        Me.lblL_BK.BackColor = System.Drawing.Color.Transparent
        Me.lblL_BK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL_BK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL_BK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL_BK.Location = New System.Drawing.Point(39, 73)
        Me.lblL_BK.Name = "lblL_BK"
        Me.lblL_BK.Size = New System.Drawing.Size(56, 18)
        Me.lblL_BK.TabIndex = 363
        Me.lblL_BK.Tag = "12"
        Me.lblL_BK.Text = "L"
        Me.lblL_BK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label8.Location = New System.Drawing.Point(153, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 18)
        Me.Label8.TabIndex = 301
        Me.Label8.Tag = "12"
        Me.Label8.Text = "dB(A)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label11.Location = New System.Drawing.Point(153, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 18)
        Me.Label11.TabIndex = 304
        Me.Label11.Tag = "12"
        Me.Label11.Text = "Pa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApt_BK
        '
        Me.txtApt_BK.BackColor = System.Drawing.Color.Transparent
        Me.txtApt_BK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt_BK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtApt_BK.Location = New System.Drawing.Point(95, 98)
        Me.txtApt_BK.Name = "txtApt_BK"
        Me.txtApt_BK.Size = New System.Drawing.Size(56, 18)
        Me.txtApt_BK.TabIndex = 300
        Me.txtApt_BK.Tag = ""
        Me.txtApt_BK.Text = "0"
        Me.txtApt_BK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwa_BK
        '
        Me.txtLwa_BK.BackColor = System.Drawing.Color.Transparent
        Me.txtLwa_BK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwa_BK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLwa_BK.Location = New System.Drawing.Point(95, 118)
        Me.txtLwa_BK.Name = "txtLwa_BK"
        Me.txtLwa_BK.Size = New System.Drawing.Size(56, 18)
        Me.txtLwa_BK.TabIndex = 297
        Me.txtLwa_BK.Tag = ""
        Me.txtLwa_BK.Text = "0"
        Me.txtLwa_BK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTitulo.Location = New System.Drawing.Point(645, 1)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(300, 30)
        Me.lblTitulo.TabIndex = 345
        Me.lblTitulo.Text = "RS-RR-Complete"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbMenu
        '
        Me.tbMenu.BackColor = System.Drawing.Color.Transparent
        Me.tbMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tbMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tbMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGraba, Me.btnPorta, Me.btnImprimir, Me.S1, Me.btnDocumentos, Me.s2, Me.btnSalir})
        Me.tbMenu.Location = New System.Drawing.Point(6, 1)
        Me.tbMenu.Name = "tbMenu"
        Me.tbMenu.Size = New System.Drawing.Size(155, 31)
        Me.tbMenu.TabIndex = 358
        Me.tbMenu.Text = "tbMenu"
        '
        'S1
        '
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(6, 31)
        '
        's2
        '
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(6, 31)
        '
        'cmbEjecuta
        '
        Me.cmbEjecuta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEjecuta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEjecuta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEjecuta.Location = New System.Drawing.Point(50, 40)
        Me.cmbEjecuta.MaxLength = 4
        Me.cmbEjecuta.Name = "cmbEjecuta"
        Me.cmbEjecuta.Size = New System.Drawing.Size(137, 22)
        Me.cmbEjecuta.TabIndex = 379
        '
        'btnGraba
        '
        Me.btnGraba.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGraba.Image = My.Resources.Resources._24guardar
        Me.btnGraba.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGraba.Name = "btnGraba"
        Me.btnGraba.Size = New System.Drawing.Size(28, 28)
        Me.btnGraba.Tag = "Graba"
        '
        'btnPorta
        '
        Me.btnPorta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPorta.Image = My.Resources.Resources._24portapapeles
        Me.btnPorta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPorta.Name = "btnPorta"
        Me.btnPorta.Size = New System.Drawing.Size(28, 28)
        Me.btnPorta.Tag = "Portapapeles"
        '
        'btnImprimir
        '
        Me.btnImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImprimir.Image = My.Resources.Resources._24imprimir
        Me.btnImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(28, 28)
        Me.btnImprimir.Tag = "Imprimir"
        '
        'btnDocumentos
        '
        Me.btnDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDocumentos.Image = My.Resources.Resources._24documentos
        Me.btnDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDocumentos.Name = "btnDocumentos"
        Me.btnDocumentos.Size = New System.Drawing.Size(28, 28)
        Me.btnDocumentos.Tag = "coger"
        Me.btnDocumentos.Text = "ToolStripButton1"
        '
        'btnSalir
        '
        Me.btnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalir.Image = My.Resources.Resources._24salir
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(28, 28)
        '
        'lblVzu_RR
        '
        Me.lblVzu_RR.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_RR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_RR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_RR.ForeColor = System.Drawing.Color.Green
        Me.lblVzu_RR.Image = My.Resources.Resources.VZU
        Me.lblVzu_RR.Location = New System.Drawing.Point(104, 80)
        Me.lblVzu_RR.Name = "lblVzu_RR"
        Me.lblVzu_RR.Size = New System.Drawing.Size(56, 18)
        Me.lblVzu_RR.TabIndex = 377
        Me.lblVzu_RR.Tag = "12"
        Me.lblVzu_RR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLwa_RR
        '
        Me.lblLwa_RR.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_RR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa_RR.Image = My.Resources.Resources.Lwa
        Me.lblLwa_RR.Location = New System.Drawing.Point(105, 139)
        Me.lblLwa_RR.Name = "lblLwa_RR"
        Me.lblLwa_RR.Size = New System.Drawing.Size(56, 18)
        Me.lblLwa_RR.TabIndex = 311
        Me.lblLwa_RR.Tag = "12"
        Me.lblLwa_RR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVs_RR
        '
        Me.lblVs_RR.BackColor = System.Drawing.Color.Transparent
        Me.lblVs_RR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVs_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVs_RR.Image = My.Resources.Resources.Vs
        Me.lblVs_RR.Location = New System.Drawing.Point(105, 99)
        Me.lblVs_RR.Name = "lblVs_RR"
        Me.lblVs_RR.Size = New System.Drawing.Size(56, 18)
        Me.lblVs_RR.TabIndex = 310
        Me.lblVs_RR.Tag = "12"
        Me.lblVs_RR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblApt_RR
        '
        Me.lblApt_RR.BackColor = System.Drawing.Color.Transparent
        Me.lblApt_RR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt_RR.Image = My.Resources.Resources.ΔPt
        Me.lblApt_RR.Location = New System.Drawing.Point(105, 120)
        Me.lblApt_RR.Name = "lblApt_RR"
        Me.lblApt_RR.Size = New System.Drawing.Size(56, 18)
        Me.lblApt_RR.TabIndex = 312
        Me.lblApt_RR.Tag = "12"
        Me.lblApt_RR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Image = My.Resources.Resources.Vs
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Location = New System.Drawing.Point(64, 113)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(45, 18)
        Me.Label29.TabIndex = 365
        Me.Label29.Tag = "12"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.Green
        Me.lblVzu.Image = My.Resources.Resources.VZU
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(64, 62)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(45, 18)
        Me.lblVzu.TabIndex = 358
        Me.lblVzu.Tag = "12"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDBB
        '
        Me.btnDBB.BackColor = System.Drawing.Color.Transparent
        Me.btnDBB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDBB.Image = My.Resources.Resources._24calcular
        Me.btnDBB.Location = New System.Drawing.Point(296, 146)
        Me.btnDBB.Name = "btnDBB"
        Me.btnDBB.Size = New System.Drawing.Size(31, 31)
        Me.btnDBB.TabIndex = 372
        Me.btnDBB.UseVisualStyleBackColor = False
        '
        'lblLwa_DBB
        '
        Me.lblLwa_DBB.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_DBB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_DBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_DBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa_DBB.Image = My.Resources.Resources.Lwa
        Me.lblLwa_DBB.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwa_DBB.Location = New System.Drawing.Point(43, 117)
        Me.lblLwa_DBB.Name = "lblLwa_DBB"
        Me.lblLwa_DBB.Size = New System.Drawing.Size(56, 18)
        Me.lblLwa_DBB.TabIndex = 353
        Me.lblLwa_DBB.Tag = "12"
        Me.lblLwa_DBB.Text = "[st]"
        Me.lblLwa_DBB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPT_DBB
        '
        Me.lblAPT_DBB.BackColor = System.Drawing.Color.Transparent
        Me.lblAPT_DBB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPT_DBB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPT_DBB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPT_DBB.Image = My.Resources.Resources.ΔPt
        Me.lblAPT_DBB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAPT_DBB.Location = New System.Drawing.Point(43, 95)
        Me.lblAPT_DBB.Name = "lblAPT_DBB"
        Me.lblAPT_DBB.Size = New System.Drawing.Size(56, 18)
        Me.lblAPT_DBB.TabIndex = 354
        Me.lblAPT_DBB.Tag = "12"
        Me.lblAPT_DBB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLwaST_RS
        '
        Me.lblLwaST_RS.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaST_RS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaST_RS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaST_RS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwaST_RS.Image = My.Resources.Resources.Lwa
        Me.lblLwaST_RS.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwaST_RS.Location = New System.Drawing.Point(40, 99)
        Me.lblLwaST_RS.Name = "lblLwaST_RS"
        Me.lblLwaST_RS.Size = New System.Drawing.Size(56, 18)
        Me.lblLwaST_RS.TabIndex = 377
        Me.lblLwaST_RS.Tag = "12"
        Me.lblLwaST_RS.Text = "[st]"
        Me.lblLwaST_RS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRS
        '
        Me.btnRS.BackColor = System.Drawing.Color.Transparent
        Me.btnRS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRS.Image = My.Resources.Resources._24calcular
        Me.btnRS.Location = New System.Drawing.Point(162, 146)
        Me.btnRS.Name = "btnRS"
        Me.btnRS.Size = New System.Drawing.Size(31, 31)
        Me.btnRS.TabIndex = 371
        Me.btnRS.UseVisualStyleBackColor = False
        '
        'lblLwa_RS
        '
        Me.lblLwa_RS.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_RS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_RS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_RS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa_RS.Image = My.Resources.Resources.Lwa
        Me.lblLwa_RS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa_RS.Location = New System.Drawing.Point(40, 120)
        Me.lblLwa_RS.Name = "lblLwa_RS"
        Me.lblLwa_RS.Size = New System.Drawing.Size(56, 18)
        Me.lblLwa_RS.TabIndex = 297
        Me.lblLwa_RS.Tag = "12"
        Me.lblLwa_RS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAPT_RS
        '
        Me.lblAPT_RS.BackColor = System.Drawing.Color.Transparent
        Me.lblAPT_RS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPT_RS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPT_RS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPT_RS.Image = My.Resources.Resources.ΔPt
        Me.lblAPT_RS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAPT_RS.Location = New System.Drawing.Point(40, 73)
        Me.lblAPT_RS.Name = "lblAPT_RS"
        Me.lblAPT_RS.Size = New System.Drawing.Size(56, 18)
        Me.lblAPT_RS.TabIndex = 298
        Me.lblAPT_RS.Tag = "12"
        Me.lblAPT_RS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnVR
        '
        Me.btnVR.BackColor = System.Drawing.Color.Transparent
        Me.btnVR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVR.Image = My.Resources.Resources._24calcular
        Me.btnVR.Location = New System.Drawing.Point(164, 146)
        Me.btnVR.Name = "btnVR"
        Me.btnVR.Size = New System.Drawing.Size(31, 31)
        Me.btnVR.TabIndex = 370
        Me.btnVR.UseVisualStyleBackColor = False
        '
        'lblLwaAB_VK
        '
        Me.lblLwaAB_VK.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaAB_VK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaAB_VK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaAB_VK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwaAB_VK.Image = My.Resources.Resources.Lwa
        Me.lblLwaAB_VK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwaAB_VK.Location = New System.Drawing.Point(41, 120)
        Me.lblLwaAB_VK.Name = "lblLwaAB_VK"
        Me.lblLwaAB_VK.Size = New System.Drawing.Size(56, 18)
        Me.lblLwaAB_VK.TabIndex = 311
        Me.lblLwaAB_VK.Tag = "12"
        Me.lblLwaAB_VK.Text = "[ab]"
        Me.lblLwaAB_VK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwaST_VK
        '
        Me.lblLwaST_VK.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaST_VK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaST_VK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaST_VK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwaST_VK.Image = My.Resources.Resources.Lwa
        Me.lblLwaST_VK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwaST_VK.Location = New System.Drawing.Point(41, 99)
        Me.lblLwaST_VK.Name = "lblLwaST_VK"
        Me.lblLwaST_VK.Size = New System.Drawing.Size(56, 18)
        Me.lblLwaST_VK.TabIndex = 300
        Me.lblLwaST_VK.Tag = "12"
        Me.lblLwaST_VK.Text = "[st]"
        Me.lblLwaST_VK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPT_VR
        '
        Me.lblAPT_VR.BackColor = System.Drawing.Color.Transparent
        Me.lblAPT_VR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPT_VR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPT_VR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPT_VR.Image = My.Resources.Resources.ΔPt
        Me.lblAPT_VR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAPT_VR.Location = New System.Drawing.Point(41, 73)
        Me.lblAPT_VR.Name = "lblAPT_VR"
        Me.lblAPT_VR.Size = New System.Drawing.Size(56, 18)
        Me.lblAPT_VR.TabIndex = 301
        Me.lblAPT_VR.Tag = "12"
        Me.lblAPT_VR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBK
        '
        Me.btnBK.BackColor = System.Drawing.Color.Transparent
        Me.btnBK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBK.Image = My.Resources.Resources._24calcular
        Me.btnBK.Location = New System.Drawing.Point(161, 146)
        Me.btnBK.Name = "btnBK"
        Me.btnBK.Size = New System.Drawing.Size(31, 31)
        Me.btnBK.TabIndex = 365
        Me.btnBK.UseVisualStyleBackColor = False
        '
        'lblLwa_BK
        '
        Me.lblLwa_BK.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa_BK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa_BK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa_BK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa_BK.Image = My.Resources.Resources.Lwa
        Me.lblLwa_BK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwa_BK.Location = New System.Drawing.Point(39, 118)
        Me.lblLwa_BK.Name = "lblLwa_BK"
        Me.lblLwa_BK.Size = New System.Drawing.Size(56, 18)
        Me.lblLwa_BK.TabIndex = 295
        Me.lblLwa_BK.Tag = "12"
        Me.lblLwa_BK.Text = "[st]"
        Me.lblLwa_BK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApt_BK
        '
        Me.lblApt_BK.BackColor = System.Drawing.Color.Transparent
        Me.lblApt_BK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt_BK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt_BK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt_BK.Image = My.Resources.Resources.ΔPt
        Me.lblApt_BK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt_BK.Location = New System.Drawing.Point(39, 98)
        Me.lblApt_BK.Name = "lblApt_BK"
        Me.lblApt_BK.Size = New System.Drawing.Size(56, 18)
        Me.lblApt_BK.TabIndex = 296
        Me.lblApt_BK.Tag = "12"
        Me.lblApt_BK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picDBB
        '
        Me.picDBB.BackColor = System.Drawing.Color.White
        Me.picDBB.Location = New System.Drawing.Point(604, 248)
        Me.picDBB.Name = "picDBB"
        Me.picDBB.Size = New System.Drawing.Size(330, 140)
        Me.picDBB.TabIndex = 4
        Me.picDBB.TabStop = False
        Me.picDBB.Tag = "pnDBB"
        '
        'picRS
        '
        Me.picRS.BackColor = System.Drawing.Color.White
        Me.picRS.Location = New System.Drawing.Point(405, 248)
        Me.picRS.Name = "picRS"
        Me.picRS.Size = New System.Drawing.Size(200, 140)
        Me.picRS.TabIndex = 3
        Me.picRS.TabStop = False
        Me.picRS.Tag = "pnRS"
        '
        'picVR
        '
        Me.picVR.BackColor = System.Drawing.Color.White
        Me.picVR.Location = New System.Drawing.Point(206, 248)
        Me.picVR.Name = "picVR"
        Me.picVR.Size = New System.Drawing.Size(200, 140)
        Me.picVR.TabIndex = 2
        Me.picVR.TabStop = False
        Me.picVR.Tag = "pnVR"
        '
        'picBK
        '
        Me.picBK.BackColor = System.Drawing.Color.White
        Me.picBK.Location = New System.Drawing.Point(7, 248)
        Me.picBK.Name = "picBK"
        Me.picBK.Size = New System.Drawing.Size(200, 140)
        Me.picBK.TabIndex = 1
        Me.picBK.TabStop = False
        Me.picBK.Tag = " pnBK"
        '
        'picFondo
        '
        Me.picFondo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picFondo.Location = New System.Drawing.Point(0, 0)
        Me.picFondo.Name = "picFondo"
        Me.picFondo.Size = New System.Drawing.Size(941, 573)
        Me.picFondo.TabIndex = 0
        Me.picFondo.TabStop = False
        '
        'frmRSRRC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(964, 622)
        Me.Name = "frmRSRRC"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnImagen.ResumeLayout(False)
        Me.pnResultado.ResumeLayout(False)
        Me.pnInicio.ResumeLayout(False)
        Me.pnInicio.PerformLayout()
        Me.pnImpulsion.ResumeLayout(False)
        Me.pnDBB.ResumeLayout(False)
        Me.pnRS.ResumeLayout(False)
        Me.pnVR.ResumeLayout(False)
        Me.pnVR.PerformLayout()
        Me.pnBK.ResumeLayout(False)
        Me.tbMenu.ResumeLayout(False)
        Me.tbMenu.PerformLayout()
        CType(Me.picDBB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFondo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
