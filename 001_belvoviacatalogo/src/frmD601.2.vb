' Holds the state of a form that receives a project line (project, line, units, price, two
' positions and an observation) through its constructor. Shared helper objects, a resource manager
' and a list of filter column names are set up as fields. The parameterised constructor chains to
' the parameterless one, which builds the designer controls, and `Dispose` releases the designer
' components before the base form.
Imports System.Resources
Imports AutoMapper
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.code
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.DBPIMService
Imports belvovia.catalogo.DBService
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.PIM.API.Models
Imports SelroLix

Partial Public Class frmD601
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    'variables de entrada de datos del proyecto:
    Protected calGen As New clsGeneral
    Protected cosas As New clsCosas
    Public Llenar As New clsLista
    ''' <summary>
    ''' These field initializers read `superFrm.disco` when each form instance is created, before
    ''' either constructor body runs.
    ''' </summary>
    Protected modProyecto As New clsProyecto(belvovia.controles.superFrm.disco)
    Protected modLineas As New clsLineas(belvovia.controles.superFrm.disco)

    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private modelo As String = ""
    Private Vu As Integer = 0
    Private miNwCode As String = ""

    Private kOrdenTabControles As String() =
            New String() {"txtVzu", "txtPs", "txtAjusteTobera", "txtCW_F", "txtTEW_F", "txtTSW_F", "txtTPR_F", "txtTEA_F", "txtHR_F", "txtCW_C", "txtTEW_C", "txtTSW_C", "txtTPR_C", "txtTEA_C", "txtHR_C"}

    Private configurationUsedToCalculate As Object = String.Empty
    Private D601CalculateList As New List(Of SelroLix.D601.D601DTO)

    ''' <summary>
    ''' The base name is the application namespace with every "My" removed, followed by "resD601",
    ''' so a namespace "App.My" gives "App.resD601".
    ''' </summary>
    Protected rm As ResourceManager = New ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resD601", My.Application.GetType.Assembly)

    Private ReadOnly misFiltros As String() = New String() {"CODIGOGRID", "MODELOTOBERA", "NL", "BOCAS", "BOCADIAMETRO"}

    ''' <summary>
    ''' The language is copied once per instance, so a later change to `superFrm.idioma` does not
    ''' reach this field.
    ''' </summary>
    Dim _idioma As String = belvovia.controles.superFrm.idioma
    Dim dtModels As DataTable = New DataTable

    Private VelocidadBocasMixto As Boolean = False

    Public Sub New(datosIni As DataRow,
                   formu As Form,
                   Optional Proyecto As Integer = 0,
                   Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0,
                   Optional Precio As Integer = 0,
                   Optional Pos1 As String = "",
                   Optional Pos2 As String = "",
                   Optional Observa As String = "")
        ' The parameterless constructor runs first, so controls exist before any data is stored.
        ' `Me.` is needed because the parameters share the fields' names.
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

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Override Disponer para limpiar la lista de componentes.
    ''' </summary>
    ''' <param name="disposing">true si se debe desechar de los recursos administrados; en caso contrario, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' `components` stays Nothing when the designer created no components. The base `Dispose`
        ' runs in every case.
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
