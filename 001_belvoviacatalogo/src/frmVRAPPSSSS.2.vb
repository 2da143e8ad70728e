' Partial form class that holds its constructors, disposal and shared field state. The
' parameterised constructor first calls the parameterless one, which runs InitializeComponent. It
' then stores the source DataRow, the calling form and the project, line, units, price, position
' and note values. Field initialisers set up the helper objects, resource manager and lookup
' arrays before any constructor body runs.
Partial Public Class frmVRAPPSSSS
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form,
                   Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0,
                   Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        ' Chaining first builds the designer controls before the arguments are stored. Omitted
        ' optional arguments leave the fields at 0 or an empty string.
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
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, not during finalisation.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Protected calGen As New belvovia.catalogo.calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected almacenVRAPPS As New clsVRAOLDlmacen(idioma)
    Private dtReguladores As New DataTable
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private modelo As String = ""
    Private Vu As Integer = 0 'VU filtra en la tabla de las unidades, y se utiliza en las comprobaciones (puede ser VU, VU2 o VU3)

    Private kOrdenTabControles() As String =
        {
        "cmbCaudal",
        "cmbCalculo",
        "txtVzuBis",
        "txtVzu",
        "txtVsBis",
        "txtVs",
        "txtApt",
        "txtLwaST",
        "txtLwaAB"}

    ''' <summary>
    ''' Every "My" substring is removed from the namespace before "resRegula" is appended, so a
    ''' namespace of "belvovia.My" gives the base name "belvovia.resRegula".
    ''' </summary>
    Protected rm As New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") + "resRegula", My.Application.GetType.Assembly)

    Private misFiltros() As String = {"MODELO", "FORMA", "D"}

End Class
