' Partial definition of the regulator form that holds its calculation, catalogue, storage and
' project helpers, the project-line context passed in by the caller, and the standard designer
' constructor and disposal logic.
Imports BELVOVIA.Calculators.Volumenstroemungsregler


Partial Public Class frmVLV
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New Global.belvovia.catalogo.cosas.clsCosas
    Protected almacenVLV As New clsVRAOLDlmacen(idioma)
    Dim dtReguladores As New DataTable

    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0

    ''' <summary>
    ''' Chains to the parameterless constructor first so InitializeComponent has built the controls
    ''' before the initial row, calling form and optional project-line values are stored; omitted
    ''' values stay 0 or empty.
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

    Dim modelo As String = ""
    Dim Vu As Integer = 0
    Dim kOrdenTabControles() As String = New String() {
        "cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}
    ''' <summary>
    ''' Resource name is the application's namespace with every "My" removed plus "resRegula", so a
    ''' namespace "BELVOVIA.My" yields "BELVOVIA.resRegula".
    ''' </summary>
    Protected rm As New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resRegula", My.Application.GetType.Assembly)
    Dim misFiltros() As String = New String() {"MODELO", "NW"}

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose with a created container; the base
        ' form is disposed in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
