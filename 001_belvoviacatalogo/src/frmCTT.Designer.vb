Partial Class frmCTT
    Inherits controles.frmBaseA

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'lblBateria
        '
        Me.lblBateria.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBateria.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBateria.ForeColor = System.Drawing.Color.White
        Me.lblBateria.Location = New System.Drawing.Point(39, 98)
        Me.lblBateria.Name = "lblBateria"
        Me.lblBateria.Size = New System.Drawing.Size(203, 22)
        Me.lblBateria.TabIndex = 411
        Me.lblBateria.Tag = "12"
        Me.lblBateria.Text = "Bateria"
        Me.lblBateria.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbBocasTipo
        '
        Me.cmbBocasTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBocasTipo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBocasTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBocasTipo.Location = New System.Drawing.Point(141, 182)
        Me.cmbBocasTipo.MaxLength = 4
        Me.cmbBocasTipo.Name = "cmbBocasTipo"
        Me.cmbBocasTipo.Size = New System.Drawing.Size(101, 22)
        Me.cmbBocasTipo.TabIndex = 418
        '
        'cmbUso
        '
        Me.cmbUso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUso.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbUso.Location = New System.Drawing.Point(39, 119)
        Me.cmbUso.MaxLength = 4
        Me.cmbUso.Name = "cmbUso"
        Me.cmbUso.Size = New System.Drawing.Size(203, 22)
        Me.cmbUso.TabIndex = 359
        '
        'lblFamilia
        '
        Me.lblFamilia.AutoEllipsis = True
        Me.lblFamilia.BackColor = System.Drawing.Color.Transparent
        Me.lblFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFamilia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamilia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFamilia.Location = New System.Drawing.Point(29, 8)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(123, 22)
        Me.lblFamilia.TabIndex = 358
        Me.lblFamilia.Tag = "12"
        Me.lblFamilia.Text = "Tipo"
        Me.lblFamilia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBocasPos
        '
        Me.cmbBocasPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBocasPos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBocasPos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBocasPos.Location = New System.Drawing.Point(39, 182)
        Me.cmbBocasPos.MaxLength = 4
        Me.cmbBocasPos.Name = "cmbBocasPos"
        Me.cmbBocasPos.Size = New System.Drawing.Size(101, 22)
        Me.cmbBocasPos.TabIndex = 412
        '
        'cmbFamilia
        '
        Me.cmbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFamilia.Location = New System.Drawing.Point(152, 8)
        Me.cmbFamilia.MaxLength = 4
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(89, 22)
        Me.cmbFamilia.TabIndex = 357
        '
        'picCTT
        '
        Me.picCTT.BackColor = System.Drawing.Color.White
        Me.picCTT.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCTT.Location = New System.Drawing.Point(3, 8)
        Me.picCTT.Name = "picCTT"
        Me.picCTT.Size = New System.Drawing.Size(127, 334)
        Me.picCTT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picCTT.TabIndex = 375
        Me.picCTT.TabStop = False
        '
        'spnResultado
        '
        Me.spnResultado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnResultado.Controls.Add(Me.pnRes1)
        Me.spnResultado.Controls.Add(Me.pnRes2)
        Me.spnResultado.Location = New System.Drawing.Point(4, 22)
        Me.spnResultado.Name = "spnResultado"
        Me.spnResultado.Size = New System.Drawing.Size(980, 350)
        Me.spnResultado.TabIndex = 349
        Me.spnResultado.Tag = "Resultado"
        '
        'pnRes1
        '
        Me.pnRes1.BackColor = System.Drawing.Color.White
        Me.pnRes1.borde = True
        Me.pnRes1.colorBelvovia = True
        Me.pnRes1.Controls.Add(Me.txtSpfr)
        Me.pnRes1.Controls.Add(Me.lblVENTRADA)
        Me.pnRes1.Controls.Add(Me.txtVENTRADA)
        Me.pnRes1.Controls.Add(Me.lblSpfr)
        Me.pnRes1.Controls.Add(Me.Label57)
        Me.pnRes1.Controls.Add(Me.Label25)
        Me.pnRes1.Controls.Add(Me.lblRPM)
        Me.pnRes1.Controls.Add(Me.txtTPC)
        Me.pnRes1.Controls.Add(Me.Label21)
        Me.pnRes1.Controls.Add(Me.pnPrimarioPar)
        Me.pnRes1.Controls.Add(Me.lblHabitacion1)
        Me.pnRes1.Controls.Add(Me.txtConsumo)
        Me.pnRes1.Controls.Add(Me.txtHRr_C)
        Me.pnRes1.Controls.Add(Me.lblConsumo)
        Me.pnRes1.Controls.Add(Me.Label30)
        Me.pnRes1.Controls.Add(Me.lblHRr)
        Me.pnRes1.Controls.Add(Me.txtHRr_F)
        Me.pnRes1.Controls.Add(Me.Label22)
        Me.pnRes1.Controls.Add(Me.lblCalor03)
        Me.pnRes1.Controls.Add(Me.lblFrio03)
        Me.pnRes1.Controls.Add(Me.txtCWr_C)
        Me.pnRes1.Controls.Add(Me.txtTRr_C)
        Me.pnRes1.Controls.Add(Me.txtTEWr_C)
        Me.pnRes1.Controls.Add(Me.txtTSWr_C)
        Me.pnRes1.Controls.Add(Me.lblCWr)
        Me.pnRes1.Controls.Add(Me.lblTRr)
        Me.pnRes1.Controls.Add(Me.lblTEWR)
        Me.pnRes1.Controls.Add(Me.lblTSWr)
        Me.pnRes1.Controls.Add(Me.lblVRr)
        Me.pnRes1.Controls.Add(Me.txtCWr_F)
        Me.pnRes1.Controls.Add(Me.txtTRr_F)
        Me.pnRes1.Controls.Add(Me.txtTEWr_F)
        Me.pnRes1.Controls.Add(Me.txtTSWr_F)
        Me.pnRes1.Controls.Add(Me.txtVRr)
        Me.pnRes1.Controls.Add(Me.txtVRLSr)
        Me.pnRes1.Controls.Add(Me.Label16)
        Me.pnRes1.Controls.Add(Me.Label10)
        Me.pnRes1.Controls.Add(Me.Label19)
        Me.pnRes1.Controls.Add(Me.Label18)
        Me.pnRes1.Controls.Add(Me.Label15)
        Me.pnRes1.Controls.Add(Me.Label12)
        Me.pnRes1.donde = BELVOVIA.controles.orientacion.izquierda
        Me.pnRes1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnRes1.lin = 18
        Me.pnRes1.Location = New System.Drawing.Point(7, 4)
        Me.pnRes1.Name = "pnRes1"
        Me.pnRes1.Size = New System.Drawing.Size(479, 339)
        Me.pnRes1.TabIndex = 326
        Me.pnRes1.tamano = BELVOVIA.controles.tamano.pequeño
        Me.pnRes1.titulo = "Parametros Calculo"
        '
        'txtSpfr
        '
        Me.txtSpfr.BackColor = System.Drawing.Color.Transparent
        Me.txtSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpfr.ForeColor = System.Drawing.Color.DimGray
        Me.txtSpfr.Location = New System.Drawing.Point(318, 76)
        Me.txtSpfr.Name = "txtSpfr"
        Me.txtSpfr.Size = New System.Drawing.Size(70, 15)
        Me.txtSpfr.TabIndex = 466
        Me.txtSpfr.Text = "0"
        Me.txtSpfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVENTRADA
        '
        Me.lblVENTRADA.BackColor = System.Drawing.Color.Transparent
        Me.lblVENTRADA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVENTRADA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVENTRADA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVENTRADA.Location = New System.Drawing.Point(85, 39)
        Me.lblVENTRADA.Name = "lblVENTRADA"
        Me.lblVENTRADA.Size = New System.Drawing.Size(172, 15)
        Me.lblVENTRADA.TabIndex = 384
        Me.lblVENTRADA.Tag = "12"
        Me.lblVENTRADA.Text = "Señal del ventilador"
        Me.lblVENTRADA.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'txtVENTRADA
        '
        Me.txtVENTRADA.BackColor = System.Drawing.Color.Transparent
        Me.txtVENTRADA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVENTRADA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVENTRADA.ForeColor = System.Drawing.Color.DimGray
        Me.txtVENTRADA.Location = New System.Drawing.Point(332, 39)
        Me.txtVENTRADA.Name = "txtVENTRADA"
        Me.txtVENTRADA.Size = New System.Drawing.Size(56, 15)
        Me.txtVENTRADA.TabIndex = 386
        Me.txtVENTRADA.Text = "0"
        Me.txtVENTRADA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpfr
        '
        Me.lblSpfr.BackColor = System.Drawing.Color.Transparent
        Me.lblSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpfr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSpfr.Location = New System.Drawing.Point(85, 76)
        Me.lblSpfr.Name = "lblSpfr"
        Me.lblSpfr.Size = New System.Drawing.Size(172, 15)
        Me.lblSpfr.TabIndex = 464
        Me.lblSpfr.Tag = "12"
        Me.lblSpfr.Text = "Specific Fan Power "
        Me.lblSpfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label57.Location = New System.Drawing.Point(396, 76)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(80, 15)
        Me.Label57.TabIndex = 465
        Me.Label57.Tag = "12"
        Me.Label57.Text = "kW/[m³/s]"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label25.Location = New System.Drawing.Point(396, 39)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 15)
        Me.Label25.TabIndex = 385
        Me.Label25.Tag = "12"
        Me.Label25.Text = "V"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRPM
        '
        Me.lblRPM.BackColor = System.Drawing.Color.Transparent
        Me.lblRPM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRPM.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRPM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRPM.Location = New System.Drawing.Point(85, 20)
        Me.lblRPM.Name = "lblRPM"
        Me.lblRPM.Size = New System.Drawing.Size(172, 15)
        Me.lblRPM.TabIndex = 381
        Me.lblRPM.Tag = "12"
        Me.lblRPM.Text = "RPM del ventilador"
        Me.lblRPM.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'txtTPC
        '
        Me.txtTPC.BackColor = System.Drawing.Color.Transparent
        Me.txtTPC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTPC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPC.ForeColor = System.Drawing.Color.DimGray
        Me.txtTPC.Location = New System.Drawing.Point(332, 20)
        Me.txtTPC.Name = "txtTPC"
        Me.txtTPC.Size = New System.Drawing.Size(56, 15)
        Me.txtTPC.TabIndex = 383
        Me.txtTPC.Text = "0"
        Me.txtTPC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label21.Location = New System.Drawing.Point(396, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 15)
        Me.Label21.TabIndex = 382
        Me.Label21.Tag = "12"
        Me.Label21.Text = "%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnPrimarioPar
        '
        Me.pnPrimarioPar.BackColor = System.Drawing.Color.Transparent
        Me.pnPrimarioPar.Controls.Add(Me.lblPrimario1)
        Me.pnPrimarioPar.Controls.Add(Me.lblC)
        Me.pnPrimarioPar.Controls.Add(Me.lblVPRr)
        Me.pnPrimarioPar.Controls.Add(Me.lblf)
        Me.pnPrimarioPar.Controls.Add(Me.Label17)
        Me.pnPrimarioPar.Controls.Add(Me.txtTPRr_F)
        Me.pnPrimarioPar.Controls.Add(Me.lblTPRr)
        Me.pnPrimarioPar.Controls.Add(Me.txtTPRr_C)
        Me.pnPrimarioPar.Controls.Add(Me.txtHRPr_C)
        Me.pnPrimarioPar.Controls.Add(Me.Label14)
        Me.pnPrimarioPar.Controls.Add(Me.lblHRPr)
        Me.pnPrimarioPar.Controls.Add(Me.Label13)
        Me.pnPrimarioPar.Controls.Add(Me.txtHRPr_F)
        Me.pnPrimarioPar.Controls.Add(Me.txtVPRLSr)
        Me.pnPrimarioPar.Controls.Add(Me.Label42)
        Me.pnPrimarioPar.Controls.Add(Me.txtVPRr)
        Me.pnPrimarioPar.ForeColor = System.Drawing.Color.White
        Me.pnPrimarioPar.Location = New System.Drawing.Point(40, 228)
        Me.pnPrimarioPar.Name = "pnPrimarioPar"
        Me.pnPrimarioPar.Size = New System.Drawing.Size(436, 83)
        Me.pnPrimarioPar.TabIndex = 380
        '
        'lblPrimario1
        '
        Me.lblPrimario1.AutoSize = True
        Me.lblPrimario1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPrimario1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPrimario1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrimario1.ForeColor = System.Drawing.Color.White
        Me.lblPrimario1.Location = New System.Drawing.Point(2, 1)
        Me.lblPrimario1.Name = "lblPrimario1"
        Me.lblPrimario1.Size = New System.Drawing.Size(85, 14)
        Me.lblPrimario1.TabIndex = 376
        Me.lblPrimario1.Tag = "12"
        Me.lblPrimario1.Text = "Aire Primario"
        Me.lblPrimario1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC
        '
        Me.lblC.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC.ForeColor = System.Drawing.Color.White
        Me.lblC.Location = New System.Drawing.Point(311, 35)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(102, 5)
        Me.lblC.TabIndex = 379
        Me.lblC.Tag = "12"
        Me.lblC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVPRr
        '
        Me.lblVPRr.BackColor = System.Drawing.Color.Transparent
        Me.lblVPRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVPRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVPRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVPRr.Location = New System.Drawing.Point(3, 18)
        Me.lblVPRr.Name = "lblVPRr"
        Me.lblVPRr.Size = New System.Drawing.Size(212, 13)
        Me.lblVPRr.TabIndex = 327
        Me.lblVPRr.Tag = "12"
        Me.lblVPRr.Text = "Vpr"
        Me.lblVPRr.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblf
        '
        Me.lblf.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblf.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblf.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblf.ForeColor = System.Drawing.Color.White
        Me.lblf.Location = New System.Drawing.Point(207, 35)
        Me.lblf.Name = "lblf"
        Me.lblf.Size = New System.Drawing.Size(104, 5)
        Me.lblf.TabIndex = 378
        Me.lblf.Tag = "12"
        Me.lblf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label17.Location = New System.Drawing.Point(387, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 15)
        Me.Label17.TabIndex = 364
        Me.Label17.Tag = "12"
        Me.Label17.Text = "ºC"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTPRr_F
        '
        Me.txtTPRr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTPRr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTPRr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPRr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTPRr_F.Location = New System.Drawing.Point(232, 40)
        Me.txtTPRr_F.Name = "txtTPRr_F"
        Me.txtTPRr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTPRr_F.TabIndex = 365
        Me.txtTPRr_F.Text = "0"
        Me.txtTPRr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTPRr
        '
        Me.lblTPRr.BackColor = System.Drawing.Color.Transparent
        Me.lblTPRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTPRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTPRr.Location = New System.Drawing.Point(3, 40)
        Me.lblTPRr.Name = "lblTPRr"
        Me.lblTPRr.Size = New System.Drawing.Size(212, 15)
        Me.lblTPRr.TabIndex = 363
        Me.lblTPRr.Tag = "12"
        Me.lblTPRr.Text = "Temp aire primario"
        Me.lblTPRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTPRr_C
        '
        Me.txtTPRr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTPRr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTPRr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPRr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTPRr_C.Location = New System.Drawing.Point(315, 40)
        Me.txtTPRr_C.Name = "txtTPRr_C"
        Me.txtTPRr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTPRr_C.TabIndex = 366
        Me.txtTPRr_C.Text = "0"
        Me.txtTPRr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRPr_C
        '
        Me.txtHRPr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRPr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRPr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRPr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRPr_C.Location = New System.Drawing.Point(315, 59)
        Me.txtHRPr_C.Name = "txtHRPr_C"
        Me.txtHRPr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtHRPr_C.TabIndex = 374
        Me.txtHRPr_C.Text = "0"
        Me.txtHRPr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtHRPr_C.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label14.Location = New System.Drawing.Point(380, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 15)
        Me.Label14.TabIndex = 367
        Me.Label14.Tag = "12"
        Me.Label14.Text = "m³/h"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHRPr
        '
        Me.lblHRPr.BackColor = System.Drawing.Color.Transparent
        Me.lblHRPr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRPr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRPr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRPr.Location = New System.Drawing.Point(3, 59)
        Me.lblHRPr.Name = "lblHRPr"
        Me.lblHRPr.Size = New System.Drawing.Size(212, 15)
        Me.lblHRPr.TabIndex = 371
        Me.lblHRPr.Tag = "12"
        Me.lblHRPr.Text = "Humedad relativa"
        Me.lblHRPr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHRPr.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label13.Location = New System.Drawing.Point(286, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 15)
        Me.Label13.TabIndex = 368
        Me.Label13.Tag = "12"
        Me.Label13.Text = "l/s"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHRPr_F
        '
        Me.txtHRPr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRPr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRPr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRPr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRPr_F.Location = New System.Drawing.Point(232, 59)
        Me.txtHRPr_F.Name = "txtHRPr_F"
        Me.txtHRPr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtHRPr_F.TabIndex = 373
        Me.txtHRPr_F.Text = "0"
        Me.txtHRPr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtHRPr_F.Visible = False
        '
        'txtVPRLSr
        '
        Me.txtVPRLSr.BackColor = System.Drawing.Color.Transparent
        Me.txtVPRLSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVPRLSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVPRLSr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVPRLSr.Location = New System.Drawing.Point(230, 16)
        Me.txtVPRLSr.Name = "txtVPRLSr"
        Me.txtVPRLSr.Size = New System.Drawing.Size(56, 15)
        Me.txtVPRLSr.TabIndex = 369
        Me.txtVPRLSr.Text = "0"
        Me.txtVPRLSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label42.Location = New System.Drawing.Point(387, 59)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 15)
        Me.Label42.TabIndex = 372
        Me.Label42.Tag = "12"
        Me.Label42.Text = "%"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label42.Visible = False
        '
        'txtVPRr
        '
        Me.txtVPRr.BackColor = System.Drawing.Color.Transparent
        Me.txtVPRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVPRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVPRr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVPRr.Location = New System.Drawing.Point(323, 16)
        Me.txtVPRr.Name = "txtVPRr"
        Me.txtVPRr.Size = New System.Drawing.Size(58, 15)
        Me.txtVPRr.TabIndex = 370
        Me.txtVPRr.Text = "0"
        Me.txtVPRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHabitacion1
        '
        Me.lblHabitacion1.AutoSize = True
        Me.lblHabitacion1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHabitacion1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHabitacion1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHabitacion1.ForeColor = System.Drawing.Color.White
        Me.lblHabitacion1.Location = New System.Drawing.Point(42, 7)
        Me.lblHabitacion1.Name = "lblHabitacion1"
        Me.lblHabitacion1.Size = New System.Drawing.Size(29, 14)
        Me.lblHabitacion1.TabIndex = 375
        Me.lblHabitacion1.Tag = "12"
        Me.lblHabitacion1.Text = "CTT"
        Me.lblHabitacion1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConsumo
        '
        Me.txtConsumo.BackColor = System.Drawing.Color.Transparent
        Me.txtConsumo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtConsumo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsumo.ForeColor = System.Drawing.Color.DimGray
        Me.txtConsumo.Location = New System.Drawing.Point(318, 57)
        Me.txtConsumo.Name = "txtConsumo"
        Me.txtConsumo.Size = New System.Drawing.Size(70, 15)
        Me.txtConsumo.TabIndex = 468
        Me.txtConsumo.Text = "0"
        Me.txtConsumo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRr_C
        '
        Me.txtHRr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRr_C.Location = New System.Drawing.Point(354, 209)
        Me.txtHRr_C.Name = "txtHRr_C"
        Me.txtHRr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtHRr_C.TabIndex = 362
        Me.txtHRr_C.Text = "0"
        Me.txtHRr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConsumo
        '
        Me.lblConsumo.BackColor = System.Drawing.Color.Transparent
        Me.lblConsumo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConsumo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsumo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblConsumo.Location = New System.Drawing.Point(85, 57)
        Me.lblConsumo.Name = "lblConsumo"
        Me.lblConsumo.Size = New System.Drawing.Size(172, 15)
        Me.lblConsumo.TabIndex = 466
        Me.lblConsumo.Tag = "12"
        Me.lblConsumo.Text = "Consumo del ventilador"
        Me.lblConsumo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label30.Location = New System.Drawing.Point(396, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 16)
        Me.Label30.TabIndex = 467
        Me.Label30.Tag = "12"
        Me.Label30.Text = "W"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHRr
        '
        Me.lblHRr.BackColor = System.Drawing.Color.Transparent
        Me.lblHRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRr.Location = New System.Drawing.Point(45, 209)
        Me.lblHRr.Name = "lblHRr"
        Me.lblHRr.Size = New System.Drawing.Size(212, 15)
        Me.lblHRr.TabIndex = 359
        Me.lblHRr.Tag = "12"
        Me.lblHRr.Text = "Humedad relativa"
        Me.lblHRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRr_F
        '
        Me.txtHRr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRr_F.Location = New System.Drawing.Point(271, 209)
        Me.txtHRr_F.Name = "txtHRr_F"
        Me.txtHRr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtHRr_F.TabIndex = 361
        Me.txtHRr_F.Text = "0"
        Me.txtHRr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label22.Location = New System.Drawing.Point(428, 209)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 15)
        Me.Label22.TabIndex = 360
        Me.Label22.Tag = "12"
        Me.Label22.Text = "%"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalor03
        '
        Me.lblCalor03.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor03.ForeColor = System.Drawing.Color.White
        Me.lblCalor03.Location = New System.Drawing.Point(350, 116)
        Me.lblCalor03.Name = "lblCalor03"
        Me.lblCalor03.Size = New System.Drawing.Size(104, 18)
        Me.lblCalor03.TabIndex = 358
        Me.lblCalor03.Tag = "12"
        Me.lblCalor03.Text = "Calor"
        Me.lblCalor03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio03
        '
        Me.lblFrio03.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio03.ForeColor = System.Drawing.Color.White
        Me.lblFrio03.Location = New System.Drawing.Point(246, 116)
        Me.lblFrio03.Name = "lblFrio03"
        Me.lblFrio03.Size = New System.Drawing.Size(104, 18)
        Me.lblFrio03.TabIndex = 357
        Me.lblFrio03.Tag = "12"
        Me.lblFrio03.Text = "Frio"
        Me.lblFrio03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCWr_C
        '
        Me.txtCWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtCWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtCWr_C.Location = New System.Drawing.Point(354, 172)
        Me.txtCWr_C.Name = "txtCWr_C"
        Me.txtCWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtCWr_C.TabIndex = 356
        Me.txtCWr_C.Text = "0"
        Me.txtCWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTRr_C
        '
        Me.txtTRr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTRr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTRr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTRr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTRr_C.Location = New System.Drawing.Point(354, 190)
        Me.txtTRr_C.Name = "txtTRr_C"
        Me.txtTRr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTRr_C.TabIndex = 355
        Me.txtTRr_C.Text = "0"
        Me.txtTRr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEWr_C
        '
        Me.txtTEWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTEWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTEWr_C.Location = New System.Drawing.Point(354, 135)
        Me.txtTEWr_C.Name = "txtTEWr_C"
        Me.txtTEWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTEWr_C.TabIndex = 354
        Me.txtTEWr_C.Text = "0"
        Me.txtTEWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSWr_C
        '
        Me.txtTSWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTSWr_C.Location = New System.Drawing.Point(354, 154)
        Me.txtTSWr_C.Name = "txtTSWr_C"
        Me.txtTSWr_C.Size = New System.Drawing.Size(70, 15)
        Me.txtTSWr_C.TabIndex = 353
        Me.txtTSWr_C.Text = "0"
        Me.txtTSWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCWr
        '
        Me.lblCWr.BackColor = System.Drawing.Color.Transparent
        Me.lblCWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCWr.Location = New System.Drawing.Point(45, 172)
        Me.lblCWr.Name = "lblCWr"
        Me.lblCWr.Size = New System.Drawing.Size(212, 15)
        Me.lblCWr.TabIndex = 330
        Me.lblCWr.Tag = "12"
        Me.lblCWr.Text = "Caudal Liquido"
        Me.lblCWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTRr
        '
        Me.lblTRr.BackColor = System.Drawing.Color.Transparent
        Me.lblTRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTRr.Location = New System.Drawing.Point(45, 190)
        Me.lblTRr.Name = "lblTRr"
        Me.lblTRr.Size = New System.Drawing.Size(212, 15)
        Me.lblTRr.TabIndex = 329
        Me.lblTRr.Tag = "12"
        Me.lblTRr.Text = "Temp aire habitacion"
        Me.lblTRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEWR
        '
        Me.lblTEWR.BackColor = System.Drawing.Color.Transparent
        Me.lblTEWR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTEWR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTEWR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTEWR.Location = New System.Drawing.Point(45, 135)
        Me.lblTEWR.Name = "lblTEWR"
        Me.lblTEWR.Size = New System.Drawing.Size(212, 15)
        Me.lblTEWR.TabIndex = 328
        Me.lblTEWR.Tag = "12"
        Me.lblTEWR.Text = "Entrada Liquido"
        Me.lblTEWR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSWr
        '
        Me.lblTSWr.BackColor = System.Drawing.Color.Transparent
        Me.lblTSWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSWr.Location = New System.Drawing.Point(45, 154)
        Me.lblTSWr.Name = "lblTSWr"
        Me.lblTSWr.Size = New System.Drawing.Size(212, 15)
        Me.lblTSWr.TabIndex = 325
        Me.lblTSWr.Tag = "12"
        Me.lblTSWr.Text = "Salida Liquido"
        Me.lblTSWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVRr
        '
        Me.lblVRr.BackColor = System.Drawing.Color.Transparent
        Me.lblVRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVRr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVRr.Location = New System.Drawing.Point(85, 98)
        Me.lblVRr.Name = "lblVRr"
        Me.lblVRr.Size = New System.Drawing.Size(172, 15)
        Me.lblVRr.TabIndex = 324
        Me.lblVRr.Tag = "12"
        Me.lblVRr.Text = "Volumen a impulsar"
        Me.lblVRr.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'txtCWr_F
        '
        Me.txtCWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtCWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtCWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtCWr_F.Location = New System.Drawing.Point(271, 172)
        Me.txtCWr_F.Name = "txtCWr_F"
        Me.txtCWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtCWr_F.TabIndex = 349
        Me.txtCWr_F.Text = "0"
        Me.txtCWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTRr_F
        '
        Me.txtTRr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTRr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTRr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTRr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTRr_F.Location = New System.Drawing.Point(271, 190)
        Me.txtTRr_F.Name = "txtTRr_F"
        Me.txtTRr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTRr_F.TabIndex = 348
        Me.txtTRr_F.Text = "0"
        Me.txtTRr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTEWr_F
        '
        Me.txtTEWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTEWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTEWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTEWr_F.Location = New System.Drawing.Point(271, 135)
        Me.txtTEWr_F.Name = "txtTEWr_F"
        Me.txtTEWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTEWr_F.TabIndex = 345
        Me.txtTEWr_F.Text = "0"
        Me.txtTEWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSWr_F
        '
        Me.txtTSWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTSWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTSWr_F.Location = New System.Drawing.Point(271, 154)
        Me.txtTSWr_F.Name = "txtTSWr_F"
        Me.txtTSWr_F.Size = New System.Drawing.Size(70, 15)
        Me.txtTSWr_F.TabIndex = 344
        Me.txtTSWr_F.Text = "0"
        Me.txtTSWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVRr
        '
        Me.txtVRr.BackColor = System.Drawing.Color.Transparent
        Me.txtVRr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVRr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVRr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVRr.Location = New System.Drawing.Point(362, 98)
        Me.txtVRr.Name = "txtVRr"
        Me.txtVRr.Size = New System.Drawing.Size(58, 15)
        Me.txtVRr.TabIndex = 343
        Me.txtVRr.Text = "0"
        Me.txtVRr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVRLSr
        '
        Me.txtVRLSr.BackColor = System.Drawing.Color.Transparent
        Me.txtVRLSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtVRLSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVRLSr.ForeColor = System.Drawing.Color.DimGray
        Me.txtVRLSr.Location = New System.Drawing.Point(269, 98)
        Me.txtVRLSr.Name = "txtVRLSr"
        Me.txtVRLSr.Size = New System.Drawing.Size(56, 15)
        Me.txtVRLSr.TabIndex = 342
        Me.txtVRLSr.Text = "0"
        Me.txtVRLSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label16.Location = New System.Drawing.Point(428, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 15)
        Me.Label16.TabIndex = 340
        Me.Label16.Tag = "12"
        Me.Label16.Text = "ºC"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label10.Location = New System.Drawing.Point(428, 154)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 15)
        Me.Label10.TabIndex = 339
        Me.Label10.Tag = "12"
        Me.Label10.Text = "ºC"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label19.Location = New System.Drawing.Point(325, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 15)
        Me.Label19.TabIndex = 338
        Me.Label19.Tag = "12"
        Me.Label19.Text = "l/s"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label18.Location = New System.Drawing.Point(428, 135)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(33, 15)
        Me.Label18.TabIndex = 337
        Me.Label18.Tag = "12"
        Me.Label18.Text = "ºC"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label15.Location = New System.Drawing.Point(428, 172)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 15)
        Me.Label15.TabIndex = 334
        Me.Label15.Tag = "12"
        Me.Label15.Text = "l/h"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label12.Location = New System.Drawing.Point(419, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 15)
        Me.Label12.TabIndex = 331
        Me.Label12.Tag = "12"
        Me.Label12.Text = "m³/h"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnRes2
        '
        Me.pnRes2.BackColor = System.Drawing.Color.White
        Me.pnRes2.borde = True
        Me.pnRes2.colorBelvovia = True
        Me.pnRes2.Controls.Add(Me.Label27)
        Me.pnRes2.Controls.Add(Me.txtQTT_C)
        Me.pnRes2.Controls.Add(Me.txtQTT_F)
        Me.pnRes2.Controls.Add(Me.lblQTT)
        Me.pnRes2.Controls.Add(Me.pnRuido)
        Me.pnRes2.Controls.Add(Me.pnPrimarioRes)
        Me.pnRes2.Controls.Add(Me.txtLWAr)
        Me.pnRes2.Controls.Add(Me.lblLWAr)
        Me.pnRes2.Controls.Add(Me.Label9)
        Me.pnRes2.Controls.Add(Me.lblCalor02)
        Me.pnRes2.Controls.Add(Me.lblFrio02)
        Me.pnRes2.Controls.Add(Me.txtTSAr_C)
        Me.pnRes2.Controls.Add(Me.txtHRSr_C)
        Me.pnRes2.Controls.Add(Me.txtAPWr_C)
        Me.pnRes2.Controls.Add(Me.txtQT_C)
        Me.pnRes2.Controls.Add(Me.lblTSAr)
        Me.pnRes2.Controls.Add(Me.lblAPWr)
        Me.pnRes2.Controls.Add(Me.lblQS)
        Me.pnRes2.Controls.Add(Me.lblHRSr)
        Me.pnRes2.Controls.Add(Me.lblQT)
        Me.pnRes2.Controls.Add(Me.txtTSAr_F)
        Me.pnRes2.Controls.Add(Me.txtHRSr_F)
        Me.pnRes2.Controls.Add(Me.txtAPWr_F)
        Me.pnRes2.Controls.Add(Me.txtQT_F)
        Me.pnRes2.Controls.Add(Me.txtQS_F)
        Me.pnRes2.Controls.Add(Me.Label34)
        Me.pnRes2.Controls.Add(Me.Label35)
        Me.pnRes2.Controls.Add(Me.Label36)
        Me.pnRes2.Controls.Add(Me.Label38)
        Me.pnRes2.Controls.Add(Me.Label39)
        Me.pnRes2.donde = BELVOVIA.controles.orientacion.izquierda
        Me.pnRes2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnRes2.lin = 16
        Me.pnRes2.Location = New System.Drawing.Point(496, 3)
        Me.pnRes2.Name = "pnRes2"
        Me.pnRes2.Size = New System.Drawing.Size(479, 339)
        Me.pnRes2.TabIndex = 327
        Me.pnRes2.tamano = BELVOVIA.controles.tamano.pequeño
        Me.pnRes2.titulo = "Datos Tecnicos"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label27.Location = New System.Drawing.Point(410, 283)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 15)
        Me.Label27.TabIndex = 614
        Me.Label27.Tag = "12"
        Me.Label27.Text = "kW"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQTT_C
        '
        Me.txtQTT_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQTT_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTT_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTT_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQTT_C.Location = New System.Drawing.Point(329, 283)
        Me.txtQTT_C.Name = "txtQTT_C"
        Me.txtQTT_C.Size = New System.Drawing.Size(73, 15)
        Me.txtQTT_C.TabIndex = 616
        Me.txtQTT_C.Text = "0"
        Me.txtQTT_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQTT_F
        '
        Me.txtQTT_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQTT_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTT_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTT_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQTT_F.Location = New System.Drawing.Point(246, 283)
        Me.txtQTT_F.Name = "txtQTT_F"
        Me.txtQTT_F.Size = New System.Drawing.Size(73, 15)
        Me.txtQTT_F.TabIndex = 615
        Me.txtQTT_F.Text = "0"
        Me.txtQTT_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQTT
        '
        Me.lblQTT.BackColor = System.Drawing.Color.Transparent
        Me.lblQTT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQTT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQTT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQTT.Location = New System.Drawing.Point(38, 283)
        Me.lblQTT.Name = "lblQTT"
        Me.lblQTT.Size = New System.Drawing.Size(190, 15)
        Me.lblQTT.TabIndex = 613
        Me.lblQTT.Tag = "12"
        Me.lblQTT.Text = "Potencia Total (Qt)"
        Me.lblQTT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnRuido
        '
        Me.pnRuido.BackColor = System.Drawing.Color.Transparent
        Me.pnRuido.borde = False
        Me.pnRuido.colorBelvovia = True
        Me.pnRuido.Controls.Add(Me.Label41)
        Me.pnRuido.Controls.Add(Me.txt8000st)
        Me.pnRuido.Controls.Add(Me.txt4000st)
        Me.pnRuido.Controls.Add(Me.txt2000st)
        Me.pnRuido.Controls.Add(Me.txt1000st)
        Me.pnRuido.Controls.Add(Me.txt500st)
        Me.pnRuido.Controls.Add(Me.txt250st)
        Me.pnRuido.Controls.Add(Me.txt125st)
    End Sub

End Class
