' Declares the controls, state and constructors of the frmDQJ form, which derives from frmBaseA.
' The field initialisers create the DQJ model, read its "DQJ" cuadros, and create the project,
' line and store helpers from the superFrm language and disk settings. Two constructors record
' either a model name or the project-line context (source row, calling form, project, line, units,
' price, positions and remarks), and both first chain to the parameterless constructor. Dispose
' releases the designer component container before the base form.
Imports belvovia.datos
Imports belvovia.controles
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Configuracion
Imports belvovia.datos.Informes
Imports belvovia.datos.Proyecto
Imports ZenlaTo
Imports System.Data.SqlClient
Imports ZenlaTo.Difusores
Imports controles.Extensiones
Imports belvovia.catalogo.cosas
Imports SLPlenum
Imports ZenlaTo.DifusoresComun
Imports SLSD_PARA = PelnoNia.Difusores.Paredes
Imports SLPlenum.Paredes
Imports belvovia.databaseWSS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDQJ
    Inherits belvovia.controles.frmBaseA

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, and only if the container was ever
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents txtYH As controles.mCaja
    Friend WithEvents txtATH As controles.mCaja
    Friend WithEvents lblYh As Label
    Friend WithEvents lblYh_u As Label
    Friend WithEvents lblAth As Label
    Friend WithEvents lblAth_u As Label
    Friend WithEvents rYH As Label
    Friend WithEvents rATH As Label
    Friend WithEvents lblAire As Label
    Friend WithEvents lblLamasDis As System.Windows.Forms.Label
    Friend WithEvents cmbLamasDis As belvovia.controles.FlatComboBox
    Friend WithEvents lblEjecucion As System.Windows.Forms.Label
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label

    Protected idiomaForm As clsIdiomas
    Protected cosas As New clsCosas
    ''' <summary>
    ''' The language is read from superFrm once, when the form is constructed.
    ''' </summary>
    Private almacenDQJ As New clsDIFalmacen(superFrm.idioma)

    ''' <summary>
    ''' iModel must stay declared above cuadros, because field initialisers run in textual order and
    ''' cuadros calls iModel.cuadroFn.
    ''' </summary>
    Protected iModel As IDQJ = New ZenlaTo.Difusores.clsDQJ
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("DQJ")
    Protected allTxt As New List(Of mCaja)

    Private dtModels As New DataTable
    Private miModelo As String = ""
    ''' <summary>
    ''' These keep their empty or zero defaults unless other code sets them.
    ''' </summary>
    Private miNW As Integer = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    Private _SK As String = ""
    Private _SKTexto As String = ""

    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    ''' <summary>
    ''' These hold the project-line context and keep their empty or zero defaults unless the DataRow
    ''' constructor is used.
    ''' </summary>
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
    ''' These controls are named by string, so renaming any of them means updating this array too.
    ''' </summary>
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLWA", "txtAPT"}
    ''' <summary>
    ''' The base name must match an embedded resource in the application assembly, otherwise
    ''' resource lookups throw MissingManifestResourceException.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resDQJ", My.Application.GetType().Assembly)
    Private misFiltros() As String = {"TIPO", "NW"}

    Private _idioma As String = superFrm.idioma

    ''' <summary>
    ''' The parameterless constructor runs first, so the form is fully initialised before the model
    ''' name is stored.
    ''' </summary>
    Public Sub New(modelo As String)
        Me.New()

        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Me. is needed because these parameters shadow the fields; VB is case-insensitive, so Precio
    ''' also hides the field precio.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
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

    ''' <summary>
    ''' Field initialisers run inside this constructor before InitializeComponent, because it is the
    ''' only one that implicitly calls the base constructor.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
End Class
