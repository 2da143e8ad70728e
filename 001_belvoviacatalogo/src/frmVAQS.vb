' Holds the designer-side declarations of a form built on frmBaseA, and the references its logic
' works with. The labels prefixed "r" form two matching sets, suffixed Ab and St, each with one
' label per number from 63 to 8000 in doubling steps, an LWA label and an LP label. Further
' controls are an execution combo box, an info button and a striped panel. The form also keeps a
' language group, a model and a measurements object typed by interfaces, a data row and another
' form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmVAQS
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

#Region "Declaraciones"

    ''' <summary>
    ''' WithEvents lets event handlers attach through Handles clauses, and assigning a new control
    ''' to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Paired with rVS below. The bis suffix marks a second display of the same quantity, and
    ''' rVZUbis pairs with rVZU in the same way.
    ''' </summary>
    Friend WithEvents rVSbis As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents rVZUbis As System.Windows.Forms.Label
    ''' <summary>
    ''' Uses the library's own striped panel type rather than a standard Panel, so its drawing comes
    ''' from belvovia.controles.
    ''' </summary>
    Friend WithEvents pnMaximo As belvovia.controles.miPanelRayas
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblAtenuacion As System.Windows.Forms.Label
    Friend WithEvents Lpa As System.Windows.Forms.Label
    Friend WithEvents rLWAAb As System.Windows.Forms.Label
    Friend WithEvents rLWASt As System.Windows.Forms.Label
    ''' <summary>
    ''' Ab row labels, ordered by the number in their names. They mirror the St labels that follow,
    ''' one for one.
    ''' </summary>
    Friend WithEvents r63Ab As System.Windows.Forms.Label
    Friend WithEvents r125Ab As System.Windows.Forms.Label
    Friend WithEvents r250Ab As System.Windows.Forms.Label
    Friend WithEvents r500Ab As System.Windows.Forms.Label
    Friend WithEvents r1000Ab As System.Windows.Forms.Label
    Friend WithEvents r2000Ab As System.Windows.Forms.Label
    Friend WithEvents r4000Ab As System.Windows.Forms.Label
    Friend WithEvents r8000Ab As System.Windows.Forms.Label
    Friend WithEvents rLPAb As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents r63St As System.Windows.Forms.Label
    Friend WithEvents r125St As System.Windows.Forms.Label
    Friend WithEvents r250St As System.Windows.Forms.Label
    Friend WithEvents r500St As System.Windows.Forms.Label
    Friend WithEvents r1000St As System.Windows.Forms.Label
    Friend WithEvents r2000St As System.Windows.Forms.Label
    Friend WithEvents r4000St As System.Windows.Forms.Label
    Friend WithEvents r8000St As System.Windows.Forms.Label
    Friend WithEvents rLPSt As System.Windows.Forms.Label
    Friend WithEvents rAPT As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents rVS As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents rVZU As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Uses the library's flat combo box in place of the standard ComboBox, and lblEjecucion
    ''' captions it.
    ''' </summary>
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents lblEjecucion As System.Windows.Forms.Label
    Friend WithEvents btnInfoRegler As System.Windows.Forms.Button
#End Region

#Region "Variables clases"


    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Typed by interfaces, so any implementing class can be assigned. Being Protected, forms
    ''' derived from this one can read or replace the model and its measurements.
    ''' </summary>
    Protected iModel As ZenvaLio.Reguladores.IVAQS
    Protected iMedidas As ZenvaLio.Reguladores.IVAQSdim
    ''' <summary>
    ''' Private, unlike the three Protected fields above, so derived forms cannot reach this row or
    ''' the form reference below.
    ''' </summary>
    Private datosIni As DataRow
    Private llamado As Form

#End Region

End Class
