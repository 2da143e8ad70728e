<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlmacenDISA
    Inherits belvovia.controles.frmBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgAlmacen As belvovia.controles.nuevoDG
    Friend WithEvents tbDatos As System.Windows.Forms.ToolBar
    Friend WithEvents Proyecto As System.Windows.Forms.ToolBarButton
    Friend WithEvents Borrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents j As System.Windows.Forms.ToolBarButton
    Friend WithEvents Salir As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnDatos As System.Windows.Forms.ImageList
    Friend WithEvents lblAviso As System.Windows.Forms.Label

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlmacenDISA))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dgAlmacen = New belvovia.controles.nuevoDG
        Me.tbDatos = New System.Windows.Forms.ToolBar
        Me.Proyecto = New System.Windows.Forms.ToolBarButton
        Me.Borrar = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.j = New System.Windows.Forms.ToolBarButton
        Me.Salir = New System.Windows.Forms.ToolBarButton
        Me.btnDatos = New System.Windows.Forms.ImageList(Me.components)
        Me.lblAviso = New System.Windows.Forms.Label
        Me.pnTotal.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgAlmacen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.Panel2)
        Me.pnTotal.Controls.Add(Me.tbDatos)
        Me.pnTotal.Size = New System.Drawing.Size(771, 477)
        Me.pnTotal.Controls.SetChildIndex(Me.tbDatos, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.Panel2, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.dgAlmacen)
        Me.Panel2.Location = New System.Drawing.Point(2, 51)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(753, 425)
        Me.Panel2.TabIndex = 179
        '
        'dgAlmacen
        '
        Me.dgAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgAlmacen.DataMember = My.Resources.NBS150.Combinaciones
        Me.dgAlmacen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAlmacen.FlatMode = True
        Me.dgAlmacen.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgAlmacen.Location = New System.Drawing.Point(0, 0)
        Me.dgAlmacen.Name = "dgAlmacen"
        Me.dgAlmacen.Size = New System.Drawing.Size(751, 423)
        Me.dgAlmacen.TabIndex = 0
        '
        'tbDatos
        '
        Me.tbDatos.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbDatos.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.Proyecto, Me.Borrar, Me.Imprimir, Me.j, Me.Salir})
        Me.tbDatos.ButtonSize = New System.Drawing.Size(24, 24)
        Me.tbDatos.Dock = System.Windows.Forms.DockStyle.None
        Me.tbDatos.DropDownArrows = True
        Me.tbDatos.ImageList = Me.btnDatos
        Me.tbDatos.Location = New System.Drawing.Point(624, 8)
        Me.tbDatos.Name = "tbDatos"
        Me.tbDatos.ShowToolTips = True
        Me.tbDatos.Size = New System.Drawing.Size(136, 36)
        Me.tbDatos.TabIndex = 181
        '
        'Proyecto
        '
        Me.Proyecto.ImageIndex = 0
        Me.Proyecto.Name = "Proyecto"
        Me.Proyecto.Tag = "proyecto"
        '
        'Borrar
        '
        Me.Borrar.ImageIndex = 1
        Me.Borrar.Name = "Borrar"
        Me.Borrar.Tag = "Borrar"
        '
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 2
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.Tag = "Imprimir"
        '
        'j
        '
        Me.j.Enabled = False
        Me.j.Name = "j"
        Me.j.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.j.Tag = "j"
        '
        'Salir
        '
        Me.Salir.ImageIndex = 3
        Me.Salir.Name = "Salir"
        Me.Salir.Tag = "Salir"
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
        'lblAviso
        '
        Me.lblAviso.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAviso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAviso.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAviso.ForeColor = System.Drawing.Color.White
        Me.lblAviso.Location = New System.Drawing.Point(158, 197)
        Me.lblAviso.Name = "lblAviso"
        Me.lblAviso.Size = New System.Drawing.Size(455, 82)
        Me.lblAviso.TabIndex = 10
        Me.lblAviso.Text = "P L E A S E    W A I T "
        Me.lblAviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAviso.Visible = False
        '
        'frmAlmacenDISA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(771, 477)
        Me.Controls.Add(Me.lblAviso)
        Me.Name = "frmAlmacenDISA"
        Me.hpForm.SetShowHelp(Me, True)
        Me.Text = "frmMemoria"
        Me.Controls.SetChildIndex(Me.pnTotal, 0)
        Me.Controls.SetChildIndex(Me.lblAviso, 0)
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgAlmacen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
