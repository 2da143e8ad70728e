' Declares the controls and form-level fields of a partial form built on frmBaseA; it holds no
' logic of its own. Labels show per-band values from 63 to 8000 in an "ab" row and an "st" row,
' beside a grid panel and min/max labels. Fields hold the regulator model, motor and dimension
' interfaces, plus a starting data row and a form reference.
Imports System.Windows.Forms
Imports BELVOVIA.PIM.API.Models

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmVRAPPSSSS
    Inherits belvovia.controles.frmBaseA

#Region "Controles"
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label36 As Label
    ''' <summary>
    ''' These txt-prefixed members are Labels rather than text boxes, so the user can only read the
    ''' values they show.
    ''' </summary>
    Friend WithEvents txt63ab As Label
    Friend WithEvents txt125ab As Label
    Friend WithEvents txt250ab As Label
    Friend WithEvents txt500ab As Label
    Friend WithEvents txt1000ab As Label
    Friend WithEvents txt2000ab As Label
    Friend WithEvents txt4000ab As Label
    Friend WithEvents txt8000ab As Label
    Friend WithEvents txtLWAab_r As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents txt63st As Label
    Friend WithEvents txt125st As Label
    Friend WithEvents txt250st As Label
    Friend WithEvents txt500st As Label
    Friend WithEvents txt1000st As Label
    Friend WithEvents txt2000st As Label
    Friend WithEvents txt4000st As Label
    Friend WithEvents txt8000st As Label
    Friend WithEvents pnGrid As Panel
    ''' <summary>
    ''' WithEvents lets methods in any part of this class handle the grid's events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents dgSeleccion As belvovia.controles.miDGW
    Friend WithEvents lblVZUmin As Label
    Friend WithEvents lblVZUmax As Label
    Friend WithEvents lblIntervalo As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblTPmin_r As Label
    Friend WithEvents txtCNmin As Label
    Friend WithEvents txtCNmax As Label
    Friend WithEvents pnEIK As Panel
    Friend WithEvents lblMin As Label
    Friend WithEvents lblMax As Label
#End Region

#Region "Variables Formulario"

#Region "Plantilla"
    ''' <summary>
    ''' Protected, so forms deriving from this one can read and replace the language object.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
#End Region


#Region "Propias del Regulador"
    ''' <summary>
    ''' Typed as interfaces, so any implementing object can be assigned; each stays Nothing until
    ''' assigned.
    ''' </summary>
    Protected iModel As ZenvaLio.Reguladores.IVRAOLD
    Protected iMotor As ZenvaLio.Reguladores.IVRmotor 'Ahora como Objeto de Modelo
    Protected iMedidas As ZenvaLio.Reguladores.IVRAOLDdim

    ''' <summary>
    ''' Private and Nothing until set, so any reader must check for Nothing first.
    ''' </summary>
    Private datosIni As DataRow
    Private llamado As Form

#End Region


#End Region

#Region "ControlesCalculo"

#End Region

End Class
