' Defines part of a form, derived from frmBase, that keeps in private fields the context it was
' opened with. That context is either a model name, or an initial data row plus the calling form
' and the project line, units, price, positions and observations. Both parameterized constructors
' chain to the parameterless one, so InitializeComponent has run and the field-initialized helpers
' exist before any argument is stored. Controls are declared WithEvents so Handles clauses can
' bind to their events.
Imports SelroLix
Imports ZenlaTo.Difusores
Imports belvovia.controles
Imports ZenlaTo
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion.BaseDatos
Imports belvovia.controles.SuperBind
Imports belvovia.controles.MiGrid
Imports belvovia.datos
Imports belvovia.catalogo.cosas

Partial Public Class frmKWB
    Inherits frmBase
    Protected idiomaForm As clsIdiomas
    Protected calGen As New calculo.clsGeneral
    Protected miXml As New calculo.clsXml
    Protected cosas As New clsCosas
    ''' <summary>
    ''' In VB, field initializers like this run right after MyBase.New returns and before
    ''' InitializeComponent, so idioma and disco are read at that point.
    ''' </summary>
    Protected almacenKWB As New clsDIFalmacen(idioma)
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Protected modelos As New clsKWB
    Dim dtDifusores As New DataTable
    Dim xlimites As New DataTable
    ''' <summary>
    ''' These empty-string and zero defaults remain whenever the model-only or parameterless
    ''' constructor is used.
    ''' </summary>
    Dim miModelo As String = ""
    Dim miNW As Integer = 0
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    ''' <summary>
    ''' This stays Nothing unless the DataRow constructor is used.
    ''' </summary>
    Dim datosIni As DataRow
    Dim llamado As Form

    ''' <summary>
    ''' Only the model name is set here, and every other context field keeps its default.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' The optional arguments default to the same 0 and empty-string values as the fields, so
    ''' omitting them leaves the same state as the parameterless path.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        ' Me. is required because each parameter hides the field of the same name, and without it
        ' the assignment would go to the parameter itself.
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
        MyBase.New()
        'Llamada necesaria para el Diseñador.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not when disposing is False.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class is always called, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Botonera As belvovia.controles.ControlesUsuario.VectorBotones
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents lblFiltroText As System.Windows.Forms.Label
    Friend WithEvents botones As System.Windows.Forms.ImageList
    Friend WithEvents tbTecnico As System.Windows.Forms.ToolBar
    Friend WithEvents btnInforma As System.Windows.Forms.ToolBarButton
    Friend WithEvents s0 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCalculo As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLimpia As System.Windows.Forms.ToolBarButton
    Friend WithEvents S1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFiltroSi As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFiltroNo As System.Windows.Forms.ToolBarButton
    Friend WithEvents S2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSd As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnProyecto As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnFicha As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnAlmacen As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnCoger As System.Windows.Forms.ToolBarButton
    Friend WithEvents S3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents KWBImg As System.Windows.Forms.ImageList
    Friend WithEvents dgSeleccion As belvovia.controles.nuevoDG
    Friend WithEvents lblAtok As System.Windows.Forms.Label
    Friend WithEvents txtAtoK As System.Windows.Forms.TextBox
    Friend WithEvents lblI As System.Windows.Forms.Label
    Friend WithEvents lblLamas As System.Windows.Forms.Label


    Protected misCuadros As New Hashtable

    Protected camfor As New DataTable


End Class
