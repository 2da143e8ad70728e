' Declares frmDSCP's designer controls and the state its other partial files share: the language
' group, store and model objects, the CuadrosNew rules, the allTxt box list, the model table and
' code, and the project values passed in by a caller. Field initializers run inside the
' parameterless constructor, before InitializeComponent, so CuadrosNew and almacenDSCP take their
' values at construction. The long constructor chains to it, then stores the row, the calling form
' and the project values.
Imports belvovia.catalogo.cosas
Imports belvovia.controles
Imports belvovia.datos.BD
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Luft.Documentation.API.Models
Imports ZenlaTo
Imports ZenlaTo.DifusoresComun.CuadroFN.DTOs
Imports ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDSCP : Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents lblApt_u As System.Windows.Forms.Label
    Friend WithEvents lblLwa_u As System.Windows.Forms.Label
    Friend WithEvents lblVzu_u As System.Windows.Forms.Label
    Friend WithEvents lblTemperatura As System.Windows.Forms.Label
    Friend WithEvents cmbTemperatura As belvovia.controles.FlatComboBox
    Friend WithEvents cmbLamasPos As belvovia.controles.FlatComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblR As System.Windows.Forms.Label
    Friend WithEvents txtR As belvovia.controles.mCaja
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton


    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    Protected cosas As New belvovia.catalogo.cosas.clsCosas

    ''' <summary>
    ''' Built with idioma as it is when the form is constructed.
    ''' </summary>
    Protected almacenDSCP As clsDIFalmacen = New clsDIFalmacen(idioma)

    Protected iModel As ZenlaTo.Difusores.IDSCP = New ZenlaTo.Difusores.clsDSCP

    Protected IModelFN As CamposFuncion = New CamposFuncion
    ''' <summary>
    ''' Rules read for "DSC" with selector "*"; lockCajas walks them to decide which boxes to
    ''' disable.
    ''' </summary>
    Protected CuadrosNew As List(Of CuadroFnDto) = IModelFN.sacaCuadroFn("DSC", "*")
    ''' <summary>
    ''' Stays empty until chargeTxtList fills it.
    ''' </summary>
    Protected allTxt As New List(Of belvovia.controles.mCaja)
    ''' <summary>
    ''' Set by lanzame, either from a saved CODIGO or from codigoOn.
    ''' </summary>
    Dim miNwCode As String = "" 'ID MODEL
    Dim _nwCode As Boolean = False
    ''' <summary>
    ''' Table behind the DefaultView whose RowFilter FILTRO and FiltroSi change.
    ''' </summary>
    Dim dtModels As New DataTable
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)

    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""

    ''' <summary>
    ''' miAlmacen compares it with enumLlamaCalc.NoP to choose between an MDI window and a modal
    ''' one.
    ''' </summary>
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0

    Dim datosIni As DataRow
    ''' <summary>
    ''' lanzame loads a row only when this form's Name is "frmProyecto".
    ''' </summary>
    Private llamado As Form



    Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0,
                   Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "",
           Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Chaining to New() runs the field initializers and InitializeComponent before the
        ' arguments are stored.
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

    Private miRa As Integer = 0

    Private kTabControles As String() = {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}

    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resDSCCURV", My.Application.GetType().Assembly)
    ''' <summary>
    ''' FiltroSi filters only on these column names, matched without regard to case.
    ''' </summary>
    Private misFiltros As String() = {"TIPO", "RANURAS", "LAMAS"}


    Public Sub New()
        InitializeComponent()
    End Sub

    Private _idioma As String = idioma

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing unless the designer added components to it, so it is checked
        ' before disposal.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
