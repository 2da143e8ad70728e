' Declares the Windows Forms designer fields of a form that inherits frmBaseA. The fields are many
' result and caption labels, one button, and four state fields: a language object, a regulator
' model typed by the IVLV interface, a data row and a form reference. The controls are declared
' Friend WithEvents, so handlers in this partial class can bind to them with Handles clauses.
Imports belvovia.datos
Imports belvovia.controles
Imports belvovia.catalogo.calculo
Imports belvovia.datos.Aplicacion.modulos
Imports belvovia.catalogo.cosas
Imports belvovia.calculadoras
Imports ZenvaLio
Imports ZenlaToC.Reguladores
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Model
Imports belvovia.datos.Entidades

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmVLV
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the same assembly. WithEvents re-binds
    ''' any Handles clauses whenever a new control instance is assigned to the field.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblAtenuacion As System.Windows.Forms.Label
    Friend WithEvents Lpa As System.Windows.Forms.Label
    ''' <summary>
    ''' rLWAAb and rLWASt start two parallel label series, one ending in Ab and one in St. Both
    ''' series share the prefixes rLWA, r63 through r8000 and rLP.
    ''' </summary>
    Friend WithEvents rLWAAb As System.Windows.Forms.Label
    Friend WithEvents rLWASt As System.Windows.Forms.Label
    ''' <summary>
    ''' The Ab series lists the prefixes r63, r125, r250, r500, r1000, r2000, r4000 and r8000 in
    ''' ascending order.
    ''' </summary>
    Friend WithEvents r63Ab As System.Windows.Forms.Label
    Friend WithEvents r125Ab As System.Windows.Forms.Label
    Friend WithEvents r250Ab As System.Windows.Forms.Label
    Friend WithEvents r500Ab As System.Windows.Forms.Label
    Friend WithEvents r1000Ab As System.Windows.Forms.Label
    Friend WithEvents r2000Ab As System.Windows.Forms.Label
    Friend WithEvents r4000Ab As System.Windows.Forms.Label
    Friend WithEvents r8000Ab As System.Windows.Forms.Label
    Friend WithEvents rLPAb As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    ''' <summary>
    ''' The St series repeats the same eight prefixes in the same order as the Ab series, so each St
    ''' label has an Ab counterpart with the same prefix.
    ''' </summary>
    Friend WithEvents r63St As System.Windows.Forms.Label
    Friend WithEvents r125St As System.Windows.Forms.Label
    Friend WithEvents r250St As System.Windows.Forms.Label
    Friend WithEvents r500St As System.Windows.Forms.Label
    Friend WithEvents r1000St As System.Windows.Forms.Label
    Friend WithEvents r2000St As System.Windows.Forms.Label
    Friend WithEvents r4000St As System.Windows.Forms.Label
    Friend WithEvents r8000St As System.Windows.Forms.Label
    Friend WithEvents rLPSt As System.Windows.Forms.Label
    ''' <summary>
    ''' rAPT, rVS and rVZU are single result labels outside the two paired series.
    ''' </summary>
    Friend WithEvents rAPT As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents rVS As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents rVZU As System.Windows.Forms.Label
    ''' <summary>
    ''' The WithEvents declaration lets a Click handler attach to this button by a Handles clause.
    ''' </summary>
    Friend WithEvents btnInfoRegler As System.Windows.Forms.Button

    ''' <summary>
    ''' Protected access lets forms derived from this one use the same language object.
    ''' </summary>
    Protected idiomaForm As clsIdiomas

    ' REGULADOR
    Protected iModel As ZenvaLio.Reguladores.IVLV

    ''' <summary>
    ''' Being Private, this row can be used only by this class's own code.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Holds a reference to a form. Only this class can read it, because it is Private.
    ''' </summary>
    Private llamado As Form

End Class
