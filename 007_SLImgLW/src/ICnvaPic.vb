' Contract implemented by CnvaPic: size, input strings, resource suffix and composed Bitmap.
Imports System.Drawing

Public Interface ICnvaPic
    Property w As Integer
    Property h As Integer

    Property Codigo As String
    Property Medidas As String
    Property Recurso As String
    ReadOnly Property getImg As Bitmap
End Interface
