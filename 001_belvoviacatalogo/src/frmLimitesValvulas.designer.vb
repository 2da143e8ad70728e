<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLimitesValvulas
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
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
        Me.legVzu = New System.Windows.Forms.Label()
        Me.legApt = New System.Windows.Forms.Label()
        Me.legLwa = New System.Windows.Forms.Label()
        Me.txtVzuMax = New System.Windows.Forms.Label()
        Me.txtAptMax = New System.Windows.Forms.Label()
        Me.txtLwaMax = New System.Windows.Forms.Label()
        Me.lblVzuU = New System.Windows.Forms.Label()
        Me.lblLwaU = New System.Windows.Forms.Label()
        Me.lblAptU = New System.Windows.Forms.Label()
        Me.txtVzuMin = New System.Windows.Forms.Label()
        Me.txtAptMin = New System.Windows.Forms.Label()
        Me.txtLwaMin = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lblLwa = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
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
        Me.pnTotal.Size = New System.Drawing.Size(658, 203)
        '
        'pnTitulo
        '
        Me.pnTitulo.Size = New System.Drawing.Size(660, 32)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(660, 32)
        '
        'pnValores
        '
        Me.pnValores.BackColor = System.Drawing.Color.White
        Me.pnValores.borde = True
        Me.pnValores.colorBelvovia = False
        Me.pnValores.Controls.Add(Me.legVzu)
        Me.pnValores.Controls.Add(Me.legApt)
        Me.pnValores.Controls.Add(Me.legLwa)
        Me.pnValores.Controls.Add(Me.txtVzuMax)
        Me.pnValores.Controls.Add(Me.txtAptMax)
        Me.pnValores.Controls.Add(Me.txtLwaMax)
        Me.pnValores.Controls.Add(Me.lblVzuU)
        Me.pnValores.Controls.Add(Me.lblLwaU)
        Me.pnValores.Controls.Add(Me.lblAptU)
        Me.pnValores.Controls.Add(Me.txtVzuMin)
        Me.pnValores.Controls.Add(Me.txtAptMin)
        Me.pnValores.Controls.Add(Me.txtLwaMin)
        Me.pnValores.Controls.Add(Me.lblVzu)
        Me.pnValores.Controls.Add(Me.lblLwa)
        Me.pnValores.Controls.Add(Me.lblApt)
        Me.pnValores.donde = belvovia.controles.orientacion.abajo
        Me.pnValores.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnValores.lin = 5
        Me.pnValores.Location = New System.Drawing.Point(7, 59)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(641, 141)
        Me.pnValores.TabIndex = 186
        Me.pnValores.tamano = belvovia.controles.tamano.rayas
        Me.pnValores.titulo = ""
        '
        'legVzu
        '
        Me.legVzu.BackColor = System.Drawing.Color.Transparent
        Me.legVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVzu.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVzu.Location = New System.Drawing.Point(226, 34)
        Me.legVzu.Name = "legVzu"
        Me.legVzu.Size = New System.Drawing.Size(409, 18)
        Me.legVzu.TabIndex = 322
        Me.legVzu.Tag = ""
        Me.legVzu.Text = "Abluftvolumen"
        Me.legVzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVzu.Visible = False
        '
        'legApt
        '
        Me.legApt.BackColor = System.Drawing.Color.Transparent
        Me.legApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legApt.ForeColor = System.Drawing.Color.DarkOrange
        Me.legApt.Location = New System.Drawing.Point(226, 61)
        Me.legApt.Name = "legApt"
        Me.legApt.Size = New System.Drawing.Size(409, 18)
        Me.legApt.TabIndex = 323
        Me.legApt.Tag = ""
        Me.legApt.Text = "Druckverlust  "
        Me.legApt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legApt.Visible = False
        '
        'legLwa
        '
        Me.legLwa.BackColor = System.Drawing.Color.Transparent
        Me.legLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legLwa.ForeColor = System.Drawing.Color.DarkOrange
        Me.legLwa.Location = New System.Drawing.Point(226, 88)
        Me.legLwa.Name = "legLwa"
        Me.legLwa.Size = New System.Drawing.Size(409, 18)
        Me.legLwa.TabIndex = 321
        Me.legLwa.Tag = ""
        Me.legLwa.Text = " A-bewerteter Schalleistungspegel  "
        Me.legLwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legLwa.Visible = False
        '
        'txtVzuMax
        '
        Me.txtVzuMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtVzuMax.Location = New System.Drawing.Point(132, 34)
        Me.txtVzuMax.Name = "txtVzuMax"
        Me.txtVzuMax.Size = New System.Drawing.Size(47, 18)
        Me.txtVzuMax.TabIndex = 310
        Me.txtVzuMax.Tag = ""
        Me.txtVzuMax.Text = "0"
        Me.txtVzuMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVzuMax.Visible = False
        '
        'txtAptMax
        '
        Me.txtAptMax.BackColor = System.Drawing.Color.Transparent
        Me.txtAptMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtAptMax.Location = New System.Drawing.Point(132, 61)
        Me.txtAptMax.Name = "txtAptMax"
        Me.txtAptMax.Size = New System.Drawing.Size(47, 18)
        Me.txtAptMax.TabIndex = 311
        Me.txtAptMax.Tag = ""
        Me.txtAptMax.Text = "0"
        Me.txtAptMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAptMax.Visible = False
        '
        'txtLwaMax
        '
        Me.txtLwaMax.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtLwaMax.Location = New System.Drawing.Point(132, 88)
        Me.txtLwaMax.Name = "txtLwaMax"
        Me.txtLwaMax.Size = New System.Drawing.Size(47, 18)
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
        Me.lblVzuU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVzuU.Location = New System.Drawing.Point(183, 34)
        Me.lblVzuU.Name = "lblVzuU"
        Me.lblVzuU.Size = New System.Drawing.Size(40, 19)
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
        Me.lblLwaU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblLwaU.Location = New System.Drawing.Point(183, 88)
        Me.lblLwaU.Name = "lblLwaU"
        Me.lblLwaU.Size = New System.Drawing.Size(40, 18)
        Me.lblLwaU.TabIndex = 289
        Me.lblLwaU.Tag = "12"
        Me.lblLwaU.Text = "dB(A)"
        Me.lblLwaU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwaU.Visible = False
        '
        'lblAptU
        '
        Me.lblAptU.BackColor = System.Drawing.Color.Transparent
        Me.lblAptU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAptU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAptU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblAptU.Location = New System.Drawing.Point(183, 61)
        Me.lblAptU.Name = "lblAptU"
        Me.lblAptU.Size = New System.Drawing.Size(40, 18)
        Me.lblAptU.TabIndex = 292
        Me.lblAptU.Tag = "12"
        Me.lblAptU.Text = "Pa"
        Me.lblAptU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAptU.Visible = False
        '
        'txtVzuMin
        '
        Me.txtVzuMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtVzuMin.Location = New System.Drawing.Point(73, 34)
        Me.txtVzuMin.Name = "txtVzuMin"
        Me.txtVzuMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVzuMin.TabIndex = 287
        Me.txtVzuMin.Tag = ""
        Me.txtVzuMin.Text = "0"
        Me.txtVzuMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVzuMin.Visible = False
        '
        'txtAptMin
        '
        Me.txtAptMin.BackColor = System.Drawing.Color.Transparent
        Me.txtAptMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAptMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtAptMin.Location = New System.Drawing.Point(73, 61)
        Me.txtAptMin.Name = "txtAptMin"
        Me.txtAptMin.Size = New System.Drawing.Size(47, 18)
        Me.txtAptMin.TabIndex = 288
        Me.txtAptMin.Tag = ""
        Me.txtAptMin.Text = "0"
        Me.txtAptMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAptMin.Visible = False
        '
        'txtLwaMin
        '
        Me.txtLwaMin.BackColor = System.Drawing.Color.Transparent
        Me.txtLwaMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtLwaMin.Location = New System.Drawing.Point(73, 88)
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
        Me.lblVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblVzu.Location = New System.Drawing.Point(8, 34)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(58, 18)
        Me.lblVzu.TabIndex = 281
        Me.lblVzu.Tag = "12"
        Me.lblVzu.Text = "Vab"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVzu.Visible = False
        '
        'lblLwa
        '
        Me.lblLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa.Location = New System.Drawing.Point(8, 88)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(58, 18)
        Me.lblLwa.TabIndex = 282
        Me.lblLwa.Tag = "12"
        Me.lblLwa.Text = "Lwa"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwa.Visible = False
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.Location = New System.Drawing.Point(8, 61)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(58, 18)
        Me.lblApt.TabIndex = 283
        Me.lblApt.Tag = "12"
        Me.lblApt.Text = "Apt"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblApt.Visible = False
        '
        'txtProducto
        '
        Me.txtProducto.BackColor = System.Drawing.Color.Gray
        Me.txtProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.txtProducto.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProducto.ForeColor = System.Drawing.Color.White
        Me.txtProducto.Location = New System.Drawing.Point(8, 2)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(558, 27)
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
        Me.btnExit.Location = New System.Drawing.Point(573, 3)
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
        'frmLimitesValvulas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(660, 240)
        Me.MaximumSize = New System.Drawing.Size(715, 300)
        Me.Name = "frmLimitesValvulas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnValores.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnValores As belvovia.controles.miPanelRayas
    Friend WithEvents legVzu As System.Windows.Forms.Label
    Friend WithEvents legApt As System.Windows.Forms.Label
    Friend WithEvents legLwa As System.Windows.Forms.Label
    Friend WithEvents txtVzuMax As System.Windows.Forms.Label
    Friend WithEvents txtAptMax As System.Windows.Forms.Label
    Friend WithEvents txtLwaMax As System.Windows.Forms.Label
    Friend WithEvents lblVzuU As System.Windows.Forms.Label
    Friend WithEvents lblLwaU As System.Windows.Forms.Label
    Friend WithEvents lblAptU As System.Windows.Forms.Label
    Friend WithEvents txtVzuMin As System.Windows.Forms.Label
    Friend WithEvents txtAptMin As System.Windows.Forms.Label
    Friend WithEvents txtLwaMin As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblLwa As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents txtProducto As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblLeyenda As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
End Class
