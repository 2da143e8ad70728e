Partial Class frmCTT
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCTT))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnRuido.Controls.Add(Me.txt63st)
        Me.pnRuido.Controls.Add(Me.Label40)
        Me.pnRuido.Controls.Add(Me.Label43)
        Me.pnRuido.Controls.Add(Me.Label44)
        Me.pnRuido.Controls.Add(Me.Label45)
        Me.pnRuido.Controls.Add(Me.Label46)
        Me.pnRuido.Controls.Add(Me.Label47)
        Me.pnRuido.Controls.Add(Me.Label48)
        Me.pnRuido.Controls.Add(Me.Label49)
        Me.pnRuido.Controls.Add(Me.Label50)
        Me.pnRuido.donde = belvovia.controles.orientacion.Horizontal
        Me.pnRuido.Location = New System.Drawing.Point(135, 50)
        Me.pnRuido.Name = "pnRuido"
        Me.hpForm.SetShowHelp(Me.pnRuido, True)
        Me.pnRuido.Size = New System.Drawing.Size(317, 53)
        Me.pnRuido.TabIndex = 608
        Me.pnRuido.tamano = belvovia.controles.tamano.pequeño
        Me.pnRuido.titulo = ""
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label41.Location = New System.Drawing.Point(6, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(25, 15)
        Me.Label41.TabIndex = 575
        Me.Label41.Tag = "12"
        Me.Label41.Text = "dB"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt8000st
        '
        Me.txt8000st.BackColor = System.Drawing.Color.White
        Me.txt8000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt8000st.Location = New System.Drawing.Point(259, 22)
        Me.txt8000st.Name = "txt8000st"
        Me.txt8000st.Size = New System.Drawing.Size(33, 20)
        Me.txt8000st.TabIndex = 564
        Me.txt8000st.Tag = ""
        Me.txt8000st.Text = "0"
        Me.txt8000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt4000st
        '
        Me.txt4000st.BackColor = System.Drawing.Color.White
        Me.txt4000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt4000st.Location = New System.Drawing.Point(227, 22)
        Me.txt4000st.Name = "txt4000st"
        Me.txt4000st.Size = New System.Drawing.Size(33, 20)
        Me.txt4000st.TabIndex = 563
        Me.txt4000st.Tag = ""
        Me.txt4000st.Text = "0"
        Me.txt4000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000st
        '
        Me.txt2000st.BackColor = System.Drawing.Color.White
        Me.txt2000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt2000st.Location = New System.Drawing.Point(195, 22)
        Me.txt2000st.Name = "txt2000st"
        Me.txt2000st.Size = New System.Drawing.Size(33, 20)
        Me.txt2000st.TabIndex = 562
        Me.txt2000st.Tag = ""
        Me.txt2000st.Text = "0"
        Me.txt2000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt1000st
        '
        Me.txt1000st.BackColor = System.Drawing.Color.White
        Me.txt1000st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000st.ForeColor = System.Drawing.Color.DimGray
        Me.txt1000st.Location = New System.Drawing.Point(163, 22)
        Me.txt1000st.Name = "txt1000st"
        Me.txt1000st.Size = New System.Drawing.Size(33, 20)
        Me.txt1000st.TabIndex = 561
        Me.txt1000st.Tag = ""
        Me.txt1000st.Text = "0"
        Me.txt1000st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt500st
        '
        Me.txt500st.BackColor = System.Drawing.Color.White
        Me.txt500st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500st.ForeColor = System.Drawing.Color.DimGray
        Me.txt500st.Location = New System.Drawing.Point(131, 22)
        Me.txt500st.Name = "txt500st"
        Me.txt500st.Size = New System.Drawing.Size(33, 20)
        Me.txt500st.TabIndex = 560
        Me.txt500st.Tag = ""
        Me.txt500st.Text = "0"
        Me.txt500st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt250st
        '
        Me.txt250st.BackColor = System.Drawing.Color.White
        Me.txt250st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250st.ForeColor = System.Drawing.Color.DimGray
        Me.txt250st.Location = New System.Drawing.Point(99, 22)
        Me.txt250st.Name = "txt250st"
        Me.txt250st.Size = New System.Drawing.Size(33, 20)
        Me.txt250st.TabIndex = 558
        Me.txt250st.Tag = ""
        Me.txt250st.Text = "0"
        Me.txt250st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt125st
        '
        Me.txt125st.BackColor = System.Drawing.Color.White
        Me.txt125st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125st.ForeColor = System.Drawing.Color.DimGray
        Me.txt125st.Location = New System.Drawing.Point(67, 22)
        Me.txt125st.Name = "txt125st"
        Me.txt125st.Size = New System.Drawing.Size(33, 20)
        Me.txt125st.TabIndex = 557
        Me.txt125st.Tag = ""
        Me.txt125st.Text = "0"
        Me.txt125st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt63st
        '
        Me.txt63st.BackColor = System.Drawing.Color.White
        Me.txt63st.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63st.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63st.ForeColor = System.Drawing.Color.DimGray
        Me.txt63st.Location = New System.Drawing.Point(35, 22)
        Me.txt63st.Name = "txt63st"
        Me.txt63st.Size = New System.Drawing.Size(33, 20)
        Me.txt63st.TabIndex = 559
        Me.txt63st.Tag = ""
        Me.txt63st.Text = "0"
        Me.txt63st.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label40.Location = New System.Drawing.Point(6, 5)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(25, 14)
        Me.Label40.TabIndex = 573
        Me.Label40.Tag = ""
        Me.Label40.Text = "Hz"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(35, 3)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(33, 20)
        Me.Label43.TabIndex = 565
        Me.Label43.Tag = "12"
        Me.Label43.Text = "63"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label44.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(163, 3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(33, 20)
        Me.Label44.TabIndex = 569
        Me.Label44.Tag = "12"
        Me.Label44.Text = "1k"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(195, 3)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(33, 20)
        Me.Label45.TabIndex = 570
        Me.Label45.Tag = "12"
        Me.Label45.Text = "2k"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(227, 3)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(33, 20)
        Me.Label46.TabIndex = 571
        Me.Label46.Tag = "12"
        Me.Label46.Text = "4k"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(259, 3)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(33, 20)
        Me.Label47.TabIndex = 572
        Me.Label47.Tag = "12"
        Me.Label47.Text = "8k"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(99, 3)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(33, 20)
        Me.Label48.TabIndex = 566
        Me.Label48.Tag = "12"
        Me.Label48.Text = "250"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(131, 3)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(33, 20)
        Me.Label49.TabIndex = 568
        Me.Label49.Tag = "12"
        Me.Label49.Text = "500"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(67, 3)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(33, 20)
        Me.Label50.TabIndex = 567
        Me.Label50.Tag = "12"
        Me.Label50.Text = "125"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnPrimarioRes
        '
        Me.pnPrimarioRes.BackColor = System.Drawing.Color.Transparent
        Me.pnPrimarioRes.Controls.Add(Me.Label26)
        Me.pnPrimarioRes.Controls.Add(Me.txtQTP_C)
        Me.pnPrimarioRes.Controls.Add(Me.txtQTP_F)
        Me.pnPrimarioRes.Controls.Add(Me.lblQTP)
        Me.pnPrimarioRes.ForeColor = System.Drawing.Color.White
        Me.pnPrimarioRes.Location = New System.Drawing.Point(40, 262)
        Me.pnPrimarioRes.Name = "pnPrimarioRes"
        Me.pnPrimarioRes.Size = New System.Drawing.Size(435, 17)
        Me.pnPrimarioRes.TabIndex = 465
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label26.Location = New System.Drawing.Point(370, 1)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 15)
        Me.Label26.TabIndex = 458
        Me.Label26.Tag = "12"
        Me.Label26.Text = "kW"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQTP_C
        '
        Me.txtQTP_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQTP_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTP_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTP_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQTP_C.Location = New System.Drawing.Point(290, 1)
        Me.txtQTP_C.Name = "txtQTP_C"
        Me.txtQTP_C.Size = New System.Drawing.Size(73, 15)
        Me.txtQTP_C.TabIndex = 462
        Me.txtQTP_C.Text = "0"
        Me.txtQTP_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQTP_F
        '
        Me.txtQTP_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQTP_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQTP_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTP_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQTP_F.Location = New System.Drawing.Point(206, 1)
        Me.txtQTP_F.Name = "txtQTP_F"
        Me.txtQTP_F.Size = New System.Drawing.Size(73, 15)
        Me.txtQTP_F.TabIndex = 460
        Me.txtQTP_F.Text = "0"
        Me.txtQTP_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQTP
        '
        Me.lblQTP.BackColor = System.Drawing.Color.Transparent
        Me.lblQTP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQTP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQTP.Location = New System.Drawing.Point(4, 1)
        Me.lblQTP.Name = "lblQTP"
        Me.lblQTP.Size = New System.Drawing.Size(187, 15)
        Me.lblQTP.TabIndex = 455
        Me.lblQTP.Tag = "12"
        Me.lblQTP.Text = "Potencia total primario"
        Me.lblQTP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLWAr
        '
        Me.txtLWAr.BackColor = System.Drawing.Color.Transparent
        Me.txtLWAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtLWAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLWAr.ForeColor = System.Drawing.Color.DimGray
        Me.txtLWAr.Location = New System.Drawing.Point(262, 29)
        Me.txtLWAr.Name = "txtLWAr"
        Me.txtLWAr.Size = New System.Drawing.Size(70, 15)
        Me.txtLWAr.TabIndex = 364
        Me.txtLWAr.Text = "0"
        Me.txtLWAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLWAr
        '
        Me.lblLWAr.BackColor = System.Drawing.Color.Transparent
        Me.lblLWAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLWAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLWAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLWAr.Location = New System.Drawing.Point(38, 29)
        Me.lblLWAr.Name = "lblLWAr"
        Me.lblLWAr.Size = New System.Drawing.Size(190, 15)
        Me.lblLWAr.TabIndex = 362
        Me.lblLWAr.Tag = "12"
        Me.lblLWAr.Text = "Potencia sonora"
        Me.lblLWAr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.Location = New System.Drawing.Point(335, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 15)
        Me.Label9.TabIndex = 363
        Me.Label9.Tag = "12"
        Me.Label9.Text = "dB(A)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCalor02
        '
        Me.lblCalor02.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.lblCalor02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCalor02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalor02.ForeColor = System.Drawing.Color.White
        Me.lblCalor02.Location = New System.Drawing.Point(320, 107)
        Me.lblCalor02.Name = "lblCalor02"
        Me.lblCalor02.Size = New System.Drawing.Size(104, 18)
        Me.lblCalor02.TabIndex = 360
        Me.lblCalor02.Tag = "12"
        Me.lblCalor02.Text = "Calor"
        Me.lblCalor02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrio02
        '
        Me.lblFrio02.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lblFrio02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFrio02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrio02.ForeColor = System.Drawing.Color.White
        Me.lblFrio02.Location = New System.Drawing.Point(216, 107)
        Me.lblFrio02.Name = "lblFrio02"
        Me.lblFrio02.Size = New System.Drawing.Size(104, 18)
        Me.lblFrio02.TabIndex = 359
        Me.lblFrio02.Tag = "12"
        Me.lblFrio02.Text = "Frio"
        Me.lblFrio02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSAr_C
        '
        Me.txtTSAr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtTSAr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSAr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSAr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtTSAr_C.Location = New System.Drawing.Point(329, 157)
        Me.txtTSAr_C.Name = "txtTSAr_C"
        Me.txtTSAr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtTSAr_C.TabIndex = 353
        Me.txtTSAr_C.Text = "0"
        Me.txtTSAr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRSr_C
        '
        Me.txtHRSr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtHRSr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRSr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRSr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtHRSr_C.Location = New System.Drawing.Point(329, 179)
        Me.txtHRSr_C.Name = "txtHRSr_C"
        Me.txtHRSr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtHRSr_C.TabIndex = 352
        Me.txtHRSr_C.Text = "0"
        Me.txtHRSr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPWr_C
        '
        Me.txtAPWr_C.BackColor = System.Drawing.Color.Transparent
        Me.txtAPWr_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPWr_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPWr_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtAPWr_C.Location = New System.Drawing.Point(329, 134)
        Me.txtAPWr_C.Name = "txtAPWr_C"
        Me.txtAPWr_C.Size = New System.Drawing.Size(73, 15)
        Me.txtAPWr_C.TabIndex = 351
        Me.txtAPWr_C.Text = "0"
        Me.txtAPWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_C
        '
        Me.txtQT_C.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_C.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_C.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txtQT_C.Location = New System.Drawing.Point(329, 241)
        Me.txtQT_C.Name = "txtQT_C"
        Me.txtQT_C.Size = New System.Drawing.Size(73, 15)
        Me.txtQT_C.TabIndex = 350
        Me.txtQT_C.Text = "0"
        Me.txtQT_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTSAr
        '
        Me.lblTSAr.BackColor = System.Drawing.Color.Transparent
        Me.lblTSAr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTSAr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTSAr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTSAr.Location = New System.Drawing.Point(38, 157)
        Me.lblTSAr.Name = "lblTSAr"
        Me.lblTSAr.Size = New System.Drawing.Size(190, 15)
        Me.lblTSAr.TabIndex = 328
        Me.lblTSAr.Tag = "12"
        Me.lblTSAr.Text = "Temp. salida aire"
        Me.lblTSAr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAPWr
        '
        Me.lblAPWr.BackColor = System.Drawing.Color.Transparent
        Me.lblAPWr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAPWr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPWr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAPWr.Location = New System.Drawing.Point(38, 134)
        Me.lblAPWr.Name = "lblAPWr"
        Me.lblAPWr.Size = New System.Drawing.Size(190, 15)
        Me.lblAPWr.TabIndex = 327
        Me.lblAPWr.Tag = "12"
        Me.lblAPWr.Text = "Perdida Carga"
        Me.lblAPWr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQS
        '
        Me.lblQS.BackColor = System.Drawing.Color.Transparent
        Me.lblQS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQS.Location = New System.Drawing.Point(38, 218)
        Me.lblQS.Name = "lblQS"
        Me.lblQS.Size = New System.Drawing.Size(190, 15)
        Me.lblQS.TabIndex = 326
        Me.lblQS.Tag = "12"
        Me.lblQS.Text = "Potencia Sensible CTT"
        Me.lblQS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHRSr
        '
        Me.lblHRSr.BackColor = System.Drawing.Color.Transparent
        Me.lblHRSr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHRSr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRSr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblHRSr.Location = New System.Drawing.Point(38, 179)
        Me.lblHRSr.Name = "lblHRSr"
        Me.lblHRSr.Size = New System.Drawing.Size(190, 15)
        Me.lblHRSr.TabIndex = 325
        Me.lblHRSr.Tag = "12"
        Me.lblHRSr.Text = "HR salida"
        Me.lblHRSr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQT
        '
        Me.lblQT.BackColor = System.Drawing.Color.Transparent
        Me.lblQT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblQT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblQT.Location = New System.Drawing.Point(38, 241)
        Me.lblQT.Name = "lblQT"
        Me.lblQT.Size = New System.Drawing.Size(190, 15)
        Me.lblQT.TabIndex = 324
        Me.lblQT.Tag = "12"
        Me.lblQT.Text = "Potencia lado aire CTT"
        Me.lblQT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTSAr_F
        '
        Me.txtTSAr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtTSAr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtTSAr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSAr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtTSAr_F.Location = New System.Drawing.Point(246, 157)
        Me.txtTSAr_F.Name = "txtTSAr_F"
        Me.txtTSAr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtTSAr_F.TabIndex = 345
        Me.txtTSAr_F.Text = "0"
        Me.txtTSAr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHRSr_F
        '
        Me.txtHRSr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtHRSr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtHRSr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRSr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtHRSr_F.Location = New System.Drawing.Point(246, 179)
        Me.txtHRSr_F.Name = "txtHRSr_F"
        Me.txtHRSr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtHRSr_F.TabIndex = 344
        Me.txtHRSr_F.Text = "0"
        Me.txtHRSr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAPWr_F
        '
        Me.txtAPWr_F.BackColor = System.Drawing.Color.Transparent
        Me.txtAPWr_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtAPWr_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPWr_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtAPWr_F.Location = New System.Drawing.Point(246, 134)
        Me.txtAPWr_F.Name = "txtAPWr_F"
        Me.txtAPWr_F.Size = New System.Drawing.Size(73, 15)
        Me.txtAPWr_F.TabIndex = 343
        Me.txtAPWr_F.Text = "0"
        Me.txtAPWr_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQT_F
        '
        Me.txtQT_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQT_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQT_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQT_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQT_F.Location = New System.Drawing.Point(246, 241)
        Me.txtQT_F.Name = "txtQT_F"
        Me.txtQT_F.Size = New System.Drawing.Size(73, 15)
        Me.txtQT_F.TabIndex = 342
        Me.txtQT_F.Text = "0"
        Me.txtQT_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQS_F
        '
        Me.txtQS_F.BackColor = System.Drawing.Color.Transparent
        Me.txtQS_F.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtQS_F.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQS_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.txtQS_F.Location = New System.Drawing.Point(246, 218)
        Me.txtQS_F.Name = "txtQS_F"
        Me.txtQS_F.Size = New System.Drawing.Size(73, 15)
        Me.txtQS_F.TabIndex = 341
        Me.txtQS_F.Text = "0"
        Me.txtQS_F.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label34.Location = New System.Drawing.Point(410, 179)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(43, 15)
        Me.Label34.TabIndex = 339
        Me.Label34.Tag = "12"
        Me.Label34.Text = "%"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label35.Location = New System.Drawing.Point(410, 241)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 15)
        Me.Label35.TabIndex = 338
        Me.Label35.Tag = "12"
        Me.Label35.Text = "kW"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label36.Location = New System.Drawing.Point(410, 157)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(43, 15)
        Me.Label36.TabIndex = 337
        Me.Label36.Tag = "12"
        Me.Label36.Text = "ºC"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label38.Location = New System.Drawing.Point(410, 134)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(43, 15)
        Me.Label38.TabIndex = 331
        Me.Label38.Tag = "12"
        Me.Label38.Text = "kPa"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label39.Location = New System.Drawing.Point(410, 218)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(43, 15)
        Me.Label39.TabIndex = 332
        Me.Label39.Tag = "12"
        Me.Label39.Text = "kW"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.White
        Me.Botonera.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = System.Drawing.Color.White
        Me.Botonera.Location = New System.Drawing.Point(4, -1)
        Me.Botonera.Margin = New System.Windows.Forms.Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Botonera.Size = New System.Drawing.Size(627, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'dgModels
        '
        Me.dgModels.AllowUserToAddRows = False
        Me.dgModels.AllowUserToDeleteRows = False
        Me.dgModels.AllowUserToOrderColumns = True
        Me.dgModels.AllowUserToResizeColumns = False
        Me.dgModels.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgModels.BackgroundColor = System.Drawing.Color.White
        Me.dgModels.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgModels.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgModels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgModels.EnableHeadersVisualStyles = False
        Me.dgModels.GridColor = System.Drawing.Color.DimGray
        Me.dgModels.Location = New System.Drawing.Point(0, 0)
        Me.dgModels.MultiSelect = False
        Me.dgModels.Name = "dgModels"
        Me.dgModels.ReadOnly = True
        Me.dgModels.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModels.RowHeadersVisible = False
        Me.dgModels.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgModels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgModels.Size = New System.Drawing.Size(989, 198)
        Me.dgModels.TabIndex = 478
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msjTotal, Me.btnInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsConfor, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(622, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(368, 31)
        Me.tsMenu.TabIndex = 383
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
        Me.btnInfo.ToolTipText = "Informacion"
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
        Me.tsCalculo.ToolTipText = "Calcula"
        '
        'tsReset
        '
        Me.tsReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = My.Resources.Resources._24nuevo
        Me.tsReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReset.Name = "tsReset"
        Me.tsReset.Size = New System.Drawing.Size(28, 28)
        Me.tsReset.ToolTipText = "Resetea el form"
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
        Me.tsFiltroSi.Text = "ToolStripButton4"
        Me.tsFiltroSi.ToolTipText = "Filtro +"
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
        Me.tsFiltroNo.Text = "ToolStripButton5"
        Me.tsFiltroNo.ToolTipText = "Filtro -"
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(6, 31)
        '
        'tsConfor
        '
        Me.tsConfor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfor.Image = My.Resources.Resources._24confor
        Me.tsConfor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfor.Name = "tsConfor"
        Me.tsConfor.Size = New System.Drawing.Size(28, 28)
        Me.tsConfor.Text = "ToolStripButton6"
        Me.tsConfor.ToolTipText = "Calculo de confort"
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = My.Resources.Resources._24proyecto
        Me.tsProyecto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New System.Drawing.Size(28, 28)
        Me.tsProyecto.Text = "Proyecto"
        Me.tsProyecto.ToolTipText = "Graba en proyecto"
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = My.Resources.Resources._24ficha
        Me.tsFicha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New System.Drawing.Size(28, 28)
        Me.tsFicha.Text = "Ficha"
        Me.tsFicha.ToolTipText = "Ficha"
        '
        'tsAlmacen
        '
        Me.tsAlmacen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = My.Resources.Resources._24tabla
        Me.tsAlmacen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Size = New System.Drawing.Size(28, 28)
        Me.tsAlmacen.ToolTipText = "Tabla SPB"
        '
        'tsDocumentos
        '
        Me.tsDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Image = My.Resources.Resources._24documentos
        Me.tsDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDocumentos.Name = "tsDocumentos"
        Me.tsDocumentos.Size = New System.Drawing.Size(28, 28)
        Me.tsDocumentos.ToolTipText = "Documentacion"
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
        Me.tsSalir.ToolTipText = "Salir"
        '
        'frmCTT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(989, 612)
        Me.Name = "frmCTT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        CType(Me.picE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnOpciones.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.pnRegulacion.ResumeLayout(False)
        Me.pnVmotor.ResumeLayout(False)
        Me.MiPanelTitulo1.ResumeLayout(False)
        Me.pnVr.ResumeLayout(False)
        Me.pnVr.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.pnPrimario.ResumeLayout(False)
        Me.pnPrimario.PerformLayout()
        CType(Me.picCTT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnResultado.ResumeLayout(False)
        Me.pnRes1.ResumeLayout(False)
        Me.pnRes1.PerformLayout()
        Me.pnPrimarioPar.ResumeLayout(False)
        Me.pnPrimarioPar.PerformLayout()
        Me.pnRes2.ResumeLayout(False)
        Me.pnRuido.ResumeLayout(False)
        Me.pnPrimarioRes.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
