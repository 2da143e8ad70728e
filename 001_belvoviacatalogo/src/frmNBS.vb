Imports System.ComponentModel
Imports System.Resources
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.Reports
Imports belvovia.catalogo.Tablas
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports SelroLix.NBS.DTOs
Imports SelroLix.NBS.Services
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Nbs
Imports belvovia.catalogo.calculo.Ruido
Imports BELVOVIA.Calculators.Extensions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNBS
    Inherits belvovia.controles.frmBaseA

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares the controls of a designer-generated Windows Form built on frmBaseA, along with its
    ''' working state: a DataRow of initial values, a reference to another form, an INBSService and
    ''' a list of NBSDTO records. Option combo boxes sit in one titled panel, and labels for the
    ''' bands 63 to 8000 sit in another. WithEvents lets any method of this class handle these
    ''' controls' events through a Handles clause.
    ''' </summary>
    Friend WithEvents lblPowr As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblFamilia As System.Windows.Forms.Label
    ''' <summary>
    ''' Titled panel holding the option selectors; each FlatComboBox below is paired with its own
    ''' Label.
    ''' </summary>
    Friend WithEvents pnOpciones As miPanelTitulo
    Friend WithEvents cmbMezcla As FlatComboBox
    Friend WithEvents lblMezcla As Label
    Friend WithEvents cmbSeparador As FlatComboBox
    Friend WithEvents lblSeparador As Label
    Friend WithEvents cmbExtraccionFiltro As FlatComboBox
    Friend WithEvents lblExtraccionFiltro As Label
    Friend WithEvents cmbMarcoBoca As FlatComboBox
    Friend WithEvents lblMarcoBoca As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbVelocidad As FlatComboBox
    Friend WithEvents lblLWAr As Label
    Friend WithEvents pnRuido As miPanelTitulo
    Friend WithEvents Label41 As Label
    ''' <summary>
    ''' These eight band fields are Labels despite the txt prefix, so they only display values and
    ''' the user cannot type into them; they run from 8000 down to 63, halving at each step.
    ''' </summary>
    Friend WithEvents txt8000st As Label
    Friend WithEvents txt4000st As Label
    Friend WithEvents txt2000st As Label
    Friend WithEvents txt1000st As Label
    Friend WithEvents txt500st As Label
    Friend WithEvents txt250st As Label
    Friend WithEvents txt125st As Label
    Friend WithEvents txt63st As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    ''' <summary>
    ''' Like the band fields, the LWAr value is a Label, so it is set by code rather than entered.
    ''' </summary>
    Friend WithEvents txtLWAr As Label
    Friend WithEvents lblNotaLwa As Label
    Friend WithEvents tsSD As ToolStripButton

    'Idioma
    Protected idiomaForm As clsIdiomas

    ''' <summary>
    ''' datosIni is Nothing until a row is assigned, and reading a column from it before then
    ''' throws.
    ''' </summary>
    Dim datosIni As DataRow
    ''' <summary>
    ''' Typed as the base Form, so any form can be stored here; it is Nothing until assigned.
    ''' </summary>
    Dim llamado As System.Windows.Forms.Form

    ''' <summary>
    ''' The service is typed as the interface, so any INBSService implementation can be assigned. It
    ''' is Nothing until assigned, like _NBS below.
    ''' </summary>
    Protected _iModel As INBSService
    Protected _NBS As List(Of NBSDTO)

End Class
