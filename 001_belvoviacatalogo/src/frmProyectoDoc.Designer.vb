Partial Class frmProyectoDoc
    Inherits belvovia.controles.frmBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents btnBusca As System.Windows.Forms.ToolBarButton
    Friend WithEvents dgProyectos As belvovia.controles.nuevoDG
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblArchivo As System.Windows.Forms.Label
    Friend WithEvents lblTam As System.Windows.Forms.Label
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbProDoc As System.Windows.Forms.ToolBar
    Friend WithEvents btnBorra As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents btnGrabar As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCancel As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnModifica As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents botones As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblDatosPro As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProyectoDoc))
        Me.botones = New System.Windows.Forms.ImageList(Me.components)
        Me.tbProDoc = New System.Windows.Forms.ToolBar
        Me.btnBusca = New System.Windows.Forms.ToolBarButton
        Me.btnModifica = New System.Windows.Forms.ToolBarButton
        Me.btnBorra = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.btnGrabar = New System.Windows.Forms.ToolBarButton
        Me.btnCancel = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.btnSalir = New System.Windows.Forms.ToolBarButton
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.dgProyectos = New belvovia.controles.nuevoDG
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.lblArchivo = New System.Windows.Forms.Label
        Me.lblTam = New System.Windows.Forms.Label
        Me.lblFecha = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblDescripcion = New System.Windows.Forms.Label
        Me.lblNombre = New System.Windows.Forms.Label
        Me.lblDatosPro = New System.Windows.Forms.Label
        Me.pnTotal.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.dgProyectos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.lblDatosPro)
        Me.pnTotal.Controls.Add(Me.Label2)
        Me.pnTotal.Controls.Add(Me.lblFecha)
        Me.pnTotal.Controls.Add(Me.lblTam)
        Me.pnTotal.Controls.Add(Me.lblArchivo)
        Me.pnTotal.Controls.Add(Me.lblNombre)
        Me.pnTotal.Controls.Add(Me.txtNombre)
        Me.pnTotal.Controls.Add(Me.txtDescripcion)
        Me.pnTotal.Controls.Add(Me.lblDescripcion)
        Me.pnTotal.Controls.Add(Me.pnlGrid)
        Me.pnTotal.Controls.Add(Me.tbProDoc)
        Me.pnTotal.Size = New System.Drawing.Size(567, 367)
        Me.pnTotal.Controls.SetChildIndex(Me.tbProDoc, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.pnlGrid, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblDescripcion, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.txtDescripcion, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblNombre, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblArchivo, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblTam, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblFecha, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.Label2, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblDatosPro, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'botones
        '
        Me.botones.ImageStream = CType(resources.GetObject("botones.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.botones.TransparentColor = System.Drawing.Color.Transparent
        Me.botones.Images.SetKeyName(0, "")
        Me.botones.Images.SetKeyName(1, "")
        Me.botones.Images.SetKeyName(2, "")
        Me.botones.Images.SetKeyName(3, "")
        Me.botones.Images.SetKeyName(4, "")
        Me.botones.Images.SetKeyName(5, "")
        '
        'tbProDoc
        '
        Me.tbProDoc.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbProDoc.AutoSize = False
        Me.tbProDoc.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnBusca, Me.btnModifica, Me.btnBorra, Me.ToolBarButton2, Me.btnGrabar, Me.btnCancel, Me.ToolBarButton1, Me.ToolBarButton3, Me.btnSalir})
        Me.tbProDoc.ButtonSize = New System.Drawing.Size(24, 24)
        Me.tbProDoc.Divider = False
        Me.tbProDoc.Dock = System.Windows.Forms.DockStyle.None
        Me.tbProDoc.DropDownArrows = True
        Me.tbProDoc.ImageList = Me.botones
        Me.tbProDoc.Location = New System.Drawing.Point(464, 264)
        Me.tbProDoc.Name = "tbProDoc"
        Me.tbProDoc.ShowToolTips = True
        Me.tbProDoc.Size = New System.Drawing.Size(96, 96)
        Me.tbProDoc.TabIndex = 104
        '
        'btnBusca
        '
        Me.btnBusca.ImageIndex = 0
        Me.btnBusca.Name = "btnBusca"
        Me.btnBusca.Tag = "Busca"
        '
        'btnModifica
        '
        Me.btnModifica.ImageIndex = 1
        Me.btnModifica.Name = "btnModifica"
        Me.btnModifica.Tag = "Modifica"
        '
        'btnBorra
        '
        Me.btnBorra.ImageIndex = 2
        Me.btnBorra.Name = "btnBorra"
        Me.btnBorra.Tag = "Borra"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Enabled = False
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Tag = "tb1"
        '
        'btnGrabar
        '
        Me.btnGrabar.ImageIndex = 3
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Tag = "Graba"
        '
        'btnCancel
        '
        Me.btnCancel.ImageIndex = 4
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Tag = "Cancel"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Enabled = False
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "tb2"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Enabled = False
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "tb3"
        '
        'btnSalir
        '
        Me.btnSalir.ImageIndex = 5
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Tag = "Salir"
        '
        'pnlGrid
        '
        Me.pnlGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.pnlGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrid.Controls.Add(Me.dgProyectos)
        Me.pnlGrid.Location = New System.Drawing.Point(5, 40)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(555, 176)
        Me.pnlGrid.TabIndex = 106
        '
        'dgProyectos
        '
        Me.dgProyectos.AlternatingBackColor = System.Drawing.Color.White
        Me.dgProyectos.BackColor = System.Drawing.Color.White
        Me.dgProyectos.BackgroundColor = System.Drawing.Color.White
        Me.dgProyectos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgProyectos.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dgProyectos.CaptionFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgProyectos.CaptionForeColor = System.Drawing.Color.Black
        Me.dgProyectos.DataMember = My.Resources.NBS150.Combinaciones
        Me.dgProyectos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgProyectos.FlatMode = True
        Me.dgProyectos.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgProyectos.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.dgProyectos.GridLineColor = System.Drawing.Color.DarkGray
        Me.dgProyectos.HeaderBackColor = System.Drawing.Color.DarkGreen
        Me.dgProyectos.HeaderFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgProyectos.HeaderForeColor = System.Drawing.Color.White
        Me.dgProyectos.LinkColor = System.Drawing.Color.DarkGreen
        Me.dgProyectos.Location = New System.Drawing.Point(0, 0)
        Me.dgProyectos.Name = "dgProyectos"
        Me.dgProyectos.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.dgProyectos.ParentRowsForeColor = System.Drawing.Color.Black
        Me.dgProyectos.SelectionBackColor = System.Drawing.Color.DarkSeaGreen
        Me.dgProyectos.SelectionForeColor = System.Drawing.Color.Black
        Me.dgProyectos.Size = New System.Drawing.Size(553, 174)
        Me.dgProyectos.TabIndex = 234
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.White
        Me.txtNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombre.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.ForeColor = System.Drawing.Color.Blue
        Me.txtNombre.Location = New System.Drawing.Point(96, 268)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(360, 18)
        Me.txtNombre.TabIndex = 107
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.Color.White
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.ForeColor = System.Drawing.Color.Blue
        Me.txtDescripcion.Location = New System.Drawing.Point(96, 296)
        Me.txtDescripcion.MaxLength = 111
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(360, 64)
        Me.txtDescripcion.TabIndex = 108
        '
        'lblArchivo
        '
        Me.lblArchivo.BackColor = System.Drawing.Color.Transparent
        Me.lblArchivo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblArchivo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArchivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblArchivo.Location = New System.Drawing.Point(112, 232)
        Me.lblArchivo.Name = "lblArchivo"
        Me.lblArchivo.Size = New System.Drawing.Size(304, 16)
        Me.lblArchivo.TabIndex = 111
        Me.lblArchivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTam
        '
        Me.lblTam.BackColor = System.Drawing.Color.Transparent
        Me.lblTam.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTam.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTam.Location = New System.Drawing.Point(424, 232)
        Me.lblTam.Name = "lblTam"
        Me.lblTam.Size = New System.Drawing.Size(96, 16)
        Me.lblTam.TabIndex = 112
        Me.lblTam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFecha
        '
        Me.lblFecha.BackColor = System.Drawing.Color.Transparent
        Me.lblFecha.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFecha.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFecha.Location = New System.Drawing.Point(16, 232)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(80, 16)
        Me.lblFecha.TabIndex = 113
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(528, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 114
        Me.Label2.Text = "Kb."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescripcion
        '
        Me.lblDescripcion.BackColor = System.Drawing.Color.Transparent
        Me.lblDescripcion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDescripcion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblDescripcion.Location = New System.Drawing.Point(8, 288)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(80, 18)
        Me.lblDescripcion.TabIndex = 109
        Me.lblDescripcion.Text = "Descripcion"
        Me.lblDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNombre
        '
        Me.lblNombre.BackColor = System.Drawing.Color.Transparent
        Me.lblNombre.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNombre.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNombre.Location = New System.Drawing.Point(8, 268)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(80, 18)
        Me.lblNombre.TabIndex = 110
        Me.lblNombre.Text = "Nombre"
        Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDatosPro
        '
        Me.lblDatosPro.BackColor = System.Drawing.Color.Transparent
        Me.lblDatosPro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatosPro.ForeColor = System.Drawing.Color.Navy
        Me.lblDatosPro.Location = New System.Drawing.Point(8, 6)
        Me.lblDatosPro.Name = "lblDatosPro"
        Me.lblDatosPro.Size = New System.Drawing.Size(544, 27)
        Me.lblDatosPro.TabIndex = 115
        '
        'frmProyectoDoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(567, 367)
        Me.Name = "frmProyectoDoc"
        Me.hpForm.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = My.Resources.NBS150.Combinaciones
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.dgProyectos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
