Namespace Reguladores

    ''' <summary>
    ''' Same as AlturasModeloParamsDTO, but the search is fixed by Altura instead of Base.
    ''' </summary>
    Public Class BasesModeloParamsDTO
        Inherits ModeloParamsDTO

        Public Property Altura As Integer

        ''' <summary>
        ''' Motor tag (Siemens tag)
        ''' </summary>
        ''' <returns></returns>
        Public Property Motor As String
    End Class
End Namespace
