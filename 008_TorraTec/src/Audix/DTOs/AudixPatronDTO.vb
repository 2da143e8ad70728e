' Holds only an integer L and H pair, with no other state.
Imports System.Xml.Serialization

Namespace Audix.DTOs

    Public Class AudixPatronDTO
        Public Property L As Integer
        Public Property H As Integer

    End Class
End Namespace
