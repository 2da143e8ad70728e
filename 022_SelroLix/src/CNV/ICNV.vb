' Declares the contract for a CNV service that works on DataRow records rather than DTOs.
' getModelos returns a DataTable, and creaCodigo, lineaValida, sacaTexto and revisaLG each take a
' single DataRow. Dimensions are set through write-only Base, Alto and Largo and their x variants,
' and bases, alturas and longitudes are exposed as string lists. Calculation values are write-only
' and sit beside read-only Lim arrays. Vw_cLim is the only limit declared as a function with
' arguments.
Imports System.Data

Namespace CNV
Public Interface ICNV
    ReadOnly Property bases As List(Of String)
    ReadOnly Property alturas As List(Of String)
    ReadOnly Property longitudes As List(Of String)

    'Crea un código a partir del DataRow que se le pase
    Function creaCodigo(ByVal l As DataRow) As String
    Function getModelos() As DataTable
    Function lineaValida(ByVal linACT As DataRow) As Boolean
    Function sacaTexto(ByVal l As DataRow) As String
    Function revisaLG(ByVal l As DataRow) As Integer
    Function creaMedidas(ByVal Boca As String, _
                         ByVal H As String, _
                         ByVal LG As String, _
                         ByVal B As String) As String
    Sub llenaModelos()
    Sub Iniciame()
    WriteOnly Property Altitud() As Integer
    ''' <summary>
    ''' AltitudLim is read-write here while Altitud is write-only, so callers can replace the limit
    ''' array but cannot read back the altitude they set.
    ''' </summary>
    Property AltitudLim() As Double()
    WriteOnly Property Alto() As Integer
    WriteOnly Property Altox() As Integer
    ReadOnly Property Atw_cLim() As Double()

    ReadOnly Property Contador() As Integer

    WriteOnly Property Basex() As Integer
    WriteOnly Property Base() As Integer
    WriteOnly Property Largo() As Integer
    WriteOnly Property Largox() As Integer
    ReadOnly Property Mensaje() As String
    WriteOnly Property Modelo() As String
    ReadOnly Property Tew_cLim() As Double()
    WriteOnly Property Tewc() As Double
    ReadOnly Property Total() As Integer
    ReadOnly Property Traum_cLim() As Double()
    WriteOnly Property Traumc() As Double
    ReadOnly Property Tsw_cLim() As Double()
    WriteOnly Property Tswc() As Double
    WriteOnly Property Vwc() As Integer
    WriteOnly Property Idioma() As String
    ReadOnly Property diferenciaATW() As Boolean
    ''' <summary>
    ''' cB, cH and cL default to Nothing, so a caller may pass only the three Integer dimensions B,
    ''' H and L.
    ''' </summary>
    Function Vw_cLim(ByVal B As Integer, ByVal H As Integer, ByVal L As Integer, Optional ByVal cB As String = Nothing, Optional ByVal cH As String = Nothing, Optional ByVal cL As String = Nothing) As Integer()

    Property LG() As Integer
    Property Patas() As String
    Property PosicionConexiones() As String
    Property Ejecucion() As String
    Property Rejilla() As String
    Property SoporteRejilla() As String
    Property Tapa() As String
    Property Aislamiento() As String
    Property Boca() As String
    Property BocaDiametro() As String
    Property Control() As String
    Property CnxHidraulica() As String
    Property PosicionCarcasa() As String
    Property RegHidraulica() As String
    ''' <summary>
    ''' This returns CnvDTO from SelroLix.DTOs, while creaCodigo, lineaValida, sacaTexto and
    ''' revisaLG take a DataRow.
    ''' </summary>
    ReadOnly Property getCNV() As List(Of SelroLix.DTOs.CnvDTO)
    'y el texto que corresponde a un código
    Function Descripcion(ByVal codigo As String) As String
End Interface
End Namespace
