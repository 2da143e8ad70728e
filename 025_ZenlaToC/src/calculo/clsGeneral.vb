' Stateless helpers for sound levels and number formatting: two methods merge eight octave-band
' levels into one rounded total, one of them A-weighted through the fp constants. Others add two
' levels by energy, interpolate linearly, convert valor through an area in either direction, and
' round with marker values for unusable results. No method depends on another or on call order.
Option Strict On
Option Explicit On
Imports Belvovia.Calculators.Extensions
Namespace calculo
Public Class clsGeneral
    Sub New()

    End Sub
    ''' <summary>
    ''' Each level L becomes energy 10^(L/10), rounded to one decimal; the eight energies are summed
    ''' and 10*log10 of the sum is rounded to an integer, so all bands at 70 give 8*10^7 and 79.
    ''' </summary>
    Public Function DB(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double, ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double, ByVal f4000 As Double, ByVal f8000 As Double) As Integer
        Dim resultado As Integer
        Try
            f63 = If(10 ^ (f63 / 10) < 0, 0, Math.Round(10 ^ (f63 / 10), 1))
            f125 = If(10 ^ (f125 / 10) < 0, 0, Math.Round(10 ^ (f125 / 10), 1))
            f250 = If(10 ^ (f250 / 10) < 0, 0, Math.Round(10 ^ (f250 / 10), 1))
            f500 = If(10 ^ (f500 / 10) < 0, 0, Math.Round(10 ^ (f500 / 10), 1))
            f1000 = If(10 ^ (f1000 / 10) < 0, 0, Math.Round(10 ^ (f1000 / 10), 1))
            f2000 = If(10 ^ (f2000 / 10) < 0, 0, Math.Round(10 ^ (f2000 / 10), 1))
            f4000 = If(10 ^ (f4000 / 10) < 0, 0, Math.Round(10 ^ (f4000 / 10), 1))
            f8000 = If(10 ^ (f8000 / 10) < 0, 0, Math.Round(10 ^ (f8000 / 10), 1))
            ' If every energy rounds to 0, the log is negative infinity and CInt throws; the empty
            ' Catch then leaves resultado at 0.
            resultado = CInt(Math.Round(10 * Math.Log10(f63 + f125 + f250 + f500 + f1000 + f2000 + f4000 + f8000), 0))
        Catch ex As Exception
        End Try
        DB = resultado
    End Function
    ''' <summary>
    ''' Per-band corrections matching the standard A-weighting values for octave bands from 63 Hz to
    ''' 8 kHz.
    ''' </summary>
    Public Const fp63 As Double = -26.2
    Public Const fp125 As Double = -16.1
    Public Const fp250 As Double = -8.6
    Public Const fp500 As Double = -3.2
    Public Const fp1000 As Double = 0
    Public Const fp2000 As Double = 1.2
    Public Const fp4000 As Double = 1
    Public Const fp8000 As Double = -1.1
    ''' <summary>
    ''' Same energy sum as DB, but each band is first shifted by its fp correction.
    ''' </summary>
    Public Function DBA(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double, ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double, ByVal f4000 As Double, ByVal f8000 As Double) As Integer
        Dim dB As Integer
        Try
            f63 = If(10 ^ ((f63 + fp63) / 10) < 0, 0, Math.Round(10 ^ ((f63 + fp63) / 10), 1))
            f125 = If(10 ^ ((f125 + fp125) / 10) < 0, 0, Math.Round(10 ^ ((f125 + fp125) / 10), 1))
            f250 = If(10 ^ ((f250 + fp250) / 10) < 0, 0, Math.Round(10 ^ ((f250 + fp250) / 10), 1))
            f500 = If(10 ^ ((f500 + fp500) / 10) < 0, 0, Math.Round(10 ^ ((f500 + fp500) / 10), 1))
            f1000 = If(10 ^ ((f1000 + fp1000) / 10) < 0, 0, Math.Round(10 ^ ((f1000 + fp1000) / 10), 1))
            f2000 = If(10 ^ ((f2000 + fp2000) / 10) < 0, 0, Math.Round(10 ^ ((f2000 + fp2000) / 10), 1))
            f4000 = If(10 ^ ((f4000 + fp4000) / 10) < 0, 0, Math.Round(10 ^ ((f4000 + fp4000) / 10), 1))
            f8000 = If(10 ^ ((f8000 + fp8000) / 10) < 0, 0, Math.Round(10 ^ ((f8000 + fp8000) / 10), 1))
            dB = CInt(Math.Round(10 * Math.Log10(f63 + f125 + f250 + f500 + f1000 + f2000 + f4000 + f8000), 0))
        Catch ex As Exception
        End Try
        DBA = dB
    End Function
    Function pb10(ByVal x1 As Double, ByVal x2 As Double, Optional ByVal decimales As Integer = 1) As Double
        ' Energy sum of two levels: 60 and 60 give 63.0.
        Return Math.Round(10 * Math.Log10(10 ^ (x1 / 10) + 10 ^ (x2 / 10)), decimales)
    End Function
    Function interpolar(ByVal X As Double, ByVal Xuno As Double, ByVal Xdos As Double, ByVal Yuno As Double, ByVal Ydos As Double, Optional decimales As Integer = 0) As Double
        ' Line through (Xuno, Yuno) and (Xdos, Ydos): X=5 with (0,10) and (10,20) gives 15; equal
        ' Xuno and Xdos give NaN or infinity, not an exception.
        Return Math.Round(Yuno + (((X - Xuno) / (Xdos - Xuno)) * (Ydos - Yuno)), decimales)
    End Function

    Public Function VVarea(ByVal area As Double, ByVal valor As Double, Optional tipo As Integer = 0) As Double
        Dim cVV As Double
        If tipo = 0 Then ' VV a portata
            ' Area 500 and valor 2 give 3.6, rounded to 4.
            cVV = (area / 1000) * valor * 3.6
        Else 'portata a VV
            ' Valor 4 and area 500 give 4000/1800, so 2.2.
            cVV = (valor * 1000) / (area * 3.6)
        End If
        Return Math.Round(cVV, If(tipo = 0, 0, 1))
    End Function
    Function miRedondeo(ByVal X As Double, Optional decimales As Integer = 0) As Double
        ' Infinities are clamped here to 999999 or -999999 and never reach the infinity check.
        If Math.Round(X, decimales) < Integer.MinValue Then X = -999999
        If Math.Round(X, decimales) > Integer.MaxValue Then X = 999999
        'X=-1000000 para ver en el listview que son infinitos/notanumber
        If Math.Round(X, decimales) = 0 Then
            X = -1000000
            decimales = 0
        End If
        ' NaN fails every comparison above, so only this check catches it.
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
