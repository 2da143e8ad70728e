Partial Class frmProyectoSeek
    Inherits belvovia.controles.frmBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents s1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents lblProyecto As System.Windows.Forms.Label
    Friend WithEvents lblElegido As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProSeek As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProyectoSeek))
        Me.btnProSeek = New System.Windows.Forms.ImageList(Me.components)
        Me.tbProSeek = New System.Windows.Forms.ToolBar
        Me.btnBusca = New System.Windows.Forms.ToolBarButton
        Me.s1 = New System.Windows.Forms.ToolBarButton
        Me.btnOk = New System.Windows.Forms.ToolBarButton
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.grpFiltro = New System.Windows.Forms.GroupBox
        Me.aFecha = New System.Windows.Forms.DateTimePicker
        Me.deFecha = New System.Windows.Forms.DateTimePicker
        Me.lblFecha2B = New System.Windows.Forms.Label
        Me.btnFiltro = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnLimpia = New System.Windows.Forms.Button
        Me.txtCliente = New System.Windows.Forms.TextBox
        Me.lblClienteB = New System.Windows.Forms.Label
        Me.txtEmpresa = New System.Windows.Forms.TextBox
        Me.lblEmpresaB = New System.Windows.Forms.Label
        Me.lblFecha1B = New System.Windows.Forms.Label
        Me.txtProyecto = New System.Windows.Forms.TextBox
        Me.lblProyectoB = New System.Windows.Forms.Label
        Me.dgProyectos = New belvovia.controles.nuevoDG
        Me.lblProyecto = New System.Windows.Forms.Label
        Me.lblElegido = New System.Windows.Forms.Label
        Me.pnTotal.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        Me.grpFiltro.SuspendLayout()
        CType(Me.dgProyectos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.lblProyecto)
        Me.pnTotal.Controls.Add(Me.lblElegido)
        Me.pnTotal.Controls.Add(Me.pnlGrid)
        Me.pnTotal.Controls.Add(Me.tbProSeek)
        Me.pnTotal.Size = New System.Drawing.Size(567, 367)
        Me.pnTotal.Controls.SetChildIndex(Me.tbProSeek, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.pnlGrid, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblElegido, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblProyecto, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'btnProSeek
        '
        Me.btnProSeek.ImageStream = CType(resources.GetObject("btnProSeek.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.btnProSeek.TransparentColor = System.Drawing.Color.Transparent
        Me.btnProSeek.Images.SetKeyName(0, "")
        Me.btnProSeek.Images.SetKeyName(1, "")
        '
        'tbProSeek
        '
        Me.tbProSeek.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbProSeek.AutoSize = False
        Me.tbProSeek.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnBusca, Me.s1, Me.btnOk})
        Me.tbProSeek.ButtonSize = New System.Drawing.Size(32, 32)
        Me.tbProSeek.Dock = System.Windows.Forms.DockStyle.None
        Me.tbProSeek.DropDownArrows = True
        Me.tbProSeek.ImageList = Me.btnProSeek
        Me.tbProSeek.Location = New System.Drawing.Point(464, 320)
        Me.tbProSeek.Name = "tbProSeek"
        Me.tbProSeek.ShowToolTips = True
        Me.tbProSeek.Size = New System.Drawing.Size(88, 42)
        Me.tbProSeek.TabIndex = 104
        '
        'btnBusca
        '
        Me.btnBusca.ImageIndex = 0
        Me.btnBusca.Name = "btnBusca"
        Me.btnBusca.Tag = "Busca"
        '
        's1
        '
        Me.s1.Name = "s1"
        Me.s1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.s1.Tag = "s1"
        '
        'btnOk
        '
        Me.btnOk.ImageIndex = 1
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Tag = "Ok"
        '
        'pnlGrid
        '
        Me.pnlGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.pnlGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrid.Controls.Add(Me.grpFiltro)
        Me.pnlGrid.Controls.Add(Me.dgProyectos)
        Me.pnlGrid.Location = New System.Drawing.Point(5, 8)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(555, 304)
        Me.pnlGrid.TabIndex = 106
        '
        'grpFiltro
        '
        Me.grpFiltro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grpFiltro.Controls.Add(Me.aFecha)
        Me.grpFiltro.Controls.Add(Me.deFecha)
        Me.grpFiltro.Controls.Add(Me.lblFecha2B)
        Me.grpFiltro.Controls.Add(Me.btnFiltro)
        Me.grpFiltro.Controls.Add(Me.btnCancel)
        Me.grpFiltro.Controls.Add(Me.btnLimpia)
        Me.grpFiltro.Controls.Add(Me.txtCliente)
        Me.grpFiltro.Controls.Add(Me.lblClienteB)
        Me.grpFiltro.Controls.Add(Me.txtEmpresa)
        Me.grpFiltro.Controls.Add(Me.lblEmpresaB)
        Me.grpFiltro.Controls.Add(Me.lblFecha1B)
        Me.grpFiltro.Controls.Add(Me.txtProyecto)
        Me.grpFiltro.Controls.Add(Me.lblProyectoB)
        Me.grpFiltro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpFiltro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFiltro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.grpFiltro.Location = New System.Drawing.Point(88, 56)
        Me.grpFiltro.Name = "grpFiltro"
        Me.grpFiltro.Size = New System.Drawing.Size(333, 184)
        Me.grpFiltro.TabIndex = 106
        Me.grpFiltro.TabStop = False
        Me.grpFiltro.Text = "Filtro"
        Me.grpFiltro.Visible = False
        '
        'aFecha
        '
        Me.aFecha.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.aFecha.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.aFecha.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.aFecha.CalendarTrailingForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.aFecha.CustomFormat = My.Resources.NBS150.Combinaciones
        Me.aFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.aFecha.Location = New System.Drawing.Point(230, 56)
        Me.aFecha.Name = "aFecha"
        Me.aFecha.Size = New System.Drawing.Size(90, 21)
        Me.aFecha.TabIndex = 125
        '
        'deFecha
        '
        Me.deFecha.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.deFecha.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.deFecha.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.deFecha.CalendarTrailingForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.deFecha.CustomFormat = My.Resources.NBS150.Combinaciones
        Me.deFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.deFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.deFecha.Location = New System.Drawing.Point(112, 56)
        Me.deFecha.Name = "deFecha"
        Me.deFecha.Size = New System.Drawing.Size(90, 21)
        Me.deFecha.TabIndex = 124
        '
        'lblFecha2B
        '
        Me.lblFecha2B.BackColor = System.Drawing.Color.Transparent
        Me.lblFecha2B.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFecha2B.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha2B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFecha2B.Location = New System.Drawing.Point(208, 56)
        Me.lblFecha2B.Name = "lblFecha2B"
        Me.lblFecha2B.Size = New System.Drawing.Size(16, 21)
        Me.lblFecha2B.TabIndex = 123
        Me.lblFecha2B.Text = "a"
        '
        'btnFiltro
        '
        Me.btnFiltro.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnFiltro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFiltro.Location = New System.Drawing.Point(122, 144)
        Me.btnFiltro.Name = "btnFiltro"
        Me.btnFiltro.Size = New System.Drawing.Size(88, 24)
        Me.btnFiltro.TabIndex = 121
        Me.btnFiltro.Text = "Aplicar"
        Me.btnFiltro.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(230, 144)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 120
        Me.btnCancel.Text = "Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnLimpia
        '
        Me.btnLimpia.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnLimpia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLimpia.Location = New System.Drawing.Point(14, 144)
        Me.btnLimpia.Name = "btnLimpia"
        Me.btnLimpia.Size = New System.Drawing.Size(88, 24)
        Me.btnLimpia.TabIndex = 119
        Me.btnLimpia.Text = "Limpiar"
        Me.btnLimpia.UseVisualStyleBackColor = False
        '
        'txtCliente
        '
        Me.txtCliente.BackColor = System.Drawing.Color.White
        Me.txtCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCliente.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.txtCliente.Location = New System.Drawing.Point(112, 104)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(216, 21)
        Me.txtCliente.TabIndex = 116
        '
        'lblClienteB
        '
        Me.lblClienteB.BackColor = System.Drawing.Color.Transparent
        Me.lblClienteB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblClienteB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClienteB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblClienteB.Location = New System.Drawing.Point(8, 104)
        Me.lblClienteB.Name = "lblClienteB"
        Me.lblClienteB.Size = New System.Drawing.Size(104, 21)
        Me.lblClienteB.TabIndex = 115
        Me.lblClienteB.Text = "Contacto"
        '
        'txtEmpresa
        '
        Me.txtEmpresa.BackColor = System.Drawing.Color.White
        Me.txtEmpresa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpresa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpresa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.txtEmpresa.Location = New System.Drawing.Point(112, 80)
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.Size = New System.Drawing.Size(216, 21)
        Me.txtEmpresa.TabIndex = 114
        '
        'lblEmpresaB
        '
        Me.lblEmpresaB.BackColor = System.Drawing.Color.Transparent
        Me.lblEmpresaB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEmpresaB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresaB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEmpresaB.Location = New System.Drawing.Point(8, 80)
        Me.lblEmpresaB.Name = "lblEmpresaB"
        Me.lblEmpresaB.Size = New System.Drawing.Size(104, 21)
        Me.lblEmpresaB.TabIndex = 113
        Me.lblEmpresaB.Text = "Empresa"
        '
        'lblFecha1B
        '
        Me.lblFecha1B.BackColor = System.Drawing.Color.Transparent
        Me.lblFecha1B.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFecha1B.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha1B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFecha1B.Location = New System.Drawing.Point(8, 56)
        Me.lblFecha1B.Name = "lblFecha1B"
        Me.lblFecha1B.Size = New System.Drawing.Size(104, 21)
        Me.lblFecha1B.TabIndex = 111
        Me.lblFecha1B.Text = "de Fecha"
        '
        'txtProyecto
        '
        Me.txtProyecto.BackColor = System.Drawing.Color.White
        Me.txtProyecto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProyecto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProyecto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.txtProyecto.Location = New System.Drawing.Point(112, 32)
        Me.txtProyecto.Name = "txtProyecto"
        Me.txtProyecto.Size = New System.Drawing.Size(216, 21)
        Me.txtProyecto.TabIndex = 110
        '
        'lblProyectoB
        '
        Me.lblProyectoB.BackColor = System.Drawing.Color.Transparent
        Me.lblProyectoB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblProyectoB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProyectoB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblProyectoB.Location = New System.Drawing.Point(8, 32)
        Me.lblProyectoB.Name = "lblProyectoB"
        Me.lblProyectoB.Size = New System.Drawing.Size(104, 21)
        Me.lblProyectoB.TabIndex = 109
        Me.lblProyectoB.Text = "Proyecto"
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
        Me.dgProyectos.Size = New System.Drawing.Size(553, 302)
        Me.dgProyectos.TabIndex = 234
        '
        'lblProyecto
        '
        Me.lblProyecto.BackColor = System.Drawing.Color.White
        Me.lblProyecto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProyecto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblProyecto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProyecto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblProyecto.Location = New System.Drawing.Point(120, 336)
        Me.lblProyecto.Name = "lblProyecto"
        Me.lblProyecto.Size = New System.Drawing.Size(307, 21)
        Me.lblProyecto.TabIndex = 108
        '
        'lblElegido
        '
        Me.lblElegido.BackColor = System.Drawing.Color.White
        Me.lblElegido.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblElegido.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElegido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblElegido.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblElegido.Location = New System.Drawing.Point(8, 336)
        Me.lblElegido.Name = "lblElegido"
        Me.lblElegido.Size = New System.Drawing.Size(112, 21)
        Me.lblElegido.TabIndex = 107
        Me.lblElegido.Text = "Proyecto"
        Me.lblElegido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmProyectoSeek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(567, 367)
        Me.Name = "frmProyectoSeek"
        Me.hpForm.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "acercaDe"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnlGrid.ResumeLayout(False)
        Me.grpFiltro.ResumeLayout(False)
        Me.grpFiltro.PerformLayout()
        CType(Me.dgProyectos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbProSeek As System.Windows.Forms.ToolBar
    Friend WithEvents grpFiltro As System.Windows.Forms.GroupBox
    Friend WithEvents txtProyecto As System.Windows.Forms.TextBox
    Friend WithEvents lblProyectoB As System.Windows.Forms.Label
    Friend WithEvents txtEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpresaB As System.Windows.Forms.Label
    Friend WithEvents btnFiltro As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnLimpia As System.Windows.Forms.Button
    Friend WithEvents lblFecha1B As System.Windows.Forms.Label
    Friend WithEvents lblFecha2B As System.Windows.Forms.Label
    Friend WithEvents deFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents aFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnBusca As System.Windows.Forms.ToolBarButton
    Friend WithEvents dgProyectos As belvovia.controles.nuevoDG
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents lblClienteB As System.Windows.Forms.Label
End Class
