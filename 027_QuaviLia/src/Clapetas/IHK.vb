' Extends IClapetas with Alturas and Bases string arrays that take a tipo argument.
Namespace Clapetas
Public Interface IHK
    Inherits IClapetas
    ReadOnly Property Alturas(tipo As String) As String()
    ReadOnly Property Bases(tipo As String) As String()
End Interface
End Namespace
