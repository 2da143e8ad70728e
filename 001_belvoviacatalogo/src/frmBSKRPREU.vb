' Declares the designer half of a Windows Forms window built on frmBaseA, with a selection grid,
' model, execution, actuator, NW and L combo boxes, and eight band-value labels, plus the state
' used to choose and record a model. Every constructor chains to the parameterless one, so
' controls exist before any caller data is stored. One overload keeps only a model string. The
' other keeps an initial data row, the calling form and project-line values. A closing block of
' fields holds scalar values and matching limit arrays.
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.usuario
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.areasPDF
Imports belvovia.catalogo.ITXT
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.ITXT.formatos
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports BELVOVIA.Luft.Documentation.API.Models
Imports BELVOVIA.Calculators.Enums

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmBSKRPREU
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label41 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents txt63st As Label
    Friend WithEvents txt125st As Label
    Friend WithEvents txt250st As Label
    Friend WithEvents txt500st As Label
    Friend WithEvents txt1000st As Label
    Friend WithEvents txt2000st As Label
    Friend WithEvents txt4000st As Label
    Friend WithEvents txt8000st As Label
    Friend WithEvents pnGrid As Panel
    Friend WithEvents dgSeleccion As belvovia.controles.miDGW
    Friend WithEvents lblModelo As Label
    Friend WithEvents btnASG As CheckBox
    Friend WithEvents cmbModelo As FlatComboBox
    Friend WithEvents pnLWAab As Panel
    Friend WithEvents lblCaudal As Label
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents cmbEjecuta As FlatComboBox
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents lblActuador As Label
    Friend WithEvents cmbActua As FlatComboBox
    Friend WithEvents cmbNW As FlatComboBox
    Friend WithEvents lstNW As ListBox
    Friend WithEvents lblNW As Label
    Friend WithEvents cmbL As FlatComboBox
    Friend WithEvents lblL As Label

    Protected idiomaForm As clsIdiomas
    Protected calGen As New calculo.clsGeneral
    Protected cosas As New catalogo.cosas.clsCosas
    Protected almacenBK As New clsBKalmacen
    ''' <summary>
    ''' Declared as the IBSKRPREU interface but created as clsBSKRPREU, so callers depend only on
    ''' the interface members.
    ''' </summary>
    Protected iModel As IBSKRPREU = New clsBSKRPREU
    Private dtModels As New DataTable
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    Private miModelo As String = ""

    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow
    Private llamado As Form

    Private kOrdenTabControles() As String = {"txtVzu", "txtVs", "txtApt", "txtLwa"}
    ''' <summary>
    ''' The base name is the application namespace with every "My" removed, followed by
    ''' resCompuerta; for a namespace "X.My" this gives "X.resCompuerta".
    ''' </summary>
    Protected rm As New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resCompuerta", My.Application.GetType.Assembly)
    ''' <summary>
    ''' Column names used as filters.
    ''' </summary>
    Dim misFiltros() As String = {"MODELO", "NW"}
    Public Sub New(modelo As String)
        Me.New()
        ' Me.New() has already run the field initializers, including miModelo = "", so this
        ' assignment replaces that empty default.
        miModelo = modelo
    End Sub
    Public Sub New(ByVal datosIni As DataRow, formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.datosIni = datosIni
        ' The optional parameters default to 0 or "", the same as the field initializers, so an
        ' omitted argument leaves the field at its starting value.
        Me.llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa

    End Sub
    ''' <summary>
    ''' Both other constructors reach this one, so InitializeComponent runs exactly once per
    ''' instance, whichever overload is used.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()


        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not during finalization. The base
        ' Dispose is called in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Dim ultModelo As String
    Dim ultCodigo As String
    Dim ultASG As String
    Dim ultLargo As Integer
    Dim ultVZU As Integer
    Dim ultAPT As Integer
    Dim ultVS As Double
    Dim ultLWA As Integer
    ''' <summary>
    ''' The limit arrays stay Nothing until assigned, so code that reads them before assignment must
    ''' allow for that.
    ''' </summary>
    Dim ultVZUlim() As Integer
    Dim ultAPTlim() As Integer
    Dim ultVSlim() As Double
    Dim ultLWAlim() As Integer
    Dim miNwCode As String = ""
    ''' <summary>
    ''' Starts as False, alongside an empty miNwCode.
    ''' </summary>
    Dim _nwCode As Boolean = False
End Class
