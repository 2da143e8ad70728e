' Declares part of a Windows Forms form that derives from a shared base form and implements
' IReportViewerReference. It declares the form's display labels and the row, string and language
' fields that the rest of the class shares, plus a private report viewer reference. All these
' fields start as Nothing until other code in the class assigns them.
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WinForms
Imports BELVOVIA.Calculators.ImgAirThrow

Imports BELVOVIA.Calculators.ImgAirThrow.AirThrow
Imports BELVOVIA.Calculators.ImgLuft

Imports BELVOVIA.Calculators.ImgLuft.Luft
Imports BELVOVIA.Calculators.Extensions.Pluggables
Imports BELVOVIA.Calculators.Models
Imports BELVOVIA.Calculators.ImgAirThrow.Models.AirThrowModels
Imports BELVOVIA.Catalogo.Services.ClienteData
Imports BELVOVIA.Catalogo.Services
Imports BELVOVIA.Catalogo.Services.PimClientAdapter
Imports BELVOVIA.PIM.API.Models
Imports BELVOVIA.PIM.API.Client
Imports Unity

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFichaPIANOnew
    Inherits belvovia.controles.frmBaseA
    Implements IReportViewerReference

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These labels are declared Friend WithEvents, so other code in the same assembly can reach
    ''' them and methods in this class can handle their events with Handles clauses.
    ''' </summary>
    Friend WithEvents rAtwBis As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblAplr As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblBateriaMin As System.Windows.Forms.Label
    Friend WithEvents lblBateriaMax As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents r63il As System.Windows.Forms.Label
    Friend WithEvents r125il As System.Windows.Forms.Label
    Friend WithEvents r250il As System.Windows.Forms.Label
    Friend WithEvents r500il As System.Windows.Forms.Label
    Friend WithEvents r1000il As System.Windows.Forms.Label
    Friend WithEvents r2000il As System.Windows.Forms.Label
    Friend WithEvents r4000il As System.Windows.Forms.Label
    Friend WithEvents r8000il As System.Windows.Forms.Label
    Friend WithEvents lblIL As System.Windows.Forms.Label

    ''' <summary>
    ''' The fields from here down are Protected, so forms derived from this one can read and set
    ''' them directly.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' A DataRow field defaults to Nothing, so any code that reads its columns must run only after
    ''' it has been assigned.
    ''' </summary>
    Protected miReg As DataRow
    ''' <summary>
    ''' As String fields, this and the next default to Nothing rather than an empty string, so a
    ''' comparison with "" behaves differently from a call to a String instance method.
    ''' </summary>
    Protected miFam As String
    Protected miCod As String

    Protected TextoInicial As String

    ''' <summary>
    ''' Being Private, this field is reachable only from this class, not from derived forms.
    ''' </summary>
    Private _reportViewer As frmReportViewer

End Class
