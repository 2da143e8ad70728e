Partial Class frmMBEP
    Inherits belvovia.controles.frmBase

    Friend WithEvents btnConstante As System.Windows.Forms.RadioButton
    Friend WithEvents btnVariable As System.Windows.Forms.RadioButton
    Friend WithEvents spnRegulacion As System.Windows.Forms.Panel
    Friend WithEvents pnVisible As System.Windows.Forms.Panel
    Friend WithEvents lblTPmin As System.Windows.Forms.Label
    Friend WithEvents lblTPmax As System.Windows.Forms.Label
    Friend WithEvents lblLei As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtTPminC As System.Windows.Forms.TextBox
    Friend WithEvents txtTPminV As System.Windows.Forms.TextBox
    Friend WithEvents txtVzuMaxC As System.Windows.Forms.TextBox
    Friend WithEvents txtVzuMaxV As System.Windows.Forms.TextBox
    Friend WithEvents txtTPmaxC As System.Windows.Forms.TextBox
    Friend WithEvents txtTPmaxV As System.Windows.Forms.TextBox
    Friend WithEvents lblEik As System.Windows.Forms.Label
    Friend WithEvents txtVzuMinC As System.Windows.Forms.TextBox
    Friend WithEvents txtLeitC As System.Windows.Forms.TextBox
    Friend WithEvents txtLeitV As System.Windows.Forms.TextBox
    Friend WithEvents txtVzuMinV As System.Windows.Forms.TextBox
    Friend WithEvents lCalor As belvovia.controles.FlatComboBox
    Friend WithEvents lFrio As belvovia.controles.FlatComboBox
    Friend WithEvents txtQnennC As TextBox
    Friend WithEvents txtQnennV As TextBox
    Friend WithEvents lblQnenn As Label
    Friend WithEvents txtNwC As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lblIntervalo As Label
    Friend WithEvents lblDS As Label
    Friend WithEvents lblFrio As Label
    Friend WithEvents lblCalor As Label
    Friend WithEvents spnImg As Panel
    Friend WithEvents visorHtml As WebBrowser
    Friend WithEvents lblZS As Label
End Class
