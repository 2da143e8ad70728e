' Declares the controls and state fields of a Windows Forms window that derives from frmBaseA and
' is marked as designer-generated. Typed Label fields hold computed output, mCaja fields take
' numeric input with their own unit labels, and two check boxes plus a web browser complete the
' layout. Each control field is declared WithEvents, so Handles clauses attach to whatever
' instance the field holds, and assigning a new instance moves those handlers to it. The region at
' the end keeps the working state: the language-group object, the IDISA model, the last model
' used, a starting data row and the calling form.
Imports SelroLix
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDisa
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Designer container for the non-visual components that belong to the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Despite the txt prefix, these fields and the other txt…Label fields are read-only Labels, so
    ''' they can only show values; typed input comes only through the mCaja fields.
    ''' </summary>
    Friend WithEvents txtCAPmh As System.Windows.Forms.Label
    Friend WithEvents txtCAPls As System.Windows.Forms.Label
    Friend WithEvents txtPEP As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnRes2 As belvovia.controles.miPanelRayas
    Friend WithEvents lblAtenuacion As System.Windows.Forms.Label
    Friend WithEvents lblCalor02 As System.Windows.Forms.Label
    Friend WithEvents lblFrio02 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each _C label here has an _F twin further down for the same quantity (STA, PCA, PLAg, PLA,
    ''' PT), so a new quantity needs both labels and its lbl caption.
    ''' </summary>
    Friend WithEvents txtSTA_C As System.Windows.Forms.Label
    Friend WithEvents txtPCA_C As System.Windows.Forms.Label
    Friend WithEvents txtPLAg_C As System.Windows.Forms.Label
    Friend WithEvents txtPLA_C As System.Windows.Forms.Label
    Friend WithEvents txtPT_C As System.Windows.Forms.Label
    Friend WithEvents lblPSo As System.Windows.Forms.Label
    Friend WithEvents lblSTA As System.Windows.Forms.Label
    Friend WithEvents lblPLAg As System.Windows.Forms.Label
    Friend WithEvents lblPT As System.Windows.Forms.Label
    Friend WithEvents lblPCA As System.Windows.Forms.Label
    Friend WithEvents lblPLA As System.Windows.Forms.Label
    Friend WithEvents txtLWA As System.Windows.Forms.Label
    Friend WithEvents txtSTA_F As System.Windows.Forms.Label
    Friend WithEvents txtPCA_F As System.Windows.Forms.Label
    Friend WithEvents txtPLAg_F As System.Windows.Forms.Label
    Friend WithEvents txtPLA_F As System.Windows.Forms.Label
    Friend WithEvents txtPT_F As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents spnVel As System.Windows.Forms.Panel
    Friend WithEvents pnVmax As belvovia.controles.miPanelTitulo
    Friend WithEvents pnLpa As System.Windows.Forms.Panel
    ''' <summary>
    ''' Typed value shown beside txtLpa_U, its unit label.
    ''' </summary>
    Friend WithEvents txtLpa As belvovia.controles.mCaja
    Friend WithEvents txtLpa_U As System.Windows.Forms.Label
    Friend WithEvents lblLpa As System.Windows.Forms.Label
    Friend WithEvents lblL1 As System.Windows.Forms.Label
    Friend WithEvents picCuarto As System.Windows.Forms.PictureBox
    Friend WithEvents txtLsu As belvovia.controles.mCaja
    Friend WithEvents lblSu As System.Windows.Forms.Label
    Friend WithEvents txtL2_U As System.Windows.Forms.Label
    Friend WithEvents txtY As belvovia.controles.mCaja
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents txtY_U As System.Windows.Forms.Label
    Friend WithEvents txtX As belvovia.controles.mCaja
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents txtX_U As System.Windows.Forms.Label
    Friend WithEvents spnImg As System.Windows.Forms.Panel
    Friend WithEvents visorHtml As System.Windows.Forms.WebBrowser
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkValvulas As System.Windows.Forms.CheckBox
    Friend WithEvents pnLG As System.Windows.Forms.Panel
    Friend WithEvents lblLG As System.Windows.Forms.Label
    Friend WithEvents lblLG_u As System.Windows.Forms.Label
    Friend WithEvents txtLG As belvovia.controles.mCaja
    Friend WithEvents chkBandeja As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' DoWork runs off the UI thread, so work started here must not touch the controls above
    ''' directly; only the ProgressChanged and RunWorkerCompleted handlers may update them.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

#Region "Inicialización de variables"


    ''' <summary>
    ''' Protected, unlike the Dim fields below, so forms derived from this one can read the language
    ''' data.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    'Para cálculo nuevo
    Protected iModel As disa.IDISA
    ''' <summary>
    ''' A class-level Dim is Private, so these three fields are visible only inside this class and
    ''' not to derived forms.
    ''' </summary>
    Dim ultModelo As String                         'último DISA utilizado
    Dim datosIni As DataRow
    Dim llamado As Form                             'formulario principal

    ' Almacén
#End Region


End Class
