<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLimitesOBT
    Inherits belvovia.controles.frmBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents legVzu As System.Windows.Forms.Label
    Friend WithEvents txtVzuMax As System.Windows.Forms.Label
    Friend WithEvents lblVzuU As System.Windows.Forms.Label
    Friend WithEvents txtVzuMin As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblVstirn As System.Windows.Forms.Label
    Friend WithEvents lblVleck As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
        Me.legVzu = New System.Windows.Forms.Label()
        Me.txtVzuMax = New System.Windows.Forms.Label()
        Me.lblVzuU = New System.Windows.Forms.Label()
        Me.txtVzuMin = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.legVstirn = New System.Windows.Forms.Label()
        Me.txtVstirnMax = New System.Windows.Forms.Label()
        Me.lblVstirnU = New System.Windows.Forms.Label()
        Me.txtVstirnMin = New System.Windows.Forms.Label()
        Me.legVleck = New System.Windows.Forms.Label()
        Me.legApt = New System.Windows.Forms.Label()
        Me.legLwa = New System.Windows.Forms.Label()
        Me.txtVleckMax = New System.Windows.Forms.Label()
        Me.txtAptMax = New System.Windows.Forms.Label()
        Me.txtLwaMax = New System.Windows.Forms.Label()
        Me.lblVleckU = New System.Windows.Forms.Label()
        Me.lblLwaU = New System.Windows.Forms.Label()
        Me.lblAptU = New System.Windows.Forms.Label()
        Me.txtVleckMin = New System.Windows.Forms.Label()
        Me.txtAptMin = New System.Windows.Forms.Label()
        Me.txtLwaMin = New System.Windows.Forms.Label()
        Me.lblLwa = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.lblLeyenda = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtProducto = New System.Windows.Forms.Label()
        Me.lblVstirn = New System.Windows.Forms.Label()
        Me.lblVleck = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnValores.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.txtProducto)
        Me.pnTotal.Controls.Add(Me.btnExit)
        Me.pnTotal.Controls.Add(Me.pnValores)
        Me.pnTotal.Controls.Add(Me.lblLeyenda)
        Me.pnTotal.Controls.Add(Me.lblMin)
        Me.pnTotal.Controls.Add(Me.lblMax)
        Me.pnTotal.Size = New System.Drawing.Size(699, 200)
        Me.pnTotal.Controls.SetChildIndex(Me.lblMax, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblMin, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblLeyenda, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.pnValores, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.btnExit, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.txtProducto, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'pnValores
        '
        Me.pnValores.BackColor = System.Drawing.Color.White
        Me.pnValores.borde = True
        Me.pnValores.colorBelvovia = False
        Me.pnValores.Controls.Add(Me.lblVstirn)
        Me.pnValores.Controls.Add(Me.lblVleck)
        Me.pnValores.Controls.Add(Me.Label1)
        Me.pnValores.Controls.Add(Me.Label2)
        Me.pnValores.Controls.Add(Me.Label3)
        Me.pnValores.Controls.Add(Me.legVzu)
        Me.pnValores.Controls.Add(Me.txtVzuMax)
        Me.pnValores.Controls.Add(Me.lblVzuU)
        Me.pnValores.Controls.Add(Me.txtVzuMin)
        Me.pnValores.Controls.Add(Me.lblVzu)
        Me.pnValores.Controls.Add(Me.legVstirn)
        Me.pnValores.Controls.Add(Me.txtVstirnMax)
        Me.pnValores.Controls.Add(Me.lblVstirnU)
        Me.pnValores.Controls.Add(Me.txtVstirnMin)
        Me.pnValores.Controls.Add(Me.legVleck)
        Me.pnValores.Controls.Add(Me.legApt)
        Me.pnValores.Controls.Add(Me.legLwa)
        Me.pnValores.Controls.Add(Me.txtVleckMax)
        Me.pnValores.Controls.Add(Me.txtAptMax)
        Me.pnValores.Controls.Add(Me.txtLwaMax)
        Me.pnValores.Controls.Add(Me.lblVleckU)
        Me.pnValores.Controls.Add(Me.lblLwaU)
        Me.pnValores.Controls.Add(Me.lblAptU)
        Me.pnValores.Controls.Add(Me.txtVleckMin)
        Me.pnValores.Controls.Add(Me.txtAptMin)
        Me.pnValores.Controls.Add(Me.txtLwaMin)
        Me.pnValores.Controls.Add(Me.lblLwa)
        Me.pnValores.Controls.Add(Me.lblApt)
        Me.pnValores.donde = belvovia.controles.orientacion.solonormal
        Me.pnValores.lin = 5
        Me.pnValores.Location = New System.Drawing.Point(9, 64)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(690, 132)
        Me.pnValores.TabIndex = 185
        Me.pnValores.tamano = belvovia.controles.tamano.pequeño
        Me.pnValores.titulo = ""
        '
        'legVzu
        '
        Me.legVzu.BackColor = System.Drawing.Color.Transparent
        Me.legVzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVzu.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVzu.Location = New System.Drawing.Point(216, 30)
        Me.legVzu.Name = "legVzu"
        Me.legVzu.Size = New System.Drawing.Size(469, 18)
        Me.legVzu.TabIndex = 342
        Me.legVzu.Tag = My.Resources.DISA300.Combinaciones
        Me.legVzu.Text = " Zuluftvolumen  /  Abluftvolumen"
        Me.legVzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVzuMax
        '
        Me.txtVzuMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzuMax.Location = New System.Drawing.Point(112, 30)
        Me.txtVzuMax.Name = "txtVzuMax"
        Me.txtVzuMax.Size = New System.Drawing.Size(54, 18)
        Me.txtVzuMax.TabIndex = 341
        Me.txtVzuMax.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVzuMax.Text = "0"
        Me.txtVzuMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzuU
        '
        Me.lblVzuU.BackColor = System.Drawing.Color.Transparent
        Me.lblVzuU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzuU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVzuU.Location = New System.Drawing.Point(169, 30)
        Me.lblVzuU.Name = "lblVzuU"
        Me.lblVzuU.Size = New System.Drawing.Size(45, 18)
        Me.lblVzuU.TabIndex = 340
        Me.lblVzuU.Tag = "12"
        Me.lblVzuU.Text = "m³/h"
        Me.lblVzuU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVzuMin
        '
        Me.txtVzuMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVzuMin.Location = New System.Drawing.Point(59, 30)
        Me.txtVzuMin.Name = "txtVzuMin"
        Me.txtVzuMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVzuMin.TabIndex = 339
        Me.txtVzuMin.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVzuMin.Text = "0"
        Me.txtVzuMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(2, 30)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(58, 18)
        Me.lblVzu.TabIndex = 338
        Me.lblVzu.Tag = "12"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'legVstirn
        '
        Me.legVstirn.BackColor = System.Drawing.Color.Transparent
        Me.legVstirn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVstirn.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVstirn.Location = New System.Drawing.Point(216, 5)
        Me.legVstirn.Name = "legVstirn"
        Me.legVstirn.Size = New System.Drawing.Size(469, 18)
        Me.legVstirn.TabIndex = 337
        Me.legVstirn.Tag = My.Resources.DISA300.Combinaciones
        Me.legVstirn.Text = "Kanalgeschwindigkeit"
        Me.legVstirn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVstirnMax
        '
        Me.txtVstirnMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVstirnMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVstirnMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVstirnMax.Location = New System.Drawing.Point(118, 5)
        Me.txtVstirnMax.Name = "txtVstirnMax"
        Me.txtVstirnMax.Size = New System.Drawing.Size(47, 18)
        Me.txtVstirnMax.TabIndex = 336
        Me.txtVstirnMax.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVstirnMax.Text = "0"
        Me.txtVstirnMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVstirnU
        '
        Me.lblVstirnU.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirnU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirnU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirnU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVstirnU.Location = New System.Drawing.Point(169, 5)
        Me.lblVstirnU.Name = "lblVstirnU"
        Me.lblVstirnU.Size = New System.Drawing.Size(45, 18)
        Me.lblVstirnU.TabIndex = 335
        Me.lblVstirnU.Tag = "12"
        Me.lblVstirnU.Text = "m/s"
        Me.lblVstirnU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVstirnMin
        '
        Me.txtVstirnMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVstirnMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVstirnMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVstirnMin.Location = New System.Drawing.Point(59, 5)
        Me.txtVstirnMin.Name = "txtVstirnMin"
        Me.txtVstirnMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVstirnMin.TabIndex = 334
        Me.txtVstirnMin.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVstirnMin.Text = "0"
        Me.txtVstirnMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'legVleck
        '
        Me.legVleck.BackColor = System.Drawing.Color.Transparent
        Me.legVleck.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVleck.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVleck.Location = New System.Drawing.Point(216, 56)
        Me.legVleck.Name = "legVleck"
        Me.legVleck.Size = New System.Drawing.Size(469, 18)
        Me.legVleck.TabIndex = 322
        Me.legVleck.Tag = My.Resources.DISA300.Combinaciones
        Me.legVleck.Text = " Zuluftvolumen  /  Abluftvolumen"
        Me.legVleck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legApt
        '
        Me.legApt.BackColor = System.Drawing.Color.Transparent
        Me.legApt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legApt.ForeColor = System.Drawing.Color.DarkOrange
        Me.legApt.Location = New System.Drawing.Point(216, 81)
        Me.legApt.Name = "legApt"
        Me.legApt.Size = New System.Drawing.Size(469, 18)
        Me.legApt.TabIndex = 323
        Me.legApt.Tag = My.Resources.DISA300.Combinaciones
        Me.legApt.Text = "Druckverlust  "
        Me.legApt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'legLwa
        '
        Me.legLwa.BackColor = System.Drawing.Color.Transparent
        Me.legLwa.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legLwa.ForeColor = System.Drawing.Color.DarkOrange
        Me.legLwa.Location = New System.Drawing.Point(216, 105)
        Me.legLwa.Name = "legLwa"
        Me.legLwa.Size = New System.Drawing.Size(469, 18)
        Me.legLwa.TabIndex = 321
        Me.legLwa.Tag = My.Resources.DISA300.Combinaciones
        Me.legLwa.Text = "A-bewerteter Schalleistungspegel  "
        Me.legLwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVleckMax
        '
        Me.txtVleckMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVleckMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVleckMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVleckMax.Location = New System.Drawing.Point(112, 56)
        Me.txtVleckMax.Name = "txtVleckMax"
        Me.txtVleckMax.Size = New System.Drawing.Size(54, 18)
        Me.txtVleckMax.TabIndex = 310
        Me.txtVleckMax.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVleckMax.Text = "0"
        Me.txtVleckMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAptMax
        '
        Me.txtAptMax.BackColor = System.Drawing.Color.Transparent
        Me.txtAptMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptMax.Location = New System.Drawing.Point(112, 81)
        Me.txtAptMax.Name = "txtAptMax"
        Me.txtAptMax.Size = New System.Drawing.Size(54, 18)
        Me.txtAptMax.TabIndex = 311
        Me.txtAptMax.Tag = My.Resources.DISA300.Combinaciones
        Me.txtAptMax.Text = "0"
        Me.txtAptMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwaMax
        '
        Me.txtLwaMax.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaMax.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaMax.Location = New System.Drawing.Point(112, 105)
        Me.txtLwaMax.Name = "txtLwaMax"
        Me.txtLwaMax.Size = New System.Drawing.Size(54, 18)
        Me.txtLwaMax.TabIndex = 309
        Me.txtLwaMax.Tag = My.Resources.DISA300.Combinaciones
        Me.txtLwaMax.Text = "0"
        Me.txtLwaMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVleckU
        '
        Me.lblVleckU.BackColor = System.Drawing.Color.Transparent
        Me.lblVleckU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVleckU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVleckU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVleckU.Location = New System.Drawing.Point(169, 56)
        Me.lblVleckU.Name = "lblVleckU"
        Me.lblVleckU.Size = New System.Drawing.Size(45, 18)
        Me.lblVleckU.TabIndex = 291
        Me.lblVleckU.Tag = "12"
        Me.lblVleckU.Text = "m³/h"
        Me.lblVleckU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLwaU
        '
        Me.lblLwaU.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblLwaU.Location = New System.Drawing.Point(169, 105)
        Me.lblLwaU.Name = "lblLwaU"
        Me.lblLwaU.Size = New System.Drawing.Size(45, 18)
        Me.lblLwaU.TabIndex = 289
        Me.lblLwaU.Tag = "12"
        Me.lblLwaU.Text = "dB(A)"
        Me.lblLwaU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAptU
        '
        Me.lblAptU.BackColor = System.Drawing.Color.Transparent
        Me.lblAptU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblAptU.Location = New System.Drawing.Point(169, 81)
        Me.lblAptU.Name = "lblAptU"
        Me.lblAptU.Size = New System.Drawing.Size(45, 18)
        Me.lblAptU.TabIndex = 292
        Me.lblAptU.Tag = "12"
        Me.lblAptU.Text = "Pa"
        Me.lblAptU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVleckMin
        '
        Me.txtVleckMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVleckMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVleckMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtVleckMin.Location = New System.Drawing.Point(59, 56)
        Me.txtVleckMin.Name = "txtVleckMin"
        Me.txtVleckMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVleckMin.TabIndex = 287
        Me.txtVleckMin.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVleckMin.Text = "0"
        Me.txtVleckMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAptMin
        '
        Me.txtAptMin.BackColor = System.Drawing.Color.Transparent
        Me.txtAptMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtAptMin.Location = New System.Drawing.Point(59, 81)
        Me.txtAptMin.Name = "txtAptMin"
        Me.txtAptMin.Size = New System.Drawing.Size(47, 18)
        Me.txtAptMin.TabIndex = 288
        Me.txtAptMin.Tag = My.Resources.DISA300.Combinaciones
        Me.txtAptMin.Text = "0"
        Me.txtAptMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLwaMin
        '
        Me.txtLwaMin.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaMin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtLwaMin.Location = New System.Drawing.Point(59, 105)
        Me.txtLwaMin.Name = "txtLwaMin"
        Me.txtLwaMin.Size = New System.Drawing.Size(47, 18)
        Me.txtLwaMin.TabIndex = 284
        Me.txtLwaMin.Tag = My.Resources.DISA300.Combinaciones
        Me.txtLwaMin.Text = "0"
        Me.txtLwaMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLwa
        '
        Me.lblLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa.Location = New System.Drawing.Point(2, 105)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(58, 18)
        Me.lblLwa.TabIndex = 282
        Me.lblLwa.Tag = "12"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(2, 81)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(58, 18)
        Me.lblApt.TabIndex = 283
        Me.lblApt.Tag = "12"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.Transparent
        Me.lblMin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMin.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.ForeColor = System.Drawing.Color.DarkGray
        Me.lblMin.Location = New System.Drawing.Point(77, 36)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(45, 25)
        Me.lblMin.TabIndex = 221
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
        Me.lblMax.Location = New System.Drawing.Point(124, 36)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(57, 25)
        Me.lblMax.TabIndex = 222
        Me.lblMax.Tag = "12"
        Me.lblMax.Text = "max"
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeyenda
        '
        Me.lblLeyenda.BackColor = System.Drawing.Color.Transparent
        Me.lblLeyenda.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLeyenda.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeyenda.ForeColor = System.Drawing.Color.DarkGray
        Me.lblLeyenda.Location = New System.Drawing.Point(303, 36)
        Me.lblLeyenda.Name = "lblLeyenda"
        Me.lblLeyenda.Size = New System.Drawing.Size(204, 25)
        Me.lblLeyenda.TabIndex = 224
        Me.lblLeyenda.Tag = "12"
        Me.lblLeyenda.Text = "Legende"
        Me.lblLeyenda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(618, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 27)
        Me.btnExit.TabIndex = 225
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(7, 7)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(605, 27)
        Me.txtProducto.TabIndex = 226
        Me.txtProducto.Tag = "12"
        Me.txtProducto.Text = "Modelo"
        Me.txtProducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVstirn
        '
        Me.lblVstirn.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVstirn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVstirn.Location = New System.Drawing.Point(3, 5)
        Me.lblVstirn.Name = "lblVstirn"
        Me.lblVstirn.Size = New System.Drawing.Size(58, 18)
        Me.lblVstirn.TabIndex = 348
        Me.lblVstirn.Tag = "14"
        Me.lblVstirn.Text = "Vstirn"
        Me.lblVstirn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVleck
        '
        Me.lblVleck.BackColor = System.Drawing.Color.Transparent
        Me.lblVleck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVleck.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVleck.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVleck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVleck.Location = New System.Drawing.Point(3, 56)
        Me.lblVleck.Name = "lblVleck"
        Me.lblVleck.Size = New System.Drawing.Size(58, 18)
        Me.lblVleck.TabIndex = 347
        Me.lblVleck.Tag = "12"
        Me.lblVleck.Text = "Vleck"
        Me.lblVleck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 18)
        Me.Label1.TabIndex = 344
        Me.Label1.Tag = "12"
        Me.Label1.Text = "Vzu"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 18)
        Me.Label2.TabIndex = 345
        Me.Label2.Tag = "12"
        Me.Label2.Text = "Lwa"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(3, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 18)
        Me.Label3.TabIndex = 346
        Me.Label3.Tag = "12"
        Me.Label3.Text = "Apt"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'frmLimitesOBT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(699, 200)
        Me.Name = "frmLimitesOBT"
        Me.hpForm.SetShowHelp(Me, True)
        Me.Text = "frmLimites"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnValores.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtProducto As System.Windows.Forms.Label
    Friend WithEvents txtVstirnMax As System.Windows.Forms.Label
    Friend WithEvents lblVstirnU As System.Windows.Forms.Label
    Friend WithEvents txtVstirnMin As System.Windows.Forms.Label
    Friend WithEvents legVstirn As System.Windows.Forms.Label
    Friend WithEvents pnValores As belvovia.controles.miPanelRayas
    Friend WithEvents legVleck As System.Windows.Forms.Label
    Friend WithEvents legApt As System.Windows.Forms.Label
    Friend WithEvents legLwa As System.Windows.Forms.Label
    Friend WithEvents txtVleckMax As System.Windows.Forms.Label
    Friend WithEvents txtAptMax As System.Windows.Forms.Label
    Friend WithEvents txtLwaMax As System.Windows.Forms.Label
    Friend WithEvents lblVleckU As System.Windows.Forms.Label
    Friend WithEvents lblLwaU As System.Windows.Forms.Label
    Friend WithEvents lblAptU As System.Windows.Forms.Label
    Friend WithEvents txtVleckMin As System.Windows.Forms.Label
    Friend WithEvents txtAptMin As System.Windows.Forms.Label
    Friend WithEvents txtLwaMin As System.Windows.Forms.Label
    Friend WithEvents lblLwa As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblLeyenda As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
