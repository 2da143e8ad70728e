' Declares the designer half of a partial form that derives from frmBaseA. It lists a track bar, a
' group box, three flat combo boxes with their labels, and two parallel rows of result labels. It
' also holds helper objects, two model interfaces, a reguladores DataTable and the project-line
' context handed in by a caller. Field initializers run first. Then the parameterless constructor
' builds the controls, and the parameterized constructor chains to it before storing the caller's
' values.
Imports belvovia.datos.Proyecto
Imports belvovia.datos.Productos
Imports belvovia.datos.Partner
Imports belvovia.datos.EMailDoc
Imports belvovia.datos
Imports belvovia.datos.Aplicacion
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Products
Imports BELVOVIA.Calculators
Imports BELVOVIA.Calculators.SLDTO
Imports belvovia.controles
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.almacen
Imports belvovia.catalogo.btns
Imports TorraTec.Silenciadores


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVMPR
    Inherits belvovia.controles.frmBaseA

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, because on the finalizer
        ' path they may already be gone. The Nothing check covers a form that never created its
        ' component container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is always disposed last, whatever the disposing flag, so frmBaseA's own
        ' cleanup still runs.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses bind to them, and assigning a new
    ''' instance to one of these fields rewires those handlers automatically.
    ''' </summary>
    Friend WithEvents trbRS As TrackBar
    Friend WithEvents grRS As GroupBox
    Friend WithEvents lblHtmin As Label
    Friend WithEvents lblHtMax As Label
    Friend WithEvents lblRS_r As Label
    Friend WithEvents txtRS_r As Label
    Friend WithEvents cmbDS As controles.FlatComboBox
    Friend WithEvents lblDS As Label
    Friend WithEvents cmbConexion As controles.FlatComboBox
    Friend WithEvents lblConexion As Label
    Friend WithEvents cmbMaterial As controles.FlatComboBox
    Friend WithEvents lblMaterial As Label
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents Label4 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents lblAtenuacion As Label
    Friend WithEvents Lpa As Label
    Friend WithEvents rLWAAb As Label
    Friend WithEvents rLWASt As Label
    ''' <summary>
    ''' The names run 63, 125, 250 and on up to 8000, each about twice the one before, giving eight
    ''' labels per row. The St row from r63St repeats the same sequence.
    ''' </summary>
    Friend WithEvents r63Ab As Label
    Friend WithEvents r125Ab As Label
    Friend WithEvents r250Ab As Label
    Friend WithEvents r500Ab As Label
    Friend WithEvents r1000Ab As Label
    Friend WithEvents r2000Ab As Label
    Friend WithEvents r4000Ab As Label
    Friend WithEvents r8000Ab As Label
    Friend WithEvents rLPAb As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label78 As Label
    Friend WithEvents Label79 As Label
    Friend WithEvents Label80 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents Label83 As Label
    Friend WithEvents Label84 As Label
    Friend WithEvents Label85 As Label
    Friend WithEvents r63St As Label
    Friend WithEvents r125St As Label
    Friend WithEvents r250St As Label
    Friend WithEvents r500St As Label
    Friend WithEvents r1000St As Label
    Friend WithEvents r2000St As Label
    Friend WithEvents r4000St As Label
    Friend WithEvents r8000St As Label
    Friend WithEvents rLPSt As Label
    Friend WithEvents Label97 As Label
    Friend WithEvents Label98 As Label
    Friend WithEvents Label100 As Label

    ''' <summary>
    ''' Idioma para los literales
    ''' </summary>
    ''' <remarks></remarks>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Objeto para utilizar ciertas fucniones
    ''' </summary>
    ''' <remarks></remarks>
    Protected calGen As New clsGeneral
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Objeto almacen vrao
    ''' </summary>
    ''' <remarks></remarks>
    Protected almacenVMPR As New clsVRAOLDlmacen(idioma)
    ''' <summary>
    ''' Modelo regulador que se va a utilizar
    ''' </summary>
    ''' <remarks></remarks>
    Protected iModel As ZenvaLio.Reguladores.IVMP
    Protected iMedidas As ZenvaLio.Reguladores.IVMPdim
    ''' <summary>
    ''' Dtatable de reguladores en caso de cargar varios
    ''' </summary>
    ''' <remarks></remarks>
    Private dtReguladores As New DataTable

    ''' <summary>
    ''' This also runs at field-initialization time and depends on disco, which is not declared in
    ''' this class.
    ''' </summary>
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    ''' <summary>
    ''' Proyecto, linProyecto, Unidades and precio start at 0, matching the defaults of the optional
    ''' constructor arguments, so an omitted argument and the parameterless constructor leave the
    ''' same state.
    ''' </summary>
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    Private datosIni As DataRow
    Private llamado As Form
    Private modelo As String = ""
    Private Vu As Integer = 0
    Private kOrdenTabControles() As String = {"cmbCalculo", "txtVzu", "txtRs", "txtApt", "txtLwaST", "txtLwaAB"}
    ''' <summary>
    ''' The base name is the application's namespace with every "My" removed, followed by resRegula.
    ''' For a namespace "belvovia.catalogo.My" this gives "belvovia.catalogo.resRegula". Replace is
    ''' case-sensitive, so "my" would be kept.
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resRegula", My.Application.GetType.Assembly)
    Private misFiltros() As String = {"MODELO", "D"}

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Chaining to Me.New first runs InitializeComponent, so the controls exist before any
        ' caller context is stored.
        Me.New()
        ' Me is required here because the parameter names hide the fields of the same name.
        ' Without it the parameter would be assigned to itself and the field would keep its
        ' default.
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

    ''' <summary>
    ''' This is the constructor the designer needs, and the parameterized constructor relies on it
    ''' to build the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
