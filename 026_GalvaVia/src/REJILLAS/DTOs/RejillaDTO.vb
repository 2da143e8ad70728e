' Extends RejillaBaseDTO with dimensions, options and text settings for one record, as plain
' auto-implemented properties with no logic.
Namespace REJILLAS.DTOs
Public Class RejillaDTO
    Inherits RejillaBaseDTO

    Public Property NW As Integer
    Public Property H As Integer
    Public Property B As Integer
    Public Property L As Integer
    Public Property SEPARA As Double
    Public Property AIRE As String
    ''' <summary>
    ''' This VK hides the inherited VK: a value set through a RejillaDTO variable is not seen
    ''' through a RejillaBaseDTO reference, and the reverse.
    ''' </summary>
    Public Property VK As Double
    Public Property COMPUERTA As Integer
    Public Property MONTAJE As String
    Public Property TEMPERATURA As String
    Public Property LAMAS As String
    Public Property TECHO As String
    Public Property CARAS As Integer
    Public Property RANURAS As Integer
    Public Property SAK As String
    Public Property S As String
    Public Property OPCIONES As String
    Public Property DV As String
    Public Property DS As Integer
    Public Property RS As String
    Public Property SS As String
    Public Property GD As String

End Class
End Namespace
