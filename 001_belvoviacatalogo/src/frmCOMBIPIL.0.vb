Option Compare Text

' Constructors and project/resource fields of frmCOMBIPIL, as frmCOMBIDSC has them.
Partial Public Class frmCOMBIPIL
    Inherits controles.frmBaseA

    Private components As System.ComponentModel.IContainer
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Both modules are built with disco when the form object is created, before either constructor
    ''' body runs.
    ''' </summary>
    Protected modProyecto As New clsProyecto(disco), modLineas As New clsLineas(disco)
    Dim Pos1 As String = "", Pos2 As String = "", Observa As String = "", linProyecto As Integer = 0, Unidades As Integer = 0
    Dim precio As Integer = 0
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Private datosIni As DataRow
    ''' <summary>
    ''' The language is read once, when the form is created; a later change to superFrm.idioma does
    ''' not reach this field.
    ''' </summary>
    Private _idioma As String = belvovia.controles.superFrm.idioma
    ''' <summary>
    ''' These are only name strings, so nothing checks them against the form's controls when the
    ''' code is compiled.
    ''' </summary>
    Dim kTabControles As String() = {"txtVzu", "txtVab", "txtLwazu", "txtAptzu", "txtAptab"}
    Protected rm As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("belvovia.catalogo.resCOMBI", My.Application.GetType.Assembly)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every optional argument defaults to 0 or the empty string, so a caller can pass only the row
    ''' and the calling form.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, formu As Form,
                   Optional Proyecto As Integer = 0,
                   Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        ' Me.New runs InitializeComponent first, so the controls exist before any field is set.
        Me.New()
        ' Me. is needed here and below because each parameter has its field's name; without it the
        ' parameter would be assigned to itself.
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
End Class
