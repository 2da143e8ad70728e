' A form's partial class that creates its helper objects from superFrm language and disk settings,
' holds one project line's values (project, line, units, price, two positions, remarks) and
' disposes the designer components. The parameterised constructor chains to the parameterless one,
' so InitializeComponent runs before any argument is stored.
Imports belvovia.controles
Partial Public Class frmVRARnew
    Inherits frmBaseA

    Protected calGen As Global.belvovia.catalogo.calculo.clsGeneral = New Global.belvovia.catalogo.calculo.clsGeneral()
    Protected cosas As Global.belvovia.catalogo.cosas.clsCosas = New Global.belvovia.catalogo.cosas.clsCosas()
    Protected almacenVRAR As clsVRAOLDlmacen = New clsVRAOLDlmacen(superFrm.idioma)
    Private dtReguladores As DataTable = New DataTable()
    Protected modProyecto As clsProyecto = New clsProyecto(superFrm.disco)
    Protected modLineas As clsLineas = New clsLineas(superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private modelo As String = ""
    Private Vu As Integer = 0
    Private kOrdenTabControles As String() = New String() {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}
    ''' <summary>
    ''' The base name is the application type's namespace with every occurrence of "My" removed,
    ''' followed by "resRegula", and it is looked up in the application's own assembly.
    ''' </summary>
    Protected rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resRegula", My.Application.GetType().Assembly)
    Private misFiltros As String() = New String() {"MODELO", "NW"}

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Chaining here runs InitializeComponent first, so the controls exist before the values
        ' below are assigned.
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not during
        ' finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
