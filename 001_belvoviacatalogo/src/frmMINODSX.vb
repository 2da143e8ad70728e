' Partial form for the MINODSX product screen. Its field initializers build the model, that
' model's "MINODSX" frames, a store bound to the shared language, and project and line helpers
' before any constructor body runs. The parameterised constructor chains to the parameterless one,
' then keeps the caller's row, calling form and project-line values.
Imports ZenlaToC.comun.DTOs
Partial Public Class frmMINODSX
    Inherits controles.frmBaseA



    '---------------------------------------------------------------
    ' Variables
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas

    ' The product of the screen; frmMINOPAB puts its own here, with its store and calculator.
    Protected producto As String = "MINODSX"
    Protected almacenMINODSX As ClsMinoAlmacen = New ClsMinoDsxAlmacen(controles.superFrm.idioma)

    Protected iModel As ZenlaToC.Mino.IMino = New ZenlaToC.Mino.clsMINODSX
    ''' <summary>
    ''' Field initializers run in declaration order, so this line depends on iModel above already
    ''' holding its object; moving it earlier would call cuadroFN on Nothing.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn) = iModel.cuadroFN("MINODSX")
    Protected allTxt As New List(Of controles.mCaja)

    Private dtModels As New DataTable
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
    Private miRa As Integer = 0

    Private kTabControles As String() = {"cmbNW", "txtVZU", "txtLwa", "txtAPT"}
    Protected rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("belvovia.catalogo.resMINO", My.Application.GetType.Assembly)

    Private misFiltros As String() = {"TIPO", "NW"}
    Private _idioma As String = idioma


    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        ' Chaining here runs InitializeComponent before the assignments below. When the caller
        ' omits optional arguments, the fields take zero or empty strings.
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
End Class
