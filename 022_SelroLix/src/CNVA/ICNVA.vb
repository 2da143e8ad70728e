' Declares three contracts for the CNVA family. ICNVA is the selection contract. It takes DataRow
' records, returns a DataTable of models, and holds calculation values in _C and _F pairs, most
' with a read-write Lim array beside them. ICNVA also has indexed properties that give a value or
' limit for a given Modelo string, bateria and nl. ICNVATextoService and ICNVAXTextoService share
' one shape: a code string, a result DTO and Idioma, plus methods that go from DTO to code and
' from DTO or code to text. They differ only in the DTO type they use.
Imports SelroLix.CNVA.DTOs

Namespace CNVA
Public Interface ICNVA
#Region "Métodos"
    'Métodos Públicos
    'Crea un código a partir del DataRow que se le pase
    Function creaCodigo(ByVal l As DataRow) As String
    'y el texto que corresponde a un código
    Function sacaTexto(ByVal l As DataRow) As String
    Function revisaLG(ByVal l As DataRow) As Integer
    Sub llenaModelos()
    Sub Iniciame()
#End Region

    WriteOnly Property Idioma() As String
        Property CW_C() As Double
        Property CW_F() As Double
        ReadOnly Property getModelos() As DataTable
        ReadOnly Property getCNVA() As List(Of CnvaDTO)
        Property Grupo() As String
        Property HR_C() As Double
        Property HR_CLim() As Double()
        Property HR_F() As Double
    Property HR_FLim() As Double()
    Property HRP_C() As Double
    Property HRP_CLim() As Double()
    Property HRP_F() As Double
    Property HRP_FLim() As Double()
    Property TEW_C() As Double
    Property TEW_CLim() As Double()
    Property TEW_F() As Double
    Property TEW_FLim() As Double()
        Property Total() As Integer
        Property TPR_C() As Double
    Property TPR_CLim() As Double()
    Property TPR_F() As Double
    Property TPR_FLim() As Double()
    Property TR_C() As Double
    Property TR_CLim() As Double()
    Property TR_F() As Double
    Property TR_FLim() As Double()
    Property TSW_C() As Double
    Property TSW_CLim() As Double()
    Property TSW_F() As Double
    Property TSW_FLim() As Double()
        Property Uso() As String
    Property Vpr() As Integer
    Property Vprls() As Double
    Property Vr() As Integer
    Property Vrls() As Double
    ''' <summary>
    ''' Vuso is the only list-valued input in ICNVA and holds Integers, while the other calculation
    ''' values are scalar Doubles or Integers.
    ''' </summary>
    Property Vuso() As List(Of Integer)
    Property Contador() As Integer
    ''' <summary>
    ''' These indexed properties take the model as a String, whereas the Modelo property is an
    ''' Integer. nl defaults to the string "0" when omitted.
    ''' </summary>
    ReadOnly Property VRLim(ByVal Modelo As String, Optional ByVal nl As String = "0") As Double()
    ReadOnly Property VRVal(ByVal Modelo As String, Optional ByVal nl As String = "0") As Double
    ''' <summary>
    ''' The CW_ value and limit properties also require bateria before the optional nl, which keeps
    ''' its "0" default.
    ''' </summary>
    ReadOnly Property CW_FVal(ByVal Modelo As String, ByVal bateria As String, Optional ByVal nl As String = "0") As Double
    ReadOnly Property CW_CVal(ByVal Modelo As String, ByVal bateria As String, Optional ByVal nl As String = "0") As Double
    ReadOnly Property CW_CLim(ByVal Modelo As String, ByVal bateria As String, Optional ByVal nl As String = "0") As Double()
    ReadOnly Property CW_FLim(ByVal Modelo As String, ByVal bateria As String, Optional ByVal nl As String = "0") As Double()
    Property Modelo() As Integer
    Property LG() As Integer
    Property NL() As String
    Property Patas() As String
    Property PosicionConexiones() As String
    Property Ejecucion() As String
    Property Rejilla() As String
    Property SoporteRejilla() As String
    Property Tapa() As String
    Property Aislamiento() As String

    Property Altitud() As Integer
    Property AltitudLim() As Double()
    Property Bateria() As String
    Property Boca() As String
    Property BocaDiametro() As String
    Property Bomba() As String
    ''' <summary>
    ''' calculoPor is an Integer here, whereas the AQS and CTT services declare CalculoPor as a
    ''' String.
    ''' </summary>
    Property calculoPor() As Integer
    Property Control() As String
    Property CnxHidraulica() As String
    Property PosicionCarcasa() As String
    Property RegHidraulica() As String

    Function Descripcion(ByVal codigo As String) As String
    ''' <summary>
    ''' ICNV.creaMedidas takes Boca, H, LG and B. This one takes boca, Modelo, l and lg, all as
    ''' strings, so the two cannot be called interchangeably.
    ''' </summary>
    Function creaMedidas(ByVal boca As String, ByVal Modelo As String, ByVal l As String, ByVal lg As String) As String

End Interface
''' <summary>
''' This is the text-conversion contract for CNVACodigoDTO. sacaTexto is overloaded so text can come
''' from either a DTO or a raw code string.
''' </summary>
Public Interface ICNVATextoService
    'el código
    Property CNVAcode() As String
        'el resultado
        Property CNVAobject() As CNVACodigoDTO
        'el idioma
        Property Idioma() As String

        'Métodos Públicos
        'Crea un código a partir del CNVACodigoDTO que se le pase
        Function creaCodigo(ByVal l As CNVACodigoDTO) As String
    'y el texto que corresponde a un código
    Function sacaTexto(ByVal l As CNVACodigoDTO) As String
        ''' <summary>
        ''' This overload takes the code as a String instead of a CNVACodigoDTO. The compiler picks
        ''' the overload from the static type of the argument.
        ''' </summary>
        Function sacaTexto(ByVal code As String) As String
End Interface
'Esta interface es para el textx
Public Interface ICNVAXTextoService
    'el código
    Property CNVAcode() As String
        'el resultado
        Property CNVAobject() As CNVAXCodigoDTO
        'el idioma
        Property Idioma() As String

        'Métodos Públicos
        'Crea un código a partir del CNVAXCodigoDTO que se le pase
        Function creaCodigo(ByVal l As CNVAXCodigoDTO) As String
    'y el texto que corresponde a un código
    Function sacaTexto(ByVal l As CNVAXCodigoDTO) As String
        ''' <summary>
        ''' This is the same overload pair as in ICNVATextoService, here with CNVAXCodigoDTO in
        ''' place of CNVACodigoDTO.
        ''' </summary>
        Function sacaTexto(ByVal code As String) As String
End Interface
End Namespace
