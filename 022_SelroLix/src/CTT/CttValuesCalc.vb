' Holds the inputs of one calculation: a shared Vr, the f-suffixed and c-suffixed water and room
' values, and the primary-air values (Vpr, Tprf, Tprc, Hrpf, HrpC). Initialize or Fill gives the
' fields their values. Parse only ever writes zeros, so it must run after either one, and it
' clears whatever the chosen uso, calculo and boca leave out.
Namespace CTT
Public Structure CttValuesCalc
    Public Vr As Integer
    Public Tewf As Double
    Public Tswf As Double
    Public Trf As Double
    Public Hrf As Double
    Public Cwf As Double
    Public Tewc As Double
    Public Tswc As Double
    Public Trc As Double
    Public Hrc As Double
    Public Cwc As Double
    Public Vpr As Integer
    Public Tprf As Double
    Public Tprc As Double
    Public Hrpf As Double
    Public HrpC As Double

    ''' <summary>
    ''' The last four parameters come in a different order from the fields (iHrpf before iTprc).
    ''' Each one is assigned by name, so callers must follow the parameter order.
    ''' </summary>
    Sub Fill(iVr As Integer, iTewf As Double, iTswf As Double, iTrf As Double, iHrf As Double, iCwf As Double,
             iTewc As Double, iTswc As Double, iTrc As Double, iHrc As Double, iCwc As Double,
             iVpr As Integer, iTprf As Double, iHrpf As Double, iTprc As Double, iHrpc As Double)
        Vr = iVr
        Tewf = iTewf
        Tswf = iTswf
        Trf = iTrf
        Hrf = iHrf
        Cwf = iCwf
        Tewc = iTewc
        Tswc = iTswc
        Trc = iTrc
        Hrc = iHrc
        Cwc = iCwc
        Vpr = iVpr
        Tprf = iTprf
        Tprc = iTprc
        Hrpf = iHrpf
        HrpC = iHrpc
    End Sub

    ''' <summary>
    ''' Worked example: after Initialize("C"), Parse("C", "temp", "000") leaves only Vr 100, Tewc
    ''' 45, Tswc 40, Trc 20 and Hrc 50 non-zero.
    ''' </summary>
    Sub Parse(uso As String, calculo As String, boca As String)
        If boca = "000" Then
            Vpr = 0
            Tprf = 0
            Tprc = 0
            Hrpf = 0
            HrpC = 0
        End If

        ' With "temp", Cwf and Cwc are cleared and Tswf and Tswc are kept. Any other calculo does
        ' the opposite.
        If calculo = "temp" Then
            Cwf = 0
            Cwc = 0
        Else
            Tswf = 0
            Tswc = 0
        End If

        ' "C" clears every f-suffixed value and "R" clears every c-suffixed one. Any other uso
        ' keeps both sides.
        If uso = "C" And uso <> "A" Then
            Cwf = 0
            Tewf = 0
            Tswf = 0
            Trf = 0
            Hrf = 0
            Tprf = 0
            Hrpf = 0
        End If

        If uso = "R" And uso <> "A" Then
            Cwc = 0
            Tewc = 0
            Tswc = 0
            Trc = 0
            Hrc = 0
            Tprc = 0
            HrpC = 0
        End If
    End Sub

    ''' <summary>
    ''' Valores por defecto de una unidad de cassette (condiciones de ensayo EN 1397): frío 7/12 °C con sala a
    ''' 27 °C y 47 %, calor 45/40 °C con sala a 20 °C. Con uso "C" no se tocan los de frío y con "R" los de calor.
    ''' </summary>
    Sub Initialize(uso As String)
        Vr = 100
        If uso <> "C" Then
            Tewf = 7
            Tswf = 12
            Trf = 27
            Hrf = 47
            Cwf = 500
        End If
        If uso <> "R" Then
            Tewc = 45
            Tswc = 40
            Trc = 20
            Hrc = 50
            Cwc = 300
        End If
        ' Vpr starts at 0 while the primary-air temperatures and humidities get values. Only boca
        ' "000" in Parse clears those values.
        Vpr = 0
        Tprf = 26
        Hrpf = 50
        Tprc = 20
        HrpC = 50
    End Sub
End Structure
End Namespace
