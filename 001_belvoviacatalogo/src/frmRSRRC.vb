' Declares the fields, constructors and disposal for part of a Windows Forms window that derives
' from frmBase: its controls, helper objects, fixed lookup tables and the state handed in by the
' caller. The parameterised constructors chain to the parameterless one, so field initializers and
' InitializeComponent both run before any argument is stored. One caller passes only a model name;
' another passes a data row, the calling form and project line details. Dispose releases the
' designer's component container before handing off to the base class.
Imports belvovia.catalogo.cosas
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Textos
Imports PelnoNia.Silenciadores
Imports belvovia.catalogo.Reports
Imports belvovia.catalogo.rptCatalogos
Imports belvovia.catalogo.rptCatalogos.dsNombres
Imports belvovia.controles
Imports belvovia.catalogo.clases
Imports belvovia.catalogo.calculo
Imports belvovia.datos.Extras
Imports System.Windows.Forms

Imports BELVOVIA.Calculators.Enums
Imports ZenlaTo.REJILLAS
Imports belvovia.controles.MainForm

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRSRRC
    Inherits frmBase

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents btnVzu As System.Windows.Forms.RadioButton
    Friend WithEvents btnVs As System.Windows.Forms.RadioButton
    Friend WithEvents txtL_VR As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtVZU_RR As System.Windows.Forms.Label
    Friend WithEvents lblVzu_RR As System.Windows.Forms.Label
    Friend WithEvents txtNW_RR As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblNW_RR As System.Windows.Forms.Label
    Friend WithEvents btnDBB As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtApt_DBB As System.Windows.Forms.Label
    Friend WithEvents txtLwa_DBB As System.Windows.Forms.Label
    Friend WithEvents lblLwa_DBB As System.Windows.Forms.Label
    Friend WithEvents lblAPT_DBB As System.Windows.Forms.Label
    Friend WithEvents cmbModelosVR As belvovia.controles.FlatComboBox
    Friend WithEvents cmbModelosRS As belvovia.controles.FlatComboBox
    Friend WithEvents lblDBBRR As System.Windows.Forms.Label
    Friend WithEvents txtL_DBB As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblL_DBB As System.Windows.Forms.Label
    Friend WithEvents txtDBBrr As System.Windows.Forms.Label
    Friend WithEvents txtST_DBB As System.Windows.Forms.Label
    Friend WithEvents lblUnidadesDBB As System.Windows.Forms.Label
    Friend WithEvents tbMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPorta As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtRanuras_DBB As System.Windows.Forms.Label
    Friend WithEvents lblRanuras As System.Windows.Forms.Label
    Friend WithEvents lblLwa_RR_T As System.Windows.Forms.Label
    Friend WithEvents lblApt_RR_T As System.Windows.Forms.Label
    Friend WithEvents S1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDocumentos As ToolStripButton
    Friend WithEvents cmbModelosBK As belvovia.controles.FlatComboBox
    Friend WithEvents lblLwaST_RSdb As System.Windows.Forms.Label
    Friend WithEvents txtLwaST_RS As System.Windows.Forms.Label
    Friend WithEvents lblLwaST_RS As System.Windows.Forms.Label
    Friend WithEvents btnGraba As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbEjecuta As belvovia.controles.FlatComboBox

#Region "Variables"
    ''' <summary>
    ''' Holds the class name as text, matching the class declared here.
    ''' </summary>
    Const clase As String = "frmRSRRC"
    Private miDic As clsDicio = New clsDicio(idioma, "")
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected calGen As clsGeneral = New clsGeneral
    Protected cosas As clsCosas = New clsCosas
    Public Llenar As clsLista = New clsLista

    Private miModelo As String = ""

    Protected modBK As clsBK = New clsBK
    Protected modVR As clsVRAOLD = New clsVRAOLD
    Protected modRS As New clsRS
    Protected modDBB As New clsDBBRR

    Protected modProyecto As clsProyecto = New clsProyecto(disco)
    Protected modLineas As clsLineas = New clsLineas(disco)

    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0

    Private datosIni As DataRow
    Private llamado As Form

    ''' <summary>
    ''' Holds control names as strings, so they are matched by name rather than by reference.
    ''' </summary>
    Private kOrdenTabControles() As String = {"txtNW", "btnImpulsion", "txtVzu"}

    ''' <summary>
    ''' largoVR, dimRRR, dimRS, pRS and cRSapt each hold nine entries, so an index from 0 to 8 is in
    ''' range for all of them.
    ''' </summary>
    Protected largoVR() As Integer = {450, 475, 500, 550, 600, 650, 700, 0, 850}
    ''' <summary>
    ''' The array is typed String but filled with numeric literals, which become their text, so the
    ''' first entry is "200" rather than the number 200.
    ''' </summary>
    Protected dimRRR() As String = {200, 224, 250, 280, 315, 355, 400, 450, 500}

    Protected dimRS() As Integer = {158, 182, 168, 198, 213, 253, 298, 348, 398}
    Protected pRS() As Integer = {20, 20, 40, 40, 40, 50, 50, 50, 50}
    Protected cRSapt() As Double = {1.47, 1.47, 1.84, 1.84, 1.84, 1.84, 1.84, 1.84, 1.84}

    Private miVzu As Integer = 0
    Private miVs As Double = 0

#Region "Estructura Modelos DBB-BK-VR-RS"
    Protected dbBK As dba = New dba
    Protected dbVR As dba = New dba

#End Region

    ''' <summary>
    ''' Stays Nothing until something assigns it.
    ''' </summary>
    Public DBBlin As DataRow

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Me.New() runs first so the controls exist before the model name is stored; miModelo keeps ""
    ''' when another constructor is used.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        ' Llamada necesaria para el diseñador.
        Me.New()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' The optional parameters default to 0 or "", the same values the fields start with, so an
    ''' omitted argument leaves that field as it was.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Llamada necesaria para el diseñador.
        Me.New()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.datosIni = datosIni
        ' llamado has no parameter of the same name, so it needs no Me. qualifier.
        llamado = formu
        ' The parameters share their names with the fields, so Me. is needed; without it the
        ' assignment would write the parameter back to itself and the field would keep its
        ' default.
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub

    ''' <summary>
    ''' The base name is the root namespace with every "My" removed, plus "resRSRRC". For a root
    ''' namespace "belvovia" the application type sits in "belvovia.My", giving "belvovia.resRSRRC".
    ''' Replace is case-sensitive and also strips any "My" elsewhere in the namespace. The embedded
    ''' resource must carry exactly that name, or lookups throw MissingManifestResourceException.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") + "resRSRRC", My.Application.GetType().Assembly)

    ''' <summary>
    ''' Only this constructor reaches the base constructor, so field initializers run here, before
    ''' InitializeComponent, and run once per instance whichever constructor the caller used.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#End Region

    ''' ------------ MIS VARIABLES HAN JALAU -----------------


    Protected cBK As Boolean
    ''' <summary>
    ''' These flags start False until code sets them.
    ''' </summary>
    Protected cVR As Boolean
    Protected cRS As Boolean
    Protected cDBB As Boolean

    ''' <summary>
    ''' Nothing until a table is assigned.
    ''' </summary>
    Protected miDT As DataTable

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when no designer component needed a container; when disposing is
        ' False, managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so frmBase can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
