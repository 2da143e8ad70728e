Imports belvovia.controles
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.calculo
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Config
Imports SelroLix.AQS
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Reports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmAQS
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared as a CheckBox despite its prefix, so it keeps a checked or unchecked state that
    ''' code can read, instead of only raising a click.
    ''' </summary>
    Friend WithEvents btnCurva As CheckBox
    ''' <summary>
    ''' Friend WithEvents lets Handles clauses in the partial class bind to this combo; assigning a
    ''' new instance moves those handlers to it and detaches them from the old one.
    ''' </summary>
    Friend WithEvents cmbConfiguracion As controles.FlatComboBox
    Friend WithEvents lblConfiguracion As Label
    ''' <summary>
    ''' A Label rather than a text box, so the user cannot edit what it shows, and the value changes
    ''' only when code sets its Text.
    ''' </summary>
    Friend WithEvents txtSpfr As Label
    Friend WithEvents lblSpfr As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents txtPowr As Label
    Friend WithEvents lblPowr As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents pnRuidos As Panel
    Friend WithEvents dgRuidos As controles.miDGW
    Friend WithEvents lblFamilia As Label
    Friend WithEvents pnOpciones As controles.miPanelTitulo
    Friend WithEvents cmbMarcoBoca As controles.FlatComboBox
    Friend WithEvents lblMarcoBoca As Label
    Friend WithEvents cmbBomba As controles.FlatComboBox
    Friend WithEvents lblBomba As Label
    Friend WithEvents cmbBandeja As controles.FlatComboBox
    Friend WithEvents lblBandeja As Label
    Friend WithEvents cmbPosCnxElec As controles.FlatComboBox
    Friend WithEvents lblPosCnxElec As Label
    Friend WithEvents cmbMontajeVa As controles.FlatComboBox
    Friend WithEvents lblMontajeVa As Label
    Friend WithEvents spnPlenum As Panel
    Friend WithEvents pnRetorno As controles.miPanelTitulo
    Friend WithEvents pnPR As Panel
    Friend WithEvents lblAptUPR As Label
    Friend WithEvents txtAptPR As Label
    Friend WithEvents lblAptPR As Label
    Friend WithEvents txtTextoPLr As Label
    Friend WithEvents txtModeloPLr As Label
    Friend WithEvents btnPRreset As Button
    Friend WithEvents btnPR As Button
    Friend WithEvents pnImpulsion As controles.miPanelTitulo
    Friend WithEvents pnPI As Panel
    Friend WithEvents lblAptUPI As Label
    ''' <summary>
    ''' Like the other txt fields typed as Label, this one is display-only.
    ''' </summary>
    Friend WithEvents txtAptPI As Label
    Friend WithEvents lblAptPI As Label
    Friend WithEvents txtTextoPLi As Label
    Friend WithEvents txtModeloPLi As Label
    Friend WithEvents btnPI As Button
    Friend WithEvents btnPIReset As Button
    Friend WithEvents pnRuidoFinal As Panel
    Friend WithEvents dgRuidoFinal As controles.miDGW
    Friend WithEvents Label9 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents lblLWAr As Label
    Friend WithEvents lblLWAPLr As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label20 As Label
    ''' <summary>
    ''' As a ToolStripButton it is a tool strip item rather than a Control, so it is not in the
    ''' form's Controls collection and is reached through its owning strip.
    ''' </summary>
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents cmbAspiracion As controles.FlatComboBox
    Friend WithEvents lblAspiracion As Label
    Friend WithEvents cmbRegulacion As controles.FlatComboBox
    Friend WithEvents lblRegulacion As Label
    Friend WithEvents lblAltitudr As Label
    ''' <summary>
    ''' Also display-only, since it is a Label, so it changes only when code sets it.
    ''' </summary>
    Friend WithEvents txtALTITUDr As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents cmbActuador As controles.FlatComboBox
    Friend WithEvents lblActuador As Label
    Friend WithEvents cmbVALCL As controles.FlatComboBox
    Friend WithEvents lblVALCL As Label
    Friend WithEvents cmbVALFR As controles.FlatComboBox
    Friend WithEvents lblVALFR As Label

    'Herencias para traducir el formulario
    Protected idiomaForm As Grupos.clsIdiomas

    'Para saber que estamos cargando el modelo y no llamar a la rutina de visualizacion

    'Para almacenar los datos

    'datos mandados desde CATALOGO
    Dim datosIni As DataRow
    'Formulario que lo ha llamado
    Dim llamado As Form

    ''' <summary>
    ''' Protected and typed by its interface, so derived forms can use it and any IAquarisService
    ''' implementation can be supplied; as a reference field it holds Nothing until assigned, and
    ''' any call through it before then throws a NullReferenceException.
    ''' </summary>
    Protected _iModel As IAquarisService
    ''' <summary>
    ''' Starts as Nothing until the list is assigned, so enumerating it earlier throws.
    ''' </summary>
    Protected _Aquaris As List(Of AquarisDTO)

End Class
