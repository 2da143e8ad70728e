Namespace calculo
    ''' <summary>
    ''' Airflow conversion and rounding helpers used by the clapeta calculators (taken from part 011's
    ''' calculo.clsGeneral).
    ''' </summary>
    Public Class clsGeneral

        'Pasa V/V de m2 a seg par que aire entrando con V/V m2 caudal de V/V s pero metros cúbicos
        Public Function VVarea(ByVal area As Double, ByVal valor As Double, Optional ByVal tipo As Integer = 0) As Double
            Return Math.Round(If(tipo = 0, area / 1000 * valor * 3.6, valor * 1000 / (area * 3.6)), If(tipo = 0, 0, 1))
        End Function

        Public Function miRedondeo(ByVal X As Double, Optional decimales As Integer = 0) As Double
            ' A value that rounds to zero, NaN or infinity is replaced by the marker -1000000.
            If Math.Round(X, decimales) = 0 Then
                X = -1000000
                decimales = 0
            End If
            If Double.IsNaN(Math.Round(X, decimales)) Then
                X = -1000000
                decimales = 0
            End If
            If Double.IsInfinity(Math.Round(X, decimales)) Then
                X = -1000000
                decimales = 0
            End If
            Return Math.Round(X, decimales)
        End Function

    End Class
End Namespace
