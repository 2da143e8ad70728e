' Declares the state of a Windows Forms catalogue window for a diffuser model: designer-created
' labels, combo boxes, list boxes, picture boxes and text boxes, plus model, language, project and
' line data objects. Each specialised constructor first chains to the parameterless one, so the
' field initializers and InitializeComponent have run before the caller's values are stored. A
' caller passes either a data row with the calling form and project line details, or just a model
' name. Fields left unset keep their empty-string or zero defaults. Dispose releases the designer
' component container before handing off to the base form.
Imports BELVOVIA.Calculators.Enums.LuftCalculationDatasheet
Imports BELVOVIA.Calculators.ImgAirThrow
Imports BELVOVIA.Calculators.BraleTec.Images
Imports BELVOVIA.Calculators.SLDTO

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDBB
    Inherits belvovia.controles.frmBaseA

#Region "Variables"
    ''' <summary>
    ''' Container for non-visual designer components; it can stay Nothing, which Dispose checks for.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rY As System.Windows.Forms.Label
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents rXkr As System.Windows.Forms.Label
    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents txtVMAXm As belvovia.controles.mCaja
    Friend WithEvents txtVMAXs As belvovia.controles.mCaja
    Friend WithEvents lblVMAXm As System.Windows.Forms.Label
    Friend WithEvents lblVmaxm_u As System.Windows.Forms.Label
    Friend WithEvents lblVMAXs As System.Windows.Forms.Label
    Friend WithEvents lblVmaxs_u As System.Windows.Forms.Label
    Friend WithEvents rVmaxm As System.Windows.Forms.Label
    Friend WithEvents rVmaxs As System.Windows.Forms.Label
    Friend WithEvents lblAire As System.Windows.Forms.Label
    Friend WithEvents lblEjecucion As System.Windows.Forms.Label
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As belvovia.controles.FlatComboBox
    Friend WithEvents cmbAire As belvovia.controles.FlatComboBox
    Friend WithEvents lblTecho As System.Windows.Forms.Label
    Friend WithEvents cmbTecho As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
    Friend WithEvents cmbL As belvovia.controles.FlatComboBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents cmbH As belvovia.controles.FlatComboBox
    Friend WithEvents lstL As System.Windows.Forms.ListBox
    Friend WithEvents lstH As System.Windows.Forms.ListBox
    Friend WithEvents lblH As Label
    Friend WithEvents picI As PictureBox
    Friend WithEvents picJ As PictureBox

    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Private almacenDBB As New clsDIFalmacen(idioma)
    Protected iModel As ZenlaTo.Difusores.IDBB = New ZenlaTo.Difusores.clsDBB()
    ''' <summary>
    ''' Field initializers run in declaration order, so iModel is already assigned when
    ''' cuadroFn("DBB") is called here.
    ''' </summary>
    Protected cuadros As List(Of ZenlaTo.DifusoresComun.objCuadroFn) = iModel.cuadroFn("DBB")

    Protected allTxt As New List(Of belvovia.controles.mCaja)
    Private dtModels As New DataTable
    Private miModelo As String = ""
    Private miL As String = ""
    Private miH As String = ""
    Private miNwCode As String = ""
    ''' <summary>
    ''' Starts False, and miNwCode starts as an empty string.
    ''' </summary>
    Private _nwCode As Boolean = False

    Private _AK As String = ""
    Private _AKTexto As String = ""

    'Datos cargados si se llama al formulario de datos
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)

    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow
    Private llamado As Form

    ''' <summary>
    ''' Names of text controls, kept as strings rather than as control references.
    ''' </summary>
    Private kTabControles() As String = {"txtVZU", "txtLwa", "txtAPT"}

    ''' <summary>
    ''' Looks up resources under the name "belvovia.catalogo.resDBB" in the assembly that contains
    ''' My.Application's type.
    ''' </summary>
    Protected rm As New Resources.ResourceManager("belvovia.catalogo.resDBB", My.Application.GetType.Assembly)

    Private misFiltros() As String = {"TIPO", "L", "B", "CARAS"}
    ''' <summary>
    ''' Captures idioma once, when the field initializers run; a later change to idioma does not
    ''' update this field.
    ''' </summary>
    Private _idioma As String = idioma
#End Region

    ''' <summary>
    ''' Opening from a data row: Me.New() runs first, so all controls exist before these values are
    ''' stored. For example, a call with only datosIni and formu leaves Proyecto, linProyecto,
    ''' Unidades and precio at 0, and Pos1, Pos2 and Observa at "".
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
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

    ''' <summary>
    ''' Opening by model name sets only miModelo; datosIni and llamado remain Nothing.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        Me.miModelo = modelo
    End Sub

#Region "Constructor"
    ''' <summary>
    ''' Field initializers run before this body, so models and lists exist before
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    'UserForm reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the managed component container is left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not components were disposed, so the base form always gets its cleanup.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
