' Declares, as one part of a partial form class built on frmBaseA, the form's WithEvents labels,
' button, toolbar button and panel, along with a few protected and private fields. It holds no
' logic of its own.
#Region " Imports "

Imports System.ComponentModel
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.entidades.vas
Imports belvovia.mensajes

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVAS
    Inherits frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents control can be reached from anywhere in the same assembly, and any
    ''' Handles clauses for it attach automatically whenever the field is assigned.
    ''' </summary>
    Friend WithEvents Label85 As Label
    ''' <summary>
    ''' The St labels carry one number per name, 63, 125 and so on up to 8000, each double the one
    ''' before, followed by LP and APT variants.
    ''' </summary>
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
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents btnInfoRegler As Button
    Friend WithEvents pnIL As controles.miPanelRayas
    Friend WithEvents Label41 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label59 As Label
    ''' <summary>
    ''' The eight il labels repeat the same doubling sequence from 63 to 8000 used by the St labels.
    ''' </summary>
    Friend WithEvents r63il As Label
    Friend WithEvents r125il As Label
    Friend WithEvents r250il As Label
    Friend WithEvents r500il As Label
    Friend WithEvents r1000il As Label
    Friend WithEvents r2000il As Label
    Friend WithEvents r4000il As Label
    Friend WithEvents r8000il As Label
    Friend WithEvents lblIL As Label

#Region " Atributos "

    ' ReSharper disable once InconsistentNaming
    Protected idiomaForm As clsIdiomas

    ''' <summary>
    ''' Typed by the IVAS interface, so it can hold any implementation of it.
    ''' </summary>
    Protected iModel As ZenvaLio.Reguladores.IVAS

    ''' <summary>
    ''' Like the field below, it starts as Nothing until assigned.
    ''' </summary>
    Private datosIni As DataRow

    Private llamado As Form

    ' ReSharper disable InconsistentNaming
    ' ReSharper restore InconsistentNaming

#End Region

End Class
