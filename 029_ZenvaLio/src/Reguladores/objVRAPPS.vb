' Holds one record as a mutable property bag: a model and sizing block, then groups of Integer
' band and level values split into str and ab sets, each with a _bis twin, then pricing, text and
' motor fields, and finally an r-prefixed range block. Every public property is a plain Get/Set
' over its own private field, with no validation, defaulting or recalculation, so the object holds
' exactly what callers assign. Numeric fields start at zero and strings at Nothing. No member
' reads another, so properties may be set and read in any order.
Namespace Reguladores
''' <summary>
''' Trabaja con tablas según TJ4004 rev.02 SEP-2013
''' </summary>
Public Class objVRAPPS

    ''' <summary>
    ''' Until it is assigned, this stays Nothing rather than an empty string, and the same holds for
    ''' every String field below, so readers must test for Nothing before calling string members on
    ''' it.
    ''' </summary>
    Private _MODELO As String

    ''' <summary>
    ''' Numeric fields start at zero, so a value that was never set cannot be told apart from a real
    ''' zero without extra state kept by the caller.
    ''' </summary>
    Private _NW As Integer
    ''' <summary>
    ''' AREA and LONGITUD are Double, so fractional values are kept; ModeloPianoDTO.Area is also
    ''' Double and can be copied here without conversion.
    ''' </summary>
    Private _AREA As Double
    Private _LONGITUD As Double
    ''' <summary>
    ''' Each _bis field has the same type as its base field and forms a second, independent value
    ''' set; no code here copies one into the other or keeps them equal.
    ''' </summary>
    Private _VZU As Integer
    Private _VZU_bis As Integer
    Private _AP As Integer
    ''' <summary>
    ''' VK and VK_bis are Double while VZU and VZU_bis are Integer, so only the VK pair keeps
    ''' decimals.
    ''' </summary>
    Private _VK As Double
    Private _VK_bis As Double
    ''' <summary>
    ''' Nothing here orders VZUmin, VZU and VZUmax; a caller can store a minimum above the maximum
    ''' and the object accepts it unchanged.
    ''' </summary>
    Private _VZUmin As Integer
    Private _VZUmax As Integer


    ''' <summary>
    ''' The same accessor shape repeats for every property below: the getter returns the field and
    ''' the setter overwrites it, with no change event, so dependent values elsewhere do not update
    ''' on their own.
    ''' </summary>
    Public Property MODELO() As String
        Get
            Return _MODELO
        End Get
        Set(ByVal value As String)
            _MODELO = value
        End Set
    End Property

    Public Property NW() As Integer
        Get
            Return _NW
        End Get
        Set(ByVal value As Integer)
            _NW = value
        End Set
    End Property

    Public Property AREA() As Double
        Get
            Return _AREA
        End Get
        Set(ByVal value As Double)
            _AREA = value
        End Set
    End Property

    Public Property LONGITUD() As Double
        Get
            Return _LONGITUD
        End Get
        Set(ByVal value As Double)
            _LONGITUD = value
        End Set
    End Property

    ''' <summary>
    ''' The setter takes an Integer, so a Double assigned here must be converted. Under Option
    ''' Strict Off this happens implicitly, with banker's rounding: 2.5 stores 2 and 3.5 stores 4.
    ''' </summary>
    Public Property VZU() As Integer
        Get
            Return _VZU
        End Get
        Set(ByVal value As Integer)
            _VZU = value
        End Set
    End Property

    Public Property VZU_bis() As Integer
        Get
            Return _VZU_bis
        End Get
        Set(ByVal value As Integer)
            _VZU_bis = value
        End Set
    End Property

    Public Property AP() As Integer
        Get
            Return _AP
        End Get
        Set(ByVal value As Integer)
            _AP = value
        End Set
    End Property

    Public Property VK() As Double
        Get
            Return _VK
        End Get
        Set(ByVal value As Double)
            _VK = value
        End Set
    End Property

    Public Property VK_bis() As Double
        Get
            Return _VK_bis
        End Get
        Set(ByVal value As Double)
            _VK_bis = value
        End Set
    End Property

    ''' <summary>
    ''' The range bounds are Integer like VZU, so comparisons among the three stay in whole numbers.
    ''' </summary>
    Public Property VZUmin() As Integer
        Get
            Return _VZUmin
        End Get
        Set(ByVal value As Integer)
            _VZUmin = value
        End Set
    End Property

    Public Property VZUmax() As Integer
        Get
            Return _VZUmax
        End Get
        Set(ByVal value As Integer)
            _VZUmax = value
        End Set
    End Property

    ''' <summary>
    ''' Eight per-band Integer fields plus one LWA total make up the str set. The AtenuacionPianoDTO
    ''' band values are Double, so filling these from such a row drops the fraction by rounding to
    ''' nearest, ties to even: 41.5 stores 42 and 40.5 stores 40.
    ''' </summary>
    Private _F63str As Integer
    Private _F125str As Integer
    Private _F250str As Integer
    Private _F500str As Integer
    Private _F1000str As Integer

    Private _F2000str As Integer
    Private _F4000str As Integer
    Private _F8000str As Integer
    ''' <summary>
    ''' The total is a separate field; no member here derives it from the eight band fields, so it
    ''' holds only what is assigned.
    ''' </summary>
    Private _LWAst As Integer

    ''' <summary>
    ''' This mirrors the str set field for field and adds the _bis suffix; both sets can hold
    ''' different numbers at the same time.
    ''' </summary>
    Private _F63str_bis As Integer
    Private _F125str_bis As Integer
    Private _F250str_bis As Integer
    Private _F500str_bis As Integer
    Private _F1000str_bis As Integer

    Private _F2000str_bis As Integer
    Private _F4000str_bis As Integer
    Private _F8000str_bis As Integer
    Private _LWAst_bis As Integer

    ''' <summary>
    ''' The four LP fields cover each combination of str or ab with base or _bis, and each is set on
    ''' its own.
    ''' </summary>
    Private _LPst As Integer
    Private _LPst_bis As Integer
    Private _LPab As Integer
    Private _LPab_bis As Integer

    ''' <summary>
    ''' The ab set repeats the str layout: eight Integer bands and an LWA total, with its _bis twin
    ''' below.
    ''' </summary>
    Private _F63ab As Integer
    Private _F125ab As Integer
    Private _F250ab As Integer
    Private _F500ab As Integer
    Private _F1000ab As Integer

    Private _F2000ab As Integer
    Private _F4000ab As Integer
    Private _F8000ab As Integer
    Private _LWAab As Integer

    Private _F63ab_bis As Integer
    Private _F125ab_bis As Integer
    Private _F250ab_bis As Integer
    Private _F500ab_bis As Integer
    Private _F1000ab_bis As Integer

    Private _F2000ab_bis As Integer
    Private _F4000ab_bis As Integer
    Private _F8000ab_bis As Integer
    Private _LWAab_bis As Integer

    ''' <summary>
    ''' All band properties share the Integer type, so comparing or adding them stays exact, but any
    ''' decimals from a Double source are lost when assigned.
    ''' </summary>
    Public Property F63str() As Integer
        Get
            Return _F63str
        End Get
        Set(ByVal value As Integer)
            _F63str = value
        End Set
    End Property

    Public Property F125str() As Integer
        Get
            Return _F125str
        End Get
        Set(ByVal value As Integer)
            _F125str = value
        End Set
    End Property

    Public Property F250str() As Integer
        Get
            Return _F250str
        End Get
        Set(ByVal value As Integer)
            _F250str = value
        End Set
    End Property

    Public Property F500str() As Integer
        Get
            Return _F500str
        End Get
        Set(ByVal value As Integer)
            _F500str = value
        End Set
    End Property

    Public Property F1000str() As Integer
        Get
            Return _F1000str
        End Get
        Set(ByVal value As Integer)
            _F1000str = value
        End Set
    End Property

    Public Property F2000str() As Integer
        Get
            Return _F2000str
        End Get
        Set(ByVal value As Integer)
            _F2000str = value
        End Set
    End Property

    Public Property F4000str() As Integer
        Get
            Return _F4000str
        End Get
        Set(ByVal value As Integer)
            _F4000str = value
        End Set
    End Property

    Public Property F8000str() As Integer
        Get
            Return _F8000str
        End Get
        Set(ByVal value As Integer)
            _F8000str = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the band properties leaves this value as it is; callers must assign it themselves
    ''' after the bands change.
    ''' </summary>
    Public Property LWAst() As Integer
        Get
            Return _LWAst
        End Get
        Set(ByVal value As Integer)
            _LWAst = value
        End Set
    End Property

    ''' <summary>
    ''' The _bis band properties are independent of the base ones, so updating F63str leaves
    ''' F63str_bis unchanged.
    ''' </summary>
    Public Property F63str_bis() As Integer
        Get
            Return _F63str_bis
        End Get
        Set(ByVal value As Integer)
            _F63str_bis = value
        End Set
    End Property


    Public Property F125str_bis() As Integer
        Get
            Return _F125str_bis
        End Get
        Set(ByVal value As Integer)
            _F125str_bis = value
        End Set
    End Property

    Public Property F250str_bis() As Integer
        Get
            Return _F250str_bis
        End Get
        Set(ByVal value As Integer)
            _F250str_bis = value
        End Set
    End Property


    Public Property F500str_bis() As Integer
        Get
            Return _F500str_bis
        End Get
        Set(ByVal value As Integer)
            _F500str_bis = value
        End Set
    End Property

    Public Property F1000str_bis() As Integer
        Get
            Return _F1000str_bis
        End Get
        Set(ByVal value As Integer)
            _F1000str_bis = value
        End Set
    End Property


    Public Property F2000str_bis() As Integer
        Get
            Return _F2000str_bis
        End Get
        Set(ByVal value As Integer)
            _F2000str_bis = value
        End Set
    End Property

    Public Property F4000str_bis() As Integer
        Get
            Return _F4000str_bis
        End Get
        Set(ByVal value As Integer)
            _F4000str_bis = value
        End Set
    End Property

    Public Property F8000str_bis() As Integer
        Get
            Return _F8000str_bis
        End Get
        Set(ByVal value As Integer)
            _F8000str_bis = value
        End Set
    End Property

    Public Property LWAst_bis() As Integer
        Get
            Return _LWAst_bis
        End Get
        Set(ByVal value As Integer)
            _LWAst_bis = value
        End Set
    End Property

    ''' <summary>
    ''' Level values are Integer like the band values, so the same rounding on conversion from
    ''' Double applies: 55.5 stores 56.
    ''' </summary>
    Public Property LPst() As Integer
        Get
            Return _LPst
        End Get
        Set(ByVal value As Integer)
            _LPst = value
        End Set
    End Property

    Public Property LPst_bis() As Integer
        Get
            Return _LPst_bis
        End Get
        Set(ByVal value As Integer)
            _LPst_bis = value
        End Set
    End Property
    Public Property LPab() As Integer
        Get
            Return _LPab
        End Get
        Set(ByVal value As Integer)
            _LPab = value
        End Set
    End Property

    Public Property LPab_bis() As Integer
        Get
            Return _LPab_bis
        End Get
        Set(ByVal value As Integer)
            _LPab_bis = value
        End Set
    End Property

    ''' <summary>
    ''' These properties read and write the ab fields and do not depend on the str values; the two
    ''' sets are never reconciled here.
    ''' </summary>
    Public Property F63ab() As Integer
        Get
            Return _F63ab
        End Get
        Set(ByVal value As Integer)
            _F63ab = value
        End Set
    End Property

    Public Property F125ab() As Integer
        Get
            Return _F125ab
        End Get
        Set(ByVal value As Integer)
            _F125ab = value
        End Set
    End Property

    Public Property F250ab() As Integer
        Get
            Return _F250ab
        End Get
        Set(ByVal value As Integer)
            _F250ab = value
        End Set
    End Property

    Public Property F500ab() As Integer
        Get
            Return _F500ab
        End Get
        Set(ByVal value As Integer)
            _F500ab = value
        End Set
    End Property

    Public Property F1000ab() As Integer
        Get
            Return _F1000ab
        End Get
        Set(ByVal value As Integer)
            _F1000ab = value
        End Set
    End Property

    Public Property F2000ab() As Integer
        Get
            Return _F2000ab
        End Get
        Set(ByVal value As Integer)
            _F2000ab = value
        End Set
    End Property

    Public Property F4000ab() As Integer
        Get
            Return _F4000ab
        End Get
        Set(ByVal value As Integer)
            _F4000ab = value
        End Set
    End Property

    Public Property F8000ab() As Integer
        Get
            Return _F8000ab
        End Get
        Set(ByVal value As Integer)
            _F8000ab = value
        End Set
    End Property

    ''' <summary>
    ''' As with LWAst, nothing computes this from F63ab through F8000ab.
    ''' </summary>
    Public Property LWAab() As Integer
        Get
            Return _LWAab
        End Get
        Set(ByVal value As Integer)
            _LWAab = value
        End Set
    End Property

    ''' <summary>
    ''' The last band group, the ab _bis set, has the same shape and the same independence as the
    ''' other three.
    ''' </summary>
    Public Property F63ab_bis() As Integer
        Get
            Return _F63ab_bis
        End Get
        Set(ByVal value As Integer)
            _F63ab_bis = value
        End Set
    End Property


    Public Property F125ab_bis() As Integer
        Get
            Return _F125ab_bis
        End Get
        Set(ByVal value As Integer)
            _F125ab_bis = value
        End Set
    End Property

    Public Property F250ab_bis() As Integer
        Get
            Return _F250ab_bis
        End Get
        Set(ByVal value As Integer)
            _F250ab_bis = value
        End Set
    End Property


    Public Property F500ab_bis() As Integer
        Get
            Return _F500ab_bis
        End Get
        Set(ByVal value As Integer)
            _F500ab_bis = value
        End Set
    End Property

    Public Property F1000ab_bis() As Integer
        Get
            Return _F1000ab_bis
        End Get
        Set(ByVal value As Integer)
            _F1000ab_bis = value
        End Set
    End Property


    Public Property F2000ab_bis() As Integer
        Get
            Return _F2000ab_bis
        End Get
        Set(ByVal value As Integer)
            _F2000ab_bis = value
        End Set
    End Property

    Public Property F4000ab_bis() As Integer
        Get
            Return _F4000ab_bis
        End Get
        Set(ByVal value As Integer)
            _F4000ab_bis = value
        End Set
    End Property

    Public Property F8000ab_bis() As Integer
        Get
            Return _F8000ab_bis
        End Get
        Set(ByVal value As Integer)
            _F8000ab_bis = value
        End Set
    End Property

    Public Property LWAab_bis() As Integer
        Get
            Return _LWAab_bis
        End Get
        Set(ByVal value As Integer)
            _LWAab_bis = value
        End Set
    End Property

    ''' <summary>
    ''' The descriptive and commercial fields that follow are plain strings and one Double, stored
    ''' as given, with no formatting or parsing.
    ''' </summary>
    Private _CODIGO As String
    Private _TEXTO As String
    ''' <summary>
    ''' PRECIO is a binary Double, so sums of prices can carry tiny errors, for example 0.1 + 0.2
    ''' does not equal 0.3 exactly; rounding is left to whoever displays or totals it.
    ''' </summary>
    Private _PRECIO As Double
    Private _PG As String
    ''' <summary>
    ''' The text is kept verbatim; nothing here parses or compares it as a version number.
    ''' </summary>
    Private _DLLVERSION As String

    Public Property CODIGO() As String
        Get
            Return _CODIGO
        End Get
        Set(ByVal value As String)
            _CODIGO = value
        End Set
    End Property

    Public Property TEXTO() As String
        Get
            Return _TEXTO
        End Get
        Set(ByVal value As String)
            _TEXTO = value
        End Set
    End Property

    Public Property PRECIO() As Double
        Get
            Return _PRECIO
        End Get
        Set(ByVal value As Double)
            _PRECIO = value
        End Set
    End Property

    Public Property PG() As String
        Get
            Return _PG
        End Get
        Set(ByVal value As String)
            _PG = value
        End Set
    End Property

    Public Property DLLVERSION() As String
        Get
            Return _DLLVERSION
        End Get
        Set(ByVal value As String)
            _DLLVERSION = value
        End Set
    End Property
    ''' <summary>
    ''' MATERIAL and the fields below each follow the same field-then-property pattern, declared
    ''' next to each other.
    ''' </summary>
    Private _MATERIAL As String

    Public Property MATERIAL() As String
        Get
            Return _MATERIAL
        End Get
        Set(ByVal value As String)
            _MATERIAL = value
        End Set
    End Property
    Private _MODO As String
    Public Property MODO() As String
        Get
            Return _MODO
        End Get
        Set(ByVal value As String)
            _MODO = value
        End Set
    End Property
    Private _CONEXION As String
    Public Property CONEXION() As String
        Get
            Return _CONEXION
        End Get
        Set(ByVal value As String)
            _CONEXION = value
        End Set
    End Property
    Private _DS As String
    Public Property DS() As String
        Get
            Return _DS
        End Get
        Set(ByVal value As String)
            _DS = value
        End Set
    End Property

    Private _COMPUERTA As String
    Public Property COMPUERTA() As String
        Get
            Return _COMPUERTA
        End Get
        Set(ByVal value As String)
            _COMPUERTA = value
        End Set
    End Property

    Private _MOTOR As String
    Public Property MOTOR() As String
        Get
            Return _MOTOR
        End Get
        Set(ByVal value As String)
            _MOTOR = value
        End Set
    End Property

    Private _MOTORTEXTO As String
    Public Property MOTORTEXTO() As String
        Get
            Return _MOTORTEXTO
        End Get
        Set(ByVal value As String)
            _MOTORTEXTO = value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored as text, so any numeric use requires parsing by the caller, and a
    ''' non-numeric string is accepted here as is.
    ''' </summary>
    Private _MOTORAJUSTEMINIMO As String
    Public Property MOTORAJUSTEMINIMO() As String
        Get
            Return _MOTORAJUSTEMINIMO
        End Get
        Set(ByVal value As String)
            _MOTORAJUSTEMINIMO = value
        End Set
    End Property
    ''' <summary>
    ''' The r-prefixed fields are separate from VZU, VZUmin and VZUmax; no member copies values
    ''' between the two groups.
    ''' </summary>
    Private _rVZUnom As Integer
    Public Property rVZUnom() As Integer
        Get
            Return _rVZUnom
        End Get
        Set(ByVal value As Integer)
            _rVZUnom = value
        End Set
    End Property
    ''' <summary>
    ''' As with the earlier range, no check keeps rVZUmin at or below rVZUnom or rVZUmax.
    ''' </summary>
    Private _rVZUmin As Integer
    Public Property rVZUmin() As Integer
        Get
            Return _rVZUmin
        End Get
        Set(ByVal value As Integer)
            _rVZUmin = value
        End Set
    End Property
    Private _rVZUmax As Integer
    Public Property rVZUmax() As Integer
        Get
            Return _rVZUmax
        End Get
        Set(ByVal value As Integer)
            _rVZUmax = value
        End Set
    End Property
    ''' <summary>
    ''' rTPmin and rTPmax are a second Integer pair with no ordering enforced between them.
    ''' </summary>
    Private _rTPmin As Integer
    Public Property rTPmin() As Integer
        Get
            Return _rTPmin
        End Get
        Set(ByVal value As Integer)
            _rTPmin = value
        End Set
    End Property
    ''' <summary>
    ''' As the last member, this closes the record; every property can be read right after
    ''' construction and returns its zero default.
    ''' </summary>
    Private _rTPmax As Integer
    Public Property rTPmax() As Integer
        Get
            Return _rTPmax
        End Get
        Set(ByVal value As Integer)
            _rTPmax = value
        End Set
    End Property
End Class
End Namespace
