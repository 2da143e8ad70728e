' Holds the shared state, constructors and designer-declared controls of a Windows Forms form
' derived from frmBaseA. Every constructor chains to the parameterless one, so InitializeComponent
' builds the controls before any constructor stores its own arguments. One constructor takes only
' a model string. The other takes a data row, the calling form and optional project, line, unit,
' price, position and remark values, which it keeps in private fields.
Imports GalvaVia.REJILLAS
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Models
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.catalogo.cosas
Imports belvovia.datos.luft.calculo
Imports belvovia.reports.catalogo
Imports belvovia.catalogo.clsINSTALACION
Imports BELVOVIA.Calculators.Reixes.BaseTypes
Imports BELVOVIA.Calculators.Reixes.Parameters
Imports GalvaVia.REJILLAS.CuadroFN.DTOs


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIBQ
    Inherits belvovia.controles.frmBaseA



#Region "Declaración de variables y/o propiedades"


    ' Identificador idioma propio del formulario
    Protected idiomaForm As clsIdiomas

    Protected cosas As New clsCosas
    ''' <summary>
    ''' Field initializers run before the constructor bodies, so this store is created with whatever
    ''' idioma holds at that moment.
    ''' </summary>
    Dim almacenIBQ As New clsREJalmacen(idioma)


    Protected iModel As IIBQ = New IBQ

    Protected Cuadros As New List(Of ObjCuadroFn)


    Protected allTxt As New List(Of mCaja)
    Private dtModels As New DataTable
    Private miModelo As String = ""
    ''' <summary>
    ''' Under implicit conversion the integer literal 0 is stored as the string "0", not as an empty
    ''' string; miL below starts the same way.
    ''' </summary>
    Private miH As String = 0     '2021  Lo uso de nuevo 
    Private miL As String = 0     '2021  Lo uso de nuevo 

    Private miNwCode As String = ""

    Private _nwCode As Boolean = False
    Private _AK As String = ""
    Private _AKTexto As String = ""

    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)

    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    Private datosIni As DataRow

    Private llamado As Form

    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}

    ''' <summary>
    ''' Resources are looked up by the base name belvovia.catalogo.resIBQ inside the running
    ''' application's assembly. If that resource set is absent, the failure appears at the first
    ''' lookup, not at construction.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resIBQ", My.Application.GetType().Assembly)

    Private misFiltros() As String = {"TIPO", "H", "L"}

    ''' <summary>
    ''' Takes the value of idioma once per instance, so a later change to idioma does not reach this
    ''' field.
    ''' </summary>
    Private _idioma As String = idioma

#End Region

    ''' <summary>
    ''' The model is stored only after Me.New() returns, so miModelo is still the empty string while
    ''' InitializeComponent runs.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Arguments that are left out keep the defaults 0 or the empty string, the same as the fields'
    ''' initial values. For example, New(row, Me) leaves Proyecto, linProyecto, Unidades and precio
    ''' at 0. Me.New() has to be the first statement, because VB only allows a chained constructor
    ''' call there.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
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
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed cleanup runs only when disposing is True and components exists, while the base
        ' Dispose runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach to these controls whenever the
    ''' field is assigned.
    ''' </summary>
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents rXkr As System.Windows.Forms.Label
    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents txtYH As controles.mCaja
    Friend WithEvents txtATH As controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents lblAire As System.Windows.Forms.Label
    Friend WithEvents lblLamas As System.Windows.Forms.Label
    Friend WithEvents cmbLamas As controles.FlatComboBox
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As controles.FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents pnSSK As Panel
    Friend WithEvents txtVk As controles.mCaja
    Friend WithEvents lblVk As Label
    Friend WithEvents lblVkU As Label
    Friend WithEvents picJ As PictureBox
    Friend WithEvents picD As PictureBox
    Friend WithEvents picB As PictureBox
    Friend WithEvents picA As PictureBox
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As controles.FlatComboBox
End Class
