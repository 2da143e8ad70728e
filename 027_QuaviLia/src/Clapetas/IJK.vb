' Extends IClapetas with Bases and Alturas string arrays that, unlike IHK's, take no argument.
Namespace Clapetas
Public Interface IJK
    Inherits IClapetas
    ReadOnly Property Bases As String()
    ReadOnly Property Alturas As String()
End Interface
End Namespace
