Imports ZenlaToC.Combi
Imports ZenlaToC.KWB
Imports Xunit

''' <summary>
''' Each combi calculator as its form drives it (frmCOMBIDQJ, frmCOMBIPIL, frmCOMBIDSC, frmKWBx):
''' the inputs the form sets, misModelos, and a model row of getModelos.
''' </summary>
Public Class CombisTests

    ''' <summary>
    ''' Selects the row of one size with a DataTable filter. LINQ Single throws when the size is
    ''' missing or repeated, so a bad lookup shows up as an exception rather than as a wrong value.
    ''' </summary>
    Private Shared Function Fila(m As ICombi, nw As Integer) As DataRow
        Return m.getModelos.Select($"NW = {nw}").Single()
    End Function

    ''' <summary>
    ''' Builds a COMBIDQJ the way its form does and runs misModelos before returning, so callers
    ''' read getModelos directly. nw and nwx narrow the sizes, as the size test below shows. vab is
    ''' the extract flow, checked together with air "C".
    ''' </summary>
    Private Shared Function DQJ(aire As String, nw As Integer, nwx As Integer, vzu As Integer, vab As Integer) As ICombiDQJ
        Dim m As ICombiDQJ = New clsCOMBIDQJ
        m.Idioma = "EN" : m.TIPO = "COMBIDQJ" : m.NW = nw : m.NWx = nwx : m.Aire = aire
        m.VZU = vzu : m.VAB = vab : m.X = 3
        m.Lamas = "LS9005" : m.Placa = "9010" : m.SAKCompuerta = "DK0" : m.SAKJunta = "GD0"
        m.misModelos()
        Return m
    End Function

    ''' <summary>
    ''' The extract flow is set equal to the supply flow, so both sides of the slot diffuser are
    ''' calculated at the same flow.
    ''' </summary>
    Private Shared Function DSC(largo As Integer, lamas As String, ranuras As Integer, vzu As Integer, distancia As Double, Optional idioma As String = "EN") As ICombiDSC
        Dim m As ICombiDSC = New clsCOMBIDSC
        m.Idioma = idioma : m.TIPO = "COMBIDSC" : m.Aire = "ZA" : m.PosicionLamas = lamas : m.Ranuras = ranuras
        m.Temperatura = "F" : m.Largo = largo : m.VZU = vzu : m.VAB = vzu : m.SAKBoca = "S1"
        ' With vertical slats ("V") the distance goes to Y, otherwise to X. The vertical-slat test
        ' then finds X as 0 in the row.
        If lamas = "V" Then m.Y = distancia Else m.X = distancia
        ' This is the code the screen would build, with 0 slots and the length padded to five
        ' digits, so 1000 becomes "01000". The model row puts the size's slot count in place of
        ' the 0, as the expected "COMBIDSC-2-..." shows.
        m.NuevoCodigo = $"COMBIDSC-0-ZA-R0-ELOX-L9005-{lamas}-N-{largo.ToString.PadLeft(5, "0"c)}-FV-E0-Z0-BS0"
        m.misModelos()
        Return m
    End Function

    <Fact> Sub COMBIDQJ_calcula_ruido_perdida_y_alcance()
        Dim m = DQJ("Z", 0, 0, 300, 0)
        Dim r = Fila(m, 400)
        Assert.Equal(35, r("LWA")) : Assert.Equal(25, r("APTzu")) : Assert.Equal(0.3, r("VMAX"))
        Assert.Equal("COMBIDQJ-400-LS9005-9010", r("CODIGO"))
        Assert.StartsWith("Combi COMBIDQJ: diffuser on plenum box | Size 400", CStr(r("TEXTO")))
        ' At 300 m³/h of supply four sizes qualify, and size 400 is one of them.
        Assert.Equal(4, m.getCOMBIDQJ.Count)
    End Sub

    <Fact> Sub COMBIPIL_calcula_con_su_plenum()
        Dim m As ICombiPIL = New clsCOMBIPIL
        m.Idioma = "EN" : m.TIPO = "COMBIPIL" : m.NW = 500 : m.NWx = 0 : m.Aire = "Z"
        m.VZU = 300 : m.X = 3 : m.Placa = "9010" : m.SAKCompuerta = "DK2" : m.SAKJunta = "GD1"
        m.misModelos()
        Dim r = Fila(m, 500)
        Assert.Equal(34, r("LWA")) : Assert.Equal(18, r("APTzu")) : Assert.Equal(0.29, r("VMAX"))
        Assert.Equal("SAKC-PIL-500-DK2-GD1", r("SK_CODIGO"))
        ' The plenum's code and text follow SAKCompuerta "DK2" and SAKJunta "GD1", which the text
        ' reads as with damper and with lip seal.
        Assert.Equal("Plenum box SAK for COMBIPIL | Size 500 | With damper | With lip seal", r("SK_TEXTO"))
    End Sub

    <Fact> Sub COMBIDSC_calcula_impulsion_y_retorno_por_ranuras()
        Dim m = DSC(1000, "S", 0, 200, 3)
        Dim r = Fila(m, 2)
        ' The expected LWA matches the energetic sum of both sides: 10·log10(10^3.3 + 10^3.5) ≈
        ' 37.1, which rounds to 37.
        Assert.Equal(33, r("LWAzu")) : Assert.Equal(35, r("LWAab")) : Assert.Equal(37, r("LWA"))
        Assert.Equal(20, r("APTzu")) : Assert.Equal(28, r("APTab")) : Assert.Equal(0.3, r("VMAX"))
        Assert.Equal("COMBIDSC-2-ZA-R0-ELOX-L9005-S-N-01000-FV-E0-Z0-BS0", r("CODIGO"))
        Assert.Equal("SAKC-DSC-2-01000-S1", r("SK_CODIGO"))
        Assert.StartsWith("Slot diffuser DSC on plenum box | 2 slots | Supply and extract", CStr(r("TEXTO")))
        Assert.Equal(3, m.getCOMBIDSC.Count)
    End Sub

    <Fact> Sub KWB_calcula_impulsion_y_retorno()
        Dim m As IKWB = New clsKWB
        ' Ranuras 0 and a code with 0 slots go in. Each size's row comes back with its own slot
        ' count, 2 for size 200 and 1 for size 160.
        m.Idioma = "EN" : m.TIPO = "KWB" : m.Aire = "ZA" : m.PosicionLamas = "S" : m.Ranuras = 0 : m.Largo = 1000
        m.VZU = 300 : m.VAB = 300 : m.X = 3 : m.NuevoCodigo = "KWB-0-ZA-R0-ELOX-L9005-S-N-01000-FV-E0-Z0-BS0"
        m.misModelos()
        Dim r = Fila(m, 200)
        ' Same sum as for COMBIDSC: 10·log10(10^4.0 + 10^4.2) ≈ 44.1, which rounds to 44.
        Assert.Equal(40, r("LWAzu")) : Assert.Equal(42, r("LWAab")) : Assert.Equal(44, r("LWA"))
        Assert.Equal(30, r("APTzu")) : Assert.Equal(42, r("APTab"))
        ' The row carries the code that the screen built with the size's slot count, which a project line keeps.
        Assert.Equal("2", r("RANURAS")) : Assert.Equal("1", Fila(m, 160)("RANURAS"))
        Assert.Equal("KWB-2-ZA-R0-ELOX-L9005-S-N-01000-FV-E0-Z0-BS0", r("CODIGO")) : Assert.Contains("KWB", CStr(r("TEXTO")))
    End Sub

    ''' <summary>
    ''' Supply and extract through one plenum ("C"): the diffuser's level is the energetic sum of
    ''' both sides, and an extract of twice the supply or more is refused.
    ''' </summary>
    <Fact> Sub Combi_con_impulsion_y_retorno_en_el_mismo_plenum()
        ' An extract of 400 m³/h against 300 m³/h of supply stays below twice the supply, so size
        ' 400 is calculated.
        Dim r = Fila(DQJ("C", 400, 0, 300, 400), 400)
        Assert.Equal(35, r("LWAzu")) : Assert.Equal(43, r("LWAab"))
        ' 10·log10(10^3.5 + 10^4.3) ≈ 43.6, so the row must hold 44.
        Assert.Equal(Math.Round(10 * Math.Log10(10 ^ 3.5 + 10 ^ 4.3)), CDbl(r("LWA")))

        ' 400 m³/h is more than twice 150 m³/h. VolumenMal is set and no row is produced.
        Dim mal = DQJ("C", 400, 0, 150, 400)
        Assert.True(mal.VolumenMal)
        Assert.Equal(0, mal.getModelos.Rows.Count)
    End Sub

    <Fact> Sub Combi_tamanos_por_filtro_y_por_caudal()
        ' Reads the sizes in the order getModelos holds them, so the expected arrays also fix that
        ' order.
        Dim nws = Function(m As ICombi) m.getModelos.AsEnumerable.Select(Function(x) CInt(x("NW"))).ToArray
        Assert.Equal({400, 500}, nws(DQJ("Z", 500, 1, 300, 0)))
        ' With the same NW 500, NWx 1 gives sizes 400 and 500 and NWx 2 gives sizes 500, 600 and
        ' 625.
        Assert.Equal({500, 600, 625}, nws(DQJ("Z", 500, 2, 300, 0)))
        ' combined: 150 m³/h is below the supply range of the sizes above 400
        Assert.Equal({400}, nws(DQJ("C", 0, 0, 150, 200)))
    End Sub

    <Fact> Sub COMBIDSC_caudal_por_metro_de_longitud()
        ' This is 400 m³/h over 2000 mm. The 33 dB of the 1000 mm case plus 10·log10(2) ≈ 3 dB
        ' gives 36.
        Dim r = Fila(DSC(2000, "S", 0, 400, 3), 2)
        ' same flow per metre as 200 m³/h on 1000 mm: same pressure, 3 dB more
        Assert.Equal(20, r("APTzu")) : Assert.Equal(36, r("LWAzu"))
        ' limVZU returns the lower and upper supply flow for a length. For 2000 mm these are 40
        ' and 1200 m³/h.
        Assert.Equal({40, 1200}, New clsCOMBIDSC().limVZU(2000))
    End Sub

    <Fact> Sub COMBIDSC_lamas_verticales_alcance_en_Y()
        Dim r = Fila(DSC(1000, "V", 0, 200, 3), 2)
        Assert.Equal(0.3, r("VMAX")) : Assert.Equal(0.0, r("X")) : Assert.Equal(0.15, r("TV"))
    End Sub

    <Fact> Sub COMBIDSC_linea_reabierta_con_sus_ranuras()
        Dim m = DSC(1000, "S", 3, 200, 3)
        ' A line opened again with 3 slots already set yields a single row, and that row keeps
        ' RANURAS "3" instead of taking the counts per size.
        Assert.Equal("3", m.getModelos.Rows.Cast(Of DataRow).Single()("RANURAS"))
    End Sub

    <Fact> Sub COMBIDSC_textos_en_espanol_y_en_ingles_si_falta_la_lengua()
        Assert.StartsWith("Difusor lineal DSC con plenum | 2 ranuras", CStr(Fila(DSC(1000, "S", 0, 200, 3, "ES"), 2)("TEXTO")))
        Assert.StartsWith("Schlitzauslass DSC auf Anschlusskasten", CStr(Fila(DSC(1000, "S", 0, 200, 3, "DE"), 2)("TEXTO")))
        ' "PT" has no text of its own and falls back to English.
        Assert.StartsWith("Slot diffuser DSC", CStr(Fila(DSC(1000, "S", 0, 200, 3, "PT"), 2)("TEXTO")))
    End Sub

    <Fact> Sub Combi_campos_que_se_calculan_de_otros()
        Dim cuadros = New clsCOMBIDQJ().cuadroFN("COMBIDQJ")
        ' cuadroFN pairs each field with the one it is worked out from. For COMBIDQJ one entry
        ' ties CUADRO "Vzu" to FUNCION "Lwazu".
        Assert.Contains(cuadros, Function(c) c.CUADRO = "Vzu" AndAlso c.FUNCION = "Lwazu")
        Assert.NotEmpty(New clsCOMBIPIL().cuadroFN("COMBIPIL"))
    End Sub
End Class
