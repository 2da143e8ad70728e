' Returns the named embedded resource stream of the executing assembly, or Nothing when no
' resource has that name.
Imports System.IO
Imports System.Reflection

Namespace Difusores.Core

Public Class XMLService
    Implements IXMLService

    Public Function loadXML(resourceName As String) As Stream Implements IXMLService.loadXML
        Dim assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Return assembly.GetManifestResourceStream(resourceName)
    End Function

End Class
End Namespace
