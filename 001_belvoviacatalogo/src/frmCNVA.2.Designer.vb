Partial Class frmCNVA
    Inherits belvovia.controles.frmBaseA

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCNVA))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Botonera.TabIndex = 351
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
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
        Me.dgModels.Size = New System.Drawing.Size(989, 259)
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
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsPB, Me.msjTotal, Me.btnInfo, Me.s1, Me.tsBIM, Me.tsCalculo, Me.tsReset, Me.s2, Me.tsFiltroSi, Me.msjFiltro, Me.tsFiltroNo, Me.s3, Me.tsConfor, Me.tsProyecto, Me.tsFicha, Me.tsAlmacen, Me.tsDocumentos, Me.s4, Me.tsSalir})
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(622, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(368, 31)
        Me.tsMenu.TabIndex = 383
        '
        'tsPB
        '
        Me.tsPB.BackColor = System.Drawing.Color.White
        Me.tsPB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsPB.Margin = New System.Windows.Forms.Padding(1)
        Me.tsPB.Name = "tsPB"
        Me.tsPB.Size = New System.Drawing.Size(200, 29)
        Me.tsPB.Step = 1
        Me.tsPB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.tsPB.Visible = False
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
        Me.btnInfo.Image = Global.belvovia.catalogo.My.Resources.Resources._24informacion
        Me.btnInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(28, 28)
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
        Me.tsCalculo.Image = Global.belvovia.catalogo.My.Resources.Resources._24calcular
        Me.tsCalculo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCalculo.Name = "tsCalculo"
        Me.tsCalculo.Size = New System.Drawing.Size(28, 28)
        '
        'tsReset
        '
        Me.tsReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = Global.belvovia.catalogo.My.Resources.Resources._24nuevo
        Me.tsReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReset.Name = "tsReset"
        Me.tsReset.Size = New System.Drawing.Size(28, 28)
        '
        's2
        '
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(6, 31)
        '
        'tsFiltroSi
        '
        Me.tsFiltroSi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFiltroSi.Image = Global.belvovia.catalogo.My.Resources.Resources._24filtrar_1
        Me.tsFiltroSi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFiltroSi.Name = "tsFiltroSi"
        Me.tsFiltroSi.Size = New System.Drawing.Size(28, 28)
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
        Me.tsFiltroNo.Image = Global.belvovia.catalogo.My.Resources.Resources._24filtrar_
        Me.tsFiltroNo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFiltroNo.Name = "tsFiltroNo"
        Me.tsFiltroNo.Size = New System.Drawing.Size(28, 28)
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(6, 31)
        '
        'tsConfor
        '
        Me.tsConfor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsConfor.Image = Global.belvovia.catalogo.My.Resources.Resources._24confor
        Me.tsConfor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsConfor.Name = "tsConfor"
        Me.tsConfor.Size = New System.Drawing.Size(28, 28)
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = Global.belvovia.catalogo.My.Resources.Resources._24proyecto
        Me.tsProyecto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New System.Drawing.Size(28, 28)
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFicha.Image = Global.belvovia.catalogo.My.Resources.Resources._24ficha
        Me.tsFicha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New System.Drawing.Size(28, 28)
        '
        'tsAlmacen
        '
        Me.tsAlmacen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = Global.belvovia.catalogo.My.Resources.Resources._24tabla
        Me.tsAlmacen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Size = New System.Drawing.Size(28, 28)
        '
        'tsDocumentos
        '
        Me.tsDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Image = Global.belvovia.catalogo.My.Resources.Resources._24documentos
        Me.tsDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDocumentos.Name = "tsDocumentos"
        Me.tsDocumentos.Size = New System.Drawing.Size(28, 28)
        '
        's4
        '
        Me.s4.Name = "s4"
        Me.s4.Size = New System.Drawing.Size(6, 31)
        '
        'tsSalir
        '
        Me.tsSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSalir.Image = Global.belvovia.catalogo.My.Resources.Resources._24salir
        Me.tsSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSalir.Name = "tsSalir"
        Me.tsSalir.Size = New System.Drawing.Size(28, 28)
        Me.tsSalir.ToolTipText = "Exit"
        '
        'txtSpfr
        '
        Me.txtSpfr.BackColor = System.Drawing.Color.Transparent
        Me.txtSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpfr.ForeColor = System.Drawing.Color.DimGray
        Me.txtSpfr.Location = New System.Drawing.Point(262, 23)
        Me.txtSpfr.Name = "txtSpfr"
        Me.txtSpfr.Size = New System.Drawing.Size(70, 15)
        Me.txtSpfr.TabIndex = 611
        Me.txtSpfr.Text = "0"
        Me.txtSpfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSpfr
        '
        Me.lblSpfr.BackColor = System.Drawing.Color.Transparent
        Me.lblSpfr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSpfr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpfr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblSpfr.Location = New System.Drawing.Point(38, 23)
        Me.lblSpfr.Name = "lblSpfr"
        Me.lblSpfr.Size = New System.Drawing.Size(190, 15)
        Me.lblSpfr.TabIndex = 609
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
        Me.Label57.Location = New System.Drawing.Point(335, 23)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(83, 15)
        Me.Label57.TabIndex = 610
        Me.Label57.Tag = "12"
        Me.Label57.Text = "kW/[m³/s]"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCNVA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(989, 612)
        Me.Name = "frmCNVA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.spcGrande.Panel1.ResumeLayout(False)
        Me.spcGrande.Panel2.ResumeLayout(False)
        CType(Me.spcGrande, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrande.ResumeLayout(False)
        Me.spnInicio.ResumeLayout(False)
        Me.pnCarcasa.ResumeLayout(False)
        Me.pnCarcasa.PerformLayout()
        Me.pnOpciones.ResumeLayout(False)
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        Me.MiPanelTitulo1.ResumeLayout(False)
        Me.pnVr.ResumeLayout(False)
        Me.pnVr.PerformLayout()
        Me.pnRegulacion.ResumeLayout(False)
        Me.pnVmotor.ResumeLayout(False)
        Me.pnDatos.ResumeLayout(False)
        Me.pnPrimario.ResumeLayout(False)
        Me.pnPrimario.PerformLayout()
        Me.pnTubos.ResumeLayout(False)
        CType(Me.picDibu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCNV, System.ComponentModel.ISupportInitialize).EndInit()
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
