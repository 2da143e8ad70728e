' Builds the list of candidate grilles of one type, each with its computed values. The constructor
' loads the model and coefficient tables. misModelos then clears earlier results and calls
' creaPatron to pick the sizes that match miTIPO, miH and miL. For each size, unRF makes a row
' seeded from the current inputs, fills its missing values through calculoRF and keeps it in
' dtModelos only if lineaValida accepts it, adding one to miConteo. miTIPO, miH and miL must be
' set before misModelos runs.
Imports ZenlaTo.datos
Namespace REJILLAS
Public Class clsRF
    Inherits clsBaseREJ
    'tipos varios para filtros
    Protected SLdata As clsSacaDatosRejillas
    Protected dtPatron As DataTable
    Protected Coef As New DataSet

    Public Sub New()
        SLdata = New clsSacaDatosRejillas("RF")
        REJILLAS = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0

    End Sub

    Public Sub misModelos()
        dtModelos.Rows.Clear()
        miConteo = 0
        creaPatron()
        llenaTIPOs()

    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(System.String))
        dtPatron.Columns.Add("H", GetType(System.Int32))
        dtPatron.Columns.Add("L", GetType(System.Int32))
        dtPatron.AcceptChanges()

        'genero el select para conseguir las filas de interes 
        Dim Rechilla_Idx As String = ""
        Rechilla_Idx &= "TIPO = '" & miTIPO & "' "
        ' A zero H or L adds no filter for that size, so miTIPO "A" with miH 0 and miL 300 selects
        ' "TIPO = 'A'  AND L = 300".
        If miH <> 0 Then Rechilla_Idx &= " AND H = " & miH
        If miL <> 0 Then Rechilla_Idx &= " AND L = " & miL

        Dim dfilas() As DataRow = REJILLAS.Tables(1).Select(Rechilla_Idx)
        For Each unafila As DataRow In dfilas
            ' ImportRow keeps only the columns dtPatron defines (TIPO, H, L), so each pattern row
            ' carries just the size.
            dtPatron.ImportRow(unafila)
        Next
    End Sub

    Public Sub llenaTIPOs()
        For Each oRow As DataRow In dtPatron.Rows
            unRF(oRow)
        Next
    End Sub

    Private Sub unRF(linea As DataRow)

        Dim la As DataRow = Me.nuevalinea(dtModelos)
        la.Item("TIPO") = miTIPO
        la.Item("H") = linea.Item("H")
        la.Item("L") = linea.Item("L")
        ' A size with no coefficient row, or with more than one, is skipped without being counted.
        Dim lac As DataRow = buscaCoe(la)
        If lac IsNot Nothing Then
            ' Each pass fills only fields that are still zero, and some formulas need a value that
            ' a later formula sets. Given only VSTIRN, pass one derives VZU, and pass two then
            ' derives APT and, from it, LWA.
            For i As Integer = 1 To 4
                calculoRF(la, lac)
            Next
            If lineaValida(la) Then
                dtModelos.Rows.Add(la)
                miConteo += 1
            End If
        End If


    End Sub
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim oREJ As DataRow
        oREJ = dtModelos.NewRow
        oREJ.Item("TIPO") = ""
        oREJ.Item("H") = 0
        oREJ.Item("L") = 0
        ' An empty air value is stored as "Z".
        oREJ.Item("AIRE") = If(miAire = "", "Z", miAire)
        oREJ.Item("VSTIRN") = miVSTIRN
        oREJ.Item("VZU") = miVzu
        oREJ.Item("LWA") = miLwa
        oREJ.Item("APT") = miAPT
        oREJ.Item("X") = miX
        oREJ.Item("Y") = miY
        oREJ.Item("VMAX") = miVMAX
        oREJ.Item("ATOH") = miATOH
        oREJ.Item("ATOK") = miATOK
        oREJ.Item("XKR") = miXKR
        oREJ.Item("YH") = miYH
        oREJ.Item("I") = miI
        oREJ.Item("TV") = miTV
        oREJ.Item("PRECIO") = 0
        oREJ.Item("PG") = ""
        Return oREJ


    End Function

    Public Sub calculoRF(ByRef la As DataRow, c As DataRow)
        '--sons coeeficiennts rejillas
        Dim fLw As Double
        ' fLw is a base level that grows with the log of the grille's area; the LWA formulas are
        ' measured against it.
        fLw = c.Item("f199") + (c.Item("f198") * Math.Log(c.Item("AREA")))

        If (la.Item("APT") = 0 And la.Item("LWA") <> 0) Then la.Item("APT") = calGen.miRedondeo(c.Item("F104") * Math.Exp(c.Item("F105") * (la.Item("LWA") - fLw)), 0)
        ' When no LWA is given, APT comes from VZU, using the same product of powers that gives
        ' VSTIRN, raised to F112 and scaled by F111.
        If (la.Item("APT") = 0 And la.Item("VZU") <> 0) Then la.Item("APT") = calGen.miRedondeo(c.Item("F111") * (c.Item("F101") * (la.Item("L") ^ c.Item("F102")) * (la.Item("VZU") ^ c.Item("F103"))) ^ c.Item("F112"), 0)

        If (la.Item("LWA") = 0 And la.Item("APT") <> 0) Then la.Item("LWA") = calGen.miRedondeo((Math.Log(la.Item("APT") / c.Item("F104")) / c.Item("F105")) + fLw, 0)
        If (la.Item("VZU") = 0 And la.Item("APT") <> 0) Then la.Item("VZU") = calGen.miRedondeo(((la.Item("APT") / c.Item("F111")) ^ (1 / c.Item("F112")) / (c.Item("F101") * la.Item("L") ^ c.Item("F102"))) ^ (1 / c.Item("F103")), 0)

        If (la.Item("VSTIRN") = 0 And la.Item("VZU") <> 0) Then la.Item("VSTIRN") = calGen.miRedondeo(((c.Item("F101") * (la.Item("L") ^ c.Item("F102")) * (la.Item("VZU") ^ c.Item("F103")))), 1)
        If (la.Item("VZU") = 0 And la.Item("VSTIRN") <> 0) Then la.Item("VZU") = calGen.miRedondeo(((la.Item("VSTIRN") / (c.Item("F101") * (la.Item("L") ^ c.Item("F102")))) ^ (1 / c.Item("F103"))), 0)


    End Sub

    Public Function buscaCoe(linACT As DataRow) As DataRow
        Dim dfilas() As DataRow
        Dim solper As String = "TIPO = '" & linACT("TIPO") & "' AND H =" & linACT("H") & " AND L =" & linACT("L")
        dfilas = Coef.Tables(1).Select(solper)
        ' Only a single exact match on TIPO, H and L counts. Duplicate rows are treated like no
        ' match.
        If dfilas.Length = 1 Then
            Return dfilas(0)

        Else
            Return Nothing
        End If


    End Function


    Public Sub iniLimites()
        ' Each limit is a two-element array, lower bound first, so VZU runs from 100 to 2150.
        Dim aux1(1) As Integer
        aux1(0) = 100
        aux1(1) = 2150
        VZULim = aux1
        Dim aux2(1) As Double
        aux2(0) = 0.6
        aux2(1) = 3.0
        VSTIRNLim = aux2
        Dim aux3(1) As Integer
        aux3(0) = 0
        aux3(1) = 165
        AptLim = aux3
        Dim aux4(1) As Integer
        aux4(0) = 0
        aux4(1) = 45
        LwaLim = aux4
        ' The remaining limit arrays keep their default zeros for both bounds.
        Dim aux5(1) As Double
        XLim = aux5
        Dim aux6(1) As Double
        YLim = aux6
        Dim aux7(1) As Double
        VmaxLim = aux7
        Dim aux8(1) As Double
        AthLim = aux8
        Dim aux9(1) As Double
        AtkLim = aux9
        Dim aux10(1) As Double
        XkrLim = aux10
        Dim aux11(1) As Double
        YhLim = aux11
        Dim aux12(1) As Double
        ILim = aux12
        Dim aux13(1) As Double
        TvLim = aux13

    End Sub
End Class
End Namespace
