<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridDBBRR
    Inherits belvovia.controles.frmBase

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
        Me.pnSalida = New System.Windows.Forms.Panel()
        Me.btnHb = New System.Windows.Forms.RadioButton()
        Me.btnK = New System.Windows.Forms.RadioButton()
        Me.btnHe = New System.Windows.Forms.RadioButton()
        Me.btnV = New System.Windows.Forms.RadioButton()
        Me.pnCompuerta = New System.Windows.Forms.Panel()
        Me.btn0 = New System.Windows.Forms.RadioButton()
        Me.btn25 = New System.Windows.Forms.RadioButton()
        Me.btn100 = New System.Windows.Forms.RadioButton()
        Me.btn50 = New System.Windows.Forms.RadioButton()
        Me.lblCompuerta = New System.Windows.Forms.Label()
        Me.pnDatos = New belvovia.controles.miPanelTitulo(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtL_RR = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblLargo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtVS_RR = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblFiltroText = New System.Windows.Forms.Label()
        Me.tbMenu = New System.Windows.Forms.ToolStrip()
        Me.btnCalcular = New System.Windows.Forms.ToolStripButton()
        Me.btnCoger = New System.Windows.Forms.ToolStripButton()
        Me.s1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnFiltroSi = New System.Windows.Forms.ToolStripButton()
        Me.btnFiltroNo = New System.Windows.Forms.ToolStripButton()
        Me.s2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnGrid = New System.Windows.Forms.Panel()
        Me.dgSeleccion = New belvovia.controles.nuevoDG()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnSalida.SuspendLayout()
        Me.pnCompuerta.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.tbMenu.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnDatos)
        Me.pnTotal.Size = New System.Drawing.Size(547, 362)
        Me.pnTotal.Controls.SetChildIndex(Me.pnDatos, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'pnSalida
        '
        Me.pnSalida.BackColor = System.Drawing.Color.White
        Me.pnSalida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnSalida.Controls.Add(Me.btnHb)
        Me.pnSalida.Controls.Add(Me.btnK)
        Me.pnSalida.Controls.Add(Me.btnHe)
        Me.pnSalida.Controls.Add(Me.btnV)
        Me.pnSalida.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnSalida.Location = New System.Drawing.Point(311, 62)
        Me.pnSalida.Name = "pnSalida"
        Me.pnSalida.Size = New System.Drawing.Size(209, 74)
        Me.pnSalida.TabIndex = 352
        '
        'btnHb
        '
        Me.btnHb.BackColor = System.Drawing.Color.White
        Me.btnHb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHb.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnHb.Location = New System.Drawing.Point(6, 18)
        Me.btnHb.Name = "btnHb"
        Me.btnHb.Size = New System.Drawing.Size(196, 16)
        Me.btnHb.TabIndex = 172
        Me.btnHb.Tag = "HB.gif"
        Me.btnHb.Text = "Horizontal Bilateral"
        Me.btnHb.UseVisualStyleBackColor = False
        '
        'btnK
        '
        Me.btnK.BackColor = System.Drawing.Color.White
        Me.btnK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.btnK.Location = New System.Drawing.Point(6, 52)
        Me.btnK.Name = "btnK"
        Me.btnK.Size = New System.Drawing.Size(196, 16)
        Me.btnK.TabIndex = 171
        Me.btnK.Tag = "VC.gif"
        Me.btnK.Text = "Vertical Cruz"
        Me.btnK.UseVisualStyleBackColor = False
        '
        'btnHe
        '
        Me.btnHe.BackColor = System.Drawing.Color.White
        Me.btnHe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHe.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnHe.Location = New System.Drawing.Point(6, 1)
        Me.btnHe.Name = "btnHe"
        Me.btnHe.Size = New System.Drawing.Size(196, 16)
        Me.btnHe.TabIndex = 168
        Me.btnHe.Tag = "HU.gif"
        Me.btnHe.Text = "Horizontal Unilateral"
        Me.btnHe.UseVisualStyleBackColor = False
        '
        'btnV
        '
        Me.btnV.BackColor = System.Drawing.Color.White
        Me.btnV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.btnV.Location = New System.Drawing.Point(6, 35)
        Me.btnV.Name = "btnV"
        Me.btnV.Size = New System.Drawing.Size(196, 16)
        Me.btnV.TabIndex = 170
        Me.btnV.Tag = "VE.gif"
        Me.btnV.Text = "Vertical"
        Me.btnV.UseVisualStyleBackColor = False
        '
        'pnCompuerta
        '
        Me.pnCompuerta.BackColor = System.Drawing.Color.White
        Me.pnCompuerta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnCompuerta.Controls.Add(Me.btn0)
        Me.pnCompuerta.Controls.Add(Me.btn25)
        Me.pnCompuerta.Controls.Add(Me.btn100)
        Me.pnCompuerta.Controls.Add(Me.btn50)
        Me.pnCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnCompuerta.Location = New System.Drawing.Point(311, 25)
        Me.pnCompuerta.Name = "pnCompuerta"
        Me.pnCompuerta.Size = New System.Drawing.Size(209, 20)
        Me.pnCompuerta.TabIndex = 353
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.White
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn0.Location = New System.Drawing.Point(3, 0)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(36, 18)
        Me.btn0.TabIndex = 176
        Me.btn0.Tag = My.Resources.DISA300.Combinaciones
        Me.btn0.Text = "---"
        Me.btn0.UseVisualStyleBackColor = False
        '
        'btn25
        '
        Me.btn25.BackColor = System.Drawing.Color.White
        Me.btn25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn25.Location = New System.Drawing.Point(44, 0)
        Me.btn25.Name = "btn25"
        Me.btn25.Size = New System.Drawing.Size(50, 18)
        Me.btn25.TabIndex = 175
        Me.btn25.Tag = My.Resources.DISA300.Combinaciones
        Me.btn25.Text = "25%"
        Me.btn25.UseVisualStyleBackColor = False
        '
        'btn100
        '
        Me.btn100.BackColor = System.Drawing.Color.White
        Me.btn100.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn100.Location = New System.Drawing.Point(154, 0)
        Me.btn100.Name = "btn100"
        Me.btn100.Size = New System.Drawing.Size(57, 18)
        Me.btn100.TabIndex = 174
        Me.btn100.Tag = My.Resources.DISA300.Combinaciones
        Me.btn100.Text = "100%"
        Me.btn100.UseVisualStyleBackColor = False
        '
        'btn50
        '
        Me.btn50.BackColor = System.Drawing.Color.White
        Me.btn50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btn50.Location = New System.Drawing.Point(99, 0)
        Me.btn50.Name = "btn50"
        Me.btn50.Size = New System.Drawing.Size(50, 18)
        Me.btn50.TabIndex = 173
        Me.btn50.Tag = My.Resources.DISA300.Combinaciones
        Me.btn50.Text = "50%"
        Me.btn50.UseVisualStyleBackColor = False
        '
        'lblCompuerta
        '
        Me.lblCompuerta.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblCompuerta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCompuerta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompuerta.ForeColor = System.Drawing.Color.White
        Me.lblCompuerta.Location = New System.Drawing.Point(311, 11)
        Me.lblCompuerta.Name = "lblCompuerta"
        Me.lblCompuerta.Size = New System.Drawing.Size(209, 16)
        Me.lblCompuerta.TabIndex = 354
        Me.lblCompuerta.Tag = "12"
        Me.lblCompuerta.Text = "Compuerta (% apertura)"
        Me.lblCompuerta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnDatos
        '
        Me.pnDatos.BackColor = System.Drawing.Color.White
        Me.pnDatos.borde = False
        Me.pnDatos.colorBelvovia = True
        Me.pnDatos.Controls.Add(Me.Label1)
        Me.pnDatos.Controls.Add(Me.txtL_RR)
        Me.pnDatos.Controls.Add(Me.Label26)
        Me.pnDatos.Controls.Add(Me.lblLargo)
        Me.pnDatos.Controls.Add(Me.Label9)
        Me.pnDatos.Controls.Add(Me.txtVS_RR)
        Me.pnDatos.Controls.Add(Me.Label22)
        Me.pnDatos.Controls.Add(Me.lblFiltroText)
        Me.pnDatos.Controls.Add(Me.tbMenu)
        Me.pnDatos.Controls.Add(Me.pnGrid)
        Me.pnDatos.Controls.Add(Me.lblContador)
        Me.pnDatos.Controls.Add(Me.pnCompuerta)
        Me.pnDatos.Controls.Add(Me.pnSalida)
        Me.pnDatos.Controls.Add(Me.lblCompuerta)
        Me.pnDatos.donde = belvovia.controles.orientacion.Izquierda
        Me.pnDatos.Location = New System.Drawing.Point(9, 13)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(528, 340)
        Me.pnDatos.TabIndex = 355
        Me.pnDatos.tamano = belvovia.controles.tamano.mini
        Me.pnDatos.titulo = "Datos DBB-RR"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(363, 202)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 18)
        Me.Label1.TabIndex = 380
        Me.Label1.Tag = "12"
        Me.Label1.Text = "<"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtL_RR
        '
        Me.txtL_RR.BackColor = System.Drawing.Color.Transparent
        Me.txtL_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtL_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtL_RR.Location = New System.Drawing.Point(396, 202)
        Me.txtL_RR.Name = "txtL_RR"
        Me.txtL_RR.Size = New System.Drawing.Size(56, 18)
        Me.txtL_RR.TabIndex = 379
        Me.txtL_RR.Tag = ""
        Me.txtL_RR.Text = "0"
        Me.txtL_RR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label26.Location = New System.Drawing.Point(455, 202)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 18)
        Me.Label26.TabIndex = 378
        Me.Label26.Tag = "12"
        Me.Label26.Text = "mm"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLargo
        '
        Me.lblLargo.BackColor = System.Drawing.Color.Transparent
        Me.lblLargo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLargo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLargo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLargo.Location = New System.Drawing.Point(314, 202)
        Me.lblLargo.Name = "lblLargo"
        Me.lblLargo.Size = New System.Drawing.Size(56, 18)
        Me.lblLargo.TabIndex = 377
        Me.lblLargo.Tag = "12"
        Me.lblLargo.Text = "Lange"
        Me.lblLargo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label9.Location = New System.Drawing.Point(455, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 18)
        Me.Label9.TabIndex = 361
        Me.Label9.Tag = "12"
        Me.Label9.Text = "m/s"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVS_RR
        '
        Me.txtVS_RR.BackColor = System.Drawing.Color.Transparent
        Me.txtVS_RR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVS_RR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtVS_RR.Location = New System.Drawing.Point(396, 168)
        Me.txtVS_RR.Name = "txtVS_RR"
        Me.txtVS_RR.Size = New System.Drawing.Size(56, 18)
        Me.txtVS_RR.TabIndex = 360
        Me.txtVS_RR.Tag = ""
        Me.txtVS_RR.Text = "0"
        Me.txtVS_RR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label22.Image = My.Resources.Resources.Vs
        Me.Label22.Location = New System.Drawing.Point(341, 168)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 18)
        Me.Label22.TabIndex = 359
        Me.Label22.Tag = "12"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFiltroText
        '
        Me.lblFiltroText.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltroText.Location = New System.Drawing.Point(314, 269)
        Me.lblFiltroText.Name = "lblFiltroText"
        Me.lblFiltroText.Size = New System.Drawing.Size(206, 23)
        Me.lblFiltroText.TabIndex = 358
        Me.lblFiltroText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbMenu
        '
        Me.tbMenu.BackColor = System.Drawing.Color.Transparent
        Me.tbMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tbMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tbMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCalcular, Me.btnCoger, Me.s1, Me.btnFiltroSi, Me.btnFiltroNo, Me.s2, Me.btnSalir})
        Me.tbMenu.Location = New System.Drawing.Point(334, 235)
        Me.tbMenu.Name = "tbMenu"
        Me.tbMenu.Size = New System.Drawing.Size(186, 31)
        Me.tbMenu.TabIndex = 357
        Me.tbMenu.Text = "tbMenu"
        '
        'btnCalcular
        '
        Me.btnCalcular.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCalcular.Image = My.Resources.Resources._24calcular
        Me.btnCalcular.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCalcular.Name = "btnCalcular"
        Me.btnCalcular.Size = New System.Drawing.Size(28, 28)
        '
        'btnCoger
        '
        Me.btnCoger.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCoger.Image = My.Resources.Resources._24ok
        Me.btnCoger.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCoger.Name = "btnCoger"
        Me.btnCoger.Size = New System.Drawing.Size(28, 28)
        '
        's1
        '
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(6, 31)
        '
        'btnFiltroSi
        '
        Me.btnFiltroSi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFiltroSi.Image = My.Resources.Resources._24filtrar_1
        Me.btnFiltroSi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFiltroSi.Name = "btnFiltroSi"
        Me.btnFiltroSi.Size = New System.Drawing.Size(28, 28)
        '
        'btnFiltroNo
        '
        Me.btnFiltroNo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFiltroNo.Image = My.Resources.Resources._24filtrar_
        Me.btnFiltroNo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFiltroNo.Name = "btnFiltroNo"
        Me.btnFiltroNo.Size = New System.Drawing.Size(28, 28)
        '
        's2
        '
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(6, 31)
        '
        'btnSalir
        '
        Me.btnSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSalir.Image = My.Resources.Resources._24salir
        Me.btnSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(28, 28)
        '
        'pnGrid
        '
        Me.pnGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
        Me.pnGrid.Location = New System.Drawing.Point(52, 11)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(253, 319)
        Me.pnGrid.TabIndex = 356
        '
        'dgSeleccion
        '
        Me.dgSeleccion.AlternatingBackColor = System.Drawing.Color.White
        Me.dgSeleccion.BackColor = System.Drawing.Color.White
        Me.dgSeleccion.BackgroundColor = System.Drawing.Color.White
        Me.dgSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgSeleccion.CaptionBackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dgSeleccion.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.CaptionForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.DataMember = ""
        Me.dgSeleccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSeleccion.FlatMode = True
        Me.dgSeleccion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.dgSeleccion.GridLineColor = System.Drawing.Color.DarkGray
        Me.dgSeleccion.HeaderBackColor = System.Drawing.Color.DarkGreen
        Me.dgSeleccion.HeaderFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.HeaderForeColor = System.Drawing.Color.White
        Me.dgSeleccion.LinkColor = System.Drawing.Color.DarkGreen
        Me.dgSeleccion.Location = New System.Drawing.Point(0, 0)
        Me.dgSeleccion.Name = "dgSeleccion"
        Me.dgSeleccion.ParentRowsBackColor = System.Drawing.Color.White
        Me.dgSeleccion.ParentRowsForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.SelectionBackColor = System.Drawing.Color.DarkSeaGreen
        Me.dgSeleccion.SelectionForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.Size = New System.Drawing.Size(251, 317)
        Me.dgSeleccion.TabIndex = 331
        '
        'lblContador
        '
        Me.lblContador.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContador.Location = New System.Drawing.Point(314, 305)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(206, 23)
        Me.lblContador.TabIndex = 355
        Me.lblContador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmGridDBBRR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(547, 362)
        Me.Name = "frmGridDBBRR"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnSalida.ResumeLayout(False)
        Me.pnCompuerta.ResumeLayout(False)
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        Me.tbMenu.ResumeLayout(False)
        Me.tbMenu.PerformLayout()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnSalida As System.Windows.Forms.Panel
    Friend WithEvents btnHb As System.Windows.Forms.RadioButton
    Friend WithEvents btnK As System.Windows.Forms.RadioButton
    Friend WithEvents btnHe As System.Windows.Forms.RadioButton
    Friend WithEvents btnV As System.Windows.Forms.RadioButton
    Friend WithEvents pnCompuerta As System.Windows.Forms.Panel
    Friend WithEvents btn0 As System.Windows.Forms.RadioButton
    Friend WithEvents btn25 As System.Windows.Forms.RadioButton
    Friend WithEvents btn100 As System.Windows.Forms.RadioButton
    Friend WithEvents btn50 As System.Windows.Forms.RadioButton
    Friend WithEvents lblCompuerta As System.Windows.Forms.Label
    Friend WithEvents pnDatos As belvovia.controles.miPanelTitulo
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents dgSeleccion As belvovia.controles.nuevoDG
    Friend WithEvents tbMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents btnFiltroSi As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFiltroNo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCalcular As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCoger As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblFiltroText As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtVS_RR As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtL_RR As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblLargo As System.Windows.Forms.Label
End Class
