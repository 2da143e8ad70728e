' Declares two plain data classes, objBKAEN and objBKPEN, each with the same forty
' auto-implemented read/write properties and no logic of their own. Other code fills and reads
' them as records. They share no base class or interface, so one can't be assigned to the other,
' and a property added to one has to be added to the other by hand to keep them matching.
Imports BELVOVIA.Calculators.Extensions.ColorContar
Namespace Compuertas


    ''' <summary>
    ''' Until a caller sets them, String properties hold Nothing and numeric properties hold zero.
    ''' </summary>
    Public Class objBKAEN
        Public Property MODELO As String
        Public Property B As Integer
        Public Property H As Integer
        Public Property L As Integer
        ''' <summary>
        ''' AREA and LIBRE are stored values, not computed from B, H or L, so callers must keep them
        ''' consistent.
        ''' </summary>
        Public Property AREA As Double
        Public Property LIBRE As Double
        Public Property PESO As Integer
        Public Property ASG As String
        ''' <summary>
        ''' VS is the only Decimal here, so it holds exact decimal values where the Double fields
        ''' may round.
        ''' </summary>
        Public Property VS As Decimal
        Public Property VZU As Integer
        Public Property AP As Integer
        ''' <summary>
        ''' This starts a group of nine values with the suffix "str". Despite the suffix, all nine
        ''' are Integer, not String.
        ''' </summary>
        Public Property LWAstr As Integer
        Public Property F63str As Integer
        Public Property F125str As Integer
        Public Property F250str As Integer
        Public Property F500str As Integer
        Public Property F1000str As Integer
        Public Property F2000str As Integer
        Public Property F4000str As Integer
        Public Property F8000str As Integer
        ''' <summary>
        ''' The "ab" group repeats the nine-member layout of the "str" group, so code that handles
        ''' one group can handle the other.
        ''' </summary>
        Public Property LWAab As Integer
        Public Property F63ab As Integer
        Public Property F125ab As Integer
        Public Property F250ab As Integer
        Public Property F500ab As Integer
        Public Property F1000ab As Integer
        Public Property F2000ab As Integer
        Public Property F4000ab As Integer
        Public Property F8000ab As Integer
        Public Property CODIGO As String
        Public Property TEXTO As String
        Public Property DLLVERSION As String
        Public Property MATERIAL As String
        Public Property BARNIZ As String
        Public Property CLAPETA As String
        Public Property TEMPERATURADISPARO As String
        Public Property ACTUADORES As String
        Public Property ACCESORIOS As String
        Public Property MARCOADICIONAL As String
        Public Property MODULOCAMPO As String
    End Class


    ''' <summary>
    ''' This class has the same members, types and order as objBKAEN.
    ''' </summary>
    Public Class objBKPEN
        Public Property MODELO As String
        Public Property B As Integer
        Public Property H As Integer
        Public Property L As Integer
        Public Property AREA As Double
        Public Property LIBRE As Double
        Public Property PESO As Integer
        Public Property ASG As String
        Public Property VS As Decimal
        Public Property VZU As Integer
        Public Property AP As Integer
        Public Property LWAstr As Integer
        Public Property F63str As Integer
        Public Property F125str As Integer
        Public Property F250str As Integer
        Public Property F500str As Integer
        Public Property F1000str As Integer
        Public Property F2000str As Integer
        Public Property F4000str As Integer
        Public Property F8000str As Integer
        Public Property LWAab As Integer
        Public Property F63ab As Integer
        Public Property F125ab As Integer
        Public Property F250ab As Integer
        Public Property F500ab As Integer
        Public Property F1000ab As Integer
        Public Property F2000ab As Integer
        Public Property F4000ab As Integer
        Public Property F8000ab As Integer
        Public Property CODIGO As String
        Public Property TEXTO As String
        Public Property DLLVERSION As String
        Public Property MATERIAL As String
        Public Property BARNIZ As String
        Public Property CLAPETA As String
        Public Property TEMPERATURADISPARO As String
        Public Property ACTUADORES As String
        Public Property ACCESORIOS As String
        Public Property MARCOADICIONAL As String
        Public Property MODULOCAMPO As String
    End Class


End Namespace
