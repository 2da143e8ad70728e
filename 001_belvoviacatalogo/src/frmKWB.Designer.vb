Partial Class frmKWB
    Inherits belvovia.controles.frmBase

    Friend WithEvents lblVmax As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents lblLwa As System.Windows.Forms.Label
    Friend WithEvents lblXKR As System.Windows.Forms.Label
    Friend WithEvents lblTV As System.Windows.Forms.Label
    Friend WithEvents txtI As System.Windows.Forms.TextBox
    Friend WithEvents txtVzu As System.Windows.Forms.TextBox
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents txtVmax As System.Windows.Forms.TextBox
    Friend WithEvents txtLwa As System.Windows.Forms.TextBox
    Friend WithEvents txtApt As System.Windows.Forms.TextBox
    Friend WithEvents txtXkr As System.Windows.Forms.TextBox
    Friend WithEvents txtTv As System.Windows.Forms.TextBox
    Friend WithEvents taApt As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnDimension As System.Windows.Forms.Panel
    Friend WithEvents taAtk As System.Windows.Forms.Label
    Friend WithEvents taI As System.Windows.Forms.Label
    Friend WithEvents taVzu As System.Windows.Forms.Label
    Friend WithEvents taX As System.Windows.Forms.Label
    Friend WithEvents taVmax As System.Windows.Forms.Label
    Friend WithEvents taLwa As System.Windows.Forms.Label
    Friend WithEvents taXkr As System.Windows.Forms.Label
    Friend WithEvents taTv As System.Windows.Forms.Label
    Friend WithEvents picKWB As System.Windows.Forms.PictureBox
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents pnImagen As System.Windows.Forms.Panel
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents lblXkr_u As System.Windows.Forms.Label
    Friend WithEvents lblAtk_u As System.Windows.Forms.Label
    Friend WithEvents lblX_u As System.Windows.Forms.Label
    Friend WithEvents lblVmax_U As System.Windows.Forms.Label

    Friend WithEvents pnRanuras As System.Windows.Forms.Panel
    Friend WithEvents btnRA01 As System.Windows.Forms.CheckBox
    Friend WithEvents btnRA02 As System.Windows.Forms.CheckBox
    Friend WithEvents lblRanuras As System.Windows.Forms.Label

    Friend WithEvents cmbModelo As belvovia.controles.FlatComboBox
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents lblAire As System.Windows.Forms.Label
    Friend WithEvents pnImpulsion As System.Windows.Forms.Panel
    Friend WithEvents btnImpulsion As System.Windows.Forms.RadioButton
    Friend WithEvents btnRetorno As System.Windows.Forms.RadioButton
    Friend WithEvents picA As System.Windows.Forms.PictureBox
    Friend WithEvents figLis As System.Windows.Forms.ImageList
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents pnLamas As System.Windows.Forms.Panel
    Friend WithEvents btnHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents btnVertical As System.Windows.Forms.RadioButton
    Friend WithEvents picP As System.Windows.Forms.PictureBox
End Class
