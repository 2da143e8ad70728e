' Defines a Windows Forms screen, derived from frmBaseA, that holds selectors, list boxes and rows
' of result labels, along with the project, line and data-table state they work with. The
' parameterized constructor first chains to the parameterless one, which runs InitializeComponent,
' and then copies the caller's row, form and project values into private fields. The stores and
' the resource manager are created by field initializers, so they exist before any control does.
' Dispose releases the designer container before handing off to the base form.
Imports belvovia.controles
Imports belvovia.datos
Imports SelroLix
Imports ZenvaLio
Imports ZenvaLio.Reguladores
Imports BELVOVIA.Calculators.SLDTO.Reguladores
Imports BELVOVIA.Calculators.SLDTO.Aire.Reguladores
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports Unity

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmVMPQ 'Heredamos del formulario Base.
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents lblRS_r As System.Windows.Forms.Label
    Friend WithEvents txtRS_r As System.Windows.Forms.Label
    ''' <summary>
    ''' The H and B inputs each come as a combo, list box and label triplet, with matching names
    ''' that differ only by prefix.
    ''' </summary>
    Friend WithEvents cmbH As FlatComboBox
    Friend WithEvents lstH As System.Windows.Forms.ListBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents cmbB As FlatComboBox
    Friend WithEvents lstB As System.Windows.Forms.ListBox
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents cmbDS As FlatComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbMaterial As FlatComboBox
    Friend WithEvents lblMaterial As System.Windows.Forms.Label
    Friend WithEvents chkZSQ As System.Windows.Forms.CheckBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblAtenuacion As System.Windows.Forms.Label
    Friend WithEvents Lpa As System.Windows.Forms.Label
    Friend WithEvents rLWAAb As System.Windows.Forms.Label
    Friend WithEvents rLWASt As System.Windows.Forms.Label
    Friend WithEvents r63Ab As System.Windows.Forms.Label
    Friend WithEvents r125Ab As System.Windows.Forms.Label
    Friend WithEvents r250Ab As System.Windows.Forms.Label
    Friend WithEvents r500Ab As System.Windows.Forms.Label
    Friend WithEvents r1000Ab As System.Windows.Forms.Label
    Friend WithEvents r2000Ab As System.Windows.Forms.Label
    Friend WithEvents r4000Ab As System.Windows.Forms.Label
    Friend WithEvents r8000Ab As System.Windows.Forms.Label
    Friend WithEvents rLPAb As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents r63St As System.Windows.Forms.Label
    Friend WithEvents r125St As System.Windows.Forms.Label
    Friend WithEvents r250St As System.Windows.Forms.Label
    Friend WithEvents r500St As System.Windows.Forms.Label
    Friend WithEvents r1000St As System.Windows.Forms.Label
    Friend WithEvents r2000St As System.Windows.Forms.Label
    Friend WithEvents r4000St As System.Windows.Forms.Label
    Friend WithEvents r8000St As System.Windows.Forms.Label
    Friend WithEvents rLPSt As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label

#Region "Vars de Módulo"
    'Formulario Base del que hereda y va a ser el que utilicemos en nuestro proyecto.

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    'Manejador de tareas generales
    Protected calGen As New calculo.clsGeneral

    Protected cosas As New cosas.clsCosas

    'Reguladores
    Protected almacenVMPQ As New clsVRAOLDlmacen(controles.superFrm.idioma)


    Protected iModel As IVMP
    Protected iMedidas As IVMPdim
    'Datatable de los registros de la clase

    Private dtReguladores As New DataTable


    ' Declaramos el módulo para guardar los datos
    Protected modProyecto As New clsProyecto(controles.superFrm.disco)

    ''' <summary>
    ''' Like modProyecto, this module takes controles.superFrm.disco at construction time, so the
    ''' shared disk setting has to be ready beforehand.
    ''' </summary>
    Protected modLineas As New clsLineas(controles.superFrm.disco)

#End Region

#Region " Vars de Interfaz "
    'Constructor de la clase. Pasamos la fila de datos, el form que llama y los datos del proyecto.
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Windows.Forms.Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' The initializers for the other fields and then InitializeComponent run in the chained
        ' constructor, so the controls already exist when the assignments below overwrite the
        ' default field values.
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

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' These defaults match the constructor's optional defaults, so an omitted argument leaves the
    ''' field unchanged.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    ''' <summary>
    ''' This row stays Nothing when the form is created through the parameterless constructor.
    ''' </summary>
    Private datosIni As DataRow
    Private llamado As Form

    Private modelo As String = ""
    Private Vu As Integer = 0

    Private kOrdenTabControles() As String = {"cmbCalculo", "txtVzu", "txtRs", "txtApt", "txtLwaST", "txtLwaAB"}
    ''' <summary>
    ''' The base name is built from the application namespace with every occurrence of "My" removed,
    ''' then "resRegula" appended; for example "Acme.My" becomes "Acme." &amp; "resRegula", which
    ''' gives "Acme.resRegula".
    ''' </summary>
    Protected rm As System.Resources.ResourceManager = New System.Resources.ResourceManager( _
                        My.Application.GetType().Namespace.Replace("My", "") & "resRegula", _
                                    My.Application.GetType().Assembly)

    Private misFiltros() As String = {"MODELO", "B", "H"}

#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, which is the finalizer path, the managed container is left
        ' alone; it is disposed only on an explicit Dispose and only if the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, whichever branch was taken.
        MyBase.Dispose(disposing)
    End Sub

End Class
