' Defines the designer half of a form that shows a CttDTO record and holds a reference to a report
' viewer. The form is built by InitializeComponent, and its fields store the record, a code and a
' language setting. Controls are declared as label and panel fields, including a panel with a
' separate label for each band. The constructor that takes the record chains to the parameterless
' one, so every control exists before the record and code are stored.
Imports belvovia.reports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFichaCTT
    Inherits controles.frmBaseA
    Implements IReportViewerReference

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, but the base Dispose always
        ' runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Labels ending in _C and _F come in pairs that share a prefix (CW, TR, TEW, TSW, and later
    ''' QTP and QTT), and most prefixes also have an lbl caption label.
    ''' </summary>
    Friend WithEvents txtCW_C As Label
    Friend WithEvents txtTR_C As Label
    Friend WithEvents txtTEW_C As Label
    Friend WithEvents txtTSW_C As Label
    Friend WithEvents lblCW As Label
    Friend WithEvents lblTR As Label
    Friend WithEvents lblTEW As Label
    Friend WithEvents lblTSW As Label
    Friend WithEvents txtCW_F As Label
    Friend WithEvents txtTR_F As Label
    Friend WithEvents txtTEW_F As Label
    Friend WithEvents txtTSW_F As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lblVR As Label
    Friend WithEvents txtVMH As Label
    Friend WithEvents txtVLS As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents pnPTP As Panel
    Friend WithEvents txtQTP_F As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents txtQTP_C As Label
    Friend WithEvents lblQTP As Label
    Friend WithEvents pnRuido As controles.miPanelTitulo
    Friend WithEvents Label41 As Label
    ''' <summary>
    ''' There is one value label for each band, named from 63 up to 8000, and they are declared next
    ''' to the pnRuido panel.
    ''' </summary>
    Friend WithEvents txt8000st As Label
    Friend WithEvents txt4000st As Label
    Friend WithEvents txt2000st As Label
    Friend WithEvents txt1000st As Label
    Friend WithEvents txt500st As Label
    Friend WithEvents txt250st As Label
    Friend WithEvents txt125st As Label
    Friend WithEvents txt63st As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtQTT_F As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtQTT_C As Label
    Friend WithEvents lblQTT As Label
    Friend WithEvents lblSFP As Label
    Friend WithEvents txtSFP As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents tsPIM As ToolStripButton

#Region "Declaración de variables"

    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected _CTT As SelroLix.CTT.DTOs.CttDTO
    Protected miCodigo As String
    Private _reportViewer As frmReportViewer
    ''' <summary>
    ''' The table is created empty at construction, so it is never Nothing.
    ''' </summary>
    Protected dtRuido As DataTable = New DataTable

    ''' <summary>
    ''' This copies the shared language value once, when the form is created, so later changes to it
    ''' are not picked up.
    ''' </summary>
    Private _idioma As String = controles.superFrm.idioma
    Protected CallApi As Boolean = True
    Protected TextoInicial As String
	Protected TextoInicialSK As String = String.Empty
    ''' <summary>
    ''' The resource base name is the application namespace with its "My" text removed and "resCTT"
    ''' appended, and it is looked up in the application's own assembly.
    ''' </summary>
    Protected rm As Resources.ResourceManager = New Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resCTT", My.Application.GetType().Assembly)
#End Region





#Region "Funciones compartidas"


	Public Sub New(CTT As SelroLix.CTT.DTOs.CttDTO, codigo As String)
		' Me.New() runs InitializeComponent first, so all WithEvents controls exist before the
		' record and code are stored.
		Me.New()
		If CTT Is Nothing Then Me.Close()
		_CTT = CTT
		miCodigo = codigo
	End Sub

    ''' <summary>
    ''' The parameterless constructor only builds the controls and is the target of the chained call
    ''' above.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

End Class
