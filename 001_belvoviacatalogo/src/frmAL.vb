' Declares the controls, constructors and starting state of a Windows Forms form built on
' frmBaseA. Its labels, mCaja text boxes, FlatComboBox lists, pictures and a panel are created by
' InitializeComponent. The extended constructor keeps a caller's DataRow, the calling form and
' project line details (units, price, positions, notes) in private fields. Language-dependent
' helpers take superFrm.idioma when the form is built, and project and line objects take
' superFrm.disco.
Imports belvovia.controles
Imports GalvaVia.REJILLAS
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAL
    Inherits belvovia.controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit dispose, and only if the
        ' designer created one, since it can be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case so that it can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents lblAire As Label
    Friend WithEvents lblLamas As Label
    Friend WithEvents cmbLamas As FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As FlatComboBox
    Friend WithEvents cmbAire As FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents pnSSK As Panel
    Friend WithEvents txtVk As mCaja
    Friend WithEvents lblVk As Label
    Friend WithEvents lblVkU As Label
    Friend WithEvents picJ As PictureBox
    Friend WithEvents picD As PictureBox
    Friend WithEvents picB As PictureBox
    Friend WithEvents picA As PictureBox
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As FlatComboBox
    Friend WithEvents cmbProyeccion As FlatComboBox

    ''' <summary>
    ''' Chaining to New() first runs InitializeComponent, so the controls exist before miModelo is
    ''' set.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0,
                   Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "",
                   Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Me.New() runs the base constructor, the field initializers and InitializeComponent. The
        ' values assigned below therefore replace the field defaults and are not overwritten by
        ' them.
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
        MyBase.New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Built with the language that superFrm holds when this form is created.
    ''' </summary>
    Dim almacenAL As clsREJalmacen = New clsREJalmacen(belvovia.controles.superFrm.idioma)
    Protected iModel As IAL = New AL
    Protected Cuadros As New List(Of CuadroFN.DTOs.ObjCuadroFn)
    Protected allTxt As New List(Of mCaja)
    Dim dtModels As New DataTable
    Dim miModelo As String = ""

    ''' <summary>
    ''' The integer 0 is converted to text, so miH and miL both start as "0".
    ''' </summary>
    Dim miH As String = 0
    Dim miL As String = 0
    Dim miNwCode As String = ""

    Dim _nwCode As Boolean = False
    Dim _AK As String = ""
    Dim _AKTexto As String = ""

    Protected modProyecto As New clsProyecto(belvovia.controles.superFrm.disco)
    Protected modLineas As New clsLineas(belvovia.controles.superFrm.disco)
    Dim Pos1 As String = "", Pos2 As String = "", Observa As String = ""

    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    ''' <summary>
    ''' The Precio argument is an Integer, so any fractional part must be dropped before calling.
    ''' </summary>
    Dim precio As Integer = 0
    Dim datosIni As DataRow
    Dim llamado As System.Windows.Forms.Form
    Dim kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Resources under the name "belvovia.catalogo.resAL" are looked up in the running
    ''' application's assembly.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resAL", My.Application.GetType().Assembly)
    Private misFiltros As String() = {"TIPO", "H", "L"}

    ''' <summary>
    ''' The language is read once here, so a later reassignment of superFrm.idioma does not change
    ''' this form's copy.
    ''' </summary>
    Dim _idioma As String = superFrm.idioma
End Class
