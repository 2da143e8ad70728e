' Holds the designer half of a form that inherits FrmBaseA, with its labels, FlatComboBox
' controls, models, resource manager and values passed in by the caller. Every constructor chains
' to the parameterless one, which runs the base constructor, then the field initializers in
' declaration order, then InitializeComponent. The DataRow overload also keeps the initial row,
' the calling form and the project line values, while the String overload keeps only a model name.
Imports belvovia.controles
Imports belvovia.datos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCDD
    Inherits FrmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, not during finalization, and only
        ' when the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblCompuerta As System.Windows.Forms.Label
    Friend WithEvents cmbCompuerta As controles.FlatComboBox
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
    Friend WithEvents lblTaladros As System.Windows.Forms.Label
    Friend WithEvents cmbTaladros As controles.FlatComboBox
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents cmbEjecucion As FlatComboBox
    Friend WithEvents lblCaudal As Label
    Friend WithEvents cmbCaudal As FlatComboBox

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    Protected cosas As New cosas.clsCosas
    Protected almacenCDD As New clsDIFalmacen(idioma)
    Protected IModel As ZenlaTo.Difusores.IDifusores = New ZenlaTo.Difusores.clsCDD
    ''' <summary>
    ''' Cuadros is filled from IModel while fields initialize, so IModel must stay declared above it
    ''' or cuadroFn would be called on Nothing.
    ''' </summary>
    Protected Cuadros As List(Of ZenlaTo.DifusoresComun.objCuadroFn) = IModel.cuadroFn("CDD")
    Protected allTxt As New List(Of mCaja)
#Region "Propiedades"
    Dim dtModels As New DataTable
    Dim miModelo As String = ""
    Dim miNW As Integer = 600
    Dim miNwCode As String = ""
    Dim _nwCode As Boolean = False

#End Region

    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)

    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    Dim datosIni As DataRow

    Dim llamado As Form
    ''' <summary>
    ''' Optional numbers default to 0 and strings to empty; parameters shadow the fields, hence the
    ''' Me. qualifiers.
    ''' </summary>
    Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        ' Controls exist before any caller value is stored.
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
#Region "estandarización y captura de controles independiente del idioma"
    ''' <summary>
    ''' Controls are named here as strings, so renaming one in the designer won't update this list.
    ''' </summary>
    Dim kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    ''' <summary>
    ''' A wrong base name only fails when a resource is first looked up.
    ''' </summary>
    Protected rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("belvovia.catalogo.resCDD", My.Application.GetType.Assembly)
    Dim misFiltros() As String = {"TIPO"}
#End Region

    Public Sub New(modelo As String)
        Me.New()

        miModelo = modelo

    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()


    End Sub


    ''' <summary>
    ''' Captures idioma once, when the form is built.
    ''' </summary>
    Private _idioma As String = idioma

End Class
