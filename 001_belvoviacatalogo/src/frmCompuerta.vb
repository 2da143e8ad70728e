' Holds the designer-side part of the frmCompuerta form: the WithEvents controls, the state fields
' and the constructors. Both constructors that take arguments call the parameterless one first, so
' the base form is built and InitializeComponent runs before they store their own values. They
' store a model name, or a data row, a calling form and project details, in private fields. The
' helper objects and the resource manager are created by field initializers, which run once
' MyBase.New returns and before InitializeComponent.
Option Strict On
Option Compare Binary
Option Explicit On

Imports System.ComponentModel
Imports BELVOVIA.Catalogo.Compuertas
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators.SoldeVo.Compuertas.Extensiones
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Reports.Catalogo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCompuerta
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These labels hold read-only values. The ab and st suffixes mark two parallel series named by
    ''' numeric values, and txtLWAab_r sits next to the ab series.
    ''' </summary>
    Friend WithEvents txt1000ab As System.Windows.Forms.Label
    Friend WithEvents txt2000ab As System.Windows.Forms.Label
    Friend WithEvents txt4000ab As System.Windows.Forms.Label
    Friend WithEvents txt8000ab As System.Windows.Forms.Label
    Friend WithEvents txtLWAab_r As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txt63st As System.Windows.Forms.Label
    Friend WithEvents txt125st As System.Windows.Forms.Label
    Friend WithEvents txt250st As System.Windows.Forms.Label
    Friend WithEvents txt500st As System.Windows.Forms.Label
    Friend WithEvents txt1000st As System.Windows.Forms.Label
    Friend WithEvents txt2000st As System.Windows.Forms.Label
    Friend WithEvents txt4000st As System.Windows.Forms.Label
    Friend WithEvents txt8000st As System.Windows.Forms.Label
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents dgSeleccion As belvovia.controles.miDGW
    Friend WithEvents cmbH As belvovia.controles.FlatComboBox
    Friend WithEvents lstH As System.Windows.Forms.ListBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents pnR As System.Windows.Forms.Panel
    Friend WithEvents pnQ As System.Windows.Forms.Panel
    Friend WithEvents cmbNW As belvovia.controles.FlatComboBox
    Friend WithEvents lstNW As System.Windows.Forms.ListBox
    Friend WithEvents lblNW As System.Windows.Forms.Label
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents pnL As System.Windows.Forms.Panel
    Friend WithEvents cmbL As belvovia.controles.FlatComboBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents pnEjecucion As System.Windows.Forms.Panel
    Friend WithEvents pnActua As System.Windows.Forms.Panel
    Friend WithEvents lblActuador As System.Windows.Forms.Label
    Friend WithEvents cmbActua As belvovia.controles.FlatComboBox
    Friend WithEvents btnASG As System.Windows.Forms.CheckBox
    Friend WithEvents cmbEjecuta As belvovia.controles.FlatComboBox
    Friend WithEvents cmbModelo As belvovia.controles.FlatComboBox
    Friend WithEvents pnLWAab As System.Windows.Forms.Panel
    Friend WithEvents lblCaudal As System.Windows.Forms.Label

    ''' <summary>
    ''' Unlike the helpers below it, this field gets no initializer here, so it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    Protected almacenBK As New clsBKalmacen
    Protected iModel As BELVOVIA.Calculators.SoldeVo.Compuertas.IBKx

    Private dtCompuertas As New DataTable

    ''' <summary>
    ''' Disco is read when the field initializers run, right after MyBase.New and before
    ''' InitializeComponent. It must already be usable at that point.
    ''' </summary>
    Protected modProyecto As clsProyecto = New clsProyecto(Disco)
    Protected modLineas As clsLineas = New clsLineas(Disco)

    Private miModelo As String = ""
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    ''' <summary>
    ''' These project-line values stay at zero unless the DataRow constructor overwrites them.
    ''' </summary>
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow
    ''' <summary>
    ''' Holds the form passed to the DataRow constructor; it stays Nothing when the form is built
    ''' with the other constructors.
    ''' </summary>
    Private llamado As Form
    ''' <summary>
    ''' Control names kept as strings in this order, so code can look controls up by name rather
    ''' than by reference.
    ''' </summary>
    Private kOrdenTabControles() As String = {"txtVzu", "txtVs", "txtApt", "txtLwa"}

    ''' <summary>
    ''' The base name comes from the application type's namespace with every "My" removed. For
    ''' example, "App.My" becomes "App." and then "App.resCompuerta". The replace also strips "My"
    ''' found inside any other segment.
    ''' </summary>
    Protected rm As New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resCompuerta", My.Application.GetType.Assembly)
    Private misFiltros As String()
    ''' <summary>
    ''' These ult fields and the arrays below cache the most recent selection values and their limit
    ''' arrays; the arrays start as Nothing.
    ''' </summary>
    Private ultModelo, ultEjecuta, ultActuador, ultASG As String
    Private ultLargo, ultVZU, ultAPT As Integer
    Private ultVS As Double
    Private ultLWA As Integer
    Private ultVZUlim(), ultAPTlim() As Integer
    Private ultVSlim() As Double
    Private ultLWAlim() As Integer

    ''' <summary>
    ''' Runs the full designer setup through Me.New() first, then stores only the model name.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub
    ''' <summary>
    ''' The optional parameters default to 0 or "", the same values the fields already hold, so any
    ''' omitted argument leaves its field unchanged. Me. is needed because each parameter shadows
    ''' the field of the same name.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, _
                   Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub
    ''' <summary>
    ''' The other constructors chain here, so InitializeComponent runs exactly once per instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the designer container only when called from Dispose() rather than from a
        ' finalizer, and only if it exists; the base class is always disposed afterwards.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
