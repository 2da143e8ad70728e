' Partial code-behind for a form that is opened with a data row and its calling form, plus
' optional project, line, unit, price, position and note values. The full constructor chains to
' the parameterless one so the designer controls exist before it copies its arguments into private
' fields. The class also creates calculation, project and line helper objects, a tab-order list
' and a resource manager.
Imports System.Windows.Forms
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas
Imports belvovia.controles

Partial Public Class frmVRAQnew
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional Observa As String = "")

        ' Chaining to New first runs InitializeComponent, so the form's controls are built before
        ' any field below is assigned.
        Me.New()
        Me.datosIni = datosIni
        llamado = formu

        ' Omitted optional arguments leave these fields at 0 or an empty string.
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
        ' components can be Nothing when the designer created no components, so it is checked
        ' before disposing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


#Region "Definición de Variables..."

    Protected calGen As New clsGeneral   'Modulo de calculo
    Protected cosas As New clsCosas
    Protected almacenVRAQ As New clsVRAOLDlmacen(idioma)

    Private dtReguladores As New DataTable

    Protected modProyecto As New clsProyecto(disco)  'Modulo de proyectos
    Protected modLineas As New clsLineas(disco)   'Modulo de líneas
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
    ''' Nine control names, in sequence from the two combo boxes to the two txtLwa fields.
    ''' </summary>
    Private kOrdenTabControles() As String = {"cmbCaudal",
                                              "cmbCalculo",
                                              "txtVzuBis",
                                              "txtVzu",
                                              "txtVsBis",
                                              "txtVs",
                                              "txtApt",
                                              "txtLwaST",
                                              "txtLwaAB"}

    ''' <summary>
    ''' The application's namespace loses "My" and gains "resRegula", so "Catalogo.My" gives
    ''' "Catalogo.resRegula".
    ''' </summary>
    Protected rm As Resources.ResourceManager = New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") + "resRegula",
                                                                                     My.Application.GetType().Assembly)
    Dim misFiltros As String() = {"MODELO", "B", "H"}
#End Region

End Class
