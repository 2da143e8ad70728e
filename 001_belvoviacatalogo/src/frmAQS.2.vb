' Partial form class that holds the state for an AQS selection form: helper objects, project-line
' values passed in by the caller, and a binding list of listing rows. The parameterized
' constructor calls the default one, which runs InitializeComponent, and then stores the caller's
' data row, calling form and project-line values. Dispose releases the designer's components
' before the base form cleans up.
Imports MessageBox = System.Windows.Forms.MessageBox
Imports Constants = BELVOVIA.Calculators.[Enum].Constants
Imports BELVOVIA.Reports.Api.Documentation
Imports BELVOVIA.Reports.Catalogo.DTO
Imports BELVOVIA.Reports.Catalogo.Models
Imports SLAQSWin.Classes
Imports SLAQSWin.vistas
Imports System.ComponentModel
Imports System.Threading
Imports Unity
Imports Unity.Exceptions
Imports belvovia.controles

Partial Public Class frmAQS
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    Public Llenar As New clsLista
    Private t As New Timers.Timer(100)
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    Dim modelo As String = ""
    Dim Vu As Integer = 0
    Dim kOrdenTabControles() As String = {"cmbTamano", "cmbUso", "pnTubos", "cmbRefri", "txtAltitud", "txtVzu", _
                                                                  "txtPs", "txtVolt", "txtCW_F", "txtTEW_F", "txtTSW_F", "txtTEA_F", "txtHR_F", "txtCW_C", "txtTEW_C", "txtTSW_C", "txtTEA_C", "txtHR_C"}
    Dim withCurve As Boolean = False
    Dim configurationUsedToCalculate = String.Empty
    Dim AQSCurveList As New List(Of SelroLix.AQS.AquarisDTO)
    ''' <summary>
    ''' Me.New() runs first, so the controls exist before any value is stored. Every optional
    ''' parameter defaults to 0 or "", the same as the field's own default, so an omitted argument
    ''' leaves that field unchanged.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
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

    ''' <summary>
    ''' The base name is the application type's namespace with every "My" removed, followed by
    ''' "resAQS". For example, "SLAQSWin.My" becomes "SLAQSWin." and then "SLAQSWin.resAQS".
    ''' </summary>
    Protected rm As New Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resAQS", My.Application.GetType().Assembly)
    Private ReadOnly misFiltros() As String = {"CODIGOGRID"}

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The value is read once, when the instance is created, before any constructor body runs.
    ''' </summary>
    Private _idioma As String = idioma

    Protected Almacen As New BindingList(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Aqs.ListadoAqsDTO)

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, and only when the designer
        ' created them.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
