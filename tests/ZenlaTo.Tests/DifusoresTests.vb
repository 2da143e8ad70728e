Imports Xunit
Imports ZenlaTo.Difusores

''' <summary>
''' One calculation per diffuser family, set up as its form's Calcula does, and the branches the
''' calculators rest on.
''' </summary>
Public Class DifusoresTests

    ''' <summary>Inputs that every diffuser form sends: language, supply air, open damper, flow, throw.</summary>
    Private Shared Function Calcula(m As IDifusores, codigo As String, vzu As Integer, Optional x As Double = 0) As DataTable
        ' Every diffuser goes through the same input set before misModelos; X defaults to 0 for
        ' families whose throw is not given, and the filled table is returned.
        m.Idioma = "ES"
        m.Aire = "Z"
        m.Compuerta = "100"
        m.VZU = vzu
        m.X = x
        m.NuevoCodigo = codigo
        m.misModelos()
        Return m.getModelos
    End Function

    Private Shared Function Fila(t As DataTable, filtro As String) As DataRow
        ' Select filters the table by the given expression; Assert.Single fails unless exactly one
        ' row matches, so r(0) always exists when it is returned.
        Dim r = t.Select(filtro)
        Assert.Single(r)
        Return r(0)
    End Function

    <Fact>
    Public Sub DQJ_CalculaPorTamano()
        Dim m As New clsDQJ
        m.TIPO = "DQJ-R-SR" : m.Lama = "B" : m.Techo = "NO"
        ' The size segment 310 in the code is only a template; the row for NW 300 gets 300 written
        ' in its place.
        Dim r = Fila(Calcula(m, "DQJ-R-SR-Z-310-SB-9010-000-PS-L9010-A-SM-A0", 300, 3), "NW = 300")
        Assert.Equal(300, r("VZU")) : Assert.Equal(30, r("APT")) : Assert.Equal(30, r("LWA"))
        Assert.Equal(0.3, CDbl(r("VMAX")), 2)
        Assert.Equal(34, r("F63str"))
        Assert.Equal("DQJ-R-SR-Z-300-SB-9010-000-PS-L9010-A-SM-A0", r("CODIGO"))
        Assert.StartsWith("Difusor cuadrado de techo | Ejecución R", CStr(r("TEXTO")))
        Assert.Equal("Compuerta abierta | Vena libre", r("DC_TEXTO"))
    End Sub

    <Fact>
    Public Sub DQJF_UsaLosDatosDeDQJ()
        ' DQJF returns the same 30 Pa and 30 dB as DQJ at the same size and flow, while TIPO keeps
        ' DQJF-R-SR.
        Dim m As New clsDQJF
        m.TIPO = "DQJF-R-SR" : m.Lama = "B" : m.Techo = "NO" : m.Vena = "B"
        Dim r = Fila(Calcula(m, "DQJF-R-SR-Z-310-SB-9010-000-PS-L9010-A-SM-A0", 300, 3), "NW = 300")
        Assert.Equal("DQJF-R-SR", r("TIPO"))
        Assert.Equal(30, r("APT")) : Assert.Equal(30, r("LWA"))
    End Sub

    <Fact>
    Public Sub DQJ_CeroEsIncognita_ElCaudalSaleDelRuido()
        ' VZU 0 marks the flow as unknown and LWA 30 as given; since 300 m³/h gave 30 dB above,
        ' the solved flow must land within 5 m³/h of it.
        Dim m As New clsDQJ
        m.TIPO = "DQJ-R-SR" : m.Lama = "B" : m.Techo = "NO" : m.LWA = 30
        Dim r = Fila(Calcula(m, "DQJ-R-SR-Z-310-SB-9010-000-PS-L9010-A-SM-A0", 0), "NW = 300")
        Assert.InRange(CInt(r("VZU")), 295, 305)
        Assert.Equal(30, r("APT"))
    End Sub

    <Fact>
    Public Sub DQJ_CompuertaCerradaYRetorno()
        Dim cerrada As New clsDQJ
        cerrada.TIPO = "DQJ-R-SR" : cerrada.Lama = "B" : cerrada.Techo = "NO"
        ' Compuerta "0" closes the damper, raising APT from 30 Pa open to 54 Pa at the same 300
        ' m³/h.
        cerrada.Idioma = "ES" : cerrada.Aire = "Z" : cerrada.Compuerta = "0" : cerrada.VZU = 300 : cerrada.X = 3
        cerrada.NuevoCodigo = "DQJ-R-SR-Z-310-SB-9010-000-PS-L9010-A-SM-A0"
        cerrada.misModelos()
        Assert.Equal(54, Fila(cerrada.getModelos, "NW = 300")("APT"))

        Dim retorno As New clsDQJ
        retorno.TIPO = "DQJ-R-SR" : retorno.Lama = "C" : retorno.Techo = "NO"
        ' Return air "A" with lama C gives VMAX 0, and Idioma EN switches the description to
        ' English.
        retorno.Idioma = "EN" : retorno.Aire = "A" : retorno.Compuerta = "100" : retorno.VZU = 300 : retorno.X = 3
        retorno.NuevoCodigo = "DQJ-R-SR-A-310-SB-9010-000-P0-0000-C-SM-A0"
        retorno.misModelos()
        Dim r = Fila(retorno.getModelos, "NW = 300")
        Assert.Equal(0.0, CDbl(r("VMAX")))
        Assert.StartsWith("Square ceiling diffuser", CStr(r("TEXTO")))
    End Sub

    <Fact>
    Public Sub DQJ_FueraDeLimitesNoDaModelos()
        Dim m As New clsDQJ
        m.TIPO = "DQJ-R-SR" : m.Lama = "B" : m.Techo = "NO"
        ' 5000 m³/h is outside every size's limits, so the table comes back empty instead of
        ' failing.
        Assert.Equal(0, Calcula(m, "DQJ-R-SR-Z-310-SB-9010-000-PS-L9010-A-SM-A0", 5000).Rows.Count)
    End Sub

    <Fact>
    Public Sub DQJSL_DQF_CuadradosDeTecho()
        Dim sl As New clsDQJSL
        sl.Vena = "B"
        Dim r = Fila(Calcula(sl, "DQJSL-Z-300-SB-9010-L9010-B-SM-A0", 300, 3), "NW = 300")
        Assert.Equal(30, r("APT")) : Assert.Equal(0.3, CDbl(r("VMAX")), 2)

        Dim dqf As New clsDQF
        dqf.TIPO = "DQF"
        ' DQF at 300 m³/h is checked at NW 400, not 300.
        r = Fila(Calcula(dqf, "DQF-R-Z-300-SB-9010-SM-0", 300, 3), "NW = 400")
        Assert.Equal(10, r("APT")) : Assert.Equal(25, r("LWA"))
    End Sub

    <Fact>
    Public Sub CuatroVias_4DE_4DF()
        Dim e As New cls4DE
        e.TIPO = "4DE" : e.Lama = "H" : e.OPC = "SAK"
        ' The 000 size segment becomes 315 for that row, and OPC "SAK" is copied into the SAK
        ' column.
        Dim r = Fila(Calcula(e, "4DE-Z-000-SB-9010-L9010-H-SM-SN-B0", 300, 3), "NW = 315")
        Assert.Equal(22, r("APT")) : Assert.Equal(29, r("LWA")) : Assert.Equal(0.26, CDbl(r("VMAX")), 2)
        Assert.Equal("SAK", r("SAK"))
        Assert.Equal("4DE-Z-315-SB-9010-L9010-H-SM-SN-B0", r("CODIGO"))

        Dim f As New cls4DF
        f.TIPO = "4DF"
        r = Fila(Calcula(f, "4DF-Z-000-SB-9010-SM", 300, 3), "NW = 315")
        Assert.Equal(22, r("APT")) : Assert.Equal(29, r("LWA"))
    End Sub

    <Fact>
    Public Sub Rotacionales_SAR_Y_PlacaSARP()
        Dim sar As New clsSARQP
        sar.TIPO = "SAR"
        ' For a single SAR the whole 300 m³/h is per unit, so VZUpu equals VZU.
        Dim r = Fila(Calcula(sar, "SAR-000-SB-9010-SM-A0", 300, 3), "NW = 250")
        Assert.Equal(32, r("APT")) : Assert.Equal(32, r("LWA")) : Assert.Equal(300, r("VZUpu"))

        ' Four diffusers share the flow: each gets a quarter, the noise adds 10·log10(4) = 6 dB.
        Dim sarp As New clsSARQP
        ' Ranura 4 sets the number of diffusers sharing the flow; 35 dB overall leaves about 29 dB
        ' for each one before the 6 dB sum.
        sarp.TIPO = "SARP" : sarp.Ranura = 4
        r = Fila(Calcula(sarp, "SARP-000-SB-0-xxxx-xxx-9010-SM", 600, 3), "NW = 200")
        Assert.Equal(150, r("VZUpu")) : Assert.Equal(20, r("APT")) : Assert.Equal(35, r("LWA"))
        Assert.Contains("4 difusores", CStr(r("TEXTO")))
    End Sub

    <Fact>
    Public Sub Lineales_DSC_DSCPLASTER_DSCCURV_DSCXL()
        Dim dsc As New clsDSC
        dsc.Largo = 1000 : dsc.Lama = "H"
        ' Largo 1000 with lama H; rows differ by slot count, and the one with RANURAS 3 is picked.
        Dim r = Fila(Calcula(dsc, "DSC-1-Z-V-9010-9010-H-0-01000-SM-0-0", 300, 3), "RANURAS = 3")
        Assert.Equal(25, r("APT")) : Assert.Equal(30, r("LWA")) : Assert.Equal(0.3, CDbl(r("VMAX")), 2)
        Assert.Contains("Longitud 1000 mm", CStr(r("TEXTO")))

        ' The plaster frame rows (FCS = SI) are 2 dB louder.
        Dim pl As New clsDSCPLASTER
        ' Same inputs and code as the plain DSC, so the 2 dB between 30 and 32 comes only from the
        ' plaster-frame rows.
        pl.Largo = 1000 : pl.Lama = "H"
        Assert.Equal(32, Fila(Calcula(pl, "DSC-1-Z-V-9010-9010-H-0-01000-SM-0-0", 300, 3), "RANURAS = 3")("LWA"))

        Dim curv As New clsDSCCURV
        ' The curved version takes its radius from Radio into the R column, writes DSCU as TIPO
        ' and keeps the 25 Pa of the straight DSC.
        curv.Largo = 1000 : curv.Lama = "H" : curv.Temperatura = "I" : curv.Radio = 1500
        r = Fila(Calcula(curv, "DSCU-1-Z-V-9010-9010-H-0-01000-01000-SM-0-0", 300, 3), "RANURAS = 3")
        Assert.Equal("DSCU", r("TIPO")) : Assert.Equal(1500, r("R")) : Assert.Equal(25, r("APT"))

        Dim xl As New clsDSCXL
        ' DSCXL with one slot and SAK NO, at the same flow, is louder and drops more pressure than
        ' DSC with three slots.
        xl.Largo = 1000 : xl.Lama = "H" : xl.Sak = "NO" : xl.Ranura = 1
        r = Fila(Calcula(xl, "DSCXL-1-Z-V-9010-9010-H-0-01000-SM-15-0-0", 300, 3), "RANURAS = 1")
        Assert.Equal(36, r("APT")) : Assert.Equal(34, r("LWA"))
    End Sub

    <Fact>
    Public Sub Redondos_DHV_PIL_Y_Toberas_DSA()
        Dim dhv As New clsDHV
        dhv.TIPO = "DHV" : dhv.Sak = "NO"
        Dim r = Fila(Calcula(dhv, "DHV-R-Z-200-SB-9010-SM-0-0", 300, 3), "NW = 200")
        Assert.Equal(34, r("APT")) : Assert.Equal(31, r("LWA"))

        Dim pil As New clsPIL
        pil.TIPO = "PIL"
        ' PIL is calculated without a throw, so X stays 0.
        r = Fila(Calcula(pil, "PIL-R-Z-200-SB-9010-000-SM-0-0-0", 300), "NW = 200")
        Assert.Equal(31, r("LWA"))

        Dim dsa As New clsDSA
        dsa.TIPO = "DSA-F0" : dsa.Temperatura = "I"
        ' DSA rows are picked by RANURAS like the linear families, not by NW.
        r = Fila(Calcula(dsa, "DSA-F0-1000-1-0-SB-9010-0-0-0-0", 300), "RANURAS = 3")
        Assert.Equal(30, r("APT")) : Assert.Equal(30, r("LWA"))
    End Sub

    ''' <summary>A blank air setting is supply air (Z) for the sizes as for the coefficients.</summary>
    <Fact>
    Public Sub PIL_AireEnBlancoEsImpulsion()
        ' Aire "" must give the same 31 dB that PIL gives with Aire "Z" above, so a blank setting
        ' picks both the sizes and the coefficients of supply air.
        Dim pil As New clsPIL
        pil.TIPO = "PIL" : pil.Idioma = "ES" : pil.Aire = "" : pil.Compuerta = "100" : pil.VZU = 300
        pil.NuevoCodigo = "PIL-R-Z-200-SB-9010-000-SM-0-0-0"
        pil.misModelos()
        Assert.Equal(31, Fila(pil.getModelos, "NW = 200")("LWA"))
    End Sub

    ''' <summary>SIA's throw found from VMAX and the flow keeps its decimals, and so does I from it.</summary>
    <Fact>
    Public Sub SIA_AlcanceDesdeVmaxConDecimales()
        Dim m As New clsSIA
        m.Largo = 1000 : m.Vmax = 0.36
        Dim r = Fila(Calcula(m, "SIA-Z-01000", 100), "L = 1000")
        Assert.Equal(1.25, CDbl(r("X"))) : Assert.Equal(2.5, CDbl(r("I")))
    End Sub

    ''' <summary>The IKA screen's buttons send SAK NO, AK or DV, each with its own damper list.</summary>
    <Theory>
    <InlineData("NO", "0")>
    <InlineData("AK", "0")>
    <InlineData("DV", "33")>
    Public Sub IKA_CadaSakDeLaPantallaDaModelos(sak As String, compuerta As String)
        Dim m As New clsIKA
        m.TIPO = "IKA" : m.Sak = sak : m.Temperatura = "F" : m.Techo = "SI"
        ' NO and AK run with the damper entry "0", DV with "33"; each must still produce an NW 250
        ' row within the checked ranges.
        m.Idioma = "ES" : m.Compuerta = compuerta : m.VZU = 400 : m.X = 3
        m.NuevoCodigo = "IKA-000-9010-BS0-DV0-GD0-E000"
        m.misModelos()
        Dim r = Fila(m.getModelos, "NW = 250")
        Assert.InRange(CInt(r("APT")), 20, 100) : Assert.InRange(CInt(r("LWA")), 25, 45)
        Assert.InRange(CDbl(r("VMAX")), 0.1, 0.5)
    End Sub

    <Fact>
    Public Sub IGA_ImpulsionDaModelosConCaidaRuidoYAlcance()
        Dim m As New clsIGA
        m.TIPO = "IGA" : m.Temperatura = "F" : m.Techo = "NO" : m.Atok = 6
        Dim r = Fila(Calcula(m, "IGA-000-Z-9010-DV1-GD0-E083", 2000, 3), "NW = 500")
        Assert.InRange(CInt(r("APT")), 10, 60) : Assert.InRange(CInt(r("LWA")), 20, 45)
        Assert.InRange(CDbl(r("VMAX")), 0.1, 1) : Assert.InRange(CDbl(r("XKR")), 1, 10)
    End Sub

    ''' <summary>WDA 400 finds one coefficient row for each damper opening the screen offers.</summary>
    <Theory>
    <InlineData("50")>
    <InlineData("75")>
    <InlineData("100")>
    Public Sub WDA_400_CadaCompuertaDaSuModelo(compuerta As String)
        Dim m As New newWDA
        ' NW 400 is fixed, so each damper value from the theory gives one row, and its DC_TEXTO
        ' must name that percentage.
        m.TIPO = "WDA-N" : m.NW = 400 : m.Temperatura = "F" : m.Montaje = "" : m.DS = "0" : m.RS = "NO"
        m.Idioma = "ES" : m.Compuerta = compuerta : m.VZU = 800
        m.NuevoCodigo = "WDA-N-400-S0-9010-DS0-R0-B0-BN-DV1-E000-AA-0000"
        m.misModelos()
        Assert.Contains(compuerta & " %", CStr(Fila(m.getModelos, "NW = 400")("DC_TEXTO")))
    End Sub

    ''' <summary>DO's sound level follows the flow and the size, as its pressure loss does.</summary>
    <Theory>
    <InlineData(160, 150, 250)>
    <InlineData(250, 300, 600)>
    Public Sub DO_RuidoSubeConElCaudalYBajaConElTamano(nw As Integer, vzu1 As Integer, vzu2 As Integer)
        ' The lambda builds a fresh clsDO for each call, so the four calculations share no state;
        ' the second assert compares size 200 with the theory's size at the same flow.
        Dim lwa = Function(v As Integer, n As Integer)
                      Dim m As New clsDO
                      m.TIPO = "DO"
                      Return CInt(Fila(Calcula(m, "DO-R-SR-F-Z-000-SB-9010-VM-B0", v), "NW = " & n)("LWA"))
                  End Function
        Assert.True(lwa(vzu2, nw) > lwa(vzu1, nw))
        Assert.True(lwa(vzu1, 200) <> lwa(vzu1, nw))
    End Sub

    ''' <summary>DQJSLC lists each size once for the air jet chosen, its code carrying the size.</summary>
    <Theory>
    <InlineData("A")>
    <InlineData("B")>
    Public Sub DQJSLC_CadaTamanoUnaVez(vena As String)
        Dim m As New clsDQJSLC
        m.Vena = vena : m.Sak = "SI"
        ' The code carries the chosen vena; the asserts then demand more than one size and no
        ' repeated NW or CODIGO among the rows.
        Dim t = Calcula(m, "DQJSLC-Z-000-SB-9010-L9010-" & vena & "-SM-A0-0", 300, 3)
        Dim nws = t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).ToList
        Assert.True(nws.Count > 1)
        Assert.Equal(nws.Count, nws.Distinct.Count)
        Assert.Equal(t.Rows.Count, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("CODIGO"))).Distinct.Count)
    End Sub

    ''' <summary>LWD's four sizes each give their own pressure loss and sound level at a flow.</summary>
    <Theory>
    <InlineData(200)>
    <InlineData(400)>
    Public Sub LWD_CadaTamanoSuPerdidaYRuido(vzu As Integer)
        Dim m As New clsLWD
        m.TIPO = "LWD" : m.Techo = "SI" : m.Sak = "S0" : m.Vena = "R"
        ' Techo SI, Sak S0 and vena R; all four sizes must come back and differ pairwise in both
        ' APT and LWA.
        Dim t = Calcula(m, "LWD-R-P-0000-000-0-SB-9010-9010-9010-SM", vzu)
        Assert.Equal(4, t.Rows.Count)
        Assert.Equal(4, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("APT"))).Distinct.Count)
        Assert.Equal(4, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("LWA"))).Distinct.Count)
    End Sub

    ''' <summary>TVO's gap n (1 to 3 on the screen) changes the pressure loss and the sound level.</summary>
    <Theory>
    <InlineData(1, 2)>
    <InlineData(2, 3)>
    Public Sub TVO_LaSeparacionCambiaPerdidaYRuido(n1 As Integer, n2 As Integer)
        Dim valores = Function(n As Integer)
                          Dim m As New clsTVO
                          ' Separa is set per call on a new clsTVO; a larger gap must lower both
                          ' pressure loss and sound level at NW 100 and 400 m³/h.
                          m.TIPO = "TVO" : m.Separa = n
                          Dim r = Fila(Calcula(m, "TVO-A-000-SB-SM-0", 400), "NW = 100")
                          Return (CInt(r("APT")), CInt(r("LWA")))
                      End Function
        Assert.True(valores(n1).Item1 > valores(n2).Item1)
        Assert.True(valores(n1).Item2 > valores(n2).Item2)
    End Sub

    ''' <summary>DSCL at L 2000: the sound level that a flow gives leads back to that flow.</summary>
    <Fact>
    Public Sub DSCL_RuidoDadoConLargo2000DaSuCaudal()
        Dim m As New clsDSCL
        ' VZU 0 with LWA 36 and Largo 2000 makes the flow the unknown; the one-slot row must come
        ' back within 20 m³/h of 400.
        m.Largo = 2000 : m.Lama = "H" : m.Sak = "NO" : m.LWA = 36
        Dim r = Fila(Calcula(m, "DSCL-1-Z-V-9010-9010-H-0-02000-SM-15-0-0", 0), "RANURAS = 1")
        Assert.InRange(CInt(r("VZU")), 380, 420)
    End Sub

    ''' <summary>PUSH with the damper fully open (DV 100) tells it and takes its own octave offsets.</summary>
    <Fact>
    Public Sub PUSH_CompuertaAbiertaDaSusBandas()
        Dim m As New clsPUSH
        ' Compuerta "270" stays as a code segment while DV "100" marks the damper fully open,
        ' which sets DC_TEXTO and the band values checked.
        m.TIPO = "PUSH-03" : m.Lama = "H" : m.Compuerta = "270" : m.DV = "100"
        m.Idioma = "ES" : m.VZU = 300
        m.NuevoCodigo = "PUSH-03-000-SV-0000-270-W-AA-E000-DV1-KA0-AD0"
        m.misModelos()
        Dim r = Fila(m.getModelos, "NW = 160")
        Assert.Equal("Compuerta abierta al 100 %", r("DC_TEXTO"))
        Assert.Equal(40, r("LWA")) : Assert.Equal(43, r("f125str")) : Assert.Equal(32, r("f1000str"))
    End Sub

    ''' <summary>DSXW up to L 500 lists L 400 and L 500, each code carrying its own length.</summary>
    <Fact>
    Public Sub DSXW_CadaLargoEnSuCodigo()
        Dim m As New clsDSXW
        ' Lx 1 lists lengths up to L 500, so two rows come back, for 400 and 500 mm.
        m.TIPO = "DSXW" : m.L = 500 : m.Lx = 1 : m.Ranura = 1
        Dim t = Calcula(m, "DSXW-1-Z-S0-ELOX-L9005-L-N-00500-VM-E0-B0", 100)
        Assert.Equal(2, t.Rows.Count)
        For Each r As DataRow In t.Rows
            ' Splitting the code on "-" puts the length at index 8, written with five digits, so L
            ' 400 must read 00400.
            Assert.Equal(CInt(r("L")).ToString("00000"), CStr(r("CODIGO")).Split("-"c)(8))
        Next
    End Sub
End Class
