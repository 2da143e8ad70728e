Imports PelnoNia.Silenciadores
Imports PelnoNia.Silenciadores.DTOs
Imports Xunit

Public Class SilenciadoresTests

    ' The inputs frmMAKS sets: one size (mode 0 = "="), flow given, the limits at their maxima.
    Private Function CalculaMAKS(Optional inicial As LwaDTO = Nothing) As IClsMAKS
        ' Inputs are set first, then Calculo, then Iniciame, then llenaModelos. Inicial is
        ' assigned only when a spectrum is passed; otherwise the calculator keeps whatever initial
        ' spectrum it has.
        Dim m As IClsMAKS = New ClsMAKS()
        m.Idioma = "EN" : m.Modelo = "MAS" : m.Material = "SV" : m.Perfil = "P1"
        m.Base = 600 : m.BaseX = 0 : m.Altura = 500 : m.AlturaX = 0 : m.Longitud = 1200 : m.LongX = 0
        m.Atenuaciones = New LwaDTO
        m.VC = 16 : m.VS = 20 : m.VZU = 3000 : m.APT = 385 : m.LWA = 62 : m.Potencia = 0 : m.NUMCELDAS = 0
        If inicial IsNot Nothing Then m.Inicial = inicial
        m.Calculo = PelnoNia.calculo.clsGeneral.Calculado.vzu
        m.Iniciame()
        ' CObj(Nothing) passes a typed Nothing as the Object argument of llenaModelos.
        m.llenaModelos(CObj(Nothing))
        Return m
    End Function

    <Fact>
    Public Sub MAKS_flow_gives_speed_attenuation_pressure_drop_and_code()
        Dim l = CalculaMAKS().getModelos.Select("NUMCELDAS = 3").Single()
        ' 3 splitters of 100 in 600 leave 3 gaps of 100: VS = 3000 / 3.6 / 0.15 m² = 5.6 m/s.
        Assert.Equal(5.6, CDbl(l("VS")))
        ' VC matches the flow spread over the whole 0.6 × 0.5 m face: 3000 / 3600 / 0.3 m² = 2.78,
        ' which shows as 2.8.
        Assert.Equal(2.8, CDbl(l("VC")))
        ' Table row MAS 1200/100/100: f250 = 11 * 1.2 + 1 = 14; Apt between V5 (23) and V6 (34) = 30.
        Assert.Equal(14, CInt(l("F250")))
        Assert.Equal(30, CInt(l("APT")))
        ' The code joins the model, base and height (four digits), the length, the splitter
        ' thickness 100, the count 3, the material and the profile.
        Assert.Equal("MAS-0600-0500-1200-100-3-SV-P1", l("CODIGO"))
        Assert.Equal("Splitter silencer MAS | B = 600 mm | H = 500 mm | L = 1200 mm | Splitter 100 mm | 3 splitters | Galvanised steel | Flange profile P1", l("TEXTO"))
    End Sub

    <Fact>
    Public Sub MAKS_residual_is_initial_minus_attenuation_added_to_flow_noise()
        ' This is a flat 80 dB spectrum in every band. F250PO is the energy sum of the residual
        ' F250RC1 and the flow noise F250STR. For example, two equal levels give 3 dB more than
        ' either one.
        Dim inicial As New LwaDTO With {.F63 = 80, .F125 = 80, .F250 = 80, .F500 = 80, .F1000 = 80, .F2000 = 80, .F4000 = 80, .F8000 = 80}
        Dim l = CalculaMAKS(inicial).getModelos.Select("NUMCELDAS = 3").Single()
        Assert.Equal(80 - CInt(l("F250")), CInt(l("F250RC1")))
        Dim po As Double = 10 * Math.Log10(10 ^ (CInt(l("F250RC1")) / 10) + 10 ^ (CInt(l("F250STR")) / 10))
        Assert.Equal(CInt(Math.Round(po)), CInt(l("F250PO")))
        Assert.True(CInt(l("DBA")) > 0)
    End Sub

    ' A noise target equal to a table column (FR 0, spacing 100: VC5 = 41 dB) gives that column's speed.
    <Fact>
    Public Sub MAKS_noise_target_gives_the_speed_of_its_column()
        Dim m As IClsMAKS = New ClsMAKS()
        m.Idioma = "EN" : m.Modelo = "MAS" : m.Material = "SV" : m.Perfil = "P1"
        m.Base = 600 : m.BaseX = 0 : m.Altura = 500 : m.AlturaX = 0 : m.Longitud = 1200 : m.LongX = 0
        m.Atenuaciones = New LwaDTO
        ' Calculo is lwa here, so LWA 41 is the target and the speed is solved from it.
        m.VC = 16 : m.VS = 20 : m.VZU = 9000 : m.APT = 385 : m.LWA = 41 : m.Potencia = 0 : m.NUMCELDAS = 0
        m.Calculo = PelnoNia.calculo.clsGeneral.Calculado.lwa
        m.Iniciame()
        m.llenaModelos(CObj(Nothing))
        Assert.Equal(5.0, CDbl(m.getModelos.Select("NUMCELDAS = 3").Single()("VS")))
    End Sub

    <Fact>
    Public Sub MAKS_untabulated_length_gives_no_models()
        Dim m As IClsMAKS = New ClsMAKS()
        m.Idioma = "EN" : m.Modelo = "MAS" : m.Material = "SV" : m.Perfil = "P1"
        ' No flow is given in directo mode. Length 1000 has no table row, so the table comes back
        ' empty instead of throwing.
        m.Base = 600 : m.BaseX = 0 : m.Altura = 500 : m.AlturaX = 0 : m.Longitud = 1000 : m.LongX = 0
        m.Atenuaciones = New LwaDTO : m.APT = 385
        m.Calculo = PelnoNia.calculo.clsGeneral.Calculado.directo
        m.Iniciame()
        m.llenaModelos(CObj(Nothing))
        Assert.Equal(0, m.getModelos.Rows.Count)
    End Sub

    <Fact>
    Public Sub MAKS_initial_power_is_the_initial_spectrum_DBA()
        Dim inicial As New LwaDTO With {.F63 = 80, .F125 = 80, .F250 = 80, .F500 = 80, .F1000 = 80, .F2000 = 80, .F4000 = 80, .F8000 = 80}
        Dim l = CalculaMAKS(inicial).getModelos.Select("NUMCELDAS = 3").Single()
        ' PoRI of 87 matches the standard A-weighted sum of a flat 80 dB octave spectrum, which is
        ' about 86.99 dB(A).
        Assert.Equal(87, CInt(l("PoRI")))
    End Sub

    ' 0.4 m² follows 10·log10(area) like the other rows: -4 dB.
    <Fact>
    Public Sub Area_correction_at_0_4_m2_is_minus_4()
        ' The face is 0.8 × 0.5 = 0.4 m², and 10·log10(0.4) = −3.98, which rounds to −4, so 50
        ' becomes 46.
        Assert.Equal(46, New PelnoNia.calculo.clsGeneral().atenuaFrArea(50, 800, 500))
    End Sub

    <Fact>
    Public Sub MAKS_length_filter_up_to_keeps_the_shorter_lengths()
        Dim m As IClsMAKS = New ClsMAKS()
        m.Idioma = "EN" : m.Modelo = "MAS" : m.Material = "SV" : m.Perfil = "P1"
        ' LongX 1 lists lengths up to 1200. Length 1000 is not tabulated (see the test above), so
        ' only 600 and 1200 appear.
        m.Base = 600 : m.BaseX = 0 : m.Altura = 500 : m.AlturaX = 0 : m.Longitud = 1200 : m.LongX = 1
        m.Atenuaciones = New LwaDTO : m.APT = 385
        m.Calculo = PelnoNia.calculo.clsGeneral.Calculado.directo
        m.Iniciame()
        m.llenaModelos(CObj(Nothing))
        Dim largos = m.getModelos.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("LONGITUD"))).Distinct().OrderBy(Function(x) x).ToArray()
        Assert.Equal({600, 1200}, largos)
    End Sub

    <Fact>
    Public Sub RS_flow_gives_speed_and_noise_for_the_given_size()
        ' The inputs frmRSRRC sets for its round silencer.
        Dim m As New clsRS()
        ' clsRS takes the integer 1 for Calculo. Its limits are copied from index 1 of its own
        ' VcLim, VsLim, AptLim and LwaLim arrays rather than set to fixed numbers.
        m.Modelo = "RS-RR" : m.DiametroX = 0 : m.LongitudX = 0 : m.ParedX = 0
        m.Diametro = 315 : m.Longitud = 1200 : m.Pared = 50 : m.VZU = 2000
        m.VC = m.VcLim(1) : m.VS = m.VsLim(1) : m.APT = m.AptLim(1) : m.LWA = m.LwaLim(1)
        m.Calculo = 1
        m.Iniciame()
        m.llenaModelos()
        ' 2000 / 3600 / 0.070684 m² = 7.86 m/s, which shows as 7.9.
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        ' Free area π·313²/4 − 313·20 = 70684 mm²: 2000 m³/h gives 7.9 m/s.
        Assert.Equal(7.9, CDbl(l("VS")))
        Assert.True(CInt(l("APT")) > 0 AndAlso CInt(l("LWA")) > 0)
        Assert.True(CInt(l("F500")) > 0)
    End Sub

    ' The inputs frmMWSK.Calcula sets, for two checked executions.
    <Fact>
    Public Sub MWSK_flow_per_execution_gives_speed_attenuation_and_code()
        ' Iniciame runs once, and llenaModelos then runs once per execution after Modelo changes.
        ' The rows of both runs stay in getModelos and GetMWSK, so each holds one 3-splitter
        ' result per execution.
        Dim m As iClsMWSK = New ClsMWSK With {.Idioma = "EN"}
        m.Tipo = "MWS" : m.Atenuaciones = New LwaDTO
        m.Celda100 = True : m.Celda200 = False : m.salto = 100 : m.Material = "SV" : m.Barniz = "0000" : m.Marco = "M3"
        m.Origen = "" : m.BaseX = 0 : m.AlturaX = 0 : m.LongX = 0
        m.Base = 600 : m.Altura = 500 : m.Longitud = 1200
        m.VC = 16 : m.VS = 20 : m.VZU = 3000 : m.APT = 385 : m.LWA = 62
        m.S = 200 : m.NUMCELDAS = 0 : m.LIMCELDAS = 0 : m.CeldaAero = False : m.Potencia = 0
        m.Calculo = PelnoNia.calculo.clsGeneral.Calculado.vzu
        m.Iniciame()
        For Each ejecucion In {"OB", "MB"}
            m.Modelo = ejecucion
            m.llenaModelos(CObj(Nothing))
        Next
        Dim l = m.getModelos.Select("NUMCELDAS = 3 AND MODELO = 'MB'").Single()
        ' At the same size and flow, the MB execution gives the same speed and 250 Hz attenuation
        ' as MAS.
        Assert.Equal(5.6, CDbl(l("VS")))
        Assert.Equal(14, CInt(l("F250")))
        Assert.Equal("MWS-0600-0500-1200-100-3-SV-M3", l("CODIGO"))
        Assert.EndsWith("Galvanised steel | Frame M3", CStr(l("TEXTO")))
        Assert.Equal(2, m.GetMWSK.Where(Function(d) d.NUMCELDAS = 3).Count)
        Assert.Equal({"0", "600", "900"}, m.getMedidas(False).Take(3).ToArray())
    End Sub

    ' Each NW of frmRSRRC's list (dimRS/pRS: silencer diameter and wall) finds its one silencer.
    <Theory>
    <InlineData(158, 20)>
    <InlineData(182, 20)>
    <InlineData(168, 40)>
    <InlineData(198, 40)>
    <InlineData(253, 50)>
    <InlineData(398, 50)>
    Public Sub RS_RR_each_NW_of_the_screen_finds_its_silencer(diametro As Integer, pared As Integer)
        ' Each diameter and wall pair, at length 1000 and 500 m³/h, must give exactly one row with
        ' positive loss and attenuation.
        Dim m As New clsRS()
        m.Modelo = "RS-RR" : m.DiametroX = 0 : m.LongitudX = 0 : m.ParedX = 0
        m.Diametro = diametro : m.Longitud = 1000 : m.Pared = pared : m.VZU = 500
        m.VC = m.VcLim(1) : m.VS = m.VsLim(1) : m.APT = m.AptLim(1) : m.LWA = m.LwaLim(1)
        m.Calculo = 1
        m.Iniciame()
        m.llenaModelos()
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        Assert.True(CInt(l("APT")) > 0 AndAlso CInt(l("F500")) > 0)
    End Sub

    ' frmMWSK's step: the widths found lie whole steps apart, not only whole double steps.
    <Theory>
    <InlineData(50)>
    <InlineData(100)>
    Public Sub MWSK_step_sets_the_widths_found(salto As Integer)
        Dim m As iClsMWSK = New ClsMWSK With {.Idioma = "EN"}
        m.Tipo = "MWS" : m.Atenuaciones = New LwaDTO
        m.Celda100 = True : m.Celda200 = False : m.salto = salto : m.Material = "SV" : m.Barniz = "0000" : m.Marco = "M3"
        m.Origen = "" : m.BaseX = 1 : m.AlturaX = 0 : m.LongX = 0
        m.Base = 1000 : m.Altura = 500 : m.Longitud = 1200
        m.VC = 16 : m.VS = 20 : m.VZU = 3000 : m.APT = 385 : m.LWA = 62
        m.S = 200 : m.NUMCELDAS = 0 : m.LIMCELDAS = 0 : m.CeldaAero = False : m.Potencia = 0
        m.Calculo = PelnoNia.calculo.clsGeneral.Calculado.vzu
        m.Iniciame()
        m.Modelo = "OB"
        m.llenaModelos(CObj(Nothing))
        Dim bases = m.getModelos.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("BASE"))).Distinct.OrderBy(Function(b) b).ToList
        ' With BaseX 1 and Base 1000 several widths are listed. Every width must lie a whole
        ' number of steps from the smallest, and at least one must not lie a whole number of
        ' double steps from it.
        Assert.All(bases, Sub(b) Assert.Equal(0, (b - bases(0)) Mod salto))
        Assert.Contains(bases, Function(b) (b - bases(0)) Mod (2 * salto) <> 0)
    End Sub

    ' The inputs frmRSNM.Calcula sets: type RS, execution N, one size, flow given.
    <Fact>
    Public Sub RSNM_flow_gives_speed_and_noise_for_the_given_size()
        ' ClsRSNM is driven through its interface, with the same limit-copying as clsRS, but
        ' Calculo is the vzu enum value.
        Dim m As IClsRSNM = New ClsRSNM With {.Idioma = "EN"}
        m.Tipo = "RS" : m.Modelo = "N"
        m.Atenuaciones = New LwaDTO
        m.Material = "SV" : m.Barniz = "0000" : m.Conexion = "KA0" : m.Origen = ""
        m.DiametroX = 0 : m.LongitudX = 0 : m.ParedX = 0
        m.Diametro = 315 : m.Longitud = 1200 : m.Pared = 50
        m.VC = m.VcLim(1) : m.VS = m.VsLim(1) : m.VZU = 2000 : m.APT = m.AptLim(1) : m.LWA = m.LwaLim(1) : m.Potencia = 0
        m.Calculo = PelnoNia.calculo.clsGeneral.Calculado.vzu
        m.Iniciame()
        m.llenaModelos()
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        ' Free area π·313²/4 = 76 945 mm²: 2000 m³/h gives 7.2 m/s.
        Assert.Equal(7.2, CDbl(l("VS")))
        Assert.True(CInt(l("F500")) > 0 AndAlso CInt(l("LWA")) > 0)
        ' The row as frmRSNM shows and stores it: execution in MODELO, code and text.
        Assert.Equal("N", l("MODELO"))
        ' The code joins the type, execution, diameter (four digits), length, wall, a 0, material,
        ' varnish and connection.
        Assert.Equal("RS-N-0315-1200-50-0-SV-0000-KA0", l("CODIGO"))
        Assert.StartsWith("Round silencer RS | Execution N | NW = 315 mm", CStr(l("TEXTO")))
        Dim d = m.GetRS.Single()
        Assert.Equal("N", d.MODELO)
        Assert.Equal("KA0", d.CONEXION)
        ' VSToVzu runs the other way: 7.2 × 0.076945 m² × 3600 = 1994.3, which truncates to 1994,
        ' a little under the 2000 that gave 7.2.
        Assert.Equal(1994, CInt(m.VSToVzu("RS", 315, 0, 7.2)))
    End Sub

End Class
