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
''' The same column test for frmCOMBIDQJ.FiltroSi: bse holds the grid column's name and bsf tells
''' whether a filter name is that column.
''' </summary>
Friend Class qg
    Public bse As String

    Public Function bsf(campo As String) As Boolean
        Return campo = bse
    End Function
End Class
