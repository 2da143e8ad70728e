' Holds the fields and constructors of a designer-generated partial form built on a shared base
' form: result labels, a noise grid, striped panels and a combo box, plus the data the calculation
' needs. The field initializers and InitializeComponent run in the parameterless constructor, and
' the other two constructors chain to it before storing their own values, so the controls always
' exist before those values are set. The model service and the table it returns are loaded at
' construction. The project-line values come from a calling form, and Dispose releases the
' designer container before the base form.
Imports System.Reflection
Imports Microsoft.Reporting.WinForms
Imports BELVOVIA.Calculators.Audix.Entities
Imports BELVOVIA.Calculators.ImgLuft.Entities
Imports BELVOVIA.Calculators.BraleTec.ClimaDux
Imports BELVOVIA.Calculators.BraleTec.Models
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.SLDTO.Audix
Imports BELVOVIA.Calculators.SLDTO.Documentation
Imports BELVOVIA.Luft.Documentation.API.Client
Imports BELVOVIA.Reports.Catalogo.DTO.Audix
Imports SelteTra.Items

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAUDIX
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbAire As belvovia.controles.FlatComboBox
    Friend WithEvents spnResultado As System.Windows.Forms.Panel
    Friend WithEvents rLwaab As System.Windows.Forms.Label
    Friend WithEvents lblrLwaab As System.Windows.Forms.Label
    Friend WithEvents lblrLwaab_u As System.Windows.Forms.Label
    Friend WithEvents rLwazu As System.Windows.Forms.Label
    Friend WithEvents lblrLwazu As System.Windows.Forms.Label
    Friend WithEvents lblrLwazu_u As System.Windows.Forms.Label
    Friend WithEvents rVab As System.Windows.Forms.Label
    Friend WithEvents rAptab As System.Windows.Forms.Label
    Friend WithEvents rAptzu As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents lblrVab As System.Windows.Forms.Label
    Friend WithEvents lblrVab_u As System.Windows.Forms.Label
    Friend WithEvents lblrAptab As System.Windows.Forms.Label
    Friend WithEvents lblrAptab_u As System.Windows.Forms.Label
    Friend WithEvents lblrAptzu As System.Windows.Forms.Label
    Friend WithEvents lblrAptzu_u As System.Windows.Forms.Label
    Friend WithEvents lblrVzu As System.Windows.Forms.Label
    Friend WithEvents lblrVzu_u As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents pnRuidos As System.Windows.Forms.Panel
    Friend WithEvents dgRuidosAudix As belvovia.controles.miDGW
    Friend WithEvents pnZU As belvovia.controles.miPanelRayas
    Friend WithEvents pnAB As belvovia.controles.miPanelRayas
    Friend WithEvents lblrRw As System.Windows.Forms.Label
    Friend WithEvents rRw As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

    'objetos del formulario
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Protected cosas As New belvovia.catalogo.cosas.clsCosas

    ''' <summary>
    ''' A BindingList raises list-change events, so any control bound to it updates when entries are
    ''' added or removed.
    ''' </summary>
    Protected Almacen As New System.ComponentModel.BindingList(Of ListadoAudixDTO)     ' en esta lista se van a añadir, tipo y modelo de aire

    Protected iModel As TorraTec.Audix.Services.iAudix = New TorraTec.Audix.Services.Audix
    ''' <summary>
    ''' Field initializers run in declaration order, so iModel must stay above this line. The
    ''' cuadroFN call runs once for each new instance of the form.
    ''' </summary>
    Protected cuadros As List(Of TorraTec.CuadroFN.DTOs.ObjCuadroFn) = iModel.cuadroFN("AUDIX")
    Protected allTxt As New List(Of belvovia.controles.mCaja)
    Protected _Audix As List(Of TorraTec.Audix.DTOs.AudixDTO)
    Protected _AudixFilter As TorraTec.Audix.DTOs.AudixDTO

    Private miModelo As String = ""
    Private miB As Integer = 0
    Private miH As Integer = 0
    Private miNwCode As String = ""
    Private _nwCode As Boolean = False

    Private _SK As String = ""
    Private _SKTexto As String = ""


    ''' <summary>
    ''' Both models receive the same shared disco value, read once when the form is created.
    ''' </summary>
    Protected modProyecto As New clsProyecto(belvovia.controles.superFrm.disco)
    Protected modLineas As New clsLineas(belvovia.controles.superFrm.disco)
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    ''' <summary>
    ''' Me.New() must come first so that the controls are created before the model string is kept.
    ''' </summary>
    Public Sub New(modelo As String)
        Me.New()
        miModelo = modelo
    End Sub
    Private datosIni As DataRow
    Private llamado As Windows.Forms.Form

    ''' <summary>
    ''' The parameter names match the fields, so Me. is required here; without it, Proyecto =
    ''' Proyecto would assign the parameter to itself and leave the field at 0. Omitted optional
    ''' values stay 0 or an empty string.
    ''' </summary>
    Public Sub New(datosIni As System.Data.DataRow, formu As Windows.Forms.Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0, Optional Unidades As Integer = 0, Optional Precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "", Optional Observa As String = "")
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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container can be Nothing when the designer added no components, and this check
        ' prevents a null reference. MyBase.Dispose still runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "control de elementos"
    ''' <summary>
    ''' Twelve control names in a fixed order. Two of them, txLwazu and txLwaab, use a tx prefix
    ''' unlike the other text boxes, so any lookup by name must use them exactly as spelled.
    ''' </summary>
    Private kTabControles() As String = New String() {"cmbTipo", "cmbDifusor", "cmbAire", "txtH", "txtL", "cmbCompuerta", _
                                                             "txtVzu", "txtAptzu", "txLwazu", "txtVab", "txtAptab", "txLwaab"}

#End Region

    ''' <summary>
    ''' Looks up the given base name in the running application's assembly. GetString returns
    ''' Nothing for keys it cannot find.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager("belvovia.catalogo.resAUDIX", My.Application.GetType().Assembly)

    ''' <summary>
    ''' These column names define which fields are used for filtering, so renaming a column breaks
    ''' the match.
    ''' </summary>
    Private misFiltros() As String = New String() {"CODIGO_GRID", "H", "L"}
    ''' <summary>
    ''' Copied once at construction, so a later change to superFrm.idioma does not reach a form that
    ''' is already open.
    ''' </summary>
    Private _idioma As String = belvovia.controles.superFrm.idioma

End Class
