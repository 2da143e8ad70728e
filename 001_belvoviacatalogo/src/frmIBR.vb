' Declares the designer-generated controls and state fields of a form derived from frmBaseA, plus
' its constructors and disposal. Every constructor chains to the parameterless one, so
' InitializeComponent always runs before any caller data is stored. The overloads either record a
' model name or record an initial DataRow, the calling form and project line values (units, price,
' positions, notes). Several fields are built from superFrm.idioma and superFrm.disco when the
' form is created, so those must already be set.
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles
Imports belvovia.datos.MODELOS
Imports belvovia.catalogo.proy
Imports belvovia.catalogo.SCHTerceros
Imports belvovia.catalogo.SCHAgrup
Imports belvovia.catalogo.Info
Imports belvovia.catalogo.cosas
Imports GalvaVia.REJILLAS
Imports belvovia.catalogo.proyectos
Imports GalvaVia.REJILLAS.CuadroFN.DTOs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmIBR
    Inherits frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in other parts of the class attach to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents rTv As Label
    Friend WithEvents rI As Label
    Friend WithEvents rXkr As Label
    Friend WithEvents rAtk As Label
    Friend WithEvents rVmax As Label
    Friend WithEvents rX As Label
    Friend WithEvents rLwa As Label
    Friend WithEvents rVzu As Label
    Friend WithEvents txtYH As mCaja
    Friend WithEvents txtATH As mCaja
    Friend WithEvents lblYh As Label
    Friend WithEvents lblYh_u As Label
    Friend WithEvents lblAth As Label
    Friend WithEvents lblAth_u As Label
    Friend WithEvents rYH As Label
    Friend WithEvents rATH As Label
    Friend WithEvents lblAire As Label
    Friend WithEvents lblLamas As Label
    Friend WithEvents cmbLamas As FlatComboBox
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As FlatComboBox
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

    Protected idiomaForm As clsIdiomas
    Protected cosas As New clsCosas
    ''' <summary>
    ''' Field initializers run before the constructor body, so superFrm.idioma is read each time a
    ''' form instance is created.
    ''' </summary>
    Dim almacenIBR As New clsREJalmacen(superFrm.idioma)
    ''' <summary>
    ''' The field is typed as the IIBR interface but always starts as a new IBR instance.
    ''' </summary>
    Protected iModel As IIBR = New IBR
    Protected Cuadros As New List(Of ObjCuadroFn)
    Protected allTxt As New List(Of mCaja)
    Private dtModels As New DataTable
    Private miModelo As String = ""
    ''' <summary>
    ''' Integer 0 converts implicitly here, so miH and miL both start as the string "0".
    ''' </summary>
    Private miH As String = 0
    Private miL As String = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    Private _AK As String = ""
    Private _AKTexto As String = ""
    ''' <summary>
    ''' Both project helpers get superFrm.disco when the form is created, like the other
    ''' superFrm-based fields.
    ''' </summary>
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    Dim datosIni As DataRow
    Dim llamado As Form
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    Protected rm As New Resources.ResourceManager("belvovia.catalogo.resIBR", My.Application.GetType().Assembly)
    Private misFiltros() As String = {"TIPO", "H", "L"}
    Private _idioma As String = superFrm.idioma

    ''' <summary>
    ''' Chaining to New() builds the controls first, then the model name is kept in miModelo.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' The parameters share names with the fields, so Me. is needed to assign the fields. Omitted
    ''' optionals leave zero or empty strings.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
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

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no container, so it is checked before
        ' disposing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed on every call, including when disposing is False.
        MyBase.Dispose(disposing)
    End Sub
End Class
