''' <summary>
''' Column test of frmKWBx.FiltroSi: apo holds the grid column's name, and app, used as the
''' Array.Exists predicate over misFiltros, tells whether a filter name is that column.
''' </summary>
Friend Class ey
    Public apo As String

    Public Function app(campo As String) As Boolean
        Return campo = apo
    End Function
End Class

''' <summary>
''' The same column test for frmCOMBIDQJ.FiltroSi: nombre holds the grid column's name and
''' esColumna tells whether a filter name is that column.
''' </summary>
Friend Class ColumnaFiltroCOMBIDQJ
    Public nombre As String

    Public Function esColumna(campo As String) As Boolean
        Return campo = nombre
    End Function
End Class
