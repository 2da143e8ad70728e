' Holds one selection record as a mutable bag of values: identity and size data, paired groups of
' Integer level values, text descriptors, a price, and Double inputs for a later cost calculation.
' Every property is a plain pass-through: Get returns its private backing field and Set stores the
' incoming value unchanged, with no validation, rounding, derived values or change notification.
' All state lives in these fields, so properties can be set and read in any order, and reading one
' never changes another. Unset numbers read as 0 and unset strings read as Nothing, so callers
' cannot tell an unset value from one deliberately set to 0.
Namespace Reguladores
''' <summary>
''' There is no explicit constructor, so Visual Basic supplies a public parameterless one, and a new
''' instance starts with every Integer and Double at 0 and every String at Nothing. Because this is
''' a reference type, assigning an instance to a second variable shares one object, and a change
''' made through either variable is seen by both. To get an independent copy, create a new instance
''' and set each property.
''' </summary>
Public Class objPIANOnew

    ''' <summary>
    ''' The String fields stay Nothing until assigned, so code that calls Trim, Length or similar
    ''' members on a returned value before it is set raises a NullReferenceException.
    ''' </summary>
    Private _MODELO As String
    Private _NW As Integer
    ''' <summary>
    ''' AREA is stored as a Double while B and H are Integers, and nothing here derives AREA from B
    ''' and H, so it holds whatever was last assigned even if that disagrees with their product.
    ''' </summary>
    Private _AREA As Double
    Private _B As Integer
    Private _H As Integer
    Private _VZU As Integer                   'INTEGER
    ''' <summary>
    ''' Each field with the _bis suffix has a base-name twin of the same type, for example _VZU and
    ''' _VZU_bis. The class keeps no link between the two, so keeping a pair consistent is the
    ''' caller's job.
    ''' </summary>
    Private _VZU_bis As Integer                   'INTEGER
    Private _AP As Integer               'nueva variable con estandar de AP
    ''' <summary>
    ''' _VK is a Double while its neighbours are Integers, so fractional values survive here but are
    ''' rounded when they are converted into the Integer fields.
    ''' </summary>
    Private _VK As Double                   'DOUBLE
    Private _VK_bis As Double                   'DOUBLE
    ''' <summary>
    ''' Nothing enforces _VZUmin &lt;= _VZUmax, and either can be set before the other or left at 0.
    ''' </summary>
    Private _VZUmin As Integer                        'INTEGER
    Private _VZUmax As Integer                        'INTEGER
    ''' <summary>
    ''' Eight Integer fields form one group, keyed by the numbers in their names and summarised by
    ''' _LWAst. The same layout is repeated for the _str_bis, _ab and _ab_bis groups, so code that
    ''' walks one group can be reused for the others by changing only the suffix.
    ''' </summary>
    Private _F63str As Integer                    'INTEGER DBA
    Private _F125str As Integer                    'INTEGER DBA
    Private _F250str As Integer                    'INTEGER DBA
    Private _F500str As Integer                    'INTEGER DBA
    Private _F1000str As Integer            'INTEGER DBA
    Private _F2000str As Integer            'INTEGER DBA
    Private _F4000str As Integer           'INTEGER DBA
    Private _F8000str As Integer           'INTEGER DBA
    ''' <summary>
    ''' _LWAst is stored separately and is never computed from the eight fields above, so updating a
    ''' band field leaves it unchanged.
    ''' </summary>
    Private _LWAst As Integer                     'INTEGER DBA
    Private _F63str_bis As Integer                    'INTEGER DBA
    Private _F125str_bis As Integer                    'INTEGER DBA
    Private _F250str_bis As Integer                    'INTEGER DBA
    Private _F500str_bis As Integer                    'INTEGER DBA
    Private _F1000str_bis As Integer            'INTEGER DBA
    Private _F2000str_bis As Integer            'INTEGER DBA
    Private _F4000str_bis As Integer           'INTEGER DBA
    Private _F8000str_bis As Integer           'INTEGER DBA
    Private _LWAst_bis As Integer                     'INTEGER DBA
    ''' <summary>
    ''' The _ab group mirrors the _str group field for field, with its own _bis twin below, giving
    ''' four parallel sets of eight plus one summary value each.
    ''' </summary>
    Private _F63ab As Integer                           'INTEGER  DBA
    Private _F125ab As Integer                           'INTEGER  DBA
    Private _F250ab As Integer                          'INTEGER  DBA
    Private _F500ab As Integer                          'INTEGER  DBA
    Private _F1000ab As Integer                          'INTEGER  DBA
    Private _F2000ab As Integer                          'INTEGER  DBA
    Private _F4000ab As Integer                          'INTEGER  DBA
    Private _F8000ab As Integer                          'INTEGER  DBA
    Private _LWAab As Integer                         'INTEGER DBA
    Private _F63ab_bis As Integer                           'INTEGER  DBA
    Private _F125ab_bis As Integer                           'INTEGER  DBA
    Private _F250ab_bis As Integer                          'INTEGER  DBA
    Private _F500ab_bis As Integer                          'INTEGER  DBA
    Private _F1000ab_bis As Integer                          'INTEGER  DBA
    Private _F2000ab_bis As Integer                          'INTEGER  DBA
    Private _F4000ab_bis As Integer                          'INTEGER  DBA
    Private _F8000ab_bis As Integer                          'INTEGER  DBA
    Private _LWAab_bis As Integer                         'INTEGER DBA
    ''' <summary>
    ''' The four _LP fields follow the same base and _bis pairing as the _LWA fields, but they are
    ''' independent values and are not derived from them.
    ''' </summary>
    Private _LPst As Integer                              'INTEGER  dbA a 3metros
    Private _LPst_bis As Integer                              'INTEGER  dbA a 3metros
    Private _LPab As Integer                         'INTEGER DBA
    Private _LPab_bis As Integer                         'INTEGER DBA
    ''' <summary>
    ''' The _IL group uses the same eight numbers as the level groups but has no _bis twins, so only
    ''' one set of these values is kept per instance.
    ''' </summary>
    Private _IL63 As Integer                         'INTEGER db
    Private _IL125 As Integer                         'INTEGER db
    Private _IL250 As Integer                       'integer dbA
    Private _IL500 As Integer                       'integer dbA
    Private _IL1000 As Integer                       'integer dbA
    Private _IL2000 As Integer                       'integer dbA
    Private _IL4000 As Integer                       'integer dbA
    Private _IL8000 As Integer                          'integer dbA
    ''' <summary>
    ''' These descriptor strings are free text with no format check, so any value, including
    ''' Nothing, is accepted.
    ''' </summary>
    Private _CODIGO As String
    Private _TEXTO As String
    ''' <summary>
    ''' _PRECIO is a binary Double, so decimal amounts such as 0.1 are not exact, and summing prices
    ''' can show small differences: 0.1 + 0.2 gives 0.30000000000000004.
    ''' </summary>
    Private _PRECIO As Double
    Private _PG As String
    Private _DLLVERSION As String
    Private _MATERIAL As String
    Private _AIRE As String
    Private _EJECUCION As String
    Private _ACTUADOR As String
    Private _MODO As String
    Private _COMPUERTA As String
    Private _FDS As String
    Private _BATERIA As String
    Private _MOTOR As String
    Private _MOTORTEXTO As String
    Private _MOTORAJUSTEMINIMO As String
    ''' <summary>
    ''' The _rVZU fields are kept apart from _VZU, _VZUmin and _VZUmax, and no code here copies
    ''' values between the two sets.
    ''' </summary>
    Private _rVZUnom As Integer  'cual es la velocidad del canal que estoy calculando el ruido
    Private _rVZUmin As Integer  'cual es la velocidad del canal que estoy calculando el ruido
    Private _rVZUmax As Integer  'cual es la velocidad del canal que estoy calculando el ruido
    ''' <summary>
    ''' No check orders _rTPmin against _rTPmax, so both accept any Integer, including negatives.
    ''' </summary>
    Private _rTPmin As Integer  'cual es RT critico de EH minimo
    Private _rTPmax As Integer  'cual es RT critico de EH máximo
    ''' <summary>
    ''' _Altitud accepts any Integer, negative values included, and defaults to 0 when never set.
    ''' </summary>
    Private _Altitud As Integer  'Altitud
    'Estos valores son para optimizar 
    Private _Traum As Double
    Private _Tew As Double
    Private _Tsw As Double
    Private _Vw As Integer
    Private _Atw As Double
    Private _Qk As Double
    Private _Apw As Double
    Private _Apl As Double
    Private _Vw_bis As Integer
    Private _Atw_bis As Double
    Private _Qk_bis As Double
    Private _Apw_bis As Double
    Private _Apl_bis As Double
    ''' <summary>
    ''' Every property below follows this pattern: Get returns the backing field and Set stores the
    ''' value as given. Me is optional here and only makes field access explicit.
    ''' </summary>
    Public Property MODELO() As String
        Get
            Return Me._MODELO
        End Get
        Set(value As String)
            Me._MODELO = value
        End Set
    End Property

    ''' <summary>
    ''' NW is an Integer, valid from -2,147,483,648 to 2,147,483,647. A larger Long or Double
    ''' converted into it raises an OverflowException at the caller's conversion, before the setter
    ''' runs.
    ''' </summary>
    Public Property NW() As Integer
        Get
            Return Me._NW
        End Get
        Set(value As Integer)
            Me._NW = value
        End Set
    End Property

    ''' <summary>
    ''' AREA keeps full Double precision. Under Option Strict On, assigning it to an Integer
    ''' property such as B needs an explicit conversion.
    ''' </summary>
    Public Property AREA() As Double
        Get
            Return Me._AREA
        End Get
        Set(value As Double)
            Me._AREA = value
        End Set
    End Property

    ''' <summary>
    ''' When a Double is assigned here under Option Strict Off, Visual Basic converts it with
    ''' banker's rounding: 12.5 becomes 12, 13.5 becomes 14 and 12.6 becomes 13. Under Option Strict
    ''' On, the same assignment is a compile error unless CInt or similar is used.
    ''' </summary>
    Public Property B() As Integer
        Get
            Return Me._B
        End Get
        Set(value As Integer)
            Me._B = value
        End Set
    End Property


    Public Property H() As Integer
        Get
            Return Me._H
        End Get
        Set(value As Integer)
            Me._H = value
        End Set
    End Property

    ''' <summary>
    ''' VZU and VZU_bis are set independently, and reading one never reflects a change made to the
    ''' other.
    ''' </summary>
    Public Property VZU() As Integer
        Get
            Return Me._VZU
        End Get
        Set(value As Integer)
            Me._VZU = value
        End Set
    End Property

    Public Property VZU_bis() As Integer
        Get
            Return Me._VZU_bis
        End Get
        Set(value As Integer)
            Me._VZU_bis = value
        End Set
    End Property

    Public Property AP() As Integer
        Get
            Return Me._AP
        End Get
        Set(value As Integer)
            Me._AP = value
        End Set
    End Property

    ''' <summary>
    ''' VK keeps fractions. Copying it into VZU under Option Strict Off rounds to even: 4.5 stores 4
    ''' and 5.5 stores 6.
    ''' </summary>
    Public Property VK() As Double
        Get
            Return Me._VK
        End Get
        Set(value As Double)
            Me._VK = value
        End Set
    End Property

    Public Property VK_bis() As Double
        Get
            Return Me._VK_bis
        End Get
        Set(value As Double)
            Me._VK_bis = value
        End Set
    End Property

    ''' <summary>
    ''' Setting VZUmin above VZUmax is accepted silently, so callers that need the range must check
    ''' the order themselves.
    ''' </summary>
    Public Property VZUmin() As Integer
        Get
            Return Me._VZUmin
        End Get
        Set(value As Integer)
            Me._VZUmin = value
        End Set
    End Property


    Public Property VZUmax() As Integer
        Get
            Return Me._VZUmax
        End Get
        Set(value As Integer)
            Me._VZUmax = value
        End Set
    End Property


    ''' <summary>
    ''' The band setters do no range checking, so negative values and very large values are stored
    ''' as given.
    ''' </summary>
    Public Property F63str() As Integer
        Get
            Return Me._F63str
        End Get
        Set(value As Integer)
            Me._F63str = value
        End Set
    End Property


    Public Property F125str() As Integer
        Get
            Return Me._F125str
        End Get
        Set(value As Integer)
            Me._F125str = value
        End Set
    End Property

    Public Property F250str() As Integer
        Get
            Return Me._F250str
        End Get
        Set(value As Integer)
            Me._F250str = value
        End Set
    End Property

    Public Property F500str() As Integer
        Get
            Return Me._F500str
        End Get
        Set(value As Integer)
            Me._F500str = value
        End Set
    End Property

    Public Property F1000str() As Integer
        Get
            Return Me._F1000str
        End Get
        Set(value As Integer)
            Me._F1000str = value
        End Set
    End Property
    Public Property F2000str() As Integer
        Get
            Return Me._F2000str
        End Get
        Set(value As Integer)
            Me._F2000str = value
        End Set
    End Property
    Public Property F4000str() As Integer
        Get
            Return Me._F4000str
        End Get
        Set(value As Integer)
            Me._F4000str = value
        End Set
    End Property
    Public Property F8000str() As Integer
        Get
            Return Me._F8000str
        End Get
        Set(value As Integer)
            Me._F8000str = value
        End Set
    End Property

    ''' <summary>
    ''' LWAst is not recalculated when any F...str property changes, so a caller that changes a band
    ''' value must also set LWAst if the two must agree.
    ''' </summary>
    Public Property LWAst() As Integer
        Get
            Return Me._LWAst
        End Get
        Set(value As Integer)
            Me._LWAst = value
        End Set
    End Property
    ''' <summary>
    ''' The _bis band properties share the backing-field pattern of their base twins but write
    ''' separate fields, so setting F63str_bis leaves F63str as it was.
    ''' </summary>
    Public Property F63str_bis() As Integer
        Get
            Return Me._F63str_bis
        End Get
        Set(value As Integer)
            Me._F63str_bis = value
        End Set
    End Property


    Public Property F125str_bis() As Integer
        Get
            Return Me._F125str_bis
        End Get
        Set(value As Integer)
            Me._F125str_bis = value
        End Set
    End Property

    Public Property F250str_bis() As Integer
        Get
            Return Me._F250str_bis
        End Get
        Set(value As Integer)
            Me._F250str_bis = value
        End Set
    End Property

    Public Property F500str_bis() As Integer
        Get
            Return Me._F500str_bis
        End Get
        Set(value As Integer)
            Me._F500str_bis = value
        End Set
    End Property

    Public Property F1000str_bis() As Integer
        Get
            Return Me._F1000str_bis
        End Get
        Set(value As Integer)
            Me._F1000str_bis = value
        End Set
    End Property
    Public Property F2000str_bis() As Integer
        Get
            Return Me._F2000str_bis
        End Get
        Set(value As Integer)
            Me._F2000str_bis = value
        End Set
    End Property
    Public Property F4000str_bis() As Integer
        Get
            Return Me._F4000str_bis
        End Get
        Set(value As Integer)
            Me._F4000str_bis = value
        End Set
    End Property
    Public Property F8000str_bis() As Integer
        Get
            Return Me._F8000str_bis
        End Get
        Set(value As Integer)
            Me._F8000str_bis = value
        End Set
    End Property

    Public Property LWAst_bis() As Integer
        Get
            Return Me._LWAst_bis
        End Get
        Set(value As Integer)
            Me._LWAst_bis = value
        End Set
    End Property

    ''' <summary>
    ''' F63ab through F8000ab are independent of the _str group, so filling one group leaves the
    ''' other group at its previous values or at 0.
    ''' </summary>
    Public Property F63ab() As Integer
        Get
            Return Me._F63ab
        End Get
        Set(value As Integer)
            Me._F63ab = value
        End Set
    End Property

    Public Property F125ab() As Integer
        Get
            Return Me._F125ab
        End Get
        Set(value As Integer)
            Me._F125ab = value
        End Set
    End Property


    Public Property F250ab() As Integer
        Get
            Return Me._F250ab
        End Get
        Set(value As Integer)
            Me._F250ab = value
        End Set
    End Property


    Public Property F500ab() As Integer
        Get
            Return Me._F500ab
        End Get
        Set(value As Integer)
            Me._F500ab = value
        End Set
    End Property


    Public Property F1000ab() As Integer
        Get
            Return Me._F1000ab
        End Get
        Set(value As Integer)
            Me._F1000ab = value
        End Set
    End Property

    Public Property F2000ab() As Integer
        Get
            Return Me._F2000ab
        End Get
        Set(value As Integer)
            Me._F2000ab = value
        End Set
    End Property

    Public Property F4000ab() As Integer
        Get
            Return Me._F4000ab
        End Get
        Set(value As Integer)
            Me._F4000ab = value
        End Set
    End Property

    Public Property F8000ab() As Integer
        Get
            Return Me._F8000ab
        End Get
        Set(value As Integer)
            Me._F8000ab = value
        End Set
    End Property

    ''' <summary>
    ''' LWAab, like LWAst, is a stored value rather than a derived one, and it keeps its last
    ''' assignment whatever the band values are.
    ''' </summary>
    Public Property LWAab() As Integer
        Get
            Return Me._LWAab
        End Get
        Set(value As Integer)
            Me._LWAab = value
        End Set
    End Property

    Public Property F63ab_bis() As Integer
        Get
            Return Me._F63ab_bis
        End Get
        Set(value As Integer)
            Me._F63ab_bis = value
        End Set
    End Property

    Public Property F125ab_bis() As Integer
        Get
            Return Me._F125ab_bis
        End Get
        Set(value As Integer)
            Me._F125ab_bis = value
        End Set
    End Property

    Public Property F250ab_bis() As Integer
        Get
            Return Me._F250ab_bis
        End Get
        Set(value As Integer)
            Me._F250ab_bis = value
        End Set
    End Property

    Public Property F500ab_bis() As Integer
        Get
            Return Me._F500ab_bis
        End Get
        Set(value As Integer)
            Me._F500ab_bis = value
        End Set
    End Property

    Public Property F1000ab_bis() As Integer
        Get
            Return Me._F1000ab_bis
        End Get
        Set(value As Integer)
            Me._F1000ab_bis = value
        End Set
    End Property

    Public Property F2000ab_bis() As Integer
        Get
            Return Me._F2000ab_bis
        End Get
        Set(value As Integer)
            Me._F2000ab_bis = value
        End Set
    End Property

    Public Property F4000ab_bis() As Integer
        Get
            Return Me._F4000ab_bis
        End Get
        Set(value As Integer)
            Me._F4000ab_bis = value
        End Set
    End Property

    Public Property F8000ab_bis() As Integer
        Get
            Return Me._F8000ab_bis
        End Get
        Set(value As Integer)
            Me._F8000ab_bis = value
        End Set
    End Property

    Public Property LWAab_bis() As Integer
        Get
            Return Me._LWAab_bis
        End Get
        Set(value As Integer)
            Me._LWAab_bis = value
        End Set
    End Property


    ''' <summary>
    ''' LPst and LPst_bis are independent Integers, and neither is derived from the LWA values.
    ''' </summary>
    Public Property LPst() As Integer
        Get
            Return Me._LPst
        End Get
        Set(value As Integer)
            Me._LPst = value
        End Set
    End Property


    Public Property LPst_bis() As Integer
        Get
            Return Me._LPst_bis
        End Get
        Set(value As Integer)
            Me._LPst_bis = value
        End Set
    End Property


    Public Property LPab() As Integer
        Get
            Return Me._LPab
        End Get
        Set(value As Integer)
            Me._LPab = value
        End Set
    End Property


    Public Property LPab_bis() As Integer
        Get
            Return Me._LPab_bis
        End Get
        Set(value As Integer)
            Me._LPab_bis = value
        End Set
    End Property

    ''' <summary>
    ''' The IL properties have no _bis counterparts, so code that handles both sets of the other
    ''' groups reads this single set for both.
    ''' </summary>
    Public Property IL63() As Integer
        Get
            Return Me._IL63
        End Get
        Set(value As Integer)
            Me._IL63 = value
        End Set
    End Property

    Public Property IL125() As Integer
        Get
            Return Me._IL125
        End Get
        Set(value As Integer)
            Me._IL125 = value
        End Set
    End Property


    Public Property IL250() As Integer
        Get
            Return Me._IL250
        End Get
        Set(value As Integer)
            Me._IL250 = value
        End Set
    End Property


    Public Property IL500() As Integer
        Get
            Return Me._IL500
        End Get
        Set(value As Integer)
            Me._IL500 = value
        End Set
    End Property


    Public Property IL1000() As Integer
        Get
            Return Me._IL1000
        End Get
        Set(value As Integer)
            Me._IL1000 = value
        End Set
    End Property

    Public Property IL2000() As Integer
        Get
            Return Me._IL2000
        End Get
        Set(value As Integer)
            Me._IL2000 = value
        End Set
    End Property

    Public Property IL4000() As Integer
        Get
            Return Me._IL4000
        End Get
        Set(value As Integer)
            Me._IL4000 = value
        End Set
    End Property

    Public Property IL8000() As Integer
        Get
            Return Me._IL8000
        End Get
        Set(value As Integer)
            Me._IL8000 = value
        End Set
    End Property

    ''' <summary>
    ''' CODIGO returns Nothing until assigned, so comparisons such as CODIGO = "x" work, but calling
    ''' members on it directly can fail.
    ''' </summary>
    Public Property CODIGO() As String
        Get
            Return Me._CODIGO
        End Get
        Set(value As String)
            Me._CODIGO = value
        End Set
    End Property

    Public Property TEXTO() As String
        Get
            Return Me._TEXTO
        End Get
        Set(value As String)
            Me._TEXTO = value
        End Set
    End Property


    ''' <summary>
    ''' PRECIO is not rounded on Set, so a value such as 10.005 is stored exactly as the nearest
    ''' Double and any rounding for display is the caller's responsibility.
    ''' </summary>
    Public Property PRECIO() As Double
        Get
            Return Me._PRECIO
        End Get
        Set(value As Double)
            Me._PRECIO = value
        End Set
    End Property


    Public Property PG() As String
        Get
            Return Me._PG
        End Get
        Set(value As String)
            Me._PG = value
        End Set
    End Property


    ''' <summary>
    ''' DLLVERSION is never filled in by this class, so it holds only what a caller stores.
    ''' </summary>
    Public Property DLLVERSION() As String
        Get
            Return Me._DLLVERSION
        End Get
        Set(value As String)
            Me._DLLVERSION = value
        End Set
    End Property

    Public Property MATERIAL() As String
        Get
            Return Me._MATERIAL
        End Get
        Set(value As String)
            Me._MATERIAL = value
        End Set
    End Property


    Public Property AIRE() As String
        Get
            Return Me._AIRE
        End Get
        Set(value As String)
            Me._AIRE = value
        End Set
    End Property

    Public Property EJECUCION() As String
        Get
            Return Me._EJECUCION
        End Get
        Set(value As String)
            Me._EJECUCION = value
        End Set
    End Property


    Public Property ACTUADOR() As String
        Get
            Return Me._ACTUADOR
        End Get
        Set(value As String)
            Me._ACTUADOR = value
        End Set
    End Property


    Public Property MODO() As String
        Get
            Return Me._MODO
        End Get
        Set(value As String)
            Me._MODO = value
        End Set
    End Property


    Public Property COMPUERTA() As String
        Get
            Return Me._COMPUERTA
        End Get
        Set(value As String)
            Me._COMPUERTA = value
        End Set
    End Property

    Public Property FDS() As String
        Get
            Return Me._FDS
        End Get
        Set(value As String)
            Me._FDS = value
        End Set
    End Property

    Public Property BATERIA() As String
        Get
            Return Me._BATERIA
        End Get
        Set(value As String)
            Me._BATERIA = value
        End Set
    End Property


    ''' <summary>
    ''' MOTOR, MOTORTEXTO and MOTORAJUSTEMINIMO are three separate strings with no link between
    ''' them, so changing MOTOR leaves the other two as they were.
    ''' </summary>
    Public Property MOTOR() As String
        Get
            Return Me._MOTOR
        End Get
        Set(value As String)
            Me._MOTOR = value
        End Set
    End Property

    Public Property MOTORTEXTO() As String
        Get
            Return Me._MOTORTEXTO
        End Get
        Set(value As String)
            Me._MOTORTEXTO = value
        End Set
    End Property


    Public Property MOTORAJUSTEMINIMO() As String
        Get
            Return Me._MOTORAJUSTEMINIMO
        End Get
        Set(value As String)
            Me._MOTORAJUSTEMINIMO = value
        End Set
    End Property

    'Ruidos a calcular según la velocidad
    Public Property rVZUnom() As Integer
        Get
            Return Me._rVZUnom
        End Get
        Set(value As Integer)
            Me._rVZUnom = value
        End Set
    End Property
    ''' <summary>
    ''' rVZUmin and rVZUmax are not checked against rVZUnom or against each other, and any Integer
    ''' is stored.
    ''' </summary>
    Public Property rVZUmin() As Integer
        Get
            Return Me._rVZUmin
        End Get
        Set(value As Integer)
            Me._rVZUmin = value
        End Set
    End Property
    Public Property rVZUmax() As Integer
        Get
            Return Me._rVZUmax
        End Get
        Set(value As Integer)
            Me._rVZUmax = value
        End Set
    End Property
    ''' <summary>
    ''' rTPmin and rTPmax accept values in either order, as with VZUmin and VZUmax.
    ''' </summary>
    Public Property rTPmin() As Integer
        Get
            Return Me._rTPmin
        End Get
        Set(value As Integer)
            Me._rTPmin = value
        End Set
    End Property
    Public Property rTPmax() As Integer
        Get
            Return Me._rTPmax
        End Get
        Set(value As Integer)
            Me._rTPmax = value
        End Set
    End Property
    ''' <summary>
    ''' Altitud stores whole numbers only, so under Option Strict Off a Double such as 250.5 becomes
    ''' 250 and 251.5 becomes 252.
    ''' </summary>
    Public Property Altitud() As Integer
        Get
            Return Me._Altitud
        End Get
        Set(value As Integer)
            Me._Altitud = value
        End Set
    End Property


    'Cálculo de costes
    'Datos que alimentan a las baterias de resultados
    Public Property Traum() As Double
        Get
            Return Me._Traum
        End Get
        Set(value As Double)
            Me._Traum = value
        End Set
    End Property

    ''' <summary>
    ''' Tew and Tsw are independent Doubles, and nothing here checks or computes any relation
    ''' between them or with Traum.
    ''' </summary>
    Public Property Tew() As Double
        Get
            Return Me._Tew
        End Get
        Set(value As Double)
            Me._Tew = value
        End Set
    End Property
    Public Property Tsw() As Double
        Get
            Return Me._Tsw
        End Get
        Set(value As Double)
            Me._Tsw = value
        End Set
    End Property
    ''' <summary>
    ''' Vw is an Integer while the other cost inputs are Doubles, so a value such as 2.5 assigned
    ''' under Option Strict Off is stored as 2.
    ''' </summary>
    Public Property Vw() As Integer
        Get
            Return Me._Vw
        End Get
        Set(value As Integer)
            Me._Vw = value
        End Set
    End Property
    ''' <summary>
    ''' Atw, Qk, Apw and Apl are stored as given, and no property in the class computes one from
    ''' another.
    ''' </summary>
    Public Property Atw() As Double
        Get
            Return Me._Atw
        End Get
        Set(value As Double)
            Me._Atw = value
        End Set
    End Property
    Public Property Qk() As Double
        Get
            Return Me._Qk
        End Get
        Set(value As Double)
            Me._Qk = value
        End Set
    End Property
    Public Property Apw() As Double
        Get
            Return Me._Apw
        End Get
        Set(value As Double)
            Me._Apw = value
        End Set
    End Property
    Public Property Apl() As Double
        Get
            Return Me._Apl
        End Get
        Set(value As Double)
            Me._Apl = value
        End Set
    End Property
    ''' <summary>
    ''' Vw_bis mirrors Vw, including its Integer type and its rounding of fractional input under
    ''' Option Strict Off.
    ''' </summary>
    Public Property Vw_bis() As Integer
        Get
            Return Me._Vw_bis
        End Get
        Set(value As Integer)
            Me._Vw_bis = value
        End Set
    End Property
    Public Property Atw_bis() As Double
        Get
            Return Me._Atw_bis
        End Get
        Set(value As Double)
            Me._Atw_bis = value
        End Set
    End Property
    Public Property Qk_bis() As Double
        Get
            Return Me._Qk_bis
        End Get
        Set(value As Double)
            Me._Qk_bis = value
        End Set
    End Property
    Public Property Apw_bis() As Double
        Get
            Return Me._Apw_bis
        End Get
        Set(value As Double)
            Me._Apw_bis = value
        End Set
    End Property
    ''' <summary>
    ''' Apl_bis is the last of the _bis cost inputs, and like every other property it is a plain
    ''' field read and write with no side effects.
    ''' </summary>
    Public Property Apl_bis() As Double
        Get
            Return Me._Apl_bis
        End Get
        Set(value As Double)
            Me._Apl_bis = value
        End Set
    End Property

End Class
End Namespace
