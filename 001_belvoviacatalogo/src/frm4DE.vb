' Declares the fields, constructors and disposal of a Windows Forms dialog built on frmBaseA,
' whose designer fields are labels, mCaja text boxes, FlatComboBox lists and toolbar buttons.
' Field initializers create a cls4DE model through IDifusores, its "4DE" list of cuadros, data
' stores and a resource manager before any constructor body runs. Every constructor reaches the
' parameterless one, so InitializeComponent always runs first. The others then store either a
' model string or a DataRow with the calling form and project values.
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm4DE
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls that Windows Forms events can be bound to through Handles clauses.
    ''' </summary>
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents rY As System.Windows.Forms.Label
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents rXkr As System.Windows.Forms.Label
    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents lblAire As System.Windows.Forms.Label
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As belvovia.controles.FlatComboBox
    Friend WithEvents cmbAire As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblCorredera As System.Windows.Forms.Label
    Friend WithEvents cmbCorredera As belvovia.controles.FlatComboBox
    Friend WithEvents lblBIMPlenum As Label

#Region "Variables"
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    'Declaraciones Varias
    Protected almacen4DE As New clsDIFalmacen(idioma)
    ''' <summary>
    ''' Field initializers run in declaration order, so iModel must stay above cuadros, which calls
    ''' iModel.cuadroFn("4DE").
    ''' </summary>
    Protected iModel As ZenlaTo.Difusores.IDifusores = New ZenlaTo.Difusores.cls4DE
    Protected cuadros As List(Of ZenlaTo.DifusoresComun.objCuadroFn) = iModel.cuadroFn("4DE")
    Protected allTxt As New List(Of belvovia.controles.mCaja)
    ''' <summary>
    ''' Starts as an empty DataTable with no columns.
    ''' </summary>
    Private dtModels As New DataTable
    Private miModelo As String = ""
    Private miNW As Integer = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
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
    Private llamado As Windows.Forms.Form
    ''' <summary>
    ''' Controls are referred to here only by name strings, so renaming cmbAire, txtVZU, txtLwa or
    ''' txtAPT will not be caught when the project is compiled.
    ''' </summary>
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Resources are looked up under the base name belvovia.catalogo.res4DE in the application's
    ''' assembly, so this name must match the embedded resource file.
    ''' </summary>
    Protected rm As Resources.ResourceManager = _
    New Resources.ResourceManager("belvovia.catalogo.res4DE", My.Application.GetType().Assembly)
    Private misFiltros() As String = {"TIPO", "NW"}
    ''' <summary>
    ''' Copies idioma once, when the form's fields are initialized.
    ''' </summary>
    Dim _idioma As String = idioma 'REPARA ERROR APARICION MENSAJES EN ESPAÑOL
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal modelo As String)
        ' Chaining to New() runs the field initializers and InitializeComponent before miModelo is
        ' set.
        Me.New()
        Me.miModelo = modelo
    End Sub

    ''' <summary>
    ''' The optional parameters default to 0 or an empty string, and each is stored unchanged in the
    ''' field of the same name.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, _
                   ByVal formu As Windows.Forms.Form, _
                   Optional ByVal Proyecto As Integer = 0, _
                   Optional ByVal linProyecto As Integer = 0, _
                   Optional ByVal Unidades As Integer = 0, _
                   Optional ByVal Precio As Integer = 0, _
                   Optional ByVal Pos1 As String = "", _
                   Optional ByVal Pos2 As String = "", _
                   Optional ByVal Observa As String = "")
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

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is disposed only on an explicit Dispose and only if it was
        ' created. The base class is disposed afterwards in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
