Imports ZenlaTo.Difusores
Imports ZenlaTo.Difusores.calGen

Namespace Difusores
Public Class DSCXLservices
    Inherits clsBaseDif

    ''' <summary>
    ''' Zero means "unknown". Each If fills one field only while it is still zero and its inputs are
    ''' nonzero. Any exception, such as a DBNull or a missing column, is swallowed, which can leave
    ''' the row partly updated.
    ''' </summary>
    Protected Friend Sub calculoDSCXL(ByRef la As DataRow, coe As DataRow, Optional DSCXLPL As Boolean = False)
        Try
            ' Scale factors from L. For L=2000: a=0.5, b=2, c=10·log10(2)≈3.01. Values are turned
            ' into their L=1000 form with a before the coefficients are applied, and back with b
            ' and c.
            Dim a As Double = 1000 / la("L")
            Dim b As Double = la("L") / 1000
            Dim c As Double = 10 * Math.Log10(la("L") / 1000)

            If la("VZU") = 0 And (la("LWA") <> 0) Then
                ' Quadratic in (LWA − c) using VL2, VL1 and VL0, then scaled by b and rounded to
                ' an integer.
                la("VZU") = miRedondeo((coe("VL2") * (la("LWA") - c) ^ 2 + coe("VL1") * (la("LWA") - c) + coe("VL0")) * b, 0)
            End If
            ' Runs only if LWA did not already supply VZU, so LWA takes precedence over APT.
            If la("VZU") = 0 And (la("APT") <> 0) Then
                la("VZU") = miRedondeo((la("APT") / coe("CW")) ^ 0.5 * b, 0)
            End If
            If la("APT") = 0 And (la("VZU") <> 0) Then
                ' Inverse of the APT-to-VZU formula. VZU may have been derived just above.
                la("APT") = miRedondeo(coe("CW") * (la("VZU") * a) ^ 2, 0)
            End If
            If la("LWA") = 0 And (la("VZU") <> 0) Then
                ' Each band is A·ln(VZU·a)+B+c, where Math.Log is the natural logarithm. DBA
                ' combines the eight bands into LWA.
                Dim x63 As Double = coe("63A") * Math.Log(la("VZU") * a) + coe("63B") + c
                Dim x125 As Double = coe("125A") * Math.Log(la("VZU") * a) + coe("125B") + c
                Dim x250 As Double = coe("250A") * Math.Log(la("VZU") * a) + coe("250B") + c
                Dim x500 As Double = coe("500A") * Math.Log(la("VZU") * a) + coe("500B") + c
                Dim x1000 As Double = coe("1000A") * Math.Log(la("VZU") * a) + coe("1000B") + c
                Dim x2000 As Double = coe("2000A") * Math.Log(la("VZU") * a) + coe("2000B") + c
                Dim x4000 As Double = coe("4000A") * Math.Log(la("VZU") * a) + coe("4000B") + c
                Dim x8000 As Double = coe("8000A") * Math.Log(la("VZU") * a) + coe("8000B") + c

                la("LWA") = DBA(x63, x125, x250, x500, x1000, x2000, x4000, x8000)
            End If

            ' Band fields are overwritten whenever VZU is known, even if they already held values.
            If la("VZU") <> 0 Then

                la("F63str") = miRedondeo(coe("63A") * Math.Log(la("VZU") * a) + coe("63B") + c, 0)
                la("F125str") = miRedondeo(coe("125A") * Math.Log(la("VZU") * a) + coe("125B") + c, 0)
                la("F250str") = miRedondeo(coe("250A") * Math.Log(la("VZU") * a) + coe("250B") + c, 0)
                la("F500str") = miRedondeo(coe("500A") * Math.Log(la("VZU") * a) + coe("500B") + c, 0)
                la("F1000str") = miRedondeo(coe("1000A") * Math.Log(la("VZU") * a) + coe("1000B") + c, 0)
                la("F2000str") = miRedondeo(coe("2000A") * Math.Log(la("VZU") * a) + coe("2000B") + c, 0)
                la("F4000str") = miRedondeo(coe("4000A") * Math.Log(la("VZU") * a) + coe("4000B") + c, 0)
                la("F8000str") = miRedondeo(coe("8000A") * Math.Log(la("VZU") * a) + coe("8000B") + c, 0)
            End If

            ' The floor of 15 is applied before the AIRE check, so rows with AIRE "A" get it too.
            fijaOctavas(la, 15)
            If la("AIRE") = "A" Then Exit Sub


            ' Power law YH = KY·(VZU·a)^NYQ·ATOH^NYT, solved in turn for VZU, YH or ATOH when the
            ' other two are known.
            If la("LAMAS").ToString = "V" Then

                If la("VZU") = 0 And la("YH") <> 0 And la("ATOH") <> 0 Then
                    la("VZU") = miRedondeo((la("YH") / (coe("KY") * la("ATOH") ^ coe("NYT"))) ^ (1 / coe("NYQ")) * b, 0)
                End If
                If la("YH") = 0 And la("ATOH") <> 0 And la("VZU") <> 0 Then
                    la("YH") = miRedondeo(coe("KY") * (la("VZU") * a) ^ coe("NYQ") * la("ATOH") ^ coe("NYT"), 1)
                End If
                If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then
                    la("ATOH") = miRedondeo((la("YH") / (coe("KY") * (la("VZU") * a) ^ coe("NYQ"))) ^ (1 / coe("NYT")), 1)

                End If
            Else
                ' VMAX, X and VZU are tied by a single relation, so any one of them is solved from
                ' the other two.
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                    la("VZU") = miRedondeo(la("VMAX") * coe("VV") / (1 / (coe("VX") * la("X"))) ^ 0.5 * b, 0)
                End If
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                    la("VMAX") = miRedondeo(la("VZU") * a / coe("VV") * (1 / (coe("VX") * la("X"))) ^ 0.5, 2)
                End If
                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                    la("X") = miRedondeo((la("VZU") * a) ^ 2 / (la("vmax") ^ 2 * coe("VV") ^ 2 * coe("VX")), 1)
                End If
                ' Same power-law pattern as the YH branch, using XKR, ATOK and the coefficients
                ' XK, XV and XT.
                If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
                    la("VZU") = miRedondeo((la("XKR") / (coe("XK") * la("ATOK") ^ coe("XT"))) ^ (1 / coe("XV")) * b, 0)
                End If
                If la("XKR") = 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                    la("XKR") = miRedondeo(coe("XK") * (la("VZU") * a) ^ coe("XV") * la("ATOK") ^ coe("XT"), 1)
                End If
                If la("ATOK") = 0 And la("XKR") <> 0 And la("VZU") <> 0 Then
                    la("ATOK") = miRedondeo((la("xkr") / (coe("XK") * (la("VZU") * a) ^ coe("XV"))) ^ (1 / coe("XT")), 1)
                End If


                If la("I") = 0 And la("X") <> 0 Then
                    la("I") = miRedondeo(1 / (coe("CK") * la("X") ^ coe("CX")), 1)
                End If
                If la("X") = 0 And la("I") <> 0 Then
                    la("X") = miRedondeo((1 / (coe("CK") * la("I"))) ^ (1 / coe("CX")), 1)
                End If

                If la("TV") = 0 And la("X") <> 0 Then
                    la("TV") = miRedondeo(coe("CK") * la("x") ^ coe("CX"), 2)
                End If

                If la("X") = 0 And la("TV") <> 0 Then
                    la("X") = miRedondeo((la("TV") / coe("CK")) ^ (1 / coe("CX")), 1)
                End If

            End If

            If la("I") = 0 And la("TV") <> 0 Then
                la("I") = miRedondeo(1 / la("TV"), 1)
            End If
            If la("TV") = 0 And la("I") <> 0 Then
                la("TV") = miRedondeo(1 / la("I"), 2)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Raises each octave field below m up to m. Values at or above m are kept. The comparison
    ''' relies on late-bound conversion of the field values.
    ''' </summary>
    Sub fijaOctavas(l As DataRow, m As Integer)
        l("F63str") = If(l("F63str") < m, m, l("F63str"))
        l("F125str") = If(l("F125str") < m, m, l("F125str"))
        l("F250str") = If(l("F250str") < m, m, l("F250str"))
        l("F500str") = If(l("F500str") < m, m, l("F500str"))
        l("F1000str") = If(l("F1000str") < m, m, l("F1000str"))
        l("F2000str") = If(l("F2000str") < m, m, l("F2000str"))
        l("F4000str") = If(l("F4000str") < m, m, l("F4000str"))
        l("F8000str") = If(l("F8000str") < m, m, l("F8000str"))
    End Sub
End Class

End Namespace
