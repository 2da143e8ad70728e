' Fills the computed columns of a DataRow (VmaxTe, TV, I, Xkr, Xw, VmaxSu) from input columns
' already in the row and from coefficient rows returned by buscaVel601 or buscaVelH. The public
' miVelocidadH and miVelocidadW entry points first store X, Y, Lpa and Lsu in the row and then run
' the matching calculation. Each calculation has two stages: one driven by X+Y (looked up with
' "SI") and one driven by Lsu (looked up with "NO"). The Lsu stage fills Xkr only when the first
' stage left it at zero.
Option Explicit On

Namespace disa
Partial Public Class clsDISA
    Implements IDISA

    ''' <summary>
    ''' Same two stages as VelocidadH, but uses buscaVel601 coefficients and has no OPCIONES "-Z"
    ''' scaling of TV and I.
    ''' </summary>
    Private Sub Velocidad601(ByRef l As DataRow)
        Dim lo As DataRow
        ' Xkr and Xw are computed only when both temperature spreads exceed 3 and USO is not "C".
        Dim lcDif As Double = Math.Abs(l("T2_f") - l("T1_f"))
        Dim lcDif_w As Double = Math.Abs(l("T2_f") - l("Tw_f"))
        ' If X or Y is zero, all five first-stage results are zeroed, so stale values are never
        ' left in the row.
        If l("X") <> 0 And l("Y") <> 0 Then
            lo = buscaVel601(l, "SI")
            ' Inverts a power law: ((X+Y)/(f101*(Vmh*fk1)^f103))^(1/f102). For example, with
            ' f101=1, f103=0, f102=2 and X+Y=0.25, VmaxTe=0.5.
            l("VmaxTe") = Math.Round((((l("X") + l("Y")) / (lo("f101") * (l("Vmh") * lo("fk1")) ^ lo("f103"))) ^ (1 /
        lo("f102"))), 2)
            ' Out-of-range results are set to 0, not clamped to the limit.
            If l("VmaxTe") < 0.01 Or l("VmaxTe") > 1.5 Then l("VmaxTe") = 0
            l("TV") = Math.Round((lo("f301") * ((l("X") + l("Y")) ^ lo("f302"))), 2)
            l("I") = Math.Round((lo("f401") * ((l("X") + l("Y")) ^ lo("f402"))), 1)
            If l("USO") <> "C" And lcDif > 3 And lcDif_w > 3 Then
                ' lcVf is linear in lcDif_w, and both its slope and its intercept are linear in
                ' Vw_f.
                Dim lcVf As Double = ((lo("fk2") * l("Vw_f")) + lo("fk22")) * lcDif_w + ((lo("fk3") * l("Vw_f")) + lo("fk33"))
                l("Xkr") = Math.Round((((l("Vmh") * lo("fk1")) / (lo("f201") * (lcDif ^ lo("f203")))) ^ (1 / lo("f202"))) *
            lcVf, 2)
                l("Xw") = Math.Round(l("Xkr") * lo("fw2"), 2)
            Else
                l("Xkr") = 0
                l("Xw") = 0
            End If
        Else
            l("VmaxTe") = 0
            l("TV") = 0
            l("I") = 0
            l("Xkr") = 0
            l("Xw") = 0
        End If
        If l("Lsu") <> 0 Then
            ' lo is replaced by the "NO" coefficient row, so this stage does not reuse the first
            ' lookup.
            lo = buscaVel601(l, "NO")
            l("VmaxSu") = Math.Round(((l("Lsu") / (lo("f101") * (l("Vmh") * lo("fk1")) ^ lo("f103"))) ^ (1 / lo("f102"))), 2)
            ' The accepted range here (0.04 to 1) is narrower than the one for VmaxTe.
            If l("VmaxSu") < 0.04 Or l("VmaxSu") > 1 Then l("VmaxSu") = 0
            If l("USO") <> "C" And lcDif > 3 And lcDif_w > 3 Then 'sin tubo de cobre
                ' Keeps a nonzero Xkr from the X+Y stage. Only a zero result (no X/Y data, or a
                ' value that rounded to 0) is recomputed with these coefficients.
                If l("Xkr") = 0 Then
                    Dim lcVf As Double = ((lo("fk2") * l("Vw_f")) + lo("fk22")) * lcDif_w + ((lo("fk3") * l("Vw_f")) + lo("fk33"))
                    l("Xkr") = Math.Round((((l("Vmh") * lo("fk1")) / (lo("f201") * (lcDif ^ lo("f203")))) ^ (1 / lo("f202"))) *
lcVf, 2)
                    l("Xw") = Math.Round(l("Xkr") * lo("fw2"), 2)
                End If
            Else
                l("Xkr") = 0
                l("Xw") = 0
            End If
        Else
            l("VmaxSu") = 0
        End If
    End Sub
    ''' <summary>
    ''' DataRow is a reference type, so the caller's row receives both the stored inputs and the
    ''' results.
    ''' </summary>
    Public Sub miVelocidadH(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double) Implements IDISA.miVelocidadH
        l("X") = laX
        l("Y") = laY
        l("Lpa") = laLpa
        l("Lsu") = laLsu
        VelocidadH(l)
    End Sub

    Private Sub VelocidadH(ByRef l As DataRow)
        Dim lo As DataRow
        Dim lcDif As Double = Math.Abs(l("T2_f") - l("T1_f"))
        Dim lcDif_w As Double = Math.Abs(l("T2_f") - l("Tw_f"))
        If l("X") <> 0 And l("Y") <> 0 Then
            lo = buscaVelH(l, "SI")
            l("VmaxTe") = Math.Round((((l("X") + l("Y")) / (lo("f101") * (l("Vmh") * lo("fk1")) ^ lo("f103"))) ^ (1 /
        lo("f102"))), 2)
            If l("VmaxTe") < 0.01 Or l("VmaxTe") > 1.5 Then l("VmaxTe") = 0
            Dim lfuel As Double = If(l("OPCIONES").ToString().Contains("-Z"), ((lo("fi3") * l("Vw_f")) + lo("fi33")) * lcDif_w + ((lo("fi4") * l("Vw_f")) + lo("fi44")), 1)
            Dim lFAE As Double = If(l("OPCIONES").ToString().Contains("-Z"), ((lo("ft3") * l("Vw_f")) + lo("ft33")) * lcDif_w + ((lo("ft4") * l("Vw_f")) + lo("ft44")), 1)
            l("TV") = Math.Round((lo("f301") * ((l("X") + l("Y")) ^ lo("f302")) * lFAE), 2)
            l("I") = Math.Round((lo("f401") * ((l("X") + l("Y")) ^ lo("f402")) * lfuel), 1)
            If l("USO") <> "C" And lcDif > 3 And lcDif_w > 3 Then
                Dim lcVf As Double = ((lo("fk2") * l("Vw_f")) + lo("fk22")) * lcDif_w + ((lo("fk3") * l("Vw_f")) + lo("fk33"))
                l("Xkr") = Math.Round((((l("Vmh") * lo("fk1")) / (lo("f201") * (lcDif ^ lo("f203")))) ^ (1 / lo("f202"))) *
            lcVf, 2)
                l("Xw") = Math.Round(l("Xkr") * lo("fw2"), 2)
            Else
                l("Xkr") = 0
                l("Xw") = 0
            End If
        Else
            l("VmaxTe") = 0
            l("TV") = 0
            l("I") = 0
            l("Xkr") = 0
            l("Xw") = 0
        End If
        If l("Lsu") <> 0 Then
            lo = buscaVelH(l, "NO")
            l("VmaxSu") = Math.Round(((l("Lsu") / (lo("f101") * (l("Vmh") * lo("fk1")) ^ lo("f103"))) ^ (1 / lo("f102"))), 2)
            If l("VmaxSu") < 0.04 Or l("VmaxSu") > 1 Then l("VmaxSu") = 0
            If l("USO") <> "C" And lcDif > 3 And lcDif_w > 3 Then 'sin tubo de cobre
                If l("Xkr") = 0 Then
                    Dim lcVf As Double = ((lo("fk2") * l("Vw_f")) + lo("fk22")) * lcDif_w + ((lo("fk3") * l("Vw_f")) + lo("fk33"))
                    l("Xkr") = Math.Round((((l("Vmh") * lo("fk1")) / (lo("f201") * (lcDif ^ lo("f203")))) ^ (1 / lo("f202"))) *
                    lcVf, 2)
                    l("Xw") = Math.Round(l("Xkr") * lo("fw2"), 2)
                End If
            Else
                l("Xkr") = 0
                l("Xw") = 0
            End If
        Else
            l("VmaxSu") = 0
        End If

    End Sub
    ''' <summary>
    ''' Mirrors miVelocidadH: it writes the same four inputs before delegating to VelocidadW.
    ''' </summary>
    Public Sub miVelocidadW(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double) Implements IDISA.miVelocidadW
        l("X") = laX
        l("Y") = laY
        l("Lpa") = laLpa
        l("Lsu") = laLsu
        VelocidadW(l)
    End Sub
End Class
End Namespace
