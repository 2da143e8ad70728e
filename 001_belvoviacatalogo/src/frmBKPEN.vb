' Declares the fields, controls and constructors of a Windows Forms form that inherits frmBaseA.
' The controls include a toolbar, split panels, input boxes, a selection grid, model, B and H
' pickers, and two sets of eight result labels named for bands 63 to 8000. The fields hold
' calculator and storage objects, the model or project line the form was opened with, and the last
' values used together with their limit arrays. Each of the three constructors calls
' InitializeComponent before storing its own arguments. Dispose releases the designer component
' container and then the base form.
#Region "Imports"
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports BELVOVIA.Calculators.Enums
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBKPEN
    Inherits belvovia.controles.frmBaseA

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets event handlers bind to them through Handles clauses,
    ''' so renaming a control here also breaks any handler that names it.
    ''' </summary>
    Friend WithEvents spcGrande As System.Windows.Forms.SplitContainer
    Friend WithEvents tsMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents msjTotal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCalculo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFiltroSi As System.Windows.Forms.ToolStripButton
    Friend WithEvents msjFiltro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents s3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSD As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFiltroNo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsPB As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents spnInicio As System.Windows.Forms.Panel
    Friend WithEvents pnCalculo As belvovia.controles.miPanelTitulo
    Friend WithEvents pnDatos As belvovia.controles.miPanelTitulo
    Friend WithEvents picBK As System.Windows.Forms.PictureBox
    Friend WithEvents spnResultado As System.Windows.Forms.Panel
    Friend WithEvents pnRayas As belvovia.controles.miPanelRayas
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents Botonera As belvovia.controles.miVector
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtApt As belvovia.controles.mCaja
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtLwaST As belvovia.controles.mCaja
    Friend WithEvents txtVstirn As belvovia.controles.mCaja
    Friend WithEvents lblVzu As System.Windows.Forms.Label
    Friend WithEvents txtVzu As belvovia.controles.mCaja
    Friend WithEvents cmbCalculo As belvovia.controles.FlatComboBox
    Friend WithEvents lblVstirn_r As System.Windows.Forms.Label
    Friend WithEvents txtVstirn_r As System.Windows.Forms.Label
    Friend WithEvents lblVZU_r As System.Windows.Forms.Label
    Friend WithEvents txtVZU_r As System.Windows.Forms.Label
    Friend WithEvents txtLWAst_r As System.Windows.Forms.Label
    Friend WithEvents txtAPT_r As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' These eight labels follow the band sequence 63, 125, 250 up to 8000 by name, and the second
    ''' eight-label set at txt63st repeats the same sequence.
    ''' </summary>
    Friend WithEvents txt63ab As System.Windows.Forms.Label
    Friend WithEvents txt125ab As System.Windows.Forms.Label
    Friend WithEvents txt250ab As System.Windows.Forms.Label
    Friend WithEvents txt500ab As System.Windows.Forms.Label
    Friend WithEvents txt1000ab As System.Windows.Forms.Label
    Friend WithEvents txt2000ab As System.Windows.Forms.Label
    Friend WithEvents txt4000ab As System.Windows.Forms.Label
    Friend WithEvents txt8000ab As System.Windows.Forms.Label
    Friend WithEvents txtLWAab_r As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txt63st As System.Windows.Forms.Label
    Friend WithEvents txt125st As System.Windows.Forms.Label
    Friend WithEvents txt250st As System.Windows.Forms.Label
    Friend WithEvents txt500st As System.Windows.Forms.Label
    Friend WithEvents txt1000st As System.Windows.Forms.Label
    Friend WithEvents txt2000st As System.Windows.Forms.Label
    Friend WithEvents txt4000st As System.Windows.Forms.Label
    Friend WithEvents txt8000st As System.Windows.Forms.Label
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents dgSeleccion As belvovia.controles.miDGW
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents btnASG As System.Windows.Forms.CheckBox
    Friend WithEvents cmbModelo As belvovia.controles.FlatComboBox
    Friend WithEvents pnLWAab As System.Windows.Forms.Panel
    Friend WithEvents lblCaudal As System.Windows.Forms.Label
    Friend WithEvents cmbB As belvovia.controles.FlatComboBox
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents cmbH As belvovia.controles.FlatComboBox
    Friend WithEvents lstB As System.Windows.Forms.ListBox
    Friend WithEvents lstH As System.Windows.Forms.ListBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton

#Region "Declaraciones"
    ''' <summary>
    ''' This field has no initializer, so it is Nothing until something assigns it, unlike the
    ''' calculator and storage objects below, which exist as soon as the form is built.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected calGen As New calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected almacenBK As New clsBKalmacen
    ''' <summary>
    ''' The field is typed as the IBKPEN interface with clsBKPEN as the instance, so code that
    ''' reaches the model through iModel depends only on the interface.
    ''' </summary>
    Protected iModel As IBKPEN = New clsBKPEN

    ''' <summary>
    ''' The table starts with no columns or rows.
    ''' </summary>
    Private dtModels As New DataTable
    ''' <summary>
    ''' modProyecto and modLineas are both built from the same superFrm.disco value. Field
    ''' initializers run before the constructor body, so both exist before InitializeComponent is
    ''' called.
    ''' </summary>
    Protected modProyecto As New clsProyecto(belvovia.controles.superFrm.disco)
    Protected modLineas As New clsLineas(belvovia.controles.superFrm.disco)
    ''' <summary>
    ''' This stays empty unless the form is created through the constructor that takes a model name.
    ''' </summary>
    Private miModelo As String = ""
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    ''' <summary>
    ''' The zero defaults match the optional parameter defaults of the second constructor, so
    ''' leaving out an argument gives the same state as using the other constructors.
    ''' </summary>
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0
    ''' <summary>
    ''' datosIni and llamado are assigned only by the second constructor and stay Nothing otherwise.
    ''' </summary>
    Private datosIni As DataRow
    Private llamado As Windows.Forms.Form
    ''' <summary>
    ''' Controls are referred to here by name as plain strings, so renaming a control does not
    ''' update this list.
    ''' </summary>
    Private kOrdenTabControles() As String = {"txtVzu", "txtVs", "txtApt", "txtLwa"}
    ''' <summary>
    ''' The resource base name is the application's My namespace with every "My" removed, followed
    ''' by "resCompuerta". For example, "App.My" becomes "App." and then "App.resCompuerta".
    ''' Resources are looked up in the same assembly.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") + "resCompuerta", My.Application.GetType.Assembly)

    ''' <summary>
    ''' These are filter keys held as plain strings, in a fixed order.
    ''' </summary>
    Private misFiltros() As String = {"MODELO", "B", "H", "L"}
    ''' <summary>
    ''' The ult fields have no initializers. The strings start as Nothing and the numbers as 0.
    ''' </summary>
    Private ultModelo As String
    Private ultCodigo As String
    Private ultASG As String
    Private ultLargo As Integer
    Private ultVZU As Integer
    Private ultAPT As Integer
    Private ultVS As Double
    Private ultLWA As Integer
    ''' <summary>
    ''' The limit arrays are Nothing until assigned, so indexing them before that throws.
    ''' </summary>
    Private ultVZUlim() As Integer
    Private ultAPTlim() As Integer
    Private ultVSlim() As Double
    Private ultLWAlim() As Integer


    ''' <summary>
    ''' A new code starts empty and its flag starts False.
    ''' </summary>
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
#End Region

#Region "New"
    ''' <summary>
    ''' Only the model name is kept. Project data, datosIni and the calling form keep their
    ''' defaults.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        miModelo = modelo
    End Sub
    ''' <summary>
    ''' Every optional argument defaults to 0 or an empty string, matching the field defaults.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Windows.Forms.Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.datosIni = datosIni
        llamado = formu
        ' These parameters share their names with the fields. Without Me, each assignment would
        ' write to the parameter and leave the field unchanged.
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub

    ''' <summary>
    ''' The parameterless constructor leaves every field at its declared default.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when no designer component was created. It is disposed only on
        ' an explicit Dispose call, where disposing is True, and not when the finalizer runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, whatever the value of disposing, so frmBaseA can
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
