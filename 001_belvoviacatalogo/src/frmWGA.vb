' Designer half of a catalogue form built on frmBaseA that declares its controls, its state and
' its constructors. The parameterless constructor runs the field initializers and then
' InitializeComponent. The model and project constructors both call Me.New first, so controls and
' inline-created helpers exist before their own fields are set. Several helpers read
' superFrm.idioma or superFrm.disco once, when the form is constructed. Dispose releases the
' designer container before the base form.
Imports GalvaVia.REJILLAS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWGA
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so event handlers can attach to these controls with Handles clauses once
    ''' InitializeComponent has assigned them.
    ''' </summary>
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As belvovia.controles.FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents pnSSK As Panel
    Friend WithEvents picImg1 As PictureBox
    Friend WithEvents picImg2 As PictureBox
    Friend WithEvents cmbSSK As belvovia.controles.FlatComboBox
    Friend WithEvents lblSSK As Label
    Friend WithEvents dgModels As belvovia.controles.miDGW
    Friend WithEvents picHelp As PictureBox
    Friend WithEvents cmbL As belvovia.controles.FlatComboBox
    Friend WithEvents lblL As Label
    Friend WithEvents cmbH As belvovia.controles.FlatComboBox
    Friend WithEvents lstL As ListBox
    Friend WithEvents lstH As ListBox
    Friend WithEvents lblH As Label
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents lblToberas As Label
    Friend WithEvents cmbToberas As belvovia.controles.FlatComboBox
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As belvovia.controles.FlatComboBox
    Friend WithEvents rXkr As Label
    Friend WithEvents rAtk As Label
    Friend WithEvents txtXKR As belvovia.controles.mCaja
    Friend WithEvents txtATK As belvovia.controles.mCaja
    Friend WithEvents lblXkr As Label
    Friend WithEvents lblXkr_u As Label
    Friend WithEvents lblAtk As Label
    Friend WithEvents lblAtk_u As Label
    Friend WithEvents rY As Label
    Friend WithEvents txtY As belvovia.controles.mCaja
    Friend WithEvents lblY As Label
    Friend WithEvents lblY_u As Label
    Friend WithEvents pnVK As Panel
    Friend WithEvents lblVk As Label
    Friend WithEvents lblVkU As Label
    Friend WithEvents txtVk As belvovia.controles.mCaja

    ''' <summary>
    ''' Every other constructor chains here, so controls are always created before any other
    ''' constructor stores its arguments.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Keeps only the model code, after controls exist.
    ''' </summary>
    Sub New(modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' cuando se llama al formulario desde el proyecto los datos vienen en este datarow
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Form that opened this one; only the project constructor sets it, otherwise it stays Nothing.
    ''' </summary>
    Private llamado As Form

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Receives the language string as it stands at construction, so a later change of
    ''' superFrm.idioma does not reach this store.
    ''' </summary>
    Private almacenWGA As New clsREJalmacen(belvovia.controles.superFrm.idioma)
    ''' <summary>
    ''' Typed by the IWGA interface, so code using iModel sees only that contract, while the
    ''' instance created is a WGA.
    ''' </summary>
    Protected iModel As GalvaVia.REJILLAS.IWGA = New GalvaVia.REJILLAS.WGA
    Protected Cuadros As New List(Of CuadroFN.DTOs.ObjCuadroFn)
    Protected allTxt As New List(Of belvovia.controles.mCaja)

    Private dtModels As New DataTable


    ''' <summary>
    ''' Empty and False defaults mean these are never Nothing before they are assigned.
    ''' </summary>
    Private miModelo As String = "", miNwCode As String = "", _nwCode As Boolean = False

    Private _AK As String = ""
    Private _AKTexto As String = ""

    Protected modProyecto As New clsProyecto(belvovia.controles.superFrm.disco)
    Protected modLineas As New clsLineas(belvovia.controles.superFrm.disco)
    Private Pos1 As String = "", Pos2 As String = "", Observa As String = "",
        Proyecto As Integer = 0, linProyecto As Integer = 0, Unidades As Integer = 0, precio As Integer = 0
    Private kTabControles As String() = {"txtVZU", "txtLwa", "txtAPT"}

    ''' <summary>
    ''' Resources are looked up under this base name in the application assembly; a name that does
    ''' not match makes lookups throw MissingManifestResourceException.
    ''' </summary>
    Protected rm As New Resources.ResourceManager("belvovia.catalogo.resWGA", My.Application.GetType().Assembly)

    Private misFiltros As String() = {"TIPO", "L", "H"}

    Private _idioma As String = belvovia.controles.superFrm.idioma


    ''' <summary>
    ''' Optional defaults equal the field defaults, so New(row, frm, 5) sets Proyecto to 5 and
    ''' leaves the other fields at 0 or "".
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        Me.llamado = formu
        ' Me. is required because the parameters shadow fields of the same name; without it each
        ' value would be assigned back to its own parameter.
        Me.Proyecto = Proyecto : Me.linProyecto = linProyecto : Me.Unidades = Unidades : Me.precio = Precio
        Me.Pos1 = Pos1 : Me.Pos2 = Pos2 : Me.Observa = Observa
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only on an explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
