' frmSPB: the SPB screen that the menu (6007) and frmProyecto (group "SPB") open. No calculator for
' it exists in any part; its fields are the columns of clsSPBalmacen, which frmAlmSPB shows.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSPB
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMenu = New System.Windows.Forms.ToolStrip()
        Me.msjTotal = New System.Windows.Forms.ToolStripLabel()
        Me.tsCalculo = New System.Windows.Forms.ToolStripButton()
        Me.tsAlmacen = New System.Windows.Forms.ToolStripButton()
        Me.s4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSalir = New System.Windows.Forms.ToolStripButton()
        Me.pnDatos = New System.Windows.Forms.Panel()
        Me.lblMODELO = New System.Windows.Forms.Label()
        Me.txtMODELO = New System.Windows.Forms.TextBox()
        Me.lblMODELO_u = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.txtL = New System.Windows.Forms.TextBox()
        Me.lblL_u = New System.Windows.Forms.Label()
        Me.lblH = New System.Windows.Forms.Label()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.lblH_u = New System.Windows.Forms.Label()
        Me.lblREJILLA = New System.Windows.Forms.Label()
        Me.txtREJILLA = New System.Windows.Forms.TextBox()
        Me.lblREJILLA_u = New System.Windows.Forms.Label()
        Me.lblFS = New System.Windows.Forms.Label()
        Me.txtFS = New System.Windows.Forms.TextBox()
        Me.lblFS_u = New System.Windows.Forms.Label()
        Me.lblG = New System.Windows.Forms.Label()
        Me.txtG = New System.Windows.Forms.TextBox()
        Me.lblG_u = New System.Windows.Forms.Label()
        Me.lblTraum_f = New System.Windows.Forms.Label()
        Me.txtTraum_f = New System.Windows.Forms.TextBox()
        Me.lblTraum_f_u = New System.Windows.Forms.Label()
        Me.lblHr_f = New System.Windows.Forms.Label()
        Me.txtHr_f = New System.Windows.Forms.TextBox()
        Me.lblHr_f_u = New System.Windows.Forms.Label()
        Me.lblTew_f = New System.Windows.Forms.Label()
        Me.txtTew_f = New System.Windows.Forms.TextBox()
        Me.lblTew_f_u = New System.Windows.Forms.Label()
        Me.lblTsw_f = New System.Windows.Forms.Label()
        Me.txtTsw_f = New System.Windows.Forms.TextBox()
        Me.lblTsw_f_u = New System.Windows.Forms.Label()
        Me.lblVw_f = New System.Windows.Forms.Label()
        Me.txtVw_f = New System.Windows.Forms.TextBox()
        Me.lblVw_f_u = New System.Windows.Forms.Label()
        Me.lblApw_f = New System.Windows.Forms.Label()
        Me.txtApw_f = New System.Windows.Forms.TextBox()
        Me.lblApw_f_u = New System.Windows.Forms.Label()
        Me.lblPr_f = New System.Windows.Forms.Label()
        Me.rPr_f = New System.Windows.Forms.Label()
        Me.lblPr_f_u = New System.Windows.Forms.Label()
        Me.lblAtw_f = New System.Windows.Forms.Label()
        Me.rAtw_f = New System.Windows.Forms.Label()
        Me.lblAtw_f_u = New System.Windows.Forms.Label()
        Me.lblQk_f = New System.Windows.Forms.Label()
        Me.rQk_f = New System.Windows.Forms.Label()
        Me.lblQk_f_u = New System.Windows.Forms.Label()
        Me.pnTotal.SuspendLayout()
        Me.pnTitulo.SuspendLayout()
        Me.tsMenu.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.pnDatos)
        Me.pnTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTotal.Location = New System.Drawing.Point(0, 0)
        Me.pnTotal.Size = New System.Drawing.Size(420, 470)
        '
        'pnTitulo
        '
        Me.pnTitulo.Controls.Add(Me.tsMenu)
        Me.pnTitulo.Size = New System.Drawing.Size(420, 32)
        Me.pnTitulo.Controls.SetChildIndex(Me.miTitulo, 0)
        Me.pnTitulo.Controls.SetChildIndex(Me.tsMenu, 0)
        '
        'miTitulo
        '
        Me.miTitulo.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.miTitulo.Size = New System.Drawing.Size(420, 32)
        Me.miTitulo.Text = "SPB"
        '
        'tsMenu
        '
        Me.tsMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.tsMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.tsMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msjTotal, Me.tsCalculo, Me.tsAlmacen, Me.s4, Me.tsSalir})
        Me.tsMenu.Location = New System.Drawing.Point(230, 0)
        Me.tsMenu.Name = "tsMenu"
        Me.tsMenu.Padding = New System.Windows.Forms.Padding(5, 0, 1, 0)
        Me.tsMenu.Size = New System.Drawing.Size(188, 31)
        Me.tsMenu.TabIndex = 381
        '
        'msjTotal
        '
        Me.msjTotal.ForeColor = System.Drawing.Color.White
        Me.msjTotal.Name = "msjTotal"
        Me.msjTotal.Size = New System.Drawing.Size(0, 28)
        '
        'tsCalculo
        '
        Me.tsCalculo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCalculo.Image = My.Resources.Resources._24calcular
        Me.tsCalculo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCalculo.Name = "tsCalculo"
        Me.tsCalculo.Size = New System.Drawing.Size(28, 28)
        Me.tsCalculo.ToolTipText = "Calcular"
        '
        'tsAlmacen
        '
        Me.tsAlmacen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAlmacen.Image = My.Resources.Resources._24tabla
        Me.tsAlmacen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsAlmacen.Name = "tsAlmacen"
        Me.tsAlmacen.Size = New System.Drawing.Size(28, 28)
        Me.tsAlmacen.ToolTipText = "Tabla SPB"
        '
        's4
        '
        Me.s4.Name = "s4"
        Me.s4.Size = New System.Drawing.Size(6, 31)
        '
        'tsSalir
        '
        Me.tsSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSalir.Image = My.Resources.Resources._24salir
        Me.tsSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSalir.Name = "tsSalir"
        Me.tsSalir.Size = New System.Drawing.Size(28, 28)
        Me.tsSalir.ToolTipText = "Exit"
        '
        'pnDatos
        '
        Me.pnDatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnDatos.Controls.Add(Me.lblMODELO)
        Me.pnDatos.Controls.Add(Me.txtMODELO)
        Me.pnDatos.Controls.Add(Me.lblMODELO_u)
        Me.pnDatos.Controls.Add(Me.lblL)
        Me.pnDatos.Controls.Add(Me.txtL)
        Me.pnDatos.Controls.Add(Me.lblL_u)
        Me.pnDatos.Controls.Add(Me.lblH)
        Me.pnDatos.Controls.Add(Me.txtH)
        Me.pnDatos.Controls.Add(Me.lblH_u)
        Me.pnDatos.Controls.Add(Me.lblREJILLA)
        Me.pnDatos.Controls.Add(Me.txtREJILLA)
        Me.pnDatos.Controls.Add(Me.lblREJILLA_u)
        Me.pnDatos.Controls.Add(Me.lblFS)
        Me.pnDatos.Controls.Add(Me.txtFS)
        Me.pnDatos.Controls.Add(Me.lblFS_u)
        Me.pnDatos.Controls.Add(Me.lblG)
        Me.pnDatos.Controls.Add(Me.txtG)
        Me.pnDatos.Controls.Add(Me.lblG_u)
        Me.pnDatos.Controls.Add(Me.lblTraum_f)
        Me.pnDatos.Controls.Add(Me.txtTraum_f)
        Me.pnDatos.Controls.Add(Me.lblTraum_f_u)
        Me.pnDatos.Controls.Add(Me.lblHr_f)
        Me.pnDatos.Controls.Add(Me.txtHr_f)
        Me.pnDatos.Controls.Add(Me.lblHr_f_u)
        Me.pnDatos.Controls.Add(Me.lblTew_f)
        Me.pnDatos.Controls.Add(Me.txtTew_f)
        Me.pnDatos.Controls.Add(Me.lblTew_f_u)
        Me.pnDatos.Controls.Add(Me.lblTsw_f)
        Me.pnDatos.Controls.Add(Me.txtTsw_f)
        Me.pnDatos.Controls.Add(Me.lblTsw_f_u)
        Me.pnDatos.Controls.Add(Me.lblVw_f)
        Me.pnDatos.Controls.Add(Me.txtVw_f)
        Me.pnDatos.Controls.Add(Me.lblVw_f_u)
        Me.pnDatos.Controls.Add(Me.lblApw_f)
        Me.pnDatos.Controls.Add(Me.txtApw_f)
        Me.pnDatos.Controls.Add(Me.lblApw_f_u)
        Me.pnDatos.Controls.Add(Me.lblPr_f)
        Me.pnDatos.Controls.Add(Me.rPr_f)
        Me.pnDatos.Controls.Add(Me.lblPr_f_u)
        Me.pnDatos.Controls.Add(Me.lblAtw_f)
        Me.pnDatos.Controls.Add(Me.rAtw_f)
        Me.pnDatos.Controls.Add(Me.lblAtw_f_u)
        Me.pnDatos.Controls.Add(Me.lblQk_f)
        Me.pnDatos.Controls.Add(Me.rQk_f)
        Me.pnDatos.Controls.Add(Me.lblQk_f_u)
        Me.pnDatos.Location = New System.Drawing.Point(10, 40)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(250, 430)
        Me.pnDatos.TabIndex = 382
        '
        'lblMODELO
        '
        Me.lblMODELO.Location = New System.Drawing.Point(10, 13)
        Me.lblMODELO.Name = "lblMODELO"
        Me.lblMODELO.Size = New System.Drawing.Size(80, 18)
        Me.lblMODELO.Text = "Model"
        '
        'txtMODELO
        '
        Me.txtMODELO.Location = New System.Drawing.Point(95, 10)
        Me.txtMODELO.Name = "txtMODELO"
        Me.txtMODELO.Size = New System.Drawing.Size(90, 20)
        Me.txtMODELO.TabIndex = 1
        '
        'lblMODELO_u
        '
        Me.lblMODELO_u.Location = New System.Drawing.Point(190, 13)
        Me.lblMODELO_u.Name = "lblMODELO_u"
        Me.lblMODELO_u.Size = New System.Drawing.Size(40, 18)
        Me.lblMODELO_u.Text = ""
        '
        'lblL
        '
        Me.lblL.Location = New System.Drawing.Point(10, 39)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(80, 18)
        Me.lblL.Text = "L"
        '
        'txtL
        '
        Me.txtL.Location = New System.Drawing.Point(95, 36)
        Me.txtL.Name = "txtL"
        Me.txtL.Size = New System.Drawing.Size(90, 20)
        Me.txtL.TabIndex = 2
        '
        'lblL_u
        '
        Me.lblL_u.Location = New System.Drawing.Point(190, 39)
        Me.lblL_u.Name = "lblL_u"
        Me.lblL_u.Size = New System.Drawing.Size(40, 18)
        Me.lblL_u.Text = "mm"
        '
        'lblH
        '
        Me.lblH.Location = New System.Drawing.Point(10, 65)
        Me.lblH.Name = "lblH"
        Me.lblH.Size = New System.Drawing.Size(80, 18)
        Me.lblH.Text = "H"
        '
        'txtH
        '
        Me.txtH.Location = New System.Drawing.Point(95, 62)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(90, 20)
        Me.txtH.TabIndex = 3
        '
        'lblH_u
        '
        Me.lblH_u.Location = New System.Drawing.Point(190, 65)
        Me.lblH_u.Name = "lblH_u"
        Me.lblH_u.Size = New System.Drawing.Size(40, 18)
        Me.lblH_u.Text = "mm"
        '
        'lblREJILLA
        '
        Me.lblREJILLA.Location = New System.Drawing.Point(10, 91)
        Me.lblREJILLA.Name = "lblREJILLA"
        Me.lblREJILLA.Size = New System.Drawing.Size(80, 18)
        Me.lblREJILLA.Text = "Grille"
        '
        'txtREJILLA
        '
        Me.txtREJILLA.Location = New System.Drawing.Point(95, 88)
        Me.txtREJILLA.Name = "txtREJILLA"
        Me.txtREJILLA.Size = New System.Drawing.Size(90, 20)
        Me.txtREJILLA.TabIndex = 4
        '
        'lblREJILLA_u
        '
        Me.lblREJILLA_u.Location = New System.Drawing.Point(190, 91)
        Me.lblREJILLA_u.Name = "lblREJILLA_u"
        Me.lblREJILLA_u.Size = New System.Drawing.Size(40, 18)
        Me.lblREJILLA_u.Text = ""
        '
        'lblFS
        '
        Me.lblFS.Location = New System.Drawing.Point(10, 117)
        Me.lblFS.Name = "lblFS"
        Me.lblFS.Size = New System.Drawing.Size(80, 18)
        Me.lblFS.Text = "FS"
        '
        'txtFS
        '
        Me.txtFS.Location = New System.Drawing.Point(95, 114)
        Me.txtFS.Name = "txtFS"
        Me.txtFS.Size = New System.Drawing.Size(90, 20)
        Me.txtFS.TabIndex = 5
        '
        'lblFS_u
        '
        Me.lblFS_u.Location = New System.Drawing.Point(190, 117)
        Me.lblFS_u.Name = "lblFS_u"
        Me.lblFS_u.Size = New System.Drawing.Size(40, 18)
        Me.lblFS_u.Text = ""
        '
        'lblG
        '
        Me.lblG.Location = New System.Drawing.Point(10, 143)
        Me.lblG.Name = "lblG"
        Me.lblG.Size = New System.Drawing.Size(80, 18)
        Me.lblG.Text = "G"
        '
        'txtG
        '
        Me.txtG.Location = New System.Drawing.Point(95, 140)
        Me.txtG.Name = "txtG"
        Me.txtG.Size = New System.Drawing.Size(90, 20)
        Me.txtG.TabIndex = 6
        '
        'lblG_u
        '
        Me.lblG_u.Location = New System.Drawing.Point(190, 143)
        Me.lblG_u.Name = "lblG_u"
        Me.lblG_u.Size = New System.Drawing.Size(40, 18)
        Me.lblG_u.Text = ""
        '
        'lblTraum_f
        '
        Me.lblTraum_f.Location = New System.Drawing.Point(10, 169)
        Me.lblTraum_f.Name = "lblTraum_f"
        Me.lblTraum_f.Size = New System.Drawing.Size(80, 18)
        Me.lblTraum_f.Text = "Tr"
        '
        'txtTraum_f
        '
        Me.txtTraum_f.Location = New System.Drawing.Point(95, 166)
        Me.txtTraum_f.Name = "txtTraum_f"
        Me.txtTraum_f.Size = New System.Drawing.Size(90, 20)
        Me.txtTraum_f.TabIndex = 7
        '
        'lblTraum_f_u
        '
        Me.lblTraum_f_u.Location = New System.Drawing.Point(190, 169)
        Me.lblTraum_f_u.Name = "lblTraum_f_u"
        Me.lblTraum_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblTraum_f_u.Text = "ºC"
        '
        'lblHr_f
        '
        Me.lblHr_f.Location = New System.Drawing.Point(10, 195)
        Me.lblHr_f.Name = "lblHr_f"
        Me.lblHr_f.Size = New System.Drawing.Size(80, 18)
        Me.lblHr_f.Text = "Hr"
        '
        'txtHr_f
        '
        Me.txtHr_f.Location = New System.Drawing.Point(95, 192)
        Me.txtHr_f.Name = "txtHr_f"
        Me.txtHr_f.Size = New System.Drawing.Size(90, 20)
        Me.txtHr_f.TabIndex = 8
        '
        'lblHr_f_u
        '
        Me.lblHr_f_u.Location = New System.Drawing.Point(190, 195)
        Me.lblHr_f_u.Name = "lblHr_f_u"
        Me.lblHr_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblHr_f_u.Text = "%"
        '
        'lblTew_f
        '
        Me.lblTew_f.Location = New System.Drawing.Point(10, 221)
        Me.lblTew_f.Name = "lblTew_f"
        Me.lblTew_f.Size = New System.Drawing.Size(80, 18)
        Me.lblTew_f.Text = "Tw1"
        '
        'txtTew_f
        '
        Me.txtTew_f.Location = New System.Drawing.Point(95, 218)
        Me.txtTew_f.Name = "txtTew_f"
        Me.txtTew_f.Size = New System.Drawing.Size(90, 20)
        Me.txtTew_f.TabIndex = 9
        '
        'lblTew_f_u
        '
        Me.lblTew_f_u.Location = New System.Drawing.Point(190, 221)
        Me.lblTew_f_u.Name = "lblTew_f_u"
        Me.lblTew_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblTew_f_u.Text = "ºC"
        '
        'lblTsw_f
        '
        Me.lblTsw_f.Location = New System.Drawing.Point(10, 247)
        Me.lblTsw_f.Name = "lblTsw_f"
        Me.lblTsw_f.Size = New System.Drawing.Size(80, 18)
        Me.lblTsw_f.Text = "Tw2"
        '
        'txtTsw_f
        '
        Me.txtTsw_f.Location = New System.Drawing.Point(95, 244)
        Me.txtTsw_f.Name = "txtTsw_f"
        Me.txtTsw_f.Size = New System.Drawing.Size(90, 20)
        Me.txtTsw_f.TabIndex = 10
        '
        'lblTsw_f_u
        '
        Me.lblTsw_f_u.Location = New System.Drawing.Point(190, 247)
        Me.lblTsw_f_u.Name = "lblTsw_f_u"
        Me.lblTsw_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblTsw_f_u.Text = "ºC"
        '
        'lblVw_f
        '
        Me.lblVw_f.Location = New System.Drawing.Point(10, 273)
        Me.lblVw_f.Name = "lblVw_f"
        Me.lblVw_f.Size = New System.Drawing.Size(80, 18)
        Me.lblVw_f.Text = "Vw"
        '
        'txtVw_f
        '
        Me.txtVw_f.Location = New System.Drawing.Point(95, 270)
        Me.txtVw_f.Name = "txtVw_f"
        Me.txtVw_f.Size = New System.Drawing.Size(90, 20)
        Me.txtVw_f.TabIndex = 11
        '
        'lblVw_f_u
        '
        Me.lblVw_f_u.Location = New System.Drawing.Point(190, 273)
        Me.lblVw_f_u.Name = "lblVw_f_u"
        Me.lblVw_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblVw_f_u.Text = "l/h"
        '
        'lblApw_f
        '
        Me.lblApw_f.Location = New System.Drawing.Point(10, 299)
        Me.lblApw_f.Name = "lblApw_f"
        Me.lblApw_f.Size = New System.Drawing.Size(80, 18)
        Me.lblApw_f.Text = "Δpw"
        '
        'txtApw_f
        '
        Me.txtApw_f.Location = New System.Drawing.Point(95, 296)
        Me.txtApw_f.Name = "txtApw_f"
        Me.txtApw_f.Size = New System.Drawing.Size(90, 20)
        Me.txtApw_f.TabIndex = 12
        '
        'lblApw_f_u
        '
        Me.lblApw_f_u.Location = New System.Drawing.Point(190, 299)
        Me.lblApw_f_u.Name = "lblApw_f_u"
        Me.lblApw_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblApw_f_u.Text = "kPa"
        '
        'lblPr_f
        '
        Me.lblPr_f.Location = New System.Drawing.Point(10, 335)
        Me.lblPr_f.Name = "lblPr_f"
        Me.lblPr_f.Size = New System.Drawing.Size(80, 18)
        Me.lblPr_f.Text = "Tdew"
        '
        'rPr_f
        '
        Me.rPr_f.Location = New System.Drawing.Point(95, 332)
        Me.rPr_f.Name = "rPr_f"
        Me.rPr_f.Size = New System.Drawing.Size(90, 20)
        Me.rPr_f.TabIndex = 13
        Me.rPr_f.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rPr_f.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPr_f_u
        '
        Me.lblPr_f_u.Location = New System.Drawing.Point(190, 335)
        Me.lblPr_f_u.Name = "lblPr_f_u"
        Me.lblPr_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblPr_f_u.Text = "ºC"
        '
        'lblAtw_f
        '
        Me.lblAtw_f.Location = New System.Drawing.Point(10, 361)
        Me.lblAtw_f.Name = "lblAtw_f"
        Me.lblAtw_f.Size = New System.Drawing.Size(80, 18)
        Me.lblAtw_f.Text = "ΔTw"
        '
        'rAtw_f
        '
        Me.rAtw_f.Location = New System.Drawing.Point(95, 358)
        Me.rAtw_f.Name = "rAtw_f"
        Me.rAtw_f.Size = New System.Drawing.Size(90, 20)
        Me.rAtw_f.TabIndex = 14
        Me.rAtw_f.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rAtw_f.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAtw_f_u
        '
        Me.lblAtw_f_u.Location = New System.Drawing.Point(190, 361)
        Me.lblAtw_f_u.Name = "lblAtw_f_u"
        Me.lblAtw_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblAtw_f_u.Text = "K"
        '
        'lblQk_f
        '
        Me.lblQk_f.Location = New System.Drawing.Point(10, 387)
        Me.lblQk_f.Name = "lblQk_f"
        Me.lblQk_f.Size = New System.Drawing.Size(80, 18)
        Me.lblQk_f.Text = "Qk"
        '
        'rQk_f
        '
        Me.rQk_f.Location = New System.Drawing.Point(95, 384)
        Me.rQk_f.Name = "rQk_f"
        Me.rQk_f.Size = New System.Drawing.Size(90, 20)
        Me.rQk_f.TabIndex = 15
        Me.rQk_f.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rQk_f.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQk_f_u
        '
        Me.lblQk_f_u.Location = New System.Drawing.Point(190, 387)
        Me.lblQk_f_u.Name = "lblQk_f_u"
        Me.lblQk_f_u.Size = New System.Drawing.Size(40, 18)
        Me.lblQk_f_u.Text = "W"
        '
        'frmSPB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(420, 470)
        Me.Name = "frmSPB"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTitulo.ResumeLayout(False)
        Me.pnTitulo.PerformLayout()
        Me.tsMenu.ResumeLayout(False)
        Me.tsMenu.PerformLayout()
        Me.pnDatos.ResumeLayout(False)
        Me.pnDatos.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents msjTotal As ToolStripLabel
    Friend WithEvents tsCalculo As ToolStripButton
    Friend WithEvents tsAlmacen As ToolStripButton
    Friend WithEvents s4 As ToolStripSeparator
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents pnDatos As Panel
    Friend WithEvents lblMODELO As System.Windows.Forms.Label
    Friend WithEvents txtMODELO As System.Windows.Forms.TextBox
    Friend WithEvents lblMODELO_u As System.Windows.Forms.Label
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents txtL As System.Windows.Forms.TextBox
    Friend WithEvents lblL_u As System.Windows.Forms.Label
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents lblH_u As System.Windows.Forms.Label
    Friend WithEvents lblREJILLA As System.Windows.Forms.Label
    Friend WithEvents txtREJILLA As System.Windows.Forms.TextBox
    Friend WithEvents lblREJILLA_u As System.Windows.Forms.Label
    Friend WithEvents lblFS As System.Windows.Forms.Label
    Friend WithEvents txtFS As System.Windows.Forms.TextBox
    Friend WithEvents lblFS_u As System.Windows.Forms.Label
    Friend WithEvents lblG As System.Windows.Forms.Label
    Friend WithEvents txtG As System.Windows.Forms.TextBox
    Friend WithEvents lblG_u As System.Windows.Forms.Label
    Friend WithEvents lblTraum_f As System.Windows.Forms.Label
    Friend WithEvents txtTraum_f As System.Windows.Forms.TextBox
    Friend WithEvents lblTraum_f_u As System.Windows.Forms.Label
    Friend WithEvents lblHr_f As System.Windows.Forms.Label
    Friend WithEvents txtHr_f As System.Windows.Forms.TextBox
    Friend WithEvents lblHr_f_u As System.Windows.Forms.Label
    Friend WithEvents lblTew_f As System.Windows.Forms.Label
    Friend WithEvents txtTew_f As System.Windows.Forms.TextBox
    Friend WithEvents lblTew_f_u As System.Windows.Forms.Label
    Friend WithEvents lblTsw_f As System.Windows.Forms.Label
    Friend WithEvents txtTsw_f As System.Windows.Forms.TextBox
    Friend WithEvents lblTsw_f_u As System.Windows.Forms.Label
    Friend WithEvents lblVw_f As System.Windows.Forms.Label
    Friend WithEvents txtVw_f As System.Windows.Forms.TextBox
    Friend WithEvents lblVw_f_u As System.Windows.Forms.Label
    Friend WithEvents lblApw_f As System.Windows.Forms.Label
    Friend WithEvents txtApw_f As System.Windows.Forms.TextBox
    Friend WithEvents lblApw_f_u As System.Windows.Forms.Label
    Friend WithEvents lblPr_f As System.Windows.Forms.Label
    Friend WithEvents rPr_f As System.Windows.Forms.Label
    Friend WithEvents lblPr_f_u As System.Windows.Forms.Label
    Friend WithEvents lblAtw_f As System.Windows.Forms.Label
    Friend WithEvents rAtw_f As System.Windows.Forms.Label
    Friend WithEvents lblAtw_f_u As System.Windows.Forms.Label
    Friend WithEvents lblQk_f As System.Windows.Forms.Label
    Friend WithEvents rQk_f As System.Windows.Forms.Label
    Friend WithEvents lblQk_f_u As System.Windows.Forms.Label
End Class
