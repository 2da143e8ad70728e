Imports System.ComponentModel
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun.clsDifusoresComun
Imports ZenlaTo.DifusoresComun
Imports System.Resources
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.CATALOGO.documentos
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPIL
    Inherits controles.frmBaseA

    ''' <summary>
    ''' The optional values default to 0 or an empty string, the same values the fields start with,
    ''' so omitting them leaves the form as the parameterless constructor builds it.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Runs InitializeComponent and the field initializers before the passed values are stored,
        ' so the controls and models exist by the time these fields are set.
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

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblVmax As Label
    Friend WithEvents lblVmax_u As Label
    Friend WithEvents lblX As Label
    Friend WithEvents lblX_u As Label
    Friend WithEvents lblApt As Label
    Friend WithEvents lblApt_u As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents lblLwa_u As Label
    Friend WithEvents lblVzu As Label
    Friend WithEvents lblVzu_u As Label
    Friend WithEvents lblCaudal As Label
    Friend WithEvents cmbCaudal As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label

    ''' <summary>
    ''' Idioma del formulario
    ''' </summary>
    ''' <remarks></remarks>
    Protected idiomaForm As clsIdiomas

    Protected cosas As New belvovia.catalogo.cosas.clsCosas

    ''' <summary>
    ''' Objeto que contiene las cosas acerca de los difusores, sus datos, medidas, ...
    ''' </summary>
    ''' <remarks></remarks>
    Protected almacenPIL As New clsDIFalmacen(controles.superFrm.idioma)

    ''' <summary>
    ''' Field initializers run in declaration order, so iModel must stay above cuadros; otherwise
    ''' cuadros would call cuadroFn on Nothing while the form is being built.
    ''' </summary>
    Protected iModel As IPIL = New clsPIL

    ''' <summary>
    ''' Loaded once per form instance from iModel, with the fixed key "PIL".
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("PIL")

    ''' <summary>
    ''' Lista de los mCaja que tienes valores a leer/enviar al modelo
    ''' </summary>
    ''' <remarks></remarks>
    Protected allTxt As New List(Of controles.mCaja)


    ''' <summary>
    ''' Starts with no columns or rows.
    ''' </summary>
    Private dtModels As New DataTable
    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)
    Private Pos1 As String = "" 'para las propiedades personalizadas
    Private Pos2 As String = "" 'para las propiedades personalizadas
    Private Observa As String = "" 'para las propiedades personalizadas
    Private Proyecto As Integer = 0  'para las propiedades personalizadas
    Private linProyecto As Integer = 0  'para las propiedades personalizadas
    Private Unidades As Integer = 0  'para las propiedades personalizadas
    Private precio As Integer = 0  'para las propiedades personalizadas
    Private datosIni As DataRow
    Private llamado As Form   'para saber quien me ha llamado
    Private miNW As Integer = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False   'si estoy simulando NW
    Private _SK As String = ""
    Private _SKTexto As String = ""

#Disable Warning IDE1006
    ''' <summary>
    ''' The controls are named here as text, so renaming a control field does not update this list.
    ''' </summary>
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
#Enable Warning IDE1006

    ''' <summary>
    ''' The base name must match the embedded resource name in this assembly; if it does not,
    ''' lookups throw MissingManifestResourceException at runtime, not at compile time.
    ''' </summary>
    Protected rm As New ResourceManager("belvovia.catalogo.rscPIL", My.Application.GetType().Assembly)
    Private misFiltros() As String = {"TIPO", "NW"}
    ''' <summary>
    ''' The language and disk from superFrm are read once, when the form is created; a later change
    ''' in superFrm does not reach this instance.
    ''' </summary>
    Private _idioma As String = controles.superFrm.idioma
End Class
