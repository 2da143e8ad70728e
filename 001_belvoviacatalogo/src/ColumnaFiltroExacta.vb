''' <summary>
''' The same column test for frmKWBx.FiltroSi and frmCOMBIDQJ.FiltroSi, where the filter name must
''' match the column's name case for case: nombre holds the grid column's name and esColumna tells
''' whether a filter name is that column.
''' </summary>
Friend Class ColumnaFiltroExacta
    Public nombre As String

    Public Function esColumna(campo As String) As Boolean
        Return campo = nombre
    End Function
End Class
