' Partial form class that holds the state for one project line and sets it up through three
' constructors. The two constructors with parameters call the parameterless one first, so
' InitializeComponent runs before they assign any fields. Dispose releases the designer components
' and then the base form.
Imports System.ComponentModel
Imports belvovia.Calculators
Imports belvovia.Reports
Imports belvovia.Reports.Products


Partial Public Class frmMWSK
    Inherits belvovia.controles.frmBaseA

    'Требуется Windows Form Designer

    Protected almacenSD As New clsSDnew
    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    Protected dtModels As New DataTable
    ''' <summary>
    ''' Interval is 100 milliseconds. The timer is only created here and is not started.
    ''' </summary>
    Dim t As New Timers.Timer(100)
    Dim miTecla As Boolean = False

    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)

    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    Dim Origen As String = ""
    Dim reducido As Boolean = False
    Dim resetaUno As Boolean = False
    Dim modelo As String = ""
    Dim kTabControles() As String = {"cmbTipo",
                           "cmbEjecucion",
                           "txtB",
                           "txtH",
                           "cmbL",
                           "pnChkCelda",
                           "cmbMaterial",
                           "cmbBarniz",
                           "cmbMarco",
                           "cmbCalculo",
                           "txtVzu",
                           "txtVs",
                           "txtVc",
                           "txtApt",
                           "txtLwa"}

    Dim misFiltros() As String = {"TIPO", "MODELO", "TAMCELDA", "NUMCELDAS", "ESPACIO", "BASE", "ALTURA", "LONGITUD"}

    ''' <summary>
    ''' The language is copied once when the form is built, so a later change to superFrm.idioma
    ''' does not reach this field.
    ''' </summary>
    Dim _idioma As String = controles.superFrm.idioma
    Dim NBSaction As Boolean = False
    Dim NBScode As String = ""
    ''' <summary>
    ''' Replace strips every "My" in the namespace, not only the suffix. For example, "belvovia.My"
    ''' gives the resource base name "belvovia.resSD".
    ''' </summary>
    Protected rm As New Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resSD", My.Application.GetType().Assembly)

    ''' <summary>
    ''' Passing NORMAL = False sets reducido to True, and passing True leaves it False.
    ''' </summary>
    Public Sub New(ByVal NORMAL As Boolean)
        Me.New()
        reducido = Not NORMAL
    End Sub

    ''' <summary>
    ''' The parameters share the fields' names, so each assignment needs Me.; without it the value
    ''' would go back into the parameter and the field would keep its default. This constructor
    ''' always sets reducido to False.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "", Optional ByVal Origen As String = "")
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
        Me.Origen = Origen
        reducido = False
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so managed components are left
        ' alone and only the base dispose runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
