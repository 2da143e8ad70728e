' Shared acoustic and airflow arithmetic for the silencer calculation, with no instance state. DB
' and DBA add eight octave-band levels by energy, DBA after shifting each band by its fp offset,
' and pb10 does the same for two levels. atenuaFrArea corrects a value by the cross-section B·H,
' reading a table of areas and offsets and filling the gaps through interpolar. VVarea converts
' both ways between two airflow quantities.
Imports System.Xml

Namespace Global.PelnoNia.calculo
    Public Class clsGeneral

#Region "Variables"


#End Region


        ''' <summary>
        ''' What the silencer calculation starts from: attenuation only, or the flow, speed, pressure
        ''' drop or sound level that the user gives.
        ''' </summary>
        Public Enum Calculado
            directo = 0
            vzu = 1
            vs = 2
            apt = 3
            lwa = 4
        End Enum

#Region "Constantes"

        ' Tabla ponderación "A"
        Public Const fp63 As Double = -26.2
        Public Const fp125 As Double = -16.1
        Public Const fp250 As Double = -8.6
        Public Const fp500 As Double = -3.2
        Public Const fp1000 As Double = 0.0
        Public Const fp2000 As Double = 1.2
        Public Const fp4000 As Double = 1.0
        Public Const fp8000 As Double = -1.1
#End Region


#Region "Funciones y Métodos Públicos"


        ' suma decibelios Octava
        Public Function DB(ByVal f63 As Double, f125 As Double, f250 As Double, f500 As Double, f1000 As Double, f2000 As Double, f4000 As Double, f8000 As Double) As Integer
            ' laSuma stays 0 when the sum fails, so any exception returns 0 instead of
            ' propagating.
            Dim laSuma As Integer
            Try
                ' Eight bands of 60 dB give 60 + 10·log10(8) ≈ 69.03, returned as 69.
                laSuma = Math.Round(10 * Math.Log10(Math.Pow(10, (f63) / 10) + Math.Pow(10, (f125) / 10) + Math.Pow(10, (f250) / 10) + Math.Pow(10, (f500) / 10) + Math.Pow(10, (f1000) / 10) + Math.Pow(10, (f2000) / 10) + Math.Pow(10, (f4000) / 10) + Math.Pow(10, (f8000) / 10)), 0)
            Catch ex As Exception
            End Try
            Return laSuma
        End Function

        ' suma decibelios A
        Public Function DBA(ByVal f63 As Double, f125 As Double, f250 As Double, f500 As Double, f1000 As Double, f2000 As Double, f4000 As Double, f8000 As Double) As Integer
            Dim laSuma As Integer
            Try
                ' A flat 60 dB in every band sums to about 66.99 after weighting, so the result is
                ' 67.
                laSuma = Math.Round(10 * Math.Log10(Math.Pow(10, (f63 + fp63) / 10) + Math.Pow(10, (f125 + fp125) / 10) + Math.Pow(10, (f250 + fp250) / 10) + Math.Pow(10, (f500 + fp500) / 10) + Math.Pow(10, (f1000 + fp1000) / 10) + Math.Pow(10, (f2000 + fp2000) / 10) + Math.Pow(10, (f4000 + fp4000) / 10) + Math.Pow(10, (f8000 + fp8000) / 10)), 0)
            Catch ex As Exception

            End Try
            Return laSuma
        End Function

        ' ajustar fr por area
        Public Function atenuaFrArea(ByVal valorFr As Double, B As Double, H As Double) As Integer

            Dim laArea As Double = (B * H) / 1000000 'area en m2

            ' Areas above 10 m² are held at 10, the last table row, so the loop always ends on a
            ' row.
            laArea = If(laArea > 10, 10, laArea) 'Si lo calculado es mayot a 10 = 10

            ' Each row is an area in m² and an offset; the loop relies on the rows being in
            ' ascending area order.
            Dim matriz(,) As Double = New Double(,) {{0.04, -14}, {0.053, -13}, {0.1, -10}, {0.2, -7}, {0.25, -6},
                                  {0.3, -5}, {0.4, -4}, {0.5, -3}, {0.8, -1}, {1, 0},
                                  {1.5, 2}, {2, 3}, {2.5, 4}, {4.1, 6}, {8, 9}, {10, 10}}
            Dim retorno As Integer
            ' PADT
            laArea = If(laArea < 0.04, 0.04, laArea)

            For i = 0 To 16
                If laArea = matriz(i, 0) Then
                    ' An exact area match adds that row's offset, floored at 0: 0.25 m² with
                    ' valorFr 4 gives 4 − 6 = −2, returned as 0.
                    retorno = Math.Round(If(valorFr + matriz(i, 1) >= 0, valorFr + matriz(i, 1), 0), 0)
                    Exit For

                ElseIf matriz(i, 0) > laArea Then

                    ' Between rows the offset is interpolated and rounded to a whole number: 600 ×
                    ' 600 gives 0.36 m², offset −5 + 0.6 × 1 = −4.4 → −4, so valorFr 10 returns 6.
                    Dim salir As Double = (valorFr + interpolar(laArea, matriz(i - 1, 0), matriz(i, 0), matriz(i - 1, 1), matriz(i, 1)))
                    If salir > 0 Then
                        retorno = salir
                    Else
                        retorno = 0
                    End If
                    Exit For

                End If


            Next

            Return retorno

        End Function





        ' interpolar
        Public Function interpolar(ByVal X As Double, Xuno As Double, Xdos As Double, Yuno As Double, Ydos As Double, Optional decimales As Integer = 0) As Double
            ' Straight-line interpolation through (Xuno, Yuno) and (Xdos, Ydos), rounded to
            ' decimals places, which gives whole numbers by default.
            Dim aux As Double = Math.Round(Yuno + (((X - Xuno) / (Xdos - Xuno)) * (Ydos - Yuno)), decimales)
            Return aux
        End Function

        Public Function pb10(ByVal x1 As Double, x2 As Double) As Double
            ' Energy sum of two levels, kept to one decimal: 60 and 60 give 63.0.
            Dim laSuma As Double = 10 * Math.Log10(Math.Pow(10, (x1) / 10) + Math.Pow(10, (x2) / 10))
            Return Math.Round(laSuma, 1)
        End Function


        ' nunca por debajo de cero
        Public Function masDeCero(ByVal valor As Double) As Double
            ' Zero and negative values both return 0.
            Return If(valor > 0, valor, 0)
        End Function


        'Pasa V/V de m2 a seg par que aire entrando con V/V m2 caudal de V/V s pero metros cúbicos
        Public Function VVarea(ByVal area As Double, ByVal valor As Double, Optional ByVal tipo As Integer = 0) As Double

            ' The two tipo branches are inverses: area 100000 with valor 2 gives 720 for tipo 0,
            ' and 720 with any other tipo gives back 2.0.
            Return Math.Round(If(tipo = 0, area / 1000 * valor * 3.6, valor * 1000 / (area * 3.6)), If(tipo = 0, 0, 1))

        End Function







#End Region


    End Class

End Namespace
