' Holds the constructors and field declarations of the frmCOMBIDSC form. A caller passes a data
' row, the calling form and optional project, line, unit, price, position and remark values, which
' are stored in private fields. The field initializers also set up the models and load the cuadro
' entries for "COMBIDSC".
Imports System.Collections.Generic
Imports ZenlaToC.Combi
Imports ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services
Imports belvovia.controles
Imports ZenlaTo.DifusoresComun.CuadroFN.DTOs

Partial Public Class frmCOMBIDSC
    Inherits frmBaseA

#Region "Declaraciones"
#Region "Constructores"
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, formu As Form,
                   Optional Proyecto As Integer = 0,
                   Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        ' Runs the parameterless constructor first, so InitializeComponent builds the controls
        ' before the caller's values are stored. Each optional argument defaults to 0 or an empty
        ' string.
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
#End Region
#Region "Inicio"
#Region "Declaraciones"
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    Protected iModel As ICombiDSC = New clsCOMBIDSC

    Protected IModelFN As New CamposFuncion
    ''' <summary>
    ''' Filled by a field initializer, so the lookup runs each time an instance is created, before
    ''' either constructor body.
    ''' </summary>
    Protected CuadrosNew As List(Of CuadroFnDto) = IModelFN.sacaCuadroFn("COMBIDSC", "*")

    Protected allTxt As New List(Of mCaja)
    Dim miNwCode As String = ""
    Dim _nwCode As Boolean = False
    Dim almacenCOMBI As New clsCOMBIalmacen(idioma)
    Dim dtModels As New DataTable

    Protected modProyecto As New clsProyecto(disco), modLineas As New clsLineas(disco)
    Dim Pos1 As String = "", Pos2 As String = "", Observa As String = "", Proyecto As Integer = 0, linProyecto As Integer = 0, Unidades As Integer = 0
    Dim precio As Integer = 0

    Dim datosIni As DataRow
    Dim llamado As Windows.Forms.Form
    Protected miRa As Integer = 0
    Dim kTabControles As String() = {"txtVzu", "txtLwa", "txtAptZu", "txtAptAb"}
    Protected rm As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("belvovia.catalogo.resCOMBI", My.Application.GetType.Assembly)
    Private misFiltros As String() = {"NW"}
#End Region

    ''' <summary>
    ''' Copied once when the form is created, so a later change to superFrm.idioma does not reach
    ''' this field.
    ''' </summary>
    Private _idioma As String = belvovia.controles.superFrm.idioma

#End Region
#End Region
End Class
