Partial Class frmProyecto
    Inherits belvovia.controles.frmBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPro = New System.Windows.Forms.Label()
        Me.lblProyecto = New System.Windows.Forms.Label()
        Me.txtProyecto = New System.Windows.Forms.TextBox()
        Me.lblMatchcode = New System.Windows.Forms.Label()
        Me.txtMachtCode = New System.Windows.Forms.TextBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.lblDireccion = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.lblCP = New System.Windows.Forms.Label()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.lblPoblacion = New System.Windows.Forms.Label()
        Me.txtPoblacion = New System.Windows.Forms.TextBox()
        Me.lblProvincia = New System.Windows.Forms.Label()
        Me.txtProvincia = New System.Windows.Forms.TextBox()
        Me.lblCPais = New System.Windows.Forms.Label()
        Me.txtCpais = New System.Windows.Forms.TextBox()
        Me.lblPais = New System.Windows.Forms.Label()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.fechaProyecto = New System.Windows.Forms.DateTimePicker()
        Me.lblObservaciones = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.lblCli = New System.Windows.Forms.Label()
        Me.lblMachtcode_C = New System.Windows.Forms.Label()
        Me.txtMachtCode_C = New System.Windows.Forms.TextBox()
        Me.lblNombre_C = New System.Windows.Forms.Label()
        Me.txtNombre_C = New System.Windows.Forms.TextBox()
        Me.lblDireccion_C = New System.Windows.Forms.Label()
        Me.txtDireccion_c = New System.Windows.Forms.TextBox()
        Me.lblCP_C = New System.Windows.Forms.Label()
        Me.txtCP_C = New System.Windows.Forms.TextBox()
        Me.lblPoblacion_C = New System.Windows.Forms.Label()
        Me.txtPoblacion_C = New System.Windows.Forms.TextBox()
        Me.lblProvincia_C = New System.Windows.Forms.Label()
        Me.txtProvincia_c = New System.Windows.Forms.TextBox()
        Me.lblCPais_C = New System.Windows.Forms.Label()
        Me.txtCPais_C = New System.Windows.Forms.TextBox()
        Me.lblPais_C = New System.Windows.Forms.Label()
        Me.txtPais_C = New System.Windows.Forms.TextBox()
        Me.lblCPAP_c = New System.Windows.Forms.Label()
        Me.txtCPAP_C = New System.Windows.Forms.TextBox()
        Me.lblAp_c = New System.Windows.Forms.Label()
        Me.txtAP_C = New System.Windows.Forms.TextBox()
        Me.lblTfono_C = New System.Windows.Forms.Label()
        Me.txtTelefono_C = New System.Windows.Forms.TextBox()
        Me.lblFax_C = New System.Windows.Forms.Label()
        Me.txtFax_C = New System.Windows.Forms.TextBox()
        Me.lblMovil_C = New System.Windows.Forms.Label()
        Me.txtMovil_C = New System.Windows.Forms.TextBox()
        Me.lblMail_C = New System.Windows.Forms.Label()
        Me.txtMail_C = New System.Windows.Forms.TextBox()
        Me.pnProyecto = New System.Windows.Forms.Panel()
        Me.pnCliente = New System.Windows.Forms.Panel()
        Me.lblDatosProyecto = New System.Windows.Forms.Label()
        Me.lblDatosCliente = New System.Windows.Forms.Label()
        Me.components = New System.ComponentModel.Container()
        Me.btnCabecera = New System.Windows.Forms.ImageList(Me.components)
        Me.btnLineas = New System.Windows.Forms.ImageList(Me.components)
        Me.ttProyecto = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbProyecto = New System.Windows.Forms.ToolBar()
        Me.btnProNuevo = New System.Windows.Forms.ToolBarButton()
        Me.btnProBusca = New System.Windows.Forms.ToolBarButton()
        Me.a = New System.Windows.Forms.ToolBarButton()
        Me.btnProModifica = New System.Windows.Forms.ToolBarButton()
        Me.btnProBorra = New System.Windows.Forms.ToolBarButton()
        Me.btnProImprime = New System.Windows.Forms.ToolBarButton()
        Me.btnProDocumenta = New System.Windows.Forms.ToolBarButton()
        Me.b = New System.Windows.Forms.ToolBarButton()
        Me.btnProExporta = New System.Windows.Forms.ToolBarButton()
        Me.btnProImporta = New System.Windows.Forms.ToolBarButton()
        Me.c = New System.Windows.Forms.ToolBarButton()
        Me.btnProGraba = New System.Windows.Forms.ToolBarButton()
        Me.btnProCancela = New System.Windows.Forms.ToolBarButton()
        Me.d = New System.Windows.Forms.ToolBarButton()
        Me.btnProSalir = New System.Windows.Forms.ToolBarButton()
        Me.tbLineas = New System.Windows.Forms.ToolBar()
        Me.btnLinCalculo = New System.Windows.Forms.ToolBarButton()
        Me.btnLinNuevo = New System.Windows.Forms.ToolBarButton()
        Me.btnLinModifica = New System.Windows.Forms.ToolBarButton()
        Me.btnLinBorra = New System.Windows.Forms.ToolBarButton()
        Me.spnCabecera = New System.Windows.Forms.Panel()
        Me.dglINEAS = New belvovia.controles.nuevoDG()
        Me.pnGrid = New System.Windows.Forms.Panel()
        Me.lbLineasPro = New System.Windows.Forms.Label()
        Me.lblDatosPro = New System.Windows.Forms.Label()
        Me.lblTecnico = New System.Windows.Forms.Label()
        Me.lblDespro = New System.Windows.Forms.Label()
        Me.spnLineas = New System.Windows.Forms.Panel()
        Me.Botonera = New belvovia.controles.ControlesUsuario.VectorBotones()
        Me.pnTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.Botonera)
        Me.pnTotal.Controls.Add(Me.spnCabecera)
        Me.pnTotal.Controls.Add(Me.spnLineas)
        Me.pnTotal.Size = New System.Drawing.Size(778, 490)
        '
        'lblPro
        '
        Me.lblPro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPro.Location = New System.Drawing.Point(20, 8)
        Me.lblPro.Name = "lblPro"
        Me.lblPro.Size = New System.Drawing.Size(300, 18)
        Me.lblPro.Text = "Project data"
        '
        'lblProyecto
        '
        Me.lblProyecto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProyecto.Location = New System.Drawing.Point(20, 38)
        Me.lblProyecto.Name = "lblProyecto"
        Me.lblProyecto.Size = New System.Drawing.Size(120, 15)
        Me.lblProyecto.Text = "Project"
        '
        'txtProyecto
        '
        Me.txtProyecto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProyecto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProyecto.ForeColor = System.Drawing.Color.Blue
        Me.txtProyecto.Location = New System.Drawing.Point(145, 35)
        Me.txtProyecto.Name = "txtProyecto"
        Me.txtProyecto.Size = New System.Drawing.Size(220, 21)
        '
        'lblMatchcode
        '
        Me.lblMatchcode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatchcode.Location = New System.Drawing.Point(20, 68)
        Me.lblMatchcode.Name = "lblMatchcode"
        Me.lblMatchcode.Size = New System.Drawing.Size(120, 15)
        Me.lblMatchcode.Text = "Matchcode"
        '
        'txtMachtCode
        '
        Me.txtMachtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMachtCode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachtCode.ForeColor = System.Drawing.Color.Blue
        Me.txtMachtCode.Location = New System.Drawing.Point(145, 65)
        Me.txtMachtCode.Name = "txtMachtCode"
        Me.txtMachtCode.Size = New System.Drawing.Size(220, 21)
        '
        'lblNombre
        '
        Me.lblNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre.Location = New System.Drawing.Point(20, 98)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(120, 15)
        Me.lblNombre.Text = "Name"
        '
        'txtNombre
        '
        Me.txtNombre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombre.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.ForeColor = System.Drawing.Color.Blue
        Me.txtNombre.Location = New System.Drawing.Point(145, 95)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(220, 21)
        '
        'lblDireccion
        '
        Me.lblDireccion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDireccion.Location = New System.Drawing.Point(20, 128)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(120, 15)
        Me.lblDireccion.Text = "Address"
        '
        'txtDireccion
        '
        Me.txtDireccion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDireccion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccion.ForeColor = System.Drawing.Color.Blue
        Me.txtDireccion.Location = New System.Drawing.Point(145, 125)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(220, 21)
        '
        'lblCP
        '
        Me.lblCP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCP.Location = New System.Drawing.Point(20, 158)
        Me.lblCP.Name = "lblCP"
        Me.lblCP.Size = New System.Drawing.Size(120, 15)
        Me.lblCP.Text = "Postcode"
        '
        'txtCP
        '
        Me.txtCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCP.ForeColor = System.Drawing.Color.Blue
        Me.txtCP.Location = New System.Drawing.Point(145, 155)
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(220, 21)
        '
        'lblPoblacion
        '
        Me.lblPoblacion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoblacion.Location = New System.Drawing.Point(20, 188)
        Me.lblPoblacion.Name = "lblPoblacion"
        Me.lblPoblacion.Size = New System.Drawing.Size(120, 15)
        Me.lblPoblacion.Text = "Town"
        '
        'txtPoblacion
        '
        Me.txtPoblacion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPoblacion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoblacion.ForeColor = System.Drawing.Color.Blue
        Me.txtPoblacion.Location = New System.Drawing.Point(145, 185)
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.Size = New System.Drawing.Size(220, 21)
        '
        'lblProvincia
        '
        Me.lblProvincia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProvincia.Location = New System.Drawing.Point(20, 218)
        Me.lblProvincia.Name = "lblProvincia"
        Me.lblProvincia.Size = New System.Drawing.Size(120, 15)
        Me.lblProvincia.Text = "Province"
        '
        'txtProvincia
        '
        Me.txtProvincia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProvincia.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvincia.ForeColor = System.Drawing.Color.Blue
        Me.txtProvincia.Location = New System.Drawing.Point(145, 215)
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.Size = New System.Drawing.Size(220, 21)
        '
        'lblCPais
        '
        Me.lblCPais.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCPais.Location = New System.Drawing.Point(20, 248)
        Me.lblCPais.Name = "lblCPais"
        Me.lblCPais.Size = New System.Drawing.Size(120, 15)
        Me.lblCPais.Text = "Country code"
        '
        'txtCpais
        '
        Me.txtCpais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCpais.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpais.ForeColor = System.Drawing.Color.Blue
        Me.txtCpais.Location = New System.Drawing.Point(145, 245)
        Me.txtCpais.Name = "txtCpais"
        Me.txtCpais.Size = New System.Drawing.Size(220, 21)
        '
        'lblPais
        '
        Me.lblPais.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPais.Location = New System.Drawing.Point(20, 278)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(120, 15)
        Me.lblPais.Text = "Country"
        '
        'txtPais
        '
        Me.txtPais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPais.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPais.ForeColor = System.Drawing.Color.Blue
        Me.txtPais.Location = New System.Drawing.Point(145, 275)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(220, 21)
        '
        'lblFecha
        '
        Me.lblFecha.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(390, 38)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(110, 15)
        Me.lblFecha.Text = "Date"
        '
        'fechaProyecto
        '
        Me.fechaProyecto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechaProyecto.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.fechaProyecto.Location = New System.Drawing.Point(505, 35)
        Me.fechaProyecto.Name = "fechaProyecto"
        Me.fechaProyecto.Size = New System.Drawing.Size(120, 21)
        '
        'lblObservaciones
        '
        Me.lblObservaciones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservaciones.Location = New System.Drawing.Point(390, 68)
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Size = New System.Drawing.Size(110, 15)
        Me.lblObservaciones.Text = "Notes"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservaciones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.ForeColor = System.Drawing.Color.Blue
        Me.txtObservaciones.Location = New System.Drawing.Point(390, 88)
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(330, 200)
        Me.txtObservaciones.Multiline = True
        '
        'lblCli
        '
        Me.lblCli.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCli.Location = New System.Drawing.Point(20, 8)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(300, 18)
        Me.lblCli.Text = "Customer data"
        '
        'lblMachtcode_C
        '
        Me.lblMachtcode_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMachtcode_C.Location = New System.Drawing.Point(20, 38)
        Me.lblMachtcode_C.Name = "lblMachtcode_C"
        Me.lblMachtcode_C.Size = New System.Drawing.Size(110, 15)
        Me.lblMachtcode_C.Text = "Matchcode"
        '
        'txtMachtCode_C
        '
        Me.txtMachtCode_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMachtCode_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachtCode_C.ForeColor = System.Drawing.Color.Blue
        Me.txtMachtCode_C.Location = New System.Drawing.Point(135, 35)
        Me.txtMachtCode_C.Name = "txtMachtCode_C"
        Me.txtMachtCode_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblNombre_C
        '
        Me.lblNombre_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombre_C.Location = New System.Drawing.Point(20, 70)
        Me.lblNombre_C.Name = "lblNombre_C"
        Me.lblNombre_C.Size = New System.Drawing.Size(110, 15)
        Me.lblNombre_C.Text = "Name"
        '
        'txtNombre_C
        '
        Me.txtNombre_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNombre_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre_C.ForeColor = System.Drawing.Color.Blue
        Me.txtNombre_C.Location = New System.Drawing.Point(135, 67)
        Me.txtNombre_C.Name = "txtNombre_C"
        Me.txtNombre_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblDireccion_C
        '
        Me.lblDireccion_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDireccion_C.Location = New System.Drawing.Point(20, 102)
        Me.lblDireccion_C.Name = "lblDireccion_C"
        Me.lblDireccion_C.Size = New System.Drawing.Size(110, 15)
        Me.lblDireccion_C.Text = "Address"
        '
        'txtDireccion_c
        '
        Me.txtDireccion_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDireccion_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDireccion_c.ForeColor = System.Drawing.Color.Blue
        Me.txtDireccion_c.Location = New System.Drawing.Point(135, 99)
        Me.txtDireccion_c.Name = "txtDireccion_c"
        Me.txtDireccion_c.Size = New System.Drawing.Size(220, 21)
        '
        'lblCP_C
        '
        Me.lblCP_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCP_C.Location = New System.Drawing.Point(20, 134)
        Me.lblCP_C.Name = "lblCP_C"
        Me.lblCP_C.Size = New System.Drawing.Size(110, 15)
        Me.lblCP_C.Text = "Postcode"
        '
        'txtCP_C
        '
        Me.txtCP_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCP_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCP_C.ForeColor = System.Drawing.Color.Blue
        Me.txtCP_C.Location = New System.Drawing.Point(135, 131)
        Me.txtCP_C.Name = "txtCP_C"
        Me.txtCP_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblPoblacion_C
        '
        Me.lblPoblacion_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoblacion_C.Location = New System.Drawing.Point(20, 166)
        Me.lblPoblacion_C.Name = "lblPoblacion_C"
        Me.lblPoblacion_C.Size = New System.Drawing.Size(110, 15)
        Me.lblPoblacion_C.Text = "Town"
        '
        'txtPoblacion_C
        '
        Me.txtPoblacion_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPoblacion_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoblacion_C.ForeColor = System.Drawing.Color.Blue
        Me.txtPoblacion_C.Location = New System.Drawing.Point(135, 163)
        Me.txtPoblacion_C.Name = "txtPoblacion_C"
        Me.txtPoblacion_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblProvincia_C
        '
        Me.lblProvincia_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProvincia_C.Location = New System.Drawing.Point(20, 198)
        Me.lblProvincia_C.Name = "lblProvincia_C"
        Me.lblProvincia_C.Size = New System.Drawing.Size(110, 15)
        Me.lblProvincia_C.Text = "Province"
        '
        'txtProvincia_c
        '
        Me.txtProvincia_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProvincia_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvincia_c.ForeColor = System.Drawing.Color.Blue
        Me.txtProvincia_c.Location = New System.Drawing.Point(135, 195)
        Me.txtProvincia_c.Name = "txtProvincia_c"
        Me.txtProvincia_c.Size = New System.Drawing.Size(220, 21)
        '
        'lblCPais_C
        '
        Me.lblCPais_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCPais_C.Location = New System.Drawing.Point(20, 230)
        Me.lblCPais_C.Name = "lblCPais_C"
        Me.lblCPais_C.Size = New System.Drawing.Size(110, 15)
        Me.lblCPais_C.Text = "Country code"
        '
        'txtCPais_C
        '
        Me.txtCPais_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPais_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPais_C.ForeColor = System.Drawing.Color.Blue
        Me.txtCPais_C.Location = New System.Drawing.Point(135, 227)
        Me.txtCPais_C.Name = "txtCPais_C"
        Me.txtCPais_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblPais_C
        '
        Me.lblPais_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPais_C.Location = New System.Drawing.Point(390, 38)
        Me.lblPais_C.Name = "lblPais_C"
        Me.lblPais_C.Size = New System.Drawing.Size(110, 15)
        Me.lblPais_C.Text = "Country"
        '
        'txtPais_C
        '
        Me.txtPais_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPais_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPais_C.ForeColor = System.Drawing.Color.Blue
        Me.txtPais_C.Location = New System.Drawing.Point(505, 35)
        Me.txtPais_C.Name = "txtPais_C"
        Me.txtPais_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblCPAP_c
        '
        Me.lblCPAP_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCPAP_c.Location = New System.Drawing.Point(390, 70)
        Me.lblCPAP_c.Name = "lblCPAP_c"
        Me.lblCPAP_c.Size = New System.Drawing.Size(110, 15)
        Me.lblCPAP_c.Text = "Contact code"
        '
        'txtCPAP_C
        '
        Me.txtCPAP_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPAP_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPAP_C.ForeColor = System.Drawing.Color.Blue
        Me.txtCPAP_C.Location = New System.Drawing.Point(505, 67)
        Me.txtCPAP_C.Name = "txtCPAP_C"
        Me.txtCPAP_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblAp_c
        '
        Me.lblAp_c.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAp_c.Location = New System.Drawing.Point(390, 102)
        Me.lblAp_c.Name = "lblAp_c"
        Me.lblAp_c.Size = New System.Drawing.Size(110, 15)
        Me.lblAp_c.Text = "Contact"
        '
        'txtAP_C
        '
        Me.txtAP_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAP_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAP_C.ForeColor = System.Drawing.Color.Blue
        Me.txtAP_C.Location = New System.Drawing.Point(505, 99)
        Me.txtAP_C.Name = "txtAP_C"
        Me.txtAP_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblTfono_C
        '
        Me.lblTfono_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTfono_C.Location = New System.Drawing.Point(390, 134)
        Me.lblTfono_C.Name = "lblTfono_C"
        Me.lblTfono_C.Size = New System.Drawing.Size(110, 15)
        Me.lblTfono_C.Text = "Telephone"
        '
        'txtTelefono_C
        '
        Me.txtTelefono_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelefono_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefono_C.ForeColor = System.Drawing.Color.Blue
        Me.txtTelefono_C.Location = New System.Drawing.Point(505, 131)
        Me.txtTelefono_C.Name = "txtTelefono_C"
        Me.txtTelefono_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblFax_C
        '
        Me.lblFax_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFax_C.Location = New System.Drawing.Point(390, 166)
        Me.lblFax_C.Name = "lblFax_C"
        Me.lblFax_C.Size = New System.Drawing.Size(110, 15)
        Me.lblFax_C.Text = "Fax"
        '
        'txtFax_C
        '
        Me.txtFax_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFax_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax_C.ForeColor = System.Drawing.Color.Blue
        Me.txtFax_C.Location = New System.Drawing.Point(505, 163)
        Me.txtFax_C.Name = "txtFax_C"
        Me.txtFax_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblMovil_C
        '
        Me.lblMovil_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMovil_C.Location = New System.Drawing.Point(390, 198)
        Me.lblMovil_C.Name = "lblMovil_C"
        Me.lblMovil_C.Size = New System.Drawing.Size(110, 15)
        Me.lblMovil_C.Text = "Mobile"
        '
        'txtMovil_C
        '
        Me.txtMovil_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMovil_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovil_C.ForeColor = System.Drawing.Color.Blue
        Me.txtMovil_C.Location = New System.Drawing.Point(505, 195)
        Me.txtMovil_C.Name = "txtMovil_C"
        Me.txtMovil_C.Size = New System.Drawing.Size(220, 21)
        '
        'lblMail_C
        '
        Me.lblMail_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMail_C.Location = New System.Drawing.Point(390, 230)
        Me.lblMail_C.Name = "lblMail_C"
        Me.lblMail_C.Size = New System.Drawing.Size(110, 15)
        Me.lblMail_C.Text = "E-mail"
        '
        'txtMail_C
        '
        Me.txtMail_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMail_C.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMail_C.ForeColor = System.Drawing.Color.Blue
        Me.txtMail_C.Location = New System.Drawing.Point(505, 227)
        Me.txtMail_C.Name = "txtMail_C"
        Me.txtMail_C.Size = New System.Drawing.Size(220, 21)
        '
        'pnProyecto
        '
        Me.pnProyecto.Controls.Add(Me.lblPro)
        Me.pnProyecto.Controls.Add(Me.lblProyecto)
        Me.pnProyecto.Controls.Add(Me.txtProyecto)
        Me.pnProyecto.Controls.Add(Me.lblMatchcode)
        Me.pnProyecto.Controls.Add(Me.txtMachtCode)
        Me.pnProyecto.Controls.Add(Me.lblNombre)
        Me.pnProyecto.Controls.Add(Me.txtNombre)
        Me.pnProyecto.Controls.Add(Me.lblDireccion)
        Me.pnProyecto.Controls.Add(Me.txtDireccion)
        Me.pnProyecto.Controls.Add(Me.lblCP)
        Me.pnProyecto.Controls.Add(Me.txtCP)
        Me.pnProyecto.Controls.Add(Me.lblPoblacion)
        Me.pnProyecto.Controls.Add(Me.txtPoblacion)
        Me.pnProyecto.Controls.Add(Me.lblProvincia)
        Me.pnProyecto.Controls.Add(Me.txtProvincia)
        Me.pnProyecto.Controls.Add(Me.lblCPais)
        Me.pnProyecto.Controls.Add(Me.txtCpais)
        Me.pnProyecto.Controls.Add(Me.lblPais)
        Me.pnProyecto.Controls.Add(Me.txtPais)
        Me.pnProyecto.Controls.Add(Me.lblFecha)
        Me.pnProyecto.Controls.Add(Me.fechaProyecto)
        Me.pnProyecto.Controls.Add(Me.lblObservaciones)
        Me.pnProyecto.Controls.Add(Me.txtObservaciones)
        Me.pnProyecto.BackColor = System.Drawing.Color.White
        Me.pnProyecto.Location = New System.Drawing.Point(4, 35)
        Me.pnProyecto.Name = "pnProyecto"
        Me.pnProyecto.Size = New System.Drawing.Size(740, 340)
        '
        'pnCliente
        '
        Me.pnCliente.Controls.Add(Me.lblCli)
        Me.pnCliente.Controls.Add(Me.lblMachtcode_C)
        Me.pnCliente.Controls.Add(Me.txtMachtCode_C)
        Me.pnCliente.Controls.Add(Me.lblNombre_C)
        Me.pnCliente.Controls.Add(Me.txtNombre_C)
        Me.pnCliente.Controls.Add(Me.lblDireccion_C)
        Me.pnCliente.Controls.Add(Me.txtDireccion_c)
        Me.pnCliente.Controls.Add(Me.lblCP_C)
        Me.pnCliente.Controls.Add(Me.txtCP_C)
        Me.pnCliente.Controls.Add(Me.lblPoblacion_C)
        Me.pnCliente.Controls.Add(Me.txtPoblacion_C)
        Me.pnCliente.Controls.Add(Me.lblProvincia_C)
        Me.pnCliente.Controls.Add(Me.txtProvincia_c)
        Me.pnCliente.Controls.Add(Me.lblCPais_C)
        Me.pnCliente.Controls.Add(Me.txtCPais_C)
        Me.pnCliente.Controls.Add(Me.lblPais_C)
        Me.pnCliente.Controls.Add(Me.txtPais_C)
        Me.pnCliente.Controls.Add(Me.lblCPAP_c)
        Me.pnCliente.Controls.Add(Me.txtCPAP_C)
        Me.pnCliente.Controls.Add(Me.lblAp_c)
        Me.pnCliente.Controls.Add(Me.txtAP_C)
        Me.pnCliente.Controls.Add(Me.lblTfono_C)
        Me.pnCliente.Controls.Add(Me.txtTelefono_C)
        Me.pnCliente.Controls.Add(Me.lblFax_C)
        Me.pnCliente.Controls.Add(Me.txtFax_C)
        Me.pnCliente.Controls.Add(Me.lblMovil_C)
        Me.pnCliente.Controls.Add(Me.txtMovil_C)
        Me.pnCliente.Controls.Add(Me.lblMail_C)
        Me.pnCliente.Controls.Add(Me.txtMail_C)
        Me.pnCliente.BackColor = System.Drawing.Color.White
        Me.pnCliente.Location = New System.Drawing.Point(4, 35)
        Me.pnCliente.Name = "pnCliente"
        Me.pnCliente.Size = New System.Drawing.Size(740, 340)
        '
        'lblDatosProyecto
        '
        Me.lblDatosProyecto.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDatosProyecto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDatosProyecto.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatosProyecto.Location = New System.Drawing.Point(4, 12)
        Me.lblDatosProyecto.Name = "lblDatosProyecto"
        Me.lblDatosProyecto.Size = New System.Drawing.Size(124, 23)
        Me.lblDatosProyecto.Text = "Project"
        Me.lblDatosProyecto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDatosCliente
        '
        Me.lblDatosCliente.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDatosCliente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDatosCliente.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatosCliente.Location = New System.Drawing.Point(130, 12)
        Me.lblDatosCliente.Name = "lblDatosCliente"
        Me.lblDatosCliente.Size = New System.Drawing.Size(124, 23)
        Me.lblDatosCliente.Text = "Customer"
        Me.lblDatosCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCabecera
        '
        Me.btnCabecera.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.btnCabecera.ImageSize = New System.Drawing.Size(16, 16)
        Me.btnCabecera.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnLineas
        '
        Me.btnLineas.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.btnLineas.ImageSize = New System.Drawing.Size(16, 16)
        Me.btnLineas.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbProyecto
        '
        Me.tbProyecto.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbProyecto.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnProNuevo, Me.btnProBusca, Me.a, Me.btnProModifica, Me.btnProBorra, Me.btnProImprime, Me.btnProDocumenta, Me.b, Me.btnProExporta, Me.btnProImporta, Me.c, Me.btnProGraba, Me.btnProCancela, Me.d, Me.btnProSalir})
        Me.tbProyecto.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tbProyecto.DropDownArrows = True
        Me.tbProyecto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbProyecto.ImageList = Me.btnCabecera
        Me.tbProyecto.Name = "tbProyecto"
        Me.tbProyecto.ShowToolTips = True
        Me.tbProyecto.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'btnProNuevo
        '
        Me.btnProNuevo.Name = "btnProNuevo"
        Me.btnProNuevo.Tag = "btnProNuevo"
        Me.btnProNuevo.Text = "New"
        Me.btnProNuevo.ToolTipText = "New"
        '
        'btnProBusca
        '
        Me.btnProBusca.Name = "btnProBusca"
        Me.btnProBusca.Tag = "btnProBusca"
        Me.btnProBusca.Text = "Search"
        Me.btnProBusca.ToolTipText = "Search"
        '
        'a
        '
        Me.a.Name = "a"
        Me.a.Tag = "a"
        Me.a.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnProModifica
        '
        Me.btnProModifica.Name = "btnProModifica"
        Me.btnProModifica.Tag = "btnProModifica"
        Me.btnProModifica.Text = "Edit"
        Me.btnProModifica.ToolTipText = "Edit"
        '
        'btnProBorra
        '
        Me.btnProBorra.Name = "btnProBorra"
        Me.btnProBorra.Tag = "btnProBorra"
        Me.btnProBorra.Text = "Delete"
        Me.btnProBorra.ToolTipText = "Delete"
        '
        'btnProImprime
        '
        Me.btnProImprime.Name = "btnProImprime"
        Me.btnProImprime.Tag = "btnProImprime"
        Me.btnProImprime.Text = "Print"
        Me.btnProImprime.ToolTipText = "Print"
        '
        'btnProDocumenta
        '
        Me.btnProDocumenta.Name = "btnProDocumenta"
        Me.btnProDocumenta.Tag = "btnProDocumenta"
        Me.btnProDocumenta.Text = "Documents"
        Me.btnProDocumenta.ToolTipText = "Documents"
        '
        'b
        '
        Me.b.Name = "b"
        Me.b.Tag = "b"
        Me.b.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnProExporta
        '
        Me.btnProExporta.Name = "btnProExporta"
        Me.btnProExporta.Tag = "btnProExporta"
        Me.btnProExporta.Text = "Export"
        Me.btnProExporta.ToolTipText = "Export"
        '
        'btnProImporta
        '
        Me.btnProImporta.Name = "btnProImporta"
        Me.btnProImporta.Tag = "btnProImporta"
        Me.btnProImporta.Text = "Import"
        Me.btnProImporta.ToolTipText = "Import"
        '
        'c
        '
        Me.c.Name = "c"
        Me.c.Tag = "c"
        Me.c.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnProGraba
        '
        Me.btnProGraba.Name = "btnProGraba"
        Me.btnProGraba.Tag = "btnProGraba"
        Me.btnProGraba.Text = "Save"
        Me.btnProGraba.ToolTipText = "Save"
        '
        'btnProCancela
        '
        Me.btnProCancela.Name = "btnProCancela"
        Me.btnProCancela.Tag = "btnProCancela"
        Me.btnProCancela.Text = "Cancel"
        Me.btnProCancela.ToolTipText = "Cancel"
        '
        'd
        '
        Me.d.Name = "d"
        Me.d.Tag = "d"
        Me.d.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btnProSalir
        '
        Me.btnProSalir.Name = "btnProSalir"
        Me.btnProSalir.Tag = "btnProSalir"
        Me.btnProSalir.Text = "Exit"
        Me.btnProSalir.ToolTipText = "Exit"
        '
        'tbLineas
        '
        Me.tbLineas.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbLineas.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnLinCalculo, Me.btnLinNuevo, Me.btnLinModifica, Me.btnLinBorra})
        Me.tbLineas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tbLineas.DropDownArrows = True
        Me.tbLineas.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLineas.ImageList = Me.btnLineas
        Me.tbLineas.Name = "tbLineas"
        Me.tbLineas.ShowToolTips = True
        Me.tbLineas.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'btnLinCalculo
        '
        Me.btnLinCalculo.Name = "btnLinCalculo"
        Me.btnLinCalculo.Tag = "btnLinCalculo"
        Me.btnLinCalculo.Text = "Calculate"
        Me.btnLinCalculo.ToolTipText = "Calculate"
        '
        'btnLinNuevo
        '
        Me.btnLinNuevo.Name = "btnLinNuevo"
        Me.btnLinNuevo.Tag = "btnLinNuevo"
        Me.btnLinNuevo.Text = "New"
        Me.btnLinNuevo.ToolTipText = "New"
        '
        'btnLinModifica
        '
        Me.btnLinModifica.Name = "btnLinModifica"
        Me.btnLinModifica.Tag = "btnLinModifica"
        Me.btnLinModifica.Text = "Edit"
        Me.btnLinModifica.ToolTipText = "Edit"
        '
        'btnLinBorra
        '
        Me.btnLinBorra.Name = "btnLinBorra"
        Me.btnLinBorra.Tag = "btnLinBorra"
        Me.btnLinBorra.Text = "Delete"
        Me.btnLinBorra.ToolTipText = "Delete"
        '
        'spnCabecera
        '
        Me.spnCabecera.Controls.Add(Me.pnProyecto)
        Me.spnCabecera.Controls.Add(Me.pnCliente)
        Me.spnCabecera.Controls.Add(Me.lblDatosProyecto)
        Me.spnCabecera.Controls.Add(Me.lblDatosCliente)
        Me.spnCabecera.Controls.Add(Me.tbProyecto)
        Me.spnCabecera.BackColor = System.Drawing.Color.White
        Me.spnCabecera.Location = New System.Drawing.Point(3, 45)
        Me.spnCabecera.Name = "spnCabecera"
        Me.spnCabecera.Size = New System.Drawing.Size(770, 440)
        Me.spnCabecera.Tag = "Project"
        '
        'dglINEAS
        '
        Me.dglINEAS.CaptionVisible = False
        Me.dglINEAS.DataMember = ""
        Me.dglINEAS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dglINEAS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dglINEAS.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dglINEAS.Name = "dglINEAS"
        Me.dglINEAS.ReadOnly = True
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.dglINEAS)
        Me.pnGrid.BackColor = System.Drawing.Color.White
        Me.pnGrid.Location = New System.Drawing.Point(4, 90)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(500, 280)
        '
        'lbLineasPro
        '
        Me.lbLineasPro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLineasPro.Location = New System.Drawing.Point(8, 8)
        Me.lbLineasPro.Name = "lbLineasPro"
        Me.lbLineasPro.Size = New System.Drawing.Size(300, 18)
        Me.lbLineasPro.Text = "Project lines"
        '
        'lblDatosPro
        '
        Me.lblDatosPro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatosPro.Location = New System.Drawing.Point(4, 30)
        Me.lblDatosPro.Name = "lblDatosPro"
        Me.lblDatosPro.Size = New System.Drawing.Size(740, 55)
        '
        'lblTecnico
        '
        Me.lblTecnico.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTecnico.Location = New System.Drawing.Point(510, 90)
        Me.lblTecnico.Name = "lblTecnico"
        Me.lblTecnico.Size = New System.Drawing.Size(234, 280)
        '
        'lblDespro
        '
        Me.lblDespro.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDespro.Location = New System.Drawing.Point(8, 374)
        Me.lblDespro.Name = "lblDespro"
        Me.lblDespro.Size = New System.Drawing.Size(300, 15)
        Me.lblDespro.Text = ""
        '
        'spnLineas
        '
        Me.spnLineas.Controls.Add(Me.pnGrid)
        Me.spnLineas.Controls.Add(Me.lblDatosPro)
        Me.spnLineas.Controls.Add(Me.lblTecnico)
        Me.spnLineas.Controls.Add(Me.lbLineasPro)
        Me.spnLineas.Controls.Add(Me.lblDespro)
        Me.spnLineas.Controls.Add(Me.tbLineas)
        Me.spnLineas.BackColor = System.Drawing.Color.White
        Me.spnLineas.Location = New System.Drawing.Point(3, 45)
        Me.spnLineas.Name = "spnLineas"
        Me.spnLineas.Size = New System.Drawing.Size(770, 440)
        Me.spnLineas.Tag = "Lines"
        '
        'Botonera
        '
        Me.Botonera.Location = New System.Drawing.Point(480, 4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.Size = New System.Drawing.Size(290, 38)
        '
        'miTitulo
        '
        Me.miTitulo.Text = "Projects"
        '
        'frmProyecto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(778, 490)
        Me.Name = "frmProyecto"
        Me.Text = "Projects"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtMovil_C As System.Windows.Forms.TextBox
    Friend WithEvents txtCPais_C As System.Windows.Forms.TextBox
    Friend WithEvents txtPais_C As System.Windows.Forms.TextBox
    Friend WithEvents txtMachtCode_C As System.Windows.Forms.TextBox
    Friend WithEvents txtMail_C As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono_C As System.Windows.Forms.TextBox
    Friend WithEvents txtFax_C As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre_C As System.Windows.Forms.TextBox
    Friend WithEvents txtCP_C As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccion_c As System.Windows.Forms.TextBox
    Friend WithEvents txtPoblacion_C As System.Windows.Forms.TextBox
    Friend WithEvents txtProvincia_c As System.Windows.Forms.TextBox
    Friend WithEvents lblCPais As System.Windows.Forms.Label
    Friend WithEvents lblPais As System.Windows.Forms.Label
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents lblProyecto As System.Windows.Forms.Label
    Friend WithEvents lblProvincia As System.Windows.Forms.Label
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents lblCP As System.Windows.Forms.Label
    Friend WithEvents lblPoblacion As System.Windows.Forms.Label
    Friend WithEvents lblObservaciones As System.Windows.Forms.Label
    Friend WithEvents lblAp_c As System.Windows.Forms.Label
    Friend WithEvents lblCPAP_c As System.Windows.Forms.Label
    Friend WithEvents lblMovil_C As System.Windows.Forms.Label
    Friend WithEvents lblMachtcode_C As System.Windows.Forms.Label
    Friend WithEvents lblMail_C As System.Windows.Forms.Label
    Friend WithEvents lblTfono_C As System.Windows.Forms.Label
    Friend WithEvents lblFax_C As System.Windows.Forms.Label
    Friend WithEvents lblProvincia_C As System.Windows.Forms.Label
    Friend WithEvents lblDireccion_C As System.Windows.Forms.Label
    Friend WithEvents lblNombre_C As System.Windows.Forms.Label
    Friend WithEvents lblCP_C As System.Windows.Forms.Label
    Friend WithEvents lblPoblacion_C As System.Windows.Forms.Label
    Friend WithEvents lblDespro As System.Windows.Forms.Label
    Friend WithEvents lbLineasPro As System.Windows.Forms.Label

    Friend WithEvents lblPais_C As System.Windows.Forms.Label
    Friend WithEvents lblCPais_C As System.Windows.Forms.Label
    Friend WithEvents lblDatosProyecto As System.Windows.Forms.Label
    Friend WithEvents lblDatosCliente As System.Windows.Forms.Label
    Friend WithEvents txtAP_C As System.Windows.Forms.TextBox

    Friend WithEvents lblPro As System.Windows.Forms.Label

    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents lblMatchcode As System.Windows.Forms.Label

    Friend WithEvents tbProyecto As System.Windows.Forms.ToolBar


    Friend WithEvents btnProNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProBusca As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProModifica As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProBorra As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProImprime As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProDocumenta As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProGraba As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProCancela As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents a As System.Windows.Forms.ToolBarButton
    Friend WithEvents c As System.Windows.Forms.ToolBarButton
    Friend WithEvents b As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbLineas As System.Windows.Forms.ToolBar
    Friend WithEvents btnLinNuevo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLinCalculo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLinModifica As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLinBorra As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProExporta As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProImporta As System.Windows.Forms.ToolBarButton
    Friend WithEvents d As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblTecnico As System.Windows.Forms.Label
End Class
