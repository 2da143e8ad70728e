' Two string settings form the base parameter set, which AlturasModeloParamsDTO extends with an
' integer Base and a motor tag.
Namespace Reguladores

    Public Class ModeloParamsDTO
        Public Property Comparador As String
        Public Property Ejecucion As String

    End Class

    Public Class AlturasModeloParamsDTO
        Inherits ModeloParamsDTO

        Public Property Base As Integer
        ''' <summary>
        ''' Motor tag (Siemens tag)
        ''' </summary>
        ''' <returns></returns>
        Public Property Motor As String

    End Class
End Namespace
