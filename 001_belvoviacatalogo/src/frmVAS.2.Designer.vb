Partial Class frmVAS
    Inherits controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Location = New System.Drawing.Point(56, 42)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 15)
        Me.Label21.TabIndex = 414
        Me.Label21.Tag = "12"
        Me.Label21.Text = "Δpt"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Location = New System.Drawing.Point(35, 116)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 18)
        Me.Label22.TabIndex = 413
        Me.Label22.Tag = "12"
        Me.Label22.Text = "Lw (ab)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Location = New System.Drawing.Point(42, 99)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 18)
        Me.Label23.TabIndex = 412
        Me.Label23.Tag = "12"
        Me.Label23.Text = "Lw (st)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Location = New System.Drawing.Point(175, 42)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 15)
        Me.Label24.TabIndex = 411
        Me.Label24.Tag = "12"
        Me.Label24.Text = "Pa"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.Location = New System.Drawing.Point(435, 116)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 18)
        Me.Label25.TabIndex = 409
        Me.Label25.Tag = "12"
        Me.Label25.Text = "dB(A)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.Location = New System.Drawing.Point(369, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 15)
        Me.Label26.TabIndex = 408
        Me.Label26.Tag = "12"
        Me.Label26.Text = "m/s"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label27.Location = New System.Drawing.Point(175, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 15)
        Me.Label27.TabIndex = 406
        Me.Label27.Tag = "12"
        Me.Label27.Text = "m³/h"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(252, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(57, 15)
        Me.Label28.TabIndex = 350
        Me.Label28.Tag = "12"
        Me.Label28.Text = "vk"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVSbis
        '
        Me.rVSbis.BackColor = System.Drawing.Color.Transparent
        Me.rVSbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rVSbis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVSbis.ForeColor = System.Drawing.Color.DimGray
        Me.rVSbis.Location = New System.Drawing.Point(313, 22)
        Me.rVSbis.Name = "rVSbis"
        Me.rVSbis.Size = New System.Drawing.Size(51, 15)
        Me.rVSbis.TabIndex = 352
        Me.rVSbis.Text = "0"
        Me.rVSbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(56, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 15)
        Me.Label29.TabIndex = 344
        Me.Label29.Tag = "12"
        Me.Label29.Text = "V"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVZUbis
        '
        Me.rVZUbis.BackColor = System.Drawing.Color.Transparent
        Me.rVZUbis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rVZUbis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVZUbis.ForeColor = System.Drawing.Color.DimGray
        Me.rVZUbis.Location = New System.Drawing.Point(119, 22)
        Me.rVZUbis.Name = "rVZUbis"
        Me.rVZUbis.Size = New System.Drawing.Size(51, 15)
        Me.rVZUbis.TabIndex = 346
        Me.rVZUbis.Text = "0"
        Me.rVZUbis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnMaximo
        '
        Me.pnMaximo.BackColor = System.Drawing.Color.White
        Me.pnMaximo.borde = True
        Me.pnMaximo.colorBelvovia = True
        Me.pnMaximo.Controls.Add(Me.Label36)
        Me.pnMaximo.Controls.Add(Me.Label37)
        Me.pnMaximo.Controls.Add(Me.Label40)
        Me.pnMaximo.Controls.Add(Me.lblAtenuacion)
        Me.pnMaximo.Controls.Add(Me.Lpa)
        Me.pnMaximo.Controls.Add(Me.rLWAAb)
        Me.pnMaximo.Controls.Add(Me.rLWASt)
        Me.pnMaximo.Controls.Add(Me.r63Ab)
        Me.pnMaximo.Controls.Add(Me.r125Ab)
        Me.pnMaximo.Controls.Add(Me.r250Ab)
        Me.pnMaximo.Controls.Add(Me.r500Ab)
        Me.pnMaximo.Controls.Add(Me.r1000Ab)
        Me.pnMaximo.Controls.Add(Me.r2000Ab)
        Me.pnMaximo.Controls.Add(Me.r4000Ab)
        Me.pnMaximo.Controls.Add(Me.r8000Ab)
        Me.pnMaximo.Controls.Add(Me.rLPAb)
        Me.pnMaximo.Controls.Add(Me.Label76)
        Me.pnMaximo.Controls.Add(Me.Label77)
        Me.pnMaximo.Controls.Add(Me.Label78)
        Me.pnMaximo.Controls.Add(Me.Label79)
        Me.pnMaximo.Controls.Add(Me.Label80)
        Me.pnMaximo.Controls.Add(Me.Label81)
        Me.pnMaximo.Controls.Add(Me.Label82)
        Me.pnMaximo.Controls.Add(Me.Label83)
        Me.pnMaximo.Controls.Add(Me.Label84)
        Me.pnMaximo.Controls.Add(Me.Label85)
        Me.pnMaximo.Controls.Add(Me.r63St)
        Me.pnMaximo.Controls.Add(Me.r125St)
        Me.pnMaximo.Controls.Add(Me.r250St)
        Me.pnMaximo.Controls.Add(Me.r500St)
        Me.pnMaximo.Controls.Add(Me.r1000St)
        Me.pnMaximo.Controls.Add(Me.r2000St)
        Me.pnMaximo.Controls.Add(Me.r4000St)
        Me.pnMaximo.Controls.Add(Me.r8000St)
        Me.pnMaximo.Controls.Add(Me.rLPSt)
        Me.pnMaximo.Controls.Add(Me.rAPT)
        Me.pnMaximo.Controls.Add(Me.Label96)
        Me.pnMaximo.Controls.Add(Me.Label97)
        Me.pnMaximo.Controls.Add(Me.Label98)
        Me.pnMaximo.Controls.Add(Me.Label99)
        Me.pnMaximo.Controls.Add(Me.Label100)
        Me.pnMaximo.Controls.Add(Me.Label101)
        Me.pnMaximo.Controls.Add(Me.Label102)
        Me.pnMaximo.Controls.Add(Me.Label92)
        Me.pnMaximo.Controls.Add(Me.rVS)
        Me.pnMaximo.Controls.Add(Me.Label90)
        Me.pnMaximo.Controls.Add(Me.rVZU)
        Me.pnMaximo.donde = belvovia.controles.orientacion.izY
        Me.pnMaximo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnMaximo.lin = 9
        Me.pnMaximo.Location = New System.Drawing.Point(494, 111)
        Me.pnMaximo.Name = "pnMaximo"
        Me.pnMaximo.Size = New System.Drawing.Size(488, 174)
        Me.pnMaximo.TabIndex = 556
        Me.pnMaximo.tamano = belvovia.controles.tamano.mini
        Me.pnMaximo.titulo = "Max"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label36.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label36.Location = New System.Drawing.Point(350, 81)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 18)
        Me.Label36.TabIndex = 500
        Me.Label36.Tag = "12"
        Me.Label36.Text = "Lwa"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label37.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label37.Location = New System.Drawing.Point(436, 99)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(39, 18)
        Me.Label37.TabIndex = 498
        Me.Label37.Tag = "12"
        Me.Label37.Text = "dB(A)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label40.Location = New System.Drawing.Point(99, 116)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(21, 18)
        Me.Label40.TabIndex = 497
        Me.Label40.Tag = "12"
        Me.Label40.Text = "dB"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAtenuacion
        '
        Me.lblAtenuacion.BackColor = System.Drawing.Color.Transparent
        Me.lblAtenuacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtenuacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtenuacion.ForeColor = System.Drawing.Color.DimGray
        Me.lblAtenuacion.Location = New System.Drawing.Point(125, 137)
        Me.lblAtenuacion.Name = "lblAtenuacion"
        Me.lblAtenuacion.Size = New System.Drawing.Size(350, 18)
        Me.lblAtenuacion.TabIndex = 496
        Me.lblAtenuacion.Text = "(Atenuacion segun VDI2081)"
        Me.lblAtenuacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lpa
        '
        Me.Lpa.BackColor = System.Drawing.Color.Transparent
        Me.Lpa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Lpa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lpa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Lpa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lpa.Location = New System.Drawing.Point(393, 81)
        Me.Lpa.Name = "Lpa"
        Me.Lpa.Size = New System.Drawing.Size(37, 18)
        Me.Lpa.TabIndex = 495
        Me.Lpa.Tag = "12"
        Me.Lpa.Text = "Lpa"
        Me.Lpa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLWAAb
        '
        Me.rLWAAb.BackColor = System.Drawing.Color.Transparent
        Me.rLWAAb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLWAAb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLWAAb.ForeColor = System.Drawing.Color.DimGray
        Me.rLWAAb.Location = New System.Drawing.Point(357, 117)
        Me.rLWAAb.Name = "rLWAAb"
        Me.rLWAAb.Size = New System.Drawing.Size(31, 18)
        Me.rLWAAb.TabIndex = 494
        Me.rLWAAb.Text = "0"
        Me.rLWAAb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLWASt
        '
        Me.rLWASt.BackColor = System.Drawing.Color.Transparent
        Me.rLWASt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLWASt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLWASt.ForeColor = System.Drawing.Color.DimGray
        Me.rLWASt.Location = New System.Drawing.Point(357, 100)
        Me.rLWASt.Name = "rLWASt"
        Me.rLWASt.Size = New System.Drawing.Size(31, 18)
        Me.rLWASt.TabIndex = 493
        Me.rLWASt.Text = "0"
        Me.rLWASt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r63Ab
        '
        Me.r63Ab.BackColor = System.Drawing.Color.White
        Me.r63Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63Ab.Location = New System.Drawing.Point(124, 116)
        Me.r63Ab.Name = "r63Ab"
        Me.r63Ab.Size = New System.Drawing.Size(30, 18)
        Me.r63Ab.TabIndex = 477
        Me.r63Ab.Tag = ""
        Me.r63Ab.Text = "0"
        Me.r63Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125Ab
        '
        Me.r125Ab.BackColor = System.Drawing.Color.White
        Me.r125Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125Ab.Location = New System.Drawing.Point(151, 116)
        Me.r125Ab.Name = "r125Ab"
        Me.r125Ab.Size = New System.Drawing.Size(30, 18)
        Me.r125Ab.TabIndex = 475
        Me.r125Ab.Tag = ""
        Me.r125Ab.Text = "0"
        Me.r125Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r250Ab
        '
        Me.r250Ab.BackColor = System.Drawing.Color.White
        Me.r250Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r250Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r250Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r250Ab.Location = New System.Drawing.Point(178, 116)
        Me.r250Ab.Name = "r250Ab"
        Me.r250Ab.Size = New System.Drawing.Size(30, 18)
        Me.r250Ab.TabIndex = 476
        Me.r250Ab.Tag = ""
        Me.r250Ab.Text = "0"
        Me.r250Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r500Ab
        '
        Me.r500Ab.BackColor = System.Drawing.Color.White
        Me.r500Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r500Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r500Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r500Ab.Location = New System.Drawing.Point(205, 116)
        Me.r500Ab.Name = "r500Ab"
        Me.r500Ab.Size = New System.Drawing.Size(30, 18)
        Me.r500Ab.TabIndex = 478
        Me.r500Ab.Tag = ""
        Me.r500Ab.Text = "0"
        Me.r500Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r1000Ab
        '
        Me.r1000Ab.BackColor = System.Drawing.Color.White
        Me.r1000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r1000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r1000Ab.Location = New System.Drawing.Point(232, 116)
        Me.r1000Ab.Name = "r1000Ab"
        Me.r1000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r1000Ab.TabIndex = 479
        Me.r1000Ab.Tag = ""
        Me.r1000Ab.Text = "0"
        Me.r1000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2000Ab
        '
        Me.r2000Ab.BackColor = System.Drawing.Color.White
        Me.r2000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r2000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r2000Ab.Location = New System.Drawing.Point(260, 116)
        Me.r2000Ab.Name = "r2000Ab"
        Me.r2000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r2000Ab.TabIndex = 480
        Me.r2000Ab.Tag = ""
        Me.r2000Ab.Text = "0"
        Me.r2000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r4000Ab
        '
        Me.r4000Ab.BackColor = System.Drawing.Color.White
        Me.r4000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r4000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r4000Ab.Location = New System.Drawing.Point(287, 116)
        Me.r4000Ab.Name = "r4000Ab"
        Me.r4000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r4000Ab.TabIndex = 481
        Me.r4000Ab.Tag = ""
        Me.r4000Ab.Text = "0"
        Me.r4000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r8000Ab
        '
        Me.r8000Ab.BackColor = System.Drawing.Color.White
        Me.r8000Ab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r8000Ab.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r8000Ab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r8000Ab.Location = New System.Drawing.Point(314, 116)
        Me.r8000Ab.Name = "r8000Ab"
        Me.r8000Ab.Size = New System.Drawing.Size(30, 18)
        Me.r8000Ab.TabIndex = 482
        Me.r8000Ab.Tag = ""
        Me.r8000Ab.Text = "0"
        Me.r8000Ab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLPAb
        '
        Me.rLPAb.BackColor = System.Drawing.Color.Transparent
        Me.rLPAb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLPAb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLPAb.ForeColor = System.Drawing.Color.DimGray
        Me.rLPAb.Location = New System.Drawing.Point(393, 116)
        Me.rLPAb.Name = "rLPAb"
        Me.rLPAb.Size = New System.Drawing.Size(37, 18)
        Me.rLPAb.TabIndex = 474
        Me.rLPAb.Text = "0"
        Me.rLPAb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label76.Location = New System.Drawing.Point(99, 99)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(21, 18)
        Me.Label76.TabIndex = 472
        Me.Label76.Tag = "12"
        Me.Label76.Text = "dB"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.White
        Me.Label77.Location = New System.Drawing.Point(151, 82)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(30, 18)
        Me.Label77.TabIndex = 465
        Me.Label77.Tag = "12"
        Me.Label77.Text = "125"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.White
        Me.Label78.Location = New System.Drawing.Point(205, 82)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(30, 18)
        Me.Label78.TabIndex = 466
        Me.Label78.Tag = "12"
        Me.Label78.Text = "500"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.White
        Me.Label79.Location = New System.Drawing.Point(178, 82)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(30, 18)
        Me.Label79.TabIndex = 464
        Me.Label79.Tag = "12"
        Me.Label79.Text = "250"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(314, 82)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(30, 18)
        Me.Label80.TabIndex = 470
        Me.Label80.Tag = "12"
        Me.Label80.Text = "8k"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label81.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.White
        Me.Label81.Location = New System.Drawing.Point(287, 82)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(30, 18)
        Me.Label81.TabIndex = 469
        Me.Label81.Tag = "12"
        Me.Label81.Text = "4k"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.White
        Me.Label82.Location = New System.Drawing.Point(260, 82)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(30, 18)
        Me.Label82.TabIndex = 468
        Me.Label82.Tag = "12"
        Me.Label82.Text = "2k"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.White
        Me.Label83.Location = New System.Drawing.Point(232, 82)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(30, 18)
        Me.Label83.TabIndex = 467
        Me.Label83.Tag = "12"
        Me.Label83.Text = "1k"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label84.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label84.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.White
        Me.Label84.Location = New System.Drawing.Point(124, 82)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(30, 18)
        Me.Label84.TabIndex = 463
        Me.Label84.Tag = "12"
        Me.Label84.Text = "63"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label85.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label85.Location = New System.Drawing.Point(99, 82)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(21, 18)
        Me.Label85.TabIndex = 471
        Me.Label85.Tag = ""
        Me.Label85.Text = "Hz"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'r63St
        '
        Me.r63St.BackColor = System.Drawing.Color.White
        Me.r63St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63St.Location = New System.Drawing.Point(124, 99)
        Me.r63St.Name = "r63St"
        Me.r63St.Size = New System.Drawing.Size(30, 18)
        Me.r63St.TabIndex = 457
        Me.r63St.Tag = ""
        Me.r63St.Text = "0"
        Me.r63St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125St
        '
        Me.r125St.BackColor = System.Drawing.Color.White
        Me.r125St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125St.Location = New System.Drawing.Point(151, 99)
        Me.r125St.Name = "r125St"
        Me.r125St.Size = New System.Drawing.Size(30, 18)
        Me.r125St.TabIndex = 455
        Me.r125St.Tag = ""
        Me.r125St.Text = "0"
        Me.r125St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r250St
        '
        Me.r250St.BackColor = System.Drawing.Color.White
        Me.r250St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r250St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r250St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r250St.Location = New System.Drawing.Point(178, 99)
        Me.r250St.Name = "r250St"
        Me.r250St.Size = New System.Drawing.Size(30, 18)
        Me.r250St.TabIndex = 456
        Me.r250St.Tag = ""
        Me.r250St.Text = "0"
        Me.r250St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r500St
        '
        Me.r500St.BackColor = System.Drawing.Color.White
        Me.r500St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r500St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r500St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r500St.Location = New System.Drawing.Point(205, 99)
        Me.r500St.Name = "r500St"
        Me.r500St.Size = New System.Drawing.Size(30, 18)
        Me.r500St.TabIndex = 458
        Me.r500St.Tag = ""
        Me.r500St.Text = "0"
        Me.r500St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r1000St
        '
        Me.r1000St.BackColor = System.Drawing.Color.White
        Me.r1000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r1000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r1000St.Location = New System.Drawing.Point(232, 99)
        Me.r1000St.Name = "r1000St"
        Me.r1000St.Size = New System.Drawing.Size(30, 18)
        Me.r1000St.TabIndex = 459
        Me.r1000St.Tag = ""
        Me.r1000St.Text = "0"
        Me.r1000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2000St
        '
        Me.r2000St.BackColor = System.Drawing.Color.White
        Me.r2000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r2000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r2000St.Location = New System.Drawing.Point(260, 99)
        Me.r2000St.Name = "r2000St"
        Me.r2000St.Size = New System.Drawing.Size(30, 18)
        Me.r2000St.TabIndex = 460
        Me.r2000St.Tag = ""
        Me.r2000St.Text = "0"
        Me.r2000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r4000St
        '
        Me.r4000St.BackColor = System.Drawing.Color.White
        Me.r4000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r4000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r4000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r4000St.Location = New System.Drawing.Point(287, 99)
        Me.r4000St.Name = "r4000St"
        Me.r4000St.Size = New System.Drawing.Size(30, 18)
        Me.r4000St.TabIndex = 461
        Me.r4000St.Tag = ""
        Me.r4000St.Text = "0"
        Me.r4000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r8000St
        '
        Me.r8000St.BackColor = System.Drawing.Color.White
        Me.r8000St.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r8000St.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r8000St.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r8000St.Location = New System.Drawing.Point(314, 99)
        Me.r8000St.Name = "r8000St"
        Me.r8000St.Size = New System.Drawing.Size(30, 18)
        Me.r8000St.TabIndex = 462
        Me.r8000St.Tag = ""
        Me.r8000St.Text = "0"
        Me.r8000St.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rLPSt
        '
        Me.rLPSt.BackColor = System.Drawing.Color.Transparent
        Me.rLPSt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rLPSt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLPSt.ForeColor = System.Drawing.Color.DimGray
        Me.rLPSt.Location = New System.Drawing.Point(393, 99)
        Me.rLPSt.Name = "rLPSt"
        Me.rLPSt.Size = New System.Drawing.Size(37, 18)
        Me.rLPSt.TabIndex = 416
        Me.rLPSt.Text = "0"
        Me.rLPSt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rAPT
        '
        Me.rAPT.BackColor = System.Drawing.Color.Transparent
        Me.rAPT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rAPT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAPT.ForeColor = System.Drawing.Color.DimGray
        Me.rAPT.Location = New System.Drawing.Point(119, 42)
        Me.rAPT.Name = "rAPT"
        Me.rAPT.Size = New System.Drawing.Size(51, 15)
        Me.rAPT.TabIndex = 415
        Me.rAPT.Text = "0"
        Me.rAPT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label96.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label96.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label96.Location = New System.Drawing.Point(56, 42)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(57, 15)
        Me.Label96.TabIndex = 414
        Me.Label96.Tag = "12"
        Me.Label96.Text = "Δpt"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label97.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label97.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label97.Location = New System.Drawing.Point(35, 116)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(61, 18)
        Me.Label97.TabIndex = 413
        Me.Label97.Tag = "12"
        Me.Label97.Text = "Lw (ab)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label98.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label98.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label98.Location = New System.Drawing.Point(42, 99)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(54, 18)
        Me.Label98.TabIndex = 412
        Me.Label98.Tag = "12"
        Me.Label98.Text = "Lw (st)"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label99.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label99.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label99.Location = New System.Drawing.Point(175, 42)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(36, 15)
        Me.Label99.TabIndex = 411
        Me.Label99.Tag = "12"
        Me.Label99.Text = "Pa"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label100.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label100.Location = New System.Drawing.Point(436, 116)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(39, 18)
        Me.Label100.TabIndex = 409
        Me.Label100.Tag = "12"
        Me.Label100.Text = "dB(A)"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label101.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label101.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label101.Location = New System.Drawing.Point(369, 22)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(36, 15)
        Me.Label101.TabIndex = 408
        Me.Label101.Tag = "12"
        Me.Label101.Text = "m/s"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label102.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label102.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label102.Location = New System.Drawing.Point(175, 22)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(36, 15)
        Me.Label102.TabIndex = 406
        Me.Label102.Tag = "12"
        Me.Label102.Text = "m³/h"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label92.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label92.Location = New System.Drawing.Point(252, 22)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(57, 15)
        Me.Label92.TabIndex = 350
        Me.Label92.Tag = "12"
        Me.Label92.Text = "vk"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVS
        '
        Me.rVS.BackColor = System.Drawing.Color.Transparent
        Me.rVS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rVS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVS.ForeColor = System.Drawing.Color.DimGray
        Me.rVS.Location = New System.Drawing.Point(313, 22)
        Me.rVS.Name = "rVS"
        Me.rVS.Size = New System.Drawing.Size(51, 15)
        Me.rVS.TabIndex = 352
        Me.rVS.Text = "0"
        Me.rVS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label90.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label90.Location = New System.Drawing.Point(56, 22)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(57, 15)
        Me.Label90.TabIndex = 344
        Me.Label90.Tag = "12"
        Me.Label90.Text = "V"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rVZU
        '
        Me.rVZU.BackColor = System.Drawing.Color.Transparent
        Me.rVZU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rVZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rVZU.ForeColor = System.Drawing.Color.DimGray
        Me.rVZU.Location = New System.Drawing.Point(119, 22)
        Me.rVZU.Name = "rVZU"
        Me.rVZU.Size = New System.Drawing.Size(51, 15)
        Me.rVZU.TabIndex = 346
        Me.rVZU.Text = "0"
        Me.rVZU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnLim
        '
        Me.pnLim.BackColor = System.Drawing.Color.White
        Me.pnLim.borde = True
        Me.pnLim.colorBelvovia = True
        Me.pnLim.Controls.Add(Me.pnIL)
        Me.pnLim.Controls.Add(Me.pnResAgua)
        Me.pnLim.Controls.Add(Me.pnEIK)
        Me.pnLim.Controls.Add(Me.Label3)
        Me.pnLim.Controls.Add(Me.Label2)
        Me.pnLim.Controls.Add(Me.lblVZUmin)
        Me.pnLim.Controls.Add(Me.lblVZUmax)
        Me.pnLim.Controls.Add(Me.lblIntervalo)
        Me.pnLim.Controls.Add(Me.txtVZUmin)
        Me.pnLim.Controls.Add(Me.txtVZUMax)
        Me.pnLim.donde = belvovia.controles.orientacion.izY
        Me.pnLim.Location = New System.Drawing.Point(5, 6)
        Me.pnLim.Name = "pnLim"
        Me.pnLim.Size = New System.Drawing.Size(972, 102)
        Me.pnLim.TabIndex = 419
        Me.pnLim.tamano = belvovia.controles.tamano.normal
        Me.pnLim.titulo = ""
        '
        'pnIL
        '
        Me.pnIL.BackColor = System.Drawing.Color.White
        Me.pnIL.borde = True
        Me.pnIL.colorBelvovia = True
        Me.pnIL.Controls.Add(Me.Label41)
        Me.pnIL.Controls.Add(Me.Label45)
        Me.pnIL.Controls.Add(Me.Label46)
        Me.pnIL.Controls.Add(Me.Label47)
        Me.pnIL.Controls.Add(Me.Label48)
        Me.pnIL.Controls.Add(Me.Label49)
        Me.pnIL.Controls.Add(Me.Label50)
        Me.pnIL.Controls.Add(Me.Label51)
        Me.pnIL.Controls.Add(Me.Label57)
        Me.pnIL.Controls.Add(Me.Label59)
        Me.pnIL.Controls.Add(Me.r63il)
        Me.pnIL.Controls.Add(Me.r125il)
        Me.pnIL.Controls.Add(Me.r250il)
        Me.pnIL.Controls.Add(Me.r500il)
        Me.pnIL.Controls.Add(Me.r1000il)
        Me.pnIL.Controls.Add(Me.r2000il)
        Me.pnIL.Controls.Add(Me.r4000il)
        Me.pnIL.Controls.Add(Me.r8000il)
        Me.pnIL.Controls.Add(Me.lblIL)
        Me.pnIL.donde = belvovia.controles.orientacion.izX
        Me.pnIL.lin = 5
        Me.pnIL.Location = New System.Drawing.Point(492, 1)
        Me.pnIL.Name = "pnIL"
        Me.pnIL.Size = New System.Drawing.Size(477, 100)
        Me.pnIL.TabIndex = 555
        Me.pnIL.tamano = belvovia.controles.tamano.normal
        Me.pnIL.titulo = ""
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label41.Location = New System.Drawing.Point(216, 58)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(21, 18)
        Me.Label41.TabIndex = 650
        Me.Label41.Tag = "12"
        Me.Label41.Text = "dB"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(268, 41)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 18)
        Me.Label45.TabIndex = 643
        Me.Label45.Tag = "12"
        Me.Label45.Text = "125"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(322, 41)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(30, 18)
        Me.Label46.TabIndex = 644
        Me.Label46.Tag = "12"
        Me.Label46.Text = "500"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(295, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 18)
        Me.Label47.TabIndex = 642
        Me.Label47.Tag = "12"
        Me.Label47.Text = "250"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(431, 41)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(30, 18)
        Me.Label48.TabIndex = 648
        Me.Label48.Tag = "12"
        Me.Label48.Text = "8k"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(404, 41)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(30, 18)
        Me.Label49.TabIndex = 647
        Me.Label49.Tag = "12"
        Me.Label49.Text = "4k"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(377, 41)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(30, 18)
        Me.Label50.TabIndex = 646
        Me.Label50.Tag = "12"
        Me.Label50.Text = "2k"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(349, 41)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(30, 18)
        Me.Label51.TabIndex = 645
        Me.Label51.Tag = "12"
        Me.Label51.Text = "1k"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(241, 41)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(30, 18)
        Me.Label57.TabIndex = 641
        Me.Label57.Tag = "12"
        Me.Label57.Text = "63"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label59.Location = New System.Drawing.Point(216, 41)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(21, 18)
        Me.Label59.TabIndex = 649
        Me.Label59.Tag = ""
        Me.Label59.Text = "Hz"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'r63il
        '
        Me.r63il.BackColor = System.Drawing.Color.White
        Me.r63il.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r63il.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r63il.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r63il.Location = New System.Drawing.Point(241, 58)
        Me.r63il.Name = "r63il"
        Me.r63il.Size = New System.Drawing.Size(30, 18)
        Me.r63il.TabIndex = 635
        Me.r63il.Tag = ""
        Me.r63il.Text = "0"
        Me.r63il.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r125il
        '
        Me.r125il.BackColor = System.Drawing.Color.White
        Me.r125il.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.r125il.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r125il.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.r125il.Location = New System.Drawing.Point(268, 58)
        Me.r125il.Name = "r125il"
        Me.r125il.Size = New System.Drawing.Size(30, 18)
        Me.r125il.TabIndex = 633
        Me.r125il.Tag = ""
    End Sub

End Class
