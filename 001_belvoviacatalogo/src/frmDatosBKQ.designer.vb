<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatosBKQ
    Inherits belvovia.controles.frmBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnDatos As System.Windows.Forms.ImageList
    Friend WithEvents tbDatos As System.Windows.Forms.ToolBar
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents Salir As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblLwa As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblVs As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents txtVS As System.Windows.Forms.TextBox
    Friend WithEvents txtVzu As System.Windows.Forms.TextBox
    Friend WithEvents txtLwa As System.Windows.Forms.TextBox
    Friend WithEvents taVS As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents taVzu As System.Windows.Forms.TextBox
    Friend WithEvents taLwa As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt2000res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt125res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt500res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt1000res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt63res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt8000res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt4000res1 As System.Windows.Forms.TextBox
    Friend WithEvents txt250res1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl250RC As System.Windows.Forms.Label
    Friend WithEvents lbl2000RC As System.Windows.Forms.Label
    Friend WithEvents lbl1000RC As System.Windows.Forms.Label
    Friend WithEvents lbl63RC As System.Windows.Forms.Label
    Friend WithEvents lbl4000RC As System.Windows.Forms.Label
    Friend WithEvents lbl125RC As System.Windows.Forms.Label
    Friend WithEvents lbl500RC As System.Windows.Forms.Label
    Friend WithEvents lb8000RC As System.Windows.Forms.Label
    Friend WithEvents pnArti As System.Windows.Forms.Panel
    Friend WithEvents lbLGrid As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgAlmacen As DataGridPintado
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    Friend WithEvents pnImprimir As System.Windows.Forms.Panel
    Friend WithEvents btnVZU As System.Windows.Forms.Button
    Friend WithEvents btnVS As System.Windows.Forms.Button
    Friend WithEvents btnAPT As System.Windows.Forms.Button
    Friend WithEvents btnLWA As System.Windows.Forms.Button
    Friend WithEvents picBelvovia As System.Windows.Forms.PictureBox
    Friend WithEvents txtTolera As System.Windows.Forms.TextBox
    Friend WithEvents lblpc As System.Windows.Forms.Label
    Friend WithEvents lblTolera As System.Windows.Forms.Label
    Friend WithEvents lblCumple As System.Windows.Forms.TextBox
    Friend WithEvents lblDentroLim As System.Windows.Forms.TextBox
    Friend WithEvents lblFueraLim As System.Windows.Forms.TextBox
    Friend WithEvents txVs As System.Windows.Forms.TextBox
    Friend WithEvents txLwa As System.Windows.Forms.TextBox
    Friend WithEvents txVzu As System.Windows.Forms.TextBox
    Friend WithEvents txAP As System.Windows.Forms.TextBox
    Friend WithEvents toVs As System.Windows.Forms.TextBox
    Friend WithEvents toLWA As System.Windows.Forms.TextBox
    Friend WithEvents toVZU As System.Windows.Forms.TextBox
    Friend WithEvents toAp As System.Windows.Forms.TextBox
    Friend WithEvents txtAp As System.Windows.Forms.TextBox
    Friend WithEvents taAp As System.Windows.Forms.TextBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatosBKQ))
        Me.btnDatos = New System.Windows.Forms.ImageList(Me.components)
        Me.tbDatos = New System.Windows.Forms.ToolBar()
        Me.Imprimir = New System.Windows.Forms.ToolBarButton()
        Me.Salir = New System.Windows.Forms.ToolBarButton()
        Me.btnVZU = New System.Windows.Forms.Button()
        Me.btnVS = New System.Windows.Forms.Button()
        Me.btnAPT = New System.Windows.Forms.Button()
        Me.btnLWA = New System.Windows.Forms.Button()
        Me.lblLwa = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.lblVs = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.txtVS = New System.Windows.Forms.TextBox()
        Me.txtVzu = New System.Windows.Forms.TextBox()
        Me.txtAp = New System.Windows.Forms.TextBox()
        Me.txtLwa = New System.Windows.Forms.TextBox()
        Me.taVS = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.taVzu = New System.Windows.Forms.TextBox()
        Me.taAp = New System.Windows.Forms.TextBox()
        Me.taLwa = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblProducto = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt2000res1 = New System.Windows.Forms.TextBox()
        Me.txt125res1 = New System.Windows.Forms.TextBox()
        Me.txt500res1 = New System.Windows.Forms.TextBox()
        Me.txt1000res1 = New System.Windows.Forms.TextBox()
        Me.txt63res1 = New System.Windows.Forms.TextBox()
        Me.txt8000res1 = New System.Windows.Forms.TextBox()
        Me.txt4000res1 = New System.Windows.Forms.TextBox()
        Me.txt250res1 = New System.Windows.Forms.TextBox()
        Me.lbl250RC = New System.Windows.Forms.Label()
        Me.lbl2000RC = New System.Windows.Forms.Label()
        Me.lbl1000RC = New System.Windows.Forms.Label()
        Me.lbl63RC = New System.Windows.Forms.Label()
        Me.lbl4000RC = New System.Windows.Forms.Label()
        Me.lbl125RC = New System.Windows.Forms.Label()
        Me.lbl500RC = New System.Windows.Forms.Label()
        Me.lb8000RC = New System.Windows.Forms.Label()
        Me.pnArti = New System.Windows.Forms.Panel()
        Me.txVs = New System.Windows.Forms.TextBox()
        Me.txLwa = New System.Windows.Forms.TextBox()
        Me.txVzu = New System.Windows.Forms.TextBox()
        Me.txAP = New System.Windows.Forms.TextBox()
        Me.toVs = New System.Windows.Forms.TextBox()
        Me.toLWA = New System.Windows.Forms.TextBox()
        Me.toVZU = New System.Windows.Forms.TextBox()
        Me.toAp = New System.Windows.Forms.TextBox()
        Me.lblTolera = New System.Windows.Forms.Label()
        Me.lblpc = New System.Windows.Forms.Label()
        Me.txtTolera = New System.Windows.Forms.TextBox()
        Me.pnImprimir = New System.Windows.Forms.Panel()
        Me.picBelvovia = New System.Windows.Forms.PictureBox()
        Me.lbLGrid = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgAlmacen = New DataGridPintado()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.lblCumple = New System.Windows.Forms.TextBox()
        Me.lblDentroLim = New System.Windows.Forms.TextBox()
        Me.lblFueraLim = New System.Windows.Forms.TextBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.pnTotal.SuspendLayout()
        Me.pnArti.SuspendLayout()
        Me.pnImprimir.SuspendLayout()
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgAlmacen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.btnLWA)
        Me.pnTotal.Controls.Add(Me.btnAPT)
        Me.pnTotal.Controls.Add(Me.btnVS)
        Me.pnTotal.Controls.Add(Me.btnVZU)
        Me.pnTotal.Controls.Add(Me.pnArti)
        Me.pnTotal.Controls.Add(Me.tbDatos)
        Me.pnTotal.Controls.Add(Me.pnImprimir)
        Me.pnTotal.Controls.Add(Me.lblCumple)
        Me.pnTotal.Controls.Add(Me.lblDentroLim)
        Me.pnTotal.Controls.Add(Me.lblFueraLim)
        Me.pnTotal.Size = New System.Drawing.Size(763, 478)
        Me.pnTotal.Controls.SetChildIndex(Me.lblFueraLim, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblDentroLim, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblCumple, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.pnImprimir, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.tbDatos, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.pnArti, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.btnVZU, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.btnVS, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.btnAPT, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.btnLWA, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'btnDatos
        '
        Me.btnDatos.ImageStream = CType(resources.GetObject("btnDatos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.btnDatos.TransparentColor = System.Drawing.Color.Transparent
        Me.btnDatos.Images.SetKeyName(0, "")
        Me.btnDatos.Images.SetKeyName(1, "")
        '
        'tbDatos
        '
        Me.tbDatos.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbDatos.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.Imprimir, Me.Salir})
        Me.tbDatos.ButtonSize = New System.Drawing.Size(24, 24)
        Me.tbDatos.Dock = System.Windows.Forms.DockStyle.None
        Me.tbDatos.DropDownArrows = True
        Me.tbDatos.ImageList = Me.btnDatos
        Me.tbDatos.Location = New System.Drawing.Point(727, 400)
        Me.tbDatos.Name = "tbDatos"
        Me.tbDatos.ShowToolTips = True
        Me.tbDatos.Size = New System.Drawing.Size(32, 66)
        Me.tbDatos.TabIndex = 180
        '
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 0
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.Tag = "Imprimir"
        '
        'Salir
        '
        Me.Salir.ImageIndex = 1
        Me.Salir.Name = "Salir"
        Me.Salir.Tag = "Salir"
        '
        'btnVZU
        '
        Me.btnVZU.BackColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnVZU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVZU.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVZU.ForeColor = System.Drawing.Color.White
        Me.btnVZU.Location = New System.Drawing.Point(465, 24)
        Me.btnVZU.Name = "btnVZU"
        Me.btnVZU.Size = New System.Drawing.Size(75, 24)
        Me.btnVZU.TabIndex = 181
        Me.btnVZU.Text = "VZU"
        Me.btnVZU.UseVisualStyleBackColor = False
        '
        'btnVS
        '
        Me.btnVS.BackColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnVS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVS.ForeColor = System.Drawing.Color.White
        Me.btnVS.Location = New System.Drawing.Point(537, 24)
        Me.btnVS.Name = "btnVS"
        Me.btnVS.Size = New System.Drawing.Size(75, 24)
        Me.btnVS.TabIndex = 182
        Me.btnVS.Text = "Vs"
        Me.btnVS.UseVisualStyleBackColor = False
        '
        'btnAPT
        '
        Me.btnAPT.BackColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnAPT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAPT.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAPT.ForeColor = System.Drawing.Color.White
        Me.btnAPT.Location = New System.Drawing.Point(609, 24)
        Me.btnAPT.Name = "btnAPT"
        Me.btnAPT.Size = New System.Drawing.Size(75, 24)
        Me.btnAPT.TabIndex = 183
        Me.btnAPT.Text = "∆pts"
        Me.btnAPT.UseVisualStyleBackColor = False
        '
        'btnLWA
        '
        Me.btnLWA.BackColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.btnLWA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLWA.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLWA.ForeColor = System.Drawing.Color.White
        Me.btnLWA.Location = New System.Drawing.Point(684, 24)
        Me.btnLWA.Name = "btnLWA"
        Me.btnLWA.Size = New System.Drawing.Size(75, 24)
        Me.btnLWA.TabIndex = 184
        Me.btnLWA.Text = "LWA"
        Me.btnLWA.UseVisualStyleBackColor = False
        '
        'lblLwa
        '
        Me.lblLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblLwa.Image = CType(resources.GetObject("lblLwa.Image"), System.Drawing.Image)
        Me.lblLwa.Location = New System.Drawing.Point(333, 57)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(32, 18)
        Me.lblLwa.TabIndex = 311
        Me.lblLwa.Tag = "12"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblApt.Image = My.Resources.ΔPts
        Me.lblApt.Location = New System.Drawing.Point(333, 40)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(32, 18)
        Me.lblApt.TabIndex = 312
        Me.lblApt.Tag = "12"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVs
        '
        Me.lblVs.BackColor = System.Drawing.Color.Transparent
        Me.lblVs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVs.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVs.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblVs.Image = CType(resources.GetObject("lblVs.Image"), System.Drawing.Image)
        Me.lblVs.Location = New System.Drawing.Point(333, 23)
        Me.lblVs.Name = "lblVs"
        Me.lblVs.Size = New System.Drawing.Size(32, 18)
        Me.lblVs.TabIndex = 309
        Me.lblVs.Tag = "12"
        Me.lblVs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.Transparent
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblVzu.Image = CType(resources.GetObject("lblVzu.Image"), System.Drawing.Image)
        Me.lblVzu.Location = New System.Drawing.Point(333, 6)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(32, 18)
        Me.lblVzu.TabIndex = 310
        Me.lblVzu.Tag = "12"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVS
        '
        Me.txtVS.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVS.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.txtVS.Location = New System.Drawing.Point(373, 23)
        Me.txtVS.MaxLength = 5
        Me.txtVS.Name = "txtVS"
        Me.txtVS.ReadOnly = True
        Me.txtVS.Size = New System.Drawing.Size(40, 18)
        Me.txtVS.TabIndex = 297
        Me.txtVS.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.txtVzu.Location = New System.Drawing.Point(373, 6)
        Me.txtVzu.MaxLength = 6
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.ReadOnly = True
        Me.txtVzu.Size = New System.Drawing.Size(40, 18)
        Me.txtVzu.TabIndex = 298
        Me.txtVzu.Tag = My.Resources.DISA300.Combinaciones
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAp
        '
        Me.txtAp.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtAp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAp.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAp.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.txtAp.Location = New System.Drawing.Point(373, 40)
        Me.txtAp.MaxLength = 4
        Me.txtAp.Name = "txtAp"
        Me.txtAp.ReadOnly = True
        Me.txtAp.Size = New System.Drawing.Size(40, 18)
        Me.txtAp.TabIndex = 300
        Me.txtAp.Tag = My.Resources.DISA300.Combinaciones
        Me.txtAp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLwa
        '
        Me.txtLwa.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtLwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwa.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.txtLwa.Location = New System.Drawing.Point(373, 57)
        Me.txtLwa.MaxLength = 5
        Me.txtLwa.Name = "txtLwa"
        Me.txtLwa.ReadOnly = True
        Me.txtLwa.Size = New System.Drawing.Size(40, 18)
        Me.txtLwa.TabIndex = 295
        Me.txtLwa.Tag = My.Resources.DISA300.Combinaciones
        Me.txtLwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taVS
        '
        Me.taVS.BackColor = System.Drawing.Color.Khaki
        Me.taVS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taVS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taVS.ForeColor = System.Drawing.Color.OrangeRed
        Me.taVS.Location = New System.Drawing.Point(412, 23)
        Me.taVS.MaxLength = 5
        Me.taVS.Name = "taVS"
        Me.taVS.ReadOnly = True
        Me.taVS.Size = New System.Drawing.Size(40, 18)
        Me.taVS.TabIndex = 304
        Me.taVS.Tag = My.Resources.DISA300.Combinaciones
        Me.taVS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(560, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 18)
        Me.Label3.TabIndex = 302
        Me.Label3.Tag = "12"
        Me.Label3.Text = "m/s"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'taVzu
        '
        Me.taVzu.BackColor = System.Drawing.Color.Khaki
        Me.taVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taVzu.ForeColor = System.Drawing.Color.OrangeRed
        Me.taVzu.Location = New System.Drawing.Point(412, 6)
        Me.taVzu.MaxLength = 6
        Me.taVzu.Name = "taVzu"
        Me.taVzu.ReadOnly = True
        Me.taVzu.Size = New System.Drawing.Size(40, 18)
        Me.taVzu.TabIndex = 305
        Me.taVzu.Tag = My.Resources.DISA300.Combinaciones
        Me.taVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taAp
        '
        Me.taAp.BackColor = System.Drawing.Color.Khaki
        Me.taAp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taAp.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taAp.ForeColor = System.Drawing.Color.OrangeRed
        Me.taAp.Location = New System.Drawing.Point(412, 40)
        Me.taAp.MaxLength = 2
        Me.taAp.Name = "taAp"
        Me.taAp.ReadOnly = True
        Me.taAp.Size = New System.Drawing.Size(40, 18)
        Me.taAp.TabIndex = 306
        Me.taAp.Tag = My.Resources.DISA300.Combinaciones
        Me.taAp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taLwa
        '
        Me.taLwa.BackColor = System.Drawing.Color.Khaki
        Me.taLwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taLwa.ForeColor = System.Drawing.Color.OrangeRed
        Me.taLwa.Location = New System.Drawing.Point(412, 57)
        Me.taLwa.MaxLength = 5
        Me.taLwa.Name = "taLwa"
        Me.taLwa.ReadOnly = True
        Me.taLwa.Size = New System.Drawing.Size(40, 18)
        Me.taLwa.TabIndex = 303
        Me.taLwa.Tag = My.Resources.DISA300.Combinaciones
        Me.taLwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(560, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 16)
        Me.Label13.TabIndex = 299
        Me.Label13.Tag = "12"
        Me.Label13.Text = "m³/h"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(560, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 18)
        Me.Label8.TabIndex = 296
        Me.Label8.Tag = "12"
        Me.Label8.Text = "dB(A)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(560, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 18)
        Me.Label11.TabIndex = 301
        Me.Label11.Tag = "12"
        Me.Label11.Text = "Pa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProducto
        '
        Me.lblProducto.BackColor = System.Drawing.Color.Transparent
        Me.lblProducto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblProducto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducto.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.lblProducto.Location = New System.Drawing.Point(16, 4)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(296, 30)
        Me.lblProducto.TabIndex = 317
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label12.Location = New System.Drawing.Point(8, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 18)
        Me.Label12.TabIndex = 335
        Me.Label12.Tag = "12"
        Me.Label12.Text = "dB"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label14.Location = New System.Drawing.Point(8, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 18)
        Me.Label14.TabIndex = 334
        Me.Label14.Tag = "12"
        Me.Label14.Text = "Hz."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt2000res1
        '
        Me.txt2000res1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txt2000res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt2000res1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2000res1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txt2000res1.Location = New System.Drawing.Point(215, 56)
        Me.txt2000res1.MaxLength = 4
        Me.txt2000res1.Name = "txt2000res1"
        Me.txt2000res1.ReadOnly = True
        Me.txt2000res1.Size = New System.Drawing.Size(36, 18)
        Me.txt2000res1.TabIndex = 323
        Me.txt2000res1.Tag = My.Resources.DISA300.Combinaciones
        Me.txt2000res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt125res1
        '
        Me.txt125res1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txt125res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt125res1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt125res1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txt125res1.Location = New System.Drawing.Point(75, 56)
        Me.txt125res1.MaxLength = 4
        Me.txt125res1.Name = "txt125res1"
        Me.txt125res1.ReadOnly = True
        Me.txt125res1.Size = New System.Drawing.Size(36, 18)
        Me.txt125res1.TabIndex = 318
        Me.txt125res1.Tag = My.Resources.DISA300.Combinaciones
        Me.txt125res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt500res1
        '
        Me.txt500res1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txt500res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt500res1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt500res1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txt500res1.Location = New System.Drawing.Point(145, 56)
        Me.txt500res1.MaxLength = 4
        Me.txt500res1.Name = "txt500res1"
        Me.txt500res1.ReadOnly = True
        Me.txt500res1.Size = New System.Drawing.Size(36, 18)
        Me.txt500res1.TabIndex = 321
        Me.txt500res1.Tag = My.Resources.DISA300.Combinaciones
        Me.txt500res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt1000res1
        '
        Me.txt1000res1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txt1000res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt1000res1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1000res1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txt1000res1.Location = New System.Drawing.Point(180, 56)
        Me.txt1000res1.MaxLength = 4
        Me.txt1000res1.Name = "txt1000res1"
        Me.txt1000res1.ReadOnly = True
        Me.txt1000res1.Size = New System.Drawing.Size(36, 18)
        Me.txt1000res1.TabIndex = 322
        Me.txt1000res1.Tag = My.Resources.DISA300.Combinaciones
        Me.txt1000res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt63res1
        '
        Me.txt63res1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txt63res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt63res1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt63res1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txt63res1.Location = New System.Drawing.Point(40, 56)
        Me.txt63res1.MaxLength = 4
        Me.txt63res1.Name = "txt63res1"
        Me.txt63res1.ReadOnly = True
        Me.txt63res1.Size = New System.Drawing.Size(36, 18)
        Me.txt63res1.TabIndex = 320
        Me.txt63res1.Tag = My.Resources.DISA300.Combinaciones
        Me.txt63res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt8000res1
        '
        Me.txt8000res1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txt8000res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt8000res1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt8000res1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txt8000res1.Location = New System.Drawing.Point(282, 56)
        Me.txt8000res1.MaxLength = 4
        Me.txt8000res1.Name = "txt8000res1"
        Me.txt8000res1.ReadOnly = True
        Me.txt8000res1.Size = New System.Drawing.Size(36, 18)
        Me.txt8000res1.TabIndex = 331
        Me.txt8000res1.Tag = My.Resources.DISA300.Combinaciones
        Me.txt8000res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt4000res1
        '
        Me.txt4000res1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txt4000res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt4000res1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt4000res1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txt4000res1.Location = New System.Drawing.Point(250, 56)
        Me.txt4000res1.MaxLength = 4
        Me.txt4000res1.Name = "txt4000res1"
        Me.txt4000res1.ReadOnly = True
        Me.txt4000res1.Size = New System.Drawing.Size(36, 18)
        Me.txt4000res1.TabIndex = 330
        Me.txt4000res1.Tag = My.Resources.DISA300.Combinaciones
        Me.txt4000res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt250res1
        '
        Me.txt250res1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txt250res1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt250res1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt250res1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txt250res1.Location = New System.Drawing.Point(110, 56)
        Me.txt250res1.MaxLength = 4
        Me.txt250res1.Name = "txt250res1"
        Me.txt250res1.ReadOnly = True
        Me.txt250res1.Size = New System.Drawing.Size(36, 18)
        Me.txt250res1.TabIndex = 319
        Me.txt250res1.Tag = My.Resources.DISA300.Combinaciones
        Me.txt250res1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl250RC
        '
        Me.lbl250RC.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lbl250RC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl250RC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl250RC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl250RC.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lbl250RC.Location = New System.Drawing.Point(110, 40)
        Me.lbl250RC.Name = "lbl250RC"
        Me.lbl250RC.Size = New System.Drawing.Size(36, 18)
        Me.lbl250RC.TabIndex = 325
        Me.lbl250RC.Tag = "12"
        Me.lbl250RC.Text = "250"
        Me.lbl250RC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2000RC
        '
        Me.lbl2000RC.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lbl2000RC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl2000RC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl2000RC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2000RC.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lbl2000RC.Location = New System.Drawing.Point(215, 40)
        Me.lbl2000RC.Name = "lbl2000RC"
        Me.lbl2000RC.Size = New System.Drawing.Size(36, 18)
        Me.lbl2000RC.TabIndex = 329
        Me.lbl2000RC.Tag = "12"
        Me.lbl2000RC.Text = "2k"
        Me.lbl2000RC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl1000RC
        '
        Me.lbl1000RC.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lbl1000RC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl1000RC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl1000RC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1000RC.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lbl1000RC.Location = New System.Drawing.Point(180, 40)
        Me.lbl1000RC.Name = "lbl1000RC"
        Me.lbl1000RC.Size = New System.Drawing.Size(36, 18)
        Me.lbl1000RC.TabIndex = 328
        Me.lbl1000RC.Tag = "12"
        Me.lbl1000RC.Text = "1k"
        Me.lbl1000RC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl63RC
        '
        Me.lbl63RC.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lbl63RC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl63RC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl63RC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl63RC.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lbl63RC.Location = New System.Drawing.Point(40, 40)
        Me.lbl63RC.Name = "lbl63RC"
        Me.lbl63RC.Size = New System.Drawing.Size(36, 18)
        Me.lbl63RC.TabIndex = 324
        Me.lbl63RC.Tag = "12"
        Me.lbl63RC.Text = "63"
        Me.lbl63RC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4000RC
        '
        Me.lbl4000RC.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lbl4000RC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl4000RC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl4000RC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4000RC.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lbl4000RC.Location = New System.Drawing.Point(250, 40)
        Me.lbl4000RC.Name = "lbl4000RC"
        Me.lbl4000RC.Size = New System.Drawing.Size(36, 18)
        Me.lbl4000RC.TabIndex = 332
        Me.lbl4000RC.Tag = "12"
        Me.lbl4000RC.Text = "4k"
        Me.lbl4000RC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl125RC
        '
        Me.lbl125RC.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lbl125RC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl125RC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl125RC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl125RC.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lbl125RC.Location = New System.Drawing.Point(75, 40)
        Me.lbl125RC.Name = "lbl125RC"
        Me.lbl125RC.Size = New System.Drawing.Size(36, 18)
        Me.lbl125RC.TabIndex = 326
        Me.lbl125RC.Tag = "12"
        Me.lbl125RC.Text = "125"
        Me.lbl125RC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl500RC
        '
        Me.lbl500RC.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lbl500RC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl500RC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl500RC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl500RC.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lbl500RC.Location = New System.Drawing.Point(145, 40)
        Me.lbl500RC.Name = "lbl500RC"
        Me.lbl500RC.Size = New System.Drawing.Size(36, 18)
        Me.lbl500RC.TabIndex = 327
        Me.lbl500RC.Tag = "12"
        Me.lbl500RC.Text = "500"
        Me.lbl500RC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb8000RC
        '
        Me.lb8000RC.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lb8000RC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb8000RC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lb8000RC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb8000RC.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lb8000RC.Location = New System.Drawing.Point(282, 40)
        Me.lb8000RC.Name = "lb8000RC"
        Me.lb8000RC.Size = New System.Drawing.Size(36, 18)
        Me.lb8000RC.TabIndex = 333
        Me.lb8000RC.Tag = "12"
        Me.lb8000RC.Text = "8k"
        Me.lb8000RC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnArti
        '
        Me.pnArti.BackColor = System.Drawing.Color.FromArgb(255, 255, 225)
        Me.pnArti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnArti.Controls.Add(Me.txtVS)
        Me.pnArti.Controls.Add(Me.txtLwa)
        Me.pnArti.Controls.Add(Me.txtVzu)
        Me.pnArti.Controls.Add(Me.txtAp)
        Me.pnArti.Controls.Add(Me.taVS)
        Me.pnArti.Controls.Add(Me.taLwa)
        Me.pnArti.Controls.Add(Me.taVzu)
        Me.pnArti.Controls.Add(Me.taAp)
        Me.pnArti.Controls.Add(Me.txVs)
        Me.pnArti.Controls.Add(Me.txLwa)
        Me.pnArti.Controls.Add(Me.txVzu)
        Me.pnArti.Controls.Add(Me.txAP)
        Me.pnArti.Controls.Add(Me.toVs)
        Me.pnArti.Controls.Add(Me.toLWA)
        Me.pnArti.Controls.Add(Me.toVZU)
        Me.pnArti.Controls.Add(Me.toAp)
        Me.pnArti.Controls.Add(Me.lblTolera)
        Me.pnArti.Controls.Add(Me.lblpc)
        Me.pnArti.Controls.Add(Me.txtTolera)
        Me.pnArti.Controls.Add(Me.lblProducto)
        Me.pnArti.Controls.Add(Me.Label12)
        Me.pnArti.Controls.Add(Me.Label14)
        Me.pnArti.Controls.Add(Me.txt2000res1)
        Me.pnArti.Controls.Add(Me.txt125res1)
        Me.pnArti.Controls.Add(Me.txt500res1)
        Me.pnArti.Controls.Add(Me.lbl125RC)
        Me.pnArti.Controls.Add(Me.txt1000res1)
        Me.pnArti.Controls.Add(Me.txt63res1)
        Me.pnArti.Controls.Add(Me.lbl500RC)
        Me.pnArti.Controls.Add(Me.txt8000res1)
        Me.pnArti.Controls.Add(Me.lb8000RC)
        Me.pnArti.Controls.Add(Me.txt4000res1)
        Me.pnArti.Controls.Add(Me.txt250res1)
        Me.pnArti.Controls.Add(Me.lbl250RC)
        Me.pnArti.Controls.Add(Me.lbl2000RC)
        Me.pnArti.Controls.Add(Me.lbl1000RC)
        Me.pnArti.Controls.Add(Me.lbl4000RC)
        Me.pnArti.Controls.Add(Me.lblVzu)
        Me.pnArti.Controls.Add(Me.lblVs)
        Me.pnArti.Controls.Add(Me.lblLwa)
        Me.pnArti.Controls.Add(Me.lblApt)
        Me.pnArti.Controls.Add(Me.Label3)
        Me.pnArti.Controls.Add(Me.Label13)
        Me.pnArti.Controls.Add(Me.Label8)
        Me.pnArti.Controls.Add(Me.Label11)
        Me.pnArti.Controls.Add(Me.lbl63RC)
        Me.pnArti.Location = New System.Drawing.Point(16, 392)
        Me.pnArti.Name = "pnArti"
        Me.pnArti.Size = New System.Drawing.Size(704, 80)
        Me.pnArti.TabIndex = 336
        '
        'txVs
        '
        Me.txVs.BackColor = System.Drawing.Color.PeachPuff
        Me.txVs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txVs.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txVs.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.txVs.Location = New System.Drawing.Point(451, 23)
        Me.txVs.MaxLength = 5
        Me.txVs.Name = "txVs"
        Me.txVs.ReadOnly = True
        Me.txVs.Size = New System.Drawing.Size(74, 18)
        Me.txVs.TabIndex = 337
        Me.txVs.Tag = My.Resources.DISA300.Combinaciones
        Me.txVs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txLwa
        '
        Me.txLwa.BackColor = System.Drawing.Color.PeachPuff
        Me.txLwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLwa.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.txLwa.Location = New System.Drawing.Point(451, 57)
        Me.txLwa.MaxLength = 5
        Me.txLwa.Name = "txLwa"
        Me.txLwa.ReadOnly = True
        Me.txLwa.Size = New System.Drawing.Size(74, 18)
        Me.txLwa.TabIndex = 336
        Me.txLwa.Tag = My.Resources.DISA300.Combinaciones
        Me.txLwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txVzu
        '
        Me.txVzu.BackColor = System.Drawing.Color.PeachPuff
        Me.txVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txVzu.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.txVzu.Location = New System.Drawing.Point(451, 6)
        Me.txVzu.MaxLength = 6
        Me.txVzu.Name = "txVzu"
        Me.txVzu.ReadOnly = True
        Me.txVzu.Size = New System.Drawing.Size(74, 18)
        Me.txVzu.TabIndex = 338
        Me.txVzu.Tag = My.Resources.DISA300.Combinaciones
        Me.txVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txAP
        '
        Me.txAP.BackColor = System.Drawing.Color.PeachPuff
        Me.txAP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txAP.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAP.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.txAP.Location = New System.Drawing.Point(451, 40)
        Me.txAP.MaxLength = 2
        Me.txAP.Name = "txAP"
        Me.txAP.ReadOnly = True
        Me.txAP.Size = New System.Drawing.Size(74, 18)
        Me.txAP.TabIndex = 339
        Me.txAP.Tag = My.Resources.DISA300.Combinaciones
        Me.txAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'toVs
        '
        Me.toVs.BackColor = System.Drawing.Color.White
        Me.toVs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.toVs.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toVs.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.toVs.Location = New System.Drawing.Point(517, 23)
        Me.toVs.MaxLength = 5
        Me.toVs.Name = "toVs"
        Me.toVs.ReadOnly = True
        Me.toVs.Size = New System.Drawing.Size(41, 18)
        Me.toVs.TabIndex = 345
        Me.toVs.Tag = My.Resources.DISA300.Combinaciones
        Me.toVs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'toLWA
        '
        Me.toLWA.BackColor = System.Drawing.Color.White
        Me.toLWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.toLWA.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toLWA.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.toLWA.Location = New System.Drawing.Point(517, 57)
        Me.toLWA.MaxLength = 5
        Me.toLWA.Name = "toLWA"
        Me.toLWA.ReadOnly = True
        Me.toLWA.Size = New System.Drawing.Size(41, 18)
        Me.toLWA.TabIndex = 344
        Me.toLWA.Tag = My.Resources.DISA300.Combinaciones
        Me.toLWA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'toVZU
        '
        Me.toVZU.BackColor = System.Drawing.Color.White
        Me.toVZU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.toVZU.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toVZU.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.toVZU.Location = New System.Drawing.Point(517, 6)
        Me.toVZU.MaxLength = 6
        Me.toVZU.Name = "toVZU"
        Me.toVZU.ReadOnly = True
        Me.toVZU.Size = New System.Drawing.Size(41, 18)
        Me.toVZU.TabIndex = 346
        Me.toVZU.Tag = My.Resources.DISA300.Combinaciones
        Me.toVZU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'toAp
        '
        Me.toAp.BackColor = System.Drawing.Color.White
        Me.toAp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.toAp.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toAp.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.toAp.Location = New System.Drawing.Point(517, 40)
        Me.toAp.MaxLength = 2
        Me.toAp.Name = "toAp"
        Me.toAp.ReadOnly = True
        Me.toAp.Size = New System.Drawing.Size(41, 18)
        Me.toAp.TabIndex = 347
        Me.toAp.Tag = My.Resources.DISA300.Combinaciones
        Me.toAp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTolera
        '
        Me.lblTolera.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTolera.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblTolera.Location = New System.Drawing.Point(608, 8)
        Me.lblTolera.Name = "lblTolera"
        Me.lblTolera.Size = New System.Drawing.Size(80, 18)
        Me.lblTolera.TabIndex = 343
        Me.lblTolera.Text = "Toleranz"
        Me.lblTolera.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpc
        '
        Me.lblpc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpc.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblpc.Location = New System.Drawing.Point(672, 32)
        Me.lblpc.Name = "lblpc"
        Me.lblpc.Size = New System.Drawing.Size(32, 20)
        Me.lblpc.TabIndex = 342
        Me.lblpc.Text = "%"
        '
        'txtTolera
        '
        Me.txtTolera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTolera.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolera.Location = New System.Drawing.Point(640, 32)
        Me.txtTolera.MaxLength = 3
        Me.txtTolera.Name = "txtTolera"
        Me.txtTolera.Size = New System.Drawing.Size(32, 18)
        Me.txtTolera.TabIndex = 341
        Me.txtTolera.Text = "0"
        Me.txtTolera.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnImprimir
        '
        Me.pnImprimir.BackColor = System.Drawing.Color.White
        Me.pnImprimir.Controls.Add(Me.picBelvovia)
        Me.pnImprimir.Controls.Add(Me.lbLGrid)
        Me.pnImprimir.Controls.Add(Me.Panel2)
        Me.pnImprimir.Controls.Add(Me.lblMensaje)
        Me.pnImprimir.Location = New System.Drawing.Point(15, 8)
        Me.pnImprimir.Name = "pnImprimir"
        Me.pnImprimir.Size = New System.Drawing.Size(745, 360)
        Me.pnImprimir.TabIndex = 338
        '
        'picBelvovia
        '
        Me.picBelvovia.Image = My.Resources.LogoBelvovia
        Me.picBelvovia.Location = New System.Drawing.Point(623, 0)
        Me.picBelvovia.Name = "picBelvovia"
        Me.picBelvovia.Size = New System.Drawing.Size(116, 32)
        Me.picBelvovia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBelvovia.TabIndex = 342
        Me.picBelvovia.TabStop = False
        Me.picBelvovia.Visible = False
        '
        'lbLGrid
        '
        Me.lbLGrid.BackColor = System.Drawing.Color.Transparent
        Me.lbLGrid.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbLGrid.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLGrid.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lbLGrid.Image = My.Resources.VZU
        Me.lbLGrid.Location = New System.Drawing.Point(320, 12)
        Me.lbLGrid.Name = "lbLGrid"
        Me.lbLGrid.Size = New System.Drawing.Size(104, 24)
        Me.lbLGrid.TabIndex = 340
        Me.lbLGrid.Text = "m³/h"
        Me.lbLGrid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.dgAlmacen)
        Me.Panel2.Location = New System.Drawing.Point(0, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(744, 320)
        Me.Panel2.TabIndex = 338
        '
        'dgAlmacen
        '
        Me.dgAlmacen.AllowSorting = False
        Me.dgAlmacen.BackgroundColor = System.Drawing.Color.White
        Me.dgAlmacen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgAlmacen.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgAlmacen.DataMember = My.Resources.DISA300.Combinaciones
        Me.dgAlmacen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAlmacen.FlatMode = True
        Me.dgAlmacen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgAlmacen.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgAlmacen.Location = New System.Drawing.Point(0, 0)
        Me.dgAlmacen.Name = "dgAlmacen"
        Me.dgAlmacen.Size = New System.Drawing.Size(742, 318)
        Me.dgAlmacen.TabIndex = 0
        '
        'lblMensaje
        '
        Me.lblMensaje.BackColor = System.Drawing.Color.FromArgb(255, 255, 225)
        Me.lblMensaje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMensaje.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMensaje.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensaje.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblMensaje.Location = New System.Drawing.Point(0, 8)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(296, 32)
        Me.lblMensaje.TabIndex = 339
        Me.lblMensaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCumple
        '
        Me.lblCumple.BackColor = System.Drawing.Color.FromArgb(210, 238, 224)
        Me.lblCumple.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCumple.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCumple.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblCumple.Location = New System.Drawing.Point(248, 368)
        Me.lblCumple.MaxLength = 6
        Me.lblCumple.Name = "lblCumple"
        Me.lblCumple.ReadOnly = True
        Me.lblCumple.Size = New System.Drawing.Size(272, 18)
        Me.lblCumple.TabIndex = 353
        Me.lblCumple.Tag = My.Resources.DISA300.Combinaciones
        Me.lblCumple.Text = "Cumple"
        Me.lblCumple.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDentroLim
        '
        Me.lblDentroLim.BackColor = System.Drawing.Color.Khaki
        Me.lblDentroLim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDentroLim.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDentroLim.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblDentroLim.Location = New System.Drawing.Point(512, 368)
        Me.lblDentroLim.MaxLength = 5
        Me.lblDentroLim.Name = "lblDentroLim"
        Me.lblDentroLim.ReadOnly = True
        Me.lblDentroLim.Size = New System.Drawing.Size(247, 18)
        Me.lblDentroLim.TabIndex = 352
        Me.lblDentroLim.Tag = My.Resources.DISA300.Combinaciones
        Me.lblDentroLim.Text = "No cumple filtros"
        Me.lblDentroLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFueraLim
        '
        Me.lblFueraLim.BackColor = System.Drawing.Color.PeachPuff
        Me.lblFueraLim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFueraLim.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFueraLim.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblFueraLim.Location = New System.Drawing.Point(15, 368)
        Me.lblFueraLim.MaxLength = 5
        Me.lblFueraLim.Name = "lblFueraLim"
        Me.lblFueraLim.ReadOnly = True
        Me.lblFueraLim.Size = New System.Drawing.Size(237, 18)
        Me.lblFueraLim.TabIndex = 351
        Me.lblFueraLim.Tag = My.Resources.DISA300.Combinaciones
        Me.lblFueraLim.Text = "Fuera de limites de funcionamiento"
        Me.lblFueraLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmDatosBKQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(763, 478)
        Me.Name = "frmDatosBKQ"
        Me.hpForm.SetShowHelp(Me, True)
        Me.Text = "frmMemoria"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnArti.ResumeLayout(False)
        Me.pnArti.PerformLayout()
        Me.pnImprimir.ResumeLayout(False)
        CType(Me.picBelvovia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgAlmacen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
