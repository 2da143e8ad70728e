<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLimitesSDnew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLimitesSDnew))
        Me.txtProducto = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblLeyenda = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.picProducto = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.lblLwa = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.txtLwaMin = New System.Windows.Forms.Label()
        Me.txtAptMin = New System.Windows.Forms.Label()
        Me.txtVzuMin = New System.Windows.Forms.Label()
        Me.lblAptU = New System.Windows.Forms.Label()
        Me.lblLwaU = New System.Windows.Forms.Label()
        Me.lblVzuU = New System.Windows.Forms.Label()
        Me.txtVkMin = New System.Windows.Forms.Label()
        Me.txtVsMin = New System.Windows.Forms.Label()
        Me.lblVku = New System.Windows.Forms.Label()
        Me.lblVsu = New System.Windows.Forms.Label()
        Me.lblVs = New System.Windows.Forms.Label()
        Me.lblVk = New System.Windows.Forms.Label()
        Me.txtLwaMax = New System.Windows.Forms.Label()
        Me.txtAptMax = New System.Windows.Forms.Label()
        Me.txtVzuMax = New System.Windows.Forms.Label()
        Me.txtVkMax = New System.Windows.Forms.Label()
        Me.txtVsMax = New System.Windows.Forms.Label()
        Me.legLwa = New System.Windows.Forms.Label()
        Me.legApt = New System.Windows.Forms.Label()
        Me.legVzu = New System.Windows.Forms.Label()
        Me.legVk = New System.Windows.Forms.Label()
        Me.legVs = New System.Windows.Forms.Label()
        Me.lblB = New System.Windows.Forms.Label()
        Me.lblH = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.lblK = New System.Windows.Forms.Label()
        Me.lblS = New System.Windows.Forms.Label()
        Me.lblKa = New System.Windows.Forms.Label()
        Me.legL = New System.Windows.Forms.Label()
        Me.legH = New System.Windows.Forms.Label()
        Me.legB = New System.Windows.Forms.Label()
        Me.legKa = New System.Windows.Forms.Label()
        Me.legK = New System.Windows.Forms.Label()
        Me.legS = New System.Windows.Forms.Label()
        Me.lblB_u = New System.Windows.Forms.Label()
        Me.lblK_u = New System.Windows.Forms.Label()
        Me.lblL_u = New System.Windows.Forms.Label()
        Me.lblH_u = New System.Windows.Forms.Label()
        Me.lblS_u = New System.Windows.Forms.Label()
        Me.txtBMin = New System.Windows.Forms.Label()
        Me.txtBMax = New System.Windows.Forms.Label()
        Me.txtHMin = New System.Windows.Forms.Label()
        Me.txtHMax = New System.Windows.Forms.Label()
        Me.txtLMin = New System.Windows.Forms.Label()
        Me.txtLMax = New System.Windows.Forms.Label()
        Me.lblP = New System.Windows.Forms.Label()
        Me.legP = New System.Windows.Forms.Label()
        Me.lblP_u = New System.Windows.Forms.Label()
        Me.lblNW = New System.Windows.Forms.Label()
        Me.legNW = New System.Windows.Forms.Label()
        Me.lblNW_u = New System.Windows.Forms.Label()
        Me.txtNWmin = New System.Windows.Forms.Label()
        Me.txtNWmax = New System.Windows.Forms.Label()
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        CType(Me.picProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnValores.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.Label1)
        Me.pnTotal.Controls.Add(Me.picProducto)
        Me.pnTotal.Controls.Add(Me.txtProducto)
        Me.pnTotal.Controls.Add(Me.btnExit)
        Me.pnTotal.Controls.Add(Me.lblLeyenda)
        Me.pnTotal.Controls.Add(Me.lblMin)
        Me.pnTotal.Controls.Add(Me.lblMax)
        Me.pnTotal.Controls.Add(Me.pnValores)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.None
        Me.pnTotal.Size = New System.Drawing.Size(786, 413)
        '
        'pnTitulo
        '
        Me.pnTitulo.Size = New System.Drawing.Size(786, 32)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(786, 32)
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(8, 2)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(689, 27)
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
        Me.btnExit.Location = New System.Drawing.Point(703, 2)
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
        Me.lblLeyenda.Location = New System.Drawing.Point(256, 34)
        Me.lblLeyenda.Name = "lblLeyenda"
        Me.lblLeyenda.Size = New System.Drawing.Size(204, 25)
        Me.lblLeyenda.TabIndex = 229
        Me.lblLeyenda.Tag = "12"
        Me.lblLeyenda.Text = "Legende"
        Me.lblLeyenda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'picProducto
        '
        Me.picProducto.BackColor = System.Drawing.Color.White
        Me.picProducto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picProducto.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picProducto.Location = New System.Drawing.Point(578, 59)
        Me.picProducto.Name = "picProducto"
        Me.picProducto.Size = New System.Drawing.Size(200, 140)
        Me.picProducto.TabIndex = 247
        Me.picProducto.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(574, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 25)
        Me.Label1.TabIndex = 248
        Me.Label1.Tag = "12"
        Me.Label1.Text = "Img"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.Image = CType(resources.GetObject("lblApt.Image"), System.Drawing.Image)
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(5, 262)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(53, 18)
        Me.lblApt.TabIndex = 283
        Me.lblApt.Tag = "12"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwa
        '
        Me.lblLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa.Image = Global.belvovia.catalogo.My.Resources.Resources.Lwa
        Me.lblLwa.Location = New System.Drawing.Point(5, 285)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(53, 18)
        Me.lblLwa.TabIndex = 282
        Me.lblLwa.Tag = "12"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.Image = CType(resources.GetObject("lblVzu.Image"), System.Drawing.Image)
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(5, 238)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(53, 18)
        Me.lblVzu.TabIndex = 281
        Me.lblVzu.Tag = "12"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwaMin
        '
        Me.txtLwaMin.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaMin.Location = New System.Drawing.Point(61, 285)
        Me.txtLwaMin.Name = "txtLwaMin"
        Me.txtLwaMin.Size = New System.Drawing.Size(47, 18)
        Me.txtLwaMin.TabIndex = 284
        Me.txtLwaMin.Tag = ""
        Me.txtLwaMin.Text = "0"
        Me.txtLwaMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAptMin
        '
        Me.txtAptMin.BackColor = System.Drawing.Color.Transparent
        Me.txtAptMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptMin.Location = New System.Drawing.Point(61, 262)
        Me.txtAptMin.Name = "txtAptMin"
        Me.txtAptMin.Size = New System.Drawing.Size(47, 18)
        Me.txtAptMin.TabIndex = 288
        Me.txtAptMin.Tag = ""
        Me.txtAptMin.Text = "0"
        Me.txtAptMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVzuMin
        '
        Me.txtVzuMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzuMin.Location = New System.Drawing.Point(61, 238)
        Me.txtVzuMin.Name = "txtVzuMin"
        Me.txtVzuMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVzuMin.TabIndex = 287
        Me.txtVzuMin.Tag = ""
        Me.txtVzuMin.Text = "0"
        Me.txtVzuMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAptU
        '
        Me.lblAptU.BackColor = System.Drawing.Color.Transparent
        Me.lblAptU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptU.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblAptU.Location = New System.Drawing.Point(171, 262)
        Me.lblAptU.Name = "lblAptU"
        Me.lblAptU.Size = New System.Drawing.Size(62, 18)
        Me.lblAptU.TabIndex = 292
        Me.lblAptU.Tag = "12"
        Me.lblAptU.Text = "Pa"
        Me.lblAptU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLwaU
        '
        Me.lblLwaU.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaU.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblLwaU.Location = New System.Drawing.Point(171, 285)
        Me.lblLwaU.Name = "lblLwaU"
        Me.lblLwaU.Size = New System.Drawing.Size(62, 18)
        Me.lblLwaU.TabIndex = 289
        Me.lblLwaU.Tag = "12"
        Me.lblLwaU.Text = "dB(A)"
        Me.lblLwaU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVzuU
        '
        Me.lblVzuU.BackColor = System.Drawing.Color.Transparent
        Me.lblVzuU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzuU.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVzuU.Location = New System.Drawing.Point(171, 238)
        Me.lblVzuU.Name = "lblVzuU"
        Me.lblVzuU.Size = New System.Drawing.Size(62, 18)
        Me.lblVzuU.TabIndex = 291
        Me.lblVzuU.Tag = "12"
        Me.lblVzuU.Text = "m³/h"
        Me.lblVzuU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVkMin
        '
        Me.txtVkMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVkMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVkMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVkMin.Location = New System.Drawing.Point(61, 331)
        Me.txtVkMin.Name = "txtVkMin"
        Me.txtVkMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVkMin.TabIndex = 295
        Me.txtVkMin.Tag = ""
        Me.txtVkMin.Text = "0"
        Me.txtVkMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVsMin
        '
        Me.txtVsMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVsMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVsMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVsMin.Location = New System.Drawing.Point(61, 309)
        Me.txtVsMin.Name = "txtVsMin"
        Me.txtVsMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVsMin.TabIndex = 294
        Me.txtVsMin.Tag = ""
        Me.txtVsMin.Text = "0"
        Me.txtVsMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVku
        '
        Me.lblVku.BackColor = System.Drawing.Color.Transparent
        Me.lblVku.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVku.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVku.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVku.Location = New System.Drawing.Point(171, 331)
        Me.lblVku.Name = "lblVku"
        Me.lblVku.Size = New System.Drawing.Size(62, 18)
        Me.lblVku.TabIndex = 303
        Me.lblVku.Tag = "12"
        Me.lblVku.Text = "m/s"
        Me.lblVku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVsu
        '
        Me.lblVsu.BackColor = System.Drawing.Color.Transparent
        Me.lblVsu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVsu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVsu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVsu.Location = New System.Drawing.Point(171, 309)
        Me.lblVsu.Name = "lblVsu"
        Me.lblVsu.Size = New System.Drawing.Size(62, 18)
        Me.lblVsu.TabIndex = 304
        Me.lblVsu.Tag = "12"
        Me.lblVsu.Text = "m/s"
        Me.lblVsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVs
        '
        Me.lblVs.BackColor = System.Drawing.Color.Transparent
        Me.lblVs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVs.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs.ForeColor = System.Drawing.Color.Green
        Me.lblVs.Image = Global.belvovia.catalogo.My.Resources.Resources.Vs
        Me.lblVs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVs.Location = New System.Drawing.Point(5, 309)
        Me.lblVs.Name = "lblVs"
        Me.lblVs.Size = New System.Drawing.Size(53, 18)
        Me.lblVs.TabIndex = 190
        Me.lblVs.Tag = "12"
        Me.lblVs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttForm.SetToolTip(Me.lblVs, "zz")
        '
        'lblVk
        '
        Me.lblVk.BackColor = System.Drawing.Color.Transparent
        Me.lblVk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVk.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVk.ForeColor = System.Drawing.Color.Green
        Me.lblVk.Image = Global.belvovia.catalogo.My.Resources.Resources.Vk
        Me.lblVk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVk.Location = New System.Drawing.Point(6, 331)
        Me.lblVk.Name = "lblVk"
        Me.lblVk.Size = New System.Drawing.Size(53, 18)
        Me.lblVk.TabIndex = 193
        Me.lblVk.Tag = "13"
        Me.lblVk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwaMax
        '
        Me.txtLwaMax.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaMax.Location = New System.Drawing.Point(114, 285)
        Me.txtLwaMax.Name = "txtLwaMax"
        Me.txtLwaMax.Size = New System.Drawing.Size(54, 18)
        Me.txtLwaMax.TabIndex = 309
        Me.txtLwaMax.Tag = ""
        Me.txtLwaMax.Text = "0"
        Me.txtLwaMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAptMax
        '
        Me.txtAptMax.BackColor = System.Drawing.Color.Transparent
        Me.txtAptMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptMax.Location = New System.Drawing.Point(114, 262)
        Me.txtAptMax.Name = "txtAptMax"
        Me.txtAptMax.Size = New System.Drawing.Size(54, 18)
        Me.txtAptMax.TabIndex = 311
        Me.txtAptMax.Tag = ""
        Me.txtAptMax.Text = "0"
        Me.txtAptMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVzuMax
        '
        Me.txtVzuMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzuMax.Location = New System.Drawing.Point(114, 238)
        Me.txtVzuMax.Name = "txtVzuMax"
        Me.txtVzuMax.Size = New System.Drawing.Size(54, 18)
        Me.txtVzuMax.TabIndex = 310
        Me.txtVzuMax.Tag = ""
        Me.txtVzuMax.Text = "0"
        Me.txtVzuMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVkMax
        '
        Me.txtVkMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVkMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVkMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVkMax.Location = New System.Drawing.Point(114, 331)
        Me.txtVkMax.Name = "txtVkMax"
        Me.txtVkMax.Size = New System.Drawing.Size(54, 18)
        Me.txtVkMax.TabIndex = 314
        Me.txtVkMax.Tag = ""
        Me.txtVkMax.Text = "0"
        Me.txtVkMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVsMax
        '
        Me.txtVsMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVsMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVsMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVsMax.Location = New System.Drawing.Point(114, 309)
        Me.txtVsMax.Name = "txtVsMax"
        Me.txtVsMax.Size = New System.Drawing.Size(54, 18)
        Me.txtVsMax.TabIndex = 313
        Me.txtVsMax.Tag = ""
        Me.txtVsMax.Text = "0"
        Me.txtVsMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legLwa
        '
        Me.legLwa.BackColor = System.Drawing.Color.Transparent
        Me.legLwa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legLwa.ForeColor = System.Drawing.Color.DarkOrange
        Me.legLwa.Location = New System.Drawing.Point(239, 285)
        Me.legLwa.Name = "legLwa"
        Me.legLwa.Size = New System.Drawing.Size(313, 18)
        Me.legLwa.TabIndex = 321
        Me.legLwa.Tag = ""
        Me.legLwa.Text = "A-bewerteter Schalleistungspegel  "
        Me.legLwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legApt
        '
        Me.legApt.BackColor = System.Drawing.Color.Transparent
        Me.legApt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legApt.ForeColor = System.Drawing.Color.DarkOrange
        Me.legApt.Location = New System.Drawing.Point(239, 262)
        Me.legApt.Name = "legApt"
        Me.legApt.Size = New System.Drawing.Size(313, 18)
        Me.legApt.TabIndex = 323
        Me.legApt.Tag = ""
        Me.legApt.Text = "Druckverlust  "
        Me.legApt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legVzu
        '
        Me.legVzu.BackColor = System.Drawing.Color.Transparent
        Me.legVzu.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVzu.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVzu.Location = New System.Drawing.Point(239, 238)
        Me.legVzu.Name = "legVzu"
        Me.legVzu.Size = New System.Drawing.Size(313, 18)
        Me.legVzu.TabIndex = 322
        Me.legVzu.Tag = ""
        Me.legVzu.Text = "Zuluftvolumen  /  Abluftvolumen"
        Me.legVzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legVk
        '
        Me.legVk.BackColor = System.Drawing.Color.Transparent
        Me.legVk.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVk.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVk.Location = New System.Drawing.Point(239, 331)
        Me.legVk.Name = "legVk"
        Me.legVk.Size = New System.Drawing.Size(313, 18)
        Me.legVk.TabIndex = 326
        Me.legVk.Tag = ""
        Me.legVk.Text = "vertikaler Strahlweg  "
        Me.legVk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legVs
        '
        Me.legVs.BackColor = System.Drawing.Color.Transparent
        Me.legVs.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVs.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVs.Location = New System.Drawing.Point(239, 309)
        Me.legVs.Name = "legVs"
        Me.legVs.Size = New System.Drawing.Size(313, 18)
        Me.legVs.TabIndex = 325
        Me.legVs.Tag = ""
        Me.legVs.Text = "horizontaler Strahlweg  "
        Me.legVs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblB.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblB.Location = New System.Drawing.Point(22, 4)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(39, 18)
        Me.lblB.TabIndex = 630
        Me.lblB.Tag = "12"
        Me.lblB.Text = "B"
        Me.lblB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblB.Visible = False
        '
        'lblH
        '
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblH.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblH.Location = New System.Drawing.Point(22, 28)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(39, 18)
        Me.lblH.TabIndex = 631
        Me.lblH.Tag = "12"
        Me.lblH.Text = "H"
        Me.lblH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblH.Visible = False
        '
        'lblL
        '
        Me.lblL.BackColor = System.Drawing.Color.Transparent
        Me.lblL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblL.Location = New System.Drawing.Point(22, 51)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(39, 18)
        Me.lblL.TabIndex = 632
        Me.lblL.Tag = "12"
        Me.lblL.Text = "L"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblL.Visible = False
        '
        'lblK
        '
        Me.lblK.BackColor = System.Drawing.Color.Transparent
        Me.lblK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblK.Location = New System.Drawing.Point(22, 145)
        Me.lblK.Name = "lblK"
        Me.lblK.Size = New System.Drawing.Size(39, 18)
        Me.lblK.TabIndex = 634
        Me.lblK.Tag = "12"
        Me.lblK.Text = "K"
        Me.lblK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblK.Visible = False
        '
        'lblS
        '
        Me.lblS.BackColor = System.Drawing.Color.Transparent
        Me.lblS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblS.Location = New System.Drawing.Point(22, 192)
        Me.lblS.Name = "lblS"
        Me.lblS.Size = New System.Drawing.Size(39, 18)
        Me.lblS.TabIndex = 633
        Me.lblS.Tag = "12"
        Me.lblS.Text = "S"
        Me.lblS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblS.Visible = False
        '
        'lblKa
        '
        Me.lblKa.BackColor = System.Drawing.Color.Transparent
        Me.lblKa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblKa.Location = New System.Drawing.Point(22, 168)
        Me.lblKa.Name = "lblKa"
        Me.lblKa.Size = New System.Drawing.Size(39, 18)
        Me.lblKa.TabIndex = 635
        Me.lblKa.Tag = "12"
        Me.lblKa.Text = "Ka"
        Me.lblKa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblKa.Visible = False
        '
        'legL
        '
        Me.legL.BackColor = System.Drawing.Color.Transparent
        Me.legL.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legL.ForeColor = System.Drawing.Color.DarkOrange
        Me.legL.Location = New System.Drawing.Point(239, 51)
        Me.legL.Name = "legL"
        Me.legL.Size = New System.Drawing.Size(313, 18)
        Me.legL.TabIndex = 636
        Me.legL.Tag = ""
        Me.legL.Text = "Longitud"
        Me.legL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legL.Visible = False
        '
        'legH
        '
        Me.legH.BackColor = System.Drawing.Color.Transparent
        Me.legH.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legH.ForeColor = System.Drawing.Color.DarkOrange
        Me.legH.Location = New System.Drawing.Point(239, 28)
        Me.legH.Name = "legH"
        Me.legH.Size = New System.Drawing.Size(313, 18)
        Me.legH.TabIndex = 638
        Me.legH.Tag = ""
        Me.legH.Text = "Altura"
        Me.legH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legH.Visible = False
        '
        'legB
        '
        Me.legB.BackColor = System.Drawing.Color.Transparent
        Me.legB.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legB.ForeColor = System.Drawing.Color.DarkOrange
        Me.legB.Location = New System.Drawing.Point(239, 4)
        Me.legB.Name = "legB"
        Me.legB.Size = New System.Drawing.Size(313, 18)
        Me.legB.TabIndex = 637
        Me.legB.Tag = ""
        Me.legB.Text = "Base"
        Me.legB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legB.Visible = False
        '
        'legKa
        '
        Me.legKa.BackColor = System.Drawing.Color.Transparent
        Me.legKa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legKa.ForeColor = System.Drawing.Color.DarkOrange
        Me.legKa.Location = New System.Drawing.Point(240, 168)
        Me.legKa.Name = "legKa"
        Me.legKa.Size = New System.Drawing.Size(313, 18)
        Me.legKa.TabIndex = 640
        Me.legKa.Tag = ""
        Me.legKa.Text = "Numro de Celdas"
        Me.legKa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legKa.Visible = False
        '
        'legK
        '
        Me.legK.BackColor = System.Drawing.Color.Transparent
        Me.legK.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legK.ForeColor = System.Drawing.Color.DarkOrange
        Me.legK.Location = New System.Drawing.Point(240, 145)
        Me.legK.Name = "legK"
        Me.legK.Size = New System.Drawing.Size(313, 18)
        Me.legK.TabIndex = 639
        Me.legK.Tag = ""
        Me.legK.Text = "Celda"
        Me.legK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legK.Visible = False
        '
        'legS
        '
        Me.legS.BackColor = System.Drawing.Color.Transparent
        Me.legS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legS.ForeColor = System.Drawing.Color.DarkOrange
        Me.legS.Location = New System.Drawing.Point(240, 192)
        Me.legS.Name = "legS"
        Me.legS.Size = New System.Drawing.Size(313, 18)
        Me.legS.TabIndex = 641
        Me.legS.Tag = ""
        Me.legS.Text = "Espacio"
        Me.legS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legS.Visible = False
        '
        'lblB_u
        '
        Me.lblB_u.BackColor = System.Drawing.Color.Transparent
        Me.lblB_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblB_u.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB_u.ForeColor = System.Drawing.Color.Firebrick
        Me.lblB_u.Location = New System.Drawing.Point(171, 4)
        Me.lblB_u.Name = "lblB_u"
        Me.lblB_u.Size = New System.Drawing.Size(62, 18)
        Me.lblB_u.TabIndex = 642
        Me.lblB_u.Tag = "12"
        Me.lblB_u.Text = "mm"
        Me.lblB_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblB_u.Visible = False
        '
        'lblK_u
        '
        Me.lblK_u.BackColor = System.Drawing.Color.Transparent
        Me.lblK_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblK_u.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblK_u.ForeColor = System.Drawing.Color.Firebrick
        Me.lblK_u.Location = New System.Drawing.Point(172, 145)
        Me.lblK_u.Name = "lblK_u"
        Me.lblK_u.Size = New System.Drawing.Size(62, 18)
        Me.lblK_u.TabIndex = 643
        Me.lblK_u.Tag = "12"
        Me.lblK_u.Text = "mm"
        Me.lblK_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblK_u.Visible = False
        '
        'lblL_u
        '
        Me.lblL_u.BackColor = System.Drawing.Color.Transparent
        Me.lblL_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblL_u.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL_u.ForeColor = System.Drawing.Color.Firebrick
        Me.lblL_u.Location = New System.Drawing.Point(171, 51)
        Me.lblL_u.Name = "lblL_u"
        Me.lblL_u.Size = New System.Drawing.Size(62, 18)
        Me.lblL_u.TabIndex = 644
        Me.lblL_u.Tag = "12"
        Me.lblL_u.Text = "mm"
        Me.lblL_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblL_u.Visible = False
        '
        'lblH_u
        '
        Me.lblH_u.BackColor = System.Drawing.Color.Transparent
        Me.lblH_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblH_u.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH_u.ForeColor = System.Drawing.Color.Firebrick
        Me.lblH_u.Location = New System.Drawing.Point(171, 28)
        Me.lblH_u.Name = "lblH_u"
        Me.lblH_u.Size = New System.Drawing.Size(62, 18)
        Me.lblH_u.TabIndex = 645
        Me.lblH_u.Tag = "12"
        Me.lblH_u.Text = "mm"
        Me.lblH_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblH_u.Visible = False
        '
        'lblS_u
        '
        Me.lblS_u.BackColor = System.Drawing.Color.Transparent
        Me.lblS_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblS_u.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblS_u.ForeColor = System.Drawing.Color.Firebrick
        Me.lblS_u.Location = New System.Drawing.Point(172, 192)
        Me.lblS_u.Name = "lblS_u"
        Me.lblS_u.Size = New System.Drawing.Size(62, 18)
        Me.lblS_u.TabIndex = 646
        Me.lblS_u.Tag = "12"
        Me.lblS_u.Text = "mm"
        Me.lblS_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblS_u.Visible = False
        '
        'txtBMin
        '
        Me.txtBMin.BackColor = System.Drawing.Color.Transparent
        Me.txtBMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtBMin.Location = New System.Drawing.Point(61, 4)
        Me.txtBMin.Name = "txtBMin"
        Me.txtBMin.Size = New System.Drawing.Size(47, 18)
        Me.txtBMin.TabIndex = 647
        Me.txtBMin.Tag = ""
        Me.txtBMin.Text = "0"
        Me.txtBMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtBMin.Visible = False
        '
        'txtBMax
        '
        Me.txtBMax.BackColor = System.Drawing.Color.Transparent
        Me.txtBMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtBMax.Location = New System.Drawing.Point(114, 4)
        Me.txtBMax.Name = "txtBMax"
        Me.txtBMax.Size = New System.Drawing.Size(54, 18)
        Me.txtBMax.TabIndex = 648
        Me.txtBMax.Tag = ""
        Me.txtBMax.Text = "0"
        Me.txtBMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtBMax.Visible = False
        '
        'txtHMin
        '
        Me.txtHMin.BackColor = System.Drawing.Color.Transparent
        Me.txtHMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtHMin.Location = New System.Drawing.Point(61, 28)
        Me.txtHMin.Name = "txtHMin"
        Me.txtHMin.Size = New System.Drawing.Size(47, 18)
        Me.txtHMin.TabIndex = 649
        Me.txtHMin.Tag = ""
        Me.txtHMin.Text = "0"
        Me.txtHMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtHMin.Visible = False
        '
        'txtHMax
        '
        Me.txtHMax.BackColor = System.Drawing.Color.Transparent
        Me.txtHMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtHMax.Location = New System.Drawing.Point(114, 28)
        Me.txtHMax.Name = "txtHMax"
        Me.txtHMax.Size = New System.Drawing.Size(54, 18)
        Me.txtHMax.TabIndex = 650
        Me.txtHMax.Tag = ""
        Me.txtHMax.Text = "0"
        Me.txtHMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtHMax.Visible = False
        '
        'txtLMin
        '
        Me.txtLMin.BackColor = System.Drawing.Color.Transparent
        Me.txtLMin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLMin.Location = New System.Drawing.Point(61, 51)
        Me.txtLMin.Name = "txtLMin"
        Me.txtLMin.Size = New System.Drawing.Size(47, 18)
        Me.txtLMin.TabIndex = 651
        Me.txtLMin.Tag = ""
        Me.txtLMin.Text = "0"
        Me.txtLMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLMin.Visible = False
        '
        'txtLMax
        '
        Me.txtLMax.BackColor = System.Drawing.Color.Transparent
        Me.txtLMax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLMax.Location = New System.Drawing.Point(114, 51)
        Me.txtLMax.Name = "txtLMax"
        Me.txtLMax.Size = New System.Drawing.Size(54, 18)
        Me.txtLMax.TabIndex = 652
        Me.txtLMax.Tag = ""
        Me.txtLMax.Text = "0"
        Me.txtLMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLMax.Visible = False
        '
        'lblP
        '
        Me.lblP.BackColor = System.Drawing.Color.Transparent
        Me.lblP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblP.Location = New System.Drawing.Point(22, 121)
        Me.lblP.Name = "lblP"
        Me.lblP.Size = New System.Drawing.Size(39, 18)
        Me.lblP.TabIndex = 653
        Me.lblP.Tag = "12"
        Me.lblP.Text = "P"
        Me.lblP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblP.Visible = False
        '
        'legP
        '
        Me.legP.BackColor = System.Drawing.Color.Transparent
        Me.legP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legP.ForeColor = System.Drawing.Color.DarkOrange
        Me.legP.Location = New System.Drawing.Point(240, 121)
        Me.legP.Name = "legP"
        Me.legP.Size = New System.Drawing.Size(313, 18)
        Me.legP.TabIndex = 654
        Me.legP.Tag = ""
        Me.legP.Text = "Celda"
        Me.legP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legP.Visible = False
        '
        'lblP_u
        '
        Me.lblP_u.BackColor = System.Drawing.Color.Transparent
        Me.lblP_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblP_u.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblP_u.ForeColor = System.Drawing.Color.Firebrick
        Me.lblP_u.Location = New System.Drawing.Point(172, 121)
        Me.lblP_u.Name = "lblP_u"
        Me.lblP_u.Size = New System.Drawing.Size(62, 18)
        Me.lblP_u.TabIndex = 655
        Me.lblP_u.Tag = "12"
        Me.lblP_u.Text = "mm"
        Me.lblP_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblP_u.Visible = False
        '
        'lblNW
        '
        Me.lblNW.BackColor = System.Drawing.Color.Transparent
        Me.lblNW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblNW.Location = New System.Drawing.Point(22, 75)
        Me.lblNW.Name = "lblNW"
        Me.lblNW.Size = New System.Drawing.Size(39, 18)
        Me.lblNW.TabIndex = 656
        Me.lblNW.Tag = "12"
        Me.lblNW.Text = "NW"
        Me.lblNW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNW.Visible = False
        '
        'legNW
        '
        Me.legNW.BackColor = System.Drawing.Color.Transparent
        Me.legNW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legNW.ForeColor = System.Drawing.Color.DarkOrange
        Me.legNW.Location = New System.Drawing.Point(239, 75)
        Me.legNW.Name = "legNW"
        Me.legNW.Size = New System.Drawing.Size(313, 18)
        Me.legNW.TabIndex = 657
        Me.legNW.Tag = ""
        Me.legNW.Text = "Diametro"
        Me.legNW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legNW.Visible = False
        '
        'lblNW_u
        '
        Me.lblNW_u.BackColor = System.Drawing.Color.Transparent
        Me.lblNW_u.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblNW_u.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNW_u.ForeColor = System.Drawing.Color.Firebrick
        Me.lblNW_u.Location = New System.Drawing.Point(171, 75)
        Me.lblNW_u.Name = "lblNW_u"
        Me.lblNW_u.Size = New System.Drawing.Size(62, 18)
        Me.lblNW_u.TabIndex = 658
        Me.lblNW_u.Tag = "12"
        Me.lblNW_u.Text = "mm"
        Me.lblNW_u.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNW_u.Visible = False
        '
        'txtNWmin
        '
        Me.txtNWmin.BackColor = System.Drawing.Color.Transparent
        Me.txtNWmin.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNWmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtNWmin.Location = New System.Drawing.Point(61, 75)
        Me.txtNWmin.Name = "txtNWmin"
        Me.txtNWmin.Size = New System.Drawing.Size(47, 18)
        Me.txtNWmin.TabIndex = 659
        Me.txtNWmin.Tag = ""
        Me.txtNWmin.Text = "0"
        Me.txtNWmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtNWmin.Visible = False
        '
        'txtNWmax
        '
        Me.txtNWmax.BackColor = System.Drawing.Color.Transparent
        Me.txtNWmax.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNWmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtNWmax.Location = New System.Drawing.Point(114, 75)
        Me.txtNWmax.Name = "txtNWmax"
        Me.txtNWmax.Size = New System.Drawing.Size(54, 18)
        Me.txtNWmax.TabIndex = 660
        Me.txtNWmax.Tag = ""
        Me.txtNWmax.Text = "0"
        Me.txtNWmax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtNWmax.Visible = False
        '
        'pnValores
        '
        Me.pnValores.BackColor = System.Drawing.Color.White
        Me.pnValores.borde = True
        Me.pnValores.colorBelvovia = False
        Me.pnValores.Controls.Add(Me.txtNWmax)
        Me.pnValores.Controls.Add(Me.txtNWmin)
        Me.pnValores.Controls.Add(Me.lblNW_u)
        Me.pnValores.Controls.Add(Me.legNW)
        Me.pnValores.Controls.Add(Me.lblNW)
        Me.pnValores.Controls.Add(Me.lblP_u)
        Me.pnValores.Controls.Add(Me.legP)
        Me.pnValores.Controls.Add(Me.lblP)
        Me.pnValores.Controls.Add(Me.txtLMax)
        Me.pnValores.Controls.Add(Me.txtLMin)
        Me.pnValores.Controls.Add(Me.txtHMax)
        Me.pnValores.Controls.Add(Me.txtHMin)
        Me.pnValores.Controls.Add(Me.txtBMax)
        Me.pnValores.Controls.Add(Me.txtBMin)
        Me.pnValores.Controls.Add(Me.lblS_u)
        Me.pnValores.Controls.Add(Me.lblH_u)
        Me.pnValores.Controls.Add(Me.lblL_u)
        Me.pnValores.Controls.Add(Me.lblK_u)
        Me.pnValores.Controls.Add(Me.lblB_u)
        Me.pnValores.Controls.Add(Me.legS)
        Me.pnValores.Controls.Add(Me.legK)
        Me.pnValores.Controls.Add(Me.legKa)
        Me.pnValores.Controls.Add(Me.legB)
        Me.pnValores.Controls.Add(Me.legH)
        Me.pnValores.Controls.Add(Me.legL)
        Me.pnValores.Controls.Add(Me.lblKa)
        Me.pnValores.Controls.Add(Me.lblS)
        Me.pnValores.Controls.Add(Me.lblK)
        Me.pnValores.Controls.Add(Me.lblL)
        Me.pnValores.Controls.Add(Me.lblH)
        Me.pnValores.Controls.Add(Me.lblB)
        Me.pnValores.Controls.Add(Me.legVs)
        Me.pnValores.Controls.Add(Me.legVk)
        Me.pnValores.Controls.Add(Me.legVzu)
        Me.pnValores.Controls.Add(Me.legApt)
        Me.pnValores.Controls.Add(Me.legLwa)
        Me.pnValores.Controls.Add(Me.txtVsMax)
        Me.pnValores.Controls.Add(Me.txtVkMax)
        Me.pnValores.Controls.Add(Me.txtVzuMax)
        Me.pnValores.Controls.Add(Me.txtAptMax)
        Me.pnValores.Controls.Add(Me.txtLwaMax)
        Me.pnValores.Controls.Add(Me.lblVk)
        Me.pnValores.Controls.Add(Me.lblVs)
        Me.pnValores.Controls.Add(Me.lblVsu)
        Me.pnValores.Controls.Add(Me.lblVku)
        Me.pnValores.Controls.Add(Me.txtVsMin)
        Me.pnValores.Controls.Add(Me.txtVkMin)
        Me.pnValores.Controls.Add(Me.lblVzuU)
        Me.pnValores.Controls.Add(Me.lblLwaU)
        Me.pnValores.Controls.Add(Me.lblAptU)
        Me.pnValores.Controls.Add(Me.txtVzuMin)
        Me.pnValores.Controls.Add(Me.txtAptMin)
        Me.pnValores.Controls.Add(Me.txtLwaMin)
        Me.pnValores.Controls.Add(Me.lblVzu)
        Me.pnValores.Controls.Add(Me.lblLwa)
        Me.pnValores.Controls.Add(Me.lblApt)
        Me.pnValores.donde = belvovia.controles.orientacion.sinColores
        Me.pnValores.lin = 15
        Me.pnValores.Location = New System.Drawing.Point(7, 59)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(565, 351)
        Me.pnValores.TabIndex = 186
        Me.pnValores.tamano = belvovia.controles.tamano.Normal
        Me.pnValores.titulo = ""
        '
        'frmLimitesSDnew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(786, 454)
        Me.Name = "frmLimitesSDnew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        CType(Me.picProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnValores.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtProducto As Label
    Friend WithEvents btnExit As Button
    Friend WithEvents lblLeyenda As Label
    Friend WithEvents lblMin As Label
    Friend WithEvents lblMax As Label
    Friend WithEvents picProducto As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents pnValores As belvovia.controles.miPanelRayas
    Friend WithEvents txtNWmax As Label
    Friend WithEvents txtNWmin As Label
    Friend WithEvents lblNW_u As Label
    Friend WithEvents legNW As Label
    Friend WithEvents lblNW As Label
    Friend WithEvents lblP_u As Label
    Friend WithEvents legP As Label
    Friend WithEvents lblP As Label
    Friend WithEvents txtLMax As Label
    Friend WithEvents txtLMin As Label
    Friend WithEvents txtHMax As Label
    Friend WithEvents txtHMin As Label
    Friend WithEvents txtBMax As Label
    Friend WithEvents txtBMin As Label
    Friend WithEvents lblS_u As Label
    Friend WithEvents lblH_u As Label
    Friend WithEvents lblL_u As Label
    Friend WithEvents lblK_u As Label
    Friend WithEvents lblB_u As Label
    Friend WithEvents legS As Label
    Friend WithEvents legK As Label
    Friend WithEvents legKa As Label
    Friend WithEvents legB As Label
    Friend WithEvents legH As Label
    Friend WithEvents legL As Label
    Friend WithEvents lblKa As Label
    Friend WithEvents lblS As Label
    Friend WithEvents lblK As Label
    Friend WithEvents lblL As Label
    Friend WithEvents lblH As Label
    Friend WithEvents lblB As Label
    Friend WithEvents legVs As Label
    Friend WithEvents legVk As Label
    Friend WithEvents legVzu As Label
    Friend WithEvents legApt As Label
    Friend WithEvents legLwa As Label
    Friend WithEvents txtVsMax As Label
    Friend WithEvents txtVkMax As Label
    Friend WithEvents txtVzuMax As Label
    Friend WithEvents txtAptMax As Label
    Friend WithEvents txtLwaMax As Label
    Friend WithEvents lblVk As Label
    Friend WithEvents lblVs As Label
    Friend WithEvents lblVsu As Label
    Friend WithEvents lblVku As Label
    Friend WithEvents txtVsMin As Label
    Friend WithEvents txtVkMin As Label
    Friend WithEvents lblVzuU As Label
    Friend WithEvents lblLwaU As Label
    Friend WithEvents lblAptU As Label
    Friend WithEvents txtVzuMin As Label
    Friend WithEvents txtAptMin As Label
    Friend WithEvents txtLwaMin As Label
    Friend WithEvents lblVzu As Label
    Friend WithEvents lblLwa As Label
    Friend WithEvents lblApt As Label
End Class
