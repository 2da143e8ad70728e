<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLimitesAudix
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLimitesAudix))
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
        Me.legAptab = New System.Windows.Forms.Label()
        Me.txtAptabMax = New System.Windows.Forms.Label()
        Me.lblAptabU = New System.Windows.Forms.Label()
        Me.txtAptabMin = New System.Windows.Forms.Label()
        Me.lblAptab = New System.Windows.Forms.Label()
        Me.legVab = New System.Windows.Forms.Label()
        Me.txtVabMax = New System.Windows.Forms.Label()
        Me.lblVabU = New System.Windows.Forms.Label()
        Me.txtVabMin = New System.Windows.Forms.Label()
        Me.lblVab = New System.Windows.Forms.Label()
        Me.legVzuc = New System.Windows.Forms.Label()
        Me.legAptzu = New System.Windows.Forms.Label()
        Me.legLwa = New System.Windows.Forms.Label()
        Me.txtVzuMax = New System.Windows.Forms.Label()
        Me.txtAptzuMax = New System.Windows.Forms.Label()
        Me.txtLwaMax = New System.Windows.Forms.Label()
        Me.lblVzuU = New System.Windows.Forms.Label()
        Me.lblLwaU = New System.Windows.Forms.Label()
        Me.lblAptzuU = New System.Windows.Forms.Label()
        Me.txtVzuMin = New System.Windows.Forms.Label()
        Me.txtAptzuMin = New System.Windows.Forms.Label()
        Me.txtLwaMin = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblLwa = New System.Windows.Forms.Label()
        Me.lblAptzu = New System.Windows.Forms.Label()
        Me.txtProducto = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblLeyenda = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.lblLwaab = New System.Windows.Forms.Label()
        Me.lblLwazu = New System.Windows.Forms.Label()
        Me.legLwazu = New System.Windows.Forms.Label()
        Me.txtLwazuMax = New System.Windows.Forms.Label()
        Me.lblLwazuU = New System.Windows.Forms.Label()
        Me.txtLwazuMin = New System.Windows.Forms.Label()
        Me.legLwaab = New System.Windows.Forms.Label()
        Me.txtLwaabMax = New System.Windows.Forms.Label()
        Me.lblLwaabU = New System.Windows.Forms.Label()
        Me.txtLwaabMin = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.pnValores.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.txtProducto)
        Me.pnTotal.Controls.Add(Me.btnExit)
        Me.pnTotal.Controls.Add(Me.lblLeyenda)
        Me.pnTotal.Controls.Add(Me.lblMin)
        Me.pnTotal.Controls.Add(Me.lblMax)
        Me.pnTotal.Controls.Add(Me.pnValores)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.None
        Me.pnTotal.Location = New System.Drawing.Point(0, 33)
        Me.pnTotal.Size = New System.Drawing.Size(580, 445)
        '
        'pnTitulo
        '
        Me.pnTitulo.Size = New System.Drawing.Size(580, 32)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(580, 32)
        '
        'pnValores
        '
        Me.pnValores.BackColor = System.Drawing.Color.White
        Me.pnValores.borde = True
        Me.pnValores.colorBelvovia = False
        Me.pnValores.Controls.Add(Me.legLwaab)
        Me.pnValores.Controls.Add(Me.txtLwaabMax)
        Me.pnValores.Controls.Add(Me.lblLwaabU)
        Me.pnValores.Controls.Add(Me.txtLwaabMin)
        Me.pnValores.Controls.Add(Me.legLwazu)
        Me.pnValores.Controls.Add(Me.txtLwazuMax)
        Me.pnValores.Controls.Add(Me.lblLwazuU)
        Me.pnValores.Controls.Add(Me.txtLwazuMin)
        Me.pnValores.Controls.Add(Me.lblLwaab)
        Me.pnValores.Controls.Add(Me.lblLwazu)
        Me.pnValores.Controls.Add(Me.legAptab)
        Me.pnValores.Controls.Add(Me.txtAptabMax)
        Me.pnValores.Controls.Add(Me.lblAptabU)
        Me.pnValores.Controls.Add(Me.txtAptabMin)
        Me.pnValores.Controls.Add(Me.lblAptab)
        Me.pnValores.Controls.Add(Me.legVab)
        Me.pnValores.Controls.Add(Me.txtVabMax)
        Me.pnValores.Controls.Add(Me.lblVabU)
        Me.pnValores.Controls.Add(Me.txtVabMin)
        Me.pnValores.Controls.Add(Me.lblVab)
        Me.pnValores.Controls.Add(Me.legVzuc)
        Me.pnValores.Controls.Add(Me.legAptzu)
        Me.pnValores.Controls.Add(Me.legLwa)
        Me.pnValores.Controls.Add(Me.txtVzuMax)
        Me.pnValores.Controls.Add(Me.txtAptzuMax)
        Me.pnValores.Controls.Add(Me.txtLwaMax)
        Me.pnValores.Controls.Add(Me.lblVzuU)
        Me.pnValores.Controls.Add(Me.lblLwaU)
        Me.pnValores.Controls.Add(Me.lblAptzuU)
        Me.pnValores.Controls.Add(Me.txtVzuMin)
        Me.pnValores.Controls.Add(Me.txtAptzuMin)
        Me.pnValores.Controls.Add(Me.txtLwaMin)
        Me.pnValores.Controls.Add(Me.lblVzu)
        Me.pnValores.Controls.Add(Me.lblLwa)
        Me.pnValores.Controls.Add(Me.lblAptzu)
        Me.pnValores.donde = belvovia.controles.orientacion.Arriba
        Me.pnValores.lin = 14
        Me.pnValores.Location = New System.Drawing.Point(7, 59)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(565, 383)
        Me.pnValores.TabIndex = 186
        Me.pnValores.tamano = belvovia.controles.tamano.Vertical
        Me.pnValores.titulo = ""
        '
        'legAptab
        '
        Me.legAptab.BackColor = System.Drawing.Color.Transparent
        Me.legAptab.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legAptab.ForeColor = System.Drawing.Color.DarkOrange
        Me.legAptab.Location = New System.Drawing.Point(235, 90)
        Me.legAptab.Name = "legAptab"
        Me.legAptab.Size = New System.Drawing.Size(326, 18)
        Me.legAptab.TabIndex = 342
        Me.legAptab.Tag = ""
        Me.legAptab.Text = "Druckverlust  "
        Me.legAptab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legAptab.Visible = False
        '
        'txtAptabMax
        '
        Me.txtAptabMax.BackColor = System.Drawing.Color.Transparent
        Me.txtAptabMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptabMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptabMax.Location = New System.Drawing.Point(112, 90)
        Me.txtAptabMax.Name = "txtAptabMax"
        Me.txtAptabMax.Size = New System.Drawing.Size(54, 18)
        Me.txtAptabMax.TabIndex = 341
        Me.txtAptabMax.Tag = ""
        Me.txtAptabMax.Text = "0"
        Me.txtAptabMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAptabMax.Visible = False
        '
        'lblAptabU
        '
        Me.lblAptabU.BackColor = System.Drawing.Color.Transparent
        Me.lblAptabU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptabU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptabU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblAptabU.Location = New System.Drawing.Point(169, 90)
        Me.lblAptabU.Name = "lblAptabU"
        Me.lblAptabU.Size = New System.Drawing.Size(51, 19)
        Me.lblAptabU.TabIndex = 340
        Me.lblAptabU.Tag = "12"
        Me.lblAptabU.Text = "Pa"
        Me.lblAptabU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptabU.Visible = False
        '
        'txtAptabMin
        '
        Me.txtAptabMin.BackColor = System.Drawing.Color.Transparent
        Me.txtAptabMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptabMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptabMin.Location = New System.Drawing.Point(59, 90)
        Me.txtAptabMin.Name = "txtAptabMin"
        Me.txtAptabMin.Size = New System.Drawing.Size(47, 18)
        Me.txtAptabMin.TabIndex = 339
        Me.txtAptabMin.Tag = ""
        Me.txtAptabMin.Text = "0"
        Me.txtAptabMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAptabMin.Visible = False
        '
        'lblAptab
        '
        Me.lblAptab.BackColor = System.Drawing.Color.Transparent
        Me.lblAptab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptab.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAptab.Image = CType(resources.GetObject("lblAptab.Image"), System.Drawing.Image)
        Me.lblAptab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptab.Location = New System.Drawing.Point(-1, 90)
        Me.lblAptab.Name = "lblAptab"
        Me.lblAptab.Size = New System.Drawing.Size(62, 18)
        Me.lblAptab.TabIndex = 338
        Me.lblAptab.Tag = "12"
        Me.lblAptab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAptab.Visible = False
        '
        'legVab
        '
        Me.legVab.BackColor = System.Drawing.Color.Transparent
        Me.legVab.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVab.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVab.Location = New System.Drawing.Point(235, 36)
        Me.legVab.Name = "legVab"
        Me.legVab.Size = New System.Drawing.Size(326, 18)
        Me.legVab.TabIndex = 337
        Me.legVab.Tag = ""
        Me.legVab.Text = "Abluftvolumen"
        Me.legVab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVab.Visible = False
        '
        'txtVabMax
        '
        Me.txtVabMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVabMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVabMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVabMax.Location = New System.Drawing.Point(112, 36)
        Me.txtVabMax.Name = "txtVabMax"
        Me.txtVabMax.Size = New System.Drawing.Size(54, 18)
        Me.txtVabMax.TabIndex = 336
        Me.txtVabMax.Tag = ""
        Me.txtVabMax.Text = "0"
        Me.txtVabMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVabMax.Visible = False
        '
        'lblVabU
        '
        Me.lblVabU.BackColor = System.Drawing.Color.Transparent
        Me.lblVabU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVabU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVabU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVabU.Location = New System.Drawing.Point(169, 36)
        Me.lblVabU.Name = "lblVabU"
        Me.lblVabU.Size = New System.Drawing.Size(51, 19)
        Me.lblVabU.TabIndex = 335
        Me.lblVabU.Tag = "12"
        Me.lblVabU.Text = "m³/h"
        Me.lblVabU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVabU.Visible = False
        '
        'txtVabMin
        '
        Me.txtVabMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVabMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVabMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVabMin.Location = New System.Drawing.Point(59, 36)
        Me.txtVabMin.Name = "txtVabMin"
        Me.txtVabMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVabMin.TabIndex = 334
        Me.txtVabMin.Tag = ""
        Me.txtVabMin.Text = "0"
        Me.txtVabMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVabMin.Visible = False
        '
        'lblVab
        '
        Me.lblVab.BackColor = System.Drawing.Color.Transparent
        Me.lblVab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVab.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVab.Image = CType(resources.GetObject("lblVab.Image"), System.Drawing.Image)
        Me.lblVab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVab.Location = New System.Drawing.Point(-1, 36)
        Me.lblVab.Name = "lblVab"
        Me.lblVab.Size = New System.Drawing.Size(62, 18)
        Me.lblVab.TabIndex = 333
        Me.lblVab.Tag = "12"
        Me.lblVab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVab.Visible = False
        '
        'legVzuc
        '
        Me.legVzuc.BackColor = System.Drawing.Color.Transparent
        Me.legVzuc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVzuc.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVzuc.Location = New System.Drawing.Point(235, 7)
        Me.legVzuc.Name = "legVzuc"
        Me.legVzuc.Size = New System.Drawing.Size(326, 18)
        Me.legVzuc.TabIndex = 322
        Me.legVzuc.Tag = ""
        Me.legVzuc.Text = "Zuluftvolumen"
        Me.legVzuc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVzuc.Visible = False
        '
        'legAptzu
        '
        Me.legAptzu.BackColor = System.Drawing.Color.Transparent
        Me.legAptzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legAptzu.ForeColor = System.Drawing.Color.DarkOrange
        Me.legAptzu.Location = New System.Drawing.Point(235, 63)
        Me.legAptzu.Name = "legAptzu"
        Me.legAptzu.Size = New System.Drawing.Size(326, 18)
        Me.legAptzu.TabIndex = 323
        Me.legAptzu.Tag = ""
        Me.legAptzu.Text = "Druckverlust  "
        Me.legAptzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legAptzu.Visible = False
        '
        'legLwa
        '
        Me.legLwa.BackColor = System.Drawing.Color.Transparent
        Me.legLwa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legLwa.ForeColor = System.Drawing.Color.DarkOrange
        Me.legLwa.Location = New System.Drawing.Point(235, 170)
        Me.legLwa.Name = "legLwa"
        Me.legLwa.Size = New System.Drawing.Size(326, 18)
        Me.legLwa.TabIndex = 321
        Me.legLwa.Tag = ""
        Me.legLwa.Text = " A-bewerteter Schalleistungspegel  "
        Me.legLwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legLwa.Visible = False
        '
        'txtVzuMax
        '
        Me.txtVzuMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzuMax.Location = New System.Drawing.Point(112, 7)
        Me.txtVzuMax.Name = "txtVzuMax"
        Me.txtVzuMax.Size = New System.Drawing.Size(54, 18)
        Me.txtVzuMax.TabIndex = 310
        Me.txtVzuMax.Tag = ""
        Me.txtVzuMax.Text = "0"
        Me.txtVzuMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVzuMax.Visible = False
        '
        'txtAptzuMax
        '
        Me.txtAptzuMax.BackColor = System.Drawing.Color.Transparent
        Me.txtAptzuMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptzuMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptzuMax.Location = New System.Drawing.Point(112, 63)
        Me.txtAptzuMax.Name = "txtAptzuMax"
        Me.txtAptzuMax.Size = New System.Drawing.Size(54, 18)
        Me.txtAptzuMax.TabIndex = 311
        Me.txtAptzuMax.Tag = ""
        Me.txtAptzuMax.Text = "0"
        Me.txtAptzuMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAptzuMax.Visible = False
        '
        'txtLwaMax
        '
        Me.txtLwaMax.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaMax.Location = New System.Drawing.Point(112, 170)
        Me.txtLwaMax.Name = "txtLwaMax"
        Me.txtLwaMax.Size = New System.Drawing.Size(54, 18)
        Me.txtLwaMax.TabIndex = 309
        Me.txtLwaMax.Tag = ""
        Me.txtLwaMax.Text = "0"
        Me.txtLwaMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLwaMax.Visible = False
        '
        'lblVzuU
        '
        Me.lblVzuU.BackColor = System.Drawing.Color.Transparent
        Me.lblVzuU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzuU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVzuU.Location = New System.Drawing.Point(169, 7)
        Me.lblVzuU.Name = "lblVzuU"
        Me.lblVzuU.Size = New System.Drawing.Size(51, 19)
        Me.lblVzuU.TabIndex = 291
        Me.lblVzuU.Tag = "12"
        Me.lblVzuU.Text = "m³/h"
        Me.lblVzuU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzuU.Visible = False
        '
        'lblLwaU
        '
        Me.lblLwaU.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblLwaU.Location = New System.Drawing.Point(169, 170)
        Me.lblLwaU.Name = "lblLwaU"
        Me.lblLwaU.Size = New System.Drawing.Size(51, 19)
        Me.lblLwaU.TabIndex = 289
        Me.lblLwaU.Tag = "12"
        Me.lblLwaU.Text = "dB(A)"
        Me.lblLwaU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwaU.Visible = False
        '
        'lblAptzuU
        '
        Me.lblAptzuU.BackColor = System.Drawing.Color.Transparent
        Me.lblAptzuU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptzuU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptzuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblAptzuU.Location = New System.Drawing.Point(169, 63)
        Me.lblAptzuU.Name = "lblAptzuU"
        Me.lblAptzuU.Size = New System.Drawing.Size(51, 19)
        Me.lblAptzuU.TabIndex = 292
        Me.lblAptzuU.Tag = "12"
        Me.lblAptzuU.Text = "Pa"
        Me.lblAptzuU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptzuU.Visible = False
        '
        'txtVzuMin
        '
        Me.txtVzuMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzuMin.Location = New System.Drawing.Point(59, 7)
        Me.txtVzuMin.Name = "txtVzuMin"
        Me.txtVzuMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVzuMin.TabIndex = 287
        Me.txtVzuMin.Tag = ""
        Me.txtVzuMin.Text = "0"
        Me.txtVzuMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVzuMin.Visible = False
        '
        'txtAptzuMin
        '
        Me.txtAptzuMin.BackColor = System.Drawing.Color.Transparent
        Me.txtAptzuMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptzuMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptzuMin.Location = New System.Drawing.Point(59, 63)
        Me.txtAptzuMin.Name = "txtAptzuMin"
        Me.txtAptzuMin.Size = New System.Drawing.Size(47, 18)
        Me.txtAptzuMin.TabIndex = 288
        Me.txtAptzuMin.Tag = ""
        Me.txtAptzuMin.Text = "0"
        Me.txtAptzuMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAptzuMin.Visible = False
        '
        'txtLwaMin
        '
        Me.txtLwaMin.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaMin.Location = New System.Drawing.Point(59, 170)
        Me.txtLwaMin.Name = "txtLwaMin"
        Me.txtLwaMin.Size = New System.Drawing.Size(47, 18)
        Me.txtLwaMin.TabIndex = 284
        Me.txtLwaMin.Tag = ""
        Me.txtLwaMin.Text = "0"
        Me.txtLwaMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLwaMin.Visible = False
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.Image = CType(resources.GetObject("lblVzu.Image"), System.Drawing.Image)
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(-1, 7)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(62, 18)
        Me.lblVzu.TabIndex = 281
        Me.lblVzu.Tag = "12"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVzu.Visible = False
        '
        'lblLwa
        '
        Me.lblLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa.Image = CType(resources.GetObject("lblLwa.Image"), System.Drawing.Image)
        Me.lblLwa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa.Location = New System.Drawing.Point(-1, 170)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(62, 18)
        Me.lblLwa.TabIndex = 282
        Me.lblLwa.Tag = "12"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwa.Visible = False
        '
        'lblAptzu
        '
        Me.lblAptzu.BackColor = System.Drawing.Color.Transparent
        Me.lblAptzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblAptzu.Image = CType(resources.GetObject("lblAptzu.Image"), System.Drawing.Image)
        Me.lblAptzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptzu.Location = New System.Drawing.Point(-1, 63)
        Me.lblAptzu.Name = "lblAptzu"
        Me.lblAptzu.Size = New System.Drawing.Size(62, 18)
        Me.lblAptzu.TabIndex = 283
        Me.lblAptzu.Tag = "12"
        Me.lblAptzu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAptzu.Visible = False
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(8, 2)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(474, 27)
        Me.txtProducto.TabIndex = 231
        Me.txtProducto.Tag = "12"
        Me.txtProducto.Text = "Modelo"
        Me.txtProducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(488, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 27)
        Me.btnExit.TabIndex = 230
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'lblLeyenda
        '
        Me.lblLeyenda.BackColor = System.Drawing.Color.Transparent
        Me.lblLeyenda.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLeyenda.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeyenda.ForeColor = System.Drawing.Color.DarkGray
        Me.lblLeyenda.Location = New System.Drawing.Point(304, 34)
        Me.lblLeyenda.Name = "lblLeyenda"
        Me.lblLeyenda.Size = New System.Drawing.Size(204, 25)
        Me.lblLeyenda.TabIndex = 229
        Me.lblLeyenda.Tag = "12"
        Me.lblLeyenda.Text = "Legende"
        Me.lblLeyenda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.Transparent
        Me.lblMin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMin.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.ForeColor = System.Drawing.Color.DarkGray
        Me.lblMin.Location = New System.Drawing.Point(78, 34)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(45, 25)
        Me.lblMin.TabIndex = 227
        Me.lblMin.Tag = "12"
        Me.lblMin.Text = "min"
        Me.lblMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMax
        '
        Me.lblMax.BackColor = System.Drawing.Color.Transparent
        Me.lblMax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMax.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMax.ForeColor = System.Drawing.Color.DarkGray
        Me.lblMax.Location = New System.Drawing.Point(125, 34)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(57, 25)
        Me.lblMax.TabIndex = 228
        Me.lblMax.Tag = "12"
        Me.lblMax.Text = "max"
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwaab
        '
        Me.lblLwaab.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwaab.Image = CType(resources.GetObject("lblLwaab.Image"), System.Drawing.Image)
        Me.lblLwaab.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwaab.Location = New System.Drawing.Point(-1, 142)
        Me.lblLwaab.Name = "lblLwaab"
        Me.lblLwaab.Size = New System.Drawing.Size(62, 18)
        Me.lblLwaab.TabIndex = 353
        Me.lblLwaab.Tag = "12"
        Me.lblLwaab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwaab.Visible = False
        '
        'lblLwazu
        '
        Me.lblLwazu.BackColor = System.Drawing.Color.Transparent
        Me.lblLwazu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwazu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwazu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwazu.Image = CType(resources.GetObject("lblLwazu.Image"), System.Drawing.Image)
        Me.lblLwazu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwazu.Location = New System.Drawing.Point(-1, 115)
        Me.lblLwazu.Name = "lblLwazu"
        Me.lblLwazu.Size = New System.Drawing.Size(62, 18)
        Me.lblLwazu.TabIndex = 352
        Me.lblLwazu.Tag = "12"
        Me.lblLwazu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwazu.Visible = False
        '
        'legLwazu
        '
        Me.legLwazu.BackColor = System.Drawing.Color.Transparent
        Me.legLwazu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legLwazu.ForeColor = System.Drawing.Color.DarkOrange
        Me.legLwazu.Location = New System.Drawing.Point(238, 116)
        Me.legLwazu.Name = "legLwazu"
        Me.legLwazu.Size = New System.Drawing.Size(326, 18)
        Me.legLwazu.TabIndex = 357
        Me.legLwazu.Tag = ""
        Me.legLwazu.Text = " A-bewerteter Schalleistungspegel  "
        Me.legLwazu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legLwazu.Visible = False
        '
        'txtLwazuMax
        '
        Me.txtLwazuMax.BackColor = System.Drawing.Color.Transparent
        Me.txtLwazuMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwazuMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwazuMax.Location = New System.Drawing.Point(112, 116)
        Me.txtLwazuMax.Name = "txtLwazuMax"
        Me.txtLwazuMax.Size = New System.Drawing.Size(54, 18)
        Me.txtLwazuMax.TabIndex = 356
        Me.txtLwazuMax.Tag = ""
        Me.txtLwazuMax.Text = "0"
        Me.txtLwazuMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLwazuMax.Visible = False
        '
        'lblLwazuU
        '
        Me.lblLwazuU.BackColor = System.Drawing.Color.Transparent
        Me.lblLwazuU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwazuU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwazuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblLwazuU.Location = New System.Drawing.Point(169, 116)
        Me.lblLwazuU.Name = "lblLwazuU"
        Me.lblLwazuU.Size = New System.Drawing.Size(51, 19)
        Me.lblLwazuU.TabIndex = 355
        Me.lblLwazuU.Tag = "12"
        Me.lblLwazuU.Text = "dB(A)"
        Me.lblLwazuU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwazuU.Visible = False
        '
        'txtLwazuMin
        '
        Me.txtLwazuMin.BackColor = System.Drawing.Color.Transparent
        Me.txtLwazuMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwazuMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwazuMin.Location = New System.Drawing.Point(59, 116)
        Me.txtLwazuMin.Name = "txtLwazuMin"
        Me.txtLwazuMin.Size = New System.Drawing.Size(47, 18)
        Me.txtLwazuMin.TabIndex = 354
        Me.txtLwazuMin.Tag = ""
        Me.txtLwazuMin.Text = "0"
        Me.txtLwazuMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLwazuMin.Visible = False
        '
        'legLwaab
        '
        Me.legLwaab.BackColor = System.Drawing.Color.Transparent
        Me.legLwaab.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legLwaab.ForeColor = System.Drawing.Color.DarkOrange
        Me.legLwaab.Location = New System.Drawing.Point(236, 144)
        Me.legLwaab.Name = "legLwaab"
        Me.legLwaab.Size = New System.Drawing.Size(326, 18)
        Me.legLwaab.TabIndex = 361
        Me.legLwaab.Tag = ""
        Me.legLwaab.Text = " A-bewerteter Schalleistungspegel  "
        Me.legLwaab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legLwaab.Visible = False
        '
        'txtLwaabMax
        '
        Me.txtLwaabMax.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaabMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaabMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaabMax.Location = New System.Drawing.Point(112, 144)
        Me.txtLwaabMax.Name = "txtLwaabMax"
        Me.txtLwaabMax.Size = New System.Drawing.Size(54, 18)
        Me.txtLwaabMax.TabIndex = 360
        Me.txtLwaabMax.Tag = ""
        Me.txtLwaabMax.Text = "0"
        Me.txtLwaabMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLwaabMax.Visible = False
        '
        'lblLwaabU
        '
        Me.lblLwaabU.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaabU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaabU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaabU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblLwaabU.Location = New System.Drawing.Point(169, 144)
        Me.lblLwaabU.Name = "lblLwaabU"
        Me.lblLwaabU.Size = New System.Drawing.Size(51, 19)
        Me.lblLwaabU.TabIndex = 359
        Me.lblLwaabU.Tag = "12"
        Me.lblLwaabU.Text = "dB(A)"
        Me.lblLwaabU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwaabU.Visible = False
        '
        'txtLwaabMin
        '
        Me.txtLwaabMin.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaabMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaabMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaabMin.Location = New System.Drawing.Point(59, 144)
        Me.txtLwaabMin.Name = "txtLwaabMin"
        Me.txtLwaabMin.Size = New System.Drawing.Size(47, 18)
        Me.txtLwaabMin.TabIndex = 358
        Me.txtLwaabMin.Tag = ""
        Me.txtLwaabMin.Text = "0"
        Me.txtLwaabMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLwaabMin.Visible = False
        '
        'frmLimitesAudix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(580, 480)
        Me.MaximumSize = New System.Drawing.Size(596, 538)
        Me.Name = "frmLimitesAudix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnValores.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnValores As belvovia.controles.miPanelRayas
    Friend WithEvents legVzuc As System.Windows.Forms.Label
    Friend WithEvents legAptzu As System.Windows.Forms.Label
    Friend WithEvents legLwa As System.Windows.Forms.Label
    Friend WithEvents txtVzuMax As System.Windows.Forms.Label
    Friend WithEvents txtAptzuMax As System.Windows.Forms.Label
    Friend WithEvents txtLwaMax As System.Windows.Forms.Label
    Friend WithEvents lblVzuU As System.Windows.Forms.Label
    Friend WithEvents lblLwaU As System.Windows.Forms.Label
    Friend WithEvents lblAptzuU As System.Windows.Forms.Label
    Friend WithEvents txtVzuMin As System.Windows.Forms.Label
    Friend WithEvents txtAptzuMin As System.Windows.Forms.Label
    Friend WithEvents txtLwaMin As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblLwa As System.Windows.Forms.Label
    Friend WithEvents lblAptzu As System.Windows.Forms.Label
    Friend WithEvents txtProducto As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblLeyenda As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents legAptab As System.Windows.Forms.Label
    Friend WithEvents txtAptabMax As System.Windows.Forms.Label
    Friend WithEvents lblAptabU As System.Windows.Forms.Label
    Friend WithEvents txtAptabMin As System.Windows.Forms.Label
    Friend WithEvents lblAptab As System.Windows.Forms.Label
    Friend WithEvents legVab As System.Windows.Forms.Label
    Friend WithEvents txtVabMax As System.Windows.Forms.Label
    Friend WithEvents lblVabU As System.Windows.Forms.Label
    Friend WithEvents txtVabMin As System.Windows.Forms.Label
    Friend WithEvents lblVab As System.Windows.Forms.Label
    Friend WithEvents legLwaab As System.Windows.Forms.Label
    Friend WithEvents txtLwaabMax As System.Windows.Forms.Label
    Friend WithEvents lblLwaabU As System.Windows.Forms.Label
    Friend WithEvents txtLwaabMin As System.Windows.Forms.Label
    Friend WithEvents legLwazu As System.Windows.Forms.Label
    Friend WithEvents txtLwazuMax As System.Windows.Forms.Label
    Friend WithEvents lblLwazuU As System.Windows.Forms.Label
    Friend WithEvents txtLwazuMin As System.Windows.Forms.Label
    Friend WithEvents lblLwaab As System.Windows.Forms.Label
    Friend WithEvents lblLwazu As System.Windows.Forms.Label
End Class
