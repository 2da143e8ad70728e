Imports System.Resources
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Constantes
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Calculos
Imports belvovia.datos.miConversion
Imports ZenvaLio.Reguladores
Imports belvovia.controles.miServicios
Imports BELVOVIA.Calculators.Extensions

Imports BELVOVIA.Luft.Documentation.API.Models.Enums.Runtime

Imports BELVOVIA.PIM.API.Models

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVRAPPS
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these as Friend WithEvents lets methods of this class bind to their events with
    ''' Handles clauses, and assigning a different control to such a field moves those bindings to
    ''' the new control. Friend also lets other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblAtenuacion As System.Windows.Forms.Label
    Friend WithEvents Lpa As System.Windows.Forms.Label
    Friend WithEvents rLWAAb As System.Windows.Forms.Label
    Friend WithEvents rLWASt As System.Windows.Forms.Label
    ''' <summary>
    ''' Same eight-band sequence as the Bis labels, from r63Ab to r8000Ab, and from r63St to r8000St
    ''' below.
    ''' </summary>
    Friend WithEvents r63Ab As System.Windows.Forms.Label
    ''' <summary>
    ''' Each band is a separate field rather than an array element, so code that touches every band
    ''' has to name all eight, and renaming one breaks each reference to it by name.
    ''' </summary>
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
    ''' The St fields repeat the band order of r63Ab to r8000Ab, one field per band, so the two sets
    ''' line up band by band.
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
    ''' btnInfoRegler is the only Button among these fields, and its WithEvents declaration lets a
    ''' Handles clause in this class catch its Click event.
    ''' </summary>
    Friend WithEvents btnInfoRegler As System.Windows.Forms.Button


    ''' <summary>
    ''' Protected fields are visible to forms derived from this one. A rename or type change can
    ''' break those subclasses as well as this class.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas

    ''' <summary>
    ''' Because iModel is typed as the IVRAPPS interface, it accepts any implementing object. It
    ''' stays Nothing until assigned, and calling a member through it before then raises a
    ''' NullReferenceException.
    ''' </summary>
    Protected iModel As IVRAPPS


    ''' <summary>
    ''' datosIni is Nothing until a row is assigned, so reading a column from it before that throws.
    ''' </summary>
    Dim datosIni As DataRow
    ''' <summary>
    ''' A class-level Dim is Private, so unlike idiomaForm and iModel, datosIni and llamado cannot
    ''' be reached from derived forms. Like datosIni, llamado stays Nothing until a Form is
    ''' assigned.
    ''' </summary>
    Dim llamado As Form



End Class
