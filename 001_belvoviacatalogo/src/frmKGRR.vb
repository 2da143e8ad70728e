' Declares the controls, working state and constructors of a catalog form built on frmBaseA. Every
' constructor chains to the parameterless one, which runs InitializeComponent, so the controls
' exist before any argument is stored. Field initializers read superFrm.idioma and superFrm.disco
' as the instance is built, so those values must already be set when the form is created. The
' other constructors only record either a model name, or a starting data row, the calling form and
' project-line values, for later use.
Imports SelroLix
Imports GalvaVia
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports BELVOVIA.Luft.Documentation.API
Imports GalvaVia.REJILLAS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKGRR
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents lblLamas As Label
    Friend WithEvents cmbLamas As controles.FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents picJ As PictureBox
    Friend WithEvents picD As PictureBox
    Friend WithEvents picB As PictureBox
    Friend WithEvents picA As PictureBox
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As controles.FlatComboBox
    Friend WithEvents txtVk As controles.mCaja
    Friend WithEvents lblVk As Label
    Friend WithEvents lblVkU As Label
    Friend WithEvents lblCompuerta As Label
    Friend WithEvents cmbCompuerta As controles.FlatComboBox

    Protected idiomaForm As clsIdiomas
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    ''' <summary>
    ''' Built with the language in effect at construction; _idioma below keeps that same value.
    ''' </summary>
    Private almacenKGRR As New clsREJalmacen(superFrm.idioma)
    Protected iModel As IKGRR = New KGRR
    Protected Cuadros As New List(Of GalvaVia.REJILLAS.CuadroFN.DTOs.ObjCuadroFn)
    Protected allTxt As New List(Of mCaja)
    Private dtModels As New DataTable

    Private miModelo As String = ""
    ''' <summary>
    ''' The integer 0 is converted implicitly, so this field starts as the string "0", as does miL.
    ''' </summary>
    Private miH As String = 0
    Private miL As String = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False

    Private _AK As String = ""
    Private _AKTexto As String = ""

    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    Private datosIni As DataRow
    Private llamado As Form
    ''' <summary>
    ''' Control names are held as plain strings, so they must match the controls' Name values
    ''' exactly.
    ''' </summary>
    Private kTabControles() As String = New String() {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Strings are looked up by key in the resource set belvovia.catalogo.resKGRR inside the
    ''' application's own assembly.
    ''' </summary>
    Protected rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("belvovia.catalogo.resKGRR", My.Application.GetType().Assembly)

    Private misFiltros As String() = {"TIPO", "H", "L"}
    Private _idioma As String = superFrm.idioma

    ''' <summary>
    ''' Chaining to New() first means InitializeComponent has run before miModelo is set.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub
    ''' <summary>
    ''' Optional arguments default to 0 or an empty string, the same values the fields start with,
    ''' so omitted arguments leave those fields unchanged.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        ' The parameters share the fields' names, so Me is needed here; without it each value
        ' would be assigned back to the parameter.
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
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, and the check skips the call when
        ' components was never assigned; the base class is disposed in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
