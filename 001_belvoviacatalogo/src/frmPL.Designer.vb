<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPL
    Inherits belvovia.controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnCalculo = New belvovia.controles.miPanelTitulo(Me.components)
        Me.lblCogePL = New System.Windows.Forms.Label()
        Me.TextoPL = New System.Windows.Forms.Label()
        Me.CodigoAqs = New System.Windows.Forms.Label()
        Me.dgRuidos = New belvovia.controles.miDGW()
        Me.dgModels = New belvovia.controles.miDGW()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.txtVZU = New belvovia.controles.mCaja()
        Me.lblCnxAire = New System.Windows.Forms.Label()
        Me.cmbCnxAire = New belvovia.controles.FlatComboBox()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblVzu_u = New System.Windows.Forms.Label()
        Me.lblAislamiento = New System.Windows.Forms.Label()
        Me.cmbAislamiento = New belvovia.controles.FlatComboBox()
        Me.lblCnxDcha = New System.Windows.Forms.Label()
        Me.cmbCnxDcha = New belvovia.controles.FlatComboBox()
        Me.lblCnxIzq = New System.Windows.Forms.Label()
        Me.cmbCnxIzq = New belvovia.controles.FlatComboBox()
        Me.lblLongitud = New System.Windows.Forms.Label()
        Me.cmbLongitud = New belvovia.controles.FlatComboBox()
        Me.picPL = New System.Windows.Forms.PictureBox()
        Me.lblFamilia = New System.Windows.Forms.Label()
        Me.cmbFamilia = New belvovia.controles.FlatComboBox()
        Me.lblGama = New System.Windows.Forms.Label()
        Me.cmbGama = New belvovia.controles.FlatComboBox()
        Me.lblEjecucion = New System.Windows.Forms.Label()
        Me.cmbEjecucion = New belvovia.controles.FlatComboBox()
        Me.lblTamano = New System.Windows.Forms.Label()
        Me.cmbTamano = New belvovia.controles.FlatComboBox()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.tsCalculo = New System.Windows.Forms.ToolStripButton()
        Me.tsReset = New System.Windows.Forms.ToolStripButton()
        Me.s2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsProyecto = New System.Windows.Forms.ToolStripButton()
        Me.tsFicha = New System.Windows.Forms.ToolStripButton()
        Me.tsDocumentos = New System.Windows.Forms.ToolStripButton()
        Me.s3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.pnCalculo.SuspendLayout()
        CType(Me.dgRuidos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDatos.SuspendLayout()
        CType(Me.picPL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnDatos)
        Me.pnTotal.Controls.Add(Me.pnCalculo)
        Me.pnTotal.Location = New System.Drawing.Point(0, -74)
        Me.pnTotal.Size = New System.Drawing.Size(914, 533)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(914, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(914, 32)
        '
        'pnCalculo
        '
        Me.pnCalculo.BackColor = System.Drawing.Color.White
        Me.pnCalculo.borde = True
        Me.pnCalculo.colorBelvovia = True
        Me.pnCalculo.Controls.Add(Me.lblCogePL)
        Me.pnCalculo.Controls.Add(Me.TextoPL)
        Me.pnCalculo.Controls.Add(Me.CodigoAqs)
        Me.pnCalculo.Controls.Add(Me.dgRuidos)
        Me.pnCalculo.Controls.Add(Me.dgModels)
        Me.pnCalculo.donde = CType(1, Byte)
        Me.pnCalculo.Location = New System.Drawing.Point(289, 111)
        Me.pnCalculo.Name = "pnCalculo"
        Me.pnCalculo.Size = New System.Drawing.Size(625, 417)
        Me.pnCalculo.TabIndex = 383
        Me.pnCalculo.tamano = CType(2, Byte)
        Me.pnCalculo.titulo = "Calculos"
        '
        'lblCogePL
        '
        Me.lblCogePL.BackColor = System.Drawing.Color.Transparent
        Me.lblCogePL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCogePL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCogePL.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblCogePL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCogePL.Location = New System.Drawing.Point(41, 390)
        Me.lblCogePL.Margin = New System.Windows.Forms.Padding(3)
        Me.lblCogePL.Name = "lblCogePL"
        Me.lblCogePL.Size = New System.Drawing.Size(572, 20)
        Me.lblCogePL.TabIndex = 631
        Me.lblCogePL.Tag = "12"
        Me.lblCogePL.Text = "Press Double Click to catch PLENUM"
        Me.lblCogePL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextoPL
        '
        Me.TextoPL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TextoPL.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TextoPL.Location = New System.Drawing.Point(41, 30)
        Me.TextoPL.Name = "TextoPL"
        Me.TextoPL.Size = New System.Drawing.Size(576, 48)
        Me.TextoPL.TabIndex = 630
        Me.TextoPL.Text = "TextoPl"
        '
        'CodigoAqs
        '
        Me.CodigoAqs.AutoSize = True
        Me.CodigoAqs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CodigoAqs.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CodigoAqs.Location = New System.Drawing.Point(41, 9)
        Me.CodigoAqs.Name = "CodigoAqs"
        Me.CodigoAqs.Size = New System.Drawing.Size(73, 14)
        Me.CodigoAqs.TabIndex = 629
        Me.CodigoAqs.Text = "CodigoAqs"
        '
        'dgRuidos
        '
        Me.dgRuidos.AllowUserToAddRows = False
        Me.dgRuidos.AllowUserToDeleteRows = False
        Me.dgRuidos.AllowUserToOrderColumns = True
        Me.dgRuidos.AllowUserToResizeColumns = False
        Me.dgRuidos.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgRuidos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgRuidos.BackgroundColor = System.Drawing.Color.White
        Me.dgRuidos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRuidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRuidos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgRuidos.Enabled = False
        Me.dgRuidos.EnableHeadersVisualStyles = False
        Me.dgRuidos.GridColor = System.Drawing.Color.DimGray
        Me.dgRuidos.Location = New System.Drawing.Point(41, 79)
        Me.dgRuidos.MultiSelect = False
        Me.dgRuidos.Name = "dgRuidos"
        Me.dgRuidos.ReadOnly = True
        Me.dgRuidos.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgRuidos.RowHeadersVisible = False
        Me.dgRuidos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgRuidos.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgRuidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgRuidos.Size = New System.Drawing.Size(576, 86)
        Me.dgRuidos.TabIndex = 628
        '
        'dgModels
        '
        Me.dgModels.AllowUserToAddRows = False
        Me.dgModels.AllowUserToDeleteRows = False
        Me.dgModels.AllowUserToOrderColumns = True
        Me.dgModels.AllowUserToResizeColumns = False
        Me.dgModels.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgModels.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgModels.BackgroundColor = System.Drawing.Color.White
        Me.dgModels.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgModels.EnableHeadersVisualStyles = False
        Me.dgModels.GridColor = System.Drawing.Color.DimGray
        Me.dgModels.Location = New System.Drawing.Point(41, 164)
        Me.dgModels.MultiSelect = False
        Me.dgModels.Name = "dgModels"
        Me.dgModels.ReadOnly = True
        Me.dgModels.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgModels.RowHeadersVisible = False
        Me.dgModels.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgModels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgModels.Size = New System.Drawing.Size(576, 225)
        Me.dgModels.TabIndex = 627
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = True
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.lblModelo)
        Me.pnDatos.Controls.Add(Me.cmbModelo)
        Me.pnDatos.Controls.Add(Me.txtVZU)
        Me.pnDatos.Controls.Add(Me.lblCnxAire)
        Me.pnDatos.Controls.Add(Me.cmbCnxAire)
        Me.pnDatos.Controls.Add(Me.lblVzu)
        Me.pnDatos.Controls.Add(Me.lblVzu_u)
        Me.pnDatos.Controls.Add(Me.lblAislamiento)
        Me.pnDatos.Controls.Add(Me.cmbAislamiento)
        Me.pnDatos.Controls.Add(Me.lblCnxDcha)
        Me.pnDatos.Controls.Add(Me.cmbCnxDcha)
        Me.pnDatos.Controls.Add(Me.lblCnxIzq)
        Me.pnDatos.Controls.Add(Me.cmbCnxIzq)
        Me.pnDatos.Controls.Add(Me.lblLongitud)
        Me.pnDatos.Controls.Add(Me.cmbLongitud)
        Me.pnDatos.Controls.Add(Me.picPL)
        Me.pnDatos.Controls.Add(Me.lblFamilia)
        Me.pnDatos.Controls.Add(Me.cmbFamilia)
        Me.pnDatos.Controls.Add(Me.lblGama)
        Me.pnDatos.Controls.Add(Me.cmbGama)
        Me.pnDatos.Controls.Add(Me.lblEjecucion)
        Me.pnDatos.Controls.Add(Me.cmbEjecucion)
        Me.pnDatos.Controls.Add(Me.lblTamano)
        Me.pnDatos.Controls.Add(Me.cmbTamano)
        Me.pnDatos.donde = CType(1, Byte)
        Me.pnDatos.Location = New System.Drawing.Point(0, 111)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(290, 417)
        Me.pnDatos.TabIndex = 377
        Me.pnDatos.tamano = CType(2, Byte)
        Me.pnDatos.titulo = "Datos"
        '
        'txtVZU
        '
        Me.txtVZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZU.conDecimal = False
        Me.txtVZU.conNegativo = False
        Me.txtVZU.conTexto = False
        Me.txtVZU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZU.ForeColor = System.Drawing.Color.Black
        Me.txtVZU.limiteMaximo = 0R
        Me.txtVZU.limiteMinimo = 0R
        Me.txtVZU.Location = New System.Drawing.Point(172, 230)
        Me.txtVZU.Multiline = True
        Me.txtVZU.Name = "txtVZU"
        Me.txtVZU.Size = New System.Drawing.Size(73, 20)
        Me.txtVZU.TabIndex = 470
        Me.txtVZU.Text = "0"
        Me.txtVZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVZU.valorExcepcion = 0R
        '
        'lblCnxAire
        '
        Me.lblCnxAire.BackColor = System.Drawing.Color.Transparent
        Me.lblCnxAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCnxAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnxAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCnxAire.Location = New System.Drawing.Point(33, 158)
        Me.lblCnxAire.Name = "lblCnxAire"
        Me.lblCnxAire.Size = New System.Drawing.Size(176, 18)
        Me.lblCnxAire.TabIndex = 436
        Me.lblCnxAire.Tag = "12"
        Me.lblCnxAire.Text = "Conexión"
        Me.lblCnxAire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCnxAire
        '
        Me.cmbCnxAire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCnxAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCnxAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCnxAire.Location = New System.Drawing.Point(213, 154)
        Me.cmbCnxAire.MaxLength = 4
        Me.cmbCnxAire.Name = "cmbCnxAire"
        Me.cmbCnxAire.Size = New System.Drawing.Size(68, 22)
        Me.cmbCnxAire.TabIndex = 435
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(61, 230)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(105, 20)
        Me.lblVzu.TabIndex = 469
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "Vzu/Vab"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu_u
        '
        Me.lblVzu_u.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu_u.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu_u.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblVzu_u.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu_u.Location = New System.Drawing.Point(250, 230)
        Me.lblVzu_u.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVzu_u.Name = "lblVzu_u"
        Me.lblVzu_u.Size = New System.Drawing.Size(37, 20)
        Me.lblVzu_u.TabIndex = 468
        Me.lblVzu_u.Tag = "12"
        Me.lblVzu_u.Text = "m³/h"
        Me.lblVzu_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAislamiento
        '
        Me.lblAislamiento.BackColor = System.Drawing.Color.Transparent
        Me.lblAislamiento.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAislamiento.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAislamiento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAislamiento.Location = New System.Drawing.Point(30, 137)
        Me.lblAislamiento.Name = "lblAislamiento"
        Me.lblAislamiento.Size = New System.Drawing.Size(179, 18)
        Me.lblAislamiento.TabIndex = 434
        Me.lblAislamiento.Tag = "12"
        Me.lblAislamiento.Text = "Aislamiento"
        Me.lblAislamiento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAislamiento
        '
        Me.cmbAislamiento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAislamiento.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAislamiento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAislamiento.Location = New System.Drawing.Point(213, 133)
        Me.cmbAislamiento.MaxLength = 4
        Me.cmbAislamiento.Name = "cmbAislamiento"
        Me.cmbAislamiento.Size = New System.Drawing.Size(68, 22)
        Me.cmbAislamiento.TabIndex = 433
        '
        'lblCnxDcha
        '
        Me.lblCnxDcha.BackColor = System.Drawing.Color.Transparent
        Me.lblCnxDcha.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCnxDcha.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnxDcha.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCnxDcha.Location = New System.Drawing.Point(33, 200)
        Me.lblCnxDcha.Name = "lblCnxDcha"
        Me.lblCnxDcha.Size = New System.Drawing.Size(176, 18)
        Me.lblCnxDcha.TabIndex = 432
        Me.lblCnxDcha.Tag = "12"
        Me.lblCnxDcha.Text = "Conexión derecha"
        Me.lblCnxDcha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCnxDcha
        '
        Me.cmbCnxDcha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCnxDcha.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCnxDcha.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCnxDcha.Location = New System.Drawing.Point(213, 195)
        Me.cmbCnxDcha.MaxLength = 4
        Me.cmbCnxDcha.Name = "cmbCnxDcha"
        Me.cmbCnxDcha.Size = New System.Drawing.Size(68, 22)
        Me.cmbCnxDcha.TabIndex = 431
        '
        'lblCnxIzq
        '
        Me.lblCnxIzq.BackColor = System.Drawing.Color.Transparent
        Me.lblCnxIzq.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCnxIzq.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnxIzq.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCnxIzq.Location = New System.Drawing.Point(33, 179)
        Me.lblCnxIzq.Name = "lblCnxIzq"
        Me.lblCnxIzq.Size = New System.Drawing.Size(176, 18)
        Me.lblCnxIzq.TabIndex = 430
        Me.lblCnxIzq.Tag = "12"
        Me.lblCnxIzq.Text = "Conexión izquierda"
        Me.lblCnxIzq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCnxIzq
        '
        Me.cmbCnxIzq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCnxIzq.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCnxIzq.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCnxIzq.Location = New System.Drawing.Point(213, 175)
        Me.cmbCnxIzq.MaxLength = 4
        Me.cmbCnxIzq.Name = "cmbCnxIzq"
        Me.cmbCnxIzq.Size = New System.Drawing.Size(68, 22)
        Me.cmbCnxIzq.TabIndex = 429
        '
        'lblLongitud
        '
        Me.lblLongitud.BackColor = System.Drawing.Color.Transparent
        Me.lblLongitud.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLongitud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLongitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLongitud.Location = New System.Drawing.Point(30, 116)
        Me.lblLongitud.Name = "lblLongitud"
        Me.lblLongitud.Size = New System.Drawing.Size(179, 18)
        Me.lblLongitud.TabIndex = 428
        Me.lblLongitud.Tag = "12"
        Me.lblLongitud.Text = "Longitud"
        Me.lblLongitud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLongitud
        '
        Me.cmbLongitud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLongitud.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLongitud.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLongitud.Location = New System.Drawing.Point(213, 112)
        Me.cmbLongitud.MaxLength = 4
        Me.cmbLongitud.Name = "cmbLongitud"
        Me.cmbLongitud.Size = New System.Drawing.Size(68, 22)
        Me.cmbLongitud.TabIndex = 427
        '
        'picPL
        '
        Me.picPL.BackColor = System.Drawing.Color.White
        Me.picPL.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPL.Location = New System.Drawing.Point(51, 255)
        Me.picPL.Name = "picPL"
        Me.picPL.Size = New System.Drawing.Size(225, 150)
        Me.picPL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picPL.TabIndex = 375
        Me.picPL.TabStop = False
        '
        'lblFamilia
        '
        Me.lblFamilia.BackColor = System.Drawing.Color.Transparent
        Me.lblFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFamilia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFamilia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFamilia.Location = New System.Drawing.Point(30, 32)
        Me.lblFamilia.Name = "lblFamilia"
        Me.lblFamilia.Size = New System.Drawing.Size(179, 18)
        Me.lblFamilia.TabIndex = 426
        Me.lblFamilia.Tag = "12"
        Me.lblFamilia.Text = "Familia"
        Me.lblFamilia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFamilia
        '
        Me.cmbFamilia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFamilia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFamilia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFamilia.Location = New System.Drawing.Point(213, 28)
        Me.cmbFamilia.MaxLength = 4
        Me.cmbFamilia.Name = "cmbFamilia"
        Me.cmbFamilia.Size = New System.Drawing.Size(68, 22)
        Me.cmbFamilia.TabIndex = 425
        '
        'lblGama
        '
        Me.lblGama.BackColor = System.Drawing.Color.Transparent
        Me.lblGama.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblGama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblGama.Location = New System.Drawing.Point(30, 11)
        Me.lblGama.Name = "lblGama"
        Me.lblGama.Size = New System.Drawing.Size(179, 18)
        Me.lblGama.TabIndex = 424
        Me.lblGama.Tag = "12"
        Me.lblGama.Text = "Gama"
        Me.lblGama.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGama
        '
        Me.cmbGama.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbGama.Location = New System.Drawing.Point(213, 7)
        Me.cmbGama.MaxLength = 4
        Me.cmbGama.Name = "cmbGama"
        Me.cmbGama.Size = New System.Drawing.Size(68, 22)
        Me.cmbGama.TabIndex = 423
        '
        'lblEjecucion
        '
        Me.lblEjecucion.BackColor = System.Drawing.Color.Transparent
        Me.lblEjecucion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEjecucion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEjecucion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblEjecucion.Location = New System.Drawing.Point(30, 95)
        Me.lblEjecucion.Name = "lblEjecucion"
        Me.lblEjecucion.Size = New System.Drawing.Size(179, 18)
        Me.lblEjecucion.TabIndex = 422
        Me.lblEjecucion.Tag = "12"
        Me.lblEjecucion.Text = "Ejecución"
        Me.lblEjecucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEjecucion
        '
        Me.cmbEjecucion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEjecucion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEjecucion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbEjecucion.Location = New System.Drawing.Point(213, 91)
        Me.cmbEjecucion.MaxLength = 4
        Me.cmbEjecucion.Name = "cmbEjecucion"
        Me.cmbEjecucion.Size = New System.Drawing.Size(68, 22)
        Me.cmbEjecucion.TabIndex = 421
        '
        'lblTamano
        '
        Me.lblTamano.BackColor = System.Drawing.Color.Transparent
        Me.lblTamano.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTamano.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamano.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblTamano.Location = New System.Drawing.Point(30, 74)
        Me.lblTamano.Name = "lblTamano"
        Me.lblTamano.Size = New System.Drawing.Size(179, 18)
        Me.lblTamano.TabIndex = 420
        Me.lblTamano.Tag = "12"
        Me.lblTamano.Text = "Tamaño"
        Me.lblTamano.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTamano
        '
        Me.cmbTamano.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTamano.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTamano.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbTamano.Location = New System.Drawing.Point(213, 70)
        Me.cmbTamano.MaxLength = 4
        Me.cmbTamano.Name = "cmbTamano"
        Me.cmbTamano.Size = New System.Drawing.Size(68, 22)
        Me.cmbTamano.TabIndex = 419
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsCalculo, Me.tsReset, Me.s2, Me.tsProyecto, Me.tsFicha, Me.tsDocumentos, Me.s3, Me.tsSalir})
        Me.tsMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsMenu.Location = New System.Drawing.Point(722, 1)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(188, 31)
        Me.tsMenu.TabIndex = 385
        '
        'tsCalculo
        '
        Me.tsCalculo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCalculo.Image = My.Resources.Resources._24calcular
        Me.tsCalculo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCalculo.Name = "tsCalculo"
        Me.tsCalculo.Size = New System.Drawing.Size(28, 28)
        '
        'tsReset
        '
        Me.tsReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReset.Image = My.Resources.Resources._24nuevo
        Me.tsReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReset.Name = "tsReset"
        Me.tsReset.Size = New System.Drawing.Size(28, 28)
        '
        's2
        '
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(6, 31)
        '
        'tsProyecto
        '
        Me.tsProyecto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsProyecto.Enabled = False
        Me.tsProyecto.Image = My.Resources.Resources._24proyecto
        Me.tsProyecto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsProyecto.Name = "tsProyecto"
        Me.tsProyecto.Size = New System.Drawing.Size(28, 28)
        '
        'tsFicha
        '
        Me.tsFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsFicha.Enabled = False
        Me.tsFicha.Image = My.Resources.Resources._24ficha
        Me.tsFicha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFicha.Name = "tsFicha"
        Me.tsFicha.Size = New System.Drawing.Size(28, 28)
        '
        'tsDocumentos
        '
        Me.tsDocumentos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDocumentos.Enabled = False
        Me.tsDocumentos.Image = My.Resources.Resources._24documentos
        Me.tsDocumentos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDocumentos.Name = "tsDocumentos"
        Me.tsDocumentos.Size = New System.Drawing.Size(28, 28)
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(6, 31)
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
        'lblModelo
        '
        Me.lblModelo.BackColor = System.Drawing.Color.Transparent
        Me.lblModelo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModelo.Location = New System.Drawing.Point(30, 53)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(179, 18)
        Me.lblModelo.TabIndex = 472
        Me.lblModelo.Tag = "12"
        Me.lblModelo.Text = "Modelo"
        Me.lblModelo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbModelo
        '
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModelo.Location = New System.Drawing.Point(213, 49)
        Me.cmbModelo.MaxLength = 4
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(68, 22)
        Me.cmbModelo.TabIndex = 471
        '
        'frmPL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(914, 459)
        Me.Name = "frmPL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.pnCalculo.ResumeLayout(False)
        Me.pnCalculo.PerformLayout()
        CType(Me.dgRuidos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        CType(Me.picPL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnDatos As belvovia.controles.miPanelTitulo
    Friend WithEvents picPL As System.Windows.Forms.PictureBox
    Friend WithEvents lblTamano As System.Windows.Forms.Label
    Friend WithEvents cmbTamano As belvovia.controles.FlatComboBox
    Friend WithEvents lblEjecucion As System.Windows.Forms.Label
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents tsCalculo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblGama As System.Windows.Forms.Label
    Friend WithEvents cmbGama As belvovia.controles.FlatComboBox
    Friend WithEvents lblFamilia As System.Windows.Forms.Label
    Friend WithEvents cmbFamilia As belvovia.controles.FlatComboBox
    Friend WithEvents pnCalculo As belvovia.controles.miPanelTitulo
    Friend WithEvents lblLongitud As System.Windows.Forms.Label
    Friend WithEvents cmbLongitud As belvovia.controles.FlatComboBox
    Friend WithEvents dgModels As belvovia.controles.miDGW
    Friend WithEvents dgRuidos As belvovia.controles.miDGW
    Friend WithEvents lblCnxAire As System.Windows.Forms.Label
    Friend WithEvents cmbCnxAire As belvovia.controles.FlatComboBox
    Friend WithEvents lblAislamiento As System.Windows.Forms.Label
    Friend WithEvents cmbAislamiento As belvovia.controles.FlatComboBox
    Friend WithEvents lblCnxDcha As System.Windows.Forms.Label
    Friend WithEvents cmbCnxDcha As belvovia.controles.FlatComboBox
    Friend WithEvents lblCnxIzq As System.Windows.Forms.Label
    Friend WithEvents cmbCnxIzq As belvovia.controles.FlatComboBox
    Friend WithEvents txtVZU As belvovia.controles.mCaja
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblVzu_u As System.Windows.Forms.Label
    Friend WithEvents TextoPL As System.Windows.Forms.Label
    Friend WithEvents CodigoAqs As System.Windows.Forms.Label
    Friend WithEvents lblCogePL As Label
    Friend WithEvents lblModelo As Label
    Friend WithEvents cmbModelo As controles.FlatComboBox
End Class
