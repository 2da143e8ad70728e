Imports belvovia.controles
Imports ZenlaTo.Difusores
Imports ZenlaTo
Imports belvovia.datos.Aplicacion.Grupos
Imports ZenlaTo.DifusoresComun
Imports belvovia.calculadoras
Imports belvovia.datos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIGA
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents lblAire As System.Windows.Forms.Label
    Friend WithEvents lblModo As System.Windows.Forms.Label
    Friend WithEvents cmbModo As belvovia.controles.FlatComboBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As belvovia.controles.FlatComboBox
    Friend WithEvents cmbAire As belvovia.controles.FlatComboBox
    Friend WithEvents lblTecho As System.Windows.Forms.Label
    Friend WithEvents cmbTecho As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label

#Region "Declaraciones"

    Protected idiomaForm As clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' The language is taken from superFrm when the form is built, so the store uses the language
    ''' active at that moment.
    ''' </summary>
    Private almacenIGA As New clsDIFalmacen(superFrm.idioma)
    ''' <summary>
    ''' Keep this above the cuadros field. Field initializers run in source order, so
    ''' cuadroFn("IGA") needs iModel to exist already; moving this line below would call it on
    ''' Nothing.
    ''' </summary>
    Protected iModel As IIGA = New clsIGA
#End Region
    ' ===================================  VARIABLES DE DATOS  
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("IGA")

    ' contriene solo las cajas rellenables, para poder controlar el cambio de cada una de ellas independientemente
    Protected allTxt As New List(Of mCaja)

    ' tabla vacia que contendrá los cuadros que luego se pintaran en el visorHtml
    Private dtModels As New DataTable

    Private miModelo As String = ""
    Private miNW As Integer = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    Private _SK As String = ""
    Private _SKTexto As String = ""

    ' ================================= VARIABLES AUXILIIARES
    '
    Protected modProyecto As New clsProyecto(superFrm.disco)
    ''' <summary>
    ''' Both data classes take superFrm.disco at construction, so they work against the disk set
    ''' when the form was built.
    ''' </summary>
    Protected modLineas As New clsLineas(superFrm.disco)

    ''' <summary>
    ''' These defaults equal the optional parameter defaults of the quotation-line constructor. A
    ''' form opened through another constructor therefore holds the same values as one opened with
    ''' those arguments omitted.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    ' valores iniciales para los filtros de referencias (TIPO,...)
    Private datosIni As DataRow
    'Cuando se llama compatible en oferta.
    Private llamado As Form

    ' coleccion de objetos mCaja y  cComboTipos, ordenadas con los valores iniciales
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' The base name must match the full name of the embedded resource in this assembly. A mismatch
    ''' does not fail here. It throws MissingManifestResourceException when the first string is
    ''' looked up.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resIGA", My.Application.GetType.Assembly)

    Private misFiltros() As String = {"TIPO", "NW"}

    ''' <summary>
    ''' Read once when the form is built. A later change to superFrm.idioma is not seen through this
    ''' field.
    ''' </summary>
    Private _idioma As String = superFrm.idioma

    Public Sub New(ByVal modelo As String)
        ' The chained call must come first. Field initializers run inside it, so miModelo is set
        ' only after its initializer has put "" there and is not reset afterwards.
        Call Me.New()
        miModelo = modelo
    End Sub

    'Pasar los datos de líneas cuando se llama compatible y se reconvierte
    Public Sub New(ByVal datosIni As DataRow, _
                   ByVal formu As Form, _
                   Optional ByVal Proyecto As Integer = 0, _
                   Optional ByVal linProyecto As Integer = 0, _
                   Optional ByVal Unidades As Integer = 0, _
                   Optional ByVal Precio As Integer = 0, _
                   Optional ByVal Pos1 As String = "", _
                   Optional ByVal Pos2 As String = "", _
                   Optional ByVal Observa As String = "")
        ' Runs InitializeComponent and all field initializers once, before the quotation-line
        ' values below are copied in.
        Call Me.New()
        ' The parameters have the same names as the fields, so Me. is needed. Without it each
        ' value is assigned to the parameter itself and the field keeps its default.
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
    ''' The other constructors chain here, so InitializeComponent runs exactly once whichever one is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose. On the finalizer path disposing is
        ' False and they are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
