Namespace Filtros
    ''' <summary>
    ''' Implementers must also provide every IFiltros member.
    ''' </summary>
    Public Interface IFK
        Inherits IFiltros
        ''' <summary>
        ''' FKAL->Devuelve el array con los limites
        ''' FKW->Devuelve la primera fila y la ultima encontrada en la tabla.
        ''' </summary>
        ''' <param name="tipo">FKAL,FKW...</param>
        ''' <param name="filtro">Filtro al que se le busca los limites TA,SC...</param>
        ''' <param name="nw">NW es el identificador que se usa en los portales/ventanas.....</param>
        Function seeklLinites(ByVal tipo As String, ByVal filtro() As String, Optional ByVal nw As Integer = 0) As Integer()

    End Interface

End Namespace
