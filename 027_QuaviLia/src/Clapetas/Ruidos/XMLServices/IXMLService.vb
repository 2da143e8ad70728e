' Contract for opening a named resource as a Stream that RuidosService reads coefficient XML from.
Namespace Clapetas.Ruidos.XMLServices
Public Interface IXMLService
    Function loadXML(resourceName As String) As System.IO.Stream
End Interface
End Namespace
