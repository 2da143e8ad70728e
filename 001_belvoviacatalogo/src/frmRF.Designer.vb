<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRF

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRF))
        Me.Botonera = New controles.ControlesUsuario.VectorBotones()
        Me.spnInicio = New System.Windows.Forms.Panel()
        Me.tbTecnico = New System.Windows.Forms.ToolBar()
        Me.btnInforma = New System.Windows.Forms.ToolBarButton()
        Me.s0 = New System.Windows.Forms.ToolBarButton()
        Me.btnCalculo = New System.Windows.Forms.ToolBarButton()
        Me.btnLimpia = New System.Windows.Forms.ToolBarButton()
        Me.S1 = New System.Windows.Forms.ToolBarButton()
        Me.btnFiltroSi = New System.Windows.Forms.ToolBarButton()
        Me.btnFiltroNo = New System.Windows.Forms.ToolBarButton()
        Me.S2 = New System.Windows.Forms.ToolBarButton()
        Me.btnConfor = New System.Windows.Forms.ToolBarButton()
        Me.btnProyecto = New System.Windows.Forms.ToolBarButton()
        Me.btnFicha = New System.Windows.Forms.ToolBarButton()
        Me.btnAlmacen = New System.Windows.Forms.ToolBarButton()
        Me.btnCoger = New System.Windows.Forms.ToolBarButton()
        Me.S3 = New System.Windows.Forms.ToolBarButton()
        Me.btnSalir = New System.Windows.Forms.ToolBarButton()
        Me.botones = New System.Windows.Forms.ImageList(Me.components)
        Me.RFImg = New System.Windows.Forms.ImageList(Me.components)
        Me.figLis = New System.Windows.Forms.ImageList(Me.components)
        Me.pnDimension = New System.Windows.Forms.Panel()
        Me.lblVstirn = New System.Windows.Forms.Label()
        Me.lblVstirn_U = New System.Windows.Forms.Label()
        Me.taVstirn = New System.Windows.Forms.Label()
        Me.txtVstirn = New System.Windows.Forms.TextBox()
        Me.lblVZU = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.taVzu = New System.Windows.Forms.Label()
        Me.taLwa = New System.Windows.Forms.Label()
        Me.taApt = New System.Windows.Forms.Label()
        Me.lblApt = New System.Windows.Forms.Label()
        Me.lblLwa = New System.Windows.Forms.Label()
        Me.txtVzu = New System.Windows.Forms.TextBox()
        Me.txtLwa = New System.Windows.Forms.TextBox()
        Me.txtApt = New System.Windows.Forms.TextBox()
        Me.pnGrid = New System.Windows.Forms.Panel()
        Me.dgSeleccion = New controles.nuevoDG()
        Me.pnImagen = New System.Windows.Forms.Panel()
        Me.lblRetorno = New System.Windows.Forms.Label()
        Me.picRF = New System.Windows.Forms.PictureBox()
        Me.lblFiltroText = New System.Windows.Forms.Label()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.spnImg = New System.Windows.Forms.Panel()
        Me.visorHtml = New System.Windows.Forms.WebBrowser()
        Me.pnTotal.SuspendLayout()
        Me.pnDimension.SuspendLayout()
        Me.pnGrid.SuspendLayout()
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnImagen.SuspendLayout()
        CType(Me.picRF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnImg.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnTotal
        '
        Me.pnTotal.Controls.Add(Me.spnInicio)
        Me.pnTotal.Controls.Add(Me.lblFiltroText)
        Me.pnTotal.Controls.Add(Me.lblContador)
        Me.pnTotal.Controls.Add(Me.tbTecnico)
        Me.pnTotal.Controls.Add(Me.spnImg)
        Me.pnTotal.Controls.Add(Me.Botonera)
        Me.pnTotal.Controls.Add(Me.pnDimension)
        Me.pnTotal.Size = New System.Drawing.Size(759, 482)
        Me.pnTotal.Controls.SetChildIndex(Me.pnDimension, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.Botonera, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.spnImg, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.tbTecnico, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblContador, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.lblFiltroText, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.spnInicio, 0)
        Me.pnTotal.Controls.SetChildIndex(Me.miTitulo, 0)
        '
        'Botonera
        '
        Me.Botonera.BackColor = System.Drawing.Color.FromArgb(238, 238, 238)
        Me.Botonera.Location = New System.Drawing.Point(408, 4)
        Me.Botonera.Name = "Botonera"
        Me.Botonera.Size = New System.Drawing.Size(344, 36)
        Me.Botonera.TabIndex = 0
        Me.Botonera.valores = CType(resources.GetObject("Botonera.valores"), System.Collections.Hashtable)
        '
        'spnInicio
        '
        Me.spnInicio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spnInicio.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnInicio.Location = New System.Drawing.Point(10, 40)
        Me.spnInicio.Name = "spnInicio"
        Me.spnInicio.Size = New System.Drawing.Size(744, 90)
        Me.spnInicio.TabIndex = 236
        Me.spnInicio.Tag = "spnInicio"
        '
        'tbTecnico
        '
        Me.tbTecnico.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbTecnico.AutoSize = False
        Me.tbTecnico.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnInforma, Me.s0, Me.btnCalculo, Me.btnLimpia, Me.S1, Me.btnFiltroSi, Me.btnFiltroNo, Me.S2, Me.btnConfor, Me.btnProyecto, Me.btnFicha, Me.btnAlmacen, Me.btnCoger, Me.S3, Me.btnSalir})
        Me.tbTecnico.ButtonSize = New System.Drawing.Size(24, 24)
        Me.tbTecnico.Divider = False
        Me.tbTecnico.Dock = System.Windows.Forms.DockStyle.None
        Me.tbTecnico.DropDownArrows = True
        Me.tbTecnico.ImageList = Me.botones
        Me.tbTecnico.Location = New System.Drawing.Point(376, 444)
        Me.tbTecnico.Name = "tbTecnico"
        Me.tbTecnico.ShowToolTips = True
        Me.tbTecnico.Size = New System.Drawing.Size(376, 28)
        Me.tbTecnico.TabIndex = 267
        '
        'btnInforma
        '
        Me.btnInforma.ImageIndex = 0
        Me.btnInforma.Name = "btnInforma"
        Me.btnInforma.Tag = "informa"
        '
        's0
        '
        Me.s0.Name = "s0"
        Me.s0.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.s0.Tag = "s0"
        '
        'btnCalculo
        '
        Me.btnCalculo.ImageIndex = 1
        Me.btnCalculo.Name = "btnCalculo"
        Me.btnCalculo.Tag = "calculo"
        '
        'btnLimpia
        '
        Me.btnLimpia.ImageIndex = 2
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
        Me.btnFiltroSi.ImageIndex = 3
        Me.btnFiltroSi.Name = "btnFiltroSi"
        Me.btnFiltroSi.Tag = "FiltroSi"
        '
        'btnFiltroNo
        '
        Me.btnFiltroNo.ImageIndex = 4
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
        'btnConfor
        '
        Me.btnConfor.ImageIndex = 5
        Me.btnConfor.Name = "btnConfor"
        Me.btnConfor.Tag = "confor"
        '
        'btnProyecto
        '
        Me.btnProyecto.ImageIndex = 6
        Me.btnProyecto.Name = "btnProyecto"
        Me.btnProyecto.Tag = "proyecto"
        '
        'btnFicha
        '
        Me.btnFicha.ImageIndex = 7
        Me.btnFicha.Name = "btnFicha"
        Me.btnFicha.Tag = "ficha"
        '
        'btnAlmacen
        '
        Me.btnAlmacen.ImageIndex = 8
        Me.btnAlmacen.Name = "btnAlmacen"
        Me.btnAlmacen.Tag = "almacen"
        '
        'btnCoger
        '
        Me.btnCoger.ImageIndex = 9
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
        Me.btnSalir.ImageIndex = 10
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
        Me.botones.Images.SetKeyName(5, "confor.gif")
        Me.botones.Images.SetKeyName(6, "")
        Me.botones.Images.SetKeyName(7, "")
        Me.botones.Images.SetKeyName(8, "")
        Me.botones.Images.SetKeyName(9, "")
        Me.botones.Images.SetKeyName(10, "")
        '
        'RFImg
        '
        Me.RFImg.ImageStream = CType(resources.GetObject("RFImg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.RFImg.TransparentColor = System.Drawing.Color.Transparent
        Me.RFImg.Images.SetKeyName(0, "RF.gif")
        '
        'figLis
        '
        Me.figLis.ImageStream = CType(resources.GetObject("figLis.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.figLis.TransparentColor = System.Drawing.Color.Transparent
        Me.figLis.Images.SetKeyName(0, "")
        Me.figLis.Images.SetKeyName(1, "")
        Me.figLis.Images.SetKeyName(2, "")
        Me.figLis.Images.SetKeyName(3, "")
        '
        'pnDimension
        '
        Me.pnDimension.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnDimension.Controls.Add(Me.lblVstirn)
        Me.pnDimension.Controls.Add(Me.lblVstirn_U)
        Me.pnDimension.Controls.Add(Me.taVstirn)
        Me.pnDimension.Controls.Add(Me.txtVstirn)
        Me.pnDimension.Controls.Add(Me.lblVZU)
        Me.pnDimension.Controls.Add(Me.Label11)
        Me.pnDimension.Controls.Add(Me.Label8)
        Me.pnDimension.Controls.Add(Me.Label13)
        Me.pnDimension.Controls.Add(Me.taVzu)
        Me.pnDimension.Controls.Add(Me.taLwa)
        Me.pnDimension.Controls.Add(Me.taApt)
        Me.pnDimension.Controls.Add(Me.lblApt)
        Me.pnDimension.Controls.Add(Me.lblLwa)
        Me.pnDimension.Controls.Add(Me.txtVzu)
        Me.pnDimension.Controls.Add(Me.txtLwa)
        Me.pnDimension.Controls.Add(Me.txtApt)
        Me.pnDimension.Controls.Add(Me.pnGrid)
        Me.pnDimension.Controls.Add(Me.pnImagen)
        Me.pnDimension.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnDimension.Location = New System.Drawing.Point(10, 130)
        Me.pnDimension.Name = "pnDimension"
        Me.pnDimension.Size = New System.Drawing.Size(744, 308)
        Me.pnDimension.TabIndex = 331
        '
        'lblVstirn
        '
        Me.lblVstirn.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirn.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirn.ForeColor = System.Drawing.Color.Green
        Me.lblVstirn.Image = My.Resources.Resources.Vstirn
        Me.lblVstirn.Location = New System.Drawing.Point(231, 8)
        Me.lblVstirn.Name = "lblVstirn"
        Me.lblVstirn.Size = New System.Drawing.Size(36, 18)
        Me.lblVstirn.TabIndex = 345
        Me.lblVstirn.Tag = "12"
        Me.lblVstirn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVstirn_U
        '
        Me.lblVstirn_U.BackColor = System.Drawing.Color.Transparent
        Me.lblVstirn_U.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVstirn_U.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVstirn_U.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.lblVstirn_U.Location = New System.Drawing.Point(229, 31)
        Me.lblVstirn_U.Name = "lblVstirn_U"
        Me.lblVstirn_U.Size = New System.Drawing.Size(48, 10)
        Me.lblVstirn_U.TabIndex = 344
        Me.lblVstirn_U.Tag = "12"
        Me.lblVstirn_U.Text = "m/s"
        Me.lblVstirn_U.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'taVstirn
        '
        Me.taVstirn.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taVstirn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taVstirn.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taVstirn.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.taVstirn.Location = New System.Drawing.Point(229, 62)
        Me.taVstirn.Name = "taVstirn"
        Me.taVstirn.Size = New System.Drawing.Size(48, 18)
        Me.taVstirn.TabIndex = 343
        Me.taVstirn.Tag = My.Resources.DISA300.Combinaciones
        Me.taVstirn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVstirn
        '
        Me.txtVstirn.BackColor = System.Drawing.Color.White
        Me.txtVstirn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVstirn.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVstirn.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVstirn.Location = New System.Drawing.Point(229, 46)
        Me.txtVstirn.MaxLength = 30
        Me.txtVstirn.Name = "txtVstirn"
        Me.txtVstirn.Size = New System.Drawing.Size(48, 18)
        Me.txtVstirn.TabIndex = 342
        Me.txtVstirn.Tag = "Vstirn"
        Me.txtVstirn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVZU
        '
        Me.lblVZU.BackColor = System.Drawing.Color.Transparent
        Me.lblVZU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVZU.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVZU.ForeColor = System.Drawing.Color.Green
        Me.lblVZU.Image = My.Resources.Resources.Vab
        Me.lblVZU.Location = New System.Drawing.Point(278, 8)
        Me.lblVZU.Name = "lblVZU"
        Me.lblVZU.Size = New System.Drawing.Size(48, 18)
        Me.lblVZU.TabIndex = 337
        Me.lblVZU.Tag = "12"
        Me.lblVZU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label11.Location = New System.Drawing.Point(363, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 10)
        Me.Label11.TabIndex = 260
        Me.Label11.Tag = "12"
        Me.Label11.Text = "Pa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label8.Location = New System.Drawing.Point(323, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 10)
        Me.Label8.TabIndex = 259
        Me.Label8.Tag = "12"
        Me.Label8.Text = "dB(A)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me.Label13.Location = New System.Drawing.Point(276, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 10)
        Me.Label13.TabIndex = 258
        Me.Label13.Tag = "12"
        Me.Label13.Text = "m³/h"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'taVzu
        '
        Me.taVzu.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taVzu.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.taVzu.Location = New System.Drawing.Point(276, 62)
        Me.taVzu.Name = "taVzu"
        Me.taVzu.Size = New System.Drawing.Size(48, 18)
        Me.taVzu.TabIndex = 188
        Me.taVzu.Tag = My.Resources.NBS150.Combinaciones
        Me.taVzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'taLwa
        '
        Me.taLwa.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taLwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taLwa.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.taLwa.Location = New System.Drawing.Point(323, 62)
        Me.taLwa.Name = "taLwa"
        Me.taLwa.Size = New System.Drawing.Size(42, 18)
        Me.taLwa.TabIndex = 190
        Me.taLwa.Tag = My.Resources.NBS150.Combinaciones
        Me.taLwa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'taApt
        '
        Me.taApt.BackColor = System.Drawing.Color.FromArgb(255, 255, 210)
        Me.taApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.taApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.taApt.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.taApt.Location = New System.Drawing.Point(363, 62)
        Me.taApt.Name = "taApt"
        Me.taApt.Size = New System.Drawing.Size(42, 18)
        Me.taApt.TabIndex = 194
        Me.taApt.Tag = My.Resources.NBS150.Combinaciones
        Me.taApt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApt
        '
        Me.lblApt.BackColor = System.Drawing.Color.Transparent
        Me.lblApt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApt.ForeColor = System.Drawing.Color.Green
        Me.lblApt.Image = My.Resources.Resources.ΔPt
        Me.lblApt.Location = New System.Drawing.Point(363, 8)
        Me.lblApt.Name = "lblApt"
        Me.lblApt.Size = New System.Drawing.Size(42, 18)
        Me.lblApt.TabIndex = 179
        Me.lblApt.Tag = "14"
        Me.lblApt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLwa
        '
        Me.lblLwa.BackColor = System.Drawing.Color.Transparent
        Me.lblLwa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLwa.ForeColor = System.Drawing.Color.Green
        Me.lblLwa.Image = My.Resources.Resources.Lwa
        Me.lblLwa.Location = New System.Drawing.Point(323, 8)
        Me.lblLwa.Name = "lblLwa"
        Me.lblLwa.Size = New System.Drawing.Size(42, 18)
        Me.lblLwa.TabIndex = 175
        Me.lblLwa.Tag = "13"
        Me.lblLwa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVzu
        '
        Me.txtVzu.BackColor = System.Drawing.Color.White
        Me.txtVzu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVzu.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtVzu.Location = New System.Drawing.Point(276, 46)
        Me.txtVzu.MaxLength = 30
        Me.txtVzu.Name = "txtVzu"
        Me.txtVzu.Size = New System.Drawing.Size(48, 18)
        Me.txtVzu.TabIndex = 163
        Me.txtVzu.Tag = "Vzu"
        Me.txtVzu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLwa
        '
        Me.txtLwa.BackColor = System.Drawing.Color.White
        Me.txtLwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLwa.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLwa.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtLwa.Location = New System.Drawing.Point(323, 46)
        Me.txtLwa.MaxLength = 30
        Me.txtLwa.Name = "txtLwa"
        Me.txtLwa.Size = New System.Drawing.Size(42, 18)
        Me.txtLwa.TabIndex = 168
        Me.txtLwa.Tag = "Lwa"
        Me.txtLwa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtApt
        '
        Me.txtApt.BackColor = System.Drawing.Color.White
        Me.txtApt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApt.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        Me.txtApt.Location = New System.Drawing.Point(363, 46)
        Me.txtApt.MaxLength = 30
        Me.txtApt.Name = "txtApt"
        Me.txtApt.Size = New System.Drawing.Size(42, 18)
        Me.txtApt.TabIndex = 176
        Me.txtApt.Tag = "Apt"
        Me.txtApt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.dgSeleccion)
        Me.pnGrid.Location = New System.Drawing.Point(229, 86)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(507, 208)
        Me.pnGrid.TabIndex = 332
        '
        'dgSeleccion
        '
        Me.dgSeleccion.AlternatingBackColor = System.Drawing.Color.White
        Me.dgSeleccion.BackColor = System.Drawing.Color.White
        Me.dgSeleccion.BackgroundColor = System.Drawing.Color.White
        Me.dgSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgSeleccion.CaptionBackColor = System.Drawing.Color.FromArgb(160, 160, 160)
        Me.dgSeleccion.CaptionFont = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSeleccion.CaptionForeColor = System.Drawing.Color.Black
        Me.dgSeleccion.DataMember = My.Resources.NBS150.Combinaciones
        Me.dgSeleccion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSeleccion.FlatMode = True
        Me.dgSeleccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.dgSeleccion.Size = New System.Drawing.Size(507, 208)
        Me.dgSeleccion.TabIndex = 329
        '
        'pnImagen
        '
        Me.pnImagen.BackColor = System.Drawing.Color.White
        Me.pnImagen.Controls.Add(Me.lblRetorno)
        Me.pnImagen.Controls.Add(Me.picRF)
        Me.pnImagen.Location = New System.Drawing.Point(4, 6)
        Me.pnImagen.Name = "pnImagen"
        Me.pnImagen.Size = New System.Drawing.Size(221, 288)
        Me.pnImagen.TabIndex = 336
        '
        'lblRetorno
        '
        Me.lblRetorno.BackColor = System.Drawing.Color.Transparent
        Me.lblRetorno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblRetorno.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetorno.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
        Me.lblRetorno.Location = New System.Drawing.Point(10, 246)
        Me.lblRetorno.Name = "lblRetorno"
        Me.lblRetorno.Size = New System.Drawing.Size(200, 33)
        Me.lblRetorno.TabIndex = 335
        Me.lblRetorno.Tag = "12"
        Me.lblRetorno.Text = "Retorno"
        Me.lblRetorno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picRF
        '
        Me.picRF.BackColor = System.Drawing.Color.White
        Me.picRF.Location = New System.Drawing.Point(10, 4)
        Me.picRF.Name = "picRF"
        Me.picRF.Size = New System.Drawing.Size(200, 140)
        Me.picRF.TabIndex = 302
        Me.picRF.TabStop = False
        '
        'lblFiltroText
        '
        Me.lblFiltroText.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltroText.Location = New System.Drawing.Point(143, 446)
        Me.lblFiltroText.Name = "lblFiltroText"
        Me.lblFiltroText.Size = New System.Drawing.Size(224, 23)
        Me.lblFiltroText.TabIndex = 333
        Me.lblFiltroText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblContador
        '
        Me.lblContador.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContador.Location = New System.Drawing.Point(15, 446)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(128, 23)
        Me.lblContador.TabIndex = 332
        Me.lblContador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spnImg
        '
        Me.spnImg.BackColor = System.Drawing.Color.White
        Me.spnImg.Controls.Add(Me.visorHtml)
        Me.spnImg.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnImg.Location = New System.Drawing.Point(662, 40)
        Me.spnImg.Name = "spnImg"
        Me.spnImg.Size = New System.Drawing.Size(90, 84)
        Me.spnImg.TabIndex = 334
        Me.spnImg.Tag = "Imagenes"
        '
        'visorHtml
        '
        Me.visorHtml.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.visorHtml.Location = New System.Drawing.Point(4, 6)
        Me.visorHtml.MinimumSize = New System.Drawing.Size(20, 20)
        Me.visorHtml.Name = "visorHtml"
        Me.visorHtml.Size = New System.Drawing.Size(80, 71)
        Me.visorHtml.TabIndex = 0
        '
        'frmRF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 482)
        Me.Name = "frmRF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmFDW"
        Me.pnTotal.ResumeLayout(False)
        Me.pnTotal.PerformLayout()
        Me.pnDimension.ResumeLayout(False)
        Me.pnDimension.PerformLayout()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.dgSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnImagen.ResumeLayout(False)
        CType(Me.picRF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnImg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Botonera As controles.ControlesUsuario.VectorBotones
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents tbTecnico As System.Windows.Forms.ToolBar
    Friend WithEvents btnInforma As System.Windows.Forms.ToolBarButton
    Friend WithEvents s0 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCalculo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLimpia As System.Windows.Forms.ToolBarButton
    Friend WithEvents S1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFiltroSi As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFiltroNo As System.Windows.Forms.ToolBarButton
    Friend WithEvents S2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnConfor As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProyecto As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFicha As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAlmacen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCoger As System.Windows.Forms.ToolBarButton
    Friend WithEvents S3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents RFImg As System.Windows.Forms.ImageList
    Friend WithEvents figLis As System.Windows.Forms.ImageList
    Friend WithEvents pnDimension As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents taVzu As System.Windows.Forms.Label
    Friend WithEvents taLwa As System.Windows.Forms.Label
    Friend WithEvents taApt As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblLwa As System.Windows.Forms.Label
    Friend WithEvents txtVzu As System.Windows.Forms.TextBox
    Friend WithEvents txtLwa As System.Windows.Forms.TextBox
    Friend WithEvents txtApt As System.Windows.Forms.TextBox
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents dgSeleccion As controles.nuevoDG
    Friend WithEvents pnImagen As System.Windows.Forms.Panel
    Friend WithEvents picRF As System.Windows.Forms.PictureBox
    Friend WithEvents lblFiltroText As System.Windows.Forms.Label
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents botones As System.Windows.Forms.ImageList
    Friend WithEvents lblVZU As System.Windows.Forms.Label
    Friend WithEvents lblRetorno As System.Windows.Forms.Label
    Friend WithEvents lblVstirn As System.Windows.Forms.Label
    Friend WithEvents lblVstirn_U As System.Windows.Forms.Label
    Friend WithEvents taVstirn As System.Windows.Forms.Label
    Friend WithEvents txtVstirn As System.Windows.Forms.TextBox
End Class
