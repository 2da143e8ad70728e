Option Compare Text

Imports belvovia.controles

''' <summary>
''' The DSCXL form's designer container and its constructors: from the menu, and reopening a saved
''' project line. They give the fields of the other parts their starting values.
''' </summary>
Partial Public Class frmDSCXLS
    Inherits controles.frmBaseA

    Private components As System.ComponentModel.IContainer

    Friend WithEvents picVena As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Labels starting with r show results and the mCaja boxes take inputs; iniValues zeroes both,
    ''' and checkVar shows or hides them in groups listed by control name.
    ''' </summary>
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rApt As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents rXKR As System.Windows.Forms.Label
    Friend WithEvents rATK As System.Windows.Forms.Label
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents chkPlenum As System.Windows.Forms.CheckBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    ''' <summary>
    ''' IniCmbTipo fills this with the single item DSCXLS.
    ''' </summary>
    Friend WithEvents cmbTipo As belvovia.controles.FlatComboBox
    ''' <summary>
    ''' Filled according to cmbAire's value; its selection picks the "lama" image shown in picVena,
    ''' and position "0" clears it.
    ''' </summary>
    Friend WithEvents cmbLamasPos As belvovia.controles.FlatComboBox

    ''' <summary>
    ''' Chains to New() first, so every object it creates exists before these values are stored.
    ''' Omitted arguments leave zero or empty strings, matching New().
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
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
        MyBase.New()
        ' The language is read from superFrm here, and the load handler passes it on to iModel and
        ' clsIdiomas.
        _idioma = superFrm.idioma
        cosas = New catalogo.cosas.clsCosas
        almacenDSC = New clsDIFalmacen(_idioma)
        miNwCode = ""
        dtModels = New DataTable
        modProyecto = New clsProyecto(superFrm.disco)
        modLineas = New clsLineas(superFrm.disco)
        Pos1 = "" : Pos2 = "" : Observa = ""
        misFiltros = New String() {"TIPO", "RANURAS"}
        allTxt = New List(Of mCaja)
        ' Control names handed to Tabulame when the form loads.
        kTabControles = New String() {"cmbAire", "txtVZU", "txtLwa", "txtAPT"}
        ' Source of the airflow images looked up as "lama" plus the louvre position.
        rm = New Resources.ResourceManager("belvovia.catalogo.resDSCXLS", My.Application.GetType().Assembly)
        ' The load handler creates iModel again and sets its Idioma before rebuilding cuadros.
        iModel = New ZenlaTo.Difusores.clsDSCXLS
        cuadros = iModel.cuadroFn("DSCXL")
        InitializeComponent()
    End Sub
End Class
