<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLimitesCombi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLimitesCombi))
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
        Me.legI = New System.Windows.Forms.Label()
        Me.legTV = New System.Windows.Forms.Label()
        Me.legAT = New System.Windows.Forms.Label()
        Me.legXkr = New System.Windows.Forms.Label()
        Me.legX = New System.Windows.Forms.Label()
        Me.legVmax = New System.Windows.Forms.Label()
        Me.legVzuc = New System.Windows.Forms.Label()
        Me.legAptzu = New System.Windows.Forms.Label()
        Me.legLwa = New System.Windows.Forms.Label()
        Me.txtIMax = New System.Windows.Forms.Label()
        Me.txtTvMax = New System.Windows.Forms.Label()
        Me.txtAtkMax = New System.Windows.Forms.Label()
        Me.txtXkrMax = New System.Windows.Forms.Label()
        Me.txtXMax = New System.Windows.Forms.Label()
        Me.txtVmaxMax = New System.Windows.Forms.Label()
        Me.txtVzuMax = New System.Windows.Forms.Label()
        Me.txtAptzuMax = New System.Windows.Forms.Label()
        Me.txtLwaMax = New System.Windows.Forms.Label()
        Me.lblTV = New System.Windows.Forms.Label()
        Me.lblI = New System.Windows.Forms.Label()
        Me.lblAtok = New System.Windows.Forms.Label()
        Me.lblXKR = New System.Windows.Forms.Label()
        Me.lblXKRu = New System.Windows.Forms.Label()
        Me.lblVmax = New System.Windows.Forms.Label()
        Me.lblATKu = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblXu = New System.Windows.Forms.Label()
        Me.lblVMAXu = New System.Windows.Forms.Label()
        Me.txtIMin = New System.Windows.Forms.Label()
        Me.txtTvMin = New System.Windows.Forms.Label()
        Me.txtAtkMin = New System.Windows.Forms.Label()
        Me.txtXkrMin = New System.Windows.Forms.Label()
        Me.txtXMin = New System.Windows.Forms.Label()
        Me.txtVmaxMin = New System.Windows.Forms.Label()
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
        Me.pnValores.Controls.Add(Me.legI)
        Me.pnValores.Controls.Add(Me.legTV)
        Me.pnValores.Controls.Add(Me.legAT)
        Me.pnValores.Controls.Add(Me.legXkr)
        Me.pnValores.Controls.Add(Me.legX)
        Me.pnValores.Controls.Add(Me.legVmax)
        Me.pnValores.Controls.Add(Me.legVzuc)
        Me.pnValores.Controls.Add(Me.legAptzu)
        Me.pnValores.Controls.Add(Me.legLwa)
        Me.pnValores.Controls.Add(Me.txtIMax)
        Me.pnValores.Controls.Add(Me.txtTvMax)
        Me.pnValores.Controls.Add(Me.txtAtkMax)
        Me.pnValores.Controls.Add(Me.txtXkrMax)
        Me.pnValores.Controls.Add(Me.txtXMax)
        Me.pnValores.Controls.Add(Me.txtVmaxMax)
        Me.pnValores.Controls.Add(Me.txtVzuMax)
        Me.pnValores.Controls.Add(Me.txtAptzuMax)
        Me.pnValores.Controls.Add(Me.txtLwaMax)
        Me.pnValores.Controls.Add(Me.lblTV)
        Me.pnValores.Controls.Add(Me.lblI)
        Me.pnValores.Controls.Add(Me.lblAtok)
        Me.pnValores.Controls.Add(Me.lblXKR)
        Me.pnValores.Controls.Add(Me.lblXKRu)
        Me.pnValores.Controls.Add(Me.lblVmax)
        Me.pnValores.Controls.Add(Me.lblATKu)
        Me.pnValores.Controls.Add(Me.lblX)
        Me.pnValores.Controls.Add(Me.lblXu)
        Me.pnValores.Controls.Add(Me.lblVMAXu)
        Me.pnValores.Controls.Add(Me.txtIMin)
        Me.pnValores.Controls.Add(Me.txtTvMin)
        Me.pnValores.Controls.Add(Me.txtAtkMin)
        Me.pnValores.Controls.Add(Me.txtXkrMin)
        Me.pnValores.Controls.Add(Me.txtXMin)
        Me.pnValores.Controls.Add(Me.txtVmaxMin)
        Me.pnValores.Controls.Add(Me.lblVzuU)
        Me.pnValores.Controls.Add(Me.lblLwaU)
        Me.pnValores.Controls.Add(Me.lblAptzuU)
        Me.pnValores.Controls.Add(Me.txtVzuMin)
        Me.pnValores.Controls.Add(Me.txtAptzuMin)
        Me.pnValores.Controls.Add(Me.txtLwaMin)
        Me.pnValores.Controls.Add(Me.lblVzu)
        Me.pnValores.Controls.Add(Me.lblLwa)
        Me.pnValores.Controls.Add(Me.lblAptzu)
        Me.pnValores.donde = belvovia.controles.orientacion.arriba
        Me.pnValores.lin = 14
        Me.pnValores.Location = New System.Drawing.Point(7, 59)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(565, 383)
        Me.pnValores.TabIndex = 186
        Me.pnValores.tamano = belvovia.controles.tamano.adaptar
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
        Me.lblAptabU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptabU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblAptabU.Location = New System.Drawing.Point(169, 90)
        Me.lblAptabU.Name = "lblAptabU"
        Me.lblAptabU.Size = New System.Drawing.Size(78, 18)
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
        Me.lblVabU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVabU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVabU.Location = New System.Drawing.Point(169, 36)
        Me.lblVabU.Name = "lblVabU"
        Me.lblVabU.Size = New System.Drawing.Size(59, 19)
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
        'legI
        '
        Me.legI.BackColor = System.Drawing.Color.Transparent
        Me.legI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legI.ForeColor = System.Drawing.Color.DarkOrange
        Me.legI.Location = New System.Drawing.Point(235, 337)
        Me.legI.Name = "legI"
        Me.legI.Size = New System.Drawing.Size(326, 18)
        Me.legI.TabIndex = 332
        Me.legI.Tag = ""
        Me.legI.Text = "Induktionsverhaltnis"
        Me.legI.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.legI.Visible = False
        '
        'legTV
        '
        Me.legTV.BackColor = System.Drawing.Color.Transparent
        Me.legTV.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legTV.ForeColor = System.Drawing.Color.DarkOrange
        Me.legTV.Location = New System.Drawing.Point(235, 362)
        Me.legTV.Name = "legTV"
        Me.legTV.Size = New System.Drawing.Size(326, 18)
        Me.legTV.TabIndex = 330
        Me.legTV.Tag = ""
        Me.legTV.Text = "Temperaturverhaltnis"
        Me.legTV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legTV.Visible = False
        '
        'legAT
        '
        Me.legAT.BackColor = System.Drawing.Color.Transparent
        Me.legAT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legAT.ForeColor = System.Drawing.Color.DarkOrange
        Me.legAT.Location = New System.Drawing.Point(235, 253)
        Me.legAT.Name = "legAT"
        Me.legAT.Size = New System.Drawing.Size(326, 26)
        Me.legAT.TabIndex = 328
        Me.legAT.Tag = ""
        Me.legAT.Text = "Temperaturdifferenz zwischen Zuluft- und Raumtemperatur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.legAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legAT.Visible = False
        '
        'legXkr
        '
        Me.legXkr.BackColor = System.Drawing.Color.Transparent
        Me.legXkr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legXkr.ForeColor = System.Drawing.Color.DarkOrange
        Me.legXkr.Location = New System.Drawing.Point(235, 282)
        Me.legXkr.Name = "legXkr"
        Me.legXkr.Size = New System.Drawing.Size(326, 18)
        Me.legXkr.TabIndex = 327
        Me.legXkr.Tag = ""
        Me.legXkr.Text = " kritischer Strahlweg  "
        Me.legXkr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legXkr.Visible = False
        '
        'legX
        '
        Me.legX.BackColor = System.Drawing.Color.Transparent
        Me.legX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legX.ForeColor = System.Drawing.Color.DarkOrange
        Me.legX.Location = New System.Drawing.Point(235, 173)
        Me.legX.Name = "legX"
        Me.legX.Size = New System.Drawing.Size(326, 18)
        Me.legX.TabIndex = 325
        Me.legX.Tag = ""
        Me.legX.Text = "horizontaler Strahlweg  "
        Me.legX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legX.Visible = False
        '
        'legVmax
        '
        Me.legVmax.BackColor = System.Drawing.Color.Transparent
        Me.legVmax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVmax.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVmax.Location = New System.Drawing.Point(235, 200)
        Me.legVmax.Name = "legVmax"
        Me.legVmax.Size = New System.Drawing.Size(326, 18)
        Me.legVmax.TabIndex = 324
        Me.legVmax.Tag = ""
        Me.legVmax.Text = " maximale Strahlendgeschwindigkeit  "
        Me.legVmax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVmax.Visible = False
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
        Me.legLwa.Location = New System.Drawing.Point(235, 118)
        Me.legLwa.Name = "legLwa"
        Me.legLwa.Size = New System.Drawing.Size(326, 18)
        Me.legLwa.TabIndex = 321
        Me.legLwa.Tag = ""
        Me.legLwa.Text = " A-bewerteter Schalleistungspegel  "
        Me.legLwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legLwa.Visible = False
        '
        'txtIMax
        '
        Me.txtIMax.BackColor = System.Drawing.Color.Transparent
        Me.txtIMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtIMax.Location = New System.Drawing.Point(112, 337)
        Me.txtIMax.Name = "txtIMax"
        Me.txtIMax.Size = New System.Drawing.Size(54, 18)
        Me.txtIMax.TabIndex = 320
        Me.txtIMax.Tag = ""
        Me.txtIMax.Text = "0"
        Me.txtIMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtIMax.Visible = False
        '
        'txtTvMax
        '
        Me.txtTvMax.BackColor = System.Drawing.Color.Transparent
        Me.txtTvMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTvMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtTvMax.Location = New System.Drawing.Point(112, 362)
        Me.txtTvMax.Name = "txtTvMax"
        Me.txtTvMax.Size = New System.Drawing.Size(54, 18)
        Me.txtTvMax.TabIndex = 318
        Me.txtTvMax.Tag = ""
        Me.txtTvMax.Text = "0"
        Me.txtTvMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtTvMax.Visible = False
        '
        'txtAtkMax
        '
        Me.txtAtkMax.BackColor = System.Drawing.Color.Transparent
        Me.txtAtkMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAtkMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAtkMax.Location = New System.Drawing.Point(112, 255)
        Me.txtAtkMax.Name = "txtAtkMax"
        Me.txtAtkMax.Size = New System.Drawing.Size(54, 18)
        Me.txtAtkMax.TabIndex = 317
        Me.txtAtkMax.Tag = ""
        Me.txtAtkMax.Text = "0"
        Me.txtAtkMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAtkMax.Visible = False
        '
        'txtXkrMax
        '
        Me.txtXkrMax.BackColor = System.Drawing.Color.Transparent
        Me.txtXkrMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXkrMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtXkrMax.Location = New System.Drawing.Point(112, 282)
        Me.txtXkrMax.Name = "txtXkrMax"
        Me.txtXkrMax.Size = New System.Drawing.Size(54, 18)
        Me.txtXkrMax.TabIndex = 315
        Me.txtXkrMax.Tag = ""
        Me.txtXkrMax.Text = "0"
        Me.txtXkrMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtXkrMax.Visible = False
        '
        'txtXMax
        '
        Me.txtXMax.BackColor = System.Drawing.Color.Transparent
        Me.txtXMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtXMax.Location = New System.Drawing.Point(112, 173)
        Me.txtXMax.Name = "txtXMax"
        Me.txtXMax.Size = New System.Drawing.Size(54, 18)
        Me.txtXMax.TabIndex = 313
        Me.txtXMax.Tag = ""
        Me.txtXMax.Text = "0"
        Me.txtXMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtXMax.Visible = False
        '
        'txtVmaxMax
        '
        Me.txtVmaxMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVmaxMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmaxMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVmaxMax.Location = New System.Drawing.Point(112, 200)
        Me.txtVmaxMax.Name = "txtVmaxMax"
        Me.txtVmaxMax.Size = New System.Drawing.Size(54, 18)
        Me.txtVmaxMax.TabIndex = 312
        Me.txtVmaxMax.Tag = ""
        Me.txtVmaxMax.Text = "0"
        Me.txtVmaxMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVmaxMax.Visible = False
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
        Me.txtLwaMax.Location = New System.Drawing.Point(112, 118)
        Me.txtLwaMax.Name = "txtLwaMax"
        Me.txtLwaMax.Size = New System.Drawing.Size(54, 18)
        Me.txtLwaMax.TabIndex = 309
        Me.txtLwaMax.Tag = ""
        Me.txtLwaMax.Text = "0"
        Me.txtLwaMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLwaMax.Visible = False
        '
        'lblTV
        '
        Me.lblTV.BackColor = System.Drawing.Color.Transparent
        Me.lblTV.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTV.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTV.ForeColor = System.Drawing.Color.Green
        Me.lblTV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTV.Location = New System.Drawing.Point(-1, 362)
        Me.lblTV.Name = "lblTV"
        Me.lblTV.Size = New System.Drawing.Size(62, 18)
        Me.lblTV.TabIndex = 191
        Me.lblTV.Tag = "13"
        Me.lblTV.Text = "TV"
        Me.lblTV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTV.Visible = False
        '
        'lblI
        '
        Me.lblI.BackColor = System.Drawing.Color.Transparent
        Me.lblI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblI.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.ForeColor = System.Drawing.Color.Green
        Me.lblI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblI.Location = New System.Drawing.Point(-1, 337)
        Me.lblI.Name = "lblI"
        Me.lblI.Size = New System.Drawing.Size(62, 18)
        Me.lblI.TabIndex = 195
        Me.lblI.Tag = "13"
        Me.lblI.Text = "I"
        Me.lblI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblI.Visible = False
        '
        'lblAtok
        '
        Me.lblAtok.BackColor = System.Drawing.Color.Transparent
        Me.lblAtok.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtok.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtok.ForeColor = System.Drawing.Color.Green
        Me.lblAtok.Image = My.Resources.Resources.ΔTk
        Me.lblAtok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtok.Location = New System.Drawing.Point(-1, 255)
        Me.lblAtok.Name = "lblAtok"
        Me.lblAtok.Size = New System.Drawing.Size(62, 18)
        Me.lblAtok.TabIndex = 196
        Me.lblAtok.Tag = "12"
        Me.lblAtok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAtok.Visible = False
        '
        'lblXKR
        '
        Me.lblXKR.BackColor = System.Drawing.Color.Transparent
        Me.lblXKR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXKR.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXKR.ForeColor = System.Drawing.Color.Green
        Me.lblXKR.Image = My.Resources.Resources.Xkr
        Me.lblXKR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXKR.Location = New System.Drawing.Point(-1, 282)
        Me.lblXKR.Name = "lblXKR"
        Me.lblXKR.Size = New System.Drawing.Size(62, 18)
        Me.lblXKR.TabIndex = 192
        Me.lblXKR.Tag = "13"
        Me.lblXKR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblXKR.Visible = False
        '
        'lblXKRu
        '
        Me.lblXKRu.BackColor = System.Drawing.Color.Transparent
        Me.lblXKRu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXKRu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXKRu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblXKRu.Location = New System.Drawing.Point(169, 282)
        Me.lblXKRu.Name = "lblXKRu"
        Me.lblXKRu.Size = New System.Drawing.Size(78, 18)
        Me.lblXKRu.TabIndex = 308
        Me.lblXKRu.Tag = "12"
        Me.lblXKRu.Text = "m"
        Me.lblXKRu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXKRu.Visible = False
        '
        'lblVmax
        '
        Me.lblVmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVmax.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmax.ForeColor = System.Drawing.Color.Green
        Me.lblVmax.Image = My.Resources.Resources.Vmax
        Me.lblVmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmax.Location = New System.Drawing.Point(-1, 200)
        Me.lblVmax.Name = "lblVmax"
        Me.lblVmax.Size = New System.Drawing.Size(62, 18)
        Me.lblVmax.TabIndex = 194
        Me.lblVmax.Tag = "14"
        Me.lblVmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVmax.Visible = False
        '
        'lblATKu
        '
        Me.lblATKu.BackColor = System.Drawing.Color.Transparent
        Me.lblATKu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblATKu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATKu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblATKu.Location = New System.Drawing.Point(169, 255)
        Me.lblATKu.Name = "lblATKu"
        Me.lblATKu.Size = New System.Drawing.Size(78, 18)
        Me.lblATKu.TabIndex = 305
        Me.lblATKu.Tag = "12"
        Me.lblATKu.Text = "K"
        Me.lblATKu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblATKu.Visible = False
        '
        'lblX
        '
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblX.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.Green
        Me.lblX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX.Location = New System.Drawing.Point(-1, 173)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(62, 18)
        Me.lblX.TabIndex = 190
        Me.lblX.Tag = "12"
        Me.lblX.Text = "x+y"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttForm.SetToolTip(Me.lblX, "zz")
        Me.lblX.Visible = False
        '
        'lblXu
        '
        Me.lblXu.BackColor = System.Drawing.Color.Transparent
        Me.lblXu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblXu.Location = New System.Drawing.Point(169, 173)
        Me.lblXu.Name = "lblXu"
        Me.lblXu.Size = New System.Drawing.Size(78, 18)
        Me.lblXu.TabIndex = 304
        Me.lblXu.Tag = "12"
        Me.lblXu.Text = "m"
        Me.lblXu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXu.Visible = False
        '
        'lblVMAXu
        '
        Me.lblVMAXu.BackColor = System.Drawing.Color.Transparent
        Me.lblVMAXu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVMAXu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMAXu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVMAXu.Location = New System.Drawing.Point(169, 200)
        Me.lblVMAXu.Name = "lblVMAXu"
        Me.lblVMAXu.Size = New System.Drawing.Size(78, 18)
        Me.lblVMAXu.TabIndex = 302
        Me.lblVMAXu.Tag = "12"
        Me.lblVMAXu.Text = "m/s"
        Me.lblVMAXu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVMAXu.Visible = False
        '
        'txtIMin
        '
        Me.txtIMin.BackColor = System.Drawing.Color.Transparent
        Me.txtIMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtIMin.Location = New System.Drawing.Point(59, 337)
        Me.txtIMin.Name = "txtIMin"
        Me.txtIMin.Size = New System.Drawing.Size(47, 18)
        Me.txtIMin.TabIndex = 301
        Me.txtIMin.Tag = ""
        Me.txtIMin.Text = "0"
        Me.txtIMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtIMin.Visible = False
        '
        'txtTvMin
        '
        Me.txtTvMin.BackColor = System.Drawing.Color.Transparent
        Me.txtTvMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTvMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtTvMin.Location = New System.Drawing.Point(59, 360)
        Me.txtTvMin.Name = "txtTvMin"
        Me.txtTvMin.Size = New System.Drawing.Size(47, 18)
        Me.txtTvMin.TabIndex = 299
        Me.txtTvMin.Tag = ""
        Me.txtTvMin.Text = "0"
        Me.txtTvMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtTvMin.Visible = False
        '
        'txtAtkMin
        '
        Me.txtAtkMin.BackColor = System.Drawing.Color.Transparent
        Me.txtAtkMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAtkMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAtkMin.Location = New System.Drawing.Point(59, 255)
        Me.txtAtkMin.Name = "txtAtkMin"
        Me.txtAtkMin.Size = New System.Drawing.Size(47, 18)
        Me.txtAtkMin.TabIndex = 298
        Me.txtAtkMin.Tag = ""
        Me.txtAtkMin.Text = "0"
        Me.txtAtkMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAtkMin.Visible = False
        '
        'txtXkrMin
        '
        Me.txtXkrMin.BackColor = System.Drawing.Color.Transparent
        Me.txtXkrMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXkrMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtXkrMin.Location = New System.Drawing.Point(59, 282)
        Me.txtXkrMin.Name = "txtXkrMin"
        Me.txtXkrMin.Size = New System.Drawing.Size(47, 18)
        Me.txtXkrMin.TabIndex = 296
        Me.txtXkrMin.Tag = ""
        Me.txtXkrMin.Text = "0"
        Me.txtXkrMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtXkrMin.Visible = False
        '
        'txtXMin
        '
        Me.txtXMin.BackColor = System.Drawing.Color.Transparent
        Me.txtXMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtXMin.Location = New System.Drawing.Point(59, 173)
        Me.txtXMin.Name = "txtXMin"
        Me.txtXMin.Size = New System.Drawing.Size(47, 18)
        Me.txtXMin.TabIndex = 294
        Me.txtXMin.Tag = ""
        Me.txtXMin.Text = "0"
        Me.txtXMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtXMin.Visible = False
        '
        'txtVmaxMin
        '
        Me.txtVmaxMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVmaxMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmaxMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVmaxMin.Location = New System.Drawing.Point(59, 200)
        Me.txtVmaxMin.Name = "txtVmaxMin"
        Me.txtVmaxMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVmaxMin.TabIndex = 293
        Me.txtVmaxMin.Tag = ""
        Me.txtVmaxMin.Text = "0"
        Me.txtVmaxMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVmaxMin.Visible = False
        '
        'lblVzuU
        '
        Me.lblVzuU.BackColor = System.Drawing.Color.Transparent
        Me.lblVzuU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzuU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVzuU.Location = New System.Drawing.Point(169, 7)
        Me.lblVzuU.Name = "lblVzuU"
        Me.lblVzuU.Size = New System.Drawing.Size(59, 19)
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
        Me.lblLwaU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblLwaU.Location = New System.Drawing.Point(169, 118)
        Me.lblLwaU.Name = "lblLwaU"
        Me.lblLwaU.Size = New System.Drawing.Size(78, 18)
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
        Me.lblAptzuU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptzuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblAptzuU.Location = New System.Drawing.Point(169, 63)
        Me.lblAptzuU.Name = "lblAptzuU"
        Me.lblAptzuU.Size = New System.Drawing.Size(78, 18)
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
        Me.txtLwaMin.Location = New System.Drawing.Point(59, 118)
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
        Me.lblLwa.Location = New System.Drawing.Point(-1, 118)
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
        'frmLimitesCombi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(580, 480)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(596, 538)
        Me.Name = "frmLimitesCombi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnValores.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnValores As belvovia.controles.miPanelRayas
    Friend WithEvents legI As System.Windows.Forms.Label
    Friend WithEvents legTV As System.Windows.Forms.Label
    Friend WithEvents legAT As System.Windows.Forms.Label
    Friend WithEvents legXkr As System.Windows.Forms.Label
    Friend WithEvents legX As System.Windows.Forms.Label
    Friend WithEvents legVmax As System.Windows.Forms.Label
    Friend WithEvents legVzuc As System.Windows.Forms.Label
    Friend WithEvents legAptzu As System.Windows.Forms.Label
    Friend WithEvents legLwa As System.Windows.Forms.Label
    Friend WithEvents txtIMax As System.Windows.Forms.Label
    Friend WithEvents txtTvMax As System.Windows.Forms.Label
    Friend WithEvents txtAtkMax As System.Windows.Forms.Label
    Friend WithEvents txtXkrMax As System.Windows.Forms.Label
    Friend WithEvents txtXMax As System.Windows.Forms.Label
    Friend WithEvents txtVmaxMax As System.Windows.Forms.Label
    Friend WithEvents txtVzuMax As System.Windows.Forms.Label
    Friend WithEvents txtAptzuMax As System.Windows.Forms.Label
    Friend WithEvents txtLwaMax As System.Windows.Forms.Label
    Friend WithEvents lblTV As System.Windows.Forms.Label
    Friend WithEvents lblI As System.Windows.Forms.Label
    Friend WithEvents lblAtok As System.Windows.Forms.Label
    Friend WithEvents lblXKR As System.Windows.Forms.Label
    Friend WithEvents lblXKRu As System.Windows.Forms.Label
    Friend WithEvents lblVmax As System.Windows.Forms.Label
    Friend WithEvents lblATKu As System.Windows.Forms.Label
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents lblXu As System.Windows.Forms.Label
    Friend WithEvents lblVMAXu As System.Windows.Forms.Label
    Friend WithEvents txtIMin As System.Windows.Forms.Label
    Friend WithEvents txtTvMin As System.Windows.Forms.Label
    Friend WithEvents txtAtkMin As System.Windows.Forms.Label
    Friend WithEvents txtXkrMin As System.Windows.Forms.Label
    Friend WithEvents txtXMin As System.Windows.Forms.Label
    Friend WithEvents txtVmaxMin As System.Windows.Forms.Label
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
    Friend WithEvents legAptab As Label
    Friend WithEvents txtAptabMax As Label
    Friend WithEvents lblAptabU As Label
    Friend WithEvents txtAptabMin As Label
    Friend WithEvents lblAptab As Label
    Friend WithEvents legVab As Label
    Friend WithEvents txtVabMax As Label
    Friend WithEvents lblVabU As Label
    Friend WithEvents txtVabMin As Label
    Friend WithEvents lblVab As Label
End Class
