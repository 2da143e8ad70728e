' Acoustic helpers: energetic summing of octave-band levels, with or without A-weighting, an area
' correction interpolated from a lookup table, raising level columns of a DataRow to a floor, and
' conversion and rounding helpers. The methods share only the constants, and atenuaFrArea relies
' on interpolar.
Namespace calculo
Public Class General

    ''' <summary>
    ''' Octave-band A-weighting corrections from 63 Hz to 8 kHz, which DBA adds to each band before
    ''' summing.
    ''' </summary>
    Public Const fp63 As Double = -26.2
    Public Const fp125 As Double = -16.1
    Public Const fp250 As Double = -8.6
    Public Const fp500 As Double = -3.2
    Public Const fp1000 As Double = 0.0
    Public Const fp2000 As Double = 1.2
    Public Const fp4000 As Double = +1.0
    Public Const fp8000 As Double = -1.1


    ''' <summary>
    ''' Energetic sum 10·log10(Σ10^(L/10)) rounded to a whole number; e.g. all eight bands at 70
    ''' give 70 + 10·log10(8) ≈ 79.03, so 79. If the result cannot convert to Integer, the exception
    ''' is swallowed and 0 is returned.
    ''' </summary>
    Public Function DB(f63 As Double, f125 As Double, f250 As Double, f500 As Double,
                       f1000 As Double, f2000 As Double, f4000 As Double, f8000 As Double) As Integer

        Try

            DB = Math.Round(10 * Math.Log10(10 ^ (f63 / 10) + 10 ^ (f125 / 10) + 10 ^ (f250 / 10) + 10 ^ (f500 / 10) + 10 ^ (f1000 / 10) + 10 ^ (f2000 / 10) + 10 ^ (f4000 / 10) + 10 ^ (f8000 / 10)), 0)
        
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Same sum as DB, but each band gets its A-weighting first, so 80 at 63 Hz counts as 53.8.
    ''' </summary>
    Public Function DBA(f63 As Double, f125 As Double, f250 As Double, f500 As Double,
                       f1000 As Double, f2000 As Double, f4000 As Double, f8000 As Double) As Integer

        Try

            DBA = Math.Round(10 * Math.Log10(10 ^ ((f63 + fp63) / 10) + 10 ^ ((f125 + fp125) / 10) + 10 ^ ((f250 + fp250) / 10) + 10 ^ ((f500 + fp500) / 10) + 10 ^ ((f1000 + fp1000) / 10) + 10 ^ ((f2000 + fp2000) / 10) + 10 ^ ((f4000 + fp4000) / 10) + 10 ^ ((f8000 + fp8000) / 10)), 0)


        Catch ex As Exception

        End Try


    End Function


    Public Function atenuaFrArea(valorFr As Double, B As Double, H As Double) As Integer

        ' Area is B·H divided by 1,000,000 and capped at 10, the table's last key, so finite
        ' inputs end the search by the last row.
        Dim valorArea As Double = IIf((B * H / 1000 ^ 2) > 10.0, 10, (B * H) / (1000 ^ 2))
        Dim matrizArea As Double(,) = New Double(,) {{0.04, -14},
                                                     {0.053, -13},
                                                     {0.1, -10},
                                                     {0.2, -7},
                                                     {0.25, -6},
                                                     {0.3, -5},
                                                     {0.4, -4},
                                                     {0.5, -3},
                                                     {0.8, -1},
                                                     {1, 0},
                                                     {1.5, 2},
                                                     {2, 3},
                                                     {2.5, 4},
                                                     {4.1, 6},
                                                     {8, 9},
                                                     {10, 10}}

        ' Areas below the first key are raised to it, so row 0 matches exactly and the
        ' interpolation branch never needs row −1.
        If valorArea < 0.04 Then valorArea = 0.04


        For i = 0 To 16
            ' An exact key adds its correction directly, clamped at 0; e.g. B = H = 500 gives
            ' 0.25, and valorFr 50 becomes 44.
            If valorArea = matrizArea(i, 0) Then
                atenuaFrArea = Math.Round(IIf((valorFr + matrizArea(i, 1)) >= 0, (valorFr + matrizArea(i, 1)), 0), 0)
                Exit For

            ElseIf matrizArea(i, 0) > valorArea Then
                Dim NewValfRea As Double
                NewValfRea = valorFr + interpolar(valorArea, matrizArea(i - 1, 0), matrizArea(i, 0), matrizArea(i - 1, 1), matrizArea(i, 1))

                If NewValfRea > 0 Then
                    atenuaFrArea = NewValfRea
                Else
                    atenuaFrArea = 0
                End If
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Raises every column whose name starts with F and ends with STR, ignoring case, to at least
    ''' limite.
    ''' </summary>
    Public Sub fijaSTR(ByRef laFila As DataRow, limite As Integer)

        For Each col As DataColumn In laFila.Table.Columns

            If col.ColumnName.Length > 2 Then

                If col.ColumnName.ToString.Substring(0, 1).ToUpper() = "F" AndAlso col.ColumnName.ToString.Substring(col.ColumnName.Length - 3, 3).ToUpper = "STR" Then

                    If laFila.Item(col.ColumnName) < limite Then
                        laFila.Item(col.ColumnName) = limite
                    End If

                End If

            End If

        Next

    End Sub

    Public Sub fijaAB(ByRef laFila As DataRow, limite As Integer)

        For Each col As DataColumn In laFila.Table.Columns

            If col.ColumnName.Length > 2 Then

                If col.ColumnName.ToString.Substring(0, 1).ToUpper() = "F" AndAlso col.ColumnName.ToString.Substring(col.ColumnName.Length - 2, 2).ToUpper = "AB" Then

                    If laFila.Item(col.ColumnName) < limite Then
                        laFila.Item(col.ColumnName) = limite
                    End If

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Energetic sum of two levels: 60 and 60 give 63.0 at one decimal.
    ''' </summary>
    Public Function pb10(x1 As Double, x2 As Double, Optional decimales As Integer = 1) As Double

        pb10 = Math.Round(10 * Math.Log10(10 ^ (x1 / 10) + 10 ^ (x2 / 10)), decimales)

    End Function
    Function interpolar(X As Double, Xuno As Double, Xdos As Double, Yuno As Double, Ydos As Double, Optional decimales As Integer = 0) As Double

        interpolar = Math.Round(Yuno + (X - Xuno) / (Xdos - Xuno) * (Ydos - Yuno), decimales)

    End Function
    ''' <summary>
    ''' With tipo 0, computes area/1000·valor·3.6 rounded to units (area 500 and valor 2 give 4).
    ''' Any other tipo inverts this to one decimal.
    ''' </summary>
    Function VVarea(area As Double, valor As Double, Optional tipo As Integer = 0) As Double

        If tipo = 0 Then
            VVarea = area / 1000 * valor * 3.6

        Else
            VVarea = (valor * 1000 / (area * 3.6))

        End If

        VVarea = Math.Round(VVarea, IIf(tipo = 0, 0, 1))

    End Function

    ''' <summary>
    ''' Values beyond the Integer range, including ±Infinity, become ±999999. A result that rounds
    ''' to 0, or NaN, becomes −1000000; e.g. 0.004 at two decimals gives −1000000.
    ''' </summary>
    Function miRedondeo(X As Double, Optional decimales As Integer = 0) As Double

        If Math.Round(X, decimales) < Integer.MinValue Then
            X = -999999
        End If

        If Math.Round(X, decimales) > Integer.MaxValue Then
            X = 999999
        End If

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

        miRedondeo = Math.Round(X, decimales)

    End Function

End Class
End Namespace
