' Part of a form derived from frmBase, declaring helper objects and caller-supplied values along
' with construction and disposal. The parameterized constructor chains to the parameterless one
' first, so InitializeComponent and every field initializer run before it stores the data row, the
' calling form and the optional values, which default to 0 or an empty string.
Imports belvovia.controles
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas
Imports BELVOVIA.Catalogo.Calculo.ClassBase.constantes

Partial Public Class frmEBEP
    Inherits belvovia.controles.frmBase

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' These helpers are built from superFrm during field initialization, so superFrm must be
    ''' usable whenever either constructor runs.
    ''' </summary>
    Protected almacenEBEP As New clsVRAOLDlmacen(superFrm.idioma)
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    Private dtReguladores As New DataTable
    Public Llenar As New clsLista
#Region "Variables"
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private Precio As Integer = 0

#End Region
#Region "Inicio"
    Public Sub New(ByVal datosIni As DataRow, _
                    ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, _
                    Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, _
                    Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.Precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, before the base form cleans
        ' up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
