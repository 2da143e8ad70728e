' Supplies the acoustic and row helpers of the calculation code. DB, DBA and pb10 add levels
' energetically, DBA first shifting each octave band by its fp offset, and atenuaFrArea corrects a
' band level by an opening area using a lookup table and interpolar. fijaSTR and fijaAB raise
' chosen DataRow columns to a floor, filaXML and filaDupli make all-string copies of a row, and
' miRedondeo rounds while mapping zero, NaN and infinity to a sentinel.
Imports SoldeVo.gen
Imports SoldeVo.datos

Namespace calculo
    Public Class clsGeneral
        'Referente al ruido de la pieza LAS ESPECIFICACIONES DE LA UNE porque aquí se están poniendo Bandas de OCTAVA pero en la Tabla C4, por lo que si quisiera por ejemplo febrero, habría que corregirlo,
        Public Const fp63 As Double = -26.2
        Public Const fp125 As Double = -16.1
        Public Const fp250 As Double = -8.6
        Public Const fp500 As Double = -3.2
        Public Const fp1000 As Double = 0.0
        Public Const fp2000 As Double = 1.2
        Public Const fp4000 As Double = 1
        Public Const fp8000 As Double = -1.1

        ''' <summary>
        ''' Each level L becomes 10^(L/10), the powers are added and 10·log10 turns the total back;
        ''' eight bands all at 60 give about 69.03, returned as 69.
        ''' </summary>
        Public Function DB(f63 As Double, f125 As Double, f250 As Double, f500 As Double, f1000 As Double,
                           f2000 As Double, f4000 As Double, f8000 As Double) As Integer

            Try
                Return Math.Round(10 * Math.Log10(Math.Pow(10, (f63 / 10)) + Math.Pow(10, (f125 / 10)) + Math.Pow(10, (f250 / 10)) + Math.Pow(10, (f500 / 10)) + Math.Pow(10, (f1000 / 10)) + Math.Pow(10, (f2000 / 10)) + Math.Pow(10, (f4000 / 10)) + Math.Pow(10, (f8000 / 10))), 0)
            Catch ex As Exception
            End Try

        End Function

        ''' <summary>
        ''' A level of 60 passed as f63 therefore counts as 33.8, and one passed as f2000 counts as
        ''' 61.2.
        ''' </summary>
        Public Function DBA(f63 As Double, f125 As Double, f250 As Double, f500 As Double, f1000 As Double,
                            f2000 As Double, f4000 As Double, f8000 As Double) As Integer
            Try
                Return Math.Round(10 * Math.Log10(Math.Pow(10, ((f63 + fp63) / 10)) + Math.Pow(10, ((f125 + fp125) / 10)) + Math.Pow(10, ((f250 + fp250) / 10)) + Math.Pow(10, ((f500 + fp500) / 10)) + Math.Pow(10, ((f1000 + fp1000) / 10)) + Math.Pow(10, ((f2000 + fp2000) / 10)) + Math.Pow(10, ((f4000 + fp4000) / 10)) + Math.Pow(10, ((f8000 + fp8000) / 10))), 0)
            Catch ex As Exception
            End Try

        End Function


        ''' <summary>
        ''' B·H/1000000 is capped at 10 and raised to at least 0.04, then matched against the first
        ''' column of matrizAtenua; the second column gives the correction, and a negative result
        ''' returns 0.
        ''' </summary>
        Public Function atenuaFrArea(valorFr As Double, B As Double, H As Double) As Integer
            Dim valor As Double
            Dim matrizAtenua(0 To 15, 0 To 1) As Double

            Dim valorFr1 As Double

            valor = IIf((B * H / 1000000) > 10, 10, B * H / 1000000)

            matrizAtenua(0, 0) = 0.04 : matrizAtenua(0, 1) = -14
            matrizAtenua(1, 0) = 0.053 : matrizAtenua(1, 1) = -13
            matrizAtenua(2, 0) = 0.1 : matrizAtenua(2, 1) = -10
            matrizAtenua(3, 0) = 0.2 : matrizAtenua(3, 1) = -7
            matrizAtenua(4, 0) = 0.25 : matrizAtenua(4, 1) = -6
            matrizAtenua(5, 0) = 0.3 : matrizAtenua(5, 1) = -5
            matrizAtenua(6, 0) = 0.4 : matrizAtenua(6, 1) = -4
            matrizAtenua(7, 0) = 0.5 : matrizAtenua(7, 1) = -3
            matrizAtenua(8, 0) = 0.8 : matrizAtenua(8, 1) = -1
            matrizAtenua(9, 0) = 1 : matrizAtenua(9, 1) = 0
            matrizAtenua(10, 0) = 1.5 : matrizAtenua(10, 1) = 2
            matrizAtenua(11, 0) = 2 : matrizAtenua(11, 1) = 3
            matrizAtenua(12, 0) = 2.5 : matrizAtenua(12, 1) = 4
            matrizAtenua(13, 0) = 4.1 : matrizAtenua(13, 1) = 6
            matrizAtenua(14, 0) = 8 : matrizAtenua(14, 1) = 9
            matrizAtenua(15, 0) = 10 : matrizAtenua(15, 1) = 10


            ' With the area never below row 0, the interpolation branch only runs for i of 1 or
            ' more, so i - 1 stays inside the ascending table.
            If valor < 0.04 Then valor = 0.04

            For i = 0 To 16
                ' B = 500 and H = 1000 give 0.5, which is row 7, so valorFr 40 returns 37.
                If valor = CDbl(matrizAtenua(i, 0)) Then
                    Return Math.Round(IIf((valorFr + matrizAtenua(i, 1)) >= 0, valorFr + matrizAtenua(i, 1), 0))
                ElseIf CDbl(matrizAtenua(i, 0)) > valor Then
                    ' An area of 0.6 lies between 0.5 (−3) and 0.8 (−1); interpolar gives −2.33
                    ' and its default rounding makes −2, so valorFr 40 returns 38.
                    valorFr1 = valorFr + interpolar(valor, CDbl(matrizAtenua(i - 1, 0)), CDbl(matrizAtenua(i, 0)), CDbl(matrizAtenua(i - 1, 1)), CDbl(matrizAtenua(i, 1)))

                    If valorFr1 > 0 Then
                        Return Math.Round(valorFr1)
                    Else
                        Return 0
                    End If

                End If
            Next

        End Function

        ''' <summary>
        ''' Only columns named F…STR, case ignored, are touched, and the row is changed in place:
        ''' F125STR at 12 with limite 15 becomes 15.
        ''' </summary>
        Public Sub fijaSTR(ByRef laFila As DataRow, limite As Integer)
            ' Subimos a limite todos los str que sean inferiores a limite
            For Each col As DataColumn In laFila.Table.Columns
                If (col.ColumnName.Length > 2) AndAlso (col.ColumnName.ToString.Substring(0, 1).ToUpper = "F") AndAlso (col.ColumnName.ToString.Substring(col.ColumnName.Length - 3, 3).ToUpper = "STR") Then
                    If laFila(col.ColumnName) < limite Then
                        laFila(col.ColumnName) = limite
                    End If
                End If
            Next

        End Sub
        ''' <summary>
        ''' Same floor as fijaSTR, for columns named F…AB.
        ''' </summary>
        Public Sub fijaAB(ByRef laFila As DataRow, limite As Integer)
            ' Subimos a limite todos los ab que sean inferiores a limite
            For Each col As DataColumn In laFila.Table.Columns
                If (col.ColumnName.Length > 2) AndAlso (col.ColumnName.ToString.Substring(0, 1).ToUpper = "F") AndAlso (col.ColumnName.ToString.Substring(col.ColumnName.Length - 2, 2).ToUpper = "AB") Then
                    If laFila(col.ColumnName) < limite Then
                        laFila(col.ColumnName) = limite
                    End If
                End If
            Next

        End Sub
        ''' <summary>
        ''' Straight-line interpolation rounded to decimales places; Xdos must differ from Xuno.
        ''' </summary>
        Public Function interpolar(X As Double, Xuno As Double, Xdos As Double, Yuno As Double, Ydos As Double, Optional decimales As Integer = 0) As Double
            Return Math.Round(Yuno + (X - Xuno) / (Xdos - Xuno) * (Ydos - Yuno), decimales)
        End Function

        ''' <summary>
        ''' 60 and 60 give 63.0; 60 and 50 give 60.4.
        ''' </summary>
        Public Function pb10(x1 As Double, x2 As Double) As Double
            Return Math.Round(10 * Math.Log10(Math.Pow(10, (x1 / 10)) + Math.Pow(10, (x2 / 10))), 1)
        End Function

        ''' <summary>
        ''' The branches are inverses: area 1000 and valor 2 give 7 with tipo 0, and valor 7.2 with
        ''' tipo 1 gives back 2.0; any tipo other than 0 takes the second branch.
        ''' </summary>
        Public Function VVarea(area As Double, valor As Double, Optional tipo As Integer = 0 _
                               ) As Double

            '' tipo 0 es areaAsorcion
            '' tipo 1 es largoTubo
            Dim v As Double
            If tipo = 0 Then
                v = ((area / 1000 * valor) * 3.6)
            Else
                v = (valor * 1000 / (area * 3.6))
            End If

            Return Math.Round(v, IIf(tipo = 0, 0, 1))

        End Function

        ''' <summary>
        ''' The copy is a one-row DATOS table whose columns are all String, filled through ToString,
        ''' so numbers take the current culture's format before the DataSet's XML is returned.
        ''' </summary>
        Function filaXML(ByVal laFila As DataRow) As String
            Dim dsr As New DataSet
            ' constructor
            Dim tmp As New DataTable("DATOS")

            ' definimos las columnas
            For Each filcol As DataColumn In laFila.Table.Columns
                Dim col As New DataColumn
                col.ColumnName = filcol.ColumnName
                col.DataType = GetType(System.String)
                tmp.Columns.Add(col)
            Next

            Dim row As DataRow = tmp.NewRow

            For Each filcol As DataColumn In laFila.Table.Columns
                If (row.Table.Columns.Contains(filcol.ColumnName)) Then
                    row.Item(filcol.ColumnName) = laFila.Item(filcol.ColumnName).ToString
                End If
            Next

            tmp.Rows.Add(row)
            tmp.AcceptChanges()
            dsr.Tables.Add(tmp)
            Return dsr.GetXml
        End Function

        ''' <summary>
        ''' The copy belongs to a new all-String table, so edits to it do not reach laFila and its
        ''' values compare as text.
        ''' </summary>
        Function filaDupli(ByVal laFila As DataRow) As DataRow
            ' constructor
            Dim tmp As New DataTable("DATOS")

            ' definimos las columnas
            For Each filcol As DataColumn In laFila.Table.Columns
                Dim col As New DataColumn
                col.ColumnName = filcol.ColumnName
                col.DataType = GetType(System.String)
                tmp.Columns.Add(col)
            Next

            Dim row As DataRow = tmp.NewRow

            For Each filcol As DataColumn In laFila.Table.Columns
                If (row.Table.Columns.Contains(filcol.ColumnName)) Then
                    row.Item(filcol.ColumnName) = laFila.Item(filcol.ColumnName).ToString
                End If
            Next

            tmp.Rows.Add(row)
            tmp.AcceptChanges()
            Return tmp.Rows(0)
        End Function

        ''' <summary>
        ''' funcion propia de redondear para evitar numeros desnormalizados
        ''' </summary>
        Public Function miRedondeo(X As Double, Optional decimales As Integer = 0) As Double


            ' Results rounding to 0, NaN or infinity come back as −1000000 with no decimals:
            ' 0.0004 at 2 decimals returns −1000000, while 1.234 returns 1.23. Later checks see
            ' the sentinel and leave it.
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
