Imports belvovia.controles.Util
Imports belvovia.controles.ControlesUsuario

Partial Class frmZMD
    Inherits belvovia.controles.frmBase

    Friend WithEvents Botonera As VectorBotones
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents pnReg As System.Windows.Forms.Panel
    Friend WithEvents btnMaximo As System.Windows.Forms.RadioButton
    Friend WithEvents btnMinimo As System.Windows.Forms.RadioButton
    Friend WithEvents pnModelos As System.Windows.Forms.Panel
    Friend WithEvents btnZMD100 As System.Windows.Forms.RadioButton
    Friend WithEvents btnZMD100E As System.Windows.Forms.RadioButton
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents botones As System.Windows.Forms.ImageList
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
    Friend WithEvents ZMDImg As System.Windows.Forms.ImageList
    Friend WithEvents figLis As System.Windows.Forms.ImageList
    Friend WithEvents pnDimension As System.Windows.Forms.Panel
    Friend WithEvents lblXkr_u As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAtk_u As System.Windows.Forms.Label
    Friend WithEvents lblAth_U As System.Windows.Forms.Label
    Friend WithEvents lblVmax_U As System.Windows.Forms.Label
    Friend WithEvents lblY_u As System.Windows.Forms.Label
    Friend WithEvents lblX_u As System.Windows.Forms.Label
    Friend WithEvents lblApt_u As System.Windows.Forms.Label
    Friend WithEvents lblLwa_u As System.Windows.Forms.Label
    Friend WithEvents lblVzu_u As System.Windows.Forms.Label
    Friend WithEvents taAth As System.Windows.Forms.Label
    Friend WithEvents taAtk As System.Windows.Forms.Label
    Friend WithEvents taI As System.Windows.Forms.Label
    Friend WithEvents taVzu As System.Windows.Forms.Label
    Friend WithEvents taX As System.Windows.Forms.Label
    Friend WithEvents taY As System.Windows.Forms.Label
    Friend WithEvents taVmax As System.Windows.Forms.Label
    Friend WithEvents taLwa As System.Windows.Forms.Label
    Friend WithEvents taApt As System.Windows.Forms.Label
    Friend WithEvents taXkr As System.Windows.Forms.Label
    Friend WithEvents taTv As System.Windows.Forms.Label
    Friend WithEvents taYh As System.Windows.Forms.Label
    Friend WithEvents lblAtoH As System.Windows.Forms.Label
    Friend WithEvents txtAtoH As System.Windows.Forms.TextBox
    Friend WithEvents lblAtok As System.Windows.Forms.Label
    Friend WithEvents txtAtoK As System.Windows.Forms.TextBox
    Friend WithEvents lblI As System.Windows.Forms.Label
    Friend WithEvents lblVmax As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents lbly As System.Windows.Forms.Label
    Friend WithEvents lblLwa As System.Windows.Forms.Label
    Friend WithEvents lblXKR As System.Windows.Forms.Label
    Friend WithEvents lblTV As System.Windows.Forms.Label
    Friend WithEvents lblYh As System.Windows.Forms.Label
End Class
