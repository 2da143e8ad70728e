' Holds the state and controls of a Windows Forms screen built on frmBase, with data helpers and
' tables kept as fields. Each public constructor chains to the parameterless one, which builds the
' controls. The model-name constructor and the row-based constructor then store their own
' arguments in the fields. Dispose releases the designer component container before handing off to
' the base form.
Imports System.ComponentModel
Imports belvovia.controles

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmZMD
    Inherits belvovia.controles.frmBase

#Region "Declaraciones"
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected miXml As New catalogo.calculo.clsXml
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' These initializers read superFrm.idioma and superFrm.disco while the instance is being
    ''' built, before InitializeComponent runs, so superFrm must already hold usable values at
    ''' construction time.
    ''' </summary>
    Protected almacenZMD As New clsDIFalmacen(superFrm.idioma)
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)

    Protected modelos As New ZenlaTo.Difusores.clsZMD

    ''' <summary>
    ''' The fields from here down are per-instance state filled by the constructors; any value a
    ''' constructor does not set keeps the default shown here.
    ''' </summary>
    Dim dtDifusores As New DataTable
    Dim xlimites As New DataTable
    Dim miModelo As String = ""
    Dim miNW As String = 0
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    ''' <summary>
    ''' Proyecto, linProyecto, Unidades and precio stay 0 when the caller omits the matching
    ''' optional argument, so 0 doubles as "not given".
    ''' </summary>
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0

    Protected misCuadros As New Hashtable
    Protected camfor As New DataTable
    Dim datosIni As DataRow
    Dim llamado As Form

    'Requerido por el Diseñador de Windows Forms
    Private components As IContainer

    Friend WithEvents txtI As System.Windows.Forms.TextBox
    Friend WithEvents txtVzu As System.Windows.Forms.TextBox
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents txtVmax As System.Windows.Forms.TextBox
    Friend WithEvents txtLwa As System.Windows.Forms.TextBox
    Friend WithEvents txtApt As System.Windows.Forms.TextBox
    Friend WithEvents txtXkr As System.Windows.Forms.TextBox
    Friend WithEvents txtTv As System.Windows.Forms.TextBox
    Friend WithEvents txtYh As System.Windows.Forms.TextBox
    Friend WithEvents pnGrid As System.Windows.Forms.Panel
    Friend WithEvents dgSeleccion As belvovia.controles.nuevoDG
    Friend WithEvents pnImagen As System.Windows.Forms.Panel
    Friend WithEvents picI As System.Windows.Forms.PictureBox
    Friend WithEvents picZMD As System.Windows.Forms.PictureBox
    Friend WithEvents picD As System.Windows.Forms.PictureBox
    Friend WithEvents lblFiltroText As System.Windows.Forms.Label
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents pnDir As System.Windows.Forms.Panel
    Friend WithEvents btnB As System.Windows.Forms.RadioButton
    Friend WithEvents btnW As System.Windows.Forms.RadioButton
    Friend WithEvents lblDir As System.Windows.Forms.Label
    Friend WithEvents btnZMD150 As System.Windows.Forms.RadioButton
    Friend WithEvents pnTecho As System.Windows.Forms.Panel
    Friend WithEvents btnTecho As System.Windows.Forms.RadioButton
    Friend WithEvents btnVena As System.Windows.Forms.RadioButton
    Friend WithEvents lblTecho As System.Windows.Forms.Label
    Friend WithEvents chkDOS As System.Windows.Forms.CheckBox
    Friend WithEvents pnSalida As System.Windows.Forms.Panel
    Friend WithEvents btnIsotermo As System.Windows.Forms.RadioButton
    Friend WithEvents btnFrio As System.Windows.Forms.RadioButton
    Friend WithEvents btnCalor As System.Windows.Forms.RadioButton
    Friend WithEvents picF As System.Windows.Forms.PictureBox

#End Region
#Region "Metodos"

    ''' <summary>
    ''' Chains to New() so the controls exist, then records only the model name; datosIni and
    ''' llamado stay Nothing on this path.
    ''' </summary>
    Public Sub New(modelo As String)
        Me.New()
        miModelo = modelo
    End Sub
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        Me.New()
        ' Me. is required because each parameter has the same name as its field; a bare datosIni =
        ' datosIni would assign the parameter to itself and leave the field Nothing.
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
    ''' Every other constructor routes through here, so InitializeComponent runs once per instance
    ''' whichever constructor is used.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True) and only
            ' when the designer created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region
End Class
