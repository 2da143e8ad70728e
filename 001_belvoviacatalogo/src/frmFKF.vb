' Designer half of a Windows Forms partial class built on controles.frmBaseA. It declares the
' form's labels, panels, buttons, text box and three miDGW grids, plus the shared state the form
' starts with. VB runs field initializers in declaration order after the base constructor and
' before InitializeComponent, so the model, its "FK" cuadroFN list and the language value are
' ready before the controls are built. Dispose frees the components container and then hands off
' to the base form.
Imports PeldaLix.Filtros
Imports PeldaLix.Filtros.CuadroFN.DTOs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmFKF
    Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblFILr As System.Windows.Forms.Label
    Friend WithEvents rVzuTotal As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnFDAVcalculo As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCalculoDav As System.Windows.Forms.Button
    Friend WithEvents pnFDAVcode As System.Windows.Forms.Panel
    Friend WithEvents btnFDAV As System.Windows.Forms.Button
    Friend WithEvents lblFDAVtexto As System.Windows.Forms.Label
    Friend WithEvents lblFDAVcode As System.Windows.Forms.TextBox
    Friend WithEvents dgPIL As controles.miDGW
    Friend WithEvents Label1 As Label
    Friend WithEvents dgDQJ As controles.miDGW
    Friend WithEvents dgDAV As controles.miDGW
    Friend WithEvents lblEsquema As Label

    Private miDic As clases.clsDicio = New clases.clsDicio(controles.superFrm.idioma, "")

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected calGen As calculo.clsGeneral = New calculo.clsGeneral()
    Protected cosas As cosas.clsCosas = New cosas.clsCosas
    Protected iModel As IFK = New FK()
    ''' <summary>
    ''' Relies on iModel, declared just above; moving this line before it would call cuadroFN on
    ''' Nothing.
    ''' </summary>
    Protected cuadros As List(Of ObjCuadroFn) = iModel.cuadroFN("FK")

    Protected allTxt As List(Of controles.mCaja) = New List(Of controles.mCaja)
    Private dtModels As DataTable = New DataTable
    ''' <summary>
    ''' Read once when the form is built, so a later change to superFrm.idioma does not reach this
    ''' field or miDic.
    ''' </summary>
    Private _idioma As String = controles.superFrm.idioma
    ''' <summary>
    ''' The base name is the application namespace with "My" removed, followed by resFiltros, so
    ''' "App.My" gives "App.resFiltros".
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") + "resFiltros", My.Application.GetType.Assembly)
    ''' <summary>
    ''' FiltroFlujo activo
    ''' </summary>
    Protected lActiva As FiltroDTO
    ''' <summary>
    ''' Línea activa de FiltroFlujo activo
    ''' </summary>
    Protected LineaActiva As DataRow
    Protected difusorActivo As ZenlaTo.Difusores.objDifusor

    Private misFiltros() As String = {"xTIPO", "xTAMANO", "FILTRO"}

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing check skips managed cleanup on the finalizer path, and the null check
        ' covers a form whose designer never created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so frmBaseA can release its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
