' Declares the controls, model objects and saved project-line context of a Windows Forms screen
' derived from controles.frmBaseA, with the diffuser model clsDSXL behind the IDSX interface. Both
' constructors run InitializeComponent. The one that takes a DataRow and a calling form also keeps
' the project, line, units, price, positions and remarks in private fields. Dispose releases the
' designer's component container before handing over to the base form.
Imports belvovia.datos.Aplicacion
Imports ZenlaTo
Imports ZenlaTo.Difusores

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDSXL : Inherits controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picVena As System.Windows.Forms.PictureBox
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents rXKR As System.Windows.Forms.Label
    Friend WithEvents rATK As System.Windows.Forms.Label
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents cmbLamasPosDSXL As belvovia.controles.FlatComboBox


#Region "Declaraciones"

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    Protected almacenDSXL As New clsDIFalmacen(controles.superFrm.idioma)
    Protected iModel As IDSX = New Difusores.clsDSXL
    ''' <summary>
    ''' Field initializers run in declaration order, so iModel must stay above this line. Moved
    ''' below it, iModel would still be Nothing here and the cuadroFn("DSX") call would throw while
    ''' the form is being built.
    ''' </summary>
    Protected cuadros As List(Of DifusoresComun.objCuadroFn) = iModel.cuadroFn("DSX")
    Protected allTxt As List(Of controles.mCaja) = New List(Of controles.mCaja)
    Private miNwCode As String = "" :   Private _nwCode As Boolean = False
    Private dtModels As New DataTable
    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow
    Private llamado As Form
    Private miRa As Integer = 0
    Private kTabControles() As String = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    Protected rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("belvovia.catalogo.resDSXL", My.Application.GetType.Assembly)

#End Region
#Region "Constructor"
    ''' <summary>
    ''' Every optional argument defaults to 0 or "". A call with only datosIni and formu therefore
    ''' leaves the whole project context at those defaults.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form,
                   Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0,
                   Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0,
                   Optional Pos1 As String = "", Optional Pos2 As String = "",
                   Optional ByVal Observa As String = "")

        ' Delegating to the parameterless constructor builds the controls first, so the fields
        ' below are set on a form that already exists.
        Me.New()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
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

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub
    Private misFiltros() As String = {"TIPO", "RANURAS", "LAMAS"}
    ''' <summary>
    ''' This field is filled at construction with the language current at that moment, like the
    ''' other initializers. A later change to superFrm.idioma does not reach it.
    ''' </summary>
    Private _idioma As String = controles.superFrm.idioma

#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is released only on an explicit dispose. The base Dispose runs in
        ' every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
