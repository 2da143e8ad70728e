' Declares the controls, the state fields and the constructors of a Windows Forms form derived
' from frmBaseA. Both overloaded constructors first call the parameterless one, which runs
' InitializeComponent, and then store their arguments in private fields. Field initializers run
' before any constructor body, so the objects built from superFrm.idioma and disco exist before
' the controls are created. Dispose releases the designer's component container before handing off
' to the base form.
Imports belvovia.controles
Imports belvovia.datos
Imports GalvaVia
Imports GalvaVia.REJILLAS.CuadroFN.DTOs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDBBRR
    Inherits Controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbModImpulsion As controles.FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents pnSSK As Panel
    Friend WithEvents txtVk As controles.mCaja
    Friend WithEvents lblVk As Label
    Friend WithEvents lblVkU As Label
    Friend WithEvents picImg1 As PictureBox
    Friend WithEvents picImg2 As PictureBox
    Friend WithEvents cmbSSK As controles.FlatComboBox
    Friend WithEvents lblSSK As Label
    Friend WithEvents cmbNW As controles.FlatComboBox
    Friend WithEvents lblNW As Label
    Friend WithEvents dgModels As controles.miDGW
    Friend WithEvents picHelp As PictureBox

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas     'Idioma del formulario
    Protected cosas As New cosas.clsCosas       'Cosas habituales que siempre hacen falta en los formularios
    ''' <summary>
    ''' superFrm.idioma is read once, when the form is constructed, so a later change of language
    ''' does not reach this store.
    ''' </summary>
    Private almacenDBBRR As New clsREJalmacen(superFrm.idioma)

    ''' <summary>
    ''' The field is typed by the REJILLAS.IDBBRR interface but starts out as a new REJILLAS.DBBRR,
    ''' so it is never Nothing unless reassigned.
    ''' </summary>
    Protected iModel As REJILLAS.IDBBRR = New REJILLAS.DBBRR()
    Protected Cuadros As New List(Of ObjCuadroFn)
    Protected allTxt As New List(Of mCaja)
    Private dtModels As New DataTable
    ''' <summary>
    ''' This stays empty unless the form is built through New(modelo).
    ''' </summary>
    Private miModelo As String = ""
    Dim miNW As Integer = 0
    Dim miL As Integer = 0
    Dim miS As Integer = 0
    Dim miNwCode As String = ""
    Private _nwCode As Boolean = False
    Private _AK As String = ""
    Private _AKTexto As String = ""
    Protected modProyecto As New clsProyecto(disco)    'Objeto cliente para el proyecto de luft, para traerme los datos.
    Protected modLineas As New clsLineas(disco)        'Creo el objeto lineas del proyecto
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    Dim datosIni As DataRow
    Dim llamado As Form
    Dim kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    'Resource manager para los mensajes
    Protected rm As Resources.ResourceManager = _
    New Resources.ResourceManager("belvovia.catalogo.resDBBRR", My.Application.GetType().Assembly)
    Dim misFiltros() As String = {"TIPO", "NW", "L", "RANURAS"}
    Private _idioma As String = superFrm.idioma

    ''' <summary>
    ''' Me.New() must be the first statement in a VB constructor, so the controls exist before
    ''' miModelo is set.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub


    ''' <summary>
    ''' The optional defaults equal the fields' initial values, so any omitted argument leaves its
    ''' field unchanged. The parameters share the fields' names, which is why each assignment needs
    ''' Me.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form,
                   Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0, Optional Precio As Integer = 0,
                   Optional Pos1 As String = "", Optional Pos2 As String = "",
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from a finalizer. components stays Nothing when the
        ' designer added no components, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
