Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports Xunit

''' <summary>
''' Each test builds a calculator, sets its model, its given quantity, the {minimum, maximum} limit
''' pairs and the sizes, then calls Iniciame and misModelos in that order before it reads
''' getModelos; the asserted values are the rows the calculators are expected to produce.
''' </summary>
Public Class CompuertasTests

    ' The inputs frmBKAEN sets: one size ("=" lists), flow given, the other limits at their maxima.
    Private Function CalculaBKAEN(base As Integer, baseX As Integer, Optional asg As String = "") As IBKAEN
        Dim m As IBKAEN = New clsBKAEN()
        m.Idioma = "EN" : m.Modelo = "BKAEN"
        ' VS, AP and Lwa are 0 and VZU is 1000, so flow is the given quantity and speed, pressure
        ' drop and noise are derived from it.
        m.VZU = 1000 : m.VS = 0 : m.AP = 0 : m.Lwa = 0 : m.ASG = asg
        m.limitesVZU = {0, 1000} : m.limitesVS = {0.5, 15} : m.limitesAP = {0, 750} : m.limitesLWA = {0, 70}
        m.Base = base : m.BaseX = baseX : m.Altura = 300 : m.AlturaX = 0 : m.Longitud = 500
        ' The zeroed size fields of this template are the ones the first test expects filled with
        ' 0300, 300 and 500.
        m.NuevoCodigo = "BKAEN-0000-000-000-SV-0-0-72-HAN-Z00-R0-00"
        m.Iniciame()
        m.misModelos()
        Return m
    End Function

    <Fact>
    Public Sub BKAEN_flow_gives_speed_pressure_drop_noise_and_code()
        ' 1000 m³/h / 3600 / 0.09 m² = 3.09 m/s, which rounds to one decimal as 3.1.
        Dim l = CalculaBKAEN(300, 0).getModelos.Rows.Cast(Of DataRow).Single()
        ' 1000 m³/h through 300 x 300 mm: 3.1 m/s.
        Assert.Equal(3.1, CDbl(l("VS")))
        Assert.Equal(12, CInt(l("AP")))
        ' Here, and for BKPEN and BSKRPR, LWAab is expected 3 dB below LWAstr.
        Assert.Equal(37, CInt(l("LWAstr")))
        Assert.Equal(34, CInt(l("LWAab")))
        ' Octave offsets of BKAEN: 63 Hz +4, 8000 Hz -26.4 (floored at 10).
        Assert.Equal(41, CInt(l("F63str")))
        Assert.Equal(11, CInt(l("F8000str")))
        Assert.Equal("BKAEN-0300-300-500-SV-0-0-72-HAN-Z00-R0-00", l("CODIGO"))
        Assert.StartsWith("Fire damper BKA-EN | B = 300 mm | H = 300 mm | L = 500 mm | Galvanised steel", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub BKAEN_ASG_takes_its_own_coefficients_and_note()
        Dim l = CalculaBKAEN(300, 0, "SI").getModelos.Rows.Cast(Of DataRow).Single()
        Assert.Equal("ASG", l("ASG"))
        ' 12 is the pressure drop of the same size without ASG in the first test, so the test
        ' expects ASG to raise it.
        Assert.True(CInt(l("AP")) > 12)
        Assert.Equal("With ASG end switch", l("DC_TEXTO"))
    End Sub

    <Theory>
    <InlineData(0, "300")>
    <InlineData(1, "200,300")>
    <InlineData(2, "300,400")>
    Public Sub BKAEN_base_filter_equal_at_most_at_least(baseX As Integer, bases As String)
        ' BaseX follows the mapping of clsGeneral.xOper, where 0, 1 and 2 give =, <= and >=; both
        ' bounds keep 300 itself, which is the non-strict form.
        Dim b = CalculaBKAEN(300, baseX).getModelos.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("B"))).OrderBy(Function(x) x)
        Assert.Equal(bases, String.Join(",", b))
    End Sub

    <Fact>
    Public Sub BKAEN_limits_drop_sizes_outside_the_flow_range()
        ' Base 0 with "=" leaves the base unconstrained, so every base of the 300 mm height and
        ' 500 mm length is listed.
        Dim m = CalculaBKAEN(0, 0)
        ' Only the 300 mm height and 500 mm length are asked for: B 200/300/400 all pass at 1000 m³/h.
        Assert.Equal(3, m.Contador)
        Dim n As IBKAEN = New clsBKAEN()
        ' Only VS is set and VZU is left unset, so each size's flow is speed times area and the
        ' 3000 m³/h flow limit does the filtering.
        n.Modelo = "BKAEN" : n.VS = 12 : n.ASG = ""
        n.limitesVZU = {0, 3000} : n.limitesVS = {0.5, 15} : n.limitesAP = {0, 750} : n.limitesLWA = {0, 70}
        n.Altura = 300 : n.Longitud = 500
        n.NuevoCodigo = "BKAEN-0000-000-000-SV-0-0-72-HAN-Z00-R0-00"
        n.Iniciame() : n.misModelos()
        ' 12 m/s gives 2592 m³/h at 200 x 300 but 3888 and 5184 at the larger bases.
        Assert.Equal({200}, n.getModelos.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("B"))).ToArray())
        Assert.True(n.VsOut)
    End Sub

    <Fact>
    Public Sub BKAEN_a_second_search_on_the_same_calculator_holds_only_its_own_sizes()
        ' Reusing the object checks that Iniciame clears the rows, the count and the getBKAEN list
        ' of the first search before misModelos runs again.
        Dim m = CalculaBKAEN(300, 0)
        ' A new base, as frmBKAEN sends it for the next search.
        m.Base = 200
        m.Iniciame()
        m.misModelos()
        Assert.Equal({200}, m.getModelos.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("B"))).ToArray())
        Assert.Equal(1, m.Contador)
        Assert.Single(m.getBKAEN)
    End Sub

    <Fact>
    Public Sub BKPEN_flow_gives_speed_pressure_drop_and_noise()
        Dim m As IBKPEN = New clsBKPEN()
        m.Idioma = "ES" : m.Modelo = "BKPEN"
        m.VZU = 500 : m.VS = 0 : m.AP = 0 : m.Lwa = 0 : m.ASG = ""
        m.limitesVZU = {0, 500} : m.limitesVS = {0.5, 15} : m.limitesAP = {0, 120} : m.limitesLWA = {0, 75}
        m.Base = 200 : m.BaseX = 0 : m.Altura = 150 : m.AlturaX = 0
        m.NuevoCodigo = "BKPEN-0000-000-000-SV-0-0-72-HAN-Z00-R0-00"
        m.Iniciame()
        m.misModelos()
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        ' 500 m³/h through 200 x 150 mm (0.03 m²) is 500 / 3600 / 0.03 = 4.63 m/s, shown as 4.6.
        Assert.Equal(4.6, CDbl(l("VS")))
        Assert.Equal(30, CInt(l("AP")))
        Assert.Equal(42, CInt(l("LWAstr")))
        Assert.Equal(39, CInt(l("LWAab")))
        ' Unlike the BKAEN code, the sizes are expected unpadded, and the length field becomes 170
        ' although Longitud is never set.
        Assert.Equal("BKPEN-200-150-170-SV-0-0-72-HAN-Z00-R0-00", l("CODIGO"))
        ' Idioma "ES" selects the Spanish description text.
        Assert.StartsWith("Compuerta cortafuegos BKP-EN | B = 200 mm", CStr(l("TEXTO")))
        Assert.Single(m.getBKPEN)
    End Sub

    Private Function CalculaBSKRPR(nw As Integer, nwX As Integer) As IBSKRPR
        Dim m As IBSKRPR = New clsBSKRPR()
        m.Idioma = "EN" : m.Modelo = "BSKRPR"
        m.VZU = 600 : m.VS = 0 : m.AP = 0 : m.Lwa = 0 : m.ASG = ""
        m.EJECUTA = "F" : m.ACTUADOR = "M" : m.Longitud = 500
        m.limitesVZU = {0, 600} : m.limitesVS = {2, 15} : m.limitesAP = {0, 200} : m.limitesLWA = {0, 75}
        m.Diametro = nw : m.DiametroX = nwX
        m.NuevoCodigo = "BSKRPR-F-000-500-SV-0-0-72-HAN-Z00-R00-00"
        m.Iniciame()
        m.misModelos()
        Return m
    End Function

    <Fact>
    Public Sub BSKRPR_flow_gives_speed_pressure_drop_and_noise()
        Dim l = CalculaBSKRPR(200, 0).getModelos.Rows.Cast(Of DataRow).Single()
        ' 600 m³/h through NW 200 (inner 198 mm): 5.4 m/s.
        Assert.Equal(5.4, CDbl(l("VS")))
        Assert.Equal(31, CInt(l("AP")))
        Assert.Equal(43, CInt(l("LWAstr")))
        Assert.Equal(40, CInt(l("LWAab")))
        Assert.Equal("BSKRPR-F-200-500-SV-0-0-72-HAN-Z00-R00-00", l("CODIGO"))
        Assert.StartsWith("Fire damper BSKRPR | Flange connection | NW = 200 mm | L = 500 mm", CStr(l("TEXTO")))
        Assert.Equal("Weight 8 kg", l("DC_TEXTO"))
    End Sub

    <Theory>
    <InlineData(1, "160,200")>
    <InlineData(2, "200,250,315")>
    Public Sub BSKRPR_width_filter_at_most_at_least(nwX As Integer, anchos As String)
        ' As with the BKAEN bases, nwX 1 keeps the diameters up to 200 and 2 those from 200 up,
        ' each list including 200 itself.
        Dim nw = CalculaBSKRPR(200, nwX).getModelos.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).OrderBy(Function(x) x)
        Assert.Equal(anchos, String.Join(",", nw))
    End Sub

    <Fact>
    Public Sub BSKRPREU_noise_gives_flow_speed_and_pressure_drop()
        Dim m As IBSKRPREU = New clsBSKRPREU()
        m.Idioma = "EN" : m.Modelo = "BSKRPREU"
        ' Only Lwa is given, 45, equal to the upper noise limit; flow, speed and pressure drop are
        ' derived, and 647 m³/h / 3600 over about 0.0308 m² gives 5.8 m/s.
        m.VZU = 0 : m.VS = 0 : m.AP = 0 : m.Lwa = 45 : m.ASG = ""
        m.EJECUTA = "S" : m.ACTUADOR = "A" : m.Longitud = 580
        m.limitesVZU = {0, 5000} : m.limitesVS = {2, 15} : m.limitesAP = {0, 200} : m.limitesLWA = {0, 45}
        m.Diametro = 200 : m.DiametroX = 0
        m.NuevoCodigo = "BSKRPREU-S-000-580-SV-0-0-72-B10-Z00-R00-00"
        m.Iniciame()
        m.misModelos()
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        Assert.Equal(45, CInt(l("LWAstr")))
        Assert.Equal(647, CInt(l("VZU")))
        Assert.Equal(5.8, CDbl(l("VS")))
        Assert.Equal(38, CInt(l("AP")))
        Assert.Equal("BSKRPREU-S-200-580-SV-0-0-72-B10-Z00-R00-00", l("CODIGO"))
        Assert.Equal("S", m.getBSKRPREU.Single().EJECUTA)
    End Sub

    ' The inputs frmCompuerta sets for a rectangular model (pnQ and pnL visible).
    <Fact>
    Public Sub BK_rectangular_model_through_IBKx()
        ' One class serves rectangular and round models through IBKx; the rectangular size setters
        ' are reached by casting to IBKQ.
        Dim m As IBKx = New clsBK()
        m.Idioma = "EN" : m.Modelo = "BKA-EN"
        m.VZU = 1000 : m.VS = 0 : m.AP = 0 : m.Lwa = 0 : m.ASG = ""
        ' The first element of VzuLim becomes the lower flow limit, while the upper one is the
        ' requested 1000 m³/h.
        Dim lim = m.VzuLim("BKA-EN", "300", "=", "300", "=")
        m.limitesVZU = {lim(0), 1000} : m.limitesVS = {0.5, 15} : m.limitesAP = {0, 750} : m.limitesLWA = {0, 70}
        CType(m, IBKQ).Base = 300 : CType(m, IBKQ).BaseX = 0 : CType(m, IBKQ).Altura = 300 : CType(m, IBKQ).AlturaX = 0
        m.largo = 500
        m.Iniciame()
        m.misModelos()
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        Assert.Equal(3.1, CDbl(l("VS")))
        Assert.Equal(12, CInt(l("AP")))
        Assert.Equal(37, CInt(l("LWAstr")))
        ' No NuevoCodigo is set, and the code is expected as model, four-digit base and height,
        ' then length.
        Assert.Equal("BKA-EN-0300-0300-500", l("CODIGO"))
        Assert.Equal("Fire damper BKA-EN | B = 300 mm | H = 300 mm | L = 500 mm", l("TEXTO"))
        Assert.Single(m.getBKQ)
    End Sub

    ' The inputs frmRSRRC.calculaBK sets for its round damper.
    <Fact>
    Public Sub BK_round_model_as_frmRSRRC_calls_it()
        Dim modBK As New clsBK
        modBK.Modelo = "BSK-RPR"
        ' With VS 4 and no VZU, the flow is derived from speed: 4 × 3600 × 0.0308 m² ≈ 443 m³/h,
        ' the value asserted below.
        modBK.VS = 4
        ' Here the operator is passed as the integer 0 rather than the string "=", and the whole
        ' returned pair becomes the flow limits.
        Dim mi As Integer() = modBK.VzuLim("BSK-RPR", "200", 0)
        modBK.limitesVZU = {mi(0), mi(1)}
        modBK.limitesVS = {1, 5}
        modBK.limitesAP = {modBK.AptLim("BSK-RPR")(0), modBK.AptLim("BSK-RPR")(1)}
        modBK.limitesLWA = {-80, 80}
        modBK.EJECUTA = "F" : modBK.ACTUADOR = "M" : modBK.ASG = ""
        ' largo takes the first length listed for the F execution; the S execution is expected to
        ' list 580 and 455.
        modBK.largo = CInt(modBK.longitudes("BSK-RPR-F")(0))
        modBK.Diametro = 200 : modBK.DiametroX = 0
        modBK.Iniciame()
        modBK.misModelos()
        Dim l = modBK.getModelos.Rows.Cast(Of DataRow).Single()
        Assert.Equal(443, CInt(l("VZU")))
        Assert.Equal(200, CInt(l("D")))
        Assert.True(CInt(l("AP")) > 0 AndAlso CInt(l("LWAstr")) > 10)
        Assert.Equal("BSK-RPR-F-0200-500-M", l("CODIGO"))
        Assert.Equal({"580", "455"}, modBK.longitudes("BSK-RPR-S"))
    End Sub

    <Fact>
    Public Sub BK_all_records_ignore_the_limits_and_sizes()
        ' frmCompuerta.lanzaInforme: todosReg with all sizes at 0 lists every size of the model.
        Dim m As IBKx = New clsBK()
        m.todosReg = True
        m.Modelo = "BKP-EN" : m.ASG = "" : m.VZU = 800
        CType(m, IBKR).Diametro = 0 : CType(m, IBKQ).Base = 0 : CType(m, IBKQ).Altura = 0
        m.Iniciame()
        m.misModelos()
        Assert.Equal(6, m.getModelos.Rows.Count)
    End Sub

    <Fact>
    Public Sub BK_airflow_range_follows_the_size_choices()
        ' Worked numbers: 0.0308 × 2 × 3600 ≈ 222 and 0.0308 × 15 × 3600 ≈ 1663; 0.04 m² × 0.5 ×
        ' 3600 = 72 and 0.06 m² × 15 × 3600 = 3240.
        Dim m As New clsBK
        ' NW 200 "=": 0.0308 m² at 2 and 15 m/s.
        Assert.Equal({222, 1663}, m.VzuLim("BSK-RPR", "200", "="))
        ' Base up to 300, height 200 "=": 200 x 200 at 0.5 m/s to 300 x 200 at 15 m/s.
        Assert.Equal({72, 3240}, m.VzuLim("BKA-EN", "300", "<", "200", "="))
    End Sub

End Class
