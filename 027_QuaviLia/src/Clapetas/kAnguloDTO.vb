Namespace Clapetas
    ''' <summary>
    ''' Pressure-loss constants a, b of the blade angle band that ends at Grados.
    ''' </summary>
    Public Class kAnguloDTO
        Public Property Grados As Integer
        Public Property a As Double
        Public Property b As Double
    End Class
End Namespace
