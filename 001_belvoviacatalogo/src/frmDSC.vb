' Declares the DSC form's state and builds it. Field initializers create the store, the model and
' the CuadrosNew box rules in declaration order. The parameterless constructor lays out the
' controls. The longer constructor then records the project context and the calling form.
Imports Jet.OleDb
Imports ZenlaTo

Imports belvovia.calculators.core.enums
Imports belvovia.controles
Imports belvovia.datos

Imports ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services
Imports ZenlaTo.DifusoresComun.CuadroFN.DTOs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDSC
    Inherits frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
    Friend WithEvents picVena As System.Windows.Forms.PictureBox
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rY As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents rXKR As System.Windows.Forms.Label
    Friend WithEvents rATK As System.Windows.Forms.Label
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents lblTemperatura As System.Windows.Forms.Label
    Friend WithEvents cmbTemperatura As belvovia.controles.FlatComboBox
    Friend WithEvents cmbLamasPos As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton


    Protected idiomaForm As Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    Protected almacenDSC As New clsDIFalmacen(idioma)
    Protected iModel As Difusores.IDSC = New Difusores.clsDSC
    Protected IModelFN As ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services.CamposFuncion = New ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services.CamposFuncion
    ''' <summary>
    ''' Initializers run in declaration order, so IModelFN must be declared above this line. The DSC
    ''' rules are loaded once per form instance.
    ''' </summary>
    Protected CuadrosNew As List(Of CuadroFnDto) = IModelFN.sacaCuadroFn("DSC", "*")
    ''' <summary>
    ''' Empty until chargeTxtList fills it; unlockAll and isLockAny only see boxes added there.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)
    ''' <summary>
    ''' Set by lanzame, either copied from the row or built by codigoOn.
    ''' </summary>
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False
    ''' <summary>
    ''' Its DefaultView carries the RowFilter that FILTRO and FiltroSi accumulate.
    ''' </summary>
    Private dtModels As New DataTable
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)

    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    ''' <summary>
    ''' miAlmacen compares this with enumLlamaCalc.NoP to choose between the shared stock window and
    ''' a modal one.
    ''' </summary>
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0

    Private precio As Integer = 0
    Private datosIni As DataRow
    ''' <summary>
    ''' lanzame loads a row only when this form's Name is frmProyecto. After the parameterless
    ''' constructor it stays Nothing, and lanzame reports an error instead.
    ''' </summary>
    Private llamado As Form
    Private miRa As Integer = 0
    Private kTabControles As String() = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resDSCCURV", My.Application.GetType().Assembly)


    ''' <summary>
    ''' Only these grid columns can become a filter clause in FiltroSi.
    ''' </summary>
    Private misFiltros As String() = {"TIPO", "RANURAS", "LAMAS"}
    ''' <summary>
    ''' Takes the language value at construction; later changes to idioma are not seen here.
    ''' </summary>
    Private _idioma As String = idioma

    ''' <summary>
    ''' Runs the parameterless constructor first, so the controls exist before the context is
    ''' stored. Every value but the row and the caller defaults to 0 or empty.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
        Me.New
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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is released only on an explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
