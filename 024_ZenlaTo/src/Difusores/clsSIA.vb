' Builds one catalogue row for an SIA linear diffuser from the values already set on the base
' class. It fills in the unknown quantities from coefficient formulas and keeps the row only if
' every value lies inside the allowed range. misModelos loads the coefficients, clears earlier
' results and calls unSIA. unSIA creates the row with nuevalinea, picks coefficients with
' buscaCoe, runs calculoSIA and checks the row with lineaValidaLineal. The range arrays are shared
' fields that lineaValidaLineal resets for each row's length and air mode.
Namespace Difusores
Public Class clsSIA : Inherits clsBaseDif
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Replaced on every misModelos call; buscaCoe reads its second table (index 1).
    ''' </summary>
    Protected Coef As DataSet = New DataSet
    Sub New()
        SLdata = New Global.ZenlaTo.Difusores.datos.clsSacaDatosDifusores("SIA")
        ' Limits start out for a 1000 mm length in impulsion mode until a row is validated.
        iniLimites()
        miConteo = 0
    End Sub
    Public Overrides Sub misModelos()
        ' Coefficients must be loaded before unSIA, since buscaCoe filters them.
        Coef = SLdata.sacaDatos("COE")
        dtModelos.Rows.Clear()
        listDifusores.Clear()
        miConteo = 0
        unSIA()
    End Sub
    Private Sub unSIA()
        Dim linACT As DataRow = nuevalinea(dtModelos)
        ' buscaCoe returns Nothing unless exactly one coefficient row matches the row's type and
        ' air.
        Dim coe As DataRow = buscaCoe(linACT)
        For i As Integer = 1 To 4
            calculoSIA(linACT, coe)
        Next

        ' lineaValidaLineal may change LWA and VMIT even when it rejects the row; only accepted
        ' rows are coded, added and counted.
        If lineaValidaLineal(linACT) Then
            linACT("CODIGO") = CreaCodigo(linACT)
            linACT("TEXTO") = Descripcion(linACT("CODIGO"))
            dtModelos.Rows.Add(linACT)
            miConteo += 1
        End If
    End Sub
    Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim nuevaLin As DataRow = addLin(dtModelos)
        nuevaLin("TIPO") = "SIA"
        nuevaLin("L") = miLargo
        ' An empty air choice is stored as "Z", which lineaValidaLineal treats as impulsion.
        nuevaLin("AIRE") = If(miAire = "", "Z", miAire)
        nuevaLin("VZU") = miVzu
        nuevaLin("LWA") = miLwa
        nuevaLin("APT") = miAPT
        nuevaLin("X") = miX
        nuevaLin("Y") = miY
        nuevaLin("VMAX") = miVMAX
        nuevaLin("ATOH") = miATOH
        nuevaLin("ATOK") = miATOK
        nuevaLin("XKR") = miXKR
        nuevaLin("YH") = miYH
        nuevaLin("I") = miI
        nuevaLin("TV") = miTV
        nuevaLin("PRECIO") = 0
        nuevaLin("PG") = ""
        Return nuevaLin
    End Function
    ''' <summary>
    ''' A zero field counts as unknown, and each block fills one zero field from non-zero ones, so a
    ''' value given by the user is never overwritten; block order decides which source wins when
    ''' several could fill the same field.
    ''' </summary>
    Public Sub calculoSIA(ByRef la As DataRow, K As DataRow)
        ' Both factors convert between the row's length and the 1000 mm reference, rounded to two
        ' decimals; L = 1500 gives NdivL = 0.67 and Ldiv1000 = 1.5, and L = 1000 gives 1 for both.
        Dim NdivL As Double = Math.Round(1000 / la("L"), 2)
        Dim Ldiv1000 As Double = Math.Round(la("L") / 1000, 2)
        ' Length term of the sound formula; at L = 1000 the log is 0, so it reduces to f112.
        Dim LwaTMP As Double = K("f112") + K("f111") * Math.Log(la("L") / 1000)
        'Caudal aire impulsion -- Velocidad de aire nula
        If la("VZU") = 0 And la("LWA") <> 0 Then
            ' Inverse of the LWA formula below: the exponential gives the flow per 1000 mm, and
            ' Ldiv1000 scales it back to the row's length.
            la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - K("f102") - LwaTMP) / K("f101")) * Ldiv1000, 0)
        End If
        ' Runs only if LWA did not already give the flow, so a given LWA takes precedence over
        ' APT.
        If la("VZU") = 0 And la("APT") <> 0 Then
            la("VZU") = calGen.miRedondeo((la("APT") / K("f103")) ^ (1 / K("f104")) * Ldiv1000, 0)
        End If
        ' VZU * NdivL is the flow per 1000 mm, the form every coefficient formula uses.
        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = calGen.miRedondeo(K("f102") + (K("f101") * Math.Log(la("VZU") * NdivL) + LwaTMP), 0)
        End If
        If la("APT") = 0 And la("VZU") <> 0 Then
            la("APT") = calGen.miRedondeo(K("f103") * (la("VZU") * NdivL) ^ K("f104"), 0)
        End If
        'Velocidad 
        If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
            la("VMAX") = calGen.miRedondeo(K("f301") * la("X") ^ K("f302") * (la("VZU") * NdivL) ^ K("f303") * NdivL, 2)
        End If
        'Inversa
        If la("X") = 0 And la("VMAX") <> 0 And la("VZU") <> 0 Then
            ' These two blocks solve the VMAX law for X or for VZU when the other two of VMAX, X
            ' and VZU are known.
            la("X") = calGen.miRedondeo(((la("VMAX") / NdivL) / (K("f301") * (la("VZU") * NdivL) ^ K("f303"))) ^ (1 / K("f302")), 2)
        End If
        If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
            la("VZU") = calGen.miRedondeo(((la("VMAX") / NdivL) / (K("f301") * la("X") ^ K("f302"))) ^ (1 / K("f303")) * Ldiv1000, 2)
        End If
        'Caida de precion
        If la("I") = 0 And la("X") <> 0 Then
            la("I") = calGen.miRedondeo(K("f203") * la("X") ^ K("f204"), 1)
        End If
        If la("X") = 0 And la("I") <> 0 Then
            la("X") = calGen.miRedondeo((la("I") / K("f203")) ^ (1 / K("f204")), 2)
        End If
        'Tiempo de vuelo
        If la("TV") = 0 And la("X") <> 0 Then
            la("TV") = calGen.miRedondeo(K("f201") * la("X") ^ K("f202"), 2)
        End If
        If la("X") = 0 And la("TV") <> 0 Then
            la("X") = calGen.miRedondeo((la("TV") / K("f201")) ^ (1 / K("f202")), 1)
        End If
    End Sub
    ''' <summary>
    ''' Type and air from the form's code, then the length of the line, e.g. "SIA-Z-01000".
    ''' </summary>
    Protected Overrides Function CreaCodigo(l As DataRow) As String
        ' _xCodigo needs at least two dash-separated parts; the first two become type and air.
        Dim s() As String = _xCodigo.Split("-"c)
        Return String.Format("{0}-{1}-{2}", s(0), s(1), CStr(l("L")).PadLeft(5, "0"c))
    End Function

    Public Overrides Function Descripcion(codigo As String) As String
        Dim r() As String = codigo.Split("-"c)
        ' Integer.Parse drops the padding, so the part "01000" puts 1000 in place of [L].
        Return String.Format("{0} | {1} | {2}", busTexto("TIPO", r(0)), busTexto("AIRE", r(1)), busTexto("LONGITUD", "--").Replace("[L]", Integer.Parse(r(2)).ToString))
    End Function

    Function buscaCoe(linACT As DataRow) As DataRow
        '1 Buscamos el coificiete
        Dim linCoe As DataRow()
        Dim cadena_seleccion As String = "TIPO ='" & linACT("TIPO") & "' AND " & "AIRE='" & linACT("AIRE") & "'"
        linCoe = Coef.Tables(1).Select(cadena_seleccion)
        If linCoe.Length = 1 Then
            Return linCoe(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' VZU limits are per 1000 mm and scaled by L: impulsion is 70..140, so L = 1500 gives
    ''' 105..210; otherwise it is 110..400.
    ''' </summary>
    Sub iniLimites(Optional L As Integer = 1000, Optional Impulsion As Boolean = True)
        Dim TmpVZULimL, TmpVZULimH As Integer

        TmpVZULimL = If(Impulsion, 70, 110)
        TmpVZULimH = If(Impulsion, 140, 400)
        VZULim = {TmpVZULimL * L / 1000, TmpVZULimH * L / 1000}
        AptLim = {If(Impulsion, 4, 2), If(Impulsion, 15, 20)}
        LwaLim = {If(Impulsion, 8, 8), If(Impulsion, 40, 37)}
        XLim = {0.4, 3}
        ' These zero-filled pairs leave [0, 0], so only a zero Y, ATOH, ATOK, XKR or YH passes.
        YLim = New Double(1) {}
        VmaxLim = {0.1, 0.5}
        AthLim = New Double(1) {}
        AtkLim = New Double(1) {}
        XkrLim = New Double(1) {}
        YhLim = New Double(1) {}
        ILim = {2, 10}
        TvLim = {0.1, 0.4}
    End Sub
    Public Function lineaValidaLineal(linACT As DataRow) As Boolean
        ' An LWA between 0 and 15 is raised to 15 before the range check.
        If linACT("LWA") > 0 And linACT("LWA") < 15 Then
            linACT("LWA") = 15
        End If
        ' Resets the shared limits for this row's length; air "Z" selects impulsion limits, and
        ' any other air selects the other set.
        iniLimites(linACT("L"), If(linACT("AIRE") = "Z", True, False))
        ' A zero value skips the lower bound but is still checked against the upper one; for X and
        ' VMAX below, zero skips both bounds.
        If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then
            Return False
        End If
        If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then
            Return False
        End If
        If (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then
            Return False
        End If
        If linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1)) Then
            Return False
        End If
        If (linACT("Y") <> 0 AndAlso linACT("Y") < YLim(0)) Or linACT("Y") > YLim(1) Then
            Return False
        End If
        If linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1)) Then
            Return False
        End If
        If (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then
            Return False
        End If
        If (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then
            Return False
        End If
        If (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then
            Return False
        End If
        If (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0)) Or linACT("YH") > YhLim(1) Then
            Return False
        End If
        If (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then
            Return False
        End If
        If (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then
            Return False
        End If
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
        ' VMIT is half of VMAX (0.4 gives 0.2), and 0 when VMAX is not positive.
        linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)
        Return True
    End Function
End Class
End Namespace
