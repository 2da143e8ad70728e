' Declares the designer-side half of a Windows Forms window built on a shared base form, with its
' labels, custom text boxes, flat combo boxes and picture boxes, and the state the window works
' with. Model objects are built as fields: a clsPUSH seen through IDifusores supplies the "PUSH"
' cuadros, and project and line objects are built from superFrm.disco. The full constructor first
' chains to the parameterless one, which builds the controls, and then stores the caller's data
' row, form and project values.
Imports ZenlaTo
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.catalogo.cosas
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.SLDTO.ImgAirThrow
Imports belvovia.controles.data.dtoControls
Imports BELVOVIA.Reports.Products

Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports BELVOVIA.Calculators.Enums.UnitOutputColumnInfo.Publics.Dto

Imports BELVOVIA.Calculators.Enums.Variables
Imports BELVOVIA.Calculators.Enums

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPUSH
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
    Friend WithEvents picM As System.Windows.Forms.PictureBox
    Friend WithEvents lblAngulo As System.Windows.Forms.Label
    Friend WithEvents cmbAngulo As belvovia.controles.FlatComboBox
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents lblEjecucion As System.Windows.Forms.Label
    Friend WithEvents picK As System.Windows.Forms.PictureBox
    Friend WithEvents picL As System.Windows.Forms.PictureBox
    Friend WithEvents lblMontaje As System.Windows.Forms.Label
    Friend WithEvents cmbMontaje As belvovia.controles.FlatComboBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents lblSalida As System.Windows.Forms.Label
    Friend WithEvents cmbSalida As belvovia.controles.FlatComboBox

    Protected idiomaForm As clsIdiomas
    Protected cosas As New clsCosas
    ''' <summary>
    ''' The language is read from superFrm.idioma once, when the form is constructed, so a later
    ''' language change does not reach this store.
    ''' </summary>
    Protected almacenPUSH As New clsDIFalmacen(belvovia.controles.superFrm.idioma)
    Protected iModel As IDifusores = New clsPUSH()
    ''' <summary>
    ''' Depends on iModel being set on the line above, because field initializers run in declaration
    ''' order; the list is ordered ascending by CUADRO.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("PUSH").OrderBy(Function(o) o.CUADRO).ToList()
    Protected allTxt As New List(Of belvovia.controles.mCaja)
    Private dtModels As New DataTable
    Protected modProyecto As New clsProyecto(belvovia.controles.superFrm.disco)
    Protected modLineas As New clsLineas(belvovia.controles.superFrm.disco)
    ''' <summary>
    ''' These context values keep their empty or zero defaults when the form is opened through the
    ''' parameterless constructor.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow
    Private llamado As Form
    Private miNW As Integer = 0
    Private miNwCode As String = ""
    Private Property nwCode As Boolean = False
    ''' <summary>
    ''' Controls are listed by name string, so renaming one of these text boxes breaks the match
    ''' silently.
    ''' </summary>
    Dim kTabControles As String() = {"txtVZU", "txtLwa", "txtAPT"}

    ''' <summary>
    ''' Resources are looked up under the base name belvovia.catalogo.resPUSH inside the
    ''' application's own assembly.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resPUSH", My.Application.GetType().Assembly)
    Dim misFiltros As String() = {"TIPO", "NW"}
    Dim _idioma As String = belvovia.controles.superFrm.idioma
    Public Sub New(ByVal datosIni As DataRow,
                   ByVal formu As Form,
                   Optional ByVal Proyecto As Integer = 0,
                   Optional ByVal linProyecto As Integer = 0,
                   Optional ByVal Unidades As Integer = 0,
                   Optional ByVal Precio As Integer = 0,
                   Optional ByVal Pos1 As String = "",
                   Optional ByVal Pos2 As String = "",
                   Optional ByVal Observa As String = "")
        ' Chaining runs the field initializers and InitializeComponent first, so the controls and
        ' models exist before the caller's values are stored below.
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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no container components; owned objects
        ' are released only on an explicit dispose, not on the finalizer path.
        If disposing AndAlso (components IsNot Nothing) Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
