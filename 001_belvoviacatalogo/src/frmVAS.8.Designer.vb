Partial Public Class frmVAS

    ''' <summary>
    ''' Last part of InitializeComponent: the menu items, the grid, the viewer, the regulation panel
    ''' (pnEIK) and the water results (pnResAgua), then the layouts that the first part suspended.
    ''' </summary>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVAS))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.Items.AddRange(New ToolStripItem() {Me.tsPB, Me.msjTotal, Me.btnInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsSD, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        '
        'Label31
        '
        Me.pnEIK.Controls.Add(Me.Label31)
        Me.Label31.BackColor = Color.Transparent
        Me.Label31.FlatStyle = FlatStyle.Popup
        Me.Label31.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = Color.DarkOrange
        Me.Label31.Location = New Point(186, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New Size(51, 14)
        Me.Label31.TabIndex = 541
        Me.Label31.Tag = "12"
        Me.Label31.Text = "% Max"
        Me.Label31.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.pnEIK.Controls.Add(Me.Label33)
        Me.Label33.BackColor = Color.Transparent
        Me.Label33.FlatStyle = FlatStyle.Popup
        Me.Label33.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = Color.DarkOrange
        Me.Label33.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label33.Location = New Point(56, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New Size(39, 14)
        Me.Label33.TabIndex = 539
        Me.Label33.Tag = "12"
        Me.Label33.Text = "m/s"
        Me.Label33.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.pnEIK.Controls.Add(Me.Label35)
        Me.Label35.BackColor = Color.Transparent
        Me.Label35.FlatStyle = FlatStyle.Popup
        Me.Label35.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = Color.DarkOrange
        Me.Label35.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label35.Location = New Point(119, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New Size(46, 14)
        Me.Label35.TabIndex = 536
        Me.Label35.Tag = "12"
        Me.Label35.Text = "m³/h"
        Me.Label35.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.pnIL.Controls.Add(Me.Label38)
        Me.Label38.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label38.BorderStyle = BorderStyle.FixedSingle
        Me.Label38.FlatStyle = FlatStyle.Popup
        Me.Label38.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = Color.White
        Me.Label38.Location = New Point(268, 41)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New Size(30, 18)
        Me.Label38.TabIndex = 643
        Me.Label38.Tag = "12"
        Me.Label38.Text = "125"
        Me.Label38.TextAlign = ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.pnEIK.Controls.Add(Me.Label4)
        Me.Label4.BackColor = Color.Transparent
        Me.Label4.FlatStyle = FlatStyle.Popup
        Me.Label4.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = Color.DarkOrange
        Me.Label4.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label4.Location = New Point(119, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(36, 14)
        Me.Label4.TabIndex = 552
        Me.Label4.Tag = "12"
        Me.Label4.Text = "m³/h"
        Me.Label4.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.pnIL.Controls.Add(Me.Label42)
        Me.Label42.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label42.BorderStyle = BorderStyle.FixedSingle
        Me.Label42.FlatStyle = FlatStyle.Popup
        Me.Label42.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = Color.White
        Me.Label42.Location = New Point(295, 41)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New Size(30, 18)
        Me.Label42.TabIndex = 642
        Me.Label42.Tag = "12"
        Me.Label42.Text = "250"
        Me.Label42.TextAlign = ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.pnIL.Controls.Add(Me.Label43)
        Me.Label43.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label43.BorderStyle = BorderStyle.FixedSingle
        Me.Label43.FlatStyle = FlatStyle.Popup
        Me.Label43.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = Color.White
        Me.Label43.Location = New Point(431, 41)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New Size(30, 18)
        Me.Label43.TabIndex = 648
        Me.Label43.Tag = "12"
        Me.Label43.Text = "8k"
        Me.Label43.TextAlign = ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.pnIL.Controls.Add(Me.Label44)
        Me.Label44.BackColor = Color.FromArgb(0, 159, 89)
        Me.Label44.BorderStyle = BorderStyle.FixedSingle
        Me.Label44.FlatStyle = FlatStyle.Popup
        Me.Label44.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = Color.White
        Me.Label44.Location = New Point(404, 41)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New Size(30, 18)
        Me.Label44.TabIndex = 647
        Me.Label44.Tag = "12"
        Me.Label44.Text = "4k"
        Me.Label44.TextAlign = ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.pnIL.Controls.Add(Me.Label6)
        Me.Label6.BackColor = Color.Transparent
        Me.Label6.FlatStyle = FlatStyle.Popup
        Me.Label6.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = Color.DarkOrange
        Me.Label6.Location = New Point(216, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(21, 18)
        Me.Label6.TabIndex = 650
        Me.Label6.Tag = "12"
        Me.Label6.Text = "dB"
        Me.Label6.TextAlign = ContentAlignment.MiddleLeft
        '
        'btnInfo
        '
        Me.btnInfo.BackColor = Color.FromArgb(0, 153, 89)
        Me.btnInfo.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.btnInfo.Image = My.Resources._24informacion
        Me.btnInfo.ImageTransparentColor = Color.Magenta
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New Size(28, 28)
        Me.btnInfo.Visible = False
        '
        'pnGrid
        '
        Me.pnGrid.BorderStyle = BorderStyle.FixedSingle
        Me.pnGrid.Dock = DockStyle.Fill
        Me.pnGrid.Location = New Point(0, 0)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New Size(989, 259)
        '
        'dgSeleccion
        '
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
        Me.dgSeleccion.AllowUserToAddRows = False
        Me.dgSeleccion.AllowUserToDeleteRows = False
        Me.dgSeleccion.AllowUserToOrderColumns = True
        Me.dgSeleccion.AllowUserToResizeColumns = False
        Me.dgSeleccion.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = Color.WhiteSmoke
        Me.dgSeleccion.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgSeleccion.autoajuste = True
        Me.dgSeleccion.BackgroundColor = Color.White
        Me.dgSeleccion.BorderStyle = BorderStyle.None
        Me.dgSeleccion.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        Me.dgSeleccion.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSeleccion.Dock = DockStyle.Fill
        Me.dgSeleccion.EnableHeadersVisualStyles = False
        Me.dgSeleccion.GridColor = Color.DimGray
        Me.dgSeleccion.Location = New Point(0, 0)
        Me.dgSeleccion.MultiSelect = False
        Me.dgSeleccion.Name = "dgSeleccion"
        Me.dgSeleccion.ReadOnly = True
        Me.dgSeleccion.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        Me.dgSeleccion.RowHeadersVisible = False
        Me.dgSeleccion.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgSeleccion.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.dgSeleccion.Size = New Size(987, 257)
        Me.dgSeleccion.TabIndex = 477
        '
        'lblCNom
        '
        Me.pnEIK.Controls.Add(Me.lblCNom)
        Me.lblCNom.BackColor = Color.Transparent
        Me.lblCNom.FlatStyle = FlatStyle.Popup
        Me.lblCNom.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblCNom.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblCNom.Location = New Point(4, 29)
        Me.lblCNom.Name = "lblCNom"
        Me.lblCNom.Size = New Size(58, 14)
        Me.lblCNom.TabIndex = 530
        Me.lblCNom.Tag = "12"
        Me.lblCNom.Text = "VNom"
        Me.lblCNom.TextAlign = ContentAlignment.MiddleRight
        '
        'lblEK
        '
        Me.pnEIK.Controls.Add(Me.lblEK)
        Me.lblEK.BackColor = Color.Transparent
        Me.lblEK.FlatStyle = FlatStyle.Popup
        Me.lblEK.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblEK.ForeColor = Color.DarkOrange
        Me.lblEK.Location = New Point(4, 7)
        Me.lblEK.Name = "lblEK"
        Me.lblEK.Size = New Size(24, 14)
        Me.lblEK.TabIndex = 537
        Me.lblEK.Tag = "12"
        Me.lblEK.Text = "EK"
        Me.lblEK.TextAlign = ContentAlignment.MiddleRight
        '
        'lblTPmax
        '
        Me.pnEIK.Controls.Add(Me.lblTPmax)
        Me.lblTPmax.BackColor = Color.Transparent
        Me.lblTPmax.FlatStyle = FlatStyle.Popup
        Me.lblTPmax.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmax.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblTPmax.Location = New Point(4, 67)
        Me.lblTPmax.Name = "lblTPmax"
        Me.lblTPmax.Size = New Size(58, 14)
        Me.lblTPmax.TabIndex = 532
        Me.lblTPmax.Tag = "12"
        Me.lblTPmax.Text = "VMax"
        Me.lblTPmax.TextAlign = ContentAlignment.MiddleRight
        '
        'lblTPmin
        '
        Me.pnEIK.Controls.Add(Me.lblTPmin)
        Me.lblTPmin.BackColor = Color.Transparent
        Me.lblTPmin.FlatStyle = FlatStyle.Popup
        Me.lblTPmin.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblTPmin.Location = New Point(4, 48)
        Me.lblTPmin.Name = "lblTPmin"
        Me.lblTPmin.Size = New Size(58, 14)
        Me.lblTPmin.TabIndex = 531
        Me.lblTPmin.Tag = "12"
        Me.lblTPmin.Text = "VMin"
        Me.lblTPmin.TextAlign = ContentAlignment.MiddleRight
        '
        'lblTPmin_r
        '
        Me.pnEIK.Controls.Add(Me.lblTPmin_r)
        Me.lblTPmin_r.BackColor = Color.Transparent
        Me.lblTPmin_r.FlatStyle = FlatStyle.Popup
        Me.lblTPmin_r.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin_r.ForeColor = Color.DarkOrange
        Me.lblTPmin_r.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblTPmin_r.Location = New Point(119, 48)
        Me.lblTPmin_r.Name = "lblTPmin_r"
        Me.lblTPmin_r.Size = New Size(36, 14)
        Me.lblTPmin_r.TabIndex = 551
        Me.lblTPmin_r.Tag = "12"
        Me.lblTPmin_r.Text = "m³/h"
        Me.lblTPmin_r.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblTPmin_rr
        '
        Me.pnEIK.Controls.Add(Me.lblTPmin_rr)
        Me.lblTPmin_rr.BackColor = Color.Transparent
        Me.lblTPmin_rr.FlatStyle = FlatStyle.Popup
        Me.lblTPmin_rr.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPmin_rr.ForeColor = Color.DarkOrange
        Me.lblTPmin_rr.Location = New Point(186, 48)
        Me.lblTPmin_rr.Name = "lblTPmin_rr"
        Me.lblTPmin_rr.Size = New Size(51, 14)
        Me.lblTPmin_rr.TabIndex = 540
        Me.lblTPmin_rr.Tag = "12"
        Me.lblTPmin_rr.Text = "% Min"
        Me.lblTPmin_rr.TextAlign = ContentAlignment.MiddleLeft
        '
        'msjFiltro
        '
        Me.msjFiltro.ActiveLinkColor = Color.White
        Me.msjFiltro.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.msjFiltro.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.msjFiltro.ForeColor = Color.White
        Me.msjFiltro.LinkColor = Color.White
        Me.msjFiltro.Name = "msjFiltro"
        Me.msjFiltro.Size = New Size(0, 28)
        Me.msjFiltro.VisitedLinkColor = Color.White
        '
        'msjTotal
        '
        Me.msjTotal.ActiveLinkColor = Color.White
        Me.msjTotal.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.msjTotal.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.msjTotal.ForeColor = Color.White
        Me.msjTotal.LinkColor = Color.White
        Me.msjTotal.Name = "msjTotal"
        Me.msjTotal.Size = New Size(0, 28)
        Me.msjTotal.VisitedLinkColor = Color.White
        '
        's1
        '
        Me.s1.Name = "s1"
        Me.s1.Size = New Size(6, 31)
        '
        's2
        '
        Me.s2.Name = "s2"
        Me.s2.Size = New Size(6, 31)
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New Size(6, 31)
        '
        's4
        '
        Me.s4.Name = "s4"
        Me.s4.Size = New Size(6, 31)
        '
        'tsAlmacen
        '
        Me.tsAlmacen.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = My.Resources._24tabla
        Me.tsAlmacen.ImageTransparentColor = Color.Magenta
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Size = New Size(28, 28)
        '
        'tsBIM
        '
        Me.tsBIM.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsBIM.Image = CType(resources.GetObject("tsBIM.Image"), Image)
        Me.tsBIM.ImageTransparentColor = Color.Magenta
        Me.tsBIM.Name = "tsBIM"
        Me.tsBIM.Size = New Size(28, 28)
        Me.tsBIM.ToolTipText = "BIM"
        '
        'tsCalculo
        '
        Me.tsCalculo.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsCalculo.Image = My.Resources._24calcular
        Me.tsCalculo.ImageTransparentColor = Color.Magenta
        Me.tsCalculo.Name = "tsCalculo"
        Me.tsCalculo.Size = New Size(28, 28)
        '
        'tsDocumentos
        '
        Me.tsDocumentos.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Image = My.Resources._24documentos
        Me.tsDocumentos.ImageTransparentColor = Color.Magenta
        Me.tsDocumentos.Name = "tsDocumentos"
        Me.tsDocumentos.Size = New Size(28, 28)
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = My.Resources._24ficha
        Me.tsFicha.ImageTransparentColor = Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New Size(28, 28)
        '
        'tsFiltroNo
        '
        Me.tsFiltroNo.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsFiltroNo.Image = My.Resources._24filtrar_
        Me.tsFiltroNo.ImageTransparentColor = Color.Magenta
        Me.tsFiltroNo.Name = "tsFiltroNo"
        Me.tsFiltroNo.Size = New Size(28, 28)
        '
        'tsFiltroSi
        '
        Me.tsFiltroSi.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsFiltroSi.Image = My.Resources._24filtrar_1
        Me.tsFiltroSi.ImageTransparentColor = Color.Magenta
        Me.tsFiltroSi.Name = "tsFiltroSi"
        Me.tsFiltroSi.Size = New Size(28, 28)
        '
        'tsPB
        '
        Me.tsPB.BackColor = Color.White
        Me.tsPB.ForeColor = Color.FromArgb(0, 153, 89)
        Me.tsPB.Margin = New Padding(1)
        Me.tsPB.Name = "tsPB"
        Me.tsPB.Size = New Size(200, 29)
        Me.tsPB.Step = 1
        Me.tsPB.Style = ProgressBarStyle.Continuous
        Me.tsPB.Visible = False
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = My.Resources._24proyecto
        Me.tsProyecto.ImageTransparentColor = Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New Size(28, 28)
        '
        'tsReset
        '
        Me.tsReset.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = My.Resources._24nuevo
        Me.tsReset.ImageTransparentColor = Color.Magenta
        Me.tsReset.Name = "tsReset"
        Me.tsReset.Size = New Size(28, 28)
        '
        'tsSD
        '
        Me.tsSD.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsSD.Image = My.Resources._24silenciador
        Me.tsSD.ImageTransparentColor = Color.Magenta
        Me.tsSD.Name = "tsSD"
        Me.tsSD.Size = New Size(28, 28)
        Me.tsSD.Text = "ToolStripButton6"
        Me.tsSD.ToolTipText = "silenciador"
        '
        'tsSalir
        '
        Me.tsSalir.DisplayStyle = ToolStripItemDisplayStyle.Image
        Me.tsSalir.Image = My.Resources._24salir
        Me.tsSalir.ImageTransparentColor = Color.Magenta
        Me.tsSalir.Name = "tsSalir"
        Me.tsSalir.Size = New Size(28, 28)
        Me.tsSalir.ToolTipText = "Exit"
        '
        'txtCN12
        '
        Me.pnEIK.Controls.Add(Me.txtCN12)
        Me.txtCN12.BackColor = Color.White
        Me.txtCN12.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtCN12.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtCN12.Location = New Point(63, 29)
        Me.txtCN12.Name = "txtCN12"
        Me.txtCN12.Size = New Size(56, 14)
        Me.txtCN12.TabIndex = 533
        Me.txtCN12.Tag = ""
        Me.txtCN12.Text = "0"
        Me.txtCN12.TextAlign = ContentAlignment.MiddleRight
        '
        'txtCNmax
        '
        Me.pnEIK.Controls.Add(Me.txtCNmax)
        Me.txtCNmax.BackColor = Color.White
        Me.txtCNmax.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNmax.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtCNmax.Location = New Point(63, 67)
        Me.txtCNmax.Name = "txtCNmax"
        Me.txtCNmax.Size = New Size(56, 14)
        Me.txtCNmax.TabIndex = 549
        Me.txtCNmax.Tag = ""
        Me.txtCNmax.Text = "0"
        Me.txtCNmax.TextAlign = ContentAlignment.MiddleRight
        '
        'txtCNmin
        '
        Me.pnEIK.Controls.Add(Me.txtCNmin)
        Me.txtCNmin.BackColor = Color.White
        Me.txtCNmin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNmin.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtCNmin.Location = New Point(63, 48)
        Me.txtCNmin.Name = "txtCNmin"
        Me.txtCNmin.Size = New Size(56, 14)
        Me.txtCNmin.TabIndex = 550
        Me.txtCNmin.Tag = ""
        Me.txtCNmin.Text = "0"
        Me.txtCNmin.TextAlign = ContentAlignment.MiddleRight
        '
        'txtEK
        '
        Me.pnEIK.Controls.Add(Me.txtEK)
        Me.txtEK.BackColor = Color.Transparent
        Me.txtEK.FlatStyle = FlatStyle.Popup
        Me.txtEK.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtEK.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtEK.Location = New Point(29, 7)
        Me.txtEK.Name = "txtEK"
        Me.txtEK.Size = New Size(26, 14)
        Me.txtEK.TabIndex = 538
        Me.txtEK.Tag = "12"
        Me.txtEK.Text = "6,5"
        Me.txtEK.TextAlign = ContentAlignment.MiddleRight
        '
        'txtTPmax
        '
        Me.pnEIK.Controls.Add(Me.txtTPmax)
        Me.txtTPmax.BackColor = Color.White
        Me.txtTPmax.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtTPmax.Location = New Point(156, 67)
        Me.txtTPmax.Name = "txtTPmax"
        Me.txtTPmax.Size = New Size(29, 14)
        Me.txtTPmax.TabIndex = 535
        Me.txtTPmax.Tag = ""
        Me.txtTPmax.Text = "0"
        Me.txtTPmax.TextAlign = ContentAlignment.MiddleRight
        '
        'txtTPmin
        '
        Me.pnEIK.Controls.Add(Me.txtTPmin)
        Me.txtTPmin.BackColor = Color.White
        Me.txtTPmin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtTPmin.Location = New Point(156, 48)
        Me.txtTPmin.Name = "txtTPmin"
        Me.txtTPmin.Size = New Size(29, 14)
        Me.txtTPmin.TabIndex = 534
        Me.txtTPmin.Tag = ""
        Me.txtTPmin.Text = "0"
        Me.txtTPmin.TextAlign = ContentAlignment.MiddleRight
        '
        'visorHtml
        '
        Me.spnImg.Controls.Add(Me.visorHtml)
        Me.visorHtml.Dock = DockStyle.Fill
        Me.visorHtml.Location = New Point(5, 5)
        Me.visorHtml.MinimumSize = New Size(20, 20)
        Me.visorHtml.Name = "visorHtml"
        Me.visorHtml.Size = New Size(87, 34)
        Me.visorHtml.TabIndex = 1
        '
        'lblQTTr, txtQTT_C
        '
        Me.lblQTTr.Location = New System.Drawing.Point(4, 4)
        Me.lblQTTr.Name = "lblQTTr"
        Me.lblQTTr.Size = New System.Drawing.Size(150, 18)
        Me.lblQTTr.BackColor = System.Drawing.Color.Transparent
        Me.txtQTT_C.Location = New System.Drawing.Point(160, 4)
        Me.txtQTT_C.Name = "txtQTT_C"
        Me.txtQTT_C.Size = New System.Drawing.Size(60, 18)
        Me.txtQTT_C.BackColor = System.Drawing.Color.White
        Me.txtQTT_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQTT_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnResAgua.Controls.Add(Me.lblQTTr)
        Me.pnResAgua.Controls.Add(Me.txtQTT_C)
        '
        'lblAPWr, txtAPWr_C
        '
        Me.lblAPWr.Location = New System.Drawing.Point(4, 24)
        Me.lblAPWr.Name = "lblAPWr"
        Me.lblAPWr.Size = New System.Drawing.Size(150, 18)
        Me.lblAPWr.BackColor = System.Drawing.Color.Transparent
        Me.txtAPWr_C.Location = New System.Drawing.Point(160, 24)
        Me.txtAPWr_C.Name = "txtAPWr_C"
        Me.txtAPWr_C.Size = New System.Drawing.Size(60, 18)
        Me.txtAPWr_C.BackColor = System.Drawing.Color.White
        Me.txtAPWr_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnResAgua.Controls.Add(Me.lblAPWr)
        Me.pnResAgua.Controls.Add(Me.txtAPWr_C)
        '
        'lblCWr, txtCWr_C
        '
        Me.lblCWr.Location = New System.Drawing.Point(4, 44)
        Me.lblCWr.Name = "lblCWr"
        Me.lblCWr.Size = New System.Drawing.Size(150, 18)
        Me.lblCWr.BackColor = System.Drawing.Color.Transparent
        Me.txtCWr_C.Location = New System.Drawing.Point(160, 44)
        Me.txtCWr_C.Name = "txtCWr_C"
        Me.txtCWr_C.Size = New System.Drawing.Size(60, 18)
        Me.txtCWr_C.BackColor = System.Drawing.Color.White
        Me.txtCWr_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnResAgua.Controls.Add(Me.lblCWr)
        Me.pnResAgua.Controls.Add(Me.txtCWr_C)
        '
        'lblTEWr, txtTEWr_C
        '
        Me.lblTEWr.Location = New System.Drawing.Point(4, 64)
        Me.lblTEWr.Name = "lblTEWr"
        Me.lblTEWr.Size = New System.Drawing.Size(150, 18)
        Me.lblTEWr.BackColor = System.Drawing.Color.Transparent
        Me.txtTEWr_C.Location = New System.Drawing.Point(160, 64)
        Me.txtTEWr_C.Name = "txtTEWr_C"
        Me.txtTEWr_C.Size = New System.Drawing.Size(60, 18)
        Me.txtTEWr_C.BackColor = System.Drawing.Color.White
        Me.txtTEWr_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTEWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnResAgua.Controls.Add(Me.lblTEWr)
        Me.pnResAgua.Controls.Add(Me.txtTEWr_C)
        '
        'lblTSWr, txtTSWr_C
        '
        Me.lblTSWr.Location = New System.Drawing.Point(4, 84)
        Me.lblTSWr.Name = "lblTSWr"
        Me.lblTSWr.Size = New System.Drawing.Size(150, 18)
        Me.lblTSWr.BackColor = System.Drawing.Color.Transparent
        Me.txtTSWr_C.Location = New System.Drawing.Point(160, 84)
        Me.txtTSWr_C.Name = "txtTSWr_C"
        Me.txtTSWr_C.Size = New System.Drawing.Size(60, 18)
        Me.txtTSWr_C.BackColor = System.Drawing.Color.White
        Me.txtTSWr_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTSWr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnResAgua.Controls.Add(Me.lblTSWr)
        Me.pnResAgua.Controls.Add(Me.txtTSWr_C)
        '
        'lblTRr, txtTRr_C
        '
        Me.lblTRr.Location = New System.Drawing.Point(4, 104)
        Me.lblTRr.Name = "lblTRr"
        Me.lblTRr.Size = New System.Drawing.Size(150, 18)
        Me.lblTRr.BackColor = System.Drawing.Color.Transparent
        Me.txtTRr_C.Location = New System.Drawing.Point(160, 104)
        Me.txtTRr_C.Name = "txtTRr_C"
        Me.txtTRr_C.Size = New System.Drawing.Size(60, 18)
        Me.txtTRr_C.BackColor = System.Drawing.Color.White
        Me.txtTRr_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTRr_C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnResAgua.Controls.Add(Me.lblTRr)
        Me.pnResAgua.Controls.Add(Me.txtTRr_C)
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Location = New System.Drawing.Point(230, 4)
        Me.Label39.Size = New System.Drawing.Size(40, 18)
        Me.pnResAgua.Controls.Add(Me.Label39)
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Right), AnchorStyles)
        Me.tsMenu.BackColor = Color.FromArgb(0, 153, 89)
        Me.tsMenu.Dock = DockStyle.None
        Me.tsMenu.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New Size(24, 24)
        Me.tsMenu.Location = New Point(643, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New Size(340, 31)
        Me.tsMenu.TabIndex = 383
        '
        'Botonera
        '
        Me.Botonera.BackColor = Color.White
        Me.Botonera.Font = New Font("Verdana", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Botonera.ForeColor = Color.White
        Me.Botonera.Location = New Point(4, 2)
        Me.Botonera.Margin = New Padding(4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.RightToLeft = RightToLeft.No
        Me.Botonera.Size = New Size(627, 24)
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), Hashtable)
        '
        'spnImg
        '
        Me.spnImg.BackColor = Color.WhiteSmoke
        Me.spnImg.Font = New Font("Verdana", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.spnImg.Location = New Point(443, 35)
        Me.spnImg.Name = "spnImg"
        Me.spnImg.Padding = New Padding(5)
        Me.spnImg.Size = New Size(97, 44)
        Me.spnImg.TabIndex = 347
        Me.spnImg.Tag = "Imagenes"
        '
        'pnEIK
        '
        Me.pnEIK.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.pnEIK.Location = New Point(3, 4)
        Me.pnEIK.Name = "pnEIK"
        Me.pnEIK.Size = New Size(243, 91)
        Me.pnEIK.TabIndex = 553
        Me.pnEIK.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = Color.Transparent
        Me.Label2.FlatStyle = FlatStyle.Popup
        Me.Label2.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = Color.DarkOrange
        Me.Label2.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label2.Location = New Point(378, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(36, 14)
        Me.Label2.TabIndex = 547
        Me.Label2.Tag = "12"
        Me.Label2.Text = "m³/h"
        Me.Label2.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = Color.Transparent
        Me.Label3.FlatStyle = FlatStyle.Popup
        Me.Label3.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = Color.DarkOrange
        Me.Label3.ImageAlign = ContentAlignment.MiddleLeft
        Me.Label3.Location = New Point(378, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(36, 14)
        Me.Label3.TabIndex = 548
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m³/h"
        Me.Label3.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblIntervalo
        '
        Me.lblIntervalo.BackColor = Color.Transparent
        Me.lblIntervalo.FlatStyle = FlatStyle.Popup
        Me.lblIntervalo.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntervalo.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblIntervalo.Location = New Point(250, 9)
        Me.lblIntervalo.Name = "lblIntervalo"
        Me.lblIntervalo.Size = New Size(163, 14)
        Me.lblIntervalo.TabIndex = 546
        Me.lblIntervalo.Tag = "12"
        Me.lblIntervalo.Text = "Intervalo"
        Me.lblIntervalo.TextAlign = ContentAlignment.MiddleLeft
        '
        'lblVZUmin
        '
        Me.lblVZUmin.BackColor = Color.Transparent
        Me.lblVZUmin.FlatStyle = FlatStyle.Popup
        Me.lblVZUmin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmin.ForeColor = Color.FromArgb(153, 0, 0)
        Me.lblVZUmin.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblVZUmin.Location = New Point(264, 31)
        Me.lblVZUmin.Name = "lblVZUmin"
        Me.lblVZUmin.Size = New Size(58, 14)
        Me.lblVZUmin.TabIndex = 545
        Me.lblVZUmin.Tag = "12"
        Me.lblVZUmin.Text = "Min."
        Me.lblVZUmin.TextAlign = ContentAlignment.MiddleRight
        '
        'lblVZUmax
        '
        Me.lblVZUmax.BackColor = Color.Transparent
        Me.lblVZUmax.FlatStyle = FlatStyle.Popup
        Me.lblVZUmax.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmax.ForeColor = Color.FromArgb(153, 0, 0)
        Me.lblVZUmax.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblVZUmax.Location = New Point(264, 54)
        Me.lblVZUmax.Name = "lblVZUmax"
        Me.lblVZUmax.Size = New Size(58, 14)
        Me.lblVZUmax.TabIndex = 544
        Me.lblVZUmax.Tag = "12"
        Me.lblVZUmax.Text = "Max."
        Me.lblVZUmax.TextAlign = ContentAlignment.MiddleRight
        '
        'txtVZUmin
        '
        Me.txtVZUmin.BackColor = Color.White
        Me.txtVZUmin.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUmin.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVZUmin.Location = New Point(322, 31)
        Me.txtVZUmin.Name = "txtVZUmin"
        Me.txtVZUmin.Size = New Size(56, 14)
        Me.txtVZUmin.TabIndex = 543
        Me.txtVZUmin.Tag = ""
        Me.txtVZUmin.TextAlign = ContentAlignment.MiddleRight
        '
        'txtVZUMax
        '
        Me.txtVZUMax.BackColor = Color.White
        Me.txtVZUMax.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUMax.ForeColor = Color.FromArgb(0, 0, 254)
        Me.txtVZUMax.Location = New Point(322, 54)
        Me.txtVZUMax.Name = "txtVZUMax"
        Me.txtVZUMax.Size = New Size(56, 14)
        Me.txtVZUMax.TabIndex = 542
        Me.txtVZUMax.Tag = ""
        Me.txtVZUMax.TextAlign = ContentAlignment.MiddleRight
        '
        'lblIL
        '
        Me.lblIL.BackColor = Color.Transparent
        Me.lblIL.FlatStyle = FlatStyle.Popup
        Me.lblIL.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblIL.ForeColor = Color.FromArgb(0, 159, 89)
        Me.lblIL.ImageAlign = ContentAlignment.MiddleLeft
        Me.lblIL.Location = New Point(3, 45)
        Me.lblIL.Name = "lblIL"
        Me.lblIL.Size = New Size(211, 28)
        Me.lblIL.TabIndex = 632
        Me.lblIL.Tag = "12"
        Me.lblIL.Text = "Perdida por insercion"
        Me.lblIL.TextAlign = ContentAlignment.MiddleRight
        '
        'r250il
        '
        Me.r250il.BackColor = Color.White
        Me.r250il.BorderStyle = BorderStyle.FixedSingle
        Me.r250il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r250il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r250il.Location = New Point(295, 58)
        Me.r250il.Name = "r250il"
        Me.r250il.Size = New Size(30, 18)
        Me.r250il.TabIndex = 634
        Me.r250il.Tag = ""
        Me.r250il.Text = "0"
        Me.r250il.TextAlign = ContentAlignment.MiddleRight
        '
        'r500il
        '
        Me.r500il.BackColor = Color.White
        Me.r500il.BorderStyle = BorderStyle.FixedSingle
        Me.r500il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r500il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r500il.Location = New Point(322, 58)
        Me.r500il.Name = "r500il"
        Me.r500il.Size = New Size(30, 18)
        Me.r500il.TabIndex = 636
        Me.r500il.Tag = ""
        Me.r500il.Text = "0"
        Me.r500il.TextAlign = ContentAlignment.MiddleRight
        '
        'r1000il
        '
        Me.r1000il.BackColor = Color.White
        Me.r1000il.BorderStyle = BorderStyle.FixedSingle
        Me.r1000il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r1000il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r1000il.Location = New Point(349, 58)
        Me.r1000il.Name = "r1000il"
        Me.r1000il.Size = New Size(30, 18)
        Me.r1000il.TabIndex = 637
        Me.r1000il.Tag = ""
        Me.r1000il.Text = "0"
        Me.r1000il.TextAlign = ContentAlignment.MiddleRight
        '
        'r2000il
        '
        Me.r2000il.BackColor = Color.White
        Me.r2000il.BorderStyle = BorderStyle.FixedSingle
        Me.r2000il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r2000il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r2000il.Location = New Point(377, 58)
        Me.r2000il.Name = "r2000il"
        Me.r2000il.Size = New Size(30, 18)
        Me.r2000il.TabIndex = 638
        Me.r2000il.Tag = ""
        Me.r2000il.Text = "0"
        Me.r2000il.TextAlign = ContentAlignment.MiddleRight
        '
        'r4000il
        '
        Me.r4000il.BackColor = Color.White
        Me.r4000il.BorderStyle = BorderStyle.FixedSingle
        Me.r4000il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r4000il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r4000il.Location = New Point(404, 58)
        Me.r4000il.Name = "r4000il"
        Me.r4000il.Size = New Size(30, 18)
        Me.r4000il.TabIndex = 639
        Me.r4000il.Tag = ""
        Me.r4000il.Text = "0"
        Me.r4000il.TextAlign = ContentAlignment.MiddleRight
        '
        'r8000il
        '
        Me.r8000il.BackColor = Color.White
        Me.r8000il.BorderStyle = BorderStyle.FixedSingle
        Me.r8000il.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.r8000il.ForeColor = Color.FromArgb(0, 0, 254)
        Me.r8000il.Location = New Point(431, 58)
        Me.r8000il.Name = "r8000il"
        Me.r8000il.Size = New Size(30, 18)
        Me.r8000il.TabIndex = 640
        Me.r8000il.Tag = ""
        Me.r8000il.Text = "0"
        Me.r8000il.TextAlign = ContentAlignment.MiddleRight
        '
        'pnResAgua
        '
        Me.pnResAgua.Location = New Point(3, 4)
        Me.pnResAgua.Name = "pnResAgua"
        Me.pnResAgua.Size = New Size(280, 130)
        Me.pnResAgua.Visible = False
        '
        'frmVAS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(989, 612)
        Me.Name = "frmVAS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        Me.pnOpciones.ResumeLayout(False)
        Me.pnBateria.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnDatos.ResumeLayout(False)
        Me.spnResultado.ResumeLayout(False)
        Me.pnMinimo.ResumeLayout(False)
        Me.pnMaximo.ResumeLayout(False)
        Me.pnLim.ResumeLayout(False)
        Me.pnIL.ResumeLayout(False)
        Me.pnResAgua.ResumeLayout(False)
        Me.pnEIK.ResumeLayout(False)
        Me.spnImg.ResumeLayout(False)
        Me.pnGrid.ResumeLayout(False)
        Me.tsMenu.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

End Class
