' A partial Windows Forms class that holds the context for one project line: a project number, a
' line number, units, a price, two position strings and a note. The parameterized constructor
' first chains to the parameterless one, so InitializeComponent builds the controls before any
' context is stored. Dispose then releases the designer components.
Partial Public Class frmVRAPPS
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    ''' <summary>
    ''' The constructor reads controles.superFrm.idioma once, when each form instance is created.
    ''' </summary>
    Protected almacenVRAPPS As New clsVRAOLDlmacen(controles.superFrm.idioma)
    Private dtReguladores As New DataTable

    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)

    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    Private modelo As String = ""

    Private Vu As Integer = 0

    Private kOrdenTabControles() As String = {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}
    ''' <summary>
    ''' The resource base name is the application namespace with every "My" removed, followed by
    ''' "resRegula". For example, "Belvovia.My" becomes "Belvovia.resRegula".
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resRegula", My.Application.GetType().Assembly)

    '1Modelo, 2NW, 3Revision, 4Velocidad, 5Vt, 6Ps
    Private misFiltros() As String = {"MODELO", "NW"}

    ''' <summary>
    ''' The defaults of 0 and "" match the fields' initial values, so an omitted argument leaves its
    ''' field unchanged.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")

        ' Llamada necesaria para el diseñador.
        Me.New()

        '' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.datosIni = datosIni
        Me.llamado = formu
        ' "Me." is needed because the parameters share the fields' names; without it, each
        ' parameter would be assigned to itself.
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
        ' Managed components are released only on explicit disposal, not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
