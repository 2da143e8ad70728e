' Contract for a picture source with size, resource name, several text inputs and a read-only
' Bitmap.
Imports System.Drawing

Public Interface IAqsPic
    Property h As Integer
    Property Literal As String
    ReadOnly Property miImage As Bitmap
    Property Modelo As String
    Property Pedido As String
    Property Recurso As String
    Property w As Integer
End Interface
