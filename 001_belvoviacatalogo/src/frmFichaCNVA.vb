' Declares the designer half of a Windows Forms window that shows one CnvaDTO record with its code
' string, built on the shared frmBaseA base form and implementing IReportViewerReference. The
' constructor taking the record chains to the parameterless one, which runs InitializeComponent,
' and then stores the record and code in protected fields for the rest of the partial class.
' Display labels are WithEvents fields, so Handles clauses can attach to their events. Dispose
' releases the designer's component container before handing off to the base form.
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.General
Imports eCargaCalc
Imports SelroLix.CNVA
Imports SelroLix.CNVA.DTOs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFichaCNVA
    Inherits belvovia.controles.frmBaseA
    Implements IReportViewerReference

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is Nothing when the designer placed no components, and it is only released
        ' on an explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's cleanup runs whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' The _C and _F labels come in matched pairs for the same quantities (CW, TR, TEW, TSW, and
    ''' below QTP and QTT), each pair headed by the matching lbl label.
    ''' </summary>
    Friend WithEvents txtCW_C As System.Windows.Forms.Label
    Friend WithEvents txtTR_C As System.Windows.Forms.Label
    Friend WithEvents txtTEW_C As System.Windows.Forms.Label
    Friend WithEvents txtTSW_C As System.Windows.Forms.Label
    Friend WithEvents lblCW As System.Windows.Forms.Label
    Friend WithEvents lblTR As System.Windows.Forms.Label
    Friend WithEvents lblTEW As System.Windows.Forms.Label
    Friend WithEvents lblTSW As System.Windows.Forms.Label
    Friend WithEvents txtCW_F As System.Windows.Forms.Label
    Friend WithEvents txtTR_F As System.Windows.Forms.Label
    Friend WithEvents txtTEW_F As System.Windows.Forms.Label
    Friend WithEvents txtTSW_F As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblVR As System.Windows.Forms.Label
    Friend WithEvents txtVMH As System.Windows.Forms.Label
    Friend WithEvents txtVLS As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnPTP As System.Windows.Forms.Panel
    Friend WithEvents txtQTP_F As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtQTP_C As System.Windows.Forms.Label
    Friend WithEvents lblQTp As System.Windows.Forms.Label
    Friend WithEvents txtQTT_F As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtQTT_C As System.Windows.Forms.Label
    Friend WithEvents lblQTT As System.Windows.Forms.Label
    Friend WithEvents pnRuido As belvovia.controles.miPanelTitulo
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' Eight labels named after 63 through 8000, each step doubling the previous one.
    ''' </summary>
    Friend WithEvents txt8000st As System.Windows.Forms.Label
    Friend WithEvents txt4000st As System.Windows.Forms.Label
    Friend WithEvents txt2000st As System.Windows.Forms.Label
    Friend WithEvents txt1000st As System.Windows.Forms.Label
    Friend WithEvents txt500st As System.Windows.Forms.Label
    Friend WithEvents txt250st As System.Windows.Forms.Label
    Friend WithEvents txt125st As System.Windows.Forms.Label
    Friend WithEvents txt63st As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tsPIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSpfr As System.Windows.Forms.Label
    Friend WithEvents lblSPFr As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label

#Region "Variables y propiedades"
    ''' <summary>
    ''' Receives the record to display and its code.
    ''' </summary>
    Public Sub New(CNVA As CnvaDTO, codigo As String)
        ' Chaining here runs InitializeComponent first, so every control exists before the record
        ' is stored.
        Me.New()

        ' A missing record makes the form request its own closing.
        If CNVA Is Nothing Then
            Me.Close()
        End If
        miCNVA = CNVA
        miCodigo = codigo
    End Sub
    Protected iModel As SelroLix.CNVA.ICNVA
    Protected idiomaForm As clsIdiomas
    Protected miCNVA As CnvaDTO
    Protected TextoInicial As String
    Protected CallApi As Boolean = True
    Protected miCodigo As String
#End Region

#Region "Inicio etc..."

    Private _reportViewer As frmReportViewer
    ''' <summary>
    ''' Starts as an empty table rather than Nothing, so code that reads it before it is filled gets
    ''' no rows instead of a null reference.
    ''' </summary>
    Protected dtRuido As DataTable = New DataTable

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

#End Region
#Region "ControlImpresion"
    ''' <summary>
    ''' Field initializers run during construction, so this captures superFrm.idioma once, and later
    ''' changes to it are not seen by this form.
    ''' </summary>
    Private _idioma As String = superFrm.idioma

#End Region
End Class
