''' <summary>
''' Carries eight text fields as plain read-write properties with no validation; each stays Nothing
''' until assigned.
''' </summary>
Public Class TmpFilDTO

    Public Property Codigo As String
    Public Property Tipo As String
    Public Property Tamano As String
    Public Property Marco As String
    Public Property Clase As String
    Public Property Junta As String
    Public Property Proteccion As String
    Public Property Prueba As String

End Class
