' Decibel-style arithmetic on doubles. It covers the energetic sum of eight levels, with or
' without fixed per-band offsets, and an area-keyed attenuation table with linear interpolation
' between its rows. It also covers floors for chosen DataRow columns, a two-way conversion and a
' guarded rounding. The methods share only the constant offsets, and atenuaFrArea calls interpolar
' for areas between table keys. Math.Round is used throughout, so midpoints round to even.
Imports System.Math

Namespace calculo
Public Class General
    ''' <summary>
    ''' Constants added to the matching argument in DBA before summing; fp1000 is zero, so that band
    ''' passes unchanged.
    ''' </summary>
    Private Const fp63 As Double = -26.2
    Private Const fp125 As Double = -16.1
    Private Const fp250 As Double = -8.6
    Private Const fp500 As Double = -3.2
    Private Const fp1000 As Double = 0.0
    Private Const fp2000 As Double = 1.2
    Private Const fp4000 As Double = 1.0
    Private Const fp8000 As Double = -1.1

    ''' <summary>
    ''' Each level x becomes 10^(x/10), the powers are added, and 10·log10 of the total is rounded
    ''' to a whole number; eight zeros give 10·log10(8) ≈ 9.03, returned as 9.
    ''' </summary>
    Public Function DB(f63 As Double, f125 As Double, f250 As Double, f500 As Double, f1000 As Double, f2000 As Double, f4000 As Double, f8000 As Double) As Integer
        Try
            DB = Round(10 * Log10(Pow(10, f63 / 10.0) + Pow(10, f125 / 10.0) + Pow(10, f250 / 10.0) + Pow(10, f500 / 10.0) + Pow(10, f1000 / 10.0) + Pow(10, f2000 / 10.0) + Pow(10, f4000 / 10.0) + Pow(10, f8000 / 10.0)), 0)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same sum as DB after adding each band's constant; 60 in f63 with the rest far lower gives
    ''' about 60 − 26.2 = 33.8, returned as 34.
    ''' </summary>
    Public Function DBA(f63 As Double, f125 As Double, f250 As Double, f500 As Double, f1000 As Double, f2000 As Double, f4000 As Double, f8000 As Double) As Integer
        Try
            DBA = Round(10 * Log10(Pow(10, (f63 + fp63) / 10.0) + Pow(10, (f125 + fp125) / 10.0) + Pow(10, (f250 + fp250) / 10.0) + Pow(10, (f500 + fp500) / 10.0) + Pow(10, (f1000 + fp1000) / 10.0) + Pow(10, (f2000 + fp2000) / 10.0) + Pow(10, (f4000 + fp4000) / 10.0) + Pow(10, (f8000 + fp8000) / 10.0)), 0)
        Catch ex As Exception
        End Try
    End Function

    Public Function atenuaFrArea(valorFr As Double, B As Double, H As Double) As Integer
        Dim area As Double
        Dim atenua(,) As Double
        Dim fr As Integer
        ' B·H is divided by 1,000,000 and capped at 10, the last table key, so larger areas get
        ' the final +10.
        area = IIf(B * H / 1000000.0 > 10, 10, B * H / 1000000.0)


        ' Area keys in column 0 ascend, and the search below relies on that order; column 1 holds
        ' the amount added to valorFr.
        ReDim atenua(15, 1)
        atenua(0, 0) = 0.04 : atenua(0, 1) = -14

        atenua(1, 0) = 0.053 : atenua(1, 1) = -13

        atenua(2, 0) = 0.1 : atenua(2, 1) = -10

        atenua(3, 0) = 0.2 : atenua(3, 1) = -7

        atenua(4, 0) = 0.25 : atenua(4, 1) = -6

        atenua(5, 0) = 0.3 : atenua(5, 1) = -5

        atenua(6, 0) = 0.4 : atenua(6, 1) = -4

        atenua(7, 0) = 0.5 : atenua(7, 1) = -3

        atenua(8, 0) = 0.8 : atenua(8, 1) = -1


        atenua(9, 0) = 1.0 : atenua(9, 1) = 0


        atenua(10, 0) = 1.5 : atenua(10, 1) = 2

        atenua(11, 0) = 2.0 : atenua(11, 1) = 3

        atenua(12, 0) = 2.5 : atenua(12, 1) = 4

        atenua(13, 0) = 4.1 : atenua(13, 1) = 6

        atenua(14, 0) = 8.0 : atenua(14, 1) = 9

        atenua(15, 0) = 10.0 : atenua(15, 1) = 10
        ' Raising small areas to the first key means the bracketing row i − 1 always exists when
        ' interpolating.
        If area < 0.04 Then
            area = 0.04
        End If
        For i = 0 To 16
            If area = atenua(i, 0) Then
                fr = Round(IIf(valorFr + atenua(i, 1) >= 0, valorFr + atenua(i, 1), 0), 0)
                Exit For
            Else
                ' The first key above the area brackets it. For B=300 and H=500 the area is 0.15,
                ' between 0.1 (−10) and 0.2 (−7), and interpolar gives −8.5, which rounds to even
                ' as −8. A valorFr of 50 therefore yields 42, and results of 0 or below become 0.
                If atenua(i, 0) > area Then
                    Dim valor As Double
                    valor = valorFr + interpolar(area, atenua(i - 1, 0), atenua(i, 0), atenua(i - 1, 1), atenua(i, 1))
                    If valor > 0 Then
                        fr = Round(valor, 0)
                    Else
                        fr = 0
                    End If
                    Exit For
                End If
            End If
        Next
        Return fr
    End Function
    ''' <summary>
    ''' Raises to limite any value below it in columns whose name starts with F and ends with STR,
    ''' ignoring case.
    ''' </summary>
    Public Sub fijaSTR(ByRef laFila As System.Data.DataRow, limite As Integer)
        For Each col As System.Data.DataColumn In laFila.Table.Columns
            If col.ColumnName.Length > 2 Then
                If col.ColumnName.ToString.Substring(0, 1).ToUpper = "F" Then
                    If col.ColumnName.ToString.Substring(col.ColumnName.Length - 3, 3).ToUpper = "STR" Then
                        If laFila(col.ColumnName) < limite Then
                            laFila(col.ColumnName) = limite
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same floor as fijaSTR, for F… columns ending in AB.
    ''' </summary>
    Public Sub fijaAB(ByRef laFila As System.Data.DataRow, limite As Integer)
        For Each col As System.Data.DataColumn In laFila.Table.Columns
            If col.ColumnName.Length > 2 Then
                If col.ColumnName.ToString.Substring(0, 1).ToUpper = "F" Then
                    If col.ColumnName.ToString.Substring(col.ColumnName.Length - 2, 2).ToUpper = "AB" Then
                        If laFila(col.ColumnName) < limite Then
                            laFila(col.ColumnName) = limite
                        End If
                    End If
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Energetic sum of two levels; pb10(60, 60) gives 63.0.
    ''' </summary>
    Function pb10(x1 As Double, x2 As Double, Optional decimales As Integer = 1) As Double
        pb10 = Round(10 * Log10(Pow(10, x1 / 10) + Pow(10, x2 / 10)), decimales)
    End Function

    ''' <summary>
    ''' Linear interpolation of Y at X between (Xuno, Yuno) and (Xdos, Ydos), rounded to decimales
    ''' places.
    ''' </summary>
    Function interpolar(X As Double, Xuno As Double, Xdos As Double, Yuno As Double, Ydos As Double, Optional decimales As Integer = 0) As Double
        interpolar = Round(Yuno + ((X - Xuno) / (Xdos - Xuno)) * (Ydos - Yuno), decimales)
    End Function


    ''' <summary>
    ''' tipo 0 gives (area/1000)·valor·3.6 rounded to a whole number, and any other tipo inverts it
    ''' to one decimal: area 2000 with valor 5 gives 36, and back gives 5.0.
    ''' </summary>
    Function VVarea(area As Double, valor As Double, Optional tipo As Integer = 0) As Double
        Dim resultado As Double
        If tipo = 0 Then
            resultado = ((area / 1000) * valor) * 3.6
        Else
            resultado = (valor * 1000) / (area * 3.6)
        End If
        VVarea = Round(resultado, IIf(tipo = 0, 0, 1))
    End Function

    ''' <summary>
    ''' Results beyond the Integer range become ±999999, and results that round to 0 or are NaN
    ''' become −1000000; for example, 0.4 returns −1000000 and 3e9 returns 999999.
    ''' </summary>
    Public Function miRedondeo(X As Double, Optional decimales As Integer = 0) As Double
        If Math.Round(X, decimales) < Integer.MinValue Then X = -999999
        If Math.Round(X, decimales) > Integer.MaxValue Then X = 999999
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
