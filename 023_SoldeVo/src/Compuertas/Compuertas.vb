' Defines three plain data holders, each carrying one record of strings, Integer values, two
' Double values (AREA and LIBRE), one Decimal (VS) and either one block of nine Integer values
' ending in "str" or, in objBKR and objBK, a second block of nine ending in "ab". None of the
' classes has logic: every getter returns its private backing field and every setter stores the
' value it is given, with no validation, conversion or change notification. objBK has a property
' of the same name and type for every property of objBKQ and objBKR. The three classes share no
' base class or interface, so moving data between them means copying property by property. No call
' order is required; a new instance can be used at once, with every member at its type default
' until set.
Namespace Compuertas
    ''' <summary>
    ''' Record without the D, EJECUTA, ACTUADOR or "ab" members; it has B, H and L plus the single
    ''' "str" block. Since it is a class, assigning an instance to a second variable shares the same
    ''' object, so a set through one variable is seen through the other.
    ''' </summary>
    Public Class objBKQ

        ''' <summary>
        ''' Backing fields for the properties below, one per property, with matching names apart
        ''' from the underscore. A new instance starts with Nothing in every String field and 0 in
        ''' every numeric field, so reading MODELO, CODIGO, TEXTO, ASG or DLLVERSION before any set
        ''' returns Nothing, not an empty string.
        ''' </summary>
        Private _MODELO As String
        Private _CODIGO As String
        Private _TEXTO As String
        ''' <summary>
        ''' B, H and L are Integer, so they hold whole numbers only. Under Option Strict On, a
        ''' Double assignment fails to compile. Otherwise Visual Basic rounds to the nearest
        ''' integer, with ties to even: 2.5 becomes 2 and 3.5 becomes 4.
        ''' </summary>
        Private _B As Integer
        Private _H As Integer
        Private _L As Integer
        ''' <summary>
        ''' AREA and LIBRE are Double. A value such as 0.1 is stored as the nearest binary fraction,
        ''' not exactly, so equality tests on these two can fail after arithmetic.
        ''' </summary>
        Private _AREA As Double
        Private _LIBRE As Double
        Private _PESO As Integer
        Private _ASG As String
        ''' <summary>
        ''' VS is the only Decimal field. It keeps base-10 values such as 0.1 exactly, unlike AREA
        ''' and LIBRE, so mixing VS with those two in one expression needs an explicit conversion
        ''' when Option Strict is On.
        ''' </summary>
        Private _VS As Decimal
        Private _VZU As Integer
        Private _AP As Integer
        ''' <summary>
        ''' LWAstr and the eight F...str fields after it form one block of nine Integer values.
        ''' Nothing ties them together: setting one never updates or checks the others.
        ''' </summary>
        Private _LWAstr As Integer
        Private _F63str As Integer
        Private _F125str As Integer
        Private _F250str As Integer
        Private _F500str As Integer
        Private _F1000str As Integer
        Private _F2000str As Integer
        Private _F4000str As Integer
        Private _F8000str As Integer
        ''' <summary>
        ''' Stored per instance like any other string. The class never fills it in itself, so it
        ''' stays Nothing unless a caller sets it.
        ''' </summary>
        Private _DLLVERSION As String

        ''' <summary>
        ''' Each property from here to the end of the class is a direct pass-through to its backing
        ''' field. A value read back is exactly the value last set, including Nothing for strings
        ''' and negative numbers for the Integer and Double properties.
        ''' </summary>
        Public Property MODELO As String
            Get
                Return _MODELO
            End Get
            Set
                _MODELO = Value
            End Set
        End Property
        Public Property CODIGO As String
            Get
                Return _CODIGO
            End Get
            Set
                _CODIGO = Value
            End Set
        End Property
        Public Property TEXTO As String
            Get
                Return _TEXTO
            End Get
            Set
                _TEXTO = Value
            End Set
        End Property
        ''' <summary>
        ''' No check relates B, H and L to AREA or LIBRE. If one of them is changed, the others keep
        ''' their old values unless the caller updates them too.
        ''' </summary>
        Public Property B As Integer
            Get
                Return _B
            End Get
            Set
                _B = Value
            End Set
        End Property
        Public Property H As Integer
            Get
                Return _H
            End Get
            Set
                _H = Value
            End Set
        End Property
        Public Property L As Integer
            Get
                Return _L
            End Get
            Set
                _L = Value
            End Set
        End Property
        Public Property AREA As Double
            Get
                Return _AREA
            End Get
            Set
                _AREA = Value
            End Set
        End Property
        Public Property LIBRE As Double
            Get
                Return _LIBRE
            End Get
            Set
                _LIBRE = Value
            End Set
        End Property
        Public Property PESO As Integer
            Get
                Return _PESO
            End Get
            Set
                _PESO = Value
            End Set
        End Property
        Public Property ASG As String
            Get
                Return _ASG
            End Get
            Set
                _ASG = Value
            End Set
        End Property
        ''' <summary>
        ''' Returns and stores a Decimal unchanged. Assigning a Double here converts it, and fails
        ''' at run time with an OverflowException if the Double is beyond the Decimal range.
        ''' </summary>
        Public Property VS As Decimal
            Get
                Return _VS
            End Get
            Set
                _VS = Value
            End Set
        End Property
        Public Property VZU As Integer
            Get
                Return _VZU
            End Get
            Set
                _VZU = Value
            End Set
        End Property
        Public Property AP As Integer
            Get
                Return _AP
            End Get
            Set
                _AP = Value
            End Set
        End Property
        ''' <summary>
        ''' First of the nine "str" properties. Each is an independent Integer with no range limits
        ''' other than those of Integer itself.
        ''' </summary>
        Public Property LWAstr As Integer
            Get
                Return _LWAstr
            End Get
            Set
                _LWAstr = Value
            End Set
        End Property
        Public Property F63str As Integer
            Get
                Return _F63str
            End Get
            Set
                _F63str = Value
            End Set
        End Property
        Public Property F125str As Integer
            Get
                Return _F125str
            End Get
            Set
                _F125str = Value
            End Set
        End Property
        Public Property F250str As Integer
            Get
                Return _F250str
            End Get
            Set
                _F250str = Value
            End Set
        End Property
        Public Property F500str As Integer
            Get
                Return _F500str
            End Get
            Set
                _F500str = Value
            End Set
        End Property
        Public Property F1000str As Integer
            Get
                Return _F1000str
            End Get
            Set
                _F1000str = Value
            End Set
        End Property
        Public Property F2000str As Integer
            Get
                Return _F2000str
            End Get
            Set
                _F2000str = Value
            End Set
        End Property
        Public Property F4000str As Integer
            Get
                Return _F4000str
            End Get
            Set
                _F4000str = Value
            End Set
        End Property
        Public Property F8000str As Integer
            Get
                Return _F8000str
            End Get
            Set
                _F8000str = Value
            End Set
        End Property
        ''' <summary>
        ''' Last property of objBKQ. Like the others, it only holds what the caller sets.
        ''' </summary>
        Public Property DLLVERSION As String
            Get
                Return _DLLVERSION
            End Get
            Set
                _DLLVERSION = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Record that replaces B, H and L with a single Integer D and adds EJECUTA, ACTUADOR and a
    ''' second nine-value "ab" block. Every other property has the same name and type as in objBKQ,
    ''' so code copying between the two can match them by name.
    ''' </summary>
    Public Class objBKR

        Private _MODELO As String
        Private _CODIGO As String
        Private _TEXTO As String
        ''' <summary>
        ''' D is an Integer, so it is rounded or rejected under the same rules as B, H and L in
        ''' objBKQ. AREA and LIBRE, declared next, are not derived from it.
        ''' </summary>
        Private _D As Integer
        Private _AREA As Double
        Private _LIBRE As Double
        Private _PESO As Integer
        ''' <summary>
        ''' EJECUTA and ACTUADOR are free strings with no allowed-value list. Any text, an empty
        ''' string or Nothing is accepted as is.
        ''' </summary>
        Private _EJECUTA As String
        Private _ACTUADOR As String
        Private _ASG As String
        Private _VS As Decimal
        Private _VZU As Integer
        Private _AP As Integer
        Private _LWAstr As Integer
        Private _F63str As Integer
        Private _F125str As Integer
        Private _F250str As Integer
        Private _F500str As Integer
        Private _F1000str As Integer
        Private _F2000str As Integer
        Private _F4000str As Integer
        Private _F8000str As Integer
        ''' <summary>
        ''' LWAab and the F...ab fields mirror the "str" block one for one: same suffixes 63 through
        ''' 8000 and same Integer type. The two blocks are stored separately and never copied into
        ''' each other.
        ''' </summary>
        Private _LWAab As Integer
        Private _F63ab As Integer
        Private _F125ab As Integer
        Private _F250ab As Integer
        Private _F500ab As Integer
        Private _F1000ab As Integer
        Private _F2000ab As Integer
        Private _F4000ab As Integer
        Private _F8000ab As Integer
        Private _DLLVERSION As String

        Public Property MODELO As String
            Get
                Return _MODELO
            End Get
            Set
                _MODELO = Value
            End Set
        End Property
        Public Property CODIGO As String
            Get
                Return _CODIGO
            End Get
            Set
                _CODIGO = Value
            End Set
        End Property
        Public Property TEXTO As String
            Get
                Return _TEXTO
            End Get
            Set
                _TEXTO = Value
            End Set
        End Property
        ''' <summary>
        ''' Stores and returns D unchanged. Zero is both the default and a valid value, so a caller
        ''' cannot tell an unset D from one set to 0.
        ''' </summary>
        Public Property D As Integer
            Get
                Return _D
            End Get
            Set
                _D = Value
            End Set
        End Property
        Public Property AREA As Double
            Get
                Return _AREA
            End Get
            Set
                _AREA = Value
            End Set
        End Property
        Public Property LIBRE As Double
            Get
                Return _LIBRE
            End Get
            Set
                _LIBRE = Value
            End Set
        End Property
        Public Property PESO As Integer
            Get
                Return _PESO
            End Get
            Set
                _PESO = Value
            End Set
        End Property
        Public Property EJECUTA As String
            Get
                Return _EJECUTA
            End Get
            Set
                _EJECUTA = Value
            End Set
        End Property
        Public Property ACTUADOR As String
            Get
                Return _ACTUADOR
            End Get
            Set
                _ACTUADOR = Value
            End Set
        End Property
        Public Property ASG As String
            Get
                Return _ASG
            End Get
            Set
                _ASG = Value
            End Set
        End Property
        Public Property VS As Decimal
            Get
                Return _VS
            End Get
            Set
                _VS = Value
            End Set
        End Property
        Public Property VZU As Integer
            Get
                Return _VZU
            End Get
            Set
                _VZU = Value
            End Set
        End Property
        Public Property AP As Integer
            Get
                Return _AP
            End Get
            Set
                _AP = Value
            End Set
        End Property
        Public Property LWAstr As Integer
            Get
                Return _LWAstr
            End Get
            Set
                _LWAstr = Value
            End Set
        End Property
        Public Property F63str As Integer
            Get
                Return _F63str
            End Get
            Set
                _F63str = Value
            End Set
        End Property
        Public Property F125str As Integer
            Get
                Return _F125str
            End Get
            Set
                _F125str = Value
            End Set
        End Property
        Public Property F250str As Integer
            Get
                Return _F250str
            End Get
            Set
                _F250str = Value
            End Set
        End Property
        Public Property F500str As Integer
            Get
                Return _F500str
            End Get
            Set
                _F500str = Value
            End Set
        End Property
        Public Property F1000str As Integer
            Get
                Return _F1000str
            End Get
            Set
                _F1000str = Value
            End Set
        End Property
        Public Property F2000str As Integer
            Get
                Return _F2000str
            End Get
            Set
                _F2000str = Value
            End Set
        End Property
        Public Property F4000str As Integer
            Get
                Return _F4000str
            End Get
            Set
                _F4000str = Value
            End Set
        End Property
        Public Property F8000str As Integer
            Get
                Return _F8000str
            End Get
            Set
                _F8000str = Value
            End Set
        End Property
        ''' <summary>
        ''' First of the nine "ab" properties, each a plain Integer pass-through like the "str" ones
        ''' above.
        ''' </summary>
        Public Property LWAab As Integer
            Get
                Return _LWAab
            End Get
            Set
                _LWAab = Value
            End Set
        End Property
        Public Property F63ab As Integer
            Get
                Return _F63ab
            End Get
            Set
                _F63ab = Value
            End Set
        End Property
        Public Property F125ab As Integer
            Get
                Return _F125ab
            End Get
            Set
                _F125ab = Value
            End Set
        End Property
        Public Property F250ab As Integer
            Get
                Return _F250ab
            End Get
            Set
                _F250ab = Value
            End Set
        End Property
        Public Property F500ab As Integer
            Get
                Return _F500ab
            End Get
            Set
                _F500ab = Value
            End Set
        End Property
        Public Property F1000ab As Integer
            Get
                Return _F1000ab
            End Get
            Set
                _F1000ab = Value
            End Set
        End Property
        Public Property F2000ab As Integer
            Get
                Return _F2000ab
            End Get
            Set
                _F2000ab = Value
            End Set
        End Property
        Public Property F4000ab As Integer
            Get
                Return _F4000ab
            End Get
            Set
                _F4000ab = Value
            End Set
        End Property
        Public Property F8000ab As Integer
            Get
                Return _F8000ab
            End Get
            Set
                _F8000ab = Value
            End Set
        End Property
        ''' <summary>
        ''' Last property of objBKR, holding whatever string the caller assigns.
        ''' </summary>
        Public Property DLLVERSION As String
            Get
                Return _DLLVERSION
            End Get
            Set
                _DLLVERSION = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds the union of objBKQ and objBKR: D, plus B, H and L, plus both nine-value blocks, with
    ''' the shared members under the same names and types. Being unrelated by inheritance, an objBK
    ''' cannot be passed where an objBKQ or objBKR is expected; its values have to be copied across.
    ''' </summary>
    Public Class objBK

        Private _MODELO As String
        Private _CODIGO As String
        Private _TEXTO As String
        ''' <summary>
        ''' Unlike the other two records, this one can carry D and B, H, L at once. Nothing requires
        ''' either group to be filled, so unused ones stay at 0.
        ''' </summary>
        Private _D As Integer
        Private _B As Integer
        Private _H As Integer
        Private _L As Integer
        Private _AREA As Double
        Private _LIBRE As Double
        Private _PESO As Integer
        Private _EJECUTA As String
        Private _ACTUADOR As String
        Private _ASG As String
        Private _VS As Decimal
        Private _VZU As Integer
        Private _AP As Integer
        Private _LWAstr As Integer
        Private _F63str As Integer
        Private _F125str As Integer
        Private _F250str As Integer
        Private _F500str As Integer
        Private _F1000str As Integer
        Private _F2000str As Integer
        Private _F4000str As Integer
        Private _F8000str As Integer
        Private _LWAab As Integer
        Private _F63ab As Integer
        Private _F125ab As Integer
        Private _F250ab As Integer
        Private _F500ab As Integer
        Private _F1000ab As Integer
        Private _F2000ab As Integer
        Private _F4000ab As Integer
        Private _F8000ab As Integer
        Private _DLLVERSION As String

        ''' <summary>
        ''' These properties behave exactly as their counterparts in objBKQ and objBKR: no
        ''' validation, no derived values, and defaults of Nothing or 0 until set.
        ''' </summary>
        Public Property MODELO As String
            Get
                Return _MODELO
            End Get
            Set
                _MODELO = Value
            End Set
        End Property
        Public Property CODIGO As String
            Get
                Return _CODIGO
            End Get
            Set
                _CODIGO = Value
            End Set
        End Property
        Public Property TEXTO As String
            Get
                Return _TEXTO
            End Get
            Set
                _TEXTO = Value
            End Set
        End Property
        Public Property D As Integer
            Get
                Return _D
            End Get
            Set
                _D = Value
            End Set
        End Property
        Public Property B As Integer
            Get
                Return _B
            End Get
            Set
                _B = Value
            End Set
        End Property
        Public Property H As Integer
            Get
                Return _H
            End Get
            Set
                _H = Value
            End Set
        End Property
        Public Property L As Integer
            Get
                Return _L
            End Get
            Set
                _L = Value
            End Set
        End Property
        Public Property AREA As Double
            Get
                Return _AREA
            End Get
            Set
                _AREA = Value
            End Set
        End Property
        Public Property LIBRE As Double
            Get
                Return _LIBRE
            End Get
            Set
                _LIBRE = Value
            End Set
        End Property
        Public Property PESO As Integer
            Get
                Return _PESO
            End Get
            Set
                _PESO = Value
            End Set
        End Property
        Public Property EJECUTA As String
            Get
                Return _EJECUTA
            End Get
            Set
                _EJECUTA = Value
            End Set
        End Property
        Public Property ACTUADOR As String
            Get
                Return _ACTUADOR
            End Get
            Set
                _ACTUADOR = Value
            End Set
        End Property
        Public Property ASG As String
            Get
                Return _ASG
            End Get
            Set
                _ASG = Value
            End Set
        End Property
        ''' <summary>
        ''' VS keeps Decimal here too, so a value copied from objBKQ or objBKR transfers with no
        ''' conversion and no loss.
        ''' </summary>
        Public Property VS As Decimal
            Get
                Return _VS
            End Get
            Set
                _VS = Value
            End Set
        End Property
        Public Property VZU As Integer
            Get
                Return _VZU
            End Get
            Set
                _VZU = Value
            End Set
        End Property
        Public Property AP As Integer
            Get
                Return _AP
            End Get
            Set
                _AP = Value
            End Set
        End Property
        ''' <summary>
        ''' Start of the "str" block. It sits beside the "ab" block starting at LWAab, and the two
        ''' are never compared or combined by this class.
        ''' </summary>
        Public Property LWAstr As Integer
            Get
                Return _LWAstr
            End Get
            Set
                _LWAstr = Value
            End Set
        End Property
        Public Property F63str As Integer
            Get
                Return _F63str
            End Get
            Set
                _F63str = Value
            End Set
        End Property
        Public Property F125str As Integer
            Get
                Return _F125str
            End Get
            Set
                _F125str = Value
            End Set
        End Property
        Public Property F250str As Integer
            Get
                Return _F250str
            End Get
            Set
                _F250str = Value
            End Set
        End Property
        Public Property F500str As Integer
            Get
                Return _F500str
            End Get
            Set
                _F500str = Value
            End Set
        End Property
        Public Property F1000str As Integer
            Get
                Return _F1000str
            End Get
            Set
                _F1000str = Value
            End Set
        End Property
        Public Property F2000str As Integer
            Get
                Return _F2000str
            End Get
            Set
                _F2000str = Value
            End Set
        End Property
        Public Property F4000str As Integer
            Get
                Return _F4000str
            End Get
            Set
                _F4000str = Value
            End Set
        End Property
        Public Property F8000str As Integer
            Get
                Return _F8000str
            End Get
            Set
                _F8000str = Value
            End Set
        End Property
        ''' <summary>
        ''' Start of the "ab" block. It is present only in this class and objBKR, so a copy from an
        ''' objBKQ leaves all nine of these at 0.
        ''' </summary>
        Public Property LWAab As Integer
            Get
                Return _LWAab
            End Get
            Set
                _LWAab = Value
            End Set
        End Property
        Public Property F63ab As Integer
            Get
                Return _F63ab
            End Get
            Set
                _F63ab = Value
            End Set
        End Property
        Public Property F125ab As Integer
            Get
                Return _F125ab
            End Get
            Set
                _F125ab = Value
            End Set
        End Property
        Public Property F250ab As Integer
            Get
                Return _F250ab
            End Get
            Set
                _F250ab = Value
            End Set
        End Property
        Public Property F500ab As Integer
            Get
                Return _F500ab
            End Get
            Set
                _F500ab = Value
            End Set
        End Property
        Public Property F1000ab As Integer
            Get
                Return _F1000ab
            End Get
            Set
                _F1000ab = Value
            End Set
        End Property
        Public Property F2000ab As Integer
            Get
                Return _F2000ab
            End Get
            Set
                _F2000ab = Value
            End Set
        End Property
        Public Property F4000ab As Integer
            Get
                Return _F4000ab
            End Get
            Set
                _F4000ab = Value
            End Set
        End Property
        Public Property F8000ab As Integer
            Get
                Return _F8000ab
            End Get
            Set
                _F8000ab = Value
            End Set
        End Property
        ''' <summary>
        ''' Final property, a plain string holder like its counterparts in the other two classes.
        ''' </summary>
        Public Property DLLVERSION As String
            Get
                Return _DLLVERSION
            End Get
            Set
                _DLLVERSION = Value
            End Set
        End Property

    End Class

End Namespace
