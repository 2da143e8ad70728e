' A partial form class, derived from frmBase, that holds its designer controls, catalogue and
' calculation helper objects, and the context handed over by the form that opens it. The
' parameterised constructor first runs the parameterless one, which builds the controls through
' InitializeComponent. It then stores the caller's data row, the calling form, and the project
' line values (project, line, units, price, two positions, an observation). Option Strict Off
' permits late binding and implicit narrowing conversions anywhere in this class.
Option Strict Off
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports belvovia.controles
Imports ZenvaLio.Reguladores
Imports Jet.OleDb
Imports BELVOVIA.Calculators.SLDTO

Partial Public Class frmMBEP
    Inherits belvovia.controles.frmBase

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls are declared WithEvents so that handlers elsewhere in the partial class can
    ''' bind to them with Handles clauses.
    ''' </summary>
    Friend WithEvents pnDimension As System.Windows.Forms.Panel
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents lblFiltroText As System.Windows.Forms.Label
    Friend WithEvents TaDiam As System.Windows.Forms.TextBox
    Friend WithEvents rbVS As System.Windows.Forms.RadioButton
    Friend WithEvents rbVzu As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents taVzu As System.Windows.Forms.TextBox
    Friend WithEvents taApt As System.Windows.Forms.TextBox
    Friend WithEvents taVs As System.Windows.Forms.TextBox
    Friend WithEvents txtVzu As System.Windows.Forms.TextBox
    Friend WithEvents txtApt As System.Windows.Forms.TextBox
    Friend WithEvents txtVS As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblVs As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblApt As System.Windows.Forms.Label
    Friend WithEvents lblDiam As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents taLwaAB As System.Windows.Forms.TextBox
    Friend WithEvents txtLwaAB As System.Windows.Forms.TextBox
    Friend WithEvents taLwaST As System.Windows.Forms.TextBox
    Friend WithEvents txtLwaST As System.Windows.Forms.TextBox
    Friend WithEvents lblLwaAB As System.Windows.Forms.Label
    Friend WithEvents lblLwaST As System.Windows.Forms.Label
    Friend WithEvents lstDiam As System.Windows.Forms.ListBox
    Friend WithEvents cmbMotor As controles.FlatComboBox
    Friend WithEvents txtDiam As controles.FlatComboBox
    Friend WithEvents mbImg As System.Windows.Forms.ImageList
    Friend WithEvents picMB As System.Windows.Forms.PictureBox
    Friend WithEvents Botonera As controles.ControlesUsuario.VectorBotones
    Friend WithEvents lblres1 As System.Windows.Forms.Label
    Friend WithEvents txtDbares2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDbares1 As System.Windows.Forms.TextBox
    Friend WithEvents lblres2 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents dgSeleccion As controles.nuevoDG
    Friend WithEvents txtVSBis As System.Windows.Forms.TextBox
    Friend WithEvents txtVzuBis As System.Windows.Forms.TextBox
    Friend WithEvents txtVZUmin As System.Windows.Forms.TextBox
    Friend WithEvents lblVZUmin As System.Windows.Forms.Label
    Friend WithEvents txtVZUMax As System.Windows.Forms.TextBox
    Friend WithEvents lblVZUmax As System.Windows.Forms.Label
    Friend WithEvents btnZSQsi As System.Windows.Forms.RadioButton
    Friend WithEvents btnZSQno As System.Windows.Forms.RadioButton
    Friend WithEvents pnZS As System.Windows.Forms.Panel
    Friend WithEvents pnDS As System.Windows.Forms.Panel
    Friend WithEvents btnDSsi As System.Windows.Forms.RadioButton
    Friend WithEvents btnDSno As System.Windows.Forms.RadioButton
    Friend WithEvents spnResultado As System.Windows.Forms.Panel
    Friend WithEvents tbTecnico As System.Windows.Forms.ToolBar
    Friend WithEvents btnCalculo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLimpia As System.Windows.Forms.ToolBarButton
    Friend WithEvents S1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFiltroSi As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFiltroNo As System.Windows.Forms.ToolBarButton
    Friend WithEvents S2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProyecto As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFicha As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAlmacen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCoger As System.Windows.Forms.ToolBarButton
    Friend WithEvents S3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents lblMotor As System.Windows.Forms.Label
    Friend WithEvents botones As System.Windows.Forms.ImageList
    Friend WithEvents lblCaudal As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Field initialisers run when each instance is built: after the base constructor and before
    ''' the constructor body that calls InitializeComponent. So idioma and disco must already hold
    ''' usable values by then, or these helpers are built with them empty.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected calGen As New belvovia.catalogo.calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected almacenMBEP As New clsVRAOLDlmacen(idioma)
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    ''' <summary>
    ''' The modelos, modMB and eikMBEP fields are not created here and stay Nothing until some other
    ''' code assigns them.
    ''' </summary>
    Protected modelos As clsMBEP
    Protected modMB As clsVRmotor
    Protected eikMBEP As clsMBerk
    ''' <summary>
    ''' Each form instance starts with its own empty table, with no columns.
    ''' </summary>
    Private dtReguladores As New DataTable
    Public Llenar As New clsLista
    ''' <summary>
    ''' These defaults match the constructor's optional parameter defaults. A form built with the
    ''' parameterless constructor therefore holds the same values as one built with only the
    ''' required arguments.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private Precio As Integer = 0

    ''' <summary>
    ''' Both fields stay Nothing when the parameterless constructor is used, because only the
    ''' parameterised constructor assigns them.
    ''' </summary>
    Private datosIni As DataRow
    Private llamado As Form

    ''' <summary>
    ''' MyClass.New() calls this class's own parameterless constructor, so the controls exist before
    ''' the context values are copied. For example, New(row, owner, 5) sets Proyecto to 5 while
    ''' Pos1, Pos2 and Observa stay "" and the other integers stay 0.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        MyClass.New()
        Me.datosIni = datosIni
        Me.llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.Precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa

    End Sub

    ''' <summary>
    ''' This runs the designer setup. Any constructor that skips it leaves every control field
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Designer components are released only on an explicit dispose, when disposing is True. The
    ''' base Dispose is called in every case so frmBase can release its own resources.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' All six names on this line are Integer and start at 0 until assigned.
    ''' </summary>
    Private ultVzuMax, ultVzuMin, ultVsMax, ultVsMin, ultCalculo, ultCaudal As Integer

    ''' <summary>
    ''' A Dim at class level declares a private instance field, so each form gets its own pair of
    ''' empty tables.
    ''' </summary>
    Dim calor As New DataTable
    Dim frio As New DataTable
End Class
