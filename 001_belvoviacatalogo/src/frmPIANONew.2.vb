' Partial form class that holds the form's shared state: calculation helpers, data models and the
' values a caller passes in when opening it. The parameterised constructor first runs the designer
' setup, then copies the project and line details into private fields. The form also keeps a
' tab-order list of control names, a resource lookup and filter column names, and disposes
' designer components on close.
Imports BELVOVIA.Calculators.ImgLuft
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators.ImgAirThrow

Partial Public Class frmPIANONew
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas

    Protected almacenPIANONEW As New clsVRAOLDlmacen(controles.superFrm.idioma)
    Private dtReguladores As New DataTable

    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)
    Private Pos1 As String = "", Pos2 As String = "", Observa As String = ""
    ''' <summary>
    ''' These stay zero when the form is created with the parameterless constructor.
    ''' </summary>
    Private Proyecto As Integer = 0, linProyecto As Integer = 0, Unidades As Integer = 0, precio As Integer = 0
    Private modelo As String = ""
    Private Vu As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Runs InitializeComponent first, so the designer controls exist before any caller data is
        ' stored.
        Me.New()
        Me.datosIni = datosIni
        Me.llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub

#Region "-----MODIFICAR AQUÍ---------------"

    ''' <summary>
    ''' Control names listed in the order they should be visited.
    ''' </summary>
    Private kOrdenTabControles() As String = {
                                                 "cmbCaudal",
                                                 "cmbCalculo",
                                                 "txtVzuBis",
                                                 "txtVzu",
                                                 "txtVsBis",
                                                 "txtVs",
                                                 "txtApt",
                                                 "txtLwaST",
                                                 "txtLwaAB"
                                                     }

    ''' <summary>
    ''' The base name is the application's My namespace with "My" removed, plus "resRegula"; for
    ''' example "App.My" becomes "App.resRegula".
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resRegula", My.Application.GetType.Assembly)
    Private misFiltros() As String = {"MODELO", "NW", "AREA"}


#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose; the base class is disposed
        ' in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
