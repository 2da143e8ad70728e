Partial Class frmEBEP
    Inherits belvovia.controles.frmBase

    Friend WithEvents txtCN7 As TextBox
    Friend WithEvents lblCNom As Label
    Friend WithEvents txtTPmin5 As TextBox
    Friend WithEvents txtTPmin6 As TextBox
    Friend WithEvents txtTPmin7 As TextBox
    Friend WithEvents txtTPmin10 As TextBox
    Friend WithEvents txtTPmin12 As TextBox
    Friend WithEvents lblTPmin As Label
    Friend WithEvents txtTPmin15 As TextBox
    Friend WithEvents txtTPmax5 As TextBox
    Friend WithEvents txtTPmax6 As TextBox
    Friend WithEvents txtTPmax7 As TextBox
    Friend WithEvents txtTPmax10 As TextBox
    Friend WithEvents txtTPmax12 As TextBox
    Friend WithEvents lblTPmax As Label
    Friend WithEvents txtTPmax15 As TextBox
    Friend WithEvents txtL7 As TextBox
    Friend WithEvents lblLei As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblEik5 As Label
    Friend WithEvents lblEik6 As Label
    Friend WithEvents lblEik7 As Label
    Friend WithEvents lblEik10 As Label
    Friend WithEvents lblEik12 As Label
    Friend WithEvents lblEik As Label
    Friend WithEvents lblEik15 As Label
    Friend WithEvents lblIntervalo As Label
    Friend WithEvents lblDS As Label
    Friend WithEvents spnImg As Panel
    Friend WithEvents visorHtml As WebBrowser
    Friend WithEvents lblTPmin_u As Label
    Friend WithEvents lblTPmax_u As Label
    Friend WithEvents lblZS As Label

End Class
