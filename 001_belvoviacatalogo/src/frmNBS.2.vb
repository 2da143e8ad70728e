' Partial form class that holds the data for a form: the calling form, the project and line
' numbers, units, price, positions and remarks, plus helper objects, a resource manager, a curve
' list and a report list. The parameterised constructor runs the designer constructor first and
' then stores the values it is given, and Dispose releases the designer components before the base
' form.
Imports SelroLix
Imports SelroLix.NBS.DTOs
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas
Imports System.Data.SqlClient
Imports System.Resources

Partial Public Class frmNBS
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New clsGeneral
    Protected cosas As New clsCosas
    Public Llenar As New clsLista
    Dim t As New Timers.Timer(100)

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

    Dim kOrdenTabControles() As String = {"cmbModelo", "cmbUso", "pnTubos", "cmbRefri", "txtAltitud", "txtVzu", "txtPs", "txtVelocidad", "txtCW_F", "txtTEW_F", "txtTSW_F", "txtTEA_F", "txtHR_F", "txtCW_C", "txtTEW_C", "txtTSW_C", "txtTEA_C", "txtHR_C"}

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Me.New() runs InitializeComponent before any passed value is stored; omitted optional
        ' arguments leave 0 or "".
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

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False only the base class runs, so the designer container is not
        ' touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Dim withCurve As Boolean = False
    Dim NBSCurveList As New List(Of NBSDTO)

    ''' <summary>
    ''' For a namespace such as "belvovia.catalogo.My", Replace gives "belvovia.catalogo.", so the
    ''' base name is "belvovia.catalogo.resNBS"; Replace removes every "My" in the name.
    ''' </summary>
    Protected rm As New ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resNBS", My.Application.GetType().Assembly)

    Private ReadOnly misFiltros() As String = {"CODIGOGRID"}
    ''' <summary>
    ''' The language is read once, when the form is built, so a later change to superFrm.idioma does
    ''' not reach this field.
    ''' </summary>
    Private _idioma As String = controles.superFrm.idioma

    Public AlmacenNBS As New List(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Nbs.ListadoNbsDTO)

End Class
