' Contract for opening a named resource and handing back its content as a Stream.
Namespace Difusores.Core

  Public Interface IXMLService
    Function loadXML(resourceName As String) As IO.Stream

  End Interface

End Namespace
