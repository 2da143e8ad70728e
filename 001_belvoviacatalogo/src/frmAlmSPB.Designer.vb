<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlmSPB
    Inherits belvovia.controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsProyecto = New System.Windows.Forms.ToolStripButton()
        Me.tsBorrar = New System.Windows.Forms.ToolStripButton()
        Me.tsImprimir = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnGrid = New System.Windows.Forms.Panel()
        Me.lblAviso = New System.Windows.Forms.Label()
        Me.dgAlmacen = New belvovia.controles.miDGW()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgAlmacen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnGrid)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTotal.Location = New System.Drawing.Point(0, 0)
        Me.pnTotal.Size = New System.Drawing.Size(677, 371)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(677, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(677, 32)
        Me.miTitulo.Text = "Tabla SPB"
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsProyecto, Me.tsBorrar, Me.tsImprimir, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(549, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(126, 31)
        Me.tsMenu.TabIndex = 381
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Image = My.Resources.Resources._24proyecto
        Me.tsProyecto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New System.Drawing.Size(28, 28)
        Me.tsProyecto.ToolTipText = "Proyecto"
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
        'pnGrid
        '
        Me.pnGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnGrid.Controls.Add(Me.lblAviso)
        Me.pnGrid.Controls.Add(Me.dgAlmacen)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(677, 371)
        Me.pnGrid.TabIndex = 382
        '
        'lblAviso
        '
        Me.lblAviso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAviso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAviso.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAviso.ForeColor = System.Drawing.Color.White
        Me.lblAviso.Location = New System.Drawing.Point(110, 125)
        Me.lblAviso.Name = "lblAviso"
        Me.lblAviso.Size = New System.Drawing.Size(455, 82)
        Me.lblAviso.TabIndex = 478
        Me.lblAviso.Text = "P L E A S E    W A I T "
        Me.lblAviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAviso.Visible = False
        '
        'dgAlmacen
        '
        Me.dgAlmacen.AllowUserToAddRows = False
        Me.dgAlmacen.AllowUserToDeleteRows = False
        Me.dgAlmacen.AllowUserToOrderColumns = True
        Me.dgAlmacen.AllowUserToResizeColumns = False
        Me.dgAlmacen.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgAlmacen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgAlmacen.autoajuste = True
        Me.dgAlmacen.BackgroundColor = System.Drawing.Color.White
        Me.dgAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgAlmacen.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgAlmacen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAlmacen.EnableHeadersVisualStyles = False
        Me.dgAlmacen.GridColor = System.Drawing.Color.DimGray
        Me.dgAlmacen.Location = New System.Drawing.Point(0, 34)
        Me.dgAlmacen.MultiSelect = False
        Me.dgAlmacen.Name = "dgAlmacen"
        Me.dgAlmacen.ReadOnly = True
        Me.dgAlmacen.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgAlmacen.RowHeadersVisible = False
        Me.dgAlmacen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgAlmacen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAlmacen.Size = New System.Drawing.Size(675, 324)
        Me.dgAlmacen.TabIndex = 477
        '
        'frmAlmSPB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(677, 371)
        Me.Name = "frmAlmSPB"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgAlmacen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tsProyecto As ToolStripButton
    Friend WithEvents tsBorrar As ToolStripButton
    Friend WithEvents tsImprimir As ToolStripButton
    Friend WithEvents s4 As ToolStripSeparator
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents pnGrid As Panel
    Friend WithEvents dgAlmacen As belvovia.controles.miDGW
    Friend WithEvents lblAviso As Label
End Class
