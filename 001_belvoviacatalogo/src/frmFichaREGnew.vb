' Declares the controls and state of a Windows Forms window derived from frmBaseA that also
' implements IReportViewerReference. The controls themselves are created by InitializeComponent,
' which the parameterless constructor calls. The row-and-family constructor first runs that
' constructor, so every control exists before it stores the DataRow and family string in fields
' for the form's other members to read. Dispose releases the designer's component container and
' then hands off to the base form.
Imports System.Data.SqlClient
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports BELVOVIA.Calculators.Extensions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFichaREGnew
    Inherits controles.frmBaseA
    Implements IReportViewerReference

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The StBis labels come one per suffix 63, 125, 250, 500, 1000, 2000, 4000 and 8000, plus LP.
    ''' They match the Ab and St label groups declared below, which follow the same suffix pattern.
    ''' </summary>
    Friend WithEvents r63StBis As System.Windows.Forms.Label
    Friend WithEvents r125StBis As System.Windows.Forms.Label
    Friend WithEvents r250StBis As System.Windows.Forms.Label
    Friend WithEvents r500StBis As System.Windows.Forms.Label
    Friend WithEvents r1000StBis As System.Windows.Forms.Label
    Friend WithEvents r2000StBis As System.Windows.Forms.Label
    Friend WithEvents r4000StBis As System.Windows.Forms.Label
    Friend WithEvents r8000StBis As System.Windows.Forms.Label
    Friend WithEvents rLPStBis As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnMax As controles.miPanelTitulo
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblAtenuacion As System.Windows.Forms.Label
    Friend WithEvents Lpa As System.Windows.Forms.Label
    Friend WithEvents rLWAAb As System.Windows.Forms.Label
    Friend WithEvents rLWASt As System.Windows.Forms.Label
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
    Friend WithEvents r63St As System.Windows.Forms.Label
    Friend WithEvents r125St As System.Windows.Forms.Label
    Friend WithEvents r250St As System.Windows.Forms.Label
    Friend WithEvents r500St As System.Windows.Forms.Label
    Friend WithEvents r1000St As System.Windows.Forms.Label
    Friend WithEvents r2000St As System.Windows.Forms.Label
    Friend WithEvents r4000St As System.Windows.Forms.Label
    Friend WithEvents r8000St As System.Windows.Forms.Label
    Friend WithEvents rLPSt As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents lblRS As System.Windows.Forms.Label
    Friend WithEvents txtRS As System.Windows.Forms.Label
    Friend WithEvents tsPIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDescripcion As controles.BelvoviaTextBox
    Friend WithEvents txtDatosCalculo As System.Windows.Forms.Label

#Region "Variables"
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' The row passed to the two-argument constructor. It is stored as given, so it is Nothing
    ''' whenever the caller passed Nothing.
    ''' </summary>
    Protected miReg As DataRow
    Protected miFam As String
    Protected miCod As String
    ''' <summary>
    ''' Starts as True for every instance, because neither constructor changes it.
    ''' </summary>
    Protected CallApi As Boolean = True

    Protected TextoInicial As String

    Dim _reportViewer As frmReportViewer
#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' DataRow is a reference type, so ByRef only lets the caller's variable itself be replaced.
    ''' This constructor never reassigns it.
    ''' </summary>
    Public Sub New(ByRef regulador As DataRow, ByVal familia As String)
        ' Must be the first statement so that InitializeComponent has built every control before
        ' the fields below are set.
        Me.New()
        If regulador Is Nothing Then
            ' Close is requested for a Nothing row, but execution carries on. The two assignments
            ' still run, so miReg holds Nothing and miFam holds the family.
            Me.Close()
        End If
        Me.miReg = regulador
        Me.miFam = familia
    End Sub


    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no container-owned parts. It is
        ' released only on an explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs last so the base form releases its own resources after the container has been
        ' disposed.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
