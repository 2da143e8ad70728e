' Declares one part of a Windows Forms class built on frmBaseA that also implements
' IReportViewerReference, with its designer-declared labels, panels and picture box. The
' two-argument constructor chains to the parameterless one, which calls InitializeComponent, and
' then stores the supplied DataRow and family string in protected fields for other members of the
' class or derived forms to read. Dispose releases the designer component container before handing
' off to the base form.
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFichaREGvra
    Inherits belvovia.controles.frmBaseA
    Implements IReportViewerReference

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The nine labels ending in "ab" run through the suffixes 63, 125, 250, 500, 1000, 2000, 4000,
    ''' 8000 and LWA. WithEvents allows handlers elsewhere in the partial class to attach with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents txt63ab As System.Windows.Forms.Label
    Friend WithEvents txt125ab As System.Windows.Forms.Label
    Friend WithEvents txt250ab As System.Windows.Forms.Label
    Friend WithEvents txt500ab As System.Windows.Forms.Label
    Friend WithEvents txt1000ab As System.Windows.Forms.Label
    Friend WithEvents txt2000ab As System.Windows.Forms.Label
    Friend WithEvents txt4000ab As System.Windows.Forms.Label
    Friend WithEvents txt8000ab As System.Windows.Forms.Label
    Friend WithEvents txtLWAab As System.Windows.Forms.Label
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
    ''' <summary>
    ''' These labels repeat the same nine suffixes as the "ab" group, ending in "st" instead, so
    ''' each suffix has one label in each group.
    ''' </summary>
    Friend WithEvents txt63st As System.Windows.Forms.Label
    Friend WithEvents txt125st As System.Windows.Forms.Label
    Friend WithEvents txt250st As System.Windows.Forms.Label
    Friend WithEvents txt500st As System.Windows.Forms.Label
    Friend WithEvents txt1000st As System.Windows.Forms.Label
    Friend WithEvents txt2000st As System.Windows.Forms.Label
    Friend WithEvents txt4000st As System.Windows.Forms.Label
    Friend WithEvents txt8000st As System.Windows.Forms.Label
    Friend WithEvents txtLWAst As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVS As System.Windows.Forms.Label
    Friend WithEvents txtVZU As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVZUmin As System.Windows.Forms.Label
    Friend WithEvents lblVZUmax As System.Windows.Forms.Label
    Friend WithEvents lblIntervalo As System.Windows.Forms.Label
    Friend WithEvents txtVZUmin As System.Windows.Forms.Label
    Friend WithEvents txtVZUMax As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblMax As System.Windows.Forms.Label
    ''' <summary>
    ''' pnMax and pnMIn use the library's miPanelTitulo type, while pnEIK is a plain WinForms Panel.
    ''' </summary>
    Friend WithEvents pnMax As belvovia.controles.miPanelTitulo
    Friend WithEvents pnMIn As belvovia.controles.miPanelTitulo
    Friend WithEvents pnEIK As System.Windows.Forms.Panel
    Friend WithEvents lblEK As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTPmax As System.Windows.Forms.Label
    Friend WithEvents lblTPmin_r As System.Windows.Forms.Label
    Friend WithEvents txtTPmin As System.Windows.Forms.Label
    Friend WithEvents txtCNmin As System.Windows.Forms.Label
    Friend WithEvents lblCNom As System.Windows.Forms.Label
    Friend WithEvents txtCNmax As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCN12 As System.Windows.Forms.Label
    Friend WithEvents txtEK As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblTPmin_rr As System.Windows.Forms.Label
    Friend WithEvents lblTPmax As System.Windows.Forms.Label
    Friend WithEvents lblTPmin As System.Windows.Forms.Label
    Friend WithEvents picBelvovia As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' These fields are Protected rather than Private, so forms that inherit from this one can read
    ''' the row and strings directly.
    ''' </summary>
    Protected idiomaForm As clsIdiomas
    Protected miReg As DataRow
    Protected miFam As String
    Protected miCod As String

    ''' <summary>
    ''' Only this class can reach the viewer directly, because the field is private.
    ''' </summary>
    Private _reportViewer As frmReportViewer

    ''' <summary>
    ''' Chaining to New() first means every control already exists before the fields are assigned.
    ''' </summary>
    Public Sub New(ByVal regulador As DataRow, ByVal familia As String)

        Me.New()
        ' Close does not end the constructor, so execution continues and miReg and miFam are still
        ' assigned, with miReg left as Nothing in this case.
        If regulador Is Nothing Then
            Me.Close()
        End If
        miReg = regulador
        miFam = familia

    End Sub

    ''' <summary>
    ''' The designer needs this parameterless constructor, and the two-argument overload also runs
    ''' it for setup.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing until the designer adds a non-visual component, so the check
        ' prevents a null call. Managed disposal happens only when disposing is True, which
        ' excludes the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
