' Declares the field and constructor side of a form derived from frmBaseA, which gathers labels,
' selection grid, combo boxes and list boxes with a calculator object, data helpers and cached
' values. All three constructors end in the parameterless one, which builds the controls, and the
' others then store their arguments. Field initializers run there too, so the project and line
' helpers are built before any argument is stored.
Imports belvovia.datos.Aplicacion.Funciones
Imports belvovia.datos.Aplicacion.Menus
Imports belvovia.datos.Aplicacion.Textos
Imports belvovia.datos.Conversion
Imports Microsoft.Reporting.WinForms
Imports belvovia.datos
Imports belvovia.controles
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBKAEN
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents dgSeleccion As controles.miDGW
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents btnASG As System.Windows.Forms.CheckBox
    Friend WithEvents cmbModelo As controles.FlatComboBox
    Friend WithEvents pnLWAab As System.Windows.Forms.Panel
    Friend WithEvents lblCaudal As System.Windows.Forms.Label
    Friend WithEvents cmbB As controles.FlatComboBox
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents cmbH As controles.FlatComboBox
    Friend WithEvents lstB As System.Windows.Forms.ListBox
    Friend WithEvents lstH As System.Windows.Forms.ListBox
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents cmbL As controles.FlatComboBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    Protected calGen As New catalogo.calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected almacenBK As New clsBKalmacen
    ''' <summary>
    ''' Typed as the IBKAEN interface while holding a new clsBKAEN, so code using this field reaches
    ''' only the interface members.
    ''' </summary>
    Protected iModel As BELVOVIA.Calculators.SoldeVo.Compuertas.IBKAEN = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBKAEN
    Private dtModels As New DataTable


    ''' <summary>
    ''' Built during field initialization, so superFrm.disco must already be usable whenever this
    ''' form is constructed.
    ''' </summary>
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    ''' <summary>
    ''' These defaults match the optional parameter defaults of the DataRow constructor, so omitted
    ''' arguments leave them unchanged.
    ''' </summary>
    Private miModelo As String = ""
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
    ''' Four control names kept as strings, in the listed order.
    ''' </summary>
    Private kOrdenTabControles As String() = New String() {"txtVzu", "txtVs", "txtApt", "txtLwa"}

    ''' <summary>
    ''' Base name is the application namespace with every "My" removed, plus "resCompuerta". If that
    ''' namespace is "App.My", Replace gives "App." and the name becomes "App.resCompuerta".
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") + "resCompuerta", My.Application.GetType().Assembly)

    ''' <summary>
    ''' The same four names, in the same order, as the cmbModelo, cmbB, cmbH and cmbL combos.
    ''' </summary>
    Private misFiltros As String() = New String() {"MODELO", "B", "H", "L"}

    ''' <summary>
    ''' Chaining to New() first builds the controls and runs field initializers, and only then
    ''' records the model.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Parameters share the field names, so the Me. prefix is required. Without it each line would
    ''' assign a parameter to itself and leave the field at its default.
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

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Most recent values; the four arrays stay Nothing until assigned.
    ''' </summary>
    Private ultModelo As String
    Private ultCodigo As String
    Private ultASG As String
    Private ultLargo As Integer
    Private ultVZU As Integer
    Private ultAPT As Integer
    Private ultVS As Double
    Private ultLWA As Integer
    Private ultVZUlim() As Integer
    Private ultAPTlim() As Integer
    Private ultVSlim() As Double
    Private ultLWAlim() As Integer

    Private miNwCode As String = ""
    Private _nwCode As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose, and the base class is still
        ' called either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
