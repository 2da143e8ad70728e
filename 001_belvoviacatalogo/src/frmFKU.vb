' Designer part of a form derived from controles.frmBaseA that declares its grid, combo, panel and
' result-label controls and the working state created with each instance. That state includes a
' dictionary, calculation helpers, an IFK model and the function tables it returns for "FK". Field
' initializers run in declaration order before the constructor body, which then builds the
' controls through InitializeComponent.
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion.Calculo

Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas

Imports PeldaLix.Filtros
Imports ZenlaTo.Difusores
Imports PeldaLix.Filtros.CuadroFN.DTOs


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFKU

    Inherits controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call (disposing True),
        ' not during finalization; the base form is disposed in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCalculoPil As System.Windows.Forms.Button
    Friend WithEvents lblCaudalPIL As System.Windows.Forms.Label
    Friend WithEvents cmbCaudalPIL As controles.FlatComboBox
    Friend WithEvents pnFDAVcalculo As System.Windows.Forms.Panel
    Friend WithEvents dgDAV As controles.miDGW
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCalculoDav As System.Windows.Forms.Button
    Friend WithEvents msjFiltro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents s3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnFinal As controles.miPanelRayas
    Friend WithEvents lblEsquema As System.Windows.Forms.Label
    Friend WithEvents rVzuTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblFILr As System.Windows.Forms.Label

    Friend WithEvents rAptFil As System.Windows.Forms.Label
    Friend WithEvents lblVzuVab As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rAptTotal As System.Windows.Forms.Label
    Friend WithEvents lblLwa_u As System.Windows.Forms.Label
    Friend WithEvents rLwaTotal As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents rVzuFil As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

    Private miDic As New clases.clsDicio(idioma, "")

    'Nuevo modelo de filtros
    Protected idiomaForm As clsIdiomas

    Protected calGen As New clsGeneral
    Protected cosas As New clsCosas

    ''' <summary>
    ''' iModel must stay declared above cuadros: initializers run top to bottom, so cuadros calls
    ''' cuadroFN("FK") on an instance that already exists, and moving it later would make that call
    ''' hit Nothing.
    ''' </summary>
    Protected iModel As IFK = New FK
    Protected cuadros As List(Of ObjCuadroFn) = iModel.cuadroFN("FK")

    Protected allTxt As New List(Of controles.mCaja)

    Dim dtModels As New DataTable
    Private _idioma As String = idioma

    'modelos varios
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resFiltros", My.Application.GetType.Assembly)
    ''' <summary>
    ''' These "active" fields start as Nothing, so code reading them must handle that case.
    ''' </summary>
    Protected lActiva As FiltroDTO
    Protected LineaActiva As DataRow
    Protected difusorActivo As objDifusor

    Private misFiltros() As String = {"xTIPO", "xTAMANO", "FILTRO"}

    ''' <summary>
    ''' Every WithEvents control stays Nothing until InitializeComponent runs, so setup that uses
    ''' them must follow this call.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

End Class
