' Opens an embedded resource of the executing assembly by its full manifest name; an unknown name
' returns Nothing.
Namespace Clapetas.Ruidos.XMLServices

    Public Class XMLService : Implements IXMLService
        Public Function loadXML(resourceName As String) As System.IO.Stream Implements IXMLService.loadXML
            Return Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
        End Function
    End Class

End Namespace
