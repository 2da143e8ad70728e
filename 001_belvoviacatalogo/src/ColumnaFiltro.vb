Option Compare Text

''' <summary>
''' Column test of the screens' FiltroSi: nombre holds the clicked grid column's name, and
''' esColumna, used as the Array.Exists predicate over misFiltros, tells whether a filter name is
''' that column (the file's Option Compare Text makes the test ignore case).
''' </summary>
Public Class ColumnaFiltro
    Public nombre As String

    Public Function esColumna(campo As String) As Boolean
        Return campo = nombre
    End Function
End Class
