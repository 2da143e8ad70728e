' Declares the designer-side part of a Windows Forms form built on frmBaseA, with labels, custom
' text boxes and flat combo boxes for entry and results, and the model, store, project, line and
' resource objects it works with. Field initializers run once, in declaration order, inside the
' parameterless constructor before InitializeComponent, reading shared superFrm state. Both
' parameterized constructors chain to that one first and only then keep their arguments.
Imports ZenlaTo.DifusoresComun
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.catalogo.clsDIFalmacen
Imports belvovia.Calculators.Enums
Imports ZenlaTo
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun.clsGeneral
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Propiedades.Difusores
Imports belvovia.datos.Aplicacion.Configuracion

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmIDA
    Inherits frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rX As Label
    Friend WithEvents rLwa As Label
    Friend WithEvents rVzu As Label
    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As Label
    Friend WithEvents lblYh_u As Label
    Friend WithEvents lblAth As Label
    Friend WithEvents lblAth_u As Label
    Friend WithEvents rYH As Label
    Friend WithEvents rATH As Label
    Friend WithEvents lblAire As Label
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As belvovia.controles.FlatComboBox
    Friend WithEvents cmbAire As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label

    Protected idiomaForm As clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Built with the language in superFrm.idioma at the moment the form is created.
    ''' </summary>
    Dim almacenIDA As New clsDIFalmacen(superFrm.idioma)

    Protected iModel As IIDA = New clsIDA
    ''' <summary>
    ''' Relies on iModel already being set by the line above, since initializers run top to bottom;
    ''' moving it earlier would call cuadroFn on Nothing.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("IDA")
    Protected allTxt As New List(Of controles.mCaja)
    Dim dtModels As New DataTable
    Dim miModelo As String = ""
    Dim miNW As Integer = 0
    Dim miNwCode As String = ""
    Dim _nwCode As Boolean = False
    Dim _SK As String = ""
    Dim _SKTexto As String = ""
    Protected modProyecto As New ClsProyecto(superFrm.disco)
    Protected modLineas As New ClsLineas(superFrm.disco)
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""

    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    Dim datosIni As DataRow
    Dim llamado As Form

    ''' <summary>
    ''' MyClass.New runs the initializers and builds the controls before miModelo is set; every
    ''' other field keeps its default.
    ''' </summary>
    Public Sub New(modelo As String)
        MyClass.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Arguments are only stored here; omitted optionals leave zero or empty strings.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        MyClass.New()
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

    ''' <summary>
    ''' Controls are named as text, not referenced, so a renamed control is not caught by the
    ''' compiler.
    ''' </summary>
    Dim kTabControles As String() = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}

    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resIDA", My.Application.GetType.Assembly)
    Dim misFiltros() As String = {"TIPO", "NW"}
    ''' <summary>
    ''' Captures the language once at construction; later changes to superFrm.idioma are not seen
    ''' here.
    ''' </summary>
    Dim _idioma As String = superFrm.idioma

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed whether or not disposing is set.
        MyBase.Dispose(disposing)
    End Sub

End Class
