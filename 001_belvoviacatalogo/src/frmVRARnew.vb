<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVRARnew
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is Nothing until an instance is assigned to it; Handles clauses follow
    ''' whichever instance the field holds, so reassigning a control rebinds its events instead of
    ''' leaving handlers on the old one.
    ''' </summary>
    Friend WithEvents Label28 As Label
    Friend WithEvents rVZUbis As Label
    ''' <summary>
    ''' Typed as the project's own controles.miPanelRayas rather than a standard Panel, so it
    ''' resolves through the same namespace as the base form.
    ''' </summary>
    Friend WithEvents pnMaximo As controles.miPanelRayas
    Friend WithEvents Label8 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents lblAtenuacion As Label
    Friend WithEvents Lpa As Label
    Friend WithEvents rLWAAb As Label
    Friend WithEvents rLWASt As Label
    ''' <summary>
    ''' The Ab labels here and the St labels below share the same numeric stems in the same order,
    ''' each series ending with an LP label, so code that fills one series by stem should fill the
    ''' other the same way.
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
    ''' <summary>
    ''' The only Button among these fields, so any click handling on this form starts here through a
    ''' Handles clause.
    ''' </summary>
    Friend WithEvents btnInfoRegler As Button

#Region "Declaración de variables"
    ''' <summary>
    ''' Clase usada para el manejo de idiomas
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    ''' <summary>
    ''' Declared as the IVRAR interface, so any implementing class can be assigned; being Protected,
    ''' derived forms can set or read it, and it stays Nothing until assigned.
    ''' </summary>
    Protected iModel As ZenvaLio.Reguladores.IVRAR

    ''' <summary>
    ''' Nothing until assigned. Any code that reads its columns must run after that assignment.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Holding this form reference keeps that object reachable for as long as this form is.
    ''' </summary>
    Private llamado As Windows.Forms.Form

#End Region
End Class
