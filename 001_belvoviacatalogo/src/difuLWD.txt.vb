' Windows Forms dialog class that stores its starting values: a model name from one constructor,
' or a data row, calling form and project line values from another. Both overloads first chain to
' the parameterless constructor, so the field initializers and InitializeComponent have always run
' before any stored value is assigned. Many fields are built during construction and read shared
' superFrm values at that moment.
Imports belvovia.controles
Imports ZenlaTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLWD
    Inherits frmBaseA

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose, not during finalization; the
        ' base form is disposed in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public Sub New(ByVal modelo As String)
        ' Me.New must be the first statement, which builds the controls before miModelo is set.
        Me.New()

        miModelo = modelo

    End Sub


    ''' <summary>
    ''' Omitted optional arguments leave the fields at their own defaults of 0 or an empty string,
    ''' so callers can pass only the data row and form.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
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
        ' Field initializers below run right after MyBase.New and before InitializeComponent.
        MyBase.New()

        'Llamada necesaria por el diseñador.
        InitializeComponent()

    End Sub

    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Uses superFrm.idioma as it is when the form is created; later changes are not picked up.
    ''' </summary>
    Protected almacenLWD As New clsDIFalmacen(superFrm.idioma)
    Protected IModel As ZenlaTo.Difusores.IDifusores = New ZenlaTo.Difusores.clsLWD
    Protected IModelFN As ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services.CamposFuncion = New ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services.CamposFuncion
    ''' <summary>
    ''' IModelFN must be declared above, because initializers run in declaration order and would
    ''' otherwise call sacaCuadroFn on Nothing.
    ''' </summary>
    Protected CuadrosNew As List(Of ZenlaTo.DifusoresComun.CuadroFN.DTOs.CuadroFnDto) =
        IModelFN.sacaCuadroFn("LWD", "TECHO")
    Protected allTxt As New List(Of mCaja)
    Dim dtModels As New DataTable
    Private miModelo As String = ""
    Private miH As Integer = 0
    Private miL As Integer = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow

    Dim kTabControles() As String = {"txtVZU", "txtLwa", "txtAPT"}
    Protected rm As New System.Resources.ResourceManager("belvovia.catalogo.resLWD", My.Application.GetType().Assembly)
    Dim misFiltros() As String = {"TIPO"}
    Private _idioma As String = superFrm.idioma
End Class
