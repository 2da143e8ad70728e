' Declares the designer-side half of a partial Windows Forms class built on frmBaseA: the
' WithEvents grid, combo boxes, text boxes, labels and buttons, plus the state the form keeps.
' Caller data arrives through the parameterised constructor, which first runs the parameterless
' one so that InitializeComponent builds the controls before any caller values are stored. Several
' fields read superFrm while the form is being constructed, so superFrm must already hold its
' disco and idioma values when the form is created. Dispose releases the designer container before
' handing off to the base form.
Imports System.Reflection
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.partesform
Imports SelroLix
Imports SelroLix.DTOs
Imports System.ComponentModel
Imports System.Resources
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Cnv
Imports BELVOVIA.Reports.Catalogo.Tools

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCNV
    Inherits frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgModels As controles.miDGW
    Friend WithEvents cmbRemate As controles.FlatComboBox
    Friend WithEvents lblRemate As Label
    Friend WithEvents cmbAisla As controles.FlatComboBox
    Friend WithEvents lblAisla As Label
    Friend WithEvents lblAltitud As Label
    Friend WithEvents txtAltitud As controles.mCaja
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbBocas As controles.FlatComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtQTT_C As Label
    Friend WithEvents lblQTTr As Label
    Friend WithEvents txtH As controles.FlatComboBox
    Friend WithEvents lblH As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtL As controles.FlatComboBox
    Friend WithEvents lblL As Label
    Friend WithEvents lstL As ListBox
    Friend WithEvents lblL_u As Label
    Friend WithEvents lblBocas As Label
    Friend WithEvents lblBocasDia As Label
    Friend WithEvents btnCarcasa As Button
    Friend WithEvents lblCnxElectrica As Label
    Friend WithEvents cmbCnxElectrica As controles.FlatComboBox
    Friend WithEvents pnCarcasa As controles.miPanelTitulo
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents cmbCarcasa As controles.FlatComboBox
    Friend WithEvents lblCarcasa As Label
    Friend WithEvents lblLG As Label
    Friend WithEvents lblLG_u As Label
    Friend WithEvents txtLG As controles.mCaja
    Friend WithEvents txtB As controles.FlatComboBox
    Friend WithEvents lblB As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbActW As controles.FlatComboBox
    Friend WithEvents cmbValW As controles.FlatComboBox
    Friend WithEvents lblRegW As Label
    Friend WithEvents cmbPosCnxW As controles.FlatComboBox
    Friend WithEvents lblPosCnxW As Label
    Friend WithEvents cmbCnxW As controles.FlatComboBox
    Friend WithEvents lblCnxW As Label

    Friend WithEvents tsBIM As ToolStripButton

#Region "Variables"
    Protected idiomaForm As clsIdiomas
    Protected calGen As New clsGeneral
    Protected cosas As New clsCosas
    Protected iModel As SelroLix.CNV.ICNV
    ''' <summary>
    ''' Lista que contiene los modelos que se van a mostrar en el grid
    ''' </summary>
    Protected _GridCnvList As New List(Of SelroLix.DTOs.CnvDTO)
    ''' <summary>
    ''' Propiedad usada para llenar los controles mDgw=Data Grid Windows  con las listas de BelvoVia L.w 
    ''' </summary>
    Public Llenar As New clsLista
    '' Datos del proyecto
    Protected modProyecto As New clsProyecto(superFrm.disco)
    ''' <summary>
    ''' Both data objects receive superFrm.disco when the instance is created, before either
    ''' constructor body runs.
    ''' </summary>
    Protected modLineas As New clsLineas(superFrm.disco)
    ''' <summary>
    ''' These values from the calling line start empty or zero and keep those defaults when the
    ''' parameterless constructor is used.
    ''' </summary>
    Private Pos1 As String = "" ''POS1 UATH
    Private Pos2 As String = "" ''POS2 UATH
    Private Observa As String = "" ''OBSERVAC UATH
    Private Proyecto As Integer = 0 ''LINTEMP.PROYECTO
    Private linProyecto As Integer = 0 ''LINTEMP.LINPROYEC
    Private Unidades As Integer = 0 ''LINTEMP.UNIDADES
    Private precio As Integer = 0 ''LINTEMP.UNIPRE
    Private datosIni As DataRow ''Para pasar los datos del formulario de calculo si se ha seleccionado algun modelo en el catálogo

    ''' <summary>
    ''' Stays Nothing when the form is built through the parameterless constructor, so code that
    ''' relies on it needs the other constructor.
    ''' </summary>
    Private llamado As Form ''Formulario que llama al formulario de catálogo para darle los datos incluidos los modelos seleccionados
    Private OldVr As String = "tpc"
    Private lVpr As Integer = 0

    Private modelo As String = ""
    Private kOrdenTabControles As String() =
            {"cmbModelo", "cmbB", "cmbH", "cmbL", "txtTAW_C", "txtTSW_C", "txtCW_C", "txtTSA_C", "txtHR_C"}
    ''' <summary>
    ''' ReadOnly only stops the array reference from being replaced; its elements can still be
    ''' overwritten.
    ''' </summary>
    Private ReadOnly misFiltros As String() = {"MODELO", "B", "H", "L"}

    ''' <summary>
    ''' Captured once at construction, so later changes to superFrm.idioma do not reach this field.
    ''' </summary>
    Private ReadOnly _idioma As String = superFrm.idioma
    Private _LG As Integer = 0
    Private _CARCASA As String = ""

    ''' <summary>
    ''' The resource base name removes every "My" from the namespace of the My.Application type and
    ''' appends resCNV; a namespace of Foo.My gives Foo.resCNV.
    ''' </summary>
    Protected rm As ResourceManager =
                  New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") & "resCNV",
                                                My.Application.GetType.Assembly)

#Region "Properties"
    ''' <summary>
    ''' A BindingList raises change notifications, so controls bound to it refresh when items are
    ''' added or removed.
    ''' </summary>
    Protected Almacen As New BindingList(Of ListadoCnvDTO)
#End Region

#End Region

#Region "Constructor"
    ''' <summary>
    ''' The parameter names match the fields, so the Me. qualifier is what makes each assignment
    ''' reach the field rather than the parameter.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "",
                   Optional Pos2 As String = "", Optional Observa As String = "")
        ' Must run first so InitializeComponent has built the controls before the caller's values
        ' are stored.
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

    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no components, and on the finalizer path
        ' (disposing False) managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
