' Declares the controls, constructors and startup state of a designer-generated form derived from
' controles.frmBaseA: labels, mCaja text boxes, FlatComboBox lists, picture boxes and a panel. The
' parameterless constructor builds the controls through InitializeComponent, and the other two
' chain to it before storing either a model string or an initial data row plus project-line
' values.
Imports GalvaVia.REJILLAS
Imports GalvaVia.REJILLAS.CuadroFN.DTOs
Imports belvovia.controles

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKG
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses, and they
    ''' stay attached when a control is reassigned.
    ''' </summary>
    Friend WithEvents rTv As Label
    Friend WithEvents rI As Label
    Friend WithEvents rXkr As Label
    Friend WithEvents rAtk As Label
    Friend WithEvents rVmax As Label
    Friend WithEvents rX As Label
    Friend WithEvents rLwa As Label
    Friend WithEvents rVzu As Label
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
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As controles.FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents pnSSK As Panel
    Friend WithEvents txtVk As controles.mCaja
    Friend WithEvents lblVk As Label
    Friend WithEvents lblVkU As Label
    Friend WithEvents picJ As PictureBox
    Friend WithEvents picD As PictureBox
    Friend WithEvents picB As PictureBox
    Friend WithEvents picA As PictureBox
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As controles.FlatComboBox
    Friend WithEvents cmbProyeccion As controles.FlatComboBox

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Contained components are released only on an explicit dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in both cases, whatever the disposing flag is.
        MyBase.Dispose(disposing)
    End Sub

    Public Sub New(modelo As String)
        ' Chaining runs InitializeComponent and the field initializers first, so miModelo set here
        ' replaces the initializer's empty string.
        Me.New()
        miModelo = modelo
    End Sub
    ''' <summary>
    ''' Each optional value falls back to 0 or "", so a caller can pass only the data row and the
    ''' calling form.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "",
                   Optional Observa As String = "")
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

    Public Sub New()
        InitializeComponent()

    End Sub

    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    Dim almacenKG As New clsREJalmacen(superFrm.idioma)
    ''' <summary>
    ''' Typed as the IKG interface while holding a KG instance.
    ''' </summary>
    Protected iModel As IKG = New KG
    Protected Cuadros As New List(Of ObjCuadroFn)

    Protected allTxt As New List(Of mCaja)
    Dim dtModels As New DataTable
    Dim miModelo As String = ""
    ''' <summary>
    ''' The integer literal 0 is converted, so both strings start as "0".
    ''' </summary>
    Dim miH As String = 0, miL As String = 0

    Dim miNwCode As String = ""
    Dim _nwCode As Boolean = False
    Dim _AK As String = ""
    Dim _AKTexto As String = ""

    ''' <summary>
    ''' Both project objects are built from disco when the form instance is created.
    ''' </summary>
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)

    Private Pos1 As String = "", Pos2 As String = "", Observa As String = "", Proyecto As Integer = 0, linProyecto As Integer = 0, Unidades As Integer = 0, precio As Integer = 0
    Private datosIni As DataRow
    Private llamado As Form

    ''' <summary>
    ''' Holds four control names as plain strings, so renaming a control does not update this list.
    ''' </summary>
    Private kTabControles() As String = {"cmbAire", "txtVZU",
                "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Looks up the resKG resources in the assembly that contains the application type.
    ''' </summary>
    Protected rm As New Resources.ResourceManager("belvovia.catalogo.resKG", My.Application.GetType().Assembly)

    Private misFiltros() As String = {"TIPO", "H", "L"}

    ''' <summary>
    ''' Copied once when the form is created, so a later change to superFrm.idioma is not reflected
    ''' here.
    ''' </summary>
    Private _idioma As String = superFrm.idioma


End Class
