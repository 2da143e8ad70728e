Option Compare Text

''' <summary>
''' Holds a grid column name for Array.Exists: ars tells whether an entry of a filter list names
''' that column (the file's Option Compare Text makes the test ignore case).
''' </summary>
Public Class fq
    Public arr As String

    Public Function ars(ByVal s As String) As Boolean
        Return s = arr
    End Function
End Class
