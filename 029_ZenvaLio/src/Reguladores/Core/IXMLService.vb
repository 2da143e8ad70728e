' Declares one member that opens a resource by name and returns it as a readable Stream.
Namespace Reguladores.Core
Public Interface IXMLService
    Function loadXML(resourceName As String) As System.IO.Stream
End Interface
End Namespace
