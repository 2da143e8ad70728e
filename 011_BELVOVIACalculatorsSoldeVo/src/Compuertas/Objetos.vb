' Declares two data-only classes whose auto-implemented properties carry no validation or methods,
' so values are only stored and returned as assigned. Both classes declare the same members with
' the same names, types and order, and nothing here links them, so a member added to or retyped in
' one must be changed by hand in the other.
Namespace Compuertas

''' <summary>
''' A new instance has every String property as Nothing and every numeric property as zero, so a
''' zero read back cannot be told apart from a value never set.
''' </summary>
Public Class objBSKRPR

    Public Property MODELO As String
    Public Property NW As Integer
    Public Property D As Integer
    Public Property L As Integer
    Public Property AREA As Double
    Public Property LIBRE As Double
    Public Property PESO As Integer
    Public Property EJECUTA As String
    Public Property ACTUADOR As String
    Public Property ASG As String
    ''' <summary>
    ''' VS is the only Decimal property and AREA and LIBRE the only Double ones; every other number
    ''' is an Integer and holds whole values only.
    ''' </summary>
    Public Property VS As Decimal
    Public Property VZU As Integer
    Public Property AP As Integer
    ''' <summary>
    ''' The str group is LWAstr plus eight F-prefixed integers, and the ab group starting at LWAab
    ''' repeats the same eight one for one.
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
    Public Property LWAab As Integer
    Public Property F63ab As Integer
    Public Property F125ab As Integer
    Public Property F250ab As Integer
    Public Property F500ab As Integer
    Public Property F1000ab As Integer
    Public Property F2000ab As Integer
    Public Property F4000ab As Integer
    Public Property F8000ab As Integer
    ''' <summary>
    ''' From CODIGO to the end every property is a String, so any numeric content here is kept as
    ''' text without conversion.
    ''' </summary>
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property DLLVERSION As String
    Public Property TIPO As String
    Public Property EJECUCION As String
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
''' Has the same member list as objBSKRPR but is a separate type, so an instance of one cannot be
''' assigned to a variable of the other without copying properties one by one.
''' </summary>
Public Class objBSKRPREU
    Public Property MODELO As String
    Public Property NW As Integer
    Public Property D As Integer
    Public Property L As Integer
    Public Property AREA As Double
    Public Property LIBRE As Double
    Public Property PESO As Integer
    Public Property EJECUTA As String
    Public Property ACTUADOR As String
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
    ''' <summary>
    ''' As in objBSKRPR, every property from here on is a String left as Nothing until assigned.
    ''' </summary>
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property DLLVERSION As String
    Public Property TIPO As String
    Public Property EJECUCION As String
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
