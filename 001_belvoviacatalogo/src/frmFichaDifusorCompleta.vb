' Partial Windows Forms class for a diffuser's full data sheet, holding the controls the designer
' declares and the state the rest of the form uses. The parameterized constructor first runs the
' designer constructor so that every control exists. It then stores the diffuser's data row, that
' row's TIPO code and the family name. Through IReportViewerReference, outside code can attach a
' report viewer form to this form.
Imports BELVOVIA.Calculators.Enums
Imports System.Collections.Generic
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Reports.Products.ReportModels
Imports BELVOVIA.Reports.Products
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators.SLImgLW

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmFichaDifusorCompleta
    Inherits belvovia.controles.frmBaseA
    Implements IReportViewerReference

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txt125st As System.Windows.Forms.Label
    Friend WithEvents txt63st As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtSK As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcionSK As belvovia.controles.BelvoviaTextBox
    Friend WithEvents txtVmaxSM As System.Windows.Forms.Label
    Friend WithEvents tsImprimirPIM As ToolStripButton
    Friend WithEvents tsPIM As ToolStripButton
    Friend WithEvents legATK As Label
    Friend WithEvents picVena As PictureBox
    Friend WithEvents legVmit As Label
    Friend WithEvents lblVmit As Label
    Friend WithEvents lblVmitU As Label
    Friend WithEvents txtVmit As Label

    ''' <summary>
    ''' miDif, miCod and miFam are set only by the constructor that takes a DataRow, so they stay
    ''' Nothing when the parameterless constructor is used alone.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Private miDic As catalogo.clases.clsDicio
    Protected miDif As DataRow
    Protected miCod As String
    Protected miFam As String
    Protected CallApi As Boolean = True
    Protected TextoInicial As String
    Protected TextoInicialSK As String = String.Empty
    Protected msgXKR As String
    Private _reportViewer As frmReportViewer

    ''' <summary>
    ''' Stores and returns _reportViewer unchanged, so whichever code implements the interface side
    ''' decides which viewer the form refers to.
    ''' </summary>
    Protected Friend Property ReportViewer As frmReportViewer Implements IReportViewerReference.ReportViewer
        Get
            Return _reportViewer
        End Get
        Set(value As frmReportViewer)
            _reportViewer = value
        End Set
    End Property
    ''' <summary>
    ''' Fixed sets of type codes, built once for each form instance; some codes, such as DSCL, DSXL
    ''' and LWD, are in both lists.
    ''' </summary>
    Protected Lineales As New List(Of String)(New String() {"DSC", "DSCP", "DSCPL", "DSCU", "DSCL", "DSCXL", "DSCXLS", "DSX", "DSXL", "DSXW", "LWD"})
    Protected listXY As New List(Of String)(New String() {"4DF", "4DF", "CDD", "DAV", "DHV", "DQF", "DQJSL", "DQJSLC", "DSCL", "DSCXL", "DSCXLS", "DSXL", "DSXW", "KWB", "SIA", "IDA", "IGA", "IKA", "PIL", "LWD", "SARQP"})

    ''' <summary>
    ''' Chaining to Me.New runs InitializeComponent before the fields are set, and miCod gets the
    ''' row's TIPO value converted implicitly to String.
    ''' </summary>
    Public Sub New(ByVal difusor As DataRow, ByVal familia As String)
        Me.New()
        If difusor Is Nothing Then Me.Close()
        miDif = difusor
        miCod = difusor("TIPO")
        miFam = familia


    End Sub

    ''' <summary>
    ''' InitializeComponent must run here before any control field is used, because it creates and
    ''' places the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()


    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose, and the base form is
        ' then always disposed as well.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
