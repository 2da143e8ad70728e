Option Compare Text

' Constructors and project/resource fields of frmCOMBIDQJ, as frmCOMBIDSC has them.
Partial Public Class frmCOMBIDQJ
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
    ''' <summary>
    ''' The resources are looked up by the name resCOMBI in the application's own assembly.
    ''' </summary>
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
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        Me.Proyecto = Proyecto
        ' Me. is needed here and below because each parameter has its field's name; without it the
        ' parameter would be assigned to itself.
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub
End Class
