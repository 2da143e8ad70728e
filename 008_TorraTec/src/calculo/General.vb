' Holds the decibel arithmetic the calculations share: energetic summing of band levels, plain or
' A-weighted, and attenuation of a level by opening area through a table with linear
' interpolation. It also floors DataRow columns chosen by name and rounds with sentinel values. No
' state is kept, and atenuaFrArea relies on interpolar.
Namespace calculo
  Public Class General
    ''' <summary>
    ''' A-weighting corrections in dB for the octave bands 63 Hz to 8 kHz, added per band by DBA.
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
    ''' Energetic sum 10·log10(Σ10^(L/10)) rounded to whole dB; eight bands of 70 give 79.03,
    ''' returned as 79. If anything throws, 0 is returned.
    ''' </summary>
    Public Function DB(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double, ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double, ByVal f4000 As Double, ByVal f8000 As Double) As Integer
      Dim valor As Integer
      Try
        valor = Math.Round(((10 * Math.Log10(10 ^ ((f63) / 10) + 10 ^ ((f125) / 10) + 10 ^ ((f250) / 10) + 10 ^ ((f500) / 10) + 10 ^ ((f1000) / 10) + 10 ^ ((f2000) / 10) + 10 ^ ((f4000) / 10) + 10 ^ ((f8000) / 10)))), 0)
      Catch ex As Exception
      End Try
      Return valor
    End Function

    ''' <summary>
    ''' As DB, but each band is first shifted by its A-weighting constant.
    ''' </summary>
    Public Function DBA(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double, ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double, ByVal f4000 As Double, ByVal f8000 As Double) As Integer
      Dim valor As Integer
      Try
        valor = Math.Round(((10 * Math.Log10(10 ^ ((f63 + fp63) / 10) + 10 ^ ((f125 + fp125) / 10) + 10 ^ ((f250 + fp250) / 10) + 10 ^ ((f500 + fp500) / 10) + 10 ^ ((f1000 + fp1000) / 10) + 10 ^ ((f2000 + fp2000) / 10) + 10 ^ ((f4000 + fp4000) / 10) + 10 ^ ((f8000 + fp8000) / 10)))), 0)
      Catch ex As Exception
      End Try
      Return valor
    End Function

    ''' <summary>
    ''' Takes B×H as mm², converts it to m², clamps it to 0.04–10 and adds the table offset for that
    ''' area to valorFr, never returning below zero.
    ''' </summary>
    Public Function atenuaFrArea(ByVal valorFr As Double, ByVal B As Double, ByVal H As Double) As Integer
      Dim valor As Integer
      Dim areaM2 As Double
      Dim limit As Double

      Dim atenua(,) As Double

      areaM2 = B * H / 1000000

      limit = IIf(areaM2 > 10, 10, areaM2)

      ' Rows are {m², dB offset} in ascending area; the loop stops at the first row that reaches
      ' the area.
      atenua = New Double(,) {{0.04, -14}, {0.053, -13}, {0.1, -10}, {0.2, -7}, {0.25, -6}, {0.3, -5},
                              {0.4, -4}, {0.5, -3}, {0.8, -1}, {1, 0}, {1.5, 2}, {2, 3}, {2.5, 4}, {4.1, 6},
                              {8, 9}, {10, 10}}

      If (limit < 0.04) Then
        limit = 0.04
      End If

      For index = 0 To 16
        If (limit = atenua(index, 0)) Then
          valor = Math.Round(IIf((valorFr + atenua(index, 1)) >= 0, valorFr + atenua(index, 1), 0), 0)
          Exit For
        ElseIf (atenua(index, 0) > limit) Then
          Dim valinterpolado As Double
          valinterpolado = valorFr + interpolar(limit, atenua(index - 1, 0), atenua(index, 0), atenua(index - 1, 1), atenua(index, 1), 0)
          If valinterpolado > 0 Then
            valor = Math.Round(valinterpolado)
          Else
            valor = 0
          End If
          Exit For
        End If
      Next
      Return valor
    End Function

    ''' <summary>
    ''' Raises in place to limite any value in a column whose name starts with F and ends with STR,
    ''' ignoring case; fijaAB and fijarGen do the same for other suffixes.
    ''' </summary>
    Public Sub fijaSTR(ByRef laFila As DataRow, ByVal limite As Integer)
      For Each col As DataColumn In laFila.Table.Columns
        If (col.ColumnName.Length > 2 AndAlso col.ColumnName.ToString.Substring(0, 1).ToUpper() = "F" AndAlso
            col.ColumnName.ToString.Substring(col.ColumnName.Length - 3, 3).ToUpper() = "STR") Then
          If (laFila.Item(col.ColumnName) < limite) Then
            laFila.Item(col.ColumnName) = limite
          End If
        End If
      Next
    End Sub

    Public Sub fijaAB(ByRef laFila As DataRow, ByVal limite As Integer)
      For Each col As DataColumn In laFila.Table.Columns
        If (col.ColumnName.Length > 2 AndAlso col.ColumnName.ToString.Substring(0, 1).ToUpper() = "F" AndAlso
            col.ColumnName.ToString.Substring(col.ColumnName.Length - 2, 2).ToUpper() = "AB") Then
          If (laFila.Item(col.ColumnName) < limite) Then
            laFila.Item(col.ColumnName) = limite
          End If
        End If
      Next
    End Sub

    Public Sub fijarGen(ByRef laFila As DataRow, ByVal fin As String, ByVal limite As Integer)
      For Each col As DataColumn In laFila.Table.Columns
        If (col.ColumnName.Length > 2 AndAlso col.ColumnName.ToString.Substring(0, 1).ToUpper() = "F" AndAlso
            col.ColumnName.ToString.EndsWith(fin.ToLower(), StringComparison.OrdinalIgnoreCase)) Then
          If (laFila.Item(col.ColumnName) < limite) Then
            laFila.Item(col.ColumnName) = limite
          End If
        End If
      Next
    End Sub

    ''' <summary>
    ''' Energetic sum of two levels; 60 and 50 give 60.4.
    ''' </summary>
    Public Function pb10(ByVal x1 As Double, ByVal x2 As Double, Optional ByVal decimales As Integer = 1) As Double
      Return Math.Round(10 * Math.Log10(10 ^ (x1 / 10) + 10 ^ (x2 / 10)), decimales)
    End Function

    Public Function interpolar(ByVal X As Double, ByVal Xuno As Double, ByVal Xdos As Double, ByVal Yuno As Double, ByVal Ydos As Double, Optional ByVal decimales As Integer = 0) As Double
      Return Math.Round(Yuno + ((X - Xuno) / (Xdos - Xuno)) * (Ydos - Yuno), decimales)
    End Function

    ''' <summary>
    ''' With tipo 0 this returns area/1000·valor·3.6 to whole units; any other tipo inverts it to
    ''' one decimal. So area 500 maps 2 to 4 (3.6 before rounding).
    ''' </summary>
    Public Function VVarea(ByVal area As Double, ByVal valor As Double, Optional ByVal tipo As Integer = 0) As Double
      Dim res As Double
      Dim areaActual As Double
      If tipo = 0 Then
        areaActual = (area / 1000)
        res = areaActual * valor * 3.6
      Else
        res = valor * 1000 / (area * 3.6)
      End If
      Return Math.Round(res, IIf(tipo = 0, 0, 1))
    End Function

    ''' <summary>
    ''' Rounds X, but returns ±999999 when it rounds outside Int32, which also catches infinities,
    ''' and −1000000 when it rounds to zero or is NaN; 0.004 at 2 decimals gives −1000000.
    ''' </summary>
    Public Function miRedondeo(ByVal X As Double, Optional ByVal decimales As Integer = 0) As Double
      If (Math.Round(X, decimales) < Int32.MinValue) Then X = -999999
      If (Math.Round(X, decimales) > Int32.MaxValue) Then X = 999999
      If (Math.Round(X, decimales) = 0) Then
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
