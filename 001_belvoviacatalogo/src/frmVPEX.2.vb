' Partial form class holding the project line context handed in by the caller, along with helper
' objects shared by the form's other parts, and releasing its designer components on disposal.
Imports System.Data.Common
Imports belvovia.calculators.imgairthrow
Imports belvovia.calculators.imgLuft
Imports belvovia.calculators.BraleTec
Imports belvovia.catalogo.Interfaces
Imports belvovia.catalogo.VR
Imports belvovia.clases
Imports belvovia.controles.superFrm
Imports belvovia.datos
Imports belvovia.Description.Interfaces
Imports belvovia.Description.Models
Imports belvovia.Enums
Imports belvovia.Exceptions
Imports belvovia.Extensions
Imports belvovia.Interface

Partial Public Class frmVPEX
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Field initialisers like this run before either constructor body, so idioma must already hold
    ''' its value at that point.
    ''' </summary>
    Protected almacenVPEX As New clsVRAOLDlmacen(idioma)

    Dim dtReguladores As New DataTable
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    ''' <summary>
    ''' These keep 0 or "" when the caller omits the optional constructor arguments.
    ''' </summary>
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private modelo As String = ""
    Private Vu As Integer = 0
    Private kOrdenTabControles As String() = {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}
    ''' <summary>
    ''' The base name is the application namespace with every "My" removed, plus "resRegula", so a
    ''' namespace "App.My" gives "App.resRegula".
    ''' </summary>
    Protected rm As _
       Resources.ResourceManager = _
       New Resources.ResourceManager _
              (My.Application.GetType.Namespace.Replace("My", "") & "resRegula", _
              My.Application.GetType.Assembly())
    Private misFiltros() As String = {"MODELO", "NW"}

    ''' <summary>
    ''' Chains to New() first so that InitializeComponent builds the controls before the caller's
    ''' values are stored. Me. is needed because each parameter shadows the field of the same name.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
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
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the designer components are left alone and only the base class
        ' is disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
