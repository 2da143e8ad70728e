' Declares the fields, constructors, disposal and designer controls of a Windows Forms window that
' derives from frmBaseA. Every constructor chains to the parameterless one, so InitializeComponent
' runs before the model string or the caller's row, form and project values are stored. Those
' project values and the calling form are only kept in private fields here. The controls are
' declared WithEvents, so handlers elsewhere in the class can attach to them with Handles clauses.
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos
Imports belvovia.controles
Imports belvovia.documentos
Imports belvovia.calculo
Imports System.Data.Common
Imports GalvaVia.IMG2
Imports GalvaVia.PRODUCTS
Imports GalvaVia.REJILLAS
Imports GalvaVia.REJILLAS.DTO
Imports GalvaVia.REJILLAS.CuadroFN.DTOs
Imports GalvaVia.REJILLAS.CuadroFN
Imports GalvaVia.REJILLAS.Enums
Imports GalvaVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmBSG
    Inherits belvovia.controles.frmBaseA
    Protected idiomaForm As clsIdiomas
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    ''' <summary>
    ''' Field initializers run after the base constructor and before InitializeComponent, so the
    ''' idioma value passed here is whatever it holds at that moment, not anything a constructor
    ''' assigns later.
    ''' </summary>
    Private almacenBSG As New clsREJalmacen(idioma)

    Protected iModel As IBSG = New BSG
    Protected Cuadros As List(Of ObjCuadroFn) = New List(Of ObjCuadroFn)
    Protected allTxt As List(Of mCaja) = New List(Of mCaja)

    Private dtModels As DataTable = New DataTable
    Private miModelo As String = ""
    ''' <summary>
    ''' The integer 0 is converted to the string "0" when the field is initialized, so miH and miL
    ''' start as "0" rather than empty.
    ''' </summary>
    Private miH As String = 0
    Private miL As String = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    Private _AK As String = ""
    Private _AKTexto As String = ""

    Protected modProyecto As clsProyecto = New clsProyecto(disco)
    Protected modLineas As clsLineas = New clsLineas(disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Int32 = 0
    Private linProyecto As Int32 = 0
    Private Unidades As Int32 = 0
    Private precio As Int32 = 0
    Private datosIni As DataRow
    Private llamado As Form
    ''' <summary>
    ''' Controls are referred to here by their names as strings, so renaming any of these controls
    ''' means updating the matching string too.
    ''' </summary>
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Lookups use the base name belvovia.catalogo.resBSG in the application's own assembly; if
    ''' that embedded resource is renamed, GetString calls on this manager throw
    ''' MissingManifestResourceException.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resBSG", My.Application.GetType().Assembly)
    Private misFiltros() As String = {"TIPO", "H", "L"}
    ''' <summary>
    ''' superFrm.idioma is read once, when the form is constructed; later changes to it are not seen
    ''' through this field.
    ''' </summary>
    Private _idioma As String = superFrm.idioma

    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Amounts and positions are optional so callers can open the form from a data row alone;
    ''' omitted values stay 0 or empty.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form,
            Optional ByVal Proyecto As Int32 = 0, Optional ByVal linProyecto As Int32 = 0, Optional ByVal Unidades As Int32 = 0, Optional ByVal Precio As Int32 = 0,
            Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")

        ' This call must come first so the designer controls exist before any field below is
        ' assigned.
        Me.New()
        ' Me. is required on these assignments because the parameters share the fields' names and
        ' would otherwise shadow them.
        Me.datosIni = datosIni
        llamado = formu
        '
        ' Proyecto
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
        ' components is disposed only for an explicit Dispose, not during finalization, and only
        ' if the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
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
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As FlatComboBox
    Friend WithEvents cmbAire As FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents pnSSK As System.Windows.Forms.Panel
    Friend WithEvents txtVk As belvovia.controles.mCaja
    Friend WithEvents lblVk As System.Windows.Forms.Label
    Friend WithEvents lblVkU As System.Windows.Forms.Label
    Friend WithEvents picJ As System.Windows.Forms.PictureBox
    Friend WithEvents picD As System.Windows.Forms.PictureBox
    Friend WithEvents picB As System.Windows.Forms.PictureBox
    Friend WithEvents picA As System.Windows.Forms.PictureBox
    Friend WithEvents lblTemperatura As System.Windows.Forms.Label
    Friend WithEvents cmbTemperatura As belvovia.controles.FlatComboBox
    Friend WithEvents cmbSSK As belvovia.controles.FlatComboBox
    Friend WithEvents lblSSK As System.Windows.Forms.Label
    Friend WithEvents lblMaterial As System.Windows.Forms.Label
    Friend WithEvents cmbMaterial As belvovia.controles.FlatComboBox
End Class
