''' <summary>
''' Holds the name of the grid column being filtered; vfFVariables is the predicate that tells
''' whether a filterable field name is that column.
''' </summary>
Public Class fltrDatagrid
    Public Property ColumnDataName As String

    Public Function vfFVariables(ByVal campo As String) As Boolean
        Return campo = ColumnDataName
    End Function
End Class
