' Defines one operation that returns a named resource as a Stream.
Namespace XMLServices
Public Interface IXMLService

    Function loadXML(resourceName As String) As IO.Stream

End Interface
End Namespace
