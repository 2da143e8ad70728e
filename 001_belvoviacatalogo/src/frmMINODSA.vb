' Declares the MINODSA form on top of controles.frmBaseA, along with its labels, input boxes,
' toolbar buttons and working state. An IMinoDSA model, created as clsMINODSA, is queried once for
' its "MINODSA" cuadros when the form is built. A store, a project object and a lines object are
' also built at that point, from the shared superFrm language and disco settings. The longer
' constructor first runs the parameterless one to create the controls, then keeps the caller's
' data row, form and project-line values for later use.
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators
Imports belvovia.datos
Imports TorraTec
Imports ZenlaToC.Mino
Imports ZenlaToC.comun.DTOs
Imports SLGI_VR
Imports SLLuftff
Imports SLPlenum

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMINODSA
    Inherits controles.frmBaseA

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked first. When disposing is False, only the
        ' base class is called.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents picP As System.Windows.Forms.PictureBox
    Private WithEvents picJ As System.Windows.Forms.PictureBox
    Private WithEvents lblPlaca As System.Windows.Forms.Label
    Private WithEvents cmbPlaca As controles.FlatComboBox
    Private WithEvents rApt As System.Windows.Forms.Label
    Private WithEvents rTv As System.Windows.Forms.Label
    Private WithEvents rI As System.Windows.Forms.Label
    Private WithEvents rXkr As System.Windows.Forms.Label
    Private WithEvents rAtk As System.Windows.Forms.Label
    Private WithEvents rVmax As System.Windows.Forms.Label
    Private WithEvents rX As System.Windows.Forms.Label
    Private WithEvents rLwa As System.Windows.Forms.Label
    Private WithEvents rVzu As System.Windows.Forms.Label
    Private WithEvents txtTV As controles.mCaja
    Private WithEvents txtI As controles.mCaja
    Private WithEvents txtXKR As controles.mCaja
    Private WithEvents txtATK As controles.mCaja
    Private WithEvents txtVMAX As controles.mCaja
    Private WithEvents txtX As controles.mCaja
    Private WithEvents txtLWA As controles.mCaja
    ''' <summary>
    ''' txtAPT and txtVZU are Friend rather than Private, so other code in the same assembly can
    ''' reach them directly.
    ''' </summary>
    Friend WithEvents txtAPT As controles.mCaja
    Friend WithEvents txtVZU As controles.mCaja
    Private WithEvents lblTv As System.Windows.Forms.Label
    Private WithEvents lblI As System.Windows.Forms.Label
    Private WithEvents lblXkr As System.Windows.Forms.Label
    Private WithEvents lblXkr_u As System.Windows.Forms.Label
    Private WithEvents lblAtk As System.Windows.Forms.Label
    Private WithEvents lblAtk_u As System.Windows.Forms.Label
    Private WithEvents lblVmax As System.Windows.Forms.Label
    Private WithEvents lblVmax_u As System.Windows.Forms.Label
    Private WithEvents lblX As System.Windows.Forms.Label
    Private WithEvents lblX_u As System.Windows.Forms.Label
    Private WithEvents lblApt As System.Windows.Forms.Label
    Private WithEvents lblApt_u As System.Windows.Forms.Label
    Private WithEvents Label52 As System.Windows.Forms.Label
    Private WithEvents lblLwa_u As System.Windows.Forms.Label
    Private WithEvents lblVzu As System.Windows.Forms.Label
    Private WithEvents lblVzu_u As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the two Friend text boxes, these buttons can be reached from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label

    ''' <summary>
    ''' Para la impresión!!!!
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    ''' <summary>
    ''' Created fresh for each form instance.
    ''' </summary>
    Protected cosas As New cosas.clsCosas

    'Almacen para el proyecto
    Protected almacenMINODSA As New ClsMinoDsaAlmacen(controles.superFrm.idioma)

    ''' <summary>
    ''' interface que calcula
    ''' </summary>
    Protected iModel As IMinoDSA = New clsMINODSA()
    ''' <summary>
    ''' Field initializers run in declaration order, so iModel is already set here. Moving this line
    ''' above iModel would call cuadroFN on Nothing.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFN("MINODSA")
    'Todos los controle w*
    Protected allTxt As New List(Of controles.mCaja)

#Region "Combo con Modelos"
    ''' <summary>
    ''' Starts as an empty table with no columns.
    ''' </summary>
    Private dtModels As New DataTable
#End Region

    ''' <summary>
    ''' Both objects are built from the same superFrm.disco value at construction.
    ''' </summary>
    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)

    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    'Datos del proyecto
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    '2016-04-07 Si viene de frmCalculos, se puede dejar aprox. todos los datos calculados con solo cambiar una característica
    Private datosIni As DataRow
    ''' <summary>
    ''' Keeps a reference to the form that opened this one.
    ''' </summary>
    Private llamado As Form
    '2022-01-13 Cuantos campos están relleanos, sin cosas de proyecto
    Private miRa As Integer = 0

    Private kTabControles() As String = {"cmbNW", "txtVZU", "txtLwa", "txtAPT"}

    ''' <summary>
    ''' Any project values left out default to 0 or an empty string.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, _
                   Optional ByVal Proyecto As Integer = 0, _
                   Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Me.New runs the field initializers and InitializeComponent. The assignments below come
        ' after it, so initializers such as Proyecto = 0 cannot overwrite them.
        Me.New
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
    ''' Resources are looked up by the base name "belvovia.catalogo.resMINO" in the application's
    ''' own assembly.
    ''' </summary>
    Protected rm As New Resources.ResourceManager("belvovia.catalogo.resMINO", My.Application.GetType().Assembly)
    Private misFiltros() As String = New String() {"TIPO", "NW"}
    ''' <summary>
    ''' Takes the language value once, when the form is created. A later reassignment of
    ''' superFrm.idioma does not update this field.
    ''' </summary>
    Private _idioma As String = controles.superFrm.idioma

    ''' <summary>
    ''' The data-row constructor also depends on this one. Field initializers run here before the
    ''' controls are created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
