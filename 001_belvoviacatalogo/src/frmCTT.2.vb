' Holds the state of the CTT form. The parameterised constructor first runs the designer setup
' through the parameterless constructor, then copies the initial data row, the calling form and
' the project-line arguments into private fields. Disposal frees the designer component container
' before the base form's cleanup.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Resources
Imports belvovia.catalogo.datos.dxClases
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.datos.dxDatos
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Ctt

Partial Public Class frmCTT
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    Public Llenar As New clsLista
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private OldVr As String = "tpc"
    Private lVpr As Integer = 0
    Private modelo As String = ""
    Private kOrdenTabControles() As String = {"cmbModelo", "cmbLongitud", "cmbUso", "txtAltitud", "txtV", "txtCW_F", "txtTEW_F",
                                              "txtTSW_F", "txtTR_F", "txtHR_F", "txtCW_C", "txtTEW_C", "txtTSW_C", "txtTR_C", "txtHR_C"}

    Private misFiltros() As String = {"Familia", "Gama"}
    Private _idioma As String = idioma

    Protected Almacen As New BindingList(Of ListadoCttDTO)

    ''' <summary>
    ''' The base name removes every "My" from the application namespace and appends "resCTT"; for a
    ''' namespace "App.My" it becomes "App.resCTT".
    ''' </summary>
    Protected rm As New ResourceManager(My.Application.GetType.Namespace.Replace("My", "") + "resCTT", My.Application.GetType.Assembly)

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As System.Windows.Forms.Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0,
                   Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "",
                   Optional ByVal Observa As String = "")
        ' Runs InitializeComponent before any field below is set, so the controls exist when the
        ' values are stored.
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        ' Me. is required because the parameters have the same names as the fields; without it
        ' each value would be assigned to itself.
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
        ' components is Nothing when the designer created no container, so it is disposed only
        ' when present and only on an explicit Dispose, not a finalizer call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
