Partial Class frmVQEX
    Inherits belvovia.controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are disposed only on an explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms


#Region "Variables"
    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    Protected almacenVQEX As New clsVRAOLDlmacen(idioma)
    Private dtReguladores As New DataTable                  'datatable para cargar los reguladores que tiene ese modelo.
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
    Private Vu As Integer = 0
    ''' <summary>
    ''' These are control field names held as plain strings, so renaming a control above does not
    ''' update this list.
    ''' </summary>
    Private kOrdenTabControles() As String = {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}
    ''' <summary>
    ''' The base name is the application's namespace with every "My" removed, plus "resRegula". For
    ''' example, "Belvovia.My" becomes "Belvovia." and then "Belvovia.resRegula".
    ''' </summary>
    Protected rm As New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resRegula", My.Application.GetType.Assembly)
    Private misFiltros() As String = {"MODELO", "B", "H"}


    ''' <summary>
    ''' Datos iniciales con los que vamos a llamar al formulario
    ''' </summary>
    ''' <param name="datosIni">Datos</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, _
                   Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' This runs first so InitializeComponent has built the controls before the call data below
        ' is stored.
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

    ''' <summary>
    ''' When called directly, datosIni and llamado stay Nothing, and the project fields keep their
    ''' zero or empty defaults.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub
#End Region

End Class
