' Declares the contracts for the regulator selection components, one interface per product family,
' plus two dimension lookup helpers. The selectors share one shape. Inputs such as Idioma, Modelo,
' Motor and the measures are pushed in through write-only properties. Status counters and a typed
' result list are read back. Their methods pair a DataTable-returning getModelos and the
' parameterless Iniciame and llenaModelos with helpers that reduce a DataRow to a String, and a
' VZU lookup that returns an Integer array. Several contracts also expose a concrete motor
' catalogue through MotoresNew and add overloads that work on typed result objects.
Imports BELVOVIA.Calculators.Extensions.Extensions
Imports ZenvaLio.Reguladores.Motores
Imports ZenvaLio.Reguladores.Motores.DTOs

Namespace Reguladores
''' <summary>
''' Rangos aire:
'''     HE: 100-1000
'''     VOLUMEN:   1000-7000
'''     MEDIO:    7000-20000
'''     PG:     -200-400
''' </summary>
Public Interface IMBM

#Region "Propiedades"
    ''' <summary>
    ''' Idioma, like every other input in IMBM, is write-only, so callers cannot read back through
    ''' this interface the value they set.
    ''' </summary>
    WriteOnly Property Idioma As String

    ''' <summary>
    ''' Mensaje, Contador and Total are the only readable status values IMBM exposes besides the
    ''' GetMBM result list.
    ''' </summary>
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
#End Region

#Region "Inputs"

#Region "Modelos"

    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property DS As String
    WriteOnly Property ZSQ As String
    WriteOnly Property Aire As String

#End Region

#Region "Medidas"
    ''' <summary>
    ''' IMBM takes only diameter measures, as two separate integers; it has no base or height
    ''' inputs, unlike IVMP and IVAQS.
    ''' </summary>
    WriteOnly Property DiametroX As Integer
    WriteOnly Property Diametro As Integer
#End Region

#Region "Regulación (Compuerta, Material y Conexion)"

    WriteOnly Property VZU As Integer

#End Region

#End Region

#Region "Salidas"

    ''' <summary>
    ''' Despite sitting under Salidas, VK, limitesVk, AP and both Lwa values are write-only; GetMBM
    ''' is the only output that can be read.
    ''' </summary>
    WriteOnly Property VK As Double
    WriteOnly Property limitesVk As Integer()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double
    ReadOnly Property GetMBM As List(Of objMBM)

#End Region

#Region "Metodos"
    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    ''' <summary>
    ''' Keyed by model and an integer diameter D; when cD is omitted, an empty string is passed.
    ''' </summary>
    Function sacaVZUsR(modelo As String, D As Integer, Optional cD As String = "") As Integer()
    ''' <summary>
    ''' creaCodigo and sacaTexto each reduce a single DataRow to a String; IMBM offers no overload
    ''' for a typed result object.
    ''' </summary>
    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String
#End Region
End Interface

''' <summary>
''' dameBases takes a height and dameAlturas a base, each with a compara string. Both return an
''' untyped ArrayList, so callers must cast every element they read.
''' </summary>
Public Interface IVAQSdim
    Inherits Idim
    Function dameBases(altura As Integer, compara As String) As ArrayList
    Function dameAlturas(base As Integer, compara As String) As ArrayList
End Interface

''' <summary>
''' Unlike IVAQSdim, these lookups take no comparison string and do not inherit Idim; all three
''' return untyped ArrayLists.
''' </summary>
Public Interface IVMPdim
    ''' <summary>
    ''' Sacamos todas las alturas disponbles para una base y un caudal determinados
    ''' </summary>
    Function dameAlturas(base As Integer) As ArrayList

    ''' <summary>
    ''' Sacamos todas las bases disponbles para una alturas y un caudal determinados
    ''' </summary>
    Function dameBases(altura As Integer) As ArrayList

    ''' <summary>
    ''' Sacamos todos los diametros disponbles para la serie S cuadrado-lineal para un caudal determinado
    ''' </summary>
    Function dameDiametros() As ArrayList

End Interface

''' <summary>
''' IVAS combines write-only air inputs (Altitud, Traum, Tew, Tsw, Vw) with read-write limit arrays,
''' so callers can inspect and replace the allowed ranges but not the values they set.
''' </summary>
Public Interface IVAS
#Region "Propiedades"
    ''' <summary>
    ''' VwLim is a method despite its place in the properties region; it maps a model, a bateria
    ''' string and an integer NW to an Integer array.
    ''' </summary>
    Function VwLim(modelo As String, bateria As String, NW As Integer) As Integer()

    WriteOnly Property Idioma As String

    WriteOnly Property Altitud As Integer

    WriteOnly Property Traum As Double
    WriteOnly Property Tew As Double
    WriteOnly Property Tsw As Double
    WriteOnly Property Vw As Integer

    ''' <summary>
    ''' AltitudLim and the four interval arrays below are read-write Double arrays, unlike the
    ''' write-only air inputs above.
    ''' </summary>
    Property AltitudLim As Double()


    'Propiedades de los intervalos
    Property AtwLim As Double()
    Property TswLim As Double()
    Property TewLim As Double()
    Property TraumLim As Double()

    ReadOnly Property Mensaje As String

    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
#End Region

#Region "Inputs"

#Region "Modelos"
    WriteOnly Property Modelo As String
    WriteOnly Property Aire As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property FDS As String
    WriteOnly Property Bateria As String
    WriteOnly Property Material As String
    WriteOnly Property Junta As String
#End Region

#Region "Regulación"
    WriteOnly Property Modo As String

    WriteOnly Property Ejecucion As String
    WriteOnly Property Compuerta As String
    WriteOnly Property Union As String

#End Region
#End Region

#Region "Salidas"
    WriteOnly Property NWX As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    WriteOnly Property limitesVS As Integer()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double
    ''' <summary>
    ''' GetVAS is the only readable member of the Salidas region; NWX through LwaST can be set but
    ''' not read through IVAS.
    ''' </summary>
    ReadOnly Property GetVAS As List(Of objVAS)

#End Region
    ''' <summary>
    ''' MotoresNew returns the concrete MotoresVAS class rather than one of the motor interfaces, so
    ''' consumers of IVAS depend on that class directly.
    ''' </summary>
    ReadOnly Property MotoresNew As MotoresVAS

#Region "Metodos"
    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    Sub regulacion(l As DataRow)
    ''' <summary>
    ''' Unlike the diameter-keyed lookups in IMBM and IVMP, SacaVzuVAS takes a VsMin to VsMax range
    ''' and an integer D, with cD optional. It takes no model argument.
    ''' </summary>
    Function SacaVzuVAS(VsMin As Double, VsMax As Double, D As Integer, Optional cD As String = "") As Integer()

    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String

    ''' <summary>
    ''' ObjectToRow works in the opposite direction to the DataRow helpers: it takes a typed objVAS
    ''' and yields a DataRow.
    ''' </summary>
    Function ObjectToRow(o As objVAS) As DataRow

#End Region
End Interface

''' <summary>
''' IVARS exposes the concrete MotoresVARS catalogue. Besides the usual counters, it adds a
''' read-only PresionMinima flag.
''' </summary>
Public Interface IVARS
    ReadOnly Property MotoresNew As MotoresVARS

#Region "Propiedades"
    WriteOnly Property Idioma As String
    ReadOnly Property PresionMinima As Boolean

    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
#End Region

#Region "Inputs"

#Region "Modelos"
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Material As String
    WriteOnly Property Modo As String
    WriteOnly Property Conexion As String
    WriteOnly Property DS As String
    WriteOnly Property Compuerta As String
#End Region
#End Region

#Region "Salidas"
    WriteOnly Property NWX As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    WriteOnly Property limitesVS As Integer()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double
    ''' <summary>
    ''' GetVARS and RegulaOut are readable; every other member in this region is write-only.
    ''' </summary>
    ReadOnly Property GetVARS As List(Of objVARS)
    ReadOnly Property RegulaOut As Boolean

#End Region

#Region "Metodos"
    Sub Iniciame()
    Sub llenaModelos()
    Sub regulacion(l As DataRow)
    ''' <summary>
    ''' Unlike SacaVzuVAS, SacaVzuVARS also takes the model string as its first argument, ahead of
    ''' the VsMin to VsMax range and diameter.
    ''' </summary>
    Function SacaVzuVARS(Modelo As String, VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer()

    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String
    Function ObjectToRow(o As objVARS) As DataRow
#End Region
    Function getModelos() As DataTable
End Interface

''' <summary>
''' IPIANO has no motor catalogue, air inputs or limit arrays. Its VZU lookup, sacaVZUsR, is keyed
''' by model and diameter, as in IMBM.
''' </summary>
Public Interface IPIANO
#Region "Propiedades"
    WriteOnly Property Idioma As String

    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
#End Region

#Region "Inputs"

#Region "Modelos"
    WriteOnly Property Modelo As String
    WriteOnly Property Aire As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property FDS As String

#End Region
#End Region

#Region "Salidas"
    WriteOnly Property NWX As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    WriteOnly Property limitesVS As Integer()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double
    ReadOnly Property GetPIANO As List(Of objPIANO)

#End Region

#Region "Metodos"
    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    Function sacaVZUsR(modelo As String, D As Integer, Optional cD As String = "") As Integer()
    ''' <summary>
    ''' tpRel maps an integer Vzu and Qnenn to an Integer; IPIANOnew declares the same signature.
    ''' </summary>
    Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer
    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String
#End Region
End Interface

''' <summary>
''' Rangos aire:
''' Altitud = 0 a 2000m
''' Tew = -20 a 50ºC
''' Tsw = -22 a 60ºC
''' DeltT = 10 a 28ºC
''' </summary>
Public Interface IPIANOnew

#Region "Propiedades"
    WriteOnly Property Idioma As String
    ''' <summary>
    ''' Modelos gives typed ModelosPIANODTO records alongside the DataTable that getModelos returns.
    ''' </summary>
    ReadOnly Property Modelos As List(Of ModelosPIANODTO)
    ReadOnly Property MotoresNew As MotoresPIANO
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property PresionMinima As Boolean
#End Region

#Region "Inputs"

#Region "Modelos"
    ''' <summary>
    ''' Modelo and Ejecucion are the only read-write inputs in IPIANOnew; every other input here and
    ''' in the Aire region can only be set.
    ''' </summary>
    Property Modelo As String
    Property Ejecucion As String
    WriteOnly Property Aire As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property FDS As String
    WriteOnly Property Bateria As String
    WriteOnly Property Material As String
    WriteOnly Property Modo As String
    WriteOnly Property Compuerta As String

#End Region

#Region "Aire"
    WriteOnly Property Altitud As Integer

    WriteOnly Property Traum As Double
    WriteOnly Property Tew As Double
    WriteOnly Property Tsw As Double
    WriteOnly Property Vw As Integer
#End Region

#End Region

#Region "Rangos aire"
    Function VwLim(modelo As String, bateria As String, NW As Integer) As Integer()
    Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer

    Property AltitudLim As Double()
    'Propiedades de los intervalos
    Property AtwLim As Double()
    Property TswLim As Double()
    Property TewLim As Double()
    Property TraumLim As Double()
#End Region

#Region "Salidas"
    WriteOnly Property NWX As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    ''' <summary>
    ''' limitesVS is a Double array here and in IVLV, while IVAS, IVARS, IPIANO, IVPEX and IVAQS
    ''' declare it as an Integer array.
    ''' </summary>
    WriteOnly Property limitesVS As Double()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double
    ReadOnly Property GetPIANOnew As List(Of objPIANOnew)

#End Region

#Region "Metodos"
    Sub Iniciame()
    Sub llenaModelos()
    ''' <summary>
    ''' regulacion, creaCodigo and sacaTexto each come in two overloads, one taking a DataRow and
    ''' one a typed objPIANOnew.
    ''' </summary>
    Sub regulacion(l As DataRow)
    Sub regulacion(l As objPIANOnew)
    Function creaCodigo(l As DataRow) As String
    Function creaCodigo(l As objPIANOnew) As String
    Function getModelos() As DataTable
    Function sacaTexto(l As DataRow) As String
    Function sacaTexto(l As objPIANOnew) As String
    ''' <summary>
    ''' Like SacaVzuVAS, this lookup takes no model argument: only a VsMin to VsMax range, an
    ''' integer d and an optional cd.
    ''' </summary>
    Function SacaVzuPIANOnew(VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer()

#End Region
End Interface

''' <summary>
''' IVLV follows the IVARS pattern, with a Conexion input, a PresionMinima flag and a model-keyed
''' SacaVzuVLV. MotoresNew is declared after the outputs and returns the concrete MotoresVLV.
''' </summary>
Public Interface IVLV

#Region "Propiedades"
    WriteOnly Property Idioma As String

    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property PresionMinima As Boolean
#End Region

#Region "Inputs"

#Region "Modelos"
    WriteOnly Property Modelo As String
    WriteOnly Property Aire As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Material As String
    WriteOnly Property Conexion As String
    WriteOnly Property Modo As String

#End Region

#End Region

#Region "Salidas"
    WriteOnly Property NWX As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    WriteOnly Property limitesVS As Double()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double
    ReadOnly Property GetVLV As List(Of objVLV)

#End Region
    ReadOnly Property MotoresNew As MotoresVLV

#Region "Metodos"
    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    Sub regulacion(l As DataRow)
    Function SacaVzuVLV(Modelo As String, VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer()
    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String
    Function ObjectToRow(o As objVLV) As DataRow

#End Region
End Interface

''' <summary>
''' IVMP is the only selector that takes both base-and-height and diameter measures, each with an X
''' variant, and it has a VZU lookup for each shape.
''' </summary>
Public Interface IVMP
#Region "Propiedades"
    WriteOnly Property Idioma As String

    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
#End Region

#Region "Inputs"

#Region "Modelos"
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property Material As String
    WriteOnly Property Conexion As String
    WriteOnly Property DS As String
    WriteOnly Property ZSQ As String

#End Region

#Region "Medidas"
    WriteOnly Property BaseX As Integer
    WriteOnly Property AlturaX As Integer
    WriteOnly Property DiametroX As Integer
    WriteOnly Property Base As Integer
    WriteOnly Property Altura As Integer
    WriteOnly Property Diametro As Integer
#End Region

#Region "Regulación (Compuerta, Material y Conexion)"

    WriteOnly Property VZU As Integer

#End Region

#End Region

#Region "Salidas"
    WriteOnly Property VK As Double
    WriteOnly Property limitesVk As Integer()

    ''' <summary>
    ''' AP, LwaAB and LwaST are Integer here, whereas every other selector in this file declares
    ''' them as Double.
    ''' </summary>
    WriteOnly Property AP As Integer
    WriteOnly Property LwaAB As Integer

    WriteOnly Property LwaST As Integer

    ReadOnly Property GetVmpro As List(Of objVMP)
    ReadOnly Property PresionMinima As Boolean

#End Region

#Region "Metodos"
    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    Function sacaVZUsR(modelo As String, D As Integer, Optional cD As String = "") As Integer()
    ''' <summary>
    ''' sacaVZUs takes base B and height H with optional cB and cH strings, while sacaVZUsR takes a
    ''' single diameter D with an optional cD.
    ''' </summary>
    Function sacaVZUs(modelo As String, B As Integer, H As Integer, Optional cB As String = "", Optional cH As String = "") As Integer()

    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String
#End Region
End Interface

''' <summary>
''' IVPEX has Compuerta, Conexion and Modo inputs and a model-keyed SacaVzuVPEX, but no material,
''' air or measure inputs.
''' </summary>
Public Interface IVPEX

#Region "Propiedades"
    WriteOnly Property Idioma As String

    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property PresionMinima As Boolean
#End Region

#Region "Inputs"

#Region "Modelos"
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property Compuerta As String
    WriteOnly Property Conexion As String
    WriteOnly Property Modo As String
    WriteOnly Property MotorTexto As String

#End Region

#End Region

#Region "Salidas"
    WriteOnly Property NWX As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    WriteOnly Property limitesVS As Integer()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double
    ReadOnly Property GetVPEX As List(Of objVPEX)

#End Region

#Region "Metodos"
    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    Function SacaVzuVPEX(Modelo As String, VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer()
    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String

#End Region
End Interface

Public Interface IVAQS
#Region "Propiedades"
    ''' <summary>
    ''' These four are the readable status values; Idioma sits outside the region but is still
    ''' write-only.
    ''' </summary>
    ReadOnly Property PresionMinima As Boolean
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
#End Region

    WriteOnly Property Idioma As String

#Region "Inputs"

#Region "Modelos"
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Ejecucion As String
    WriteOnly Property Material As String
    WriteOnly Property Modo As String
    WriteOnly Property DS As String
    WriteOnly Property Compuerta As String
    WriteOnly Property ZSQ As String

#End Region

#Region "Medidas"
    WriteOnly Property BaseX As Integer
    WriteOnly Property AlturaX As Integer

    WriteOnly Property Base As Integer
    WriteOnly Property Altura As Integer

#End Region

#Region "Regulación (Compuerta)"

    WriteOnly Property VZU As Integer

#End Region

#End Region

#Region "Salidas"

    WriteOnly Property VZUbis As Integer

    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double

    WriteOnly Property limitesVS As Integer()


    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double

    ReadOnly Property GetVAQS As List(Of objVAQS)
    ReadOnly Property RegulaOut As Boolean
    ''' <summary>
    ''' IVAQS exposes two motor views: Motores as a List(Of Motor), and MotoresNew as a concrete
    ''' MotoresVAQS instance.
    ''' </summary>
    ReadOnly Property Motores As List(Of Motor)
#End Region
    ReadOnly Property MotoresNew As MotoresVAQS
    ReadOnly Property Modelos As List(Of ModelosVAQSDTO)
#Region "Metodos"
    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()

    ''' <summary>
    ''' Keyed by Motor rather than model, with base b and height h; bx and hx default to empty
    ''' strings when omitted.
    ''' </summary>
    Function SacaVzuVAQS(Motor As String, VsMin As Double, VsMax As Double, b As Integer, h As Integer, Optional bx As String = "", Optional hx As String = "") As Integer()

    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String


    Function creaCodigo(l As objVAQS) As String
    Function sacaTexto(l As objVAQS) As String

    ''' <summary>
    ''' When Vs is omitted, 12 is passed along with the codigo.
    ''' </summary>
    Function VzuMax(codigo As String, Optional Vs As Double = 12) As Integer

    ''' <summary>
    ''' Regulacion is overloaded for a DataRow and a typed objVAQS, matching the paired creaCodigo
    ''' and sacaTexto overloads above.
    ''' </summary>
    Sub Regulacion(l As DataRow)
    Sub Regulacion(l As objVAQS)

#End Region
End Interface
End Namespace
