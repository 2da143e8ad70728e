<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMBM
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMBM))
        Me.pnDimension = New System.Windows.Forms.Panel()
        Me.txtDiam = New belvovia.controles.FlatComboBox()
        Me.pnGrid = New System.Windows.Forms.Panel()
        Me.dgSeleccion = New belvovia.controles.nuevoDG()
        Me.txtRS = New System.Windows.Forms.TextBox()
        Me.txtVzu = New System.Windows.Forms.TextBox()
        Me.txtLwaAB = New System.Windows.Forms.TextBox()
        Me.txtApt = New System.Windows.Forms.TextBox()
        Me.txtLwaST = New System.Windows.Forms.TextBox()
        Me.taRS = New System.Windows.Forms.TextBox()
        Me.rbVS = New System.Windows.Forms.RadioButton()
        Me.rbVzu = New System.Windows.Forms.RadioButton()
        Me.picMB = New System.Windows.Forms.PictureBox()
        Me.taLwaAB = New System.Windows.Forms.TextBox()
        Me.lblLwaAB = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.taVzu = New System.Windows.Forms.TextBox()
        Me.taApt = New System.Windows.Forms.TextBox()
        Me.taLwaST = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblLwaST = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.TaDiam = New System.Windows.Forms.TextBox()
        Me.lblDiam = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblRS = New System.Windows.Forms.Label()
        Me.lblVzu = New System.Windows.Forms.Label()
        Me.lstDiam = New System.Windows.Forms.ListBox()
        Me.spnRegulacion = New System.Windows.Forms.Panel()
        Me.lblIntervalo = New System.Windows.Forms.Label()
        Me.txtVZUmin = New System.Windows.Forms.TextBox()
        Me.lblVZUmin = New System.Windows.Forms.Label()
        Me.txtVZUMax = New System.Windows.Forms.TextBox()
        Me.lblVZUmax = New System.Windows.Forms.Label()
        Me.picRegla = New System.Windows.Forms.PictureBox()
        Me.lblres1 = New System.Windows.Forms.Label()
        Me.txtDbares2 = New System.Windows.Forms.TextBox()
        Me.txtDbares1 = New System.Windows.Forms.TextBox()
        Me.lblres2 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Botonera = New belvovia.controles.ControlesUsuario.VectorBotones()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.lblFiltroText = New System.Windows.Forms.Label()
        Me.mbImg = New System.Windows.Forms.ImageList(Me.components)
        Me.tbTecnico = New System.Windows.Forms.ToolBar()
        Me.btnCalculo = New System.Windows.Forms.ToolBarButton()
        Me.btnLimpia = New System.Windows.Forms.ToolBarButton()
        Me.S1 = New System.Windows.Forms.ToolBarButton()
        Me.btnFiltroSi = New System.Windows.Forms.ToolBarButton()
        Me.btnFiltroNo = New System.Windows.Forms.ToolBarButton()
        Me.S2 = New System.Windows.Forms.ToolBarButton()
        Me.btnSd = New System.Windows.Forms.ToolBarButton()
        Me.btnProyecto = New System.Windows.Forms.ToolBarButton()
        Me.btnFicha = New System.Windows.Forms.ToolBarButton()
        Me.btnAlmacen = New System.Windows.Forms.ToolBarButton()
        Me.btnCoger = New System.Windows.Forms.ToolBarButton()
        Me.S3 = New System.Windows.Forms.ToolBarButton()
        Me.btnSalir = New System.Windows.Forms.ToolBarButton()
        Me.botones = New System.Windows.Forms.ImageList(Me.components)
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.pnTotal.SuspendLayout()
        Me.pnDimension.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnRegulacion.SuspendLayout()
        CType(Me.picRegla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spnRegulacion)
        Me.pnTotal.Controls.Add(Me.spnImg)
        Me.pnTotal.Controls.Add(Me.Botonera)
        Me.pnTotal.Controls.Add(Me.pnDimension)
        Me.pnTotal.Controls.Add(Me.lblFiltroText)
        Me.pnTotal.Controls.Add(Me.lblContador)
        Me.pnTotal.Controls.Add(Me.tbTecnico)
        Me.pnTotal.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnTotal.Size = New System.Drawing.Size(759, 477)
        Me.pnTotal.Controls.SetChildIndex(Me.tbTecnico, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblContador, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblFiltroText, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.pnDimension, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.Botonera, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.spnImg, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.spnRegulacion, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'pnDimension
        '
        Me.pnDimension.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnDimension.Controls.Add(Me.txtDiam)
        Me.pnDimension.Controls.Add(Me.pnGrid)
        Me.pnDimension.Controls.Add(Me.txtRS)
        Me.pnDimension.Controls.Add(Me.txtVzu)
        Me.pnDimension.Controls.Add(Me.txtLwaAB)
        Me.pnDimension.Controls.Add(Me.txtApt)
        Me.pnDimension.Controls.Add(Me.txtLwaST)
        Me.pnDimension.Controls.Add(Me.taRS)
        Me.pnDimension.Controls.Add(Me.rbVS)
        Me.pnDimension.Controls.Add(Me.rbVzu)
        Me.pnDimension.Controls.Add(Me.picMB)
        Me.pnDimension.Controls.Add(Me.taLwaAB)
        Me.pnDimension.Controls.Add(Me.lblLwaAB)
        Me.pnDimension.Controls.Add(Me.Label5)
        Me.pnDimension.Controls.Add(Me.taVzu)
        Me.pnDimension.Controls.Add(Me.taApt)
        Me.pnDimension.Controls.Add(Me.taLwaST)
        Me.pnDimension.Controls.Add(Me.Label13)
        Me.pnDimension.Controls.Add(Me.lblLwaST)
        Me.pnDimension.Controls.Add(Me.Label8)
        Me.pnDimension.Controls.Add(Me.Label11)
        Me.pnDimension.Controls.Add(Me.lblApt)
        Me.pnDimension.Controls.Add(Me.TaDiam)
        Me.pnDimension.Controls.Add(Me.lblDiam)
        Me.pnDimension.Controls.Add(Me.Label16)
        Me.pnDimension.Controls.Add(Me.lblRS)
        Me.pnDimension.Controls.Add(Me.lblVzu)
        Me.pnDimension.Controls.Add(Me.lstDiam)
        Me.pnDimension.Location = New System.Drawing.Point(10, 120)
        Me.pnDimension.Name = "pnDimension"
        Me.pnDimension.Size = New System.Drawing.Size(744, 323)
        Me.pnDimension.TabIndex = 212
        '
        'txtDiam
        '
        Me.txtDiam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtDiam.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiam.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtDiam.Location = New System.Drawing.Point(72, 16)
        Me.txtDiam.MaxLength = 4
        Me.txtDiam.Name = "txtDiam"
        Me.txtDiam.Size = New System.Drawing.Size(58, 20)
        Me.txtDiam.TabIndex = 266
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
        Me.pnGrid.Location = New System.Drawing.Point(232, 8)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Padding = New System.Windows.Forms.Padding(1)
        Me.pnGrid.Size = New System.Drawing.Size(509, 310)
        Me.pnGrid.TabIndex = 272
        '
        'dgSeleccion
        '
        Me.dgSeleccion.AlternatingBackColor = System.Drawing.Color.White
        Me.dgSeleccion.BackColor = System.Drawing.Color.White
        Me.dgSeleccion.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgSeleccion.CaptionBackColor = System.Drawing.Color.FromArgb(160, 160, 160)
        Me.dgSeleccion.CaptionFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.CaptionForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.DataMember = ""
        Me.dgSeleccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSeleccion.FlatMode = True
        Me.dgSeleccion.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.dgSeleccion.GridLineColor = System.Drawing.Color.DarkGray
        Me.dgSeleccion.HeaderBackColor = System.Drawing.Color.DarkGreen
        Me.dgSeleccion.HeaderFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.HeaderForeColor = System.Drawing.Color.White
        Me.dgSeleccion.LinkColor = System.Drawing.Color.DarkGreen
        Me.dgSeleccion.Location = New System.Drawing.Point(1, 1)
        Me.dgSeleccion.Name = "dgSeleccion"
        Me.dgSeleccion.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.dgSeleccion.ParentRowsForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.SelectionBackColor = System.Drawing.Color.DarkSeaGreen
        Me.dgSeleccion.SelectionForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.Size = New System.Drawing.Size(507, 308)
        Me.dgSeleccion.TabIndex = 246
        '
        'txtRS
        '
        Me.txtRS.BackColor = System.Drawing.Color.White
        Me.txtRS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRS.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtRS.Location = New System.Drawing.Point(88, 96)
        Me.txtRS.MaxLength = 5
        Me.txtRS.Name = "txtRS"
        Me.txtRS.Size = New System.Drawing.Size(45, 18)
        Me.txtRS.TabIndex = 186
        Me.txtRS.Tag = ""
        Me.txtRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.White
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVzu.Location = New System.Drawing.Point(88, 48)
        Me.txtVzu.MaxLength = 6
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(45, 18)
        Me.txtVzu.TabIndex = 207
        Me.txtVzu.Tag = ""
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLwaAB
        '
        Me.txtLwaAB.BackColor = System.Drawing.Color.White
        Me.txtLwaAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaAB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaAB.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtLwaAB.Location = New System.Drawing.Point(88, 144)
        Me.txtLwaAB.MaxLength = 5
        Me.txtLwaAB.Name = "txtLwaAB"
        Me.txtLwaAB.Size = New System.Drawing.Size(45, 18)
        Me.txtLwaAB.TabIndex = 235
        Me.txtLwaAB.Tag = ""
        Me.txtLwaAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtApt
        '
        Me.txtApt.BackColor = System.Drawing.Color.White
        Me.txtApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtApt.Location = New System.Drawing.Point(88, 72)
        Me.txtApt.MaxLength = 4
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(45, 18)
        Me.txtApt.TabIndex = 210
        Me.txtApt.Tag = ""
        Me.txtApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLwaST
        '
        Me.txtLwaST.BackColor = System.Drawing.Color.White
        Me.txtLwaST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwaST.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwaST.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtLwaST.Location = New System.Drawing.Point(88, 120)
        Me.txtLwaST.MaxLength = 5
        Me.txtLwaST.Name = "txtLwaST"
        Me.txtLwaST.Size = New System.Drawing.Size(45, 18)
        Me.txtLwaST.TabIndex = 182
        Me.txtLwaST.Tag = ""
        Me.txtLwaST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taRS
        '
        Me.taRS.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taRS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taRS.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taRS.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taRS.Location = New System.Drawing.Point(128, 96)
        Me.taRS.MaxLength = 5
        Me.taRS.Name = "taRS"
        Me.taRS.ReadOnly = True
        Me.taRS.Size = New System.Drawing.Size(45, 18)
        Me.taRS.TabIndex = 221
        Me.taRS.Tag = ""
        Me.taRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbVS
        '
        Me.rbVS.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.rbVS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbVS.Font = New System.Drawing.Font("Verdana", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVS.Location = New System.Drawing.Point(44, 98)
        Me.rbVS.Name = "rbVS"
        Me.rbVS.Size = New System.Drawing.Size(14, 14)
        Me.rbVS.TabIndex = 240
        Me.rbVS.UseVisualStyleBackColor = False
        '
        'rbVzu
        '
        Me.rbVzu.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.rbVzu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbVzu.Font = New System.Drawing.Font("Verdana", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVzu.Location = New System.Drawing.Point(44, 50)
        Me.rbVzu.Name = "rbVzu"
        Me.rbVzu.Size = New System.Drawing.Size(14, 14)
        Me.rbVzu.TabIndex = 239
        Me.rbVzu.UseVisualStyleBackColor = False
        '
        'picMB
        '
        Me.picMB.BackColor = System.Drawing.Color.White
        Me.picMB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMB.Location = New System.Drawing.Point(16, 176)
        Me.picMB.Name = "picMB"
        Me.picMB.Size = New System.Drawing.Size(200, 140)
        Me.picMB.TabIndex = 245
        Me.picMB.TabStop = False
        '
        'taLwaAB
        '
        Me.taLwaAB.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taLwaAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taLwaAB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taLwaAB.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taLwaAB.Location = New System.Drawing.Point(128, 144)
        Me.taLwaAB.MaxLength = 5
        Me.taLwaAB.Name = "taLwaAB"
        Me.taLwaAB.ReadOnly = True
        Me.taLwaAB.Size = New System.Drawing.Size(45, 18)
        Me.taLwaAB.TabIndex = 238
        Me.taLwaAB.Tag = ""
        Me.taLwaAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLwaAB
        '
        Me.lblLwaAB.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaAB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaAB.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaAB.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblLwaAB.Image = CType(resources.GetObject("lblLwaAB.Image"), System.Drawing.Image)
        Me.lblLwaAB.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwaAB.Location = New System.Drawing.Point(30, 144)
        Me.lblLwaAB.Name = "lblLwaAB"
        Me.lblLwaAB.Size = New System.Drawing.Size(64, 18)
        Me.lblLwaAB.TabIndex = 237
        Me.lblLwaAB.Tag = "12"
        Me.lblLwaAB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(176, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 18)
        Me.Label5.TabIndex = 236
        Me.Label5.Tag = "12"
        Me.Label5.Text = "dB(A)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'taVzu
        '
        Me.taVzu.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taVzu.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taVzu.Location = New System.Drawing.Point(128, 48)
        Me.taVzu.MaxLength = 6
        Me.taVzu.Name = "taVzu"
        Me.taVzu.ReadOnly = True
        Me.taVzu.Size = New System.Drawing.Size(45, 18)
        Me.taVzu.TabIndex = 225
        Me.taVzu.Tag = ""
        Me.taVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taApt
        '
        Me.taApt.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taApt.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taApt.Location = New System.Drawing.Point(128, 72)
        Me.taApt.MaxLength = 2
        Me.taApt.Name = "taApt"
        Me.taApt.ReadOnly = True
        Me.taApt.Size = New System.Drawing.Size(45, 18)
        Me.taApt.TabIndex = 226
        Me.taApt.Tag = ""
        Me.taApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'taLwaST
        '
        Me.taLwaST.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taLwaST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taLwaST.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taLwaST.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.taLwaST.Location = New System.Drawing.Point(128, 120)
        Me.taLwaST.MaxLength = 5
        Me.taLwaST.Name = "taLwaST"
        Me.taLwaST.ReadOnly = True
        Me.taLwaST.Size = New System.Drawing.Size(45, 18)
        Me.taLwaST.TabIndex = 219
        Me.taLwaST.Tag = ""
        Me.taLwaST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Location = New System.Drawing.Point(176, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 18)
        Me.Label13.TabIndex = 208
        Me.Label13.Tag = "12"
        Me.Label13.Text = "m³/h"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLwaST
        '
        Me.lblLwaST.BackColor = System.Drawing.Color.Transparent
        Me.lblLwaST.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwaST.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwaST.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblLwaST.Image = CType(resources.GetObject("lblLwaST.Image"), System.Drawing.Image)
        Me.lblLwaST.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLwaST.Location = New System.Drawing.Point(32, 120)
        Me.lblLwaST.Name = "lblLwaST"
        Me.lblLwaST.Size = New System.Drawing.Size(60, 18)
        Me.lblLwaST.TabIndex = 210
        Me.lblLwaST.Tag = "12"
        Me.lblLwaST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(176, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 18)
        Me.Label8.TabIndex = 183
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
        Me.Label11.Location = New System.Drawing.Point(176, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 18)
        Me.Label11.TabIndex = 211
        Me.Label11.Tag = "12"
        Me.Label11.Text = "Pa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lblApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblApt.Image = CType(resources.GetObject("lblApt.Image"), System.Drawing.Image)
        Me.lblApt.Location = New System.Drawing.Point(40, 72)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(56, 18)
        Me.lblApt.TabIndex = 212
        Me.lblApt.Tag = "12"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TaDiam
        '
        Me.TaDiam.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.TaDiam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TaDiam.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaDiam.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.TaDiam.Location = New System.Drawing.Point(128, 16)
        Me.TaDiam.MaxLength = 4
        Me.TaDiam.Name = "TaDiam"
        Me.TaDiam.ReadOnly = True
        Me.TaDiam.Size = New System.Drawing.Size(45, 18)
        Me.TaDiam.TabIndex = 244
        Me.TaDiam.Tag = ""
        Me.TaDiam.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiam
        '
        Me.lblDiam.BackColor = System.Drawing.Color.Transparent
        Me.lblDiam.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDiam.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiam.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblDiam.Location = New System.Drawing.Point(8, 16)
        Me.lblDiam.Name = "lblDiam"
        Me.lblDiam.Size = New System.Drawing.Size(40, 18)
        Me.lblDiam.TabIndex = 243
        Me.lblDiam.Tag = "12"
        Me.lblDiam.Text = "NW"
        Me.lblDiam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label16.Location = New System.Drawing.Point(176, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 18)
        Me.Label16.TabIndex = 241
        Me.Label16.Tag = "12"
        Me.Label16.Text = "mm"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRS
        '
        Me.lblRS.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lblRS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRS.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblRS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRS.Location = New System.Drawing.Point(40, 96)
        Me.lblRS.Name = "lblRS"
        Me.lblRS.Size = New System.Drawing.Size(56, 18)
        Me.lblRS.TabIndex = 209
        Me.lblRS.Tag = "12"
        Me.lblRS.Text = "RS"
        Me.lblRS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVzu
        '
        Me.lblVzu.BackColor = System.Drawing.Color.FromArgb(156, 195, 175)
        Me.lblVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVzu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVzu.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVzu.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblVzu.Image = CType(resources.GetObject("lblVzu.Image"), System.Drawing.Image)
        Me.lblVzu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVzu.Location = New System.Drawing.Point(40, 48)
        Me.lblVzu.Name = "lblVzu"
        Me.lblVzu.Size = New System.Drawing.Size(56, 18)
        Me.lblVzu.TabIndex = 209
        Me.lblVzu.Tag = "12"
        Me.lblVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lstDiam
        '
        Me.lstDiam.BackColor = System.Drawing.Color.White
        Me.lstDiam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDiam.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDiam.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lstDiam.ItemHeight = 18
        Me.lstDiam.Items.AddRange(New Object() {"=", "<", ">"})
        Me.lstDiam.Location = New System.Drawing.Point(56, 16)
        Me.lstDiam.Name = "lstDiam"
        Me.lstDiam.ScrollAlwaysVisible = True
        Me.lstDiam.Size = New System.Drawing.Size(32, 20)
        Me.lstDiam.TabIndex = 252
        '
        'spnRegulacion
        '
        Me.spnRegulacion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnRegulacion.Controls.Add(Me.lblIntervalo)
        Me.spnRegulacion.Controls.Add(Me.txtVZUmin)
        Me.spnRegulacion.Controls.Add(Me.lblVZUmin)
        Me.spnRegulacion.Controls.Add(Me.txtVZUMax)
        Me.spnRegulacion.Controls.Add(Me.lblVZUmax)
        Me.spnRegulacion.Controls.Add(Me.picRegla)
        Me.spnRegulacion.Controls.Add(Me.lblres1)
        Me.spnRegulacion.Controls.Add(Me.txtDbares2)
        Me.spnRegulacion.Controls.Add(Me.txtDbares1)
        Me.spnRegulacion.Controls.Add(Me.lblres2)
        Me.spnRegulacion.Controls.Add(Me.Label19)
        Me.spnRegulacion.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnRegulacion.Location = New System.Drawing.Point(10, 48)
        Me.spnRegulacion.Name = "spnRegulacion"
        Me.spnRegulacion.Size = New System.Drawing.Size(242, 66)
        Me.spnRegulacion.TabIndex = 271
        Me.spnRegulacion.Tag = "Regulacion"
        '
        'lblIntervalo
        '
        Me.lblIntervalo.BackColor = System.Drawing.Color.Transparent
        Me.lblIntervalo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblIntervalo.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntervalo.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblIntervalo.Location = New System.Drawing.Point(584, 8)
        Me.lblIntervalo.Name = "lblIntervalo"
        Me.lblIntervalo.Size = New System.Drawing.Size(160, 8)
        Me.lblIntervalo.TabIndex = 321
        Me.lblIntervalo.Tag = "12"
        Me.lblIntervalo.Text = "Intervalo"
        Me.lblIntervalo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVZUmin
        '
        Me.txtVZUmin.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVZUmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZUmin.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUmin.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVZUmin.Location = New System.Drawing.Point(680, 24)
        Me.txtVZUmin.MaxLength = 4
        Me.txtVZUmin.Name = "txtVZUmin"
        Me.txtVZUmin.ReadOnly = True
        Me.txtVZUmin.Size = New System.Drawing.Size(56, 18)
        Me.txtVZUmin.TabIndex = 319
        Me.txtVZUmin.Tag = ""
        Me.txtVZUmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVZUmin
        '
        Me.lblVZUmin.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUmin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUmin.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmin.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblVZUmin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmin.Location = New System.Drawing.Point(656, 24)
        Me.lblVZUmin.Name = "lblVZUmin"
        Me.lblVZUmin.Size = New System.Drawing.Size(32, 8)
        Me.lblVZUmin.TabIndex = 318
        Me.lblVZUmin.Tag = "12"
        Me.lblVZUmin.Text = "Min."
        Me.lblVZUmin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVZUMax
        '
        Me.txtVZUMax.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtVZUMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVZUMax.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVZUMax.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVZUMax.Location = New System.Drawing.Point(680, 40)
        Me.txtVZUMax.MaxLength = 4
        Me.txtVZUMax.Name = "txtVZUMax"
        Me.txtVZUMax.ReadOnly = True
        Me.txtVZUMax.Size = New System.Drawing.Size(56, 18)
        Me.txtVZUMax.TabIndex = 317
        Me.txtVZUMax.Tag = ""
        Me.txtVZUMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVZUmax
        '
        Me.lblVZUmax.BackColor = System.Drawing.Color.Transparent
        Me.lblVZUmax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZUmax.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZUmax.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblVZUmax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVZUmax.Location = New System.Drawing.Point(656, 40)
        Me.lblVZUmax.Name = "lblVZUmax"
        Me.lblVZUmax.Size = New System.Drawing.Size(32, 8)
        Me.lblVZUmax.TabIndex = 316
        Me.lblVZUmax.Tag = "12"
        Me.lblVZUmax.Text = "Max."
        Me.lblVZUmax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picRegla
        '
        Me.picRegla.BackColor = System.Drawing.Color.White
        Me.picRegla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRegla.Image = CType(resources.GetObject("picRegla.Image"), System.Drawing.Image)
        Me.picRegla.Location = New System.Drawing.Point(199, 8)
        Me.picRegla.Name = "picRegla"
        Me.picRegla.Size = New System.Drawing.Size(420, 60)
        Me.picRegla.TabIndex = 309
        Me.picRegla.TabStop = False
        '
        'lblres1
        '
        Me.lblres1.BackColor = System.Drawing.Color.Transparent
        Me.lblres1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblres1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblres1.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblres1.Location = New System.Drawing.Point(8, 24)
        Me.lblres1.Name = "lblres1"
        Me.lblres1.Size = New System.Drawing.Size(136, 16)
        Me.lblres1.TabIndex = 304
        Me.lblres1.Tag = "12"
        Me.lblres1.Text = "Ruido de flujo"
        Me.lblres1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDbares2
        '
        Me.txtDbares2.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtDbares2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDbares2.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDbares2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtDbares2.Location = New System.Drawing.Point(146, 48)
        Me.txtDbares2.MaxLength = 4
        Me.txtDbares2.Name = "txtDbares2"
        Me.txtDbares2.ReadOnly = True
        Me.txtDbares2.Size = New System.Drawing.Size(48, 18)
        Me.txtDbares2.TabIndex = 303
        Me.txtDbares2.Tag = ""
        Me.txtDbares2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDbares1
        '
        Me.txtDbares1.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.txtDbares1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDbares1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDbares1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtDbares1.Location = New System.Drawing.Point(146, 24)
        Me.txtDbares1.MaxLength = 4
        Me.txtDbares1.Name = "txtDbares1"
        Me.txtDbares1.ReadOnly = True
        Me.txtDbares1.Size = New System.Drawing.Size(48, 18)
        Me.txtDbares1.TabIndex = 302
        Me.txtDbares1.Tag = ""
        Me.txtDbares1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblres2
        '
        Me.lblres2.BackColor = System.Drawing.Color.Transparent
        Me.lblres2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblres2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblres2.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblres2.Location = New System.Drawing.Point(8, 48)
        Me.lblres2.Name = "lblres2"
        Me.lblres2.Size = New System.Drawing.Size(136, 16)
        Me.lblres2.TabIndex = 301
        Me.lblres2.Tag = "12"
        Me.lblres2.Text = "Ruido radiado"
        Me.lblres2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Location = New System.Drawing.Point(150, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 10)
        Me.Label19.TabIndex = 300
        Me.Label19.Tag = "12"
        Me.Label19.Text = "dB(A)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.FromArgb(238, 238, 238)
        Me.Botonera.Location = New System.Drawing.Point(408, 8)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.Size = New System.Drawing.Size(346, 36)
        Me.Botonera.TabIndex = 270
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'lblContador
        '
        Me.lblContador.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContador.Location = New System.Drawing.Point(16, 453)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(128, 23)
        Me.lblContador.TabIndex = 231
        Me.lblContador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFiltroText
        '
        Me.lblFiltroText.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltroText.Location = New System.Drawing.Point(152, 453)
        Me.lblFiltroText.Name = "lblFiltroText"
        Me.lblFiltroText.Size = New System.Drawing.Size(237, 23)
        Me.lblFiltroText.TabIndex = 232
        Me.lblFiltroText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mbImg
        '
        Me.mbImg.ImageStream = CType(resources.GetObject("mbImg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.mbImg.TransparentColor = System.Drawing.Color.Transparent
        Me.mbImg.Images.SetKeyName(0, "")
        '
        'tbTecnico
        '
        Me.tbTecnico.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbTecnico.AutoSize = False
        Me.tbTecnico.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnCalculo, Me.btnLimpia, Me.S1, Me.btnFiltroSi, Me.btnFiltroNo, Me.S2, Me.btnSd, Me.btnProyecto, Me.btnFicha, Me.btnAlmacen, Me.btnCoger, Me.S3, Me.btnSalir})
        Me.tbTecnico.ButtonSize = New System.Drawing.Size(24, 24)
        Me.tbTecnico.Divider = False
        Me.tbTecnico.Dock = System.Windows.Forms.DockStyle.None
        Me.tbTecnico.DropDownArrows = True
        Me.tbTecnico.ImageList = Me.botones
        Me.tbTecnico.Location = New System.Drawing.Point(415, 447)
        Me.tbTecnico.Name = "tbTecnico"
        Me.tbTecnico.ShowToolTips = True
        Me.tbTecnico.Size = New System.Drawing.Size(336, 28)
        Me.tbTecnico.TabIndex = 280
        '
        'btnCalculo
        '
        Me.btnCalculo.ImageIndex = 0
        Me.btnCalculo.Name = "btnCalculo"
        Me.btnCalculo.Tag = "calculo"
        '
        'btnLimpia
        '
        Me.btnLimpia.ImageIndex = 1
        Me.btnLimpia.Name = "btnLimpia"
        Me.btnLimpia.Tag = "limpia"
        '
        'S1
        '
        Me.S1.Enabled = False
        Me.S1.Name = "S1"
        Me.S1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.S1.Tag = "s1"
        '
        'btnFiltroSi
        '
        Me.btnFiltroSi.ImageIndex = 2
        Me.btnFiltroSi.Name = "btnFiltroSi"
        Me.btnFiltroSi.Tag = "FiltroSi"
        '
        'btnFiltroNo
        '
        Me.btnFiltroNo.ImageIndex = 3
        Me.btnFiltroNo.Name = "btnFiltroNo"
        Me.btnFiltroNo.Tag = "FiltroNo"
        '
        'S2
        '
        Me.S2.Enabled = False
        Me.S2.Name = "S2"
        Me.S2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.S2.Tag = "s2"
        '
        'btnSd
        '
        Me.btnSd.Enabled = False
        Me.btnSd.ImageIndex = 4
        Me.btnSd.Name = "btnSd"
        Me.btnSd.Tag = "silenciador"
        '
        'btnProyecto
        '
        Me.btnProyecto.ImageIndex = 5
        Me.btnProyecto.Name = "btnProyecto"
        Me.btnProyecto.Tag = "proyecto"
        '
        'btnFicha
        '
        Me.btnFicha.ImageIndex = 6
        Me.btnFicha.Name = "btnFicha"
        Me.btnFicha.Tag = "ficha"
        '
        'btnAlmacen
        '
        Me.btnAlmacen.ImageIndex = 7
        Me.btnAlmacen.Name = "btnAlmacen"
        Me.btnAlmacen.Tag = "almacen"
        '
        'btnCoger
        '
        Me.btnCoger.ImageIndex = 8
        Me.btnCoger.Name = "btnCoger"
        Me.btnCoger.Tag = "coger"
        '
        'S3
        '
        Me.S3.Enabled = False
        Me.S3.Name = "S3"
        Me.S3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.S3.Tag = "s3"
        '
        'btnSalir
        '
        Me.btnSalir.ImageIndex = 9
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Tag = "salir"
        '
        'botones
        '
        Me.botones.ImageStream = CType(resources.GetObject("botones.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.botones.TransparentColor = System.Drawing.Color.Transparent
        Me.botones.Images.SetKeyName(0, "")
        Me.botones.Images.SetKeyName(1, "")
        Me.botones.Images.SetKeyName(2, "")
        Me.botones.Images.SetKeyName(3, "")
        Me.botones.Images.SetKeyName(4, "")
        Me.botones.Images.SetKeyName(5, "")
        Me.botones.Images.SetKeyName(6, "")
        Me.botones.Images.SetKeyName(7, "")
        Me.botones.Images.SetKeyName(8, "")
        Me.botones.Images.SetKeyName(9, "")
        '
        'spnImg
        '
        Me.spnImg.BackColor = System.Drawing.Color.White
        Me.spnImg.Controls.Add(Me.visorHtml)
        Me.spnImg.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnImg.Location = New System.Drawing.Point(650, 50)
        Me.spnImg.Name = "spnImg"
        Me.spnImg.Padding = New System.Windows.Forms.Padding(1)
        Me.spnImg.Size = New System.Drawing.Size(104, 48)
        Me.spnImg.TabIndex = 282
        Me.spnImg.Tag = "Imagenes"
        '
        'visorHtml
        '
        Me.visorHtml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.visorHtml.Location = New System.Drawing.Point(1, 1)
        Me.visorHtml.MinimumSize = New System.Drawing.Size(20, 20)
        Me.visorHtml.Name = "visorHtml"
        Me.visorHtml.Size = New System.Drawing.Size(102, 46)
        Me.visorHtml.TabIndex = 1
        '
        'frmMBM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.ClientSize = New System.Drawing.Size(759, 477)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMBM"
        Me.hpForm.SetShowHelp(Me, True)
        Me.Text = "frmMBM"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnDimension.ResumeLayout(False)
        Me.pnDimension.PerformLayout()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnRegulacion.ResumeLayout(False)
        Me.spnRegulacion.PerformLayout()
        CType(Me.picRegla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnDimension As System.Windows.Forms.Panel
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents lblFiltroText As System.Windows.Forms.Label
    Friend WithEvents TaDiam As System.Windows.Forms.TextBox
    Friend WithEvents rbVS As System.Windows.Forms.RadioButton
    Friend WithEvents rbVzu As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents taVzu As System.Windows.Forms.TextBox
    Friend WithEvents taApt As System.Windows.Forms.TextBox
    Friend WithEvents txtVzu As System.Windows.Forms.TextBox
    Friend WithEvents txtApt As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblDiam As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents taLwaAB As System.Windows.Forms.TextBox
    Friend WithEvents txtLwaAB As System.Windows.Forms.TextBox
    Friend WithEvents taLwaST As System.Windows.Forms.TextBox
    Friend WithEvents txtLwaST As System.Windows.Forms.TextBox
    Friend WithEvents lblLwaAB As System.Windows.Forms.Label
    Friend WithEvents lblLwaST As System.Windows.Forms.Label
    Friend WithEvents lstDiam As System.Windows.Forms.ListBox
    Friend WithEvents txtDiam As belvovia.controles.FlatComboBox
    Friend WithEvents mbImg As System.Windows.Forms.ImageList
    Friend WithEvents picMB As System.Windows.Forms.PictureBox
    Friend WithEvents Botonera As belvovia.controles.ControlesUsuario.VectorBotones
    Friend WithEvents spnRegulacion As System.Windows.Forms.Panel
    Friend WithEvents lblres1 As System.Windows.Forms.Label
    Friend WithEvents txtDbares2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDbares1 As System.Windows.Forms.TextBox
    Friend WithEvents lblres2 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents dgSeleccion As belvovia.controles.nuevoDG
    Friend WithEvents picRegla As System.Windows.Forms.PictureBox
    Friend WithEvents lblRS As System.Windows.Forms.Label
    Friend WithEvents txtVZUmin As System.Windows.Forms.TextBox
    Friend WithEvents lblVZUmin As System.Windows.Forms.Label
    Friend WithEvents txtVZUMax As System.Windows.Forms.TextBox
    Friend WithEvents lblVZUmax As System.Windows.Forms.Label
    Friend WithEvents tbTecnico As System.Windows.Forms.ToolBar
    Friend WithEvents btnCalculo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLimpia As System.Windows.Forms.ToolBarButton
    Friend WithEvents S1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFiltroSi As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFiltroNo As System.Windows.Forms.ToolBarButton
    Friend WithEvents S2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProyecto As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFicha As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAlmacen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCoger As System.Windows.Forms.ToolBarButton
    Friend WithEvents S3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents botones As System.Windows.Forms.ImageList
    Friend WithEvents txtRS As System.Windows.Forms.TextBox
    Friend WithEvents taRS As System.Windows.Forms.TextBox
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents lblIntervalo As System.Windows.Forms.Label
End Class
