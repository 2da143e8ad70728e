<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlmCOMBI
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlmDif))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnDatos = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgModels = New belvovia.controles.miDGW()
        Me.lblAviso = New System.Windows.Forms.Label()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsBorrar = New System.Windows.Forms.ToolStripButton()
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.Panel2)
        Me.pnTotal.Location = New System.Drawing.Point(0, 32)
        Me.pnTotal.Size = New System.Drawing.Size(894, 450)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Text = ""
        '
        'btnDatos
        '
        Me.btnDatos.ImageStream = CType(resources.GetObject("btnDatos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.btnDatos.TransparentColor = System.Drawing.Color.Transparent
        Me.btnDatos.Images.SetKeyName(0, "")
        Me.btnDatos.Images.SetKeyName(1, "")
        Me.btnDatos.Images.SetKeyName(2, "")
        Me.btnDatos.Images.SetKeyName(3, "")
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.dgModels)
        Me.Panel2.Controls.Add(Me.lblAviso)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(894, 450)
        Me.Panel2.TabIndex = 180
        '
        'dgModels
        '
        Me.dgModels.AllowUserToAddRows = False
        Me.dgModels.AllowUserToDeleteRows = False
        Me.dgModels.AllowUserToOrderColumns = True
        Me.dgModels.AllowUserToResizeColumns = False
        Me.dgModels.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgModels.autoajuste = True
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
        Me.dgModels.Size = New System.Drawing.Size(892, 448)
        Me.dgModels.TabIndex = 479
        '
        'lblAviso
        '
        Me.lblAviso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAviso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAviso.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAviso.ForeColor = System.Drawing.Color.White
        Me.lblAviso.Location = New System.Drawing.Point(235, 170)
        Me.lblAviso.Name = "lblAviso"
        Me.lblAviso.Size = New System.Drawing.Size(455, 82)
        Me.lblAviso.TabIndex = 11
        Me.lblAviso.Text = "P L E A S E    W A I T "
        Me.lblAviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAviso.Visible = False
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBorrar, Me.tsImprimir, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(787, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(98, 31)
        Me.tsMenu.TabIndex = 382
        '
        'tsBorrar
        '
        Me.tsBorrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBorrar.Image = My.Resources.Resources._24borrar
        Me.tsBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBorrar.Name = "tsBorrar"
        Me.tsBorrar.Size = New System.Drawing.Size(28, 28)
        Me.tsBorrar.ToolTipText = "Borrar"
        '
        'tsImprimir
        '
        Me.tsImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsImprimir.Image = My.Resources.Resources._24imprimir
        Me.tsImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsImprimir.Name = "tsImprimir"
        Me.tsImprimir.Size = New System.Drawing.Size(28, 28)
        Me.tsImprimir.ToolTipText = "Imprimir"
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
        Me.tsSalir.ToolTipText = "Exit"
        '
        'frmAlmDif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 482)
        Me.MinimumSize = New System.Drawing.Size(775, 505)
        Me.Name = "frmAlmDif"
        Me.Text = "Almacen Difusores"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDatos As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblAviso As System.Windows.Forms.Label
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsBorrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgModels As controles.miDGW
End Class
