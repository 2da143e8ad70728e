Partial Public Class frmVAS
    Inherits belvovia.controles.frmBaseA

#Region "CODIGO  generado"


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()


        '
        'txtLwaAB
        '
        Me.txtLwaAB.Location = New System.Drawing.Point(168, 229)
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
        Me.Label52.Location = New System.Drawing.Point(56, 209)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(66, 21)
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
        Me.Label53.Location = New System.Drawing.Point(213, 209)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(39, 21)
        Me.Label53.TabIndex = 398
        Me.Label53.Tag = "12"
        Me.Label53.Text = "dB(A)"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCaudal
        '
        Me.lblCaudal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCaudal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCaudal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaudal.ForeColor = System.Drawing.Color.White
        Me.lblCaudal.Location = New System.Drawing.Point(59, 13)
        Me.lblCaudal.Name = "lblCaudal"
        Me.lblCaudal.Size = New System.Drawing.Size(183, 21)
        Me.lblCaudal.TabIndex = 407
        Me.lblCaudal.Tag = "12"
        Me.lblCaudal.Text = "Caudal"
        Me.lblCaudal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.txtLwaST.Location = New System.Drawing.Point(168, 209)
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
        Me.lblVs.Location = New System.Drawing.Point(56, 152)
        Me.lblVs.Name = "lblVs"
        Me.lblVs.Size = New System.Drawing.Size(66, 21)
        Me.lblVs.TabIndex = 396
        Me.lblVs.Tag = "12"
        Me.lblVs.Text = "vs"
        Me.lblVs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVs_u
        '
        Me.lblVs_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVs_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVs_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVs_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVs_u.Location = New System.Drawing.Point(213, 152)
        Me.lblVs_u.Name = "lblVs_u"
        Me.lblVs_u.Size = New System.Drawing.Size(39, 21)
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
        Me.txtVs.limiteMaximo = 0.0R
        Me.txtVs.limiteMinimo = 0.0R
        Me.txtVs.Location = New System.Drawing.Point(168, 152)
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
        Me.txtVsBis.limiteMaximo = 0.0R
        Me.txtVsBis.limiteMinimo = 0.0R
        Me.txtVsBis.Location = New System.Drawing.Point(126, 152)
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
        Me.lblVzu.Location = New System.Drawing.Point(56, 132)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(66, 21)
        Me.lblVzu.TabIndex = 390
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "V"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu_u
        '
        Me.lblVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu_u.Location = New System.Drawing.Point(213, 132)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(39, 21)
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
        Me.txtVzu.Location = New System.Drawing.Point(168, 132)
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
        Me.txtVzuBis.limiteMaximo = 0.0R
        Me.txtVzuBis.limiteMinimo = 0.0R
        Me.txtVzuBis.Location = New System.Drawing.Point(126, 132)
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
        Me.pnDatos.Controls.Add(Me.btnInfoRegler)
        Me.pnDatos.Controls.Add(Me.lblTipo)
        Me.pnDatos.Controls.Add(Me.cmbTipo)
        Me.pnDatos.Controls.Add(Me.cmbDS)
        Me.pnDatos.Controls.Add(Me.cmbMotor)
        Me.pnDatos.Controls.Add(Me.cmbNW)
        Me.pnDatos.Controls.Add(Me.lstNW)
        Me.pnDatos.Controls.Add(Me.lblNW)
        Me.pnDatos.Controls.Add(Me.lblDS)
        Me.pnDatos.Controls.Add(Me.lblAire)
        Me.pnDatos.Controls.Add(Me.cmbFlujo)
        Me.pnDatos.Controls.Add(Me.lblMotor)
        Me.pnDatos.Controls.Add(Me.lblModelo)
        Me.pnDatos.Controls.Add(Me.cmbCalentador)
        Me.pnDatos.Controls.Add(Me.cmbModelo)
        Me.pnDatos.Controls.Add(Me.lblCalentador)
        Me.pnDatos.donde = belvovia.controles.orientacion.izquierda
        Me.pnDatos.Location = New System.Drawing.Point(206, 3)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(257, 282)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = belvovia.controles.tamano.pequeño
        Me.pnDatos.titulo = "Datos"
        '
        'btnInfoRegler
        '
        Me.btnInfoRegler.BackColor = System.Drawing.Color.Transparent
        Me.btnInfoRegler.BackgroundImage = My.Resources.Resources.i
        Me.btnInfoRegler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInfoRegler.Location = New System.Drawing.Point(224, 85)
        Me.btnInfoRegler.Name = "btnInfoRegler"
        Me.btnInfoRegler.Size = New System.Drawing.Size(24, 24)
        Me.btnInfoRegler.TabIndex = 468
        Me.btnInfoRegler.UseVisualStyleBackColor = False
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(36, 6)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(108, 22)
        Me.lblTipo.TabIndex = 465
        Me.lblTipo.Tag = "12"
        Me.lblTipo.Text = "Tipo"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTipo.Location = New System.Drawing.Point(145, 5)
        Me.cmbTipo.MaxLength = 4
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(103, 22)
        Me.cmbTipo.TabIndex = 464
        '
        'cmbDS
        '
        Me.cmbDS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbDS.Location = New System.Drawing.Point(145, 140)
        Me.cmbDS.MaxLength = 4
        Me.cmbDS.Name = "cmbDS"
        Me.cmbDS.Size = New System.Drawing.Size(103, 22)
        Me.cmbDS.TabIndex = 463
        '
        'cmbMotor
        '
        Me.cmbMotor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMotor.DropDownWidth = 225
        Me.cmbMotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbMotor.Location = New System.Drawing.Point(145, 86)
        Me.cmbMotor.MaxLength = 4
        Me.cmbMotor.Name = "cmbMotor"
        Me.cmbMotor.Size = New System.Drawing.Size(78, 22)
        Me.cmbMotor.TabIndex = 359
        '
        'cmbNW
        '
        Me.cmbNW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbNW.Items.AddRange(New Object() {"0", "0"})
        Me.cmbNW.Location = New System.Drawing.Point(145, 59)
        Me.cmbNW.MaxLength = 4
        Me.cmbNW.Name = "cmbNW"
        Me.cmbNW.Size = New System.Drawing.Size(103, 22)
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
        Me.lstNW.Location = New System.Drawing.Point(129, 60)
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
        Me.lblNW.Location = New System.Drawing.Point(42, 58)
        Me.lblNW.Name = "lblNW"
        Me.lblNW.Size = New System.Drawing.Size(83, 22)
        Me.lblNW.TabIndex = 416
        Me.lblNW.Tag = "12"
        Me.lblNW.Text = "NW"
        Me.lblNW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDS
        '
        Me.lblDS.BackColor = System.Drawing.Color.Transparent
        Me.lblDS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblDS.Location = New System.Drawing.Point(36, 138)
        Me.lblDS.Name = "lblDS"
        Me.lblDS.Size = New System.Drawing.Size(108, 22)
        Me.lblDS.TabIndex = 413
        Me.lblDS.Tag = "12"
        Me.lblDS.Text = "DS"
        Me.lblDS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAire
        '
        Me.lblAire.BackColor = System.Drawing.Color.Transparent
        Me.lblAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAire.Location = New System.Drawing.Point(36, 111)
        Me.lblAire.Name = "lblAire"
        Me.lblAire.Size = New System.Drawing.Size(108, 22)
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
        Me.cmbFlujo.Location = New System.Drawing.Point(145, 113)
        Me.cmbFlujo.MaxLength = 4
        Me.cmbFlujo.Name = "cmbFlujo"
        Me.cmbFlujo.Size = New System.Drawing.Size(103, 22)
        Me.cmbFlujo.TabIndex = 409
        '
        'lblMotor
        '
        Me.lblMotor.BackColor = System.Drawing.Color.Transparent
        Me.lblMotor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMotor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMotor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblMotor.Location = New System.Drawing.Point(36, 86)
        Me.lblMotor.Name = "lblMotor"
        Me.lblMotor.Size = New System.Drawing.Size(108, 22)
        Me.lblMotor.TabIndex = 360
        Me.lblMotor.Tag = "12"
        Me.lblMotor.Text = "Motor"
        Me.lblMotor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblModelo
        '
        Me.lblModelo.BackColor = System.Drawing.Color.Transparent
        Me.lblModelo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModelo.Location = New System.Drawing.Point(36, 32)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(108, 22)
        Me.lblModelo.TabIndex = 358
        Me.lblModelo.Tag = "12"
        Me.lblModelo.Text = "Modelo"
        Me.lblModelo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCalentador
        '
        Me.cmbCalentador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalentador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCalentador.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCalentador.Location = New System.Drawing.Point(145, 168)
        Me.cmbCalentador.MaxLength = 4
        Me.cmbCalentador.Name = "cmbCalentador"
        Me.cmbCalentador.Size = New System.Drawing.Size(58, 22)
        Me.cmbCalentador.TabIndex = 450
        '
        'cmbModelo
        '
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModelo.Location = New System.Drawing.Point(145, 32)
        Me.cmbModelo.MaxLength = 4
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(103, 22)
        Me.cmbModelo.TabIndex = 357
        '
        'lblCalentador
        '
        Me.lblCalentador.BackColor = System.Drawing.Color.Transparent
        Me.lblCalentador.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalentador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalentador.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCalentador.Location = New System.Drawing.Point(39, 168)
        Me.lblCalentador.Name = "lblCalentador"
        Me.lblCalentador.Size = New System.Drawing.Size(105, 22)
        Me.lblCalentador.TabIndex = 449
        Me.lblCalentador.Tag = "12"
        Me.lblCalentador.Text = "Calentador"
        Me.lblCalentador.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnMinimo)
        Me.spnResultado.Controls.Add(Me.pnMaximo)
        Me.spnResultado.Controls.Add(Me.pnLim)
        Me.spnResultado.Location = New System.Drawing.Point(4, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(989, 290)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnMinimo
        '
        Me.pnMinimo.BackColor = System.Drawing.Color.White
        Me.pnMinimo.borde = True
        Me.pnMinimo.colorBelvovia = True
        Me.pnMinimo.Controls.Add(Me.Label7)
        Me.pnMinimo.Controls.Add(Me.Label1)
        Me.pnMinimo.Controls.Add(Me.Label5)
        Me.pnMinimo.Controls.Add(Me.lblAtenuacionBis)
        Me.pnMinimo.Controls.Add(Me.Label8)
        Me.pnMinimo.Controls.Add(Me.rLwaAbBis)
        Me.pnMinimo.Controls.Add(Me.rLwaStBis)
        Me.pnMinimo.Controls.Add(Me.r63AbBis)
        Me.pnMinimo.Controls.Add(Me.r125AbBis)
        Me.pnMinimo.Controls.Add(Me.r250AbBis)
        Me.pnMinimo.Controls.Add(Me.r500AbBis)
        Me.pnMinimo.Controls.Add(Me.r1000AbBis)
        Me.pnMinimo.Controls.Add(Me.r2000AbBis)
        Me.pnMinimo.Controls.Add(Me.r4000AbBis)
        Me.pnMinimo.Controls.Add(Me.r8000AbBis)
        Me.pnMinimo.Controls.Add(Me.rLPAbBis)
        Me.pnMinimo.Controls.Add(Me.Label10)
        Me.pnMinimo.Controls.Add(Me.Label9)
        Me.pnMinimo.Controls.Add(Me.Label12)
        Me.pnMinimo.Controls.Add(Me.Label14)
        Me.pnMinimo.Controls.Add(Me.Label15)
        Me.pnMinimo.Controls.Add(Me.Label16)
        Me.pnMinimo.Controls.Add(Me.Label17)
        Me.pnMinimo.Controls.Add(Me.Label18)
        Me.pnMinimo.Controls.Add(Me.Label19)
        Me.pnMinimo.Controls.Add(Me.Label20)
        Me.pnMinimo.Controls.Add(Me.r63StBis)
        Me.pnMinimo.Controls.Add(Me.r125StBis)
        Me.pnMinimo.Controls.Add(Me.r250StBis)
        Me.pnMinimo.Controls.Add(Me.r500StBis)
        Me.pnMinimo.Controls.Add(Me.r1000StBis)
        Me.pnMinimo.Controls.Add(Me.r2000StBis)
        Me.pnMinimo.Controls.Add(Me.r4000StBis)
        Me.pnMinimo.Controls.Add(Me.r8000StBis)
        Me.pnMinimo.Controls.Add(Me.rLPStBis)
        Me.pnMinimo.Controls.Add(Me.rAPTbis)
        Me.pnMinimo.Controls.Add(Me.Label21)
        Me.pnMinimo.Controls.Add(Me.Label22)
        Me.pnMinimo.Controls.Add(Me.Label23)
        Me.pnMinimo.Controls.Add(Me.Label24)
        Me.pnMinimo.Controls.Add(Me.Label25)
        Me.pnMinimo.Controls.Add(Me.Label26)
        Me.pnMinimo.Controls.Add(Me.Label27)
        Me.pnMinimo.Controls.Add(Me.Label28)
        Me.pnMinimo.Controls.Add(Me.rVSbis)
        Me.pnMinimo.Controls.Add(Me.Label29)
        Me.pnMinimo.Controls.Add(Me.rVZUbis)
        Me.pnMinimo.donde = belvovia.controles.orientacion.izquierda
        Me.pnMinimo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnMinimo.lin = 9
        Me.pnMinimo.Location = New System.Drawing.Point(3, 111)
        Me.pnMinimo.Name = "pnMinimo"
        Me.pnMinimo.Size = New System.Drawing.Size(488, 174)
        Me.pnMinimo.TabIndex = 557
        Me.pnMinimo.tamano = belvovia.controles.tamano.pequeño
        Me.pnMinimo.titulo = "Minimo"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(350, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 18)
        Me.Label7.TabIndex = 499
        Me.Label7.Tag = "12"
        Me.Label7.Text = "Lwa"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(435, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 18)
        Me.Label1.TabIndex = 498
        Me.Label1.Tag = "12"
        Me.Label1.Text = "dB(A)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label5.Location = New System.Drawing.Point(99, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 18)
        Me.Label5.TabIndex = 497
        Me.Label5.Tag = "12"
        Me.Label5.Text = "dB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAtenuacionBis
        '
        Me.lblAtenuacionBis.BackColor = System.Drawing.Color.Transparent
        Me.lblAtenuacionBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtenuacionBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtenuacionBis.ForeColor = System.Drawing.Color.DimGray
        Me.lblAtenuacionBis.Location = New System.Drawing.Point(126, 137)
        Me.lblAtenuacionBis.Name = "lblAtenuacionBis"
        Me.lblAtenuacionBis.Size = New System.Drawing.Size(344, 18)
        Me.lblAtenuacionBis.TabIndex = 496
        Me.lblAtenuacionBis.Text = "(Atenuacion segun VDI2081)"
        Me.lblAtenuacionBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(396, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 18)
        Me.Label8.TabIndex = 495
        Me.Label8.Tag = "12"
        Me.Label8.Text = "Lpa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwaAbBis
        '
        Me.rLwaAbBis.BackColor = System.Drawing.Color.Transparent
        Me.rLwaAbBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLwaAbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaAbBis.ForeColor = System.Drawing.Color.DimGray
        Me.rLwaAbBis.Location = New System.Drawing.Point(350, 116)
        Me.rLwaAbBis.Name = "rLwaAbBis"
        Me.rLwaAbBis.Size = New System.Drawing.Size(38, 18)
        Me.rLwaAbBis.TabIndex = 494
        Me.rLwaAbBis.Text = "0"
        Me.rLwaAbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLwaStBis
        '
        Me.rLwaStBis.BackColor = System.Drawing.Color.Transparent
        Me.rLwaStBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLwaStBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLwaStBis.ForeColor = System.Drawing.Color.DimGray
        Me.rLwaStBis.Location = New System.Drawing.Point(350, 99)
        Me.rLwaStBis.Name = "rLwaStBis"
        Me.rLwaStBis.Size = New System.Drawing.Size(38, 18)
        Me.rLwaStBis.TabIndex = 493
        Me.rLwaStBis.Text = "0"
        Me.rLwaStBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r63AbBis
        '
        Me.r63AbBis.BackColor = System.Drawing.Color.White
        Me.r63AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63AbBis.Location = New System.Drawing.Point(124, 116)
        Me.r63AbBis.Name = "r63AbBis"
        Me.r63AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r63AbBis.TabIndex = 477
        Me.r63AbBis.Tag = ""
        Me.r63AbBis.Text = "0"
        Me.r63AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125AbBis
        '
        Me.r125AbBis.BackColor = System.Drawing.Color.White
        Me.r125AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125AbBis.Location = New System.Drawing.Point(151, 116)
        Me.r125AbBis.Name = "r125AbBis"
        Me.r125AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r125AbBis.TabIndex = 475
        Me.r125AbBis.Tag = ""
        Me.r125AbBis.Text = "0"
        Me.r125AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r250AbBis
        '
        Me.r250AbBis.BackColor = System.Drawing.Color.White
        Me.r250AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r250AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r250AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r250AbBis.Location = New System.Drawing.Point(178, 116)
        Me.r250AbBis.Name = "r250AbBis"
        Me.r250AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r250AbBis.TabIndex = 476
        Me.r250AbBis.Tag = ""
        Me.r250AbBis.Text = "0"
        Me.r250AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r500AbBis
        '
        Me.r500AbBis.BackColor = System.Drawing.Color.White
        Me.r500AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r500AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r500AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r500AbBis.Location = New System.Drawing.Point(205, 116)
        Me.r500AbBis.Name = "r500AbBis"
        Me.r500AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r500AbBis.TabIndex = 478
        Me.r500AbBis.Tag = ""
        Me.r500AbBis.Text = "0"
        Me.r500AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r1000AbBis
        '
        Me.r1000AbBis.BackColor = System.Drawing.Color.White
        Me.r1000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r1000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r1000AbBis.Location = New System.Drawing.Point(232, 116)
        Me.r1000AbBis.Name = "r1000AbBis"
        Me.r1000AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r1000AbBis.TabIndex = 479
        Me.r1000AbBis.Tag = ""
        Me.r1000AbBis.Text = "0"
        Me.r1000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2000AbBis
        '
        Me.r2000AbBis.BackColor = System.Drawing.Color.White
        Me.r2000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r2000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r2000AbBis.Location = New System.Drawing.Point(260, 116)
        Me.r2000AbBis.Name = "r2000AbBis"
        Me.r2000AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r2000AbBis.TabIndex = 480
        Me.r2000AbBis.Tag = ""
        Me.r2000AbBis.Text = "0"
        Me.r2000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r4000AbBis
        '
        Me.r4000AbBis.BackColor = System.Drawing.Color.White
        Me.r4000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r4000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r4000AbBis.Location = New System.Drawing.Point(287, 116)
        Me.r4000AbBis.Name = "r4000AbBis"
        Me.r4000AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r4000AbBis.TabIndex = 481
        Me.r4000AbBis.Tag = ""
        Me.r4000AbBis.Text = "0"
        Me.r4000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r8000AbBis
        '
        Me.r8000AbBis.BackColor = System.Drawing.Color.White
        Me.r8000AbBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r8000AbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r8000AbBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r8000AbBis.Location = New System.Drawing.Point(314, 116)
        Me.r8000AbBis.Name = "r8000AbBis"
        Me.r8000AbBis.Size = New System.Drawing.Size(30, 18)
        Me.r8000AbBis.TabIndex = 482
        Me.r8000AbBis.Tag = ""
        Me.r8000AbBis.Text = "0"
        Me.r8000AbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLPAbBis
        '
        Me.rLPAbBis.BackColor = System.Drawing.Color.Transparent
        Me.rLPAbBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLPAbBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLPAbBis.ForeColor = System.Drawing.Color.DimGray
        Me.rLPAbBis.Location = New System.Drawing.Point(396, 116)
        Me.rLPAbBis.Name = "rLPAbBis"
        Me.rLPAbBis.Size = New System.Drawing.Size(37, 18)
        Me.rLPAbBis.TabIndex = 474
        Me.rLPAbBis.Text = "0"
        Me.rLPAbBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(99, 99)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 18)
        Me.Label10.TabIndex = 472
        Me.Label10.Tag = "12"
        Me.Label10.Text = "dB"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(151, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 18)
        Me.Label9.TabIndex = 465
        Me.Label9.Tag = "12"
        Me.Label9.Text = "125"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(205, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 18)
        Me.Label12.TabIndex = 466
        Me.Label12.Tag = "12"
        Me.Label12.Text = "500"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(178, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 18)
        Me.Label14.TabIndex = 464
        Me.Label14.Tag = "12"
        Me.Label14.Text = "250"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(314, 82)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 18)
        Me.Label15.TabIndex = 470
        Me.Label15.Tag = "12"
        Me.Label15.Text = "8k"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(287, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 18)
        Me.Label16.TabIndex = 469
        Me.Label16.Tag = "12"
        Me.Label16.Text = "4k"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(260, 82)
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
        Me.Label18.Location = New System.Drawing.Point(232, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 18)
        Me.Label18.TabIndex = 467
        Me.Label18.Tag = "12"
        Me.Label18.Text = "1k"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(124, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 18)
        Me.Label19.TabIndex = 463
        Me.Label19.Tag = "12"
        Me.Label19.Text = "63"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label20.Location = New System.Drawing.Point(99, 82)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 18)
        Me.Label20.TabIndex = 471
        Me.Label20.Tag = ""
        Me.Label20.Text = "Hz"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'r63StBis
        '
        Me.r63StBis.BackColor = System.Drawing.Color.White
        Me.r63StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63StBis.Location = New System.Drawing.Point(124, 99)
        Me.r63StBis.Name = "r63StBis"
        Me.r63StBis.Size = New System.Drawing.Size(30, 18)
        Me.r63StBis.TabIndex = 457
        Me.r63StBis.Tag = ""
        Me.r63StBis.Text = "0"
        Me.r63StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125StBis
        '
        Me.r125StBis.BackColor = System.Drawing.Color.White
        Me.r125StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125StBis.Location = New System.Drawing.Point(151, 99)
        Me.r125StBis.Name = "r125StBis"
        Me.r125StBis.Size = New System.Drawing.Size(30, 18)
        Me.r125StBis.TabIndex = 455
        Me.r125StBis.Tag = ""
        Me.r125StBis.Text = "0"
        Me.r125StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r250StBis
        '
        Me.r250StBis.BackColor = System.Drawing.Color.White
        Me.r250StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r250StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r250StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r250StBis.Location = New System.Drawing.Point(178, 99)
        Me.r250StBis.Name = "r250StBis"
        Me.r250StBis.Size = New System.Drawing.Size(30, 18)
        Me.r250StBis.TabIndex = 456
        Me.r250StBis.Tag = ""
        Me.r250StBis.Text = "0"
        Me.r250StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r500StBis
        '
        Me.r500StBis.BackColor = System.Drawing.Color.White
        Me.r500StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r500StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r500StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r500StBis.Location = New System.Drawing.Point(205, 99)
        Me.r500StBis.Name = "r500StBis"
        Me.r500StBis.Size = New System.Drawing.Size(30, 18)
        Me.r500StBis.TabIndex = 458
        Me.r500StBis.Tag = ""
        Me.r500StBis.Text = "0"
        Me.r500StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r1000StBis
        '
        Me.r1000StBis.BackColor = System.Drawing.Color.White
        Me.r1000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r1000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r1000StBis.Location = New System.Drawing.Point(232, 99)
        Me.r1000StBis.Name = "r1000StBis"
        Me.r1000StBis.Size = New System.Drawing.Size(30, 18)
        Me.r1000StBis.TabIndex = 459
        Me.r1000StBis.Tag = ""
        Me.r1000StBis.Text = "0"
        Me.r1000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2000StBis
        '
        Me.r2000StBis.BackColor = System.Drawing.Color.White
        Me.r2000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r2000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r2000StBis.Location = New System.Drawing.Point(260, 99)
        Me.r2000StBis.Name = "r2000StBis"
        Me.r2000StBis.Size = New System.Drawing.Size(30, 18)
        Me.r2000StBis.TabIndex = 460
        Me.r2000StBis.Tag = ""
        Me.r2000StBis.Text = "0"
        Me.r2000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r4000StBis
        '
        Me.r4000StBis.BackColor = System.Drawing.Color.White
        Me.r4000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r4000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r4000StBis.Location = New System.Drawing.Point(287, 99)
        Me.r4000StBis.Name = "r4000StBis"
        Me.r4000StBis.Size = New System.Drawing.Size(30, 18)
        Me.r4000StBis.TabIndex = 461
        Me.r4000StBis.Tag = ""
        Me.r4000StBis.Text = "0"
        Me.r4000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r8000StBis
        '
        Me.r8000StBis.BackColor = System.Drawing.Color.White
        Me.r8000StBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r8000StBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r8000StBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r8000StBis.Location = New System.Drawing.Point(314, 99)
        Me.r8000StBis.Name = "r8000StBis"
        Me.r8000StBis.Size = New System.Drawing.Size(30, 18)
        Me.r8000StBis.TabIndex = 462
        Me.r8000StBis.Tag = ""
        Me.r8000StBis.Text = "0"
        Me.r8000StBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLPStBis
        '
        Me.rLPStBis.BackColor = System.Drawing.Color.Transparent
        Me.rLPStBis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLPStBis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLPStBis.ForeColor = System.Drawing.Color.DimGray
        Me.rLPStBis.Location = New System.Drawing.Point(396, 99)
        Me.rLPStBis.Name = "rLPStBis"
        Me.rLPStBis.Size = New System.Drawing.Size(37, 18)
        Me.rLPStBis.TabIndex = 416
        Me.rLPStBis.Text = "0"
        Me.rLPStBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAPTbis
        '
        Me.rAPTbis.BackColor = System.Drawing.Color.Transparent
        Me.rAPTbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rAPTbis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAPTbis.ForeColor = System.Drawing.Color.DimGray
        Me.rAPTbis.Location = New System.Drawing.Point(119, 42)
        Me.rAPTbis.Name = "rAPTbis"
        Me.rAPTbis.Size = New System.Drawing.Size(51, 15)
        Me.rAPTbis.TabIndex = 415
        Me.rAPTbis.Text = "0"
        Me.rAPTbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
    End Sub

#End Region


End Class
