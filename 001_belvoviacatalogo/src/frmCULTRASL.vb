' Part of the frmCULTRASL form, derived from frmBaseA, holding the designer-declared panel and
' labels that show result values, several of them in pairs with _C and _F suffixes. It also holds
' the form's state fields: a service, a list of DTOs and a filter DTO of the same type, a data
' row, a calling form and a resource manager.
Imports BELVOVIA.Calculators.SLDTO
Imports belvovia.controles
Imports belvovia.calculo
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.calculo.SL
Imports belvovia.catalogo.cosas
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Catalogo
Imports SelroLix.CULTRASL
Imports Unity
Imports BELVOVIA.Luft
Imports BELVOVIA.Luft.Documentation
Imports System.ComponentModel
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Csl
Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCULTRASL
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The txt-prefixed fields are Label controls, not text boxes, so the values they show cannot
    ''' be edited by the user; WithEvents lets the form's handlers attach to them with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents pnPrimarioRes As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtQTP_C As System.Windows.Forms.Label
    Friend WithEvents txtQTP_F As System.Windows.Forms.Label
    Friend WithEvents lblQTP As System.Windows.Forms.Label
    Friend WithEvents txtLWAr As System.Windows.Forms.Label
    Friend WithEvents lblLWAr As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCalor02 As System.Windows.Forms.Label
    Friend WithEvents lblFrio02 As System.Windows.Forms.Label
    Friend WithEvents txtTSAr_C As System.Windows.Forms.Label
    Friend WithEvents txtHRSr_C As System.Windows.Forms.Label
    Friend WithEvents txtAPWr_C As System.Windows.Forms.Label
    Friend WithEvents txtQT_C As System.Windows.Forms.Label
    Friend WithEvents lblTSAr As System.Windows.Forms.Label
    Friend WithEvents lblAPWr As System.Windows.Forms.Label
    Friend WithEvents lblQS As System.Windows.Forms.Label
    Friend WithEvents lblHRSr As System.Windows.Forms.Label
    Friend WithEvents lblQT As System.Windows.Forms.Label
    Friend WithEvents txtTSAr_F As System.Windows.Forms.Label
    Friend WithEvents txtHRSr_F As System.Windows.Forms.Label
    Friend WithEvents txtAPWr_F As System.Windows.Forms.Label
    Friend WithEvents txtQT_F As System.Windows.Forms.Label
    Friend WithEvents txtQS_F As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblDbaMsj As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents txtQTT_C As Label
    Friend WithEvents txtQTT_F As Label
    Friend WithEvents lblQTT As Label
    Friend WithEvents txtSpfr As Label
    Friend WithEvents lblSpfr As Label
    Friend WithEvents Label57 As Label

#Region "Definiciones"
    ''' <summary>
    ''' Objeto que nos permitirá llenar la caja de dialogo de los idiomas
    ''' </summary>
    ''' <remarks></remarks>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas

#End Region
    ''' <summary>
    ''' Declared as the ICULTRASLService interface, so any implementation can be assigned; like the
    ''' fields below it has no initializer and stays Nothing until assigned.
    ''' </summary>
    Private _iModel As SelroLix.CULTRASL.ICULTRASLService
    ''' <summary>
    ''' The list is never created here, so code that adds to it must create it first.
    ''' </summary>
    Private _CULTRASLs As List(Of SelroLix.CULTRASL.CULTRASLDTO)
    ''' <summary>
    ''' Has the same type as the list's items.
    ''' </summary>
    Private _CultraSLFilter As SelroLix.CULTRASL.CULTRASLDTO


    ''' <summary>
    ''' A class-level Dim is Private, so datosIni and llamado are visible only inside frmCULTRASL.
    ''' </summary>
    Dim datosIni As DataRow
    Dim llamado As Form


#Region "variables de clase"

    ''' <summary>
    ''' Protected, so forms derived from frmCULTRASL can read resources through it as well.
    ''' </summary>
    Protected rm As ResourceManager


#End Region
End Class
