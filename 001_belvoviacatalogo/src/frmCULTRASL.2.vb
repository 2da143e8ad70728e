' Partial Windows form class that stores the calling form, an initial data row and project line
' values (project, line, units, price, two positions and a note) given to its constructor. The
' parameterised constructor first runs the parameterless one, which loads the form's resources and
' builds the designer controls. Dispose frees designer components before the base form's cleanup.
Imports belvovia.catalogo.cosas

Partial Public Class frmCULTRASL
    Inherits controles.frmBaseA

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New Global.belvovia.catalogo.cosas.clsCosas
    Public Llenar As New clsLista

    ''' <summary>
    ''' Both helpers are built from the same controles.superFrm.disco value when the form instance
    ''' is created.
    ''' </summary>
    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private OldVr As String = "volt"
    Private lVpr As Integer = 0
    Private modelo As String = ""

    Dim kOrdenTabControles() As String = {"cmbModelo", "cmbLongitud", "cmbUso", "txtAltitud", "txtVr", "txtCW_F", "txtTEW_F", "txtTSW_F", "txtTR_F", "txtHR_F", "txtCW_C", "txtTEW_C", "txtTSW_C", "txtTR_C", "txtHR_C"}
    Dim misFiltros() As String = {"CODIGOGRID"}

    ''' <summary>
    ''' Read once at construction, so later changes to controles.superFrm.idioma are not seen here.
    ''' </summary>
    Dim _idioma As String = controles.superFrm.idioma

    Protected Almacen As New System.ComponentModel.BindingList(Of Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO)

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form,
                   Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0,
                   Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0,
                   Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Runs first, so resources and controls exist before the optional values, which default to
        ' 0 or "", are stored.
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

        ' Removes every "My" from the namespace, so "App.My" gives resource name
        ' "App.resCULTRASL".
        rm = New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") + "resCULTRASL", My.Application.GetType().Assembly)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, while the base Dispose
        ' always runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


End Class
