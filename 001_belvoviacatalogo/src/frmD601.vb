Imports belvovia.calculadoras
Imports belvovia.controles
Imports belvovia.datos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmD601
    Inherits belvovia.controles.frmBaseA

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field from here down is Friend, so any code in the same assembly can reach it,
    ''' and WithEvents, so a method with a Handles clause naming the field attaches to that
    ''' control's events and is reattached whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents pnFiltro As belvovia.controles.miPanelTitulo
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' The filter inputs are mCaja controls, so the members available on them come from that type
    ''' rather than from a standard Label.
    ''' </summary>
    Friend WithEvents txtQT_Cfilter As belvovia.controles.mCaja
    Friend WithEvents lblQTfilter As Label
    Friend WithEvents txtQT_Ffilter As belvovia.controles.mCaja
    Friend WithEvents lblLwaFilter As Label
    Friend WithEvents txtLWAfilter As belvovia.controles.mCaja
    Friend WithEvents Label27 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents txtY As controles.mCaja
    Friend WithEvents lblY As Label
    Friend WithEvents txtY_U As Label
    Friend WithEvents txtX As controles.mCaja
    Friend WithEvents lblX As Label
    Friend WithEvents txtX_U As Label
    Friend WithEvents txtLsu As controles.mCaja
    Friend WithEvents txtLpa_U As Label
    Friend WithEvents lblLsu As Label
    Friend WithEvents Label8 As Label
    ''' <summary>
    ''' These fields are typed as Label despite their txt prefix, so they only display text and take
    ''' no user input.
    ''' </summary>
    Friend WithEvents txtLWAr As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents txtTR_Hr As Label
    Friend WithEvents lblTRr As Label
    Friend WithEvents txtTR_Kr As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents txtQT_Hr As Label
    Friend WithEvents lblQTr As Label
    Friend WithEvents txtQT_Kr As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents txtQL_Hr As Label
    Friend WithEvents lblQLr As Label
    Friend WithEvents txtQL_Kr As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents lblALTITUDr As Label
    Friend WithEvents txtALTITUDr As Label
    Friend WithEvents lblAPERTURAr As Label
    Friend WithEvents txtAPERTURAr As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents lblAPERTURA_Ur As Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtQW_Hr As Label
    Friend WithEvents spnVena As System.Windows.Forms.Panel
    Friend WithEvents picSala As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These three mCaja fields are separate instances from txtLsu, txtY and txtX above, so a value
    ''' typed into one set is not seen when code reads the other.
    ''' </summary>
    Friend WithEvents txtLSUuno As controles.mCaja
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtYuno As controles.mCaja
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtXuno As controles.mCaja
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnRecalculaVena As System.Windows.Forms.Button
    Friend WithEvents Label23 As Label

    ''' <summary>
    ''' Protected members from here on can be reached by derived forms as well as by this class, so
    ''' renaming or retyping them affects subclasses too.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Declared with Dim at class level, datosIni and llamado are Private, so derived forms cannot
    ''' reach them, unlike the Protected fields around them.
    ''' </summary>
    Dim datosIni As DataRow
    Dim llamado As Form

    ''' <summary>
    ''' Typed by interface, so any implementation of the service can be assigned, and only interface
    ''' members can be called through these fields without a cast.
    ''' </summary>
    Protected _iModelDISA601 As SelroLix.disa.IDISA601Service
    ''' <summary>
    ''' Like _iModelDISA601, this field is Nothing until assigned, so a call through it before then
    ''' raises a NullReferenceException.
    ''' </summary>
    Protected _iModelD601 As SelroLix.D601.Services.ID601Service
    ''' <summary>
    ''' No list is created in these declarations, so both stay Nothing until code assigns one, and
    ''' being Protected they can also be replaced by derived forms.
    ''' </summary>
    Protected _DISA As List(Of SelroLix.DISA601DTO)
    Protected _D601 As List(Of SelroLix.D601.D601DTO)

End Class
