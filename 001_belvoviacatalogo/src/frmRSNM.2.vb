' Partial form class that gathers the values a caller passes in and builds the helper objects the
' form's other parts work with. The parameterized constructor chains to the designer constructor
' and then copies its arguments into private fields, while Dispose releases the designer's
' components before base disposal.
Imports QuaviLia
Imports SelroLix
Imports ZenlaTo
Imports SoldeVo
Imports ZenvaLio
Imports PelnoNia
Imports ZenlaToC
Imports BraleTec
Imports PeldaLix
Imports SLPlenum
Imports GalvaVia
Imports TorraTec

Imports BELVOVIA.Calculators.ImgAirThrow
Imports BELVOVIA.Calculators.ImgLuft


Partial Public Class frmRSNM
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0,
                   Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0,
                   Optional ByVal precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "",
                   Optional ByVal Observa As String = "", Optional ByVal Origen As String = "")
        ' Chaining first runs InitializeComponent and all field initializers, so the arguments
        ' below overwrite the defaults rather than being overwritten by them.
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
        InitializeComponent() 'esto hace el programa


    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container can be Nothing, so it is released only on an explicit dispose
        ' when it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, including finalizer calls where disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Conexiones con otros formularios
    Protected almacenSD As New clsSDnew
    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas()
    Protected dtModels As New DataTable
    ''' <summary>
    ''' Both model objects are built on the same shared controles.superFrm.disco value.
    ''' </summary>
    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    Private Origen As String = ""
    Private reducido As Boolean = False
    Private resetaUno As Boolean = False
    Private modelo As String = ""
    ''' <summary>
    ''' Control names held as strings in a fixed order.
    ''' </summary>
    Private kTabControles() As String = {"cmbTipo", "cmbEjecucion", "cmbNW", "cmbL", "cmbEspesor", "cmbMaterial", "cmbBarniz",
                                                "cmbConexion", "cmbContrabrida", "cmbBrida", "cmbCalculo", "txtVzu", "txtVs",
                                                "txtVc", "txtApt", "txtLwa"}
    Private misFiltros() As String = {"TIPO", "MODELO", "DIAMETRO", "LONGITUD", "PARED", "TAMCELDA"}
    ''' <summary>
    ''' idiomas
    ''' </summary>
    ''' <remarks></remarks>
    Private _idioma As String = controles.superFrm.idioma
    ''' <summary>
    ''' Resource base name comes from the application's namespace with every "My" removed, for
    ''' example "BELVOVIA.My" becomes "BELVOVIA." and then "BELVOVIA.resSD".
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resSD", My.Application.GetType.Assembly)

End Class
