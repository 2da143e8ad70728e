' Declares part of a Windows Forms form derived from frmBaseA: its designer-managed labels, input
' boxes, combo boxes and picture boxes, and the state the form keeps about a model, a project line
' and a language. Every public constructor goes through the parameterless one, so field
' initializers and InitializeComponent always run before any caller-supplied value is stored.
' Dispose releases the designer's component container and then hands off to the base form.
#Region "Imports..."
Imports System.ComponentModel
Imports AutoMapper
Imports belvovia.datos.Aplicacion.Frm
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion.Imagen
Imports belvovia.datos.Aplicacion.Ventanas
Imports belvovia.datos.Comunes
Imports belvovia.datos.Comunes.Tipos
Imports belvovia.datos.Comunes.Traduccion
Imports belvovia.datos.Porta
Imports belvovia.datos.Rejillas
Imports belvovia.controles
Imports belvovia.controles.enumerados
Imports BELVOVIA.Calculators.SelteTra
Imports belvovia.catalogo.cosas
Imports belvovia.PIM
Imports GalvaVia.REJILLAS
Imports GalvaVia.REJILLAS.CuadroFN.DTOs
Imports belvovia.Reports.Product.Models

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPA
    Inherits controles.frmBaseA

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
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents lblAire As System.Windows.Forms.Label
    Friend WithEvents lblLamas As System.Windows.Forms.Label
    Friend WithEvents cmbLamas As controles.FlatComboBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents lblTecho As System.Windows.Forms.Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
    Friend WithEvents pnSSK As System.Windows.Forms.Panel
    Friend WithEvents txtVk As controles.mCaja
    Friend WithEvents lblVk As System.Windows.Forms.Label
    Friend WithEvents lblVkU As System.Windows.Forms.Label
    Friend WithEvents picJ As System.Windows.Forms.PictureBox
    Friend WithEvents picD As System.Windows.Forms.PictureBox
    Friend WithEvents picB As System.Windows.Forms.PictureBox
    Friend WithEvents picA As System.Windows.Forms.PictureBox
    Friend WithEvents lblTemperatura As System.Windows.Forms.Label
    Friend WithEvents cmbTemperatura As controles.FlatComboBox
    Friend WithEvents lblPerfil As System.Windows.Forms.Label
    Friend WithEvents cmbPerfil As controles.FlatComboBox

#Region "Variables"

    Protected idiomaForm As clsIdiomas
    Protected cosas As New clsCosas
    ''' <summary>
    ''' Built from idioma while the field initializers run, which happens inside the parameterless
    ''' constructor before InitializeComponent.
    ''' </summary>
    Private almacenPA As New clsREJalmacen(idioma)

    ''' <summary>
    ''' Typed as the IPA interface but started with a PA instance, so another IPA implementation can
    ''' be assigned without changing the field's type.
    ''' </summary>
    Protected iModel As GalvaVia.REJILLAS.IPA = New GalvaVia.REJILLAS.PA


    Protected Cuadros As New List(Of ObjCuadroFn)
    Protected allTxt As New List(Of mCaja)

    Private dtModels As New DataTable
    Private miModelo As String = ""
    ''' <summary>
    ''' miH and miL are strings initialized from the number 0, so they start as "0", not empty like
    ''' miModelo.
    ''' </summary>
    Private miH As String = 0
    Private miL As String = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    Private _AK As String = ""
    Private _AKTexto As String = ""


    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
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
    ''' These control names are plain strings, so renaming one of the controls in the designer does
    ''' not update this array.
    ''' </summary>
    Dim kTabControles As String() = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' Resources are looked up in the set named belvovia.catalogo.resPA inside the assembly that
    ''' contains the running application's My.Application type.
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager("belvovia.catalogo.resPA", My.Application.GetType().Assembly)
    Dim misFiltros As String() = {"TIPO", "H", "L"}
    ''' <summary>
    ''' Copies idioma once, when the form is constructed.
    ''' </summary>
    Private _idioma As String = idioma

#End Region

    ''' <summary>
    ''' miModelo is set only after Me.New() has run InitializeComponent, so anything executed while
    ''' the controls are created still sees the empty default.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Keeps the initial DataRow, the calling form and the project, line, unit, price, position and
    ''' remark values; omitted numbers default to 0 and omitted strings to "". The Me. prefixes are
    ''' required because the parameters share the fields' names.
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

    ''' <summary>
    ''' Field initializers run in this constructor; the other constructors get them only by calling
    ''' Me.New() first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are disposed only on an explicit Dispose (disposing True), and only
        ' when the designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub

End Class
