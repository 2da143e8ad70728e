' Plain data holders with no logic: objCombi carries the fields every kind shares, and
' objCombiDQJ, objCombiPIL and objCombiDSC each inherit them and add a few string fields of their
' own. Nothing is validated or computed here; values come from whatever code fills the properties.
Namespace Combi

''' <summary>
''' Until they are set, numeric properties read as zero and string properties as Nothing, so callers
''' cannot tell an unset value from a real zero.
''' </summary>
Public Class objCombi
    Public Property MODELO As String
    Public Property NW As Integer
    Public Property L As Integer
    Public Property AIRE As String
    Public Property VZU As Integer                                 'Ventilador zuluft
    Public Property VAB As Integer                                 'Ventilador abluft
    Public Property LWA As Integer
    Public Property LWAzu As Integer
    Public Property LWAab As Integer
    Public Property APTzu As Integer
    Public Property APTab As Integer
    ''' <summary>
    ''' X through TV are Decimal while PRECIO is Double, so arithmetic mixing them needs a
    ''' conversion under Option Strict.
    ''' </summary>
    Public Property X As Decimal
    Public Property Y As Decimal
    Public Property VMAX As Decimal
    Public Property VMit As Decimal
    Public Property ATH As Decimal
    Public Property XKR As Decimal
    Public Property ATK As Decimal
    Public Property YH As Decimal
    Public Property I As Decimal
    Public Property TV As Decimal
    Public Property PRECIO As Double
    Public Property PG As String
    Public Property DLLVERSION As String
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property SK_CODIGO As String
    Public Property SK_TEXTO As String

End Class

Public Class objCombiDQJ
    Inherits objCombi
    ''' <summary>
    ''' PLACA, SAKCOMPUERTA and SAKJUNTA are declared again in objCombiPIL, not on the base, so code
    ''' holding an objCombi reference must cast before reaching them.
    ''' </summary>
    Public Property LAMAS As String
    Public Property PLACA As String
    Public Property SAKCOMPUERTA As String
    Public Property SAKJUNTA As String
End Class

Public Class objCombiPIL
    Inherits objCombi
    Public Property PLACA As String
    Public Property SAKCOMPUERTA As String
    Public Property SAKJUNTA As String
End Class

Public Class objCombiDSC
    Inherits objCombi
    ''' <summary>
    ''' LAMAS matches objCombiDQJ only by name; it is a separate declaration.
    ''' </summary>
    Public Property LAMAS As String
    Public Property Ranuras As String
    Public Property Temperatura As String
    Public Property SAKBOCA As String
End Class

End Namespace
