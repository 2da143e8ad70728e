<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLimitesRejilla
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLimitesRejilla))
        Me.pnValores = New belvovia.controles.miPanelRayas(Me.components)
        Me.txtAthMax = New System.Windows.Forms.Label()
        Me.lblAtoH = New System.Windows.Forms.Label()
        Me.lblATHu = New System.Windows.Forms.Label()
        Me.txtAthMin = New System.Windows.Forms.Label()
        Me.legYh = New System.Windows.Forms.Label()
        Me.txtYhMax = New System.Windows.Forms.Label()
        Me.lblYh = New System.Windows.Forms.Label()
        Me.lblYHu = New System.Windows.Forms.Label()
        Me.txtYhMin = New System.Windows.Forms.Label()
        Me.legY = New System.Windows.Forms.Label()
        Me.txtYMax = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.lblYu = New System.Windows.Forms.Label()
        Me.txtYMin = New System.Windows.Forms.Label()
        Me.legI = New System.Windows.Forms.Label()
        Me.legTV = New System.Windows.Forms.Label()
        Me.legATH = New System.Windows.Forms.Label()
        Me.legXkr = New System.Windows.Forms.Label()
        Me.legX = New System.Windows.Forms.Label()
        Me.legVmax = New System.Windows.Forms.Label()
        Me.legVzu = New System.Windows.Forms.Label()
        Me.legApt = New System.Windows.Forms.Label()
        Me.legLwa = New System.Windows.Forms.Label()
        Me.txtIMax = New System.Windows.Forms.Label()
        Me.txtTvMax = New System.Windows.Forms.Label()
        Me.txtAtkMax = New System.Windows.Forms.Label()
        Me.txtXkrMax = New System.Windows.Forms.Label()
        Me.txtXMax = New System.Windows.Forms.Label()
        Me.txtVmaxMax = New System.Windows.Forms.Label()
        Me.txtVzuMax = New System.Windows.Forms.Label()
        Me.txtAptMax = New System.Windows.Forms.Label()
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
        Me.txtVstirnMax = New System.Windows.Forms.Label()
        Me.txtVstirnMin = New System.Windows.Forms.Label()
        Me.legVstirn = New System.Windows.Forms.Label()
        Me.lblVstirn = New System.Windows.Forms.Label()
        Me.lblVstirnU = New System.Windows.Forms.Label()
        Me.legVk = New System.Windows.Forms.Label()
        Me.txtVkMax = New System.Windows.Forms.Label()
        Me.lblVk = New System.Windows.Forms.Label()
        Me.lblVkU = New System.Windows.Forms.Label()
        Me.txtVkMin = New System.Windows.Forms.Label()
        Me.legAT = New System.Windows.Forms.Label()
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
        Me.pnValores.Controls.Add(Me.legAT)
        Me.pnValores.Controls.Add(Me.txtVstirnMax)
        Me.pnValores.Controls.Add(Me.txtVstirnMin)
        Me.pnValores.Controls.Add(Me.legVstirn)
        Me.pnValores.Controls.Add(Me.lblVstirn)
        Me.pnValores.Controls.Add(Me.lblVstirnU)
        Me.pnValores.Controls.Add(Me.legVk)
        Me.pnValores.Controls.Add(Me.txtVkMax)
        Me.pnValores.Controls.Add(Me.lblVk)
        Me.pnValores.Controls.Add(Me.lblVkU)
        Me.pnValores.Controls.Add(Me.txtVkMin)
        Me.pnValores.Controls.Add(Me.txtAthMax)
        Me.pnValores.Controls.Add(Me.lblAtoH)
        Me.pnValores.Controls.Add(Me.lblATHu)
        Me.pnValores.Controls.Add(Me.txtAthMin)
        Me.pnValores.Controls.Add(Me.legYh)
        Me.pnValores.Controls.Add(Me.txtYhMax)
        Me.pnValores.Controls.Add(Me.lblYh)
        Me.pnValores.Controls.Add(Me.lblYHu)
        Me.pnValores.Controls.Add(Me.txtYhMin)
        Me.pnValores.Controls.Add(Me.legY)
        Me.pnValores.Controls.Add(Me.txtYMax)
        Me.pnValores.Controls.Add(Me.lblY)
        Me.pnValores.Controls.Add(Me.lblYu)
        Me.pnValores.Controls.Add(Me.txtYMin)
        Me.pnValores.Controls.Add(Me.legI)
        Me.pnValores.Controls.Add(Me.legTV)
        Me.pnValores.Controls.Add(Me.legATH)
        Me.pnValores.Controls.Add(Me.legXkr)
        Me.pnValores.Controls.Add(Me.legX)
        Me.pnValores.Controls.Add(Me.legVmax)
        Me.pnValores.Controls.Add(Me.legVzu)
        Me.pnValores.Controls.Add(Me.legApt)
        Me.pnValores.Controls.Add(Me.legLwa)
        Me.pnValores.Controls.Add(Me.txtIMax)
        Me.pnValores.Controls.Add(Me.txtTvMax)
        Me.pnValores.Controls.Add(Me.txtAtkMax)
        Me.pnValores.Controls.Add(Me.txtXkrMax)
        Me.pnValores.Controls.Add(Me.txtXMax)
        Me.pnValores.Controls.Add(Me.txtVmaxMax)
        Me.pnValores.Controls.Add(Me.txtVzuMax)
        Me.pnValores.Controls.Add(Me.txtAptMax)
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
        Me.pnValores.Controls.Add(Me.lblAptU)
        Me.pnValores.Controls.Add(Me.txtVzuMin)
        Me.pnValores.Controls.Add(Me.txtAptMin)
        Me.pnValores.Controls.Add(Me.txtLwaMin)
        Me.pnValores.Controls.Add(Me.lblVzu)
        Me.pnValores.Controls.Add(Me.lblLwa)
        Me.pnValores.Controls.Add(Me.lblApt)
        Me.pnValores.donde = belvovia.controles.orientacion.derecha
        Me.pnValores.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnValores.lin = 14
        Me.pnValores.Location = New System.Drawing.Point(7, 59)
        Me.pnValores.Name = "pnValores"
        Me.pnValores.Size = New System.Drawing.Size(565, 383)
        Me.pnValores.TabIndex = 186
        Me.pnValores.tamano = belvovia.controles.tamano.media
        Me.pnValores.titulo = ""
        '
        'txtAthMax
        '
        Me.txtAthMax.BackColor = System.Drawing.Color.Transparent
        Me.txtAthMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAthMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtAthMax.Location = New System.Drawing.Point(118, 279)
        Me.txtAthMax.Name = "txtAthMax"
        Me.txtAthMax.Size = New System.Drawing.Size(47, 18)
        Me.txtAthMax.TabIndex = 346
        Me.txtAthMax.Tag = ""
        Me.txtAthMax.Text = "0"
        Me.txtAthMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAthMax.Visible = False
        '
        'lblAtoH
        '
        Me.lblAtoH.BackColor = System.Drawing.Color.Transparent
        Me.lblAtoH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblAtoH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtoH.ForeColor = System.Drawing.Color.Green
        Me.lblAtoH.Image = My.Resources.Resources.ΔTh
        Me.lblAtoH.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtoH.Location = New System.Drawing.Point(-1, 279)
        Me.lblAtoH.Name = "lblAtoH"
        Me.lblAtoH.Size = New System.Drawing.Size(62, 18)
        Me.lblAtoH.TabIndex = 343
        Me.lblAtoH.Tag = "12"
        Me.lblAtoH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAtoH.Visible = False
        '
        'lblATHu
        '
        Me.lblATHu.BackColor = System.Drawing.Color.Transparent
        Me.lblATHu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblATHu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATHu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblATHu.Location = New System.Drawing.Point(169, 279)
        Me.lblATHu.Name = "lblATHu"
        Me.lblATHu.Size = New System.Drawing.Size(69, 18)
        Me.lblATHu.TabIndex = 345
        Me.lblATHu.Tag = "12"
        Me.lblATHu.Text = "K"
        Me.lblATHu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblATHu.Visible = False
        '
        'txtAthMin
        '
        Me.txtAthMin.BackColor = System.Drawing.Color.Transparent
        Me.txtAthMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAthMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtAthMin.Location = New System.Drawing.Point(59, 279)
        Me.txtAthMin.Name = "txtAthMin"
        Me.txtAthMin.Size = New System.Drawing.Size(47, 18)
        Me.txtAthMin.TabIndex = 344
        Me.txtAthMin.Tag = ""
        Me.txtAthMin.Text = "0"
        Me.txtAthMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAthMin.Visible = False
        '
        'legYh
        '
        Me.legYh.BackColor = System.Drawing.Color.Transparent
        Me.legYh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legYh.ForeColor = System.Drawing.Color.DarkOrange
        Me.legYh.Location = New System.Drawing.Point(239, 304)
        Me.legYh.Name = "legYh"
        Me.legYh.Size = New System.Drawing.Size(321, 18)
        Me.legYh.TabIndex = 342
        Me.legYh.Tag = ""
        Me.legYh.Text = " maximale Eindringtiefe im Heizfall  "
        Me.legYh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legYh.Visible = False
        '
        'txtYhMax
        '
        Me.txtYhMax.BackColor = System.Drawing.Color.Transparent
        Me.txtYhMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYhMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtYhMax.Location = New System.Drawing.Point(118, 304)
        Me.txtYhMax.Name = "txtYhMax"
        Me.txtYhMax.Size = New System.Drawing.Size(47, 18)
        Me.txtYhMax.TabIndex = 341
        Me.txtYhMax.Tag = ""
        Me.txtYhMax.Text = "0"
        Me.txtYhMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtYhMax.Visible = False
        '
        'lblYh
        '
        Me.lblYh.BackColor = System.Drawing.Color.Transparent
        Me.lblYh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblYh.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYh.ForeColor = System.Drawing.Color.Green
        Me.lblYh.Image = My.Resources.Resources.YH
        Me.lblYh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYh.Location = New System.Drawing.Point(-1, 304)
        Me.lblYh.Name = "lblYh"
        Me.lblYh.Size = New System.Drawing.Size(62, 18)
        Me.lblYh.TabIndex = 338
        Me.lblYh.Tag = "12"
        Me.lblYh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblYh.Visible = False
        '
        'lblYHu
        '
        Me.lblYHu.BackColor = System.Drawing.Color.Transparent
        Me.lblYHu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblYHu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYHu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblYHu.Location = New System.Drawing.Point(169, 304)
        Me.lblYHu.Name = "lblYHu"
        Me.lblYHu.Size = New System.Drawing.Size(69, 18)
        Me.lblYHu.TabIndex = 340
        Me.lblYHu.Tag = "12"
        Me.lblYHu.Text = "m"
        Me.lblYHu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYHu.Visible = False
        '
        'txtYhMin
        '
        Me.txtYhMin.BackColor = System.Drawing.Color.Transparent
        Me.txtYhMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYhMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtYhMin.Location = New System.Drawing.Point(59, 304)
        Me.txtYhMin.Name = "txtYhMin"
        Me.txtYhMin.Size = New System.Drawing.Size(47, 18)
        Me.txtYhMin.TabIndex = 339
        Me.txtYhMin.Tag = ""
        Me.txtYhMin.Text = "0"
        Me.txtYhMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtYhMin.Visible = False
        '
        'legY
        '
        Me.legY.BackColor = System.Drawing.Color.Transparent
        Me.legY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legY.ForeColor = System.Drawing.Color.DarkOrange
        Me.legY.Location = New System.Drawing.Point(239, 171)
        Me.legY.Name = "legY"
        Me.legY.Size = New System.Drawing.Size(321, 18)
        Me.legY.TabIndex = 337
        Me.legY.Tag = ""
        Me.legY.Text = "Vertikaler Strahlweg  "
        Me.legY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legY.Visible = False
        '
        'txtYMax
        '
        Me.txtYMax.BackColor = System.Drawing.Color.Transparent
        Me.txtYMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtYMax.Location = New System.Drawing.Point(118, 171)
        Me.txtYMax.Name = "txtYMax"
        Me.txtYMax.Size = New System.Drawing.Size(47, 18)
        Me.txtYMax.TabIndex = 336
        Me.txtYMax.Tag = ""
        Me.txtYMax.Text = "0"
        Me.txtYMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtYMax.Visible = False
        '
        'lblY
        '
        Me.lblY.BackColor = System.Drawing.Color.Transparent
        Me.lblY.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblY.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblY.ForeColor = System.Drawing.Color.Green
        Me.lblY.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblY.Location = New System.Drawing.Point(-1, 171)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(62, 18)
        Me.lblY.TabIndex = 333
        Me.lblY.Tag = "12"
        Me.lblY.Text = "y"
        Me.lblY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttForm.SetToolTip(Me.lblY, "zz")
        Me.lblY.Visible = False
        '
        'lblYu
        '
        Me.lblYu.BackColor = System.Drawing.Color.Transparent
        Me.lblYu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblYu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblYu.Location = New System.Drawing.Point(169, 171)
        Me.lblYu.Name = "lblYu"
        Me.lblYu.Size = New System.Drawing.Size(69, 18)
        Me.lblYu.TabIndex = 335
        Me.lblYu.Tag = "12"
        Me.lblYu.Text = "m"
        Me.lblYu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblYu.Visible = False
        '
        'txtYMin
        '
        Me.txtYMin.BackColor = System.Drawing.Color.Transparent
        Me.txtYMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtYMin.Location = New System.Drawing.Point(59, 171)
        Me.txtYMin.Name = "txtYMin"
        Me.txtYMin.Size = New System.Drawing.Size(47, 18)
        Me.txtYMin.TabIndex = 334
        Me.txtYMin.Tag = ""
        Me.txtYMin.Text = "0"
        Me.txtYMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtYMin.Visible = False
        '
        'legI
        '
        Me.legI.BackColor = System.Drawing.Color.Transparent
        Me.legI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legI.ForeColor = System.Drawing.Color.DarkOrange
        Me.legI.Location = New System.Drawing.Point(239, 334)
        Me.legI.Name = "legI"
        Me.legI.Size = New System.Drawing.Size(321, 18)
        Me.legI.TabIndex = 332
        Me.legI.Tag = ""
        Me.legI.Text = "Induktionsverhaltnis"
        Me.legI.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.legI.Visible = False
        '
        'legTV
        '
        Me.legTV.BackColor = System.Drawing.Color.Transparent
        Me.legTV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legTV.ForeColor = System.Drawing.Color.DarkOrange
        Me.legTV.Location = New System.Drawing.Point(239, 359)
        Me.legTV.Name = "legTV"
        Me.legTV.Size = New System.Drawing.Size(321, 18)
        Me.legTV.TabIndex = 330
        Me.legTV.Tag = ""
        Me.legTV.Text = "Temperaturverhaltnis"
        Me.legTV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legTV.Visible = False
        '
        'legATH
        '
        Me.legATH.BackColor = System.Drawing.Color.Transparent
        Me.legATH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legATH.ForeColor = System.Drawing.Color.DarkOrange
        Me.legATH.Location = New System.Drawing.Point(239, 274)
        Me.legATH.Name = "legATH"
        Me.legATH.Size = New System.Drawing.Size(321, 28)
        Me.legATH.TabIndex = 328
        Me.legATH.Tag = ""
        Me.legATH.Text = "Temperaturdifferenz zwischen Zuluft- und Raumtemperatur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.legATH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legATH.Visible = False
        '
        'legXkr
        '
        Me.legXkr.BackColor = System.Drawing.Color.Transparent
        Me.legXkr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legXkr.ForeColor = System.Drawing.Color.DarkOrange
        Me.legXkr.Location = New System.Drawing.Point(239, 252)
        Me.legXkr.Name = "legXkr"
        Me.legXkr.Size = New System.Drawing.Size(321, 18)
        Me.legXkr.TabIndex = 327
        Me.legXkr.Tag = ""
        Me.legXkr.Text = " kritischer Strahlweg  "
        Me.legXkr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legXkr.Visible = False
        '
        'legX
        '
        Me.legX.BackColor = System.Drawing.Color.Transparent
        Me.legX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legX.ForeColor = System.Drawing.Color.DarkOrange
        Me.legX.Location = New System.Drawing.Point(239, 144)
        Me.legX.Name = "legX"
        Me.legX.Size = New System.Drawing.Size(321, 18)
        Me.legX.TabIndex = 325
        Me.legX.Tag = ""
        Me.legX.Text = "horizontaler Strahlweg  "
        Me.legX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legX.Visible = False
        '
        'legVmax
        '
        Me.legVmax.BackColor = System.Drawing.Color.Transparent
        Me.legVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVmax.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVmax.Location = New System.Drawing.Point(239, 199)
        Me.legVmax.Name = "legVmax"
        Me.legVmax.Size = New System.Drawing.Size(321, 18)
        Me.legVmax.TabIndex = 324
        Me.legVmax.Tag = ""
        Me.legVmax.Text = " maximale Strahlendgeschwindigkeit  "
        Me.legVmax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVmax.Visible = False
        '
        'legVzu
        '
        Me.legVzu.BackColor = System.Drawing.Color.Transparent
        Me.legVzu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVzu.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVzu.Location = New System.Drawing.Point(239, 63)
        Me.legVzu.Name = "legVzu"
        Me.legVzu.Size = New System.Drawing.Size(321, 18)
        Me.legVzu.TabIndex = 322
        Me.legVzu.Tag = ""
        Me.legVzu.Text = "Zuluftvolumen"
        Me.legVzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVzu.Visible = False
        '
        'legApt
        '
        Me.legApt.BackColor = System.Drawing.Color.Transparent
        Me.legApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legApt.ForeColor = System.Drawing.Color.DarkOrange
        Me.legApt.Location = New System.Drawing.Point(239, 88)
        Me.legApt.Name = "legApt"
        Me.legApt.Size = New System.Drawing.Size(321, 18)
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
        Me.legLwa.Location = New System.Drawing.Point(239, 116)
        Me.legLwa.Name = "legLwa"
        Me.legLwa.Size = New System.Drawing.Size(321, 18)
        Me.legLwa.TabIndex = 321
        Me.legLwa.Tag = ""
        Me.legLwa.Text = " A-bewerteter Schalleistungspegel  "
        Me.legLwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legLwa.Visible = False
        '
        'txtIMax
        '
        Me.txtIMax.BackColor = System.Drawing.Color.Transparent
        Me.txtIMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtIMax.Location = New System.Drawing.Point(118, 334)
        Me.txtIMax.Name = "txtIMax"
        Me.txtIMax.Size = New System.Drawing.Size(47, 18)
        Me.txtIMax.TabIndex = 320
        Me.txtIMax.Tag = ""
        Me.txtIMax.Text = "0"
        Me.txtIMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtIMax.Visible = False
        '
        'txtTvMax
        '
        Me.txtTvMax.BackColor = System.Drawing.Color.Transparent
        Me.txtTvMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTvMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtTvMax.Location = New System.Drawing.Point(118, 359)
        Me.txtTvMax.Name = "txtTvMax"
        Me.txtTvMax.Size = New System.Drawing.Size(47, 18)
        Me.txtTvMax.TabIndex = 318
        Me.txtTvMax.Tag = ""
        Me.txtTvMax.Text = "0"
        Me.txtTvMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtTvMax.Visible = False
        '
        'txtAtkMax
        '
        Me.txtAtkMax.BackColor = System.Drawing.Color.Transparent
        Me.txtAtkMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAtkMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtAtkMax.Location = New System.Drawing.Point(118, 225)
        Me.txtAtkMax.Name = "txtAtkMax"
        Me.txtAtkMax.Size = New System.Drawing.Size(47, 18)
        Me.txtAtkMax.TabIndex = 317
        Me.txtAtkMax.Tag = ""
        Me.txtAtkMax.Text = "0"
        Me.txtAtkMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtAtkMax.Visible = False
        '
        'txtXkrMax
        '
        Me.txtXkrMax.BackColor = System.Drawing.Color.Transparent
        Me.txtXkrMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXkrMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtXkrMax.Location = New System.Drawing.Point(118, 252)
        Me.txtXkrMax.Name = "txtXkrMax"
        Me.txtXkrMax.Size = New System.Drawing.Size(47, 18)
        Me.txtXkrMax.TabIndex = 315
        Me.txtXkrMax.Tag = ""
        Me.txtXkrMax.Text = "0"
        Me.txtXkrMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtXkrMax.Visible = False
        '
        'txtXMax
        '
        Me.txtXMax.BackColor = System.Drawing.Color.Transparent
        Me.txtXMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtXMax.Location = New System.Drawing.Point(118, 144)
        Me.txtXMax.Name = "txtXMax"
        Me.txtXMax.Size = New System.Drawing.Size(47, 18)
        Me.txtXMax.TabIndex = 313
        Me.txtXMax.Tag = ""
        Me.txtXMax.Text = "0"
        Me.txtXMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtXMax.Visible = False
        '
        'txtVmaxMax
        '
        Me.txtVmaxMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVmaxMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmaxMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtVmaxMax.Location = New System.Drawing.Point(118, 199)
        Me.txtVmaxMax.Name = "txtVmaxMax"
        Me.txtVmaxMax.Size = New System.Drawing.Size(47, 18)
        Me.txtVmaxMax.TabIndex = 312
        Me.txtVmaxMax.Tag = ""
        Me.txtVmaxMax.Text = "0"
        Me.txtVmaxMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVmaxMax.Visible = False
        '
        'txtVzuMax
        '
        Me.txtVzuMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVzuMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzuMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtVzuMax.Location = New System.Drawing.Point(118, 63)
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
        Me.txtAptMax.Location = New System.Drawing.Point(118, 88)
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
        Me.txtLwaMax.Location = New System.Drawing.Point(118, 116)
        Me.txtLwaMax.Name = "txtLwaMax"
        Me.txtLwaMax.Size = New System.Drawing.Size(47, 18)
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
        Me.lblTV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTV.ForeColor = System.Drawing.Color.Green
        Me.lblTV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTV.Location = New System.Drawing.Point(-1, 359)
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
        Me.lblI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.ForeColor = System.Drawing.Color.Green
        Me.lblI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblI.Location = New System.Drawing.Point(-1, 334)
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
        Me.lblAtok.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtok.ForeColor = System.Drawing.Color.Green
        Me.lblAtok.Image = My.Resources.Resources.ΔTk
        Me.lblAtok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAtok.Location = New System.Drawing.Point(-1, 225)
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
        Me.lblXKR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXKR.ForeColor = System.Drawing.Color.Green
        Me.lblXKR.Image = My.Resources.Resources.Xkr
        Me.lblXKR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblXKR.Location = New System.Drawing.Point(-1, 252)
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
        Me.lblXKRu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXKRu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblXKRu.Location = New System.Drawing.Point(169, 252)
        Me.lblXKRu.Name = "lblXKRu"
        Me.lblXKRu.Size = New System.Drawing.Size(69, 18)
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
        Me.lblVmax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVmax.ForeColor = System.Drawing.Color.Green
        Me.lblVmax.Image = My.Resources.Resources.Vmax
        Me.lblVmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVmax.Location = New System.Drawing.Point(-1, 199)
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
        Me.lblATKu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblATKu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblATKu.Location = New System.Drawing.Point(169, 225)
        Me.lblATKu.Name = "lblATKu"
        Me.lblATKu.Size = New System.Drawing.Size(69, 18)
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
        Me.lblX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.Green
        Me.lblX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblX.Location = New System.Drawing.Point(-1, 144)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(62, 18)
        Me.lblX.TabIndex = 190
        Me.lblX.Tag = "12"
        Me.lblX.Text = "x"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttForm.SetToolTip(Me.lblX, "zz")
        Me.lblX.Visible = False
        '
        'lblXu
        '
        Me.lblXu.BackColor = System.Drawing.Color.Transparent
        Me.lblXu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblXu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblXu.Location = New System.Drawing.Point(169, 144)
        Me.lblXu.Name = "lblXu"
        Me.lblXu.Size = New System.Drawing.Size(69, 18)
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
        Me.lblVMAXu.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMAXu.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVMAXu.Location = New System.Drawing.Point(169, 199)
        Me.lblVMAXu.Name = "lblVMAXu"
        Me.lblVMAXu.Size = New System.Drawing.Size(69, 18)
        Me.lblVMAXu.TabIndex = 302
        Me.lblVMAXu.Tag = "12"
        Me.lblVMAXu.Text = "m/s"
        Me.lblVMAXu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVMAXu.Visible = False
        '
        'txtIMin
        '
        Me.txtIMin.BackColor = System.Drawing.Color.Transparent
        Me.txtIMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtIMin.Location = New System.Drawing.Point(59, 334)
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
        Me.txtTvMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTvMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtTvMin.Location = New System.Drawing.Point(59, 359)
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
        Me.txtAtkMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAtkMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtAtkMin.Location = New System.Drawing.Point(59, 225)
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
        Me.txtXkrMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXkrMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtXkrMin.Location = New System.Drawing.Point(59, 252)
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
        Me.txtXMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtXMin.Location = New System.Drawing.Point(59, 144)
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
        Me.txtVmaxMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVmaxMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtVmaxMin.Location = New System.Drawing.Point(59, 199)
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
        Me.lblVzuU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzuU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVzuU.Location = New System.Drawing.Point(169, 63)
        Me.lblVzuU.Name = "lblVzuU"
        Me.lblVzuU.Size = New System.Drawing.Size(59, 18)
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
        Me.lblLwaU.Location = New System.Drawing.Point(169, 116)
        Me.lblLwaU.Name = "lblLwaU"
        Me.lblLwaU.Size = New System.Drawing.Size(69, 18)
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
        Me.lblAptU.Location = New System.Drawing.Point(169, 88)
        Me.lblAptU.Name = "lblAptU"
        Me.lblAptU.Size = New System.Drawing.Size(69, 18)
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
        Me.txtVzuMin.Location = New System.Drawing.Point(59, 63)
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
        Me.txtAptMin.Location = New System.Drawing.Point(59, 88)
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
        Me.txtLwaMin.Location = New System.Drawing.Point(59, 116)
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
        Me.lblVzu.Image = My.Resources.Resources.VZU
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(-1, 63)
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
        Me.lblLwa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblLwa.Image = My.Resources.Resources.Lwa
        Me.lblLwa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLwa.Location = New System.Drawing.Point(-1, 116)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(62, 18)
        Me.lblLwa.TabIndex = 282
        Me.lblLwa.Tag = "12"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwa.Visible = False
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lblApt.Image = My.Resources.Resources.ΔPt
        Me.lblApt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblApt.Location = New System.Drawing.Point(-1, 88)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(62, 18)
        Me.lblApt.TabIndex = 283
        Me.lblApt.Tag = "12"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'txtVstirnMax
        '
        Me.txtVstirnMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVstirnMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVstirnMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtVstirnMax.Location = New System.Drawing.Point(118, 8)
        Me.txtVstirnMax.Name = "txtVstirnMax"
        Me.txtVstirnMax.Size = New System.Drawing.Size(47, 18)
        Me.txtVstirnMax.TabIndex = 370
        Me.txtVstirnMax.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVstirnMax.Text = "0"
        Me.txtVstirnMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVstirnMax.Visible = False
        '
        'txtVstirnMin
        '
        Me.txtVstirnMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVstirnMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVstirnMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtVstirnMin.Location = New System.Drawing.Point(59, 8)
        Me.txtVstirnMin.Name = "txtVstirnMin"
        Me.txtVstirnMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVstirnMin.TabIndex = 369
        Me.txtVstirnMin.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVstirnMin.Text = "0"
        Me.txtVstirnMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVstirnMin.Visible = False
        '
        'legVstirn
        '
        Me.legVstirn.BackColor = System.Drawing.Color.Transparent
        Me.legVstirn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVstirn.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVstirn.Location = New System.Drawing.Point(239, 8)
        Me.legVstirn.Name = "legVstirn"
        Me.legVstirn.Size = New System.Drawing.Size(321, 18)
        Me.legVstirn.TabIndex = 368
        Me.legVstirn.Tag = My.Resources.DISA300.Combinaciones
        Me.legVstirn.Text = "Velocidad frontal"
        Me.legVstirn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVstirn.Visible = False
        '
        'lblVstirn
        '
        Me.lblVstirn.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirn.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirn.ForeColor = System.Drawing.Color.Green
        Me.lblVstirn.Image = My.Resources.Resources.Vstirn
        Me.lblVstirn.Location = New System.Drawing.Point(-1, 8)
        Me.lblVstirn.Name = "lblVstirn"
        Me.lblVstirn.Size = New System.Drawing.Size(62, 18)
        Me.lblVstirn.TabIndex = 366
        Me.lblVstirn.Tag = "14"
        Me.lblVstirn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVstirn.Visible = False
        '
        'lblVstirnU
        '
        Me.lblVstirnU.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirnU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirnU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirnU.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVstirnU.Location = New System.Drawing.Point(169, 9)
        Me.lblVstirnU.Name = "lblVstirnU"
        Me.lblVstirnU.Size = New System.Drawing.Size(52, 17)
        Me.lblVstirnU.TabIndex = 367
        Me.lblVstirnU.Tag = "12"
        Me.lblVstirnU.Text = "m/s"
        Me.lblVstirnU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVstirnU.Visible = False
        '
        'legVk
        '
        Me.legVk.BackColor = System.Drawing.Color.Transparent
        Me.legVk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legVk.ForeColor = System.Drawing.Color.DarkOrange
        Me.legVk.Location = New System.Drawing.Point(239, 36)
        Me.legVk.Name = "legVk"
        Me.legVk.Size = New System.Drawing.Size(321, 18)
        Me.legVk.TabIndex = 365
        Me.legVk.Tag = My.Resources.DISA300.Combinaciones
        Me.legVk.Text = "Kanalgeschwindigkeit"
        Me.legVk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legVk.Visible = False
        '
        'txtVkMax
        '
        Me.txtVkMax.BackColor = System.Drawing.Color.Transparent
        Me.txtVkMax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVkMax.ForeColor = System.Drawing.Color.DimGray
        Me.txtVkMax.Location = New System.Drawing.Point(118, 36)
        Me.txtVkMax.Name = "txtVkMax"
        Me.txtVkMax.Size = New System.Drawing.Size(47, 18)
        Me.txtVkMax.TabIndex = 364
        Me.txtVkMax.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVkMax.Text = "0"
        Me.txtVkMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVkMax.Visible = False
        '
        'lblVk
        '
        Me.lblVk.BackColor = System.Drawing.Color.Transparent
        Me.lblVk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVk.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVk.ForeColor = System.Drawing.Color.Green
        Me.lblVk.Image = CType(resources.GetObject("lblVk.Image"), System.Drawing.Image)
        Me.lblVk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVk.Location = New System.Drawing.Point(-1, 36)
        Me.lblVk.Name = "lblVk"
        Me.lblVk.Size = New System.Drawing.Size(62, 18)
        Me.lblVk.TabIndex = 361
        Me.lblVk.Tag = "14"
        Me.lblVk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVk.Visible = False
        '
        'lblVkU
        '
        Me.lblVkU.BackColor = System.Drawing.Color.Transparent
        Me.lblVkU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVkU.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVkU.ForeColor = System.Drawing.Color.Firebrick
        Me.lblVkU.Location = New System.Drawing.Point(169, 36)
        Me.lblVkU.Name = "lblVkU"
        Me.lblVkU.Size = New System.Drawing.Size(40, 18)
        Me.lblVkU.TabIndex = 363
        Me.lblVkU.Tag = "12"
        Me.lblVkU.Text = "m/s"
        Me.lblVkU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVkU.Visible = False
        '
        'txtVkMin
        '
        Me.txtVkMin.BackColor = System.Drawing.Color.Transparent
        Me.txtVkMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVkMin.ForeColor = System.Drawing.Color.DimGray
        Me.txtVkMin.Location = New System.Drawing.Point(59, 36)
        Me.txtVkMin.Name = "txtVkMin"
        Me.txtVkMin.Size = New System.Drawing.Size(47, 18)
        Me.txtVkMin.TabIndex = 362
        Me.txtVkMin.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVkMin.Text = "0"
        Me.txtVkMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtVkMin.Visible = False
        '
        'legAT
        '
        Me.legAT.BackColor = System.Drawing.Color.Transparent
        Me.legAT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.legAT.ForeColor = System.Drawing.Color.DarkOrange
        Me.legAT.Location = New System.Drawing.Point(239, 218)
        Me.legAT.Name = "legAT"
        Me.legAT.Size = New System.Drawing.Size(321, 28)
        Me.legAT.TabIndex = 371
        Me.legAT.Tag = ""
        Me.legAT.Text = "Temperaturdifferenz zwischen Zuluft- und Raumtemperatur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.legAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.legAT.Visible = False
        '
        'frmLimitesRejilla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(580, 480)
        Me.MaximumSize = New System.Drawing.Size(596, 538)
        Me.Name = "frmLimitesRejilla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnValores.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnValores As belvovia.controles.miPanelRayas
    Friend WithEvents legI As System.Windows.Forms.Label
    Friend WithEvents legTV As System.Windows.Forms.Label
    Friend WithEvents legATH As System.Windows.Forms.Label
    Friend WithEvents legXkr As System.Windows.Forms.Label
    Friend WithEvents legX As System.Windows.Forms.Label
    Friend WithEvents legVmax As System.Windows.Forms.Label
    Friend WithEvents legVzu As System.Windows.Forms.Label
    Friend WithEvents legApt As System.Windows.Forms.Label
    Friend WithEvents legLwa As System.Windows.Forms.Label
    Friend WithEvents txtIMax As System.Windows.Forms.Label
    Friend WithEvents txtTvMax As System.Windows.Forms.Label
    Friend WithEvents txtAtkMax As System.Windows.Forms.Label
    Friend WithEvents txtXkrMax As System.Windows.Forms.Label
    Friend WithEvents txtXMax As System.Windows.Forms.Label
    Friend WithEvents txtVmaxMax As System.Windows.Forms.Label
    Friend WithEvents txtVzuMax As System.Windows.Forms.Label
    Friend WithEvents txtAptMax As System.Windows.Forms.Label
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
    Friend WithEvents legY As System.Windows.Forms.Label
    Friend WithEvents txtYMax As System.Windows.Forms.Label
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents lblYu As System.Windows.Forms.Label
    Friend WithEvents txtYMin As System.Windows.Forms.Label
    Friend WithEvents legYh As System.Windows.Forms.Label
    Friend WithEvents txtYhMax As System.Windows.Forms.Label
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYHu As System.Windows.Forms.Label
    Friend WithEvents txtYhMin As System.Windows.Forms.Label
    Friend WithEvents txtAthMax As System.Windows.Forms.Label
    Friend WithEvents lblAtoH As System.Windows.Forms.Label
    Friend WithEvents lblATHu As System.Windows.Forms.Label
    Friend WithEvents txtAthMin As System.Windows.Forms.Label
    Friend WithEvents txtVstirnMax As System.Windows.Forms.Label
    Friend WithEvents txtVstirnMin As System.Windows.Forms.Label
    Friend WithEvents legVstirn As System.Windows.Forms.Label
    Friend WithEvents lblVstirn As System.Windows.Forms.Label
    Friend WithEvents lblVstirnU As System.Windows.Forms.Label
    Friend WithEvents legVk As System.Windows.Forms.Label
    Friend WithEvents txtVkMax As System.Windows.Forms.Label
    Friend WithEvents lblVk As System.Windows.Forms.Label
    Friend WithEvents lblVkU As System.Windows.Forms.Label
    Friend WithEvents txtVkMin As System.Windows.Forms.Label
    Friend WithEvents legAT As System.Windows.Forms.Label
End Class
