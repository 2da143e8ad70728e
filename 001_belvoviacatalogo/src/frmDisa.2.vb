Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas
Imports belvovia.controles
Imports belvovia.datos

''' <summary>
''' Pantalla donde se introducen todos los datos de la unidad
''' </summary>
Partial Public Class frmDisa
    Inherits belvovia.controles.frmBaseA

    'Requerido por el Diseñador de Windows Forms

#Region "Variables"
    ''' <summary>
    ''' Orden TAB de los elementos
    ''' </summary>
    Private kOrdenTabControles() As String = {"cmbModelo", "btnR1", "btnR", "cmbNozz", "txtL", "txtConn", "txtD", "txtPs", "txtV", "txtT1_F", "txtT2_F", "txtTR_F", "txtTW_F", "txtVW_F", "txtT1_C", "txtT2_C", "txtTR_C", "txtTW_C", "txtVW_C"}

    'constantes de los elementos del combo
    Private kCmbToberas As String = "* A B C D"
    Private kCmbToberas601360B As String = "* B C D E"
    Private kCmbToberasH As String = "* D E F"
    Private kCmbConexiones As String = "1 2"
    Private kCmbLongitud As String = "0 900 1200 1500 1800 2100 2400 2700 3000"
    Private kCmbLongitudH As String = "0 900 1200 1500"
    ''' <summary>
    ''' Entries here are sizes written as width x length, not single lengths like in the other
    ''' length lists.
    ''' </summary>
    Private kCmbLongitud360 As String = "0 592x592 592x1192 597x597 597x1197 617x617 617x1242 622x622 622x1247"
    Private kCmbLongitudB As String = "0 1000 1150 1300 1450 1600 1750"
    Private kCmbDiametro As String = "0 98 123 148"
    Private kCmbDiametro360B As String = "0 98 123"
    Private kcmbConAireC1H As String = "AS1 AS4"
    ''' <summary>
    ''' Paired connections are joined with "/" so that each pair stays a single entry.
    ''' </summary>
    Private kcmbConAireC2H As String = "AS2/AS3 AS5/AS6"
    Private kcmbConAireC1V As String = "AS7"
    Private kcmbConAireC2V As String = "AS8/AS9"
    Private kcmbConAireC1Hwh As String = "AS1"
    Private kcmbConAireC2Hwh As String = "AS2/AS3"
    Private kcmbConAireC1H360 As String = "AS1"
    Private kcmbConAireC2H360 As String = "AS2/AS3"
    Private kcmbConAireC1V360 As String = "AS4"
    Private kcmbConAireC2V360 As String = "AS5/AS6"
    Private kCmbAgua As String = "WS1 WS2"
    Private kCmbLama As String = "LE LB OL"
    Private kCmbDifusor As String = "SR SQ RE OB PA"
    Private kCmbDifusorB As String = "PA-3 PA-R"
    Private kCmbRemate As String = "2E EL ER OE"
    Private kCmbPosCarcasa As String = "L M R"

    'array con los controles que necesita cada opción
    Private miDifusor() As String = {"lblDifusor", "cmbDifusor"}
    ''' <summary>
    ''' Uses the same cmbDifusor as miDifusor. Only the label differs between the two lists.
    ''' </summary>
    Private miDifusorB() As String = {"lblDifusorB", "cmbDifusor"}
    Private miLamas() As String = {"lblLama", "cmbLama"}
    Private miRemate() As String = {"lblRemate", "cmbRemate"}
    Private miRanuras() As String = {"lblRanuras", "pnRanuras"}
    Private miLG() As String = {"lblLG", "txtLG", "lblLG_u"}
    Private miCarcasa() As String = {"lblPosCarcasa", "cmbPosCarcasa"}
#End Region

    Protected calGen As New clsGeneral
    Protected cosas As New clsCosas
    ''' <summary>
    ''' These initializers run as soon as the form is constructed, before any constructor body, so
    ''' superFrm.disco must already be set when the form is created.
    ''' </summary>
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)

    ''' <summary>
    ''' Almacena los datos para el contenedor y para el resto del programa
    ''' </summary>
    ''' <example>dtDISA.Rows(0).Item(0) contiene el código
    ''' dtDISA.Rows(0).Item(1) contiene la variable en línea
    ''' dtDISA.Rows(0).Item(2) contiene resumido la información de los campos</example>
    Private dtDISA As New DataTable
    ''' <summary>
    ''' Almacena los datos que se mostrarán representados
    ''' </summary>
    Public Llenar As New clsLista
    ''' <summary>
    ''' Only the constructor that takes a modelo sets this. The other constructors leave it "".
    ''' </summary>
    Private miModelo As String = ""
    Private Vu As Integer = 0
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private precio As Integer = 0

    ''' <summary>
    ''' The resource name is the application namespace with "My" removed, plus "forDisa". For
    ''' example, "Raiz.My" becomes "Raiz." and then "Raiz.forDisa". Replace removes every "My" in
    ''' the name, not only the last part.
    ''' </summary>
    Protected rm As New Resources.ResourceManager(My.Application.GetType.Namespace.Replace("My", "") + "forDisa", My.Application.GetType.Assembly)

    Protected almacenDISA As New clsDISAalmacen

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal modelo As String)
        Me.New()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Optional values default to 0 or "". Precio is an Integer, so a price can only hold whole
    ''' units.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        ' Calling Me.New() first runs InitializeComponent, so the controls exist before the
        ' project data is stored.
        Me.New()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no components, so it is checked before
        ' disposing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
