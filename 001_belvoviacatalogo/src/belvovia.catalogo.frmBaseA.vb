' Part of a Windows Forms dialog derived from controles.frmBaseA, holding its disposal,
' constructors and field setup. Every other constructor chains to the parameterless one, which
' runs the field initializers in declaration order and then InitializeComponent, so the other
' constructors only overwrite fields afterwards.
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIKA
    Inherits controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

    Public Sub New(modelo As String)
        ' Delegating to Me.New runs the field initializers there, so miModelo is assigned after
        ' its "" default and keeps the value passed in.
        Me.New()
        miModelo = modelo
    End Sub
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As catalogo.cosas.clsCosas = New catalogo.cosas.clsCosas
    Private almacenIKA As New clsDIFalmacen(controles.superFrm.idioma)
    Protected iModel As ZenlaTo.Difusores.IIKA = New ZenlaTo.Difusores.clsIKA
    ''' <summary>
    ''' Relies on iModel being declared above, because initializers run top to bottom and it is
    ''' already built by this point.
    ''' </summary>
    Protected cuadros As List(Of ZenlaTo.DifusoresComun.objCuadroFn) = iModel.cuadroFn("IKA")
    Protected allTxt As List(Of controles.mCaja) = New List(Of controles.mCaja)
    Private dtModels As DataTable = New DataTable
    Private miModelo As String = ""
    Private miNW As Integer = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    Private _SK As String = ""
    Private _SKTexto As String = ""
    Protected modProyecto As clsProyecto = New clsProyecto(controles.superFrm.disco)
    Protected modLineas As clsLineas = New clsLineas(controles.superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow

    ''' <summary>
    ''' Optional values default to 0 or "" and are stored after Me.New, replacing the field
    ''' defaults.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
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
    Private kTabControles() As String = {"txtVZU", "txtLwa", "txtAPT"}
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resIKA", My.Application.GetType().Assembly)
    Dim misFiltros() As String = {"TIPO", "NW"}
    ''' <summary>
    ''' The language is read once at construction, so later changes to controles.superFrm.idioma do
    ''' not reach this field.
    ''' </summary>
    Private _idioma As String = controles.superFrm.idioma
End Class
