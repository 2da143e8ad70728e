' Sets up a form with its helper objects and context. The full constructor first chains to the
' parameterless one, so the designer controls exist before anything else. It then stores the
' source data row, the calling form and the optional project line values, and any omitted argument
' stays zero or empty.
Partial Public Class frmVREX
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Protected calGen As New belvovia.catalogo.calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected almacenVREX As New clsVRAOLDlmacen(controles.superFrm.idioma)
    Dim dtReguladores As New DataTable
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

    Dim kOrdenTabControles() As String = {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}

    ''' <summary>
    ''' The base name is the application's namespace with every "My" removed, plus "resRegula"; for
    ''' example, "Cat.My" gives "Cat.resRegula".
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resRegula", My.Application.GetType().Assembly)

    Dim misFiltros() As String = {"MODELO", "NW"}

    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        ' Me. is needed because each parameter shadows the field of the same name; without it, the
        ' value would be assigned to itself.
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
        ' components is released only on an explicit dispose, and the base dispose always runs
        ' afterwards.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
