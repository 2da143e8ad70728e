Namespace Filtros
    ''' <summary>
    ''' One filter model as the Filtros table holds it: the filter, its box and its diffuser, each
    ''' with its own code and text.
    ''' </summary>
    <Serializable>
    Public Class FiltroDTO
        Public Property TIPO As String
        Public Property FILTRO As String
        Public Property NW As String
        Public Property AIRE As String
        Public Property VZU As Integer
        Public Property APT As Integer
        Public Property APTDIFUSOR As Integer
        Public Property APTTOTAL As Integer
        Public Property LWADIFUSOR As Integer
        Public Property PRECIO As Double
        Public Property PG As String
        Public Property DLLVERSION As String
        Public Property CODIGO As String
        Public Property TEXTO As String
        Public Property CODIGO_FILTRO As String
        Public Property TEXTO_FILTRO As String
        Public Property CODIGO_CAJA As String
        Public Property TEXTO_CAJA As String
        Public Property CODIGO_DIFUSOR As String
        Public Property TEXTO_DIFUSOR As String
    End Class
End Namespace
