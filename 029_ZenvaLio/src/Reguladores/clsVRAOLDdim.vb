' Answers dimension lookups for the VRA regulator model from data loaded once in the constructor.
' Each method builds a DataTable.Select filter on the second table, sorts by the column it
' returns, and collects distinct values as strings in that sorted order, with "0" always first.
Namespace Reguladores
Public Class clsVRAOLDdim
    Implements IVRAOLDdim

    Protected SLdata As datos.clsDatosVRA
    Private reguladores As New DataSet

    Public Sub New()
        SLdata = New datos.clsDatosVRA
        ' Every lookup reads Tables(1), so the loaded DataSet must hold at least two tables.
        reguladores = SLdata.sacaModelos()
    End Sub

    Public Function dameBases(altura As Integer,
                              compara As String,
                              constru As String) As ArrayList Implements IVRAOLDdim.dameBases
        Dim bases As New ArrayList
        bases.Add("0")
        ' The operator is spliced into the filter text; a missing "=" is appended, so "<" becomes
        ' "<=" and ">" becomes ">=".
        If Not compara.Contains("=") Then compara += "="
        Dim Filtro As String = "rc_modelo = 'VRA' AND rc_forma = 'Q' and rc_construccion='" & If(constru, "").Replace("'", "''") _
                    & "'" & IIf(altura <> 0, "AND rc_H " & compara & altura, "")
        Dim Orden = "rc_B"
        Dim filas = reguladores.Tables(1).Select(Filtro, Orden)
        For Each dr As DataRow In filas
            ' Rows arrive sorted, so skipping duplicates keeps the list ascending after the
            ' leading "0".
            If Not bases.Contains(dr("rc_B").ToString) Then bases.Add(dr("rc_B").ToString)
        Next
        Return bases
    End Function

    Public Function dameAlturas(base As Integer,
                                compara As String,
                                obtura As Boolean,
                                constru As String) As ArrayList Implements IVRAOLDdim.dameAlturas
        Dim alturas As New ArrayList
        alturas.Add("0")
        If Not compara.Contains("=") Then compara += "="
        Dim Filtro As String = "rc_modelo = 'VRA' AND rc_forma = 'Q' and rc_construccion='" & If(constru, "").Replace("'", "''") & "'" _
                    & IIf(obtura, "AND rc_H<>318 ", "") & IIf(base <> 0, "AND rc_B " & compara & base, "")
        Dim Orden = "rc_H"
        Dim filas = reguladores.Tables(1).Select(Filtro, Orden)
        For Each dr As DataRow In filas
            If Not alturas.Contains(dr("rc_H").ToString) Then alturas.Add(dr("rc_H").ToString)
        Next
        Return alturas
    End Function

    Public Function dameDiametros(forma As String,
                                  constru As String) As ArrayList Implements IVRAOLDdim.dameDiametros
        Dim dymtros As New ArrayList
        dymtros.Add("0")
        ' An empty or null constru drops the construction condition, so rows of every construction
        ' match.
        Dim Filtro = "rc_modelo = 'VRA' AND rc_forma ='" & If(forma, "").Replace("'", "''") & "'" & If(String.IsNullOrEmpty(constru), "", " and rc_construccion='" & constru.Replace("'", "''") & "'")
        Dim Orden = "rc_diametro"
        Dim filas = reguladores.Tables(1).Select(Filtro, Orden)
        For Each dr As DataRow In filas
            If Not dymtros.Contains(dr("rc_diametro").ToString) Then dymtros.Add(dr("rc_diametro").ToString)
        Next
        Return dymtros
    End Function

End Class
End Namespace
