Imports GalvaVia.REJILLAS
Imports GalvaVia.REJILLAS.CuadroFN.DTOs
Imports BELVOVIA.Calculators.Utils.PresionSpl.Extensors
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.Utils.PresionSpl
Imports BELVOVIA.Calculators.Utils
Imports BELVOVIA.Calculators.eCargaCalc
Imports BELVOVIA.Calculators.Utils.Labels
Imports BELVOVIA.Calculators.Utils.Imagenes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLK
    Inherits controles.frmBaseA

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no component that needs it. The check
        ' keeps Dispose from failing in that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, so the base form releases its own resources whether or not disposing is
        ' True.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents txtYH As controles.mCaja
    Friend WithEvents txtATH As controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents lblAire As Label
    Friend WithEvents lblLamas As Label
    Friend WithEvents cmbLamas As controles.FlatComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents cmbAire As controles.FlatComboBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents picA As PictureBox
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As controles.FlatComboBox

#Region "CONSTRUCTORES"
    ''' <summary>
    ''' Se crea el producto a partir de un modelo
    ''' </summary>
    ''' <param name="modelo">código del modelo a crear</param>
    Public Sub New(modelo As String)

        ' El Diseñador de Windows Forms requiere esta llamada.
        Me.New()

        ' Me.New() has already run the field initializers, which set miModelo to "". This
        ' assignment comes after them, so the code passed in is the value that remains.
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' para llamarse desde proyectos
    ''' </summary>
    ''' <param name="datosIni">datos de conexión con la línea del proyecto</param>
    ''' <param name="formu">formulario llamante de donde se recupera el almacen de datos</param>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, _
                   Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        ' El Diseñador de Windows Forms requiere esta llamada.
        Me.New()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Me.datosIni = datosIni
        ' datosIni and llamado are set only by the project constructor. With the other two
        ' constructors they stay Nothing.
        Me.llamado = formu
        ' When the caller passes only datosIni and formu, the project line values default to 0 and
        ' the text values to "".
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa

    End Sub

    ''' <summary>
    ''' This is the only constructor that calls InitializeComponent. The other two chain here
    ''' through Me.New(), so every control exists before their own assignments run.
    ''' </summary>
    Public Sub New()

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
#End Region
#Region "Variables"
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    'almacen de datos propios
    Private almacenLK As New clsREJalmacen(idioma)

    ''' <summary>
    ''' Starts as an LK instance. It is Protected, so a derived form can put another ILK in its
    ''' place.
    ''' </summary>
    Protected iModel As ILK = New LK

    ''' <summary>
    ''' Both lists start empty, never Nothing, so code can add to them without a check.
    ''' </summary>
    Protected Cuadros As List(Of ObjCuadroFn) = New List(Of ObjCuadroFn)
    Protected allTxt As List(Of controles.mCaja) = New List(Of controles.mCaja)

    ''' <summary>
    ''' Starts with no columns and no rows.
    ''' </summary>
    Private dtModels As New DataTable()
    Dim miModelo As String = ""
    ''' <summary>
    ''' miH and miL are Strings given the Integer 0, which converts to the text "0". They start as
    ''' "0", not as an empty string, so a test for "" will not find them unset.
    ''' </summary>
    Private miH As String = 0, miL As String = 0, miNwCode As String = ""
    Dim _nwCode As Boolean = False, _AK As String = "", _AKTexto As String = ""

    'datos del proyecto
    Protected modProyecto As New clsProyecto(disco)
    ''' <summary>
    ''' modProyecto and modLineas are each built from disco when the form is constructed, as two
    ''' separate instances.
    ''' </summary>
    Protected modLineas As New clsLineas(disco)
    Private Pos1 As String = "", Pos2 As String = "", Observa As String = ""
    Private Proyecto As Integer = 0, linProyecto As Integer = 0, Unidades As Integer = 0, precio As Integer = 0
    Private datosIni As DataRow
    Private llamado As Form

    'array de los controles asignados a la k
    Private kTabControles As String() = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    'objeto de recursos
    Protected rm As New System.Resources.ResourceManager("belvovia.catalogo.resLK", 
                                                         My.Application.GetType().Assembly)
    Private misFiltros As String() = {"TIPO", "H", "L"}
    ''' <summary>
    ''' Copies the value idioma has when the field initializers run, just after the base form is
    ''' built. Later changes to idioma do not reach this field.
    ''' </summary>
    Private _idioma As String = idioma

#End Region
End Class
