' Holds one set of CNVA inputs in paired fields ending in f and c, plus a p group. Initialize
' fills fixed starting numbers and asks clsCNVA for Vr, Cwf and Cwc; Fill overwrites every field
' from the caller. Parse only sets fields to zero, so it acts on whatever those calls left.
Namespace CNVA
Public Structure CnvaValuesCalc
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
    ''' Arguments after iVpr come in the order Tprf, Hrpf, Tprc, Hrpc, which is not the field order,
    ''' so callers must pass them that way.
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

    Sub Parse(uso As String, calculo As String, boca As String)
        If boca = "000" Then
            Vpr = 0
            Tprf = 0
            Tprc = 0
            Hrpf = 0
            HrpC = 0
        End If

        ' Only one field of each pair survives. With calculo "temp", Cwf and Cwc are cleared; with
        ' any other value, including Nothing, Tswf and Tswc are cleared.
        If calculo = "temp" Then
            Cwf = 0
            Cwc = 0
        Else
            Tswf = 0
            Tswc = 0
        End If

        ' For uso "C" with calculo "temp", only Vr, Vpr, Tewc, Tswc, Trc, Hrc, Tprc and HrpC can
        ' stay non-zero.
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

    Sub Initialize(Modelo As String, nl As String, bateria As String, uso As String)
        Dim cnva As New clsCNVA

        Vr = CInt(cnva.VRVal(Modelo, nl))
        Tewf = 16
        Tswf = 18
        Trf = 26
        Hrf = 50
        ' For uso "C" Cwf is not looked up, nor Cwc for "R", so each keeps its earlier value,
        ' which is zero on a new structure.
        If uso <> "C" Then Cwf = cnva.CW_FVal(Modelo, bateria, nl)

        Tewc = 75
        Tswc = 65
        Trc = 20
        Hrc = 50
        If uso <> "R" Then Cwc = cnva.CW_CVal(Modelo, bateria, nl)

        Vpr = 0
        Tprf = 26
        Hrpf = 50

        Tprc = 20
        HrpC = 50
    End Sub
End Structure
End Namespace
