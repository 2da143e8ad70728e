' Declares the designer half of a form built on frmBaseA: its labels, combo boxes, grid, panels
' and tool strip button, plus helper objects and state kept for the form's life. Each overloaded
' constructor first calls the parameterless one, which runs the field initializers and then
' InitializeComponent. So every control and helper exists before an overload stores its arguments.
' Dispose releases the components container and then passes to the base form.
Imports belvovia.controles
Imports belvovia.datos
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports BELVOVIA.Calculators.ZenvaLio.Compuertas

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBSKRPR
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Container for designer components; it can stay Nothing, which is why Dispose tests it before
    ''' use.
    ''' </summary>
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
    Friend WithEvents dgSeleccion As belvovia.controles.miDGW
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents btnASG As System.Windows.Forms.CheckBox
    Friend WithEvents cmbModelo As belvovia.controles.FlatComboBox
    Friend WithEvents pnLWAab As System.Windows.Forms.Panel
    Friend WithEvents lblCaudal As Label
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents cmbEjecuta As belvovia.controles.FlatComboBox
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents lblActuador As Label
    Friend WithEvents cmbActua As belvovia.controles.FlatComboBox
    Friend WithEvents cmbNW As belvovia.controles.FlatComboBox
    Friend WithEvents lstNW As ListBox
    Friend WithEvents lblNW As Label
    Friend WithEvents cmbL As belvovia.controles.FlatComboBox
    Friend WithEvents lblL As Label

    Protected idiomaForm As Aplicacion.Grupos.clsIdiomas

    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    Protected almacenBK As New clsBKalmacen

    ''' <summary>
    ''' Held through the IBSKRPR interface, so the form depends only on that contract while
    ''' clsBSKRPR supplies it.
    ''' </summary>
    Protected iModel As IBSKRPR = New clsBSKRPR()
    Dim dtModels As New DataTable
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Dim miModelo As String = ""
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    ''' <summary>
    ''' datosIni and llamado stay Nothing unless the DataRow constructor is used.
    ''' </summary>
    Dim datosIni As DataRow
    Dim llamado As Form

    ''' <summary>
    ''' Me.New runs the field initializers first, so assigning miModelo afterwards replaces its
    ''' empty default instead of being overwritten by it.
    ''' </summary>
    Public Sub New(modelo As String)
        Me.New()
        miModelo = modelo
    End Sub
    ''' <summary>
    ''' Omitted optionals fall back to 0 or empty strings, the same as the field defaults. Me. is
    ''' required because the parameters share the fields' names.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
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
    Dim kOrdenTabControles() As String = {"txtVzu", "txtVs", "txtApt", "txtLwa"}
    ''' <summary>
    ''' The resource base name removes every "My" from the application's namespace and appends
    ''' resCompuerta; a namespace of App.My gives App.resCompuerta.
    ''' </summary>
    Protected rm As New System.Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") + "resCompuerta", My.Application.GetType.Assembly)
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose; during finalization, managed
        ' objects may already have been collected.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Dim misFiltros() As String = {"MODELO", "NW"}

    ''' <summary>
    ''' ultVZU, ultAPT and ultLWA are Integer and ultVS is Double, each with a matching lim array of
    ''' the same element type; the arrays are Nothing until assigned.
    ''' </summary>
    Dim ultModelo As String
    Dim ultCodigo As String
    Dim ultASG As String
    Dim ultLargo As Integer
    Dim ultVZU As Integer
    Dim ultAPT As Integer
    Dim ultVS As Double
    Dim ultLWA As Integer
    Dim ultVZUlim() As Integer
    Dim ultAPTlim() As Integer
    Dim ultVSlim() As Double
    Dim ultLWAlim() As Integer
    ''' <summary>
    ''' Both start unset, as an empty code and a False flag.
    ''' </summary>
    Dim miNwCode As String = ""
    Dim _nwCode As Boolean = False
End Class
