Imports GalvaVia.REJILLAS
Imports Xunit

''' <summary>
''' Each grille calculator as its form drives it: the inputs the form sets, misModelos, and the
''' first model row of getModelos.
''' </summary>
Public Class RejillasTests

    ''' <summary>
    ''' The filter uses DataTable.Select syntax on the H and L columns. Single throws when no row or
    ''' more than one row matches, so a size that was dropped or repeated stops the test here, not
    ''' at a later assert.
    ''' </summary>
    Private Shared Function Fila(m As IRejillas, h As Integer, l As Integer) As DataRow
        Return m.getModelos.Select($"H = {h} AND L = {l}").Single()
    End Function

    ''' <summary>
    ''' These inputs are shared by every grille test: flow VZU 300 and X 3 are fixed, and only the
    ''' type, the code and Vk vary. misModelos must run after all inputs are set, because getModelos
    ''' and getRejillas read what it produced. OPC is not set here, so BSG callers set it first.
    ''' </summary>
    Private Shared Sub Impulsion(m As IRejillas, tipo As String, codigo As String, Optional vk As Double = 3)
        m.Idioma = "EN" : m.TIPO = tipo : m.Aire = "Z" : m.Techo = "NO" : m.Temperatura = "F"
        m.Vena = "R" : m.SS = "SI" : m.Compuerta = 100 : m.Vk = vk : m.Lama = ""
        m.VZU = 300 : m.X = 3 : m.NuevoCodigo = codigo
        m.misModelos()
    End Sub

    ''' <summary>
    ''' The "0000-000" size part of the input code comes back as "0225-125", so the code takes the
    ''' row's L and then its H. getRejillas is expected to hold one entry even though getModelos
    ''' lists a row per size.
    ''' </summary>
    <Fact> Sub KG_calcula_ruido_perdida_y_alcance()
        Dim m As IKG = New KG
        Impulsion(m, "KG-Q-08", "KG-Q-08-0000-000-N-L000-SV-0000-SM-ER0-BN")
        Dim r = Fila(m, 125, 225)
        Assert.Equal(41.0, r("LWA")) : Assert.Equal(34.0, r("APT")) : Assert.Equal(0.99, r("VMAX"))
        Assert.Equal("KG-Q-08-0225-125-N-L000-SV-0000-SM-ER0-BN", r("CODIGO"))
        Assert.StartsWith("KG grille | Square frame", CStr(r("TEXTO")))
        Assert.Equal(1, m.getRejillas.Count)
    End Sub

    ''' <summary>
    ''' With the same inputs as KG, the KGRR row at 125 × 225 gives 1 dB less noise and 3 Pa less
    ''' loss.
    ''' </summary>
    <Fact> Sub KGRR_calcula_por_velocidad_de_paso()
        Dim m As IKGRR = New KGRR
        Impulsion(m, "KGRR-08", "KGRR-08-000-0000-000-L000-SV-0000-6U-GD0-EM")
        Dim r = Fila(m, 125, 225)
        Assert.Equal(40.0, r("LWA")) : Assert.Equal(31.0, r("APT"))
    End Sub

    ''' <summary>The coefficient table has VK 3 to 6 only: a size without its row is left out, the listing goes on.</summary>
    <Theory> <InlineData(7.0)> <InlineData(6.5)>
    Sub Vk_sin_coeficientes_deja_fuera_el_tamano(vk As Double)
        ' With Vk 6.5 there is no whole-Vk row above 6 to interpolate towards, and with 7 there is
        ' no row at all. Both KG and BSG return an empty table instead of throwing.
        Dim kg As IKG = New KG
        Impulsion(kg, "KG-Q-08", "KG-Q-08-0000-000-N-L000-SV-0000-SM-ER0-BN", vk)
        Assert.Equal(0, kg.getModelos.Rows.Count)
        Dim bsg As IBSG = New BSG With {.OPC = "SB"}
        Impulsion(bsg, "BSG-N", "BSG-N-0000-000-SB-9010-SS-ER0", vk)
        Assert.Equal(0, bsg.getModelos.Rows.Count)
    End Sub

    ''' <summary>Wall mounting, cold air: Y at its lower limit 0.5 with VZU and ATOK gives the throw X.</summary>
    <Fact> Sub KGRR_calcula_X_con_Y_de_medio_metro()
        ' Y and Atok are given and X is left unset, so the calculation solves for the throw X.
        Dim m As IKGRR = New KGRR
        m.Idioma = "EN" : m.TIPO = "KGRR-08" : m.Aire = "Z" : m.Techo = "NO" : m.Temperatura = "F"
        m.Vena = "R" : m.SS = "SI" : m.Compuerta = 100 : m.Vk = 3 : m.Lama = ""
        m.VZU = 300 : m.Y = 0.5 : m.Atok = 20 : m.NuevoCodigo = "KGRR-08-000-0000-000-L000-SV-0000-6U-GD0-EM"
        m.misModelos()
        ' (0.5 / 2 / 20 * 300^2)^0.33 = 10.16
        Assert.Equal(10.16, Fila(m, 125, 225)("X"))
    End Sub

    ''' <summary>
    ''' OPCIONES comes back as "SSK" for this code, so the row carries an options field along with
    ''' the acoustic values.
    ''' </summary>
    <Fact> Sub IBQ_calcula()
        Dim m As IIBQ = New IBQ
        Impulsion(m, "IB-Q-01", "IB-Q-01-0000-000-N-L000-SB-9010-SM-ER0")
        Dim r = Fila(m, 125, 225)
        Assert.Equal(41.0, r("LWA")) : Assert.Equal(34.0, r("APT")) : Assert.Equal("SSK", r("OPCIONES"))
    End Sub

    <Fact> Sub IBR_calcula()
        Dim m As IIBR = New IBR
        Impulsion(m, "IB-R-01", "IB-R-01-0000-000-N-L000-SB-9010-SM-ER0")
        Assert.Equal(39.0, Fila(m, 125, 225)("APT"))
    End Sub

    <Fact> Sub AL_calcula()
        Dim m As IAL = New AL
        Impulsion(m, "AL-01", "AL-01-00000-000-N-L000-AL-ELOX-VM-ER0")
        Dim r = Fila(m, 125, 225)
        Assert.Equal(45.0, r("LWA")) : Assert.Equal(8.3, r("I"))
    End Sub

    ''' <summary>
    ''' PA is read at 225 × 425, so Fila must ask for that size. Its code has a segment
    ''' ("PA-Z-01-13") that the TIPO "PA-01" does not have.
    ''' </summary>
    <Fact> Sub PA_calcula()
        Dim m As IPA = New PA
        Impulsion(m, "PA-01", "PA-Z-01-13-00000-000-N-ELOX-KB-ER0")
        Dim r = Fila(m, 225, 425)
        Assert.Equal(18.0, r("LWA")) : Assert.Equal(5.0, r("APT"))
    End Sub

    ''' <summary>
    ''' OPC is set before Impulsion because Impulsion never touches it.
    ''' </summary>
    <Fact> Sub BSG_calcula()
        Dim m As IBSG = New BSG
        m.OPC = "SB"
        Impulsion(m, "BSG-N", "BSG-N-0000-000-SB-9010-SS-ER0")
        Dim r = Fila(m, 125, 225)
        Assert.Equal(44.0, r("LWA")) : Assert.Equal(41.0, r("APT"))
    End Sub

    <Fact> Sub LK_calcula()
        Dim m As ILK = New LK
        Impulsion(m, "LK-01", "LK-01-0000-000-SM-ER0")
        Assert.Equal(35.0, Fila(m, 125, 225)("APT"))
    End Sub

    ''' <summary>
    ''' WGA gets its own inputs: Vena "C", Vk 1, and neither Aire nor Lama. Its row width is 325,
    ''' and Largos for the type must list "325".
    ''' </summary>
    <Fact> Sub WGA_calcula_vena_en_chorro()
        Dim m As IWGA = New WGA
        m.Idioma = "EN" : m.TIPO = "WGA-Q-F0" : m.Techo = "NO" : m.Temperatura = "F" : m.Vena = "C"
        m.SS = "SI" : m.Compuerta = 100 : m.Vk = 1 : m.VZU = 300 : m.X = 3
        m.NuevoCodigo = "WGA-Q-F0-0325-125-N-SB-9010-DW-SM-SN-B0-E000"
        m.misModelos()
        Dim r = Fila(m, 125, 325)
        Assert.Equal(35.0, r("LWA")) : Assert.Equal(21.0, r("APT"))
        Assert.Contains("325", m.Largos("WGA-Q-F0"))
    End Sub

    ''' <summary>
    ''' DBBRR rows are keyed by length L and slot count RANURAS rather than by H, and the size comes
    ''' from NW 200.
    ''' </summary>
    <Fact> Sub DBBRR_calcula_por_ranuras()
        Dim m As IDBBRR = New DBBRR
        m.Idioma = "EN" : m.TIPO = "DBBRR" : m.NW = 200 : m.Aire = "Z" : m.Lamas = "E"
        m.SS = "SI" : m.Compuerta = 100 : m.Vk = 3 : m.VZU = 100 : m.X = 2
        m.NuevoCodigo = "DBBRR-Z-200-0000-E-SV-0000-B0-00-H-SS-J0-T0"
        m.misModelos()
        Dim r = m.getModelos.Select("L = 1500 AND RANURAS = 2").Single()
        Assert.Equal(36.0, r("LWA")) : Assert.Equal(17.0, r("APT")) : Assert.Equal(0.37, r("VMAX"))
    End Sub

    ''' <summary>The slot impulsion table: the lamas model scales the throw velocity.</summary>
    <Fact> Sub DBBRR_tabla_de_impulsion_por_modelo_de_lamas()
        ' kDBBRRImpulsion is read by an integer key and returns Nothing for a key it lacks (9).
        ' Each entry has one factor per lamas model, such as E, which matches Lamas "E" in the
        ' slot test above.
        Dim m As New DBBRR
        Assert.Equal(1.1, m.kDBBRRImpulsion(2).E)
        Assert.Equal(0.95, m.kDBBRRImpulsion(2).B)
        Assert.Null(m.kDBBRRImpulsion(9))
    End Sub

    ''' <summary>Size limits: rows outside LwaLim/AptLim are dropped, so a high flow leaves only the large size.</summary>
    <Fact> Sub Limites_descartan_los_tamanos_fuera_de_rango()
        ' At VZU 1200, every size except H 225 falls outside the limits, so exactly one row is
        ' left.
        Dim m As IKG = New KG
        m.Idioma = "EN" : m.TIPO = "KG-Q-08" : m.Aire = "Z" : m.Techo = "NO" : m.Temperatura = "F"
        m.Vena = "R" : m.Vk = 3 : m.Compuerta = 100 : m.Lama = "" : m.VZU = 1200
        m.NuevoCodigo = "KG-Q-08-0000-000-N-L000-SV-0000-SM-ER0-BN"
        m.misModelos()
        Assert.Equal(1, m.getModelos.Rows.Count)
        Assert.Equal(225, m.getModelos.Rows(0)("H"))
    End Sub

    ''' <summary>A fractional Vk is interpolated between the two whole Vk coefficient rows.</summary>
    <Fact> Sub Vk_fraccionaria_se_interpola()
        ' APT 20 is the given value and VZU is left unset, so flow is the result: 181 at Vk 4.5.
        ' With Idioma "ES" the text comes out in Spanish.
        Dim m As IKG = New KG
        m.Idioma = "ES" : m.TIPO = "KG-Q-08" : m.Aire = "Z" : m.Techo = "SI" : m.Temperatura = "F"
        m.Vena = "C" : m.Vk = 4.5 : m.Compuerta = 50 : m.Lama = "" : m.APT = 20
        m.NuevoCodigo = "KG-Q-08-0000-000-N-L000-SV-0000-SM-ER0-BN"
        m.misModelos()
        Assert.Equal(181, Fila(m, 125, 225)("VZU"))
        Assert.StartsWith("Rejilla KG", CStr(Fila(m, 125, 225)("TEXTO")))
    End Sub

    ''' <summary>
    ''' A key that cuadroFN does not know gives an empty collection, not Nothing.
    ''' </summary>
    <Fact> Sub CuadroFN_da_los_campos_que_se_calculan_entre_si()
        Dim c = New KG().cuadroFN("GITx")
        Assert.Contains(c, Function(x) x.CUADRO = "VZU" AndAlso x.FUNCION = "LWA")
        Assert.Empty(New KG().cuadroFN("NADA"))
    End Sub

    ''' <summary>
    ''' At the same flow and size each grille family gives its own pressure loss and sound level,
    ''' not IBQ's.
    ''' </summary>
    <Theory>
    <InlineData("IB-R-01", "IB-R-01-0000-000-N-L000-SB-9010-SM-ER0")>
    <InlineData("AL-01", "AL-01-00000-000-N-L000-AL-ELOX-VM-ER0")>
    <InlineData("PA-01", "PA-Z-01-13-00000-000-N-ELOX-KB-ER0")>
    <InlineData("BSG-N", "BSG-N-0000-000-SB-9010-SS-ER0")>
    <InlineData("LK-01", "LK-01-0000-000-SM-ER0")>
    Sub Cada_familia_da_su_propia_perdida_y_ruido(tipo As String, codigo As String)
        ' The lambda runs the same inputs on a new calculator and packs APT and LWA into one
        ' "APT/LWA" string, so a single NotEqual compares both values.
        Dim valores = Function(g As IRejillas, t As String, c As String)
                          Impulsion(g, t, c)
                          Dim r = Fila(g, 125, 225)
                          Return $"{r("APT")}/{r("LWA")}"
                      End Function
        Dim ibq = valores(New IBQ, "IB-Q-01", "IB-Q-01-0000-000-N-L000-SB-9010-SM-ER0")
        Dim m As IRejillas
        ' The calculator is chosen by the text before the first hyphen. For example, "IB-R-01"
        ' gives "IB", which means IBR, and anything not matched, here only "LK-01", falls to LK.
        Select Case tipo.Split("-"c)(0)
            Case "IB" : m = New IBR
            Case "AL" : m = New AL
            Case "PA" : m = New PA
            Case "BSG" : m = New BSG With {.OPC = "SB"}
            Case Else : m = New LK
        End Select
        Assert.NotEqual(ibq, valores(m, tipo, codigo))
    End Sub
End Class
