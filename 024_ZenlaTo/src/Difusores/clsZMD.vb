' Builds the list of ZMD diffuser models for the current selection and fills in each model's
' performance values from fitted coefficient rows. The constructor loads the model and coefficient
' data and sets the limits. misModelos then clears dtModelos, copies the model types matching
' miTIPO into dtPatron, and for each type builds a row from the selection fields, finds its one
' coefficient row, solves the missing quantities in calculoZMD and keeps the row only if
' lineaValidaLineal accepts it. Throughout, zero in a quantity column means unknown: each equation
' writes only a column that is zero, from inputs that are non-zero. p1x, pp11x, ppp111x and p2
' evaluate the per-Y polynomials fetched through difPol for the temperature "I" case.
Namespace Difusores
Public Class clsZMD : Inherits clsBaseDif

#Region "Variables para ZMD"
    ''' <summary>
    ''' One-column table (TIPO) holding the model types for the current miTIPO; misModelos rebuilds
    ''' it on each call, so it must run before llenaTIPOs.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient data; Tables(1) is searched by buscaCoe and bCoeInter with a filter on TIPO,
    ''' LAMAS, REGULACION, TECHO, VZU and ATK.
    ''' </summary>
    Protected Coef As New DataSet
#End Region

    Sub New()
        MyBase.New()
        ' The "ZMD" source must be set before the two reads below, which take the model list
        ' ("MOD") and the coefficients ("COE") from it.
        SLdata = New datos.clsSacaDatosDifusores("ZMD")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        Call iniLimites()
    End Sub

    Public Overrides Sub misModelos()
        ' Clearing the rows and the list first means each call replaces the previous results
        ' instead of appending to them.
        dtModelos.Rows.Clear()
        listDifusores.Clear()
        creaPatron()
        llenaTIPOs()
    End Sub

#Region "Para crear el Patron"
    Private Sub creaPatron()

        ' The table is recreated with only a TIPO column, so it keeps just the model type of each
        ' matching row.
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))

        dtPatron.AcceptChanges()

        ' The filter compares TIPO with miTIPO as a quoted string, so it returns only the
        ' Difusores.Tables(1) rows whose TIPO equals the selected type.
        Dim miL As String = "TIPO = '" & miTIPO & "'"
        Dim lineaD() As DataRow = Difusores.Tables(1).Select(miL)

        For Each linea As DataRow In lineaD
            dtPatron.ImportRow(linea)

        Next
    End Sub

#End Region

    Public Sub llenaTIPOs()

        ' miConteo counts only the rows that pass validation and are added in unZMD; it restarts
        ' at zero for every run.
        miConteo = 0

        For Each li As DataRow In dtPatron.Rows

            Call unZMD(li)

        Next

    End Sub

    Private Sub unZMD(linea As DataRow)

        ' The row starts from the current selection values; only TIPO is taken from the pattern
        ' row.
        Dim la As DataRow = nuevalinea(dtModelos)

        la("TIPO") = linea("TIPO")
        Dim k As DataRow = buscaCoe(la)
        ' With no single matching coefficient row, the model is dropped: the row is never added to
        ' dtModelos and miConteo is unchanged.
        If k Is Nothing Then Exit Sub

        ' Four passes let a value solved late in one pass feed an earlier equation on the next.
        ' For example, X solved from TV near the end of a pass can then give VMAX in the
        ' temperature "I" block on the following pass.
        For x As Integer = 1 To 4 : calculoZMD(la, k) : Next x
        la("CODIGO") = CreaCodigo(la)

        ' In a single-line If both statements after Then are conditional, so the count rises only
        ' when the row is added.
        If lineaValidaLineal(la) Then dtModelos.Rows.Add(la) : miConteo += 1

    End Sub

    ''' <summary>
    ''' The ZMD code is its model, as the store and the project line write it (clsDIFalmacen.creaCd).
    ''' </summary>
    Protected Overrides Function CreaCodigo(l As DataRow) As String
        Return l("TIPO").ToString.Trim
    End Function

    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

        Dim nl As DataRow = addLin(dtModelos)
        nl("TIPO") = ""

        nl("NW") = 0
        ' An empty air selection falls back to "Z".
        nl("AIRE") = If(miAire = "", "Z", miAire)
        nl("TECHO") = miTecho
        nl("LAMAS") = miLama
        ' Upper-casing lets calculoZMD compare TEMPERATURA against "F", "I" and "C" whatever the
        ' case of the input.
        nl("TEMPERATURA") = miTemperatura.ToString.ToUpper
        nl("COMPUERTA") = miCompuerta
        nl("OPCIONES") = miOpc

        nl("VZU") = miVzu
        nl("LWA") = miLwa
        nl("APT") = miAPT
        nl("X") = miX
        nl("Y") = miY
        nl("VMAX") = miVMAX
        nl("ATOH") = miATOH
        nl("ATOK") = miATOK
        nl("XKR") = miXKR
        nl("YH") = miYH
        nl("I") = miI
        nl("TV") = miTV

        nl("PRECIO") = 0
        nl("PG") = ""

        Return nl

    End Function

    Sub calculoZMD(ByRef la As DataRow, k As DataRow)

        ' ZMD-150 has its own set of relations keyed on LAMAS, TEMPERATURA, COMPUERTA and
        ' OPCIONES; every other type shares the Else branch.
        If la("TIPO") = "ZMD-150" Then

            '***********************************************************************
            If la("LAMAS") = "W" Then

                ' APT and VZU follow APT = f105·VZU^f106, solved either way. With illustrative
                ' coefficients f105 = 2 and f106 = 2, VZU 10 gives APT 200, and APT 200 gives back
                ' (200/2)^(1/2) = 10. APT is tried before LWA here, so when both are given APT
                ' decides VZU.
                If (la("VZU") = 0) And (la("APT") <> 0) Then la("VZU") = calGen.miRedondeo((la("APT") / k("f105")) ^ (1 / k("f106")), 0)
                If (la("APT") = 0) And (la("VZU") <> 0) Then la("APT") = calGen.miRedondeo(k("f105") * (la("VZU") ^ k("f106")), 0)
                ' LWA follows LWA = f101 + f102·ln(VZU); this line is its inverse, VZU = e^((LWA −
                ' f101)/f102).
                If (la("VZU") = 0) And (la("LWA") <> 0) Then la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("f101")) / k("f102")), 0)
                If (la("LWA") = 0) And (la("VZU") <> 0) Then la("LWA") = calGen.miRedondeo(k("f101") + (k("f102") * Math.Log(la("VZU"))), 0)

            End If

            'W F Max 1*********************************************************************
            If (la("LAMAS") = "W") And (la("TEMPERATURA") = "F") And (la("COMPUERTA") = "MAX") And (la("OPCIONES") = "1") Then
            End If

            'W I Max 1*********************************************************************
            If (la("LAMAS") = "W") And (la("TEMPERATURA") = "I") And (la("COMPUERTA") = "MAX") And (la("OPCIONES") = "1") Then

                ' Power law VZU = f400·X^f401·VMAX^f402; each of the three lines solves it for
                ' whichever one of VZU, VMAX or X is zero.
                If (la("VZU") = 0) And (la("VMAX") <> 0) And (la("X") <> 0) Then la("VZU") = calGen.miRedondeo(k("f400") * (la("X") ^ k("f401")) * (la("VMAX") ^ k("f402")), 0)
                If (la("VMAX") = 0) And (la("VZU") <> 0) And (la("X") <> 0) Then la("VMAX") = calGen.miRedondeo(((la("VZU") / (k("f400") * (la("X") ^ k("f401")))) ^ (1 / k("f402"))), 2)
                If (la("X") = 0) And (la("VZU") <> 0) And (la("VMAX") <> 0) Then la("X") = calGen.miRedondeo(((la("VZU") / (k("f400") * (la("VMAX") ^ k("f402")))) ^ (1 / k("f401"))), 2)

            End If

            '***********************************************************************
            If (la("LAMAS") = "B") And (la("OPCIONES") = "2") Then

                ' The first three lines here solve f900·ln(VZU) + f901 + f902·ln(X) +
                ' f903·ln(VMAX/F906) + f904 + f905·ln(X+Y) = 0 for VZU, VMAX or Y. Y comes from
                ' the ln(X+Y) term, hence the final "− X".
                If (la("VZU") = 0) And (la("X") <> 0) And (la("Y") <> 0) And (la("VMAX") <> 0) Then _
                    la("VZU") = calGen.miRedondeo(Math.Exp((k("f901") + (k("f902") * Math.Log(la("X"))) + (k("f903") * Math.Log(la("VMAX") / k("F906"))) + k("f904") + (k("f905") * Math.Log(la("X") + la("Y")))) / -k("f900")), 0)
                If (la("VMAX") = 0) And (la("X") <> 0) And (la("Y") <> 0) And (la("VZU") <> 0) Then _
                    la("VMAX") = calGen.miRedondeo(Math.Exp((((k("f900") * Math.Log(la("VZU"))) + k("f901") + (k("f902") * Math.Log(la("X"))) + k("f904") + (k("f905") * Math.Log(la("X") + la("Y")))) / -k("f903")) * k("F906")), 2)
                If (la("Y") = 0) And (la("X") <> 0) And (la("VMAX") <> 0) And (la("VZU") <> 0) Then _
                    la("Y") = calGen.miRedondeo(Math.Exp(((k("f900") * Math.Log(la("VZU"))) + k("f901") + (k("f902") * Math.Log(la("X"))) + (k("f903") * Math.Log(la("VMAX") / k("F906"))) + k("f904")) / -k("f905")) - la("X"), 2)
                If (la("X") = 0) And (la("Y") <> 0) And (la("VMAX") <> 0) And (la("VZU") <> 0) Then _
                    la("X") = calGen.miRedondeo(Math.Exp(((k("f900") * Math.Log(la("VZU"))) + k("f901") + (k("f902") * Math.Log(la("Y"))) + (k("f903") * Math.Log(la("VMAX") / k("F906"))) + k("f904")) / -k("f905")) - la("Y"), 2)

            End If

            '***********************************************************************
            If la("LAMAS") = "W" And la("TEMPERATURA") = "C" And la("COMPUERTA") = "MAX" Then

                ' Power law VZU = f500·YH^f501·ATOH^f502, solved for VZU, YH or ATOH; YH and ATOH
                ' are given one decimal.
                If (la("VZU") = 0) And (la("YH") <> 0) And (la("ATOH") <> 0) Then la("VZU") = calGen.miRedondeo(k("f500") * (la("YH") ^ k("f501")) * (la("ATOH") ^ k("f502")), 0)

                If (la("YH") = 0) And (la("VZU") <> 0) And (la("ATOH") <> 0) Then
                    la("YH") = calGen.miRedondeo((la("VZU") / (k("f500") * (la("ATOH") ^ k("f502")))) ^ (1 / k("f501")), 1)
                End If

                If (la("ATOH") = 0) And (la("VZU") <> 0) And (la("YH") <> 0) Then _
                    la("ATOH") = calGen.miRedondeo((la("VZU") / (k("f500") * (la("YH") ^ k("f501")))) ^ (1 / k("f502")), 1)

            End If

            '***********************************************************************
            If la("LAMAS") = "B" And la("COMPUERTA") = "MAX" Then
                If la("I") = 0 And la("X") <> 0 Then la("I") = calGen.miRedondeo(k("f880") + (k("f881") * la("X")), 2)
                If la("X") = 0 And la("I") <> 0 Then la("X") = calGen.miRedondeo((la("I") - k("f880")) / k("f881"), 2)

                ' TV is a quartic in X (f770..f774). X from TV uses a separate cubic (f200..f203),
                ' not an exact inverse of the quartic.
                If la("TV") = 0 And la("X") <> 0 Then _
                    la("TV") = calGen.miRedondeo((k("f774") * (la("X") ^ 4)) + (k("f773") * (la("X") ^ 3)) + (k("f772") * (la("X") ^ 2)) + (k("f771") * la("X")) + (k("f770")), 3)

                If la("X") = 0 And la("TV") <> 0 Then _
                    la("X") = calGen.miRedondeo((k("f203") * (la("TV") ^ 3)) + (k("f202") * (la("TV") ^ 2)) + (k("f201") * la("TV")) + (k("f200")), 1)

            End If

            '***********************************************************************
            If (la("LAMAS") = "B") And (la("TEMPERATURA") = "F") Then

                ' Power law VZU = f400·XKR^f401·ATOK^f402. For other types, the "F" block puts XKR
                ' on the left-hand side instead.
                If (la("VZU") = 0) And (la("ATOK") <> 0) And (la("XKR") <> 0) Then _
                    la("VZU") = calGen.miRedondeo(k("f400") * (la("XKR") ^ k("f401")) * (la("ATOK") ^ k("f402")), 0)
                If (la("ATOK") = 0) And (la("VZU") <> 0) And (la("XKR") <> 0) Then _
                    la("ATOK") = calGen.miRedondeo(((la("VZU")) / (k("f400") * (la("XKR") ^ k("f401")))) ^ (1 / k("f402")), 1)
                If (la("XKR") = 0) And (la("VZU") <> 0) And (la("ATOK") <> 0) Then _
                    la("XKR") = calGen.miRedondeo(((la("VZU")) / (k("f400") * (la("ATOK") ^ k("f402")))) ^ (1 / k("f401")), 1)

            End If

            '***********************************************************************
        Else
            '************************************************************************************************************************************************************************************************

            If (la("VZU") = 0) And (la("LWA") <> 0) Then la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("f101")) / k("f102")), 0)
            ' LWA is tried first, so once it has filled VZU this APT-based line is skipped; APT
            ' gives VZU only when LWA is zero.
            If (la("VZU") = 0) And (la("APT") <> 0) Then la("VZU") = calGen.miRedondeo((la("APT") / k("f105")) ^ (1 / k("f106")), 0)

            ' These fill APT and LWA from VZU with the same relations as ZMD-150 W. They also
            ' cover a VZU just derived from the other one.
            If (la("APT") = 0) And (la("VZU") <> 0) Then la("APT") = calGen.miRedondeo(k("f105") * (la("VZU") ^ k("f106")), 0)
            If (la("LWA") = 0) And (la("VZU") <> 0) Then la("LWA") = calGen.miRedondeo(k("f101") + (Math.Log(la("VZU")) * k("f102")), 0)

            '*************************************************************************************************************************************
            If la("TEMPERATURA") = "I" Then

                ' VMAX = f604·p2^f606·VZU^f605, where p2 is a sixth-degree polynomial in X chosen
                ' by Y. The next block inverts it for VZU.
                If (la("VMAX") = 0) And (la("VZU") <> 0) And (la("X") <> 0) And (la("Y") <> 0) Then

                    la("VMAX") = calGen.miRedondeo(k("f604") * (p2(la, k) ^ k("f606")) * (la("VZU") ^ k("f605")), 2)

                End If

                If (la("VZU") = 0) And (la("VMAX") <> 0) And (la("X") <> 0) And (la("Y") <> 0) Then

                    la("VZU") = calGen.miRedondeo(Math.Pow(la("VMAX") / (k("f604") * Math.Pow(p2(la, k), k("f606"))), 1 / k("f605")), 0)

                End If

                ' pcalcu is the value p2 would need for the given VMAX and VZU. Y is chosen so
                ' that the cubic for Y, evaluated at p11, equals (p1 − p11)·tan(f603°). The X
                ' block below solves the same relation for p1.
                If (la("Y") = 0) And (la("VZU") <> 0) And (la("VMAX") <> 0) And (la("X") <> 0) Then
                    Dim pcalcu As Double = ((la("VMAX")) / (k("F604") * (la("VZU") ^ k("F605")))) ^ (1 / k("F606"))
                    Dim p11 As Double = (k("F602") * Math.Log(pcalcu)) + k("F601")
                    Dim p1 As Double = (k("F602") * Math.Log(la("X"))) + k("F601")
                    Dim elCalcu As Double = -(p11 - p1) * Math.Tan(k("f603") * Math.PI / 180)
                    Dim puntosY(,) As Double = p1x(elCalcu, k, la)

                    ' When elCalcu is not bracketed by the tabulated Y values, Y gets a value far
                    ' above YLim(1). lineaValidaLineal then rejects the row, and Exit Sub ends
                    ' this pass early.
                    If puntosY Is Nothing Then la("Y") = 99999999 : Exit Sub

                    ' Interpolates Y between the two bracketing (value, Y) pairs returned by p1x.
                    la("Y") = calGen.miRedondeo(calGen.interpolar(elCalcu, puntosY(1, 1), puntosY(0, 1), puntosY(1, 0), puntosY(0, 0), 2), 2)

                End If

                If (la("X") = 0) And (la("VZU") <> 0) And (la("VMAX") <> 0) And (la("Y") <> 0) Then
                    Dim pcalcu As Double = ((la("VMAX")) / (k("F604") * (la("VZU") ^ k("F605")))) ^ (1 / k("F606"))
                    Dim p11 As Double = (k("F602") * Math.Log(pcalcu)) + k("F601")
                    ' Rearranges the relation used for Y into p1 = p11 + cubic(p11)/tan(f603°).
                    ' When ppp111x finds no coefficients it returns 0, so p1 = p11 and X comes out
                    ' equal to pcalcu.
                    Dim elCalcu As Double = p11 + (ppp111x(la, k) / Math.Tan(k("f603") * Math.PI / 180))

                    ' Inverts p1 = f602·ln(X) + f601 to get X.
                    la("X") = calGen.miRedondeo(Math.Exp((elCalcu - k("f601")) / k("f602")), 2)

                End If

            End If

            '*************************************************************************************************************************************
            If (la("TV") = 0) And (la("X") <> 0) Then la("TV") = calGen.miRedondeo(k("f700") * (la("X") ^ k("f701")), 2)
            If (la("X") = 0) And (la("TV") <> 0) Then la("X") = calGen.miRedondeo((la("TV") / k("f700")) ^ (1 / k("f701")), 2)
            If (la("I") = 0) And (la("X") <> 0) Then la("I") = calGen.miRedondeo(k("f800") * (la("X") ^ k("f801")), 2)
            If (la("X") = 0) And (la("I") <> 0) Then la("X") = calGen.miRedondeo((la("I") / k("f800")) ^ (1 / k("f801")), 2)

            'F*****************************************************************************************************************
            If la("TEMPERATURA") = "F" Then

                ' Here XKR is the output: XKR = f400·VZU^f401·ATOK^f402, solved for whichever of
                ' XKR, ATOK or VZU is zero.
                If (la("XKR") = 0) And (la("ATOK") <> 0) And (la("VZU") <> 0) Then la("XKR") = calGen.miRedondeo(k("f400") * (la("VZU") ^ k("f401")) * (la("ATOK") ^ k("f402")), 1)
                If (la("ATOK") = 0) And (la("XKR") <> 0) And (la("VZU") <> 0) Then la("ATOK") = calGen.miRedondeo((la("XKR") / (k("f400") * (la("VZU") ^ k("f401")))) ^ (1 / k("f402")), 1)
                If (la("VZU") = 0) And (la("XKR") <> 0) And (la("ATOK") <> 0) Then la("VZU") = calGen.miRedondeo((la("XKR") / (k("f400") * (la("ATOK") ^ k("f402")))) ^ (1 / k("f401")), 0)

            End If

        End If

    End Sub

    Public Function buscaCoe(linACT As DataRow) As DataRow

        ' For ZMD-150 with W lamas and MAX regulation, the coefficient row is keyed by VZU=100 and
        ' ATK=4; every other case uses the row keyed by zeros. Zero matches or several matches
        ' return Nothing, and unZMD then skips the model.
        Dim miL As String = "TIPO ='" & linACT("TIPO") & "' AND LAMAS ='" & linACT("LAMAS") & "' AND  REGULACION='" & linACT("COMPUERTA") & "' AND TECHO='" & linACT("TECHO") & "' " & If(linACT("TIPO") = "ZMD-150" And linACT("LAMAS") = "W" And linACT("COMPUERTA") = "MAX", "AND VZU=100 AND ATK=4", "AND VZU=0 AND ATK=0")
        Dim lineaD() As DataRow = Coef.Tables(1).Select(miL)
        If lineaD.Length = 1 Then
            buscaCoe = lineaD(0)
        Else
            buscaCoe = Nothing
        End If

    End Function

    Sub iniLimites(Optional fcs As Boolean = False)

        ' Each array is {lower, upper}; lineaValidaLineal compares against these pairs.
        VZULim = {80, 1000}
        AptLim = {3, 300}
        LwaLim = {0, 70}

        XLim = {0.5, 7}
        YLim = {0.5, 2}
        VmaxLim = {0.1, 1}
        AthLim = {2, 30}
        AtkLim = {4, 14}
        XkrLim = {0.6, 10}
        YhLim = {1, 10}
        ILim = {0, 60}
        TvLim = {0, 0.3}
    End Sub

    'linea VALIDA LINEAL

    Public Function lineaValidaLineal(linACT As DataRow) As Boolean

        ' Non-zero APT below 10 is raised to 10, and non-zero LWA below 15 to 15, before the
        ' limits are checked.
        If (linACT("APT") > 0) And (linACT("APT") < 10) Then linACT("APT") = 10
        If (linACT("LWA") > 0) And (linACT("LWA") < 15) Then linACT("LWA") = 15

        ' A zero value means not computed and passes the lower bound; every upper bound is
        ' positive, so zero always passes. Example: VZU 50 is non-zero and below 80, so the row is
        ' rejected; VZU 0 passes.
        If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then
            Return False
        ElseIf (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then
            Return False
        ElseIf (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then
            Return False
        ElseIf linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1)) Then
            Return False
        ElseIf (linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0)) Or linACT("Y") > YLim(1) Then
            Return False
        ElseIf linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1)) Then
            Return False
        ElseIf (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then
            Return False
        ElseIf (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then
            Return False
        ElseIf (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then
            Return False
        ElseIf (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0)) Or linACT("YH") > YhLim(1) Then
            Return False
        ElseIf (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then
            Return False
        ElseIf (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then
            Return False
        Else
            If linACT("VZU") = -1000000 Then linACT("VZU") = 0
            If linACT("APT") = -1000000 Then linACT("APT") = 0
            If linACT("LWA") = -1000000 Then linACT("LWA") = 0
            If linACT("X") = -1000000 Then linACT("X") = 0
            If linACT("Y") = -1000000 Then linACT("Y") = 0
            If linACT("VMAX") = -1000000 Then linACT("VMAX") = 0
            If linACT("ATOH") = -1000000 Then linACT("ATOH") = 0
            If linACT("ATOK") = -1000000 Then linACT("ATOK") = 0
            If linACT("XKR") = -1000000 Then linACT("XKR") = 0
            If linACT("YH") = -1000000 Then linACT("YH") = 0
            If linACT("I") = -1000000 Then linACT("I") = 0
            If linACT("TV") = -1000000 Then linACT("TV") = 0

            ' VMIT is half of VMAX when VMAX is positive, otherwise 0. For example, VMAX 0.6 gives
            ' VMIT 0.3.
            linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)

            Return True
        End If

    End Function

    'ajusta los coeficientes para la linealidad
    Public Function bCoeInter(linACT As DataRow) As DataRow

        ' Same search as buscaCoe, except that the ZMD-150 W MAX case is keyed by the row's own
        ' VZU and ATOK instead of 100 and 4. It returns Nothing unless exactly one row matches.
        Dim miL As String = "TIPO ='" & linACT("TIPO") & "' AND LAMAS ='" & linACT("LAMAS") & "' AND  REGULACION='" & linACT("COMPUERTA") & "' AND TECHO='" & linACT("TECHO") & "' " & If(linACT("TIPO") = "ZMD-150" And linACT("LAMAS") = "W" And linACT("COMPUERTA") = "MAX", "AND VZU=" & linACT("VZU") & " AND ATK=" & linACT("ATOK"), "AND VZU=0 AND ATK=0")
        Dim lineaD() As DataRow = Coef.Tables(1).Select(miL)

        If lineaD.Length = 1 Then
            bCoeInter = lineaD(0)
        Else
            bCoeInter = Nothing
        End If

    End Function

    Public Function p1x(elCalcu As Double, k As DataRow, la As DataRow) As Double(,)

        ' Row 0 holds the lower bracket (Y, value) and row 1 the upper bracket; the ±99999 values
        ' mark a side that is still unfound.
        Dim puntos As Double(,) = {{-9, -99999},
                           {9, 99999}}


        ' The Y positions sampled; an elCalcu outside the values they produce leaves a side
        ' unfound.
        Dim posY As Double() = {0.5, 1, 1.5, 2}

        For Each y As Double In posY

            Dim de1 As Double = pp11x(y, k, la)
            ' Keeps the largest value not above elCalcu and the smallest not below it. Example:
            ' with elCalcu 5 and values 2, 4, 6, 8 at Y 0.5, 1, 1.5, 2, the brackets end as (1, 4)
            ' and (1.5, 6).
            If elCalcu >= de1 AndAlso puntos(0, 1) < de1 Then puntos(0, 0) = y : puntos(0, 1) = de1

            If elCalcu <= de1 AndAlso puntos(1, 1) > de1 Then puntos(1, 0) = y : puntos(1, 1) = de1

        Next

        ' Nothing is returned when either side was never filled, that is, elCalcu lies outside the
        ' sampled range.
        If puntos(0, 1) = -99999 Or puntos(1, 1) = 99999 Then Return Nothing
        Return puntos
    End Function

    Function pp11x(y As Double, k As DataRow, la As DataRow) As Double

        ' Fetches the degree-1 coefficient row for this Y and type from difPol. p1 and p2 below
        ' repeat pcalcu and p11 from calculoZMD.
        Dim kU As DataRow = difPol.sacaCoeP(y, 1, la("TIPO"))
        Dim p1 As Double = (la("VMAX") / (k("F604") * (la("VZU") ^ k("F605")))) ^ (1 / k("F606"))
        Dim p2 As Double = (k("F602") * Math.Log(p1)) + k("F601")

        ' Cubic in p2 with coefficients f00..f03; p1x compares this value for each sampled Y
        ' against elCalcu.
        Return (kU("f03") * (p2 ^ 3)) + (kU("f02") * (p2 ^ 2)) + (kU("f01") * p2) + kU("f00")

    End Function

    Public Function ppp111x(la As DataRow, k As DataRow) As Double

        ' Same cubic as pp11x, but evaluated at the row's own Y, with 0 returned when difPol has
        ' no coefficient row.
        Dim kU As DataRow = difPol.sacaCoeP(la("Y"), 1, la("TIPO"))
        If kU Is Nothing Then Return 0
        Dim p1 As Double = (la("VMAX") / (k("F604") * (la("VZU") ^ k("F605")))) ^ (1 / k("F606"))

        Dim p2 As Double = (k("F602") * Math.Log(p1)) + k("F601")

        Return (kU("f03") * (p2 ^ 3)) + (kU("f02") * (p2 ^ 2)) + (kU("f01") * p2) + kU("f00")
    End Function

    Public Function p2(la As DataRow, coe As DataRow) As Double

        ' The coefficient row is chosen by the row's Y and degree 2; without one the result is 0,
        ' which makes VMAX 0 in the temperature "I" block.
        Dim kU As DataRow = difPol.sacaCoeP(la("Y"), 2, la("TIPO"))
        If kU Is Nothing Then Return 0

        ' Sixth-degree polynomial in X with coefficients f00..f06; the coe argument is not used in
        ' the sum.
        Dim r2 = (kU("f06") * (la("X") ^ 6) +
                kU("f05") * (la("X") ^ 5) +
                kU("f04") * (la("X") ^ 4) +
                kU("f03") * (la("X") ^ 3) +
                kU("f02") * (la("X") ^ 2) +
                kU("f01") * (la("X")) +
                kU("f00"))

        Return r2

    End Function

End Class
End Namespace
