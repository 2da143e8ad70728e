' Declares the designer-side part of a Windows Forms form derived from frmBaseA, with its labels,
' combo boxes and toolbar button fields plus the working state set up when the form is built. The
' parameterless constructor runs InitializeComponent, and both other constructors chain to it
' before storing their arguments. Field initializers run in declaration order, so later fields can
' build on earlier ones.
Imports ZenlaTo
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports belvovia.datos.BaseDatos.Catalogos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles
Imports belvovia.datos.Ficheros
Imports belvovia.datos.BaseDatos.Proyectos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDO
    Inherits frmBaseA


    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rI As Label
    Friend WithEvents rXkr As Label
    Friend WithEvents rAtk As Label
    Friend WithEvents rVmax As Label
    Friend WithEvents rX As Label
    Friend WithEvents rLwa As Label
    Friend WithEvents rVzu As Label
    Friend WithEvents lblAire As Label
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblCompuerta As Label
    Friend WithEvents cmbCompuerta As controles.FlatComboBox
    Friend WithEvents lblBIMPlenum As Label

    Protected idiomaForm As clsIdiomas

    Protected cosas As New cosas.clsCosas
    Protected almacenDOSR As New clsDIFalmacen(idioma)

    Protected iModel As IDifusores = New clsDO
    ''' <summary>
    ''' Relies on iModel being declared and created above; moving this line earlier would call
    ''' cuadroFn on Nothing.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFn("DO-SR")
    Protected allTxt As New List(Of mCaja)
    Private dtModels As New DataTable
    Private miModelo As String = ""
    Private miNW As Integer = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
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
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    Protected rm As New Resources.ResourceManager("belvovia.catalogo.resDO", My.Application.GetType().Assembly)
    Private misFiltros() As String = {"TIPO", "NW"}
    ''' <summary>
    ''' Takes the value idioma has when the form is built, so a later reassignment of idioma does
    ''' not change this copy.
    ''' </summary>
    Private _idioma As String = idioma
    Public Sub New(modelo As String)
        ' Llamada necesaria para el diseñador.
        Me.New()
        ' Me.New() has already run InitializeComponent, so the controls exist before the model
        ' name is kept; other constructors leave miModelo as "".
        miModelo = modelo
    End Sub
    Public Sub New(datosIni As DataRow, formu As Form,
                   Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0, Optional Precio As Integer = 0,
                   Optional Pos1 As String = "", Optional Pos2 As String = "",
                   Optional Observa As String = "")
        ' Llamada necesaria para el diseñador.
        Me.New()

        ' Every optional parameter defaults to the same value as its field's initializer (0 or
        ' ""), so an omitted argument leaves that field unchanged.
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
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit dispose and only if it was
        ' created, while the base Dispose below runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
