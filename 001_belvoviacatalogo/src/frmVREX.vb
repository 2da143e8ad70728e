Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.PIM.API
Imports ZenvaLio
Imports belvovia.catalogo.cosas
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion.Globales
Imports belvovia.datos.clases.comunes
Imports belvovia.catalogo.Util
Imports BraleTec.clases
Imports BraleTec.BIMmcHVs
Imports BraleTec.Producto
Imports belvovia.catalogo.calculo
Imports uRAD
Imports BELVOVIA.Calculators.Enums.TCalculoUrad
Imports belvovia.catalogo.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmVREX
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control here is declared Friend WithEvents, so a method with a Handles clause on it is
    ''' attached when the field is assigned and detached if the field is later set to another
    ''' control.
    ''' </summary>
    Friend WithEvents rVSbis As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents rVZUbis As Label
    Friend WithEvents pnMaximo As belvovia.controles.miPanelRayas
    Friend WithEvents Label8 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents lblAtenuacion As Label
    Friend WithEvents Lpa As Label
    Friend WithEvents rLWAAb As Label
    Friend WithEvents rLWASt As Label
    ''' <summary>
    ''' r63Ab through r8000Ab and r63St through r8000St form two parallel sets that pair up by their
    ''' numeric part and differ only in the Ab or St suffix, with rLPAb and rLPSt closing each set.
    ''' </summary>
    Friend WithEvents r63Ab As Label
    Friend WithEvents r125Ab As Label
    Friend WithEvents r250Ab As Label
    Friend WithEvents r500Ab As Label
    Friend WithEvents r1000Ab As Label
    Friend WithEvents r2000Ab As Label
    Friend WithEvents r4000Ab As Label
    Friend WithEvents r8000Ab As Label
    Friend WithEvents rLPAb As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label78 As Label
    Friend WithEvents Label79 As Label
    Friend WithEvents Label80 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents Label83 As Label
    Friend WithEvents Label84 As Label
    Friend WithEvents Label85 As Label
    Friend WithEvents r63St As Label
    Friend WithEvents r125St As Label
    Friend WithEvents r250St As Label
    Friend WithEvents r500St As Label
    Friend WithEvents r1000St As Label
    Friend WithEvents r2000St As Label
    Friend WithEvents r4000St As Label
    Friend WithEvents r8000St As Label
    Friend WithEvents rLPSt As Label
    Friend WithEvents rAPT As Label
    Friend WithEvents Label96 As Label
    Friend WithEvents Label97 As Label
    Friend WithEvents Label98 As Label
    Friend WithEvents Label99 As Label
    Friend WithEvents Label100 As Label
    Friend WithEvents Label101 As Label
    Friend WithEvents Label102 As Label
    Friend WithEvents Label92 As Label
    ''' <summary>
    ''' rVS and rVZU share their names with rVSbis and rVZUbis above, differing only in the bis
    ''' suffix.
    ''' </summary>
    Friend WithEvents rVS As Label
    Friend WithEvents Label90 As Label
    Friend WithEvents rVZU As Label

    ''' <summary>
    ''' Protected, so forms derived from frmVREX can read and replace it; like every field here it
    ''' holds Nothing until something assigns it.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas

    ''' <summary>
    ''' Typed by the interface ZenvaLio.Reguladores.IVREX rather than a concrete class, so any
    ''' implementing object can be assigned, and subclasses can reach it because it is Protected.
    ''' </summary>
    Protected iModel As ZenvaLio.Reguladores.IVREX

    ''' <summary>
    ''' datosIni and llamado are Nothing until assigned, and any member read through them before
    ''' then raises NullReferenceException.
    ''' </summary>
    Private datosIni As DataRow
    Private llamado As Form

End Class
