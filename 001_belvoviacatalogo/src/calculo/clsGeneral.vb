' Combines eight octave-band levels in dB, 63 Hz to 8 kHz, into one integer level, either
' unweighted (DB) or shifted by the per-band constants (DBA). Each band is turned into linear
' power with 10^(L/10), the powers are summed, and the result is 10·log10 of the total. The other
' helpers stand alone, except that atenuaFrArea uses interpolar between its table rows.
Option Compare Text
Namespace calculo
Public Class clsGeneral
    ' ver curvas ponderación
    Public Const fp63 As Double = -26.2
    Public Const fp125 As Double = -16.1
    Public Const fp250 As Double = -8.6
    Public Const fp500 As Double = -3.2
    Public Const fp1000 As Double = 0
    Public Const fp2000 As Double = +1.2
    Public Const fp4000 As Double = +1.0
    Public Const fp8000 As Double = -1.1
    ''' <summary>
    ''' Example: eight bands at 60 dB give 10^6 each, summing to 8,000,000, and 10·log10 of that is
    ''' 69.03, returned as 69. Each term is rounded to one decimal, so very low bands add nothing.
    ''' If all of them round to 0, Log10 gives negative infinity, CInt throws and the empty Catch
    ''' returns 0.
    ''' </summary>
    Public Function DB(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double, ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double, ByVal f4000 As Double, ByVal f8000 As Double) As Integer
        Try
            f63 = CDbl(IIf(10 ^ (f63 / 10) < 0, 0, Math.Round(10 ^ (f63 / 10), 1)))
            f125 = CDbl(IIf(10 ^ (f125 / 10) < 0, 0, Math.Round(10 ^ (f125 / 10), 1)))
            f250 = CDbl(IIf(10 ^ (f250 / 10) < 0, 0, Math.Round(10 ^ (f250 / 10), 1)))
            f500 = CDbl(IIf(10 ^ (f500 / 10) < 0, 0, Math.Round(10 ^ (f500 / 10), 1)))
            f1000 = CDbl(IIf(10 ^ (f1000 / 10) < 0, 0, Math.Round(10 ^ (f1000 / 10), 1)))
            f2000 = CDbl(IIf(10 ^ (f2000 / 10) < 0, 0, Math.Round(10 ^ (f2000 / 10), 1)))
            f4000 = CDbl(IIf(10 ^ (f4000 / 10) < 0, 0, Math.Round(10 ^ (f4000 / 10), 1)))
            f8000 = CDbl(IIf(10 ^ (f8000 / 10) < 0, 0, Math.Round(10 ^ (f8000 / 10), 1)))

            Return CInt(Math.Round(10 * Math.Log10(f63 + f125 + f250 + f500 + f1000 + f2000 + f4000 + f8000), 0))
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Example: 80 dB at 63 Hz enters the sum as 53.8 dB, while the 1000 Hz band is unchanged.
    ''' </summary>
    Public Function DBA(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double, ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double, ByVal f4000 As Double, ByVal f8000 As Double) As Integer
        Try
            f63 = CDbl(IIf(10 ^ ((f63 + fp63) / 10) < 0, 0, Math.Round(10 ^ ((f63 + fp63) / 10), 1)))
            f125 = CDbl(IIf(10 ^ ((f125 + fp125) / 10) < 0, 0, Math.Round(10 ^ ((f125 + fp125) / 10), 1)))
            f250 = CDbl(IIf(10 ^ ((f250 + fp250) / 10) < 0, 0, Math.Round(10 ^ ((f250 + fp250) / 10), 1)))
            f500 = CDbl(IIf(10 ^ ((f500 + fp500) / 10) < 0, 0, Math.Round(10 ^ ((f500 + fp500) / 10), 1)))
            f1000 = CDbl(IIf(10 ^ ((f1000 + fp1000) / 10) < 0, 0, Math.Round(10 ^ ((f1000 + fp1000) / 10), 1)))
            f2000 = CDbl(IIf(10 ^ ((f2000 + fp2000) / 10) < 0, 0, Math.Round(10 ^ ((f2000 + fp2000) / 10), 1)))
            f4000 = CDbl(IIf(10 ^ ((f4000 + fp4000) / 10) < 0, 0, Math.Round(10 ^ ((f4000 + fp4000) / 10), 1)))
            f8000 = CDbl(IIf(10 ^ ((f8000 + fp8000) / 10) < 0, 0, Math.Round(10 ^ ((f8000 + fp8000) / 10), 1)))

            Return CInt(Math.Round(10 * Math.Log10(f63 + f125 + f250 + f500 + f1000 + f2000 + f4000 + f8000), 0))
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Straight line through (Xuno, Yuno) and (Xdos, Ydos), also applied outside that span. With
    ''' the default of zero decimals the result is a whole number, and Xdos must differ from Xuno.
    ''' </summary>
    Public Function interpolar(ByVal X As Double, ByVal Xuno As Double, ByVal Xdos As Double, ByVal Yuno As Double, ByVal Ydos As Double, Optional ByVal decimales As Integer = 0) As Double
        Return Math.Round(Yuno + (X - Xuno) / (Xdos - Xuno) * (Ydos - Yuno), decimales)
    End Function
    ''' <summary>
    ''' Returns valorFr plus a correction looked up by B·H, never below 0.
    ''' </summary>
    Public Function atenuaFrArea(ByVal valorFr As Double, ByVal B As Double, ByVal H As Double) As Integer
        Dim sup As Double
        ' B·H/1,000,000 is capped at 10 here and floored at 0.04 below, matching the first and
        ' last table rows. So index - 1 is never negative and the loop returns by index 15.
        sup = CDbl(IIf(((B * H) / 1000000) > 10, 10, ((B * H) / 1000000)))
        Dim tabla(,) As Double = {{0.04, -14}, {0.053, -13}, {0.1, -10}, {0.2, -7}, {0.25, -6}, {0.3, -5}, {0.4, -4}, {0.5, -3}, {0.8, -1}, {1.0, 0}, {1.5, 2}, {2.0, 3}, {2.5, 4}, {4.1, 6}, {8.0, 9}, {10.0, 10}}
        If sup < 0.04 Then
            sup = 0.04
        End If
        For index = 0 To 16
            If sup = tabla(index, 0) Then
                Return CInt(Math.Round(IIf((valorFr + tabla(index, 1)) >= 0, (valorFr + tabla(index, 1)), 0), 0))
            ElseIf tabla(index, 0) > sup Then
                ' Example: B=1000 and H=600 give 0.6, which falls between rows 0.5→-3 and 0.8→-1.
                ' interpolar yields -2.33, rounded to -2, so valorFr 30 returns 28.
                Dim salir As Double = valorFr + interpolar(sup, tabla(index - 1, 0), tabla(index, 0), tabla(index - 1, 1), tabla(index, 1))
                If salir > 0 Then
                    Return CInt(Math.Round(salir))
                Else
                    Return 0
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Power sum of two levels: 60 dB and 60 dB give 63.0.
    ''' </summary>
    Public Function pb10(x1 As Double, x2 As Double) As Double

        Return Math.Round(10 * Math.Log10(10 ^ (x1 / 10) + 10 ^ (x2 / 10)), 1)
    End Function
    ''' <summary>
    ''' tipo 0 returns area/1000·valor·3.6 as a whole number, and any other tipo solves that
    ''' relation for valor to one decimal. Example: area 500 and valor 2 give 3.6, returned as 4; 4
    ''' fed back with tipo 1 gives 4000/1800 = 2.2.
    ''' </summary>
    Public Function VVarea(ByVal area As Double, ByVal valor As Double, Optional ByVal tipo As Integer = 0) As Double
        Dim v As Double
        If tipo = 0 Then
            v = area / 1000 * valor * (3600 / 1000)
        Else
            v = (valor * 1000) / (area * (3600 / 1000))
        End If
        Return Math.Round(v, IIf(tipo = 0, 0, 1))
    End Function
    ''' <summary>
    ''' Raises to limite, in place, each column whose name starts with F and ends with STR in any
    ''' case, keeping larger values. The length test stops Substring failing on short names.
    ''' </summary>
    Public Sub fijaSTR(ByRef laFila As DataRow, ByVal limite As Integer)
        For Each colu As DataColumn In laFila.Table.Columns
            If (colu.ColumnName.Length > 3) Then
                If (colu.ColumnName.ToString.Substring(0, 1).ToUpper = "F") Then
                    If (colu.ColumnName.ToString.Substring(colu.ColumnName.Length - 3, 3).ToUpper = "STR") Then
                        If laFila(colu.ColumnName) < limite Then
                            laFila(colu.ColumnName) = limite
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same clamp as fijaSTR, for columns whose names start with F and end with AB.
    ''' </summary>
    Public Sub fijaAB(ByRef laFila As DataRow, ByVal limite As Integer)
        For Each colu As DataColumn In laFila.Table.Columns
            If (colu.ColumnName.Length > 2) Then
                If (colu.ColumnName.ToString.Substring(0, 1).ToUpper = "F") Then
                    If (colu.ColumnName.ToString.Substring(colu.ColumnName.Length - 2, 2).ToUpper = "AB") Then
                        If laFila(colu.ColumnName) < limite Then
                            laFila(colu.ColumnName) = limite
                        End If
                    End If
                End If
            End If
        Next
    End Sub

End Class
End Namespace
