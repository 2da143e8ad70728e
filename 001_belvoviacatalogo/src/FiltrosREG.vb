Option Compare Text

''' <summary>
''' Column-name holders of the regulator forms' FiltroSi: the name of the clicked grid column is
''' set first, and the predicate then tells whether a name of misFiltros is that column, for
''' Array.Exists.
''' </summary>
Friend NotInheritable Class vv
    Public cfn As String
    Public Function cfo(ByVal nombre As String) As Boolean
        Return nombre = cfn
    End Function
End Class

Friend NotInheritable Class vx
    Public cfs As String
    Public Function cft(ByVal nombre As String) As Boolean
        Return nombre = cfs
    End Function
End Class

Friend NotInheritable Class vy
    Public cfu As String
    Public Function cfv(ByVal nombre As String) As Boolean
        Return nombre = cfu
    End Function
End Class

Friend NotInheritable Class wc
    Public cgf As String
    Public Function cgg(ByVal nombre As String) As Boolean
        Return nombre = cgf
    End Function
End Class

Friend NotInheritable Class wf
    Public cgn As String
    Public Function cgo(ByVal nombre As String) As Boolean
        Return nombre = cgn
    End Function
End Class

Friend NotInheritable Class wn
    Public chf As String
    Public Function buscaf(ByVal nombre As String) As Boolean
        Return nombre = chf
    End Function
End Class

Friend NotInheritable Class wu
    Public chx As String
    Public Function chy(ByVal nombre As String) As Boolean
        Return nombre = chx
    End Function
End Class
