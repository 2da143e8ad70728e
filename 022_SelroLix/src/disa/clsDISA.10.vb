' Computes three maximum velocity values on a DataRow (VmaxTe, VmaxPa, VmaxSu) from its X, Y, Lpa,
' Lsu, Vmh, RANURAS and TOBERAS columns, using power-law formulas whose coefficients come from a
' second row. Every result is rounded to two decimals and then set to 0 if it falls outside a
' fixed range for its kind. The public entry point writes X, Y, Lpa and Lsu into the caller's row
' and then calls Velocidad601 on that same row, so the row is the state shared between caller and
' calculation.
Imports System.Data.SqlClient
Imports BELVOVIA.Calculators.Extensions
Imports System.Math

Namespace disa
Partial Public Class clsDISA
    Implements IDISA

    ''' <summary>
    ''' Row l is both input and output, while c is only read for its coefficients. VmaxTe, VmaxPa
    ''' and VmaxSu are written to l in that order before any range check runs.
    ''' </summary>
    Private Sub Velocidad300(ByRef l As DataRow, ByVal c As DataRow)

        '//SI -y +x SUCCION OPUESTA ECUACION TE CUANDO SE SUMA LPA+LSU
        If l("X") <> 0 And l("Y") <> 0 Then
            ' Math.Round with two digits rounds a midpoint to the even neighbour, so 0.125 becomes
            ' 0.12, not 0.13.
            l("VmaxTe") = Math.Round((c("f101") * (l("X") + l("Y")) ^ c("f102")) * (l("Vmh") * c("f555")) ^ c("f103"), 2)
        Else
            l("VmaxTe") = 0
        End If

        '//OPUESTAS                PARALELAS                  +L/+L ECUACION PA 
        If l("Lpa") <> 0 Then
            '//TOBERA A
            '//1 ranuras A
            If l("RANURAS") = 1 And l("TOBERAS") = "A" And l("Lpa") <= 5.75 Then
                ' Each nozzle letter A to D and slot count 1 or 2 has its own Lpa limit. At or
                ' below the limit, the f201 to f203 formula depends on Lpa. Above it, the f211 and
                ' f212 formula depends only on Vmh. If RANURAS or TOBERAS matches none of these
                ' cases, VmaxPa is not assigned here and keeps its earlier value.
                l("VmaxPa") = Math.Round((c("f201") * l("Lpa") ^ c("f202")) * (l("Vmh") * c("f555")) ^ c("f203"), 2)
            End If
            If l("RANURAS") = 1 And l("TOBERAS") = "A" And l("Lpa") > 5.75 Then
                l("VmaxPa") = Math.Round((c("f211") * (l("Vmh") * c("f555")) ^ c("f212")), 2)
            End If
            '//2 ranuras A
            If l("RANURAS") = 2 And l("TOBERAS") = "A" And l("Lpa") <= 3.5 Then
                l("VmaxPa") = Math.Round((c("f201") * l("Lpa") ^ c("f202")) * (l("Vmh") * c("f555")) ^ c("f203"), 2)
            End If
            If l("RANURAS") = 2 And l("TOBERAS") = "A" And l("Lpa") > 3.5 Then
                ' Two-slot A nozzles above 3.5 are the only above-limit case that keeps an Lpa
                ' factor, through exponent f213.
                l("VmaxPa") = Math.Round((c("f211") * l("Lpa") ^ c("f213")) * (l("Vmh") * c("f555")) ^ c("f212"), 2)
            End If
            '//TOBERA B
            '//1 ranuras B
            If l("RANURAS") = 1 And l("TOBERAS") = "B" And l("Lpa") <= 6.5 Then
                l("VmaxPa") = Math.Round((c("f201") * l("Lpa") ^ c("f202")) * (l("Vmh") * c("f555")) ^ c("f203"), 2)
            End If
            If l("RANURAS") = 1 And l("TOBERAS") = "B" And l("Lpa") > 6.5 Then
                l("VmaxPa") = Math.Round((c("f211") * (l("Vmh") * c("f555")) ^ c("f212")), 2)
            End If
            '//2 ranuras B
            If l("RANURAS") = 2 And l("TOBERAS") = "B" And l("Lpa") <= 4.75 Then
                l("VmaxPa") = Math.Round((c("f201") * l("Lpa") ^ c("f202")) * (l("Vmh") * c("f555")) ^ c("f203"), 2)
            End If
            If l("RANURAS") = 2 And l("TOBERAS") = "B" And l("Lpa") > 4.75 Then
                l("VmaxPa") = Math.Round((c("f211") * (l("Vmh") * c("f555")) ^ c("f212")), 2)
            End If
            '//TOBERA C
            '//1 ranuras C
            If l("RANURAS") = 1 And l("TOBERAS") = "C" And l("Lpa") <= 5.75 Then
                l("VmaxPa") = Math.Round((c("f201") * l("Lpa") ^ c("f202")) * (l("Vmh") * c("f555")) ^ c("f203"), 2)
            End If
            If l("RANURAS") = 1 And l("TOBERAS") = "C" And l("Lpa") > 5.75 Then
                l("VmaxPa") = Math.Round((c("f211") * (l("Vmh") * c("f555")) ^ c("f212")), 2)
            End If
            '//2 ranuras C
            If l("RANURAS") = 2 And l("TOBERAS") = "C" And l("Lpa") <= 4.5 Then
                l("VmaxPa") = Math.Round((c("f201") * l("Lpa") ^ c("f202")) * (l("Vmh") * c("f555")) ^ c("f203"), 2)
            End If
            If l("RANURAS") = 2 And l("TOBERAS") = "C" And l("Lpa") > 4.5 Then
                l("VmaxPa") = Math.Round((c("f211") * (l("Vmh") * c("f555")) ^ c("f212")), 2)
            End If
            '//TOBERA D
            '//1 ranuras D
            If l("RANURAS") = 1 And l("TOBERAS") = "D" And l("Lpa") <= 5.75 Then
                l("VmaxPa") = Math.Round((c("f201") * l("Lpa") ^ c("f202")) * (l("Vmh") * c("f555")) ^ c("f203"), 2)
            End If
            If l("RANURAS") = 1 And l("TOBERAS") = "D" And l("Lpa") > 5.75 Then
                l("VmaxPa") = Math.Round((c("f211") * (l("Vmh") * c("f555")) ^ c("f212")), 2)
            End If
            '//2 ranuras D
            If l("RANURAS") = 2 And l("TOBERAS") = "D" And l("Lpa") <= 2.75 Then
                l("VmaxPa") = Math.Round((c("f201") * l("Lpa") ^ c("f202")) * (l("Vmh") * c("f555")) ^ c("f203"), 2)
            End If
            If l("RANURAS") = 2 And l("TOBERAS") = "D" And l("Lpa") > 2.75 Then
                l("VmaxPa") = Math.Round((c("f211") * (l("Vmh") * c("f555")) ^ c("f212")), 2)
            End If
        Else
            ' With no Lpa, VmaxPa is 0, and 0 stays 0 after the range check below.
            l("VmaxPa") = 0
        End If

        '//SUCCION                                +L ECUACION SU                                       
        If l("Lsu") <> 0 Then
            ' Suction uses its own coefficients, f301 to f303, with the same shared Vmh times f555
            ' factor.
            l("VmaxSu") = Math.Round((c("f301") * l("Lsu") ^ c("f302")) * (l("Vmh") * c("f555")) ^ c("f303"), 2)
        Else
            l("VmaxSu") = 0
        End If

        '//IMPOSIBLE POR FISICA
        If l("VmaxTe") < 0.1 Or l("VmaxTe") > 1 Then
            ' The limits themselves are kept: a VmaxTe of 1.00 survives, but 1.01 or 0.09 becomes
            ' 0.
            l("VmaxTe") = 0
        End If
        If l("VmaxPa") < 0.02 Or l("VmaxPa") > 0.2 Then
            ' The VmaxPa range is 0.02 to 0.2, so a computed 0.25 is zeroed.
            l("VmaxPa") = 0
        End If
        If l("VmaxSu") < 0.04 Or l("VmaxSu") > 0.6 Then
            ' The VmaxSu range is 0.04 to 0.6, so 0.6 is kept and 0.61 is zeroed.
            l("VmaxSu") = 0
        End If
    End Sub

    ''' <summary>
    ''' The four inputs overwrite those columns in the caller's row, so the caller sees these values
    ''' after the call.
    ''' </summary>
    Public Sub miVelocidad601(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double) Implements IDISA.miVelocidad601

        l("X") = laX
        l("Y") = laY
        l("Lpa") = laLpa
        l("Lsu") = laLsu

        Velocidad601(l)

    End Sub
End Class
End Namespace
