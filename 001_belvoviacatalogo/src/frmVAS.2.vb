' Partial form class holding frmVAS's constructors, disposal and module-level state. The full
' constructor first chains to the parameterless one, so InitializeComponent runs before anything
' else. It then copies the initial data row, the calling form and the project, line, units, price,
' position and remark values into private fields. The field initializers also create the
' calculation, resource, storage and project/line helpers as soon as the form is built.
Imports belvovia.catalogo.datos
Imports belvovia.catalogo.datos.clsAOF
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.exportar

Imports System.Data.SqlClient

Imports belvovia.catalogo.frmSelecDialog

Imports belvovia.catalogo.datos.clsProyecto
Imports belvovia.catalogo.datos.clsLineas

Imports System.Resources

Imports belvovia.catalogo.cosas

Partial Public Class frmVAS
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

    Public Sub New(
                  datosIni As DataRow,
                  formu As Form,
                  Optional Proyecto As Integer = 0,
                  Optional linProyecto As Integer = 0,
                  Optional Unidades As Integer = 0,
                  Optional Precio As Integer = 0,
                  Optional Pos1 As String = "",
                  Optional Pos2 As String = "",
                  Optional Observa As String = "")
        ' Chaining here runs InitializeComponent before any argument is stored.
        Me.New()

        Me.datosIni = datosIni
        llamado = formu

        ' Each optional default (0 or "") equals the matching field initializer, so an omitted
        ' argument leaves that field at its initial value.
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
        ' Components are disposed only on an explicit Dispose, but the base class is always
        ' called.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


    'Variables LOCALES del módulo
    Protected calGen As New calculo.clsGeneral()


    Protected cosas As New cosas.clsCosas


    ''' <summary>
    ''' Built with the current language from controles.superFrm.
    ''' </summary>
    Protected almacenVAS As New clsVRAOLDlmacen(controles.superFrm.idioma)
    Private dtReguladores As New DataTable


    ''' <summary>
    ''' Both helpers receive the same disk setting from controles.superFrm.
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

    Private modelo As String = ""

    Private Vu As Integer = 0


    Private kOrdenTabControles() As String = {"cmbCaudal", "cmbCalculo", "txtVzuBis", "txtVzu", "txtVsBis", "txtVs", "txtApt", "txtLwaST", "txtLwaAB"}

    ''' <summary>
    ''' The base name drops every "My" from the namespace, e.g. "belvovia.catalogo.My" gives
    ''' "belvovia.catalogo.resRegula".
    ''' </summary>
    Protected rm As New ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resRegula", My.Application.GetType.Assembly)

    'datos de los FILTROS
    Private misFiltros() As String = {"MODELO", "NW", "AREA"}
End Class
