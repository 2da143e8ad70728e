Namespace XMLServices
Public Class XMLService
    Implements IXMLService
    'LEE UN CONCRETO RECURSO, LO CARGA EN STREAM Y LO DEVUELVE
    Public Function loadXML(resourceName As String) As IO.Stream Implements IXMLService.loadXML
        Dim strReturn As IO.Stream = Nothing
        Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        ' Returns Nothing when no embedded resource has this exact, case-sensitive name. The
        ' caller disposes the stream.
        strReturn = assembly.GetManifestResourceStream(resourceName)
        Return strReturn
    End Function

End Class
End Namespace
