<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmD601code
    Inherits controles.frmBaseA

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
        Me.components = New System.ComponentModel.Container()
        Me.cmbBocaAire = New belvovia.controles.FlatComboBox()
        Me.lblBocaAire = New System.Windows.Forms.Label()
        Me.lblInstalacion = New System.Windows.Forms.Label()
        Me.cmbInstalacion = New belvovia.controles.FlatComboBox()
        Me.lblAcabadoBateria = New System.Windows.Forms.Label()
        Me.lblRemate = New System.Windows.Forms.Label()
        Me.cmbRemate = New belvovia.controles.FlatComboBox()
        Me.lblPosicionBoca = New System.Windows.Forms.Label()
        Me.cmbPosicionBoca = New belvovia.controles.FlatComboBox()
        Me.cmbRetorno = New belvovia.controles.FlatComboBox()
        Me.lblRetorno = New System.Windows.Forms.Label()
        Me.lblColorElementos = New System.Windows.Forms.Label()
        Me.cmbColorElementos = New belvovia.controles.FlatComboBox()
        Me.cmbColorCarcasa = New belvovia.controles.FlatComboBox()
        Me.lblColorCarcasa = New System.Windows.Forms.Label()
        Me.cmbRejilla = New belvovia.controles.FlatComboBox()
        Me.lblRejilla = New System.Windows.Forms.Label()
        Me.lblAnchura = New System.Windows.Forms.Label()
        Me.cmbAnchura = New belvovia.controles.FlatComboBox()
        Me.cmbNL = New belvovia.controles.FlatComboBox()
        Me.lblNL = New System.Windows.Forms.Label()
        Me.lblViasImpulsion = New System.Windows.Forms.Label()
        Me.cmbViasImpulsion = New belvovia.controles.FlatComboBox()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.cmbModelo = New belvovia.controles.FlatComboBox()
        Me.lblGama = New System.Windows.Forms.Label()
        Me.cmbGama = New belvovia.controles.FlatComboBox()
        Me.lblModeloTobera = New System.Windows.Forms.Label()
        Me.cmbModeloTobera = New belvovia.controles.FlatComboBox()
        Me.cmbPosicionCnxH = New belvovia.controles.FlatComboBox()
        Me.lblPosicionCnxH = New System.Windows.Forms.Label()
        Me.lblProlongacion = New System.Windows.Forms.Label()
        Me.cmbProlongacion = New belvovia.controles.FlatComboBox()
        Me.pnCode = New belvovia.controles.miPanelRayas(Me.components)
        Me.lblCondensados = New System.Windows.Forms.Label()
        Me.cmbCondensados = New belvovia.controles.FlatComboBox()
        Me.lblLamas = New System.Windows.Forms.Label()
        Me.cmbLamas = New belvovia.controles.FlatComboBox()
        Me.lblFiltro = New System.Windows.Forms.Label()
        Me.cmbFiltro = New belvovia.controles.FlatComboBox()
        Me.lblBocaRetorno = New System.Windows.Forms.Label()
        Me.cmbBocaRetorno = New belvovia.controles.FlatComboBox()
        Me.cmbLG = New belvovia.controles.mCaja()
        Me.lblLG = New System.Windows.Forms.Label()
        Me.cmbVariante = New belvovia.controles.FlatComboBox()
        Me.lblVariante = New System.Windows.Forms.Label()
        Me.cmbAcabadoBateria = New belvovia.controles.FlatComboBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.xCode = New System.Windows.Forms.TextBox()
        Me.xDescripcion = New System.Windows.Forms.TextBox()
        Me.btnSK = New System.Windows.Forms.Button()
        Me.btnClearSK = New System.Windows.Forms.Button()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.pnCode.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.xDescripcion)
        Me.pnTotal.Controls.Add(Me.btnOK)
        Me.pnTotal.Controls.Add(Me.btnExit)
        Me.pnTotal.Controls.Add(Me.pnCode)
        Me.pnTotal.Controls.Add(Me.xCode)
        Me.pnTotal.Controls.Add(Me.btnSK)
        Me.pnTotal.Controls.Add(Me.btnClearSK)
        Me.pnTotal.Location = New System.Drawing.Point(0, 22)
        Me.pnTotal.Size = New System.Drawing.Size(701, 582)
        '
        'pnTitulo
        '
        Me.pnTitulo.Size = New System.Drawing.Size(701, 32)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(701, 32)
        '
        'cmbBocaAire
        '
        Me.cmbBocaAire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBocaAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBocaAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBocaAire.Location = New System.Drawing.Point(617, 152)
        Me.cmbBocaAire.MaxLength = 4
        Me.cmbBocaAire.Name = "cmbBocaAire"
        Me.cmbBocaAire.Size = New System.Drawing.Size(72, 22)
        Me.cmbBocaAire.TabIndex = 470
        '
        'lblBocaAire
        '
        Me.lblBocaAire.AutoEllipsis = True
        Me.lblBocaAire.BackColor = System.Drawing.Color.Transparent
        Me.lblBocaAire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBocaAire.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBocaAire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBocaAire.Location = New System.Drawing.Point(349, 152)
        Me.lblBocaAire.Name = "lblBocaAire"
        Me.lblBocaAire.Size = New System.Drawing.Size(266, 22)
        Me.lblBocaAire.TabIndex = 471
        Me.lblBocaAire.Tag = "12"
        Me.lblBocaAire.Text = "BocaAire"
        Me.lblBocaAire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInstalacion
        '
        Me.lblInstalacion.AutoEllipsis = True
        Me.lblInstalacion.BackColor = System.Drawing.Color.Transparent
        Me.lblInstalacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblInstalacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstalacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblInstalacion.Location = New System.Drawing.Point(10, 152)
        Me.lblInstalacion.Name = "lblInstalacion"
        Me.lblInstalacion.Size = New System.Drawing.Size(254, 22)
        Me.lblInstalacion.TabIndex = 469
        Me.lblInstalacion.Tag = "12"
        Me.lblInstalacion.Text = "Instalacion"
        Me.lblInstalacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbInstalacion
        '
        Me.cmbInstalacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInstalacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInstalacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbInstalacion.Location = New System.Drawing.Point(268, 152)
        Me.cmbInstalacion.MaxLength = 4
        Me.cmbInstalacion.Name = "cmbInstalacion"
        Me.cmbInstalacion.Size = New System.Drawing.Size(74, 22)
        Me.cmbInstalacion.TabIndex = 468
        '
        'lblAcabadoBateria
        '
        Me.lblAcabadoBateria.AutoEllipsis = True
        Me.lblAcabadoBateria.BackColor = System.Drawing.Color.Transparent
        Me.lblAcabadoBateria.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAcabadoBateria.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcabadoBateria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAcabadoBateria.Location = New System.Drawing.Point(10, 177)
        Me.lblAcabadoBateria.Name = "lblAcabadoBateria"
        Me.lblAcabadoBateria.Size = New System.Drawing.Size(254, 22)
        Me.lblAcabadoBateria.TabIndex = 467
        Me.lblAcabadoBateria.Tag = "12"
        Me.lblAcabadoBateria.Text = "AcabadoBateria"
        Me.lblAcabadoBateria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRemate
        '
        Me.lblRemate.AutoEllipsis = True
        Me.lblRemate.BackColor = System.Drawing.Color.Transparent
        Me.lblRemate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRemate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRemate.Location = New System.Drawing.Point(10, 252)
        Me.lblRemate.Name = "lblRemate"
        Me.lblRemate.Size = New System.Drawing.Size(254, 22)
        Me.lblRemate.TabIndex = 465
        Me.lblRemate.Tag = "12"
        Me.lblRemate.Text = "Remate"
        Me.lblRemate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRemate
        '
        Me.cmbRemate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRemate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRemate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbRemate.Location = New System.Drawing.Point(268, 252)
        Me.cmbRemate.MaxLength = 4
        Me.cmbRemate.Name = "cmbRemate"
        Me.cmbRemate.Size = New System.Drawing.Size(74, 22)
        Me.cmbRemate.TabIndex = 464
        '
        'lblPosicionBoca
        '
        Me.lblPosicionBoca.AutoEllipsis = True
        Me.lblPosicionBoca.BackColor = System.Drawing.Color.Transparent
        Me.lblPosicionBoca.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosicionBoca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosicionBoca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPosicionBoca.Location = New System.Drawing.Point(349, 127)
        Me.lblPosicionBoca.Name = "lblPosicionBoca"
        Me.lblPosicionBoca.Size = New System.Drawing.Size(266, 22)
        Me.lblPosicionBoca.TabIndex = 461
        Me.lblPosicionBoca.Tag = "12"
        Me.lblPosicionBoca.Text = "PosicionBoca"
        Me.lblPosicionBoca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPosicionBoca
        '
        Me.cmbPosicionBoca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosicionBoca.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPosicionBoca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPosicionBoca.Location = New System.Drawing.Point(617, 127)
        Me.cmbPosicionBoca.MaxLength = 4
        Me.cmbPosicionBoca.Name = "cmbPosicionBoca"
        Me.cmbPosicionBoca.Size = New System.Drawing.Size(72, 22)
        Me.cmbPosicionBoca.TabIndex = 460
        '
        'cmbRetorno
        '
        Me.cmbRetorno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRetorno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRetorno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbRetorno.Location = New System.Drawing.Point(617, 177)
        Me.cmbRetorno.MaxLength = 4
        Me.cmbRetorno.Name = "cmbRetorno"
        Me.cmbRetorno.Size = New System.Drawing.Size(72, 22)
        Me.cmbRetorno.TabIndex = 462
        '
        'lblRetorno
        '
        Me.lblRetorno.AutoEllipsis = True
        Me.lblRetorno.BackColor = System.Drawing.Color.Transparent
        Me.lblRetorno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRetorno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetorno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRetorno.Location = New System.Drawing.Point(349, 177)
        Me.lblRetorno.Name = "lblRetorno"
        Me.lblRetorno.Size = New System.Drawing.Size(266, 22)
        Me.lblRetorno.TabIndex = 463
        Me.lblRetorno.Tag = "12"
        Me.lblRetorno.Text = "Retorno"
        Me.lblRetorno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblColorElementos
        '
        Me.lblColorElementos.AutoEllipsis = True
        Me.lblColorElementos.BackColor = System.Drawing.Color.Transparent
        Me.lblColorElementos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblColorElementos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorElementos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblColorElementos.Location = New System.Drawing.Point(349, 77)
        Me.lblColorElementos.Name = "lblColorElementos"
        Me.lblColorElementos.Size = New System.Drawing.Size(266, 22)
        Me.lblColorElementos.TabIndex = 457
        Me.lblColorElementos.Tag = "12"
        Me.lblColorElementos.Text = "ColorElementos"
        Me.lblColorElementos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbColorElementos
        '
        Me.cmbColorElementos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColorElementos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColorElementos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbColorElementos.Location = New System.Drawing.Point(617, 77)
        Me.cmbColorElementos.MaxLength = 4
        Me.cmbColorElementos.Name = "cmbColorElementos"
        Me.cmbColorElementos.Size = New System.Drawing.Size(72, 22)
        Me.cmbColorElementos.TabIndex = 456
        '
        'cmbColorCarcasa
        '
        Me.cmbColorCarcasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColorCarcasa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColorCarcasa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbColorCarcasa.Location = New System.Drawing.Point(617, 102)
        Me.cmbColorCarcasa.MaxLength = 4
        Me.cmbColorCarcasa.Name = "cmbColorCarcasa"
        Me.cmbColorCarcasa.Size = New System.Drawing.Size(72, 22)
        Me.cmbColorCarcasa.TabIndex = 458
        '
        'lblColorCarcasa
        '
        Me.lblColorCarcasa.AutoEllipsis = True
        Me.lblColorCarcasa.BackColor = System.Drawing.Color.Transparent
        Me.lblColorCarcasa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblColorCarcasa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorCarcasa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblColorCarcasa.Location = New System.Drawing.Point(349, 102)
        Me.lblColorCarcasa.Name = "lblColorCarcasa"
        Me.lblColorCarcasa.Size = New System.Drawing.Size(266, 22)
        Me.lblColorCarcasa.TabIndex = 459
        Me.lblColorCarcasa.Tag = "12"
        Me.lblColorCarcasa.Text = "ColorCarcasa"
        Me.lblColorCarcasa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRejilla
        '
        Me.cmbRejilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRejilla.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRejilla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbRejilla.Location = New System.Drawing.Point(617, 51)
        Me.cmbRejilla.MaxLength = 4
        Me.cmbRejilla.Name = "cmbRejilla"
        Me.cmbRejilla.Size = New System.Drawing.Size(72, 22)
        Me.cmbRejilla.TabIndex = 454
        '
        'lblRejilla
        '
        Me.lblRejilla.AutoEllipsis = True
        Me.lblRejilla.BackColor = System.Drawing.Color.Transparent
        Me.lblRejilla.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRejilla.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRejilla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblRejilla.Location = New System.Drawing.Point(349, 51)
        Me.lblRejilla.Name = "lblRejilla"
        Me.lblRejilla.Size = New System.Drawing.Size(266, 22)
        Me.lblRejilla.TabIndex = 455
        Me.lblRejilla.Tag = "12"
        Me.lblRejilla.Text = "Rejilla"
        Me.lblRejilla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAnchura
        '
        Me.lblAnchura.AutoEllipsis = True
        Me.lblAnchura.BackColor = System.Drawing.Color.Transparent
        Me.lblAnchura.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAnchura.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnchura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAnchura.Location = New System.Drawing.Point(10, 227)
        Me.lblAnchura.Name = "lblAnchura"
        Me.lblAnchura.Size = New System.Drawing.Size(254, 22)
        Me.lblAnchura.TabIndex = 453
        Me.lblAnchura.Tag = "12"
        Me.lblAnchura.Text = "Anchura"
        Me.lblAnchura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAnchura
        '
        Me.cmbAnchura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnchura.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnchura.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAnchura.Location = New System.Drawing.Point(268, 227)
        Me.cmbAnchura.MaxLength = 4
        Me.cmbAnchura.Name = "cmbAnchura"
        Me.cmbAnchura.Size = New System.Drawing.Size(74, 22)
        Me.cmbAnchura.TabIndex = 452
        '
        'cmbNL
        '
        Me.cmbNL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbNL.Location = New System.Drawing.Point(268, 102)
        Me.cmbNL.MaxLength = 4
        Me.cmbNL.Name = "cmbNL"
        Me.cmbNL.Size = New System.Drawing.Size(74, 22)
        Me.cmbNL.TabIndex = 479
        '
        'lblNL
        '
        Me.lblNL.AutoEllipsis = True
        Me.lblNL.BackColor = System.Drawing.Color.Transparent
        Me.lblNL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNL.Location = New System.Drawing.Point(9, 102)
        Me.lblNL.Name = "lblNL"
        Me.lblNL.Size = New System.Drawing.Size(254, 22)
        Me.lblNL.TabIndex = 478
        Me.lblNL.Tag = "12"
        Me.lblNL.Text = "NL"
        Me.lblNL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblViasImpulsion
        '
        Me.lblViasImpulsion.AutoEllipsis = True
        Me.lblViasImpulsion.BackColor = System.Drawing.Color.Transparent
        Me.lblViasImpulsion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblViasImpulsion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblViasImpulsion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblViasImpulsion.Location = New System.Drawing.Point(10, 77)
        Me.lblViasImpulsion.Name = "lblViasImpulsion"
        Me.lblViasImpulsion.Size = New System.Drawing.Size(254, 22)
        Me.lblViasImpulsion.TabIndex = 477
        Me.lblViasImpulsion.Tag = "12"
        Me.lblViasImpulsion.Text = "ViasImpulsion"
        Me.lblViasImpulsion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbViasImpulsion
        '
        Me.cmbViasImpulsion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbViasImpulsion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbViasImpulsion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbViasImpulsion.Location = New System.Drawing.Point(268, 77)
        Me.cmbViasImpulsion.MaxLength = 4
        Me.cmbViasImpulsion.Name = "cmbViasImpulsion"
        Me.cmbViasImpulsion.Size = New System.Drawing.Size(74, 22)
        Me.cmbViasImpulsion.TabIndex = 476
        '
        'lblModelo
        '
        Me.lblModelo.AutoEllipsis = True
        Me.lblModelo.BackColor = System.Drawing.Color.Transparent
        Me.lblModelo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModelo.Location = New System.Drawing.Point(10, 51)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(254, 22)
        Me.lblModelo.TabIndex = 475
        Me.lblModelo.Tag = "12"
        Me.lblModelo.Text = "Modelo"
        Me.lblModelo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbModelo
        '
        Me.cmbModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModelo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModelo.Location = New System.Drawing.Point(268, 51)
        Me.cmbModelo.MaxLength = 4
        Me.cmbModelo.Name = "cmbModelo"
        Me.cmbModelo.Size = New System.Drawing.Size(74, 22)
        Me.cmbModelo.TabIndex = 474
        '
        'lblGama
        '
        Me.lblGama.AutoEllipsis = True
        Me.lblGama.BackColor = System.Drawing.Color.Transparent
        Me.lblGama.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblGama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblGama.Location = New System.Drawing.Point(10, 26)
        Me.lblGama.Name = "lblGama"
        Me.lblGama.Size = New System.Drawing.Size(254, 22)
        Me.lblGama.TabIndex = 473
        Me.lblGama.Tag = "12"
        Me.lblGama.Text = "Gama"
        Me.lblGama.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbGama
        '
        Me.cmbGama.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGama.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbGama.Location = New System.Drawing.Point(268, 26)
        Me.cmbGama.MaxLength = 4
        Me.cmbGama.Name = "cmbGama"
        Me.cmbGama.Size = New System.Drawing.Size(74, 22)
        Me.cmbGama.TabIndex = 472
        '
        'lblModeloTobera
        '
        Me.lblModeloTobera.AutoEllipsis = True
        Me.lblModeloTobera.BackColor = System.Drawing.Color.Transparent
        Me.lblModeloTobera.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblModeloTobera.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeloTobera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblModeloTobera.Location = New System.Drawing.Point(9, 127)
        Me.lblModeloTobera.Name = "lblModeloTobera"
        Me.lblModeloTobera.Size = New System.Drawing.Size(254, 22)
        Me.lblModeloTobera.TabIndex = 480
        Me.lblModeloTobera.Tag = "12"
        Me.lblModeloTobera.Text = "ModeloTobera"
        Me.lblModeloTobera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbModeloTobera
        '
        Me.cmbModeloTobera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModeloTobera.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbModeloTobera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbModeloTobera.Location = New System.Drawing.Point(268, 127)
        Me.cmbModeloTobera.MaxLength = 4
        Me.cmbModeloTobera.Name = "cmbModeloTobera"
        Me.cmbModeloTobera.Size = New System.Drawing.Size(74, 22)
        Me.cmbModeloTobera.TabIndex = 481
        '
        'cmbPosicionCnxH
        '
        Me.cmbPosicionCnxH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosicionCnxH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPosicionCnxH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbPosicionCnxH.Location = New System.Drawing.Point(268, 202)
        Me.cmbPosicionCnxH.MaxLength = 4
        Me.cmbPosicionCnxH.Name = "cmbPosicionCnxH"
        Me.cmbPosicionCnxH.Size = New System.Drawing.Size(74, 22)
        Me.cmbPosicionCnxH.TabIndex = 483
        '
        'lblPosicionCnxH
        '
        Me.lblPosicionCnxH.AutoEllipsis = True
        Me.lblPosicionCnxH.BackColor = System.Drawing.Color.Transparent
        Me.lblPosicionCnxH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosicionCnxH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosicionCnxH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblPosicionCnxH.Location = New System.Drawing.Point(10, 202)
        Me.lblPosicionCnxH.Name = "lblPosicionCnxH"
        Me.lblPosicionCnxH.Size = New System.Drawing.Size(254, 22)
        Me.lblPosicionCnxH.TabIndex = 482
        Me.lblPosicionCnxH.Tag = "12"
        Me.lblPosicionCnxH.Text = "PosicionCnxH"
        Me.lblPosicionCnxH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProlongacion
        '
        Me.lblProlongacion.AutoEllipsis = True
        Me.lblProlongacion.BackColor = System.Drawing.Color.Transparent
        Me.lblProlongacion.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblProlongacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProlongacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblProlongacion.Location = New System.Drawing.Point(349, 26)
        Me.lblProlongacion.Name = "lblProlongacion"
        Me.lblProlongacion.Size = New System.Drawing.Size(266, 22)
        Me.lblProlongacion.TabIndex = 485
        Me.lblProlongacion.Tag = "12"
        Me.lblProlongacion.Text = "Prolongacion"
        Me.lblProlongacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbProlongacion
        '
        Me.cmbProlongacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProlongacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProlongacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbProlongacion.Location = New System.Drawing.Point(617, 26)
        Me.cmbProlongacion.MaxLength = 4
        Me.cmbProlongacion.Name = "cmbProlongacion"
        Me.cmbProlongacion.Size = New System.Drawing.Size(72, 22)
        Me.cmbProlongacion.TabIndex = 484
        '
        'pnCode
        '
        Me.pnCode.BackColor = System.Drawing.Color.White
        Me.pnCode.borde = False
        Me.pnCode.colorBelvovia = True
        Me.pnCode.Controls.Add(Me.lblCondensados)
        Me.pnCode.Controls.Add(Me.cmbCondensados)
        Me.pnCode.Controls.Add(Me.lblLamas)
        Me.pnCode.Controls.Add(Me.cmbLamas)
        Me.pnCode.Controls.Add(Me.lblFiltro)
        Me.pnCode.Controls.Add(Me.cmbFiltro)
        Me.pnCode.Controls.Add(Me.lblBocaRetorno)
        Me.pnCode.Controls.Add(Me.cmbBocaRetorno)
        Me.pnCode.Controls.Add(Me.cmbLG)
        Me.pnCode.Controls.Add(Me.lblLG)
        Me.pnCode.Controls.Add(Me.cmbVariante)
        Me.pnCode.Controls.Add(Me.lblVariante)
        Me.pnCode.Controls.Add(Me.cmbAcabadoBateria)
        Me.pnCode.Controls.Add(Me.lblProlongacion)
        Me.pnCode.Controls.Add(Me.lblGama)
        Me.pnCode.Controls.Add(Me.cmbProlongacion)
        Me.pnCode.Controls.Add(Me.cmbAnchura)
        Me.pnCode.Controls.Add(Me.cmbPosicionCnxH)
        Me.pnCode.Controls.Add(Me.lblAnchura)
        Me.pnCode.Controls.Add(Me.lblPosicionCnxH)
        Me.pnCode.Controls.Add(Me.lblRejilla)
        Me.pnCode.Controls.Add(Me.cmbModeloTobera)
        Me.pnCode.Controls.Add(Me.cmbRejilla)
        Me.pnCode.Controls.Add(Me.lblModeloTobera)
        Me.pnCode.Controls.Add(Me.lblColorCarcasa)
        Me.pnCode.Controls.Add(Me.cmbNL)
        Me.pnCode.Controls.Add(Me.cmbColorCarcasa)
        Me.pnCode.Controls.Add(Me.lblNL)
        Me.pnCode.Controls.Add(Me.cmbColorElementos)
        Me.pnCode.Controls.Add(Me.lblViasImpulsion)
        Me.pnCode.Controls.Add(Me.lblColorElementos)
        Me.pnCode.Controls.Add(Me.cmbViasImpulsion)
        Me.pnCode.Controls.Add(Me.lblRetorno)
        Me.pnCode.Controls.Add(Me.lblModelo)
        Me.pnCode.Controls.Add(Me.cmbRetorno)
        Me.pnCode.Controls.Add(Me.cmbModelo)
        Me.pnCode.Controls.Add(Me.cmbPosicionBoca)
        Me.pnCode.Controls.Add(Me.lblPosicionBoca)
        Me.pnCode.Controls.Add(Me.cmbGama)
        Me.pnCode.Controls.Add(Me.cmbRemate)
        Me.pnCode.Controls.Add(Me.cmbBocaAire)
        Me.pnCode.Controls.Add(Me.lblRemate)
        Me.pnCode.Controls.Add(Me.lblBocaAire)
        Me.pnCode.Controls.Add(Me.lblInstalacion)
        Me.pnCode.Controls.Add(Me.lblAcabadoBateria)
        Me.pnCode.Controls.Add(Me.cmbInstalacion)
        Me.pnCode.donde = belvovia.controles.orientacion.Derecha
        Me.pnCode.lin = 14
        Me.pnCode.Location = New System.Drawing.Point(2, 199)
        Me.pnCode.Name = "pnCode"
        Me.pnCode.Size = New System.Drawing.Size(696, 348)
        Me.pnCode.TabIndex = 210
        Me.pnCode.tamano = belvovia.controles.tamano.largo
        Me.pnCode.titulo = ""
        '
        'lblCondensados
        '
        Me.lblCondensados.AutoEllipsis = True
        Me.lblCondensados.BackColor = System.Drawing.Color.Transparent
        Me.lblCondensados.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCondensados.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCondensados.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCondensados.Location = New System.Drawing.Point(349, 277)
        Me.lblCondensados.Name = "lblCondensados"
        Me.lblCondensados.Size = New System.Drawing.Size(266, 22)
        Me.lblCondensados.TabIndex = 498
        Me.lblCondensados.Tag = "12"
        Me.lblCondensados.Text = "Condensados"
        Me.lblCondensados.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCondensados
        '
        Me.cmbCondensados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCondensados.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCondensados.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbCondensados.Location = New System.Drawing.Point(617, 277)
        Me.cmbCondensados.MaxLength = 4
        Me.cmbCondensados.Name = "cmbCondensados"
        Me.cmbCondensados.Size = New System.Drawing.Size(72, 22)
        Me.cmbCondensados.TabIndex = 497
        '
        'lblLamas
        '
        Me.lblLamas.AutoEllipsis = True
        Me.lblLamas.BackColor = System.Drawing.Color.Transparent
        Me.lblLamas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLamas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLamas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLamas.Location = New System.Drawing.Point(349, 253)
        Me.lblLamas.Name = "lblLamas"
        Me.lblLamas.Size = New System.Drawing.Size(266, 22)
        Me.lblLamas.TabIndex = 496
        Me.lblLamas.Tag = "12"
        Me.lblLamas.Text = "Lamas"
        Me.lblLamas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLamas
        '
        Me.cmbLamas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLamas.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLamas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbLamas.Location = New System.Drawing.Point(617, 253)
        Me.cmbLamas.MaxLength = 4
        Me.cmbLamas.Name = "cmbLamas"
        Me.cmbLamas.Size = New System.Drawing.Size(72, 22)
        Me.cmbLamas.TabIndex = 495
        '
        'lblFiltro
        '
        Me.lblFiltro.AutoEllipsis = True
        Me.lblFiltro.BackColor = System.Drawing.Color.Transparent
        Me.lblFiltro.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblFiltro.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblFiltro.Location = New System.Drawing.Point(349, 227)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Size = New System.Drawing.Size(266, 22)
        Me.lblFiltro.TabIndex = 494
        Me.lblFiltro.Tag = "12"
        Me.lblFiltro.Text = "Filtro"
        Me.lblFiltro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFiltro
        '
        Me.cmbFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFiltro.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFiltro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbFiltro.Location = New System.Drawing.Point(617, 227)
        Me.cmbFiltro.MaxLength = 4
        Me.cmbFiltro.Name = "cmbFiltro"
        Me.cmbFiltro.Size = New System.Drawing.Size(72, 22)
        Me.cmbFiltro.TabIndex = 493
        '
        'lblBocaRetorno
        '
        Me.lblBocaRetorno.AutoEllipsis = True
        Me.lblBocaRetorno.BackColor = System.Drawing.Color.Transparent
        Me.lblBocaRetorno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBocaRetorno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBocaRetorno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblBocaRetorno.Location = New System.Drawing.Point(349, 202)
        Me.lblBocaRetorno.Name = "lblBocaRetorno"
        Me.lblBocaRetorno.Size = New System.Drawing.Size(266, 22)
        Me.lblBocaRetorno.TabIndex = 492
        Me.lblBocaRetorno.Tag = "12"
        Me.lblBocaRetorno.Text = "BocaRetorno"
        Me.lblBocaRetorno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbBocaRetorno
        '
        Me.cmbBocaRetorno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBocaRetorno.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBocaRetorno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbBocaRetorno.Location = New System.Drawing.Point(617, 202)
        Me.cmbBocaRetorno.MaxLength = 4
        Me.cmbBocaRetorno.Name = "cmbBocaRetorno"
        Me.cmbBocaRetorno.Size = New System.Drawing.Size(72, 22)
        Me.cmbBocaRetorno.TabIndex = 491
        '
        'cmbLG
        '
        Me.cmbLG.BackColor = System.Drawing.Color.White
        Me.cmbLG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cmbLG.conDecimal = False
        Me.cmbLG.conNegativo = False
        Me.cmbLG.conTexto = False
        Me.cmbLG.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLG.ForeColor = System.Drawing.Color.Black
        Me.cmbLG.limiteMaximo = 3000.0R
        Me.cmbLG.limiteMinimo = 0.0R
        Me.cmbLG.Location = New System.Drawing.Point(268, 301)
        Me.cmbLG.MaxLength = 4
        Me.cmbLG.Multiline = True
        Me.cmbLG.Name = "cmbLG"
        Me.cmbLG.Size = New System.Drawing.Size(74, 22)
        Me.cmbLG.TabIndex = 489
        Me.cmbLG.Tag = ""
        Me.cmbLG.Text = "0"
        Me.cmbLG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cmbLG.valorExcepcion = 0.0R
        '
        'lblLG
        '
        Me.lblLG.AutoEllipsis = True
        Me.lblLG.BackColor = System.Drawing.Color.Transparent
        Me.lblLG.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLG.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLG.Location = New System.Drawing.Point(10, 301)
        Me.lblLG.Name = "lblLG"
        Me.lblLG.Size = New System.Drawing.Size(254, 22)
        Me.lblLG.TabIndex = 490
        Me.lblLG.Tag = "12"
        Me.lblLG.Text = "LG"
        Me.lblLG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbVariante
        '
        Me.cmbVariante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVariante.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVariante.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbVariante.Location = New System.Drawing.Point(268, 276)
        Me.cmbVariante.MaxLength = 4
        Me.cmbVariante.Name = "cmbVariante"
        Me.cmbVariante.Size = New System.Drawing.Size(74, 22)
        Me.cmbVariante.TabIndex = 487
        '
        'lblVariante
        '
        Me.lblVariante.AutoEllipsis = True
        Me.lblVariante.BackColor = System.Drawing.Color.Transparent
        Me.lblVariante.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVariante.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVariante.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVariante.Location = New System.Drawing.Point(10, 276)
        Me.lblVariante.Name = "lblVariante"
        Me.lblVariante.Size = New System.Drawing.Size(254, 22)
        Me.lblVariante.TabIndex = 488
        Me.lblVariante.Tag = "12"
        Me.lblVariante.Text = "Variante"
        Me.lblVariante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbAcabadoBateria
        '
        Me.cmbAcabadoBateria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAcabadoBateria.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAcabadoBateria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.cmbAcabadoBateria.Location = New System.Drawing.Point(268, 177)
        Me.cmbAcabadoBateria.MaxLength = 4
        Me.cmbAcabadoBateria.Name = "cmbAcabadoBateria"
        Me.cmbAcabadoBateria.Size = New System.Drawing.Size(74, 22)
        Me.cmbAcabadoBateria.TabIndex = 486
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(3, 552)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(346, 27)
        Me.btnExit.TabIndex = 231
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(351, 552)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(346, 27)
        Me.btnOK.TabIndex = 232
        Me.btnOK.Text = "Continuar"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'xCode
        '
        Me.xCode.BackColor = System.Drawing.Color.Gray
        Me.xCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xCode.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xCode.ForeColor = System.Drawing.Color.White
        Me.xCode.Location = New System.Drawing.Point(2, 12)
        Me.xCode.Multiline = True
        Me.xCode.Name = "xCode"
        Me.xCode.ReadOnly = True
        Me.xCode.Size = New System.Drawing.Size(697, 20)
        Me.xCode.TabIndex = 209
        Me.xCode.Tag = "12"
        Me.xCode.Text = "ABD-1234-ABC-1234-ABD-1234-ABC-1234ABD-1234-ABC-1234ABD-1234"
        '
        'xDescripcion
        '
        Me.xDescripcion.BackColor = System.Drawing.Color.White
        Me.xDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xDescripcion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xDescripcion.ForeColor = System.Drawing.Color.DimGray
        Me.xDescripcion.Location = New System.Drawing.Point(5, 36)
        Me.xDescripcion.Multiline = True
        Me.xDescripcion.Name = "xDescripcion"
        Me.xDescripcion.ReadOnly = True
        Me.xDescripcion.Size = New System.Drawing.Size(692, 159)
        Me.xDescripcion.TabIndex = 233
        Me.xDescripcion.Text = "Descripcion"
        '
        'btnSK
        '
        Me.btnSK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnSK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSK.ForeColor = System.Drawing.Color.White
        Me.btnSK.Location = New System.Drawing.Point(10, 218)
        Me.btnSK.Name = "btnSK"
        Me.btnSK.Size = New System.Drawing.Size(541, 27)
        Me.btnSK.TabIndex = 234
        Me.btnSK.Text = "SK"
        Me.btnSK.UseVisualStyleBackColor = False
        Me.btnSK.Visible = False
        '
        'btnClearSK
        '
        Me.btnClearSK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnClearSK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClearSK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearSK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearSK.ForeColor = System.Drawing.Color.White
        Me.btnClearSK.Image = My.Resources.Resources.btnPapelera24
        Me.btnClearSK.Location = New System.Drawing.Point(523, 218)
        Me.btnClearSK.Name = "btnClearSK"
        Me.btnClearSK.Size = New System.Drawing.Size(31, 27)
        Me.btnClearSK.TabIndex = 235
        Me.btnClearSK.UseVisualStyleBackColor = False
        Me.btnClearSK.Visible = False
        '
        'frmD601code
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(701, 604)
        Me.Name = "frmD601code"
        Me.ShowIcon = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dqj Code"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnTitulo.ResumeLayout(False)
        Me.pnCode.ResumeLayout(False)
        Me.pnCode.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbBocaAire As belvovia.controles.FlatComboBox
    Friend WithEvents lblBocaAire As System.Windows.Forms.Label
    Friend WithEvents lblInstalacion As System.Windows.Forms.Label
    Friend WithEvents cmbInstalacion As belvovia.controles.FlatComboBox
    Friend WithEvents lblAcabadoBateria As System.Windows.Forms.Label
    Friend WithEvents lblRemate As System.Windows.Forms.Label
    Friend WithEvents cmbRemate As belvovia.controles.FlatComboBox
    Friend WithEvents lblPosicionBoca As System.Windows.Forms.Label
    Friend WithEvents cmbPosicionBoca As belvovia.controles.FlatComboBox
    Friend WithEvents cmbRetorno As belvovia.controles.FlatComboBox
    Friend WithEvents lblRetorno As System.Windows.Forms.Label
    Friend WithEvents lblColorElementos As System.Windows.Forms.Label
    Friend WithEvents cmbColorElementos As belvovia.controles.FlatComboBox
    Friend WithEvents cmbColorCarcasa As belvovia.controles.FlatComboBox
    Friend WithEvents lblColorCarcasa As System.Windows.Forms.Label
    Friend WithEvents cmbRejilla As belvovia.controles.FlatComboBox
    Friend WithEvents lblRejilla As System.Windows.Forms.Label
    Friend WithEvents lblAnchura As System.Windows.Forms.Label
    Friend WithEvents cmbAnchura As belvovia.controles.FlatComboBox
    Friend WithEvents cmbNL As belvovia.controles.FlatComboBox
    Friend WithEvents lblNL As System.Windows.Forms.Label
    Friend WithEvents lblViasImpulsion As System.Windows.Forms.Label
    Friend WithEvents cmbViasImpulsion As belvovia.controles.FlatComboBox
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents cmbModelo As belvovia.controles.FlatComboBox
    Friend WithEvents lblGama As System.Windows.Forms.Label
    Friend WithEvents cmbGama As belvovia.controles.FlatComboBox
    Friend WithEvents cmbPosicionCnxH As belvovia.controles.FlatComboBox
    Friend WithEvents lblPosicionCnxH As System.Windows.Forms.Label
    Friend WithEvents cmbModeloTobera As belvovia.controles.FlatComboBox
    Friend WithEvents lblModeloTobera As System.Windows.Forms.Label
    Friend WithEvents lblProlongacion As System.Windows.Forms.Label
    Friend WithEvents cmbProlongacion As belvovia.controles.FlatComboBox
    Friend WithEvents pnCode As belvovia.controles.miPanelRayas
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents xCode As System.Windows.Forms.TextBox
    Friend WithEvents xDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents btnSK As System.Windows.Forms.Button
    Friend WithEvents btnClearSK As System.Windows.Forms.Button
    Friend WithEvents cmbAcabadoBateria As belvovia.controles.FlatComboBox
    Friend WithEvents cmbLG As belvovia.controles.mCaja
    Friend WithEvents lblLG As System.Windows.Forms.Label
    Friend WithEvents cmbVariante As belvovia.controles.FlatComboBox
    Friend WithEvents lblVariante As System.Windows.Forms.Label
    Friend WithEvents lblCondensados As System.Windows.Forms.Label
    Friend WithEvents cmbCondensados As belvovia.controles.FlatComboBox
    Friend WithEvents lblLamas As System.Windows.Forms.Label
    Friend WithEvents cmbLamas As belvovia.controles.FlatComboBox
    Friend WithEvents lblFiltro As System.Windows.Forms.Label
    Friend WithEvents cmbFiltro As belvovia.controles.FlatComboBox
    Friend WithEvents lblBocaRetorno As System.Windows.Forms.Label
    Friend WithEvents cmbBocaRetorno As belvovia.controles.FlatComboBox
End Class
