''' <summary>
''' Calcular confort en un ambiente circundante.
''' </summary>
''' <remarks></remarks>
Public Class clsConfor
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Clothing insulation in clo and activity in met; Berechnen turns them into m²·K/W and W/m².
    ''' </summary>
    Private miClo As Double
    Private miMet As Double

    Private miTa As Double
    Private miTr As Double
    Private miVel As Double
    Private miRh As Double

    Private miPmv As Double
    Private miPpd As Double
    Private miTN As Double
    Private miMensaje As String

    Public Property CLO() As Double
        Get
            Return miClo
        End Get
        Set(ByVal value As Double)
            miClo = value
        End Set
    End Property

    ''' <summary>
    ''' Nivel de actividad metabólica (met)
    '''</summary>
    '''<remarks></remarks>
    Public Property MET() As Double
        Get
            Return miMet
        End Get
        Set(ByVal value As Double)
            miMet = value
        End Set
    End Property
    ''' <summary>
    ''' The write-only inputs are air temperature, radiant temperature, air speed and humidity in
    ''' percent; any input left unset stays 0 when Berechnen runs.
    ''' </summary>
    Public WriteOnly Property TA() As Double

        Set(ByVal value As Double)
            miTa = value
        End Set
    End Property
    Public WriteOnly Property TR() As Double

        Set(ByVal value As Double)
            miTr = value
        End Set
    End Property
    Public WriteOnly Property VEL() As Double
        Set(ByVal value As Double)
            miVel = value
        End Set
    End Property
    Public WriteOnly Property RH() As Double
        Set(ByVal value As Double)
            miRh = value
        End Set
    End Property
    ''' <summary>
    ''' Only Berechnen fills PMV, PPD and TN, so they read 0 before the first call.
    ''' </summary>
    Public ReadOnly Property PMV() As Double
        Get
            Return miPmv
        End Get
    End Property
    Public ReadOnly Property PPD() As Double
        Get
            Return miPpd
        End Get
    End Property
    Public ReadOnly Property TN() As Double
        Get
            Return miTN
        End Get
    End Property

    Public ReadOnly Property Mensaje As String
        Get
            Return miMensaje
        End Get
    End Property

    Public Sub Berechnen()
        Dim valTn, coefA, valPpd, valPmv, hl6, hl5, hl4, hl3, hl2, hl1, tcl, hc, hcn, eps, xf, xn,
        p5, p4, p3, p2, tra, taa, hcf, fcl, mw, icl, pa, zwischen As Double

        Dim iclo As Double = miClo
        Dim imet As Double = miMet
        Dim tAire As Double = miTa
        Dim tRad As Double = miTr
        Dim vAire As Double = miVel
        Dim hum As Double = miRh

        ' Each met above 1 adds 0.3 m/s of air speed, so 2 met at 0.1 m/s counts as 0.4 m/s.
        If imet >= 1 Then
            vAire += 0.3 * (imet - 1)
        End If

        ' Saturation pressure in kPa; multiplied by humidity in percent and by 10 it gives pa in
        ' Pa. At 20 °C and 50 % this is about 2.34 kPa, so pa ≈ 1168 Pa.
        zwischen = Math.Exp(16.6536 - 4030.183 / (tAire + 235))
        pa = hum * 10 * zwischen
        icl = 0.155 * iclo ' CLO a (m²·K)/W
        mw = imet * 58.15 ' met a W/m²
        If icl < 0.078 Then
            fcl = 1 + 1.29 * icl
        Else
            fcl = 1.05 + 0.645 * icl
        End If
        hcf = 12.1 * Math.Sqrt(vAire)
        taa = tAire + 273
        tra = tRad + 273

        ' Starting guess for the clothing surface temperature in K; the loop works with this value
        ' divided by 100.
        Dim tcla As Double = taa + (35.5 - tAire) / (3.5 * (6.45 * icl + 0.1))
        Dim p1 As Double = icl * fcl
        p2 = p1 * 3.96
        p3 = p1 * 100
        p4 = p1 * taa
        p5 = 308.7 - 0.028 * mw + p2 * (tra / 100) ^ 4
        xn = tcla / 100
        xf = xn
        eps = 0.00015
        ' Fixed-point iteration that averages the previous guess with the new estimate. Convection
        ' uses the larger of the forced value hcf and the natural value hcn. The loop stops once
        ' successive values differ by less than 0.00015, which is 0.015 K.
        Do
            xf = (xf + xn) / 2
            hcn = 2.38 * Math.Abs(100 * xf - taa) ^ 0.25
            If hcf > hcn Then
                hc = hcf
            Else
                hc = hcn
            End If
            xn = (p5 + p4 * hc - p2 * xf ^ 4) / (100 + p3 * hc)
        Loop While Math.Abs(xn - xf) > eps
        tcl = 100 * xn - 273

        hl1 = 0.00305 * (5733 - 6.99 * mw - pa)
        If mw > 58.15 Then
            hl2 = 0.42 * (mw - 58.15)
        Else
            hl2 = 0
        End If
        hl3 = 0.000017 * mw * (5867 - pa)
        hl4 = 0.0014 * mw * (34 - tAire)
        hl5 = 3.96 * fcl * (xn ^ 4 - (tra / 100) ^ 4)
        hl6 = fcl * hc * (tcl - tAire)
        ' Activity minus the six heat losses, times a sensitivity factor that falls as mw grows.
        valPmv = (0.303 * Math.Exp(-0.036 * mw) + 0.028) * (mw - hl1 - hl2 - hl3 - hl4 - hl5 - hl6)
        ' A PMV of 0 gives the minimum PPD of 5 %.
        valPpd = 100 - 95 * Math.Exp(-0.03353 * valPmv ^ 4 - 0.2179 * valPmv ^ 2)

        ' Weight of air temperature against radiant temperature, chosen by the adjusted air speed.
        ' For example, 22 °C air, 26 °C radiant and 0.1 m/s give TN = 24.
        If vAire < 0.2 Then
            coefA = 0.5
        ElseIf vAire >= 0.2 And vAire < 0.6 Then
            coefA = 0.6
        ElseIf vAire >= 0.6 And vAire < 1 Then
            coefA = 0.7
        Else
            coefA = 0.5
        End If
        valTn = coefA * tAire + (1 - coefA) * tRad

        ' Fix truncates toward zero at two decimals, so 0.567 becomes 0.56 and -0.567 becomes
        ' -0.56; PPD and TN keep full precision.
        miPmv = Fix(valPmv * 100) / 100
        miPpd = valPpd
        miTN = valTn
    End Sub
End Class
