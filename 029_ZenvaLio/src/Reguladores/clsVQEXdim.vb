' Builds lists of distinct base and height values from the second table of a model DataSet loaded
' once at construction, each list filtered against the other dimension and headed by "0".
Imports System.Data
Imports ZenvaLio.datos

Namespace Reguladores
    Public Class clsVQEXdim
        Implements IVQEXdim
        Protected SLdata As New clsDatosVQEX
        Private reguladores As New DataSet

        Public Sub New()
            ' Both list methods read Tables(1) of this DataSet, so it needs at least two tables.
            reguladores = SLdata.sacaModelos()
        End Sub

        Public Function dameBases(ByVal altura As Integer, ByVal compara As String) As System.Collections.ArrayList Implements IVQEXdim.dameBases
            Dim listBases As New System.Collections.ArrayList
            listBases.Add("0")
            ' A bare "<" or ">" becomes inclusive: altura 120 with compara ">" gives "H >=120".
            If Not compara.Contains("=") Then compara = compara & "="
            ' A zero height gives an empty filter, which selects every row.
            Dim filtro As String = IIf(altura <> 0, "H " & compara & altura, "")
            For Each modelo As DataRow In reguladores.Tables(1).Select(filtro, "B")
                ' Rows arrive sorted by B, so values keep that order with duplicates skipped.
                If Not listBases.Contains(modelo("B").ToString) Then
                    listBases.Add(modelo("B").ToString)
                End If
            Next
            dameBases = listBases

        End Function

        Public Function dameAlturas(ByVal base As Integer, ByVal compara As String) As System.Collections.ArrayList Implements IVQEXdim.dameAlturas
            Dim listAlturas As New System.Collections.ArrayList
            listAlturas.Add("0")
            ' Same comparison rule as dameBases, applied to the B column.
            If Not compara.Contains("=") Then compara = compara & "="
            Dim filtro As String = IIf(base <> 0, "B " & compara & base, "")
            For Each modelo As DataRow In reguladores.Tables(1).Select(filtro, "H")
                If Not listAlturas.Contains(modelo("H").ToString) Then
                    listAlturas.Add(modelo("H").ToString)
                End If
            Next
            dameAlturas = listAlturas

        End Function

    End Class
End Namespace
