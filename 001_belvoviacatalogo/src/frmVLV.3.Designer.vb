Imports BELVOVIA.Calculators.SLDTO
Imports belvovia.controles
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Enums.SlConsts
Imports BELVOVIA.Calculators.Enums.SharedResources
Imports BELVOVIA.Calculators.Extensions


Partial Class frmVLV
    Inherits belvovia.controles.frmBaseA

    Friend WithEvents lblEK As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtTPmax As Label
    Friend WithEvents lblTPmin_r As Label
    Friend WithEvents txtTPmin As Label
    Friend WithEvents txtCNmin As Label
    Friend WithEvents lblCNom As Label
    Friend WithEvents txtCNmax As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents txtCN12 As Label
    Friend WithEvents txtEK As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents lblTPmin_rr As Label
    Friend WithEvents lblTPmax As Label
    Friend WithEvents lblTPmin As Label
    Friend WithEvents pnOpciones As miPanelTitulo
    Friend WithEvents cmbModo As FlatComboBox
    Friend WithEvents lblModo As Label
    Friend WithEvents cmbConexion As FlatComboBox
    Friend WithEvents lblConexion As Label
    Friend WithEvents cmbMaterial As FlatComboBox
    Friend WithEvents lblMaterial As Label
    Friend WithEvents cmbMotor As FlatComboBox
    Friend WithEvents cbmNW As FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents pnMinimo As miPanelRayas
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblAtenuacionBis As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents rLwaAbBis As Label
    Friend WithEvents rLwaStBis As Label
    Friend WithEvents r63AbBis As Label
    Friend WithEvents r125AbBis As Label
    Friend WithEvents r250AbBis As Label
    Friend WithEvents r500AbBis As Label
    Friend WithEvents r1000AbBis As Label
    Friend WithEvents r2000AbBis As Label
    Friend WithEvents r4000AbBis As Label
    Friend WithEvents r8000AbBis As Label
    Friend WithEvents rLPAbBis As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents r63StBis As Label
    Friend WithEvents r125StBis As Label
    Friend WithEvents r250StBis As Label
    Friend WithEvents r500StBis As Label
    Friend WithEvents r1000StBis As Label
    Friend WithEvents r2000StBis As Label
    Friend WithEvents r4000StBis As Label
    Friend WithEvents r8000StBis As Label
    Friend WithEvents rLPStBis As Label
    Friend WithEvents rAPTbis As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents rVSbis As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents rVZUbis As Label
    Friend WithEvents pnMaximo As miPanelRayas
End Class
