' Partial form class that prepares a form's working state. Field initializers build helper objects
' from superFrm's language and disk settings. The parameterized constructor chains to the
' parameterless one, so InitializeComponent runs first, then stores the data row, calling form and
' project line values. Dispose releases the designer's component container before the base form.
Option Explicit On

Imports belvovia.catalogo.calculo
Imports belvovia.controles
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.datos
Imports BELVOVIA

Partial Public Class frmVAQS
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New clsGeneral
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Field initializers run during construction, so superFrm.idioma and superFrm.disco are read
    ''' before either constructor body executes.
    ''' </summary>
    Protected almacenVAQS As New clsVRAOLDlmacen(superFrm.idioma)
    Dim dtReguladores As New DataTable
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Dim modelo As String = ""
    Dim Vu As Integer = 0
    Dim kOrdenTabControles As String() = {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}
    ''' <summary>
    ''' Replace strips every "My" in the namespace, not only a prefix, before "resRegula" is
    ''' appended.
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resRegula", My.Application.GetType.Assembly)
    Dim misFiltros As String() = {"MODELO", "B", "H"}

    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        ' Omitted optional arguments leave 0 or "", matching the field defaults.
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

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not from the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
