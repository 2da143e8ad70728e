' Declares part of a Windows Forms form built on frmBaseA. It holds a set of WithEvents Label
' fields and a few fields for language data, an IVPEX model, an initial DataRow and a calling
' Form. Nothing in this part assigns or reads any of them.
Imports belvovia.datos.Seleccion
Imports ZenvaLio.Reguladores
Imports belvovia.controles
Imports BELVOVIA.Reports
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Reports.Products
Imports BELVOVIA.PIM.API.Models

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmVPEX
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these labels, and WithEvents lets handlers
    ''' bind to them with Handles clauses; assigning a new Label to one of these fields moves those
    ''' handlers onto the new instance.
    ''' </summary>
    Friend WithEvents Label8 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents lblAtenuacion As Label
    Friend WithEvents Lpa As Label
    Friend WithEvents rLWAAb As Label
    Friend WithEvents rLWASt As Label
    ''' <summary>
    ''' The Ab labels run through the same numbers, 63 to 8000, as the St labels below, so a number
    ''' added to one series has no partner unless it is added to the other.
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
    Friend WithEvents rVS As Label
    Friend WithEvents Label90 As Label
    Friend WithEvents rVZU As Label

#Region "Atributos"
    ' ***** Datos Idioma ***** '
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ' ***** Datos Calculo ***** '

    ' ***** Almacen de Datos ***** '

    ' ***** Objeto de Datos ***** '
    Protected iModel As ZenvaLio.Reguladores.IVPEX

    ' ***** DatosProyecto ***** '

    ' ***** Datos Iniciales ***** '
    Private datosIni As DataRow
    ''' <summary>
    ''' It is typed as the base Form, so only Form members can be reached through it without a cast.
    ''' </summary>
    Private llamado As Form

    ' ***** Varios ***** '
#End Region

End Class
