' Computes a set of result columns (VmaxTe, TV, I, Xkr, Xw, VmaxSu) on one DataRow, from its
' temperature columns (T1_f, T2_f, Tw_f), Vmh, Vw_f, USO and the geometry columns X, Y and Lsu.
' Each routine reads coefficient rows from buscaVelW, buscaVelB or buscaVel360, asking with "SI"
' for the X/Y part and "NO" for the Lsu part. The X/Y part must run before the Lsu part, because
' the Lsu part only computes Xkr and Xw when the first part left Xkr at 0. miVelocidadB and
' miVelocidad360 first write X, Y, Lpa and Lsu into the row, then run the matching private
' calculation.
Imports BELVOVIA.Calculators.Extensions
Imports Belvovia.Luft.Infrastructure

Namespace disa
    Partial Public Class clsDISA
        Implements IDISA
        ' WFUN V3
        ''' <summary>
        ''' Para tratamentos do tipo WFUN. Calcula a velocidade do vento., Não Bidireccional
        ''' </summary>
        Private Sub VelocidadW(ByRef l As DataRow)
            ' ldt is assigned twice: first to the "SI" coefficient row for the X/Y part, then to
            ' the "NO" row for the Lsu part. So the two parts use separate coefficients even where
            ' their formulas match.
            Dim ldt As DataRow
            Dim laAbsDeltaT As Double
            Dim laAbsDeltaTw As Double

            ' Calcular os valores absolutos dos ?Ts
            laAbsDeltaT = Math.Abs(l.Item("T2_f") - l.Item("T1_f"))
            laAbsDeltaTw = Math.Abs(l.Item("T2_f") - l.Item("Tw_f"))

            ' Se existen paredes expostas
            If l.Item("X") <> 0 AndAlso l.Item("Y") <> 0 Then
                ldt = buscaVelW(l, "SI") ' Busca os Coeficientes

                ' Uses the direct form f101 * (X+Y)^f102 * (Vmh*fk1)^f103, because ^ binds tighter
                ' than *. Example: f101=1, f102=1, f103=1, X+Y=0.5 and Vmh*fk1=1 give 0.50.
                l.Item("VmaxTe") = Math.Round(ldt.Item("f101") * ((l.Item("X") + l.Item("Y")) ^ ldt.Item("f102")) * (l.Item("Vmh") * ldt.Item("fk1")) ^ ldt.Item("f103"), 2)

                ' The check runs on the rounded value. Results outside 0.01..1.5 become 0 and are
                ' not clamped to the limits.
                If l.Item("VmaxTe") < 0.01 Or l.Item("VmaxTe") > 1.5 Then l.Item("VmaxTe") = 0

                l.Item("TV") = Math.Round(ldt.Item("f301") * (l.Item("X") + l.Item("Y")) ^ ldt.Item("f302"), 2)

                l.Item("I") = Math.Round(ldt.Item("f401") * (l.Item("X") + l.Item("Y")) ^ ldt.Item("f402"), 1)

                ' A USO of "C" always yields Xkr = Xw = 0, whatever the temperatures are.
                If l.Item("USO") <> "C" AndAlso (laAbsDeltaT > 3 And laAbsDeltaTw > 3) Then
                    ' laDeltaTeRaiz is linear in Vw_f, scaled by |T2_f - Tw_f|, plus a second
                    ' linear term in Vw_f.
                    Dim laDeltaTeRaiz As Double = (ldt.Item("fk2") * l.Item("Vw_f") + ldt.Item("fk22")) * laAbsDeltaTw + (ldt.Item("fk3") * l.Item("Vw_f") + ldt.Item("fk33"))

                    ' Xkr = (Vmh*fk1 / (f201*|ΔT|^f203))^(1/f202) * laDeltaTeRaiz. Example:
                    ' Vmh*fk1=16, f201=1, |ΔT|=4, f203=1 and f202=2 give 4^(1/2)=2; with
                    ' laDeltaTeRaiz=1.5 this gives 3.00.
                    l.Item("Xkr") = Math.Round((l.Item("Vmh") * ldt.Item("fk1") / (ldt.Item("f201") * laAbsDeltaT ^ ldt.Item("f203"))) ^ (1 / ldt.Item("f202")) * laDeltaTeRaiz, 2)

                    ' Xw is scaled from the already rounded Xkr, so it is rounded twice.
                    l.Item("Xw") = Math.Round(l.Item("Xkr") * ldt.Item("fw2"), 2)
                Else
                    l.Item("Xkr") = 0

                    l.Item("Xw") = 0
                End If
            Else
                ' Zeroing Xkr here is what lets the Lsu part below compute it from the "NO"
                ' coefficients.
                l.Item("VmaxTe") = 0

                l.Item("TV") = 0

                l.Item("I") = 0

                l.Item("Xkr") = 0

                l.Item("Xw") = 0
            End If

            ' Si existen huecos expuestos
            If l.Item("Lsu") <> 0 Then
                ldt = buscaVelW(l, "NO")

                ' Same shape as VmaxTe, with Lsu in place of X + Y and the "NO" coefficients.
                l.Item("VmaxSu") = Math.Round(ldt.Item("f101") * (l.Item("Lsu") ^ ldt.Item("f102")) * (l.Item("Vmh") * ldt.Item("fk1")) ^ ldt.Item("f103"), 2)

                ' This range, 0.04..1, is narrower than the 0.01..1.5 used for VmaxTe. Values
                ' outside it become 0.
                If l.Item("VmaxSu") < 0.04 Or l.Item("VmaxSu") > 1 Then l.Item("VmaxSu") = 0

                If l.Item("USO") <> "C" AndAlso (laAbsDeltaT > 3 And laAbsDeltaTw > 3) Then
                    ' An Xkr already set by the X/Y part takes precedence. The "NO" coefficients
                    ' only supply Xkr when that part left it at 0, including when the rounded
                    ' result there was 0.
                    If l.Item("Xkr") = 0 Then
                        Dim laDeltaTeRaiz As Double = (ldt.Item("fk2") * l.Item("Vw_f") + ldt.Item("fk22")) * laAbsDeltaTw + (ldt.Item("fk3") * l.Item("Vw_f") + ldt.Item("fk33"))

                        l.Item("Xkr") = Math.Round((l.Item("Vmh") * ldt.Item("fk1") / (ldt.Item("f201") * laAbsDeltaT ^ ldt.Item("f203"))) ^ (1 / ldt.Item("f202")) * laDeltaTeRaiz, 2)

                        l.Item("Xw") = Math.Round(l.Item("Xkr") * ldt.Item("fw2"), 2)
                    End If
                Else
                    l.Item("Xkr") = 0

                    l.Item("Xw") = 0
                End If
            Else
                ' With no Lsu, only VmaxSu is reset. Xkr and Xw keep what the X/Y part wrote.
                l.Item("VmaxSu") = 0
            End If
        End Sub

        ' WFUN V3
        ''' <summary>
        ''' Para tratamentos do tipo WFUN. Calcula a velocidade do vento., Bidireccional
        ''' </summary>
        Public Sub miVelocidadB(ByVal l As DataRow, ByVal laX As Double, ByVal laY As Double, ByVal laLpa As Double, ByVal laLsu As Double) Implements IDISA.miVelocidadB
            ' The caller's values overwrite the row's columns, so the calculation reads them from
            ' the row. The row itself is changed in place.
            l.Item("X") = laX
            l.Item("Y") = laY
            l.Item("Lpa") = laLpa
            l.Item("Lsu") = laLsu

            VelocidadB(l)
        End Sub

        ''' <summary>
        ''' Differs from VelocidadW only in VmaxTe and VmaxSu, which are solved in inverse form, and
        ''' in using buscaVelB coefficients. The TV, I, Xkr and Xw formulas are unchanged.
        ''' </summary>
        Private Sub VelocidadB(ByRef l As DataRow)
            Dim ldt As DataRow
            Dim laAbsDeltaT As Double
            Dim laAbsDeltaTw As Double

            ' Calcular os valores absolutos dos ?Ts
            laAbsDeltaT = Math.Abs(l.Item("T2_f") - l.Item("T1_f"))
            laAbsDeltaTw = Math.Abs(l.Item("T2_f") - l.Item("Tw_f"))


            ' Si existen paredes expostas
            If l.Item("X") <> 0 AndAlso l.Item("Y") <> 0 Then
                ldt = buscaVelB(l, "SI") ' Busca os Coeficientes

                ' Inverse form ((X+Y) / (f101*(Vmh*fk1)^f103))^(1/f102). Example: X+Y=0.5, f101=1,
                ' Vmh*fk1=1 and f102=2 give √0.5 ≈ 0.707, rounded to 0.71.
                l.Item("VmaxTe") = Math.Round((((l.Item("X") + l.Item("Y")) / (ldt.Item("f101") * (l.Item("Vmh") * ldt.Item("fk1")) ^ ldt.Item("f103"))) ^ (1 / ldt.Item("f102"))), 2)


                If l.Item("VmaxTe") < 0.01 Or l.Item("VmaxTe") > 1.5 Then l.Item("VmaxTe") = 0

                l.Item("TV") = Math.Round(ldt.Item("f301") * (l.Item("X") + l.Item("Y")) ^ ldt.Item("f302"), 2)

                l.Item("I") = Math.Round(ldt.Item("f401") * (l.Item("X") + l.Item("Y")) ^ ldt.Item("f402"), 1)

                If l.Item("USO") <> "C" AndAlso (laAbsDeltaT > 3 And laAbsDeltaTw > 3) Then
                    Dim laDeltaTeRaiz As Double = (ldt.Item("fk2") * l.Item("Vw_f") + ldt.Item("fk22")) * laAbsDeltaTw + (ldt.Item("fk3") * l.Item("Vw_f") + ldt.Item("fk33"))

                    l.Item("Xkr") = Math.Round((l.Item("Vmh") * ldt.Item("fk1") / (ldt.Item("f201") * laAbsDeltaT ^ ldt.Item("f203"))) ^ (1 / ldt.Item("f202")) * laDeltaTeRaiz, 2)

                    l.Item("Xw") = Math.Round(l.Item("Xkr") * ldt.Item("fw2"), 2)
                Else
                    l.Item("Xkr") = 0

                    l.Item("Xw") = 0
                End If
            Else
                l.Item("VmaxTe") = 0

                l.Item("TV") = 0

                l.Item("I") = 0

                l.Item("Xkr") = 0

                l.Item("Xw") = 0
            End If

            ' Si existen huecos expuestos
            If l.Item("Lsu") <> 0 Then
                ldt = buscaVelB(l, "NO")

                ' Same inverse form as VmaxTe, with Lsu as the numerator.
                l.Item("VmaxSu") = Math.Round((l.Item("Lsu") / (ldt.Item("f101") * (l.Item("Vmh") * ldt.Item("fk1")) ^ ldt.Item("f103"))) ^ (1 / ldt.Item("f102")), 2)

                If l.Item("VmaxSu") < 0.04 Or l.Item("VmaxSu") > 1 Then l.Item("VmaxSu") = 0

                If l.Item("USO") <> "C" AndAlso (laAbsDeltaT > 3 And laAbsDeltaTw > 3) Then
                    If l.Item("Xkr") = 0 Then
                        Dim laDeltaTeRaiz As Double = (ldt.Item("fk2") * l.Item("Vw_f") + ldt.Item("fk22")) * laAbsDeltaTw + (ldt.Item("fk3") * l.Item("Vw_f") + ldt.Item("fk33"))

                        l.Item("Xkr") = Math.Round((l.Item("Vmh") * ldt.Item("fk1") / (ldt.Item("f201") * laAbsDeltaT ^ ldt.Item("f203"))) ^ (1 / ldt.Item("f202")) * laDeltaTeRaiz, 2)

                        l.Item("Xw") = Math.Round(l.Item("Xkr") * ldt.Item("fw2"), 2)
                    End If
                Else
                    l.Item("Xkr") = 0

                    l.Item("Xw") = 0
                End If
            Else
                l.Item("VmaxSu") = 0
            End If
        End Sub

        ' ADA V1
        ''' <summary>
        ''' Para herramientas del tipo DISA. Calcula las velocidades del viento para el método de los 360.
        ''' </summary>
        Sub miVelocidad360(ByVal l As System.Data.DataRow, ByVal laX As Double, ByVal laY As Double, ByVal laLpa As Double, ByVal laLsu As Double) Implements IDISA.miVelocidad360
            ' As in miVelocidadB, the inputs are stored on the row before Velocidad360 reads them.
            l.Item("X") = laX
            l.Item("Y") = laY
            l.Item("Lpa") = laLpa
            l.Item("Lsu") = laLsu

            Velocidad360(l)
        End Sub

        ''' <summary>
        ''' Its formulas and branches match VelocidadB. Only the coefficient source differs
        ''' (buscaVel360).
        ''' </summary>
        Private Sub Velocidad360(ByRef l As DataRow)
            Dim ldt As DataRow
            Dim laAbsDeltaT As Double
            Dim laAbsDeltaTw As Double

            ' Calcular os valores absolutos dos ?Ts
            laAbsDeltaT = Math.Abs(l.Item("T2_f") - l.Item("T1_f"))
            laAbsDeltaTw = Math.Abs(l.Item("T2_f") - l.Item("Tw_f"))


            ' Si existen paredes expostas
            If l.Item("X") <> 0 AndAlso l.Item("Y") <> 0 Then
                ' These "SI" coefficients are replaced by the "NO" row before the Lsu part.
                ldt = buscaVel360(l, "SI") ' Busca los Coeficientes

                l.Item("VmaxTe") = Math.Round((((l.Item("X") + l.Item("Y")) / (ldt.Item("f101") * (l.Item("Vmh") * ldt.Item("fk1")) ^ ldt.Item("f103"))) ^ (1 / ldt.Item("f102"))), 2)

                If l.Item("VmaxTe") < 0.01 Or l.Item("VmaxTe") > 1.5 Then l.Item("VmaxTe") = 0

                l.Item("TV") = Math.Round(ldt.Item("f301") * (l.Item("X") + l.Item("Y")) ^ ldt.Item("f302"), 2)

                l.Item("I") = Math.Round(ldt.Item("f401") * (l.Item("X") + l.Item("Y")) ^ ldt.Item("f402"), 1)

                If l.Item("USO") <> "C" AndAlso (laAbsDeltaT > 3 And laAbsDeltaTw > 3) Then
                    Dim laDeltaTeRaiz As Double = (ldt.Item("fk2") * l.Item("Vw_f") + ldt.Item("fk22")) * laAbsDeltaTw + (ldt.Item("fk3") * l.Item("Vw_f") + ldt.Item("fk33"))

                    l.Item("Xkr") = Math.Round((l.Item("Vmh") * ldt.Item("fk1") / (ldt.Item("f201") * laAbsDeltaT ^ ldt.Item("f203"))) ^ (1 / ldt.Item("f202")) * laDeltaTeRaiz, 2)

                    l.Item("Xw") = Math.Round(l.Item("Xkr") * ldt.Item("fw2"), 2)
                Else
                    l.Item("Xkr") = 0

                    l.Item("Xw") = 0
                End If
            Else
                l.Item("VmaxTe") = 0

                l.Item("TV") = 0

                l.Item("I") = 0

                l.Item("Xkr") = 0

                l.Item("Xw") = 0
            End If

            ' Si existen huecos expuestos
            If l.Item("Lsu") <> 0 Then
                ldt = buscaVel360(l, "NO")

                ' Inverse form with Lsu, the same as in VelocidadB.
                l.Item("VmaxSu") = Math.Round((l.Item("Lsu") / (ldt.Item("f101") * (l.Item("Vmh") * ldt.Item("fk1")) ^ ldt.Item("f103"))) ^ (1 / ldt.Item("f102")), 2)

                If l.Item("VmaxSu") < 0.04 Or l.Item("VmaxSu") > 1 Then l.Item("VmaxSu") = 0

                If l.Item("USO") <> "C" AndAlso (laAbsDeltaT > 3 And laAbsDeltaTw > 3) Then
                    If l.Item("Xkr") = 0 Then
                        Dim laDeltaTeRaiz As Double = (ldt.Item("fk2") * l.Item("Vw_f") + ldt.Item("fk22")) * laAbsDeltaTw + (ldt.Item("fk3") * l.Item("Vw_f") + ldt.Item("fk33"))

                        l.Item("Xkr") = Math.Round((l.Item("Vmh") * ldt.Item("fk1") / (ldt.Item("f201") * laAbsDeltaT ^ ldt.Item("f203"))) ^ (1 / ldt.Item("f202")) * laDeltaTeRaiz, 2)

                        l.Item("Xw") = Math.Round(l.Item("Xkr") * ldt.Item("fw2"), 2)
                    End If
                Else
                    l.Item("Xkr") = 0

                    l.Item("Xw") = 0
                End If
            Else
                l.Item("VmaxSu") = 0
            End If
        End Sub
    End Class
End Namespace
