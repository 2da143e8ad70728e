Namespace D601.Services
Public Class D601BaseServices
    Implements ID601BaseServices
    Friend Const g As Double = 9.80665
    Friend Const M As Double = 28.84
    Friend Const R As Double = 8314.47

    Friend Const DELTAT_dry As Double = 0.0065
    Friend Const T_std As Double = 288.15
    Friend Const P_std As Integer = 101325

    ''' <summary>
    ''' This must stay equal to g·M / (R·DELTAT_dry), because patm uses it as the barometric
    ''' exponent.
    ''' </summary>
    Friend Const expZ As Double = 5.2332080929160485

    Friend Const rho_0L As Double = 1.29
    Friend Const rho_0W As Double = 998.8

    Friend Const mu_0L As Double = 0.0000175
    Friend Const mu_0W As Double = 0.001788

    Friend Const cp_0W As Integer = 4187
    Friend Const cp_0L As Integer = 1006

    Friend Const k_A As Double = 0.025
    Friend Const k_W As Double = 0.593

    Friend Const Pr_A As Double = 0.71
    Friend Const Pr_W As Double = 7.66

    Friend Const S_max As Integer = 9
    Friend Const h As Double = 5.84
    Friend Const h_in As Double = 29.45

    Friend Const DELTAS_in As Double = 0.4

    Friend Const W_b As Integer = 288
    Friend Const A_pasoA_0 As Double = 0.94
    Friend Const A_effA_0 As Double = 33.78887971

    Friend Const m_0 As Double = 38.30311867
    Friend Const n_0 As Double = 1.622716198

    Friend Const theta_j As Integer = 45
    Friend Const theta_s As Integer = 45
    Friend Const beta_j As Integer = 1
    Friend Const beta_0 As Integer = 1

    Friend Const W_s As Double = 29.7

    Friend Const ai_2v As Double = 0.0598
    Friend Const ai_1v As Double = -1.282
    Friend Const ai_0v As Double = 9.9348
    Friend Const ai_2f As Double = 0.1652
    Friend Const ai_1f As Double = -2.7723
    Friend Const ai_0f As Double = 15.152

    Friend Const Cd_inf As Double = 0.954
    Friend Const m_Cd As Double = 0.000625
    Friend Const n_Cd As Double = 0.85

    Friend Const vL_critica As Double = 2.5

    Protected calGen As New calculo.clsGeneral

    Protected _D601Textos As ID601TextoService
    Protected _D601s As List(Of D601DTO)

    Protected _D601Limites As D601LminServices

    'Parámetros Inciales Según Problema 
    Public Property Idioma As String = "EN" Implements ID601BaseServices.Idioma

    Public Property ALTITUD As Integer

    Public Property HR As Integer

    Public Property QT_Kfilter As Double = 0 Implements ID601BaseServices.QT_Kfilter
    Public Property QT_Hfilter As Double = 0 Implements ID601BaseServices.QT_Hfilter
    Public Property LWAfilter As Integer = 0 Implements ID601BaseServices.LWAfilter

    'Límites 
    Private _PsLim() As Integer = {10, 400}
    Private _VLim() As Double = {9, 700}
    Private _PorcientoLim() As Double = {20, 100}

    Private _VW_KLim() As Integer = {1, 400}

    Private _TW1_KLim() As Double = {13, 25}
    Private _TW2_KLim() As Double = {10, 22}
    Private _TP_KLim() As Double = {12, 26}
    Private _TR_KLim() As Double = {19, 27}

    Private _TW1_HLim() As Double = {20, 75}
    Private _TW2_HLim() As Double = {25, 80}
    Private _TP_HLim() As Double = {12, 26}
    Private _TR_HLim() As Double = {19, 27}

    Private _HRLim() As Double = {24, 75}

    Private _QT_KLim() As Double = {0, 10000}
    Private _QT_HLim() As Double = {0, 10000}

    Private _LWALim() As Integer = {0, 75}

    Private _X_Lim() As Double = {0.5, 7}
    Private _Y_Lim() As Double = {0.5, 7}
    Private _Lsu_Lim() As Double = {5, 25}

    Private _AltitudLim() As Integer = {0, 3500}

    Public ReadOnly Property PsLim As Integer() Implements ID601BaseServices.PsLim
        Get
            Return _PsLim
        End Get
    End Property
    Public ReadOnly Property VLim As Double() Implements ID601BaseServices.VLim
        Get
            Return _VLim
        End Get
    End Property
    Public ReadOnly Property PorcientoLim As Double() Implements ID601BaseServices.PorcientoLim
        Get
            Return _PorcientoLim
        End Get
    End Property
    Public ReadOnly Property VW_KLim As Integer() Implements ID601BaseServices.VW_KLim
        Get
            Return _VW_KLim
        End Get
    End Property

    Public ReadOnly Property TW1_KLim As Double() Implements ID601BaseServices.TW1_KLim
        Get
            Return _TW1_KLim
        End Get
    End Property

    Public ReadOnly Property TW2_KLim As Double() Implements ID601BaseServices.TW2_KLim
        Get
            Return _TW2_KLim
        End Get
    End Property

    Public ReadOnly Property TP_KLim As Double() Implements ID601BaseServices.TP_KLim
        Get
            Return _TP_KLim
        End Get
    End Property

    Public ReadOnly Property TR_KLim As Double() Implements ID601BaseServices.TR_KLim
        Get
            Return _TR_KLim
        End Get
    End Property

    Public ReadOnly Property VW_HLim(tubos As Integer) As Integer()
        Get
            ' Four tubes narrow the range to {8, 240}. Any other count gives {1, 400}, as a new
            ' array on each call.
            Return If(tubos.Equals(4), {8, 240}, {1, 400})
        End Get
    End Property

    Public ReadOnly Property TW1_HLim As Double() Implements ID601BaseServices.TW1_HLim
        Get
            Return _TW1_HLim
        End Get
    End Property

    Public ReadOnly Property TW2_HLim As Double() Implements ID601BaseServices.TW2_HLim
        Get
            Return _TW2_HLim
        End Get
    End Property

    Public ReadOnly Property TP_HLim As Double() Implements ID601BaseServices.TP_HLim
        Get
            Return _TP_HLim
        End Get
    End Property

    Public ReadOnly Property TR_HLim As Double() Implements ID601BaseServices.TR_HLim
        Get
            Return _TR_HLim
        End Get
    End Property

    Public ReadOnly Property HRLim As Double() Implements ID601BaseServices.HRLim
        Get
            Return _HRLim
        End Get
    End Property

    Public ReadOnly Property QT_KLim As Double() Implements ID601BaseServices.QT_KLim
        Get
            Return _QT_KLim
        End Get
    End Property

    Public ReadOnly Property QT_HLim As Double() Implements ID601BaseServices.QT_HLim
        Get
            Return _QT_HLim
        End Get
    End Property

    Public ReadOnly Property LWALim As Integer() Implements ID601BaseServices.LWALim
        Get
            Return _LWALim
        End Get
    End Property

    Public ReadOnly Property X_Lim As Double() Implements ID601BaseServices.X_Lim
        Get
            Return _X_Lim
        End Get
    End Property

    Public ReadOnly Property Y_Lim As Double() Implements ID601BaseServices.Y_Lim
        Get
            Return _Y_Lim
        End Get
    End Property

    Public ReadOnly Property Lsu_Lim As Double() Implements ID601BaseServices.Lsu_Lim
        Get
            Return _Lsu_Lim
        End Get
    End Property

    Public ReadOnly Property AltitudLim As Integer() Implements ID601BaseServices.AltitudLim
        Get
            Return _AltitudLim
        End Get
    End Property

    Public Property CodigoDTO As D601CodigoDTO Implements ID601BaseServices.CodigoDTO
    Public Property VelocidadBoca As Boolean = False Implements ID601BaseServices.VelocidadBoca

    Public ReadOnly Property getD601List As List(Of D601DTO) Implements ID601BaseServices.getD601List
        Get
            ' This returns a new sorted list on each call, so changes to it do not reach _D601s.
            ' The numeric keys go through CInt, so 10 sorts after 9. A value CInt cannot convert
            ' throws. Ties keep insertion order because OrderBy is stable.
            Return _D601s.OrderBy(Function(p) p.MODELOTOBERA).ThenBy(Function(p) CInt(p.NL)).ThenBy(Function(p) CInt(p.BOCAS)).ThenBy(Function(p) CInt(p.BOCADIAMETRO)).ToList()
        End Get
    End Property

    Public Sub New()
        _D601Limites = New D601LminServices
        ' The initializer has already set Idioma to "EN" here. Because Idioma is a plain
        ' auto-property, later assignments do not reach _D601Textos.
        _D601Textos = New D601TextosService With {.Idioma = Idioma}
        _D601s = New List(Of D601DTO)
    End Sub

    Public Function PuntoRocio(t2 As Double, rh As Double) As Double Implements ID601BaseServices.PuntoRocio
        Return calGen.DewPoint(t2, rh)
    End Function

    Public Function riesgoRocio(t2 As Double, rh As Double, tw1 As Double) As Boolean Implements ID601BaseServices.riesgoRocio
        Return calGen.CondensatedRisk(t2, rh, tw1)
    End Function

    ''' <summary>
    ''' Cálcula la velocidad de un aire a su paso por cada una de las boquillas (Vi).
    ''' </summary>
    ''' <param name="vzu">Caudal de aire (m³/h)</param>
    ''' <param name="cnx">Número de toberas.</param>
    ''' <param name="diametro">Diámetro interior de la tobera (mm).</param>
    Friend Function VelocidadAire(vzu As Integer, cnx As Integer, diametro As Integer) As Double
        ' VB "/" always divides in floating point, so cnx = 0 yields Infinity rather than an
        ' exception. Example: 360 m³/h over 10 nozzles of 20 mm gives 0.01 m³/s through 3.14e-4
        ' m², about 31.8 m/s.
        Return vzu / cnx / 3600 / (Math.PI * (diametro / 1000 / 2) ^ 2)
    End Function

    ''' <summary>
    ''' Presión Atmosférica
    ''' </summary>
    Friend Function patm(asnm As Integer) As Double
        ' tau equals DELTAT_dry / T_std (0.0065 / 288.15), and expZ equals g·M / (R·DELTAT_dry).
        ' If any of those constants change, these literals must be changed with them. The result
        ' is P_std scaled to hPa: 1013.25 at sea level, about 899 at 1000 m.
        Const tau As Double = 2.2557695644629534E-05
        Dim b = (1 - tau * asnm) ^ expZ
        Dim tt = P_std * b / 100.0

        Return tt
    End Function

    ''' <summary>
    ''' Temperatura media de cálculo falso.
    ''' </summary>
    ''' <param name="twK">Temperatura de bulbo humedo (°C) (TwK).</param>
    ''' <param name="twH">Temperatura de bulbo humedo (°C) (TwH).</param>
    Friend Function TempMediaAguaFalsa(twK As Double, twH As Double) As Double
        ' A zero temperature counts as not given and takes the other value. When both are zero the
        ' result is 0. Example: 15 and 0 give 15.
        If (twH.Equals(0)) Then
            twH = twK
        End If
        If (twK.Equals(0)) Then
            twK = twH
        End If
        Return (twH + twK) / 2
    End Function

    ''' <summary>
    ''' Densidad del aire referida al Pto. de Rocío
    ''' </summary>
    ''' <param name="TR">Temperatura media del aire (°C).</param>
    ''' <param name="patm">Presión Atmosférica en (KPa)</param>
    Friend Function rhoLR(TR As Integer, patm As Double) As Double
        ' patm must be on the scale patm() returns, where sea level is 1013.25. At 1013.25 and 0
        ' °C the result is exactly rho_0L. TR is an Integer, so a Double argument is rounded
        ' first. Example: 899.2 and 20 give about 1.067.
        Return rho_0L * patm / 1013.25 * 273.15 / (273.15 + TR)
    End Function

    ''' <summary>
    ''' Calcula la temperatura de salida de agua (°C).(TW2W)
    ''' </summary>
    ''' <param name="QW">(Caudal térmico del agua.)</param>
    ''' <param name="VW">Caudal Térmico (m³/s).</param>
    ''' <param name="TW1">Temperatura de entrada de agua en torre (°C) (TW1K,TW1H)</param>
    Friend Function TW2(QW As Double, VW As Integer, TW1 As Double, Uso As String) As Double
        Dim A = If(Uso.Equals("C"), -1, 1)
        ' The 3,600,000 divisor treats VW as litres per hour. Only "C" subtracts, and any other
        ' Uso adds. A Nothing Uso throws. Example: VW 100 gives 116.2 per K, so QW 581 with TW1 15
        ' and "C" gives 10.0.
        Return A * QW / (rho_0W * VW / 3600000.0 * cp_0W) + TW1
    End Function

    ''' <summary>
    ''' Calor sensible en el aire de salida (Kcal/h)
    ''' </summary>
    ''' <param name="TP">Temperatura de pre-torre (°C).</param>
    ''' <param name="VZU">Caudal de aire (m³/h)</param>
    ''' <param name="TR">Temperatura media del aire (°C).</param>
    ''' <param name="VI">Caudal de aire que atraviesa las toberas (m³/h).</param>
    ''' <param name="rhoLR">Densidad del aire referida al Pto. de Rocío.</param>
    Friend Function QL(TP As Double, VZU As Integer, TR As Double, VI As Double, rhoLR As Double, Uso As String) As Double
        ' Only "R" gives TR − TP, and any other Uso reverses the sign. Example: VZU 360, rhoLR 1.2
        ' and a 5 K difference give 100 × 1.2 × 1.006 × 5 = 603.6.
        Dim a = If(Uso.Equals("R"), TR - TP, TP - TR)
        Return VZU / 3.6 * rhoLR * 1.006 * (a)
    End Function

    ''' <summary>
    ''' Densidad del aire referida al Pto. de Pre-Torre (Kg/m³)(RhoLP)
    ''' </summary>
    ''' <param name="TP">Temperatura Pre-Torre (°C) (TPK ó TPH).</param>
    Friend Function rhoLP(TP As Integer, patm As Double) As Double
        Return rho_0L * patm / 1013.25 * 273.15 / (273.15 + TP)
    End Function

    ''' <summary>
    ''' Caudal de aire que atraviesa las tóberas (m³/h).(VI)
    ''' </summary>
    ''' <param name="modeloTobera">Modelo de tobera seleccionado por el usuario (modeloTobera).</param>
    Friend Function VI(VZU As Integer, modeloTobera As String) As Double
        ' Any model other than "B", "C" or "D", including unknown ones, takes 8.14. The comparison
        ' is case-sensitive. For "B" the factor is about 5.577, so VZU 100 gives about 557.7.
        Dim A As Double = If(modeloTobera.Equals("B"), 4.09, If(modeloTobera.Equals("C"), 5.2, If(modeloTobera.Equals("D"), 6.26, 8.14)))
        Return (ai_2f * A ^ 2 + ai_1f * A + ai_0f - 1) * VZU
    End Function

    ''' <summary>
    ''' Caudal de aire que atraviesa las tóberas (m³/h).(VI)
    ''' </summary>
    ''' <param name="VZU">Caudal de aire.(VZU)</param>
    ''' <param name="ajustetobera">Ajuste obtenido a partir de la Tabla a la temperatura de Entrada de Agua en Torre deseada. (ajustetoberaK ó ajustetoberaH)(%)</param>
    Friend Function VI(VZU As Integer, ajustetobera As Integer) As Double
        ' ajustetobera / 100 is floating-point division, so 50 gives 0.5, not 0. A negative value
        ' makes Va NaN. With 100, Va is about 8.18 and the factor is about 2.449.
        Dim Va As Double = (7.439490445859872 * ajustetobera / 100 * 9) ^ (0.5)
        Return (ai_2v * Va ^ 2 + ai_1v * Va + ai_0v - 1) * VZU
    End Function


    ''' <summary>
    ''' Calcula la temperatura de la mezcla (entre Aire Natural y Aire Recirculado).
    ''' </summary>
    ''' <param name="QW">Caudal térmico del agua.</param>
    ''' <param name="VW">Caudal Térmico (m³/s).</param>
    ''' <param name="TR">Temperatura media del aire (°C).</param>
    ''' <param name="VI">Caudal de aire que atraviesa las toberas (m³/h).</param>
    ''' <param name="rhoLR">Densidad del aire referida al Pto. de Rocío.</param>
    ''' <param name="Uso">(Forzada ó Contra-corriente)</param>
    ''' <param name="TP">Temperatura Pre-Torre.</param>
    ''' <param name="VZU">Caudal de aire.</param>
    Friend Function TL2(QW As Double, VW As Integer, TR As Double, VI As Double, rhoLR As Double, Uso As String, TP As Double, VZU As Integer) As Double
        Dim AA = If(Uso.Equals("R"), -1, 1)
        ' This is a flow-weighted mix of pre-tower air with air at TR plus or minus the
        ' heat-driven offset. Only "R" subtracts. VI = 0 makes the offset divide by zero. Example:
        ' TP 14, VZU 100, VI 300, offset 0, TR 24 gives (1400 + 7200) / 400 = 21.5.
        Return (TP * VZU + (AA * QW / (rhoLR * VI / 3600 * cp_0L) + TR) * VI) / (VZU + VI)
    End Function

    Public Sub revisaVarDTO(D601 As D601DTO)
        ' The DTO is changed in place. Math.Round defaults to banker's rounding, so 12.5 becomes
        ' 12 and 13.5 becomes 14. CDec throws OverflowException on NaN, infinity or values beyond
        ' Decimal range.
        D601.PS = CInt(Math.Round(CDec(D601.PS), 0))
        D601.VZU = CInt(Math.Round(CDec(D601.VZU), 0))
        D601.AJUSTETOBERA = CInt(Math.Round(CDec(D601.AJUSTETOBERA), 0))
        D601.VeBo = Math.Round(D601.VeBo, 1)
        D601.TW1_K = Math.Round(D601.TW1_K, 1)
        D601.TW2_K = Math.Round(D601.TW2_K, 1)
        D601.TR_K = Math.Round(D601.TR_K, 1)
        D601.TP_K = Math.Round(D601.TP_K, 1)
        D601.TL2_K = Math.Round(D601.TL2_K, 1)
        D601.VW_K = CInt(Math.Round(CDec(D601.VW_K), 0))
        D601.QL_K = CInt(Math.Round(CDec(D601.QL_K), 0))
        D601.QW_K = CInt(Math.Round(CDec(D601.QW_K), 0))
        D601.QT_K = CInt(Math.Round(CDec(D601.QT_K), 0))
        D601.PAW_K = Math.Round(D601.PAW_K, 1)
        D601.TW1_H = Math.Round(D601.TW1_H, 1)
        D601.TW2_H = Math.Round(D601.TW2_H, 1)
        D601.TR_H = Math.Round(D601.TR_H, 1)
        D601.TP_H = Math.Round(D601.TP_H, 1)
        D601.TL2_H = Math.Round(D601.TL2_H, 1)
        D601.VW_H = CInt(Math.Round(CDec(D601.VW_H), 0))
        D601.QL_H = CInt(Math.Round(CDec(D601.QL_H), 0))
        D601.QW_H = CInt(Math.Round(CDec(D601.QW_H), 0))
        D601.QT_H = CInt(Math.Round(CDec(D601.QT_H), 0))
        D601.PAW_H = Math.Round(D601.PAW_H, 1)
        D601.X = Math.Round(D601.X, 1)
        D601.Y = Math.Round(D601.Y, 1)
        D601.VmaxTE = Math.Round(D601.VmaxTE, 1)
        D601.LSU = Math.Round(D601.LSU, 1)
        D601.VmaxSU = Math.Round(D601.VmaxSU, 1)
        D601.TV = Math.Round(D601.TV, 1)
        D601.I = Math.Round(D601.I, 1)
        D601.XKR = Math.Round(D601.XKR, 1)
        D601.XW = Math.Round(D601.XW, 1)
    End Sub


End Class
End Namespace
