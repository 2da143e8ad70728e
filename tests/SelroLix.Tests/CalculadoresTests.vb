Imports SelroLix.CNVA
Imports SelroLix.CNV
Imports SelroLix.AQS
Imports SelroLix.CTT
Imports SelroLix.CULTRASL
Imports SelroLix.NBS.Services

''' <summary>
''' One test per water-unit calculator: the inputs its form sets, one calculation, a result row
''' checked for heating and cooling power, water flow, air flow and noise.
''' </summary>
Public Class CalculadoresTests

    ''' <summary>
    ''' The CNVA calculation runs in a fixed order: every input is set first, Iniciame is called,
    ''' and only then llenaModelos fills the rows that getCNVA returns.
    ''' </summary>
    <Fact>
    Public Sub CNVA_calcula_calor_y_frio_a_las_velocidades_pedidas()
        Dim m As ICNVA = New clsCNVA
        m.Idioma = "ES"
        m.Grupo = "CNVA" : m.Modelo = 150 : m.NL = "0" : m.LG = 0 : m.PosicionCarcasa = "S"
        m.Altitud = 0 : m.Uso = "A" : m.Bateria = "4"
        ' Each entry in Vuso yields its own row for every length, and the asserts below pick rows
        ' by VUSO, so 50 and 100 here become the two speed groups.
        m.Vuso = New List(Of Integer) From {50, 100}
        m.calculoPor = 0
        ' CnvaValuesCalc supplies the default water and room conditions for model 150, NL 0,
        ' battery 4 and use A, parsed for a flow-based calculation, so they are copied rather than
        ' typed in.
        Dim v As New CnvaValuesCalc
        v.Initialize("150", "0", "4", "A")
        v.Parse("A", "flow", "000")
        m.TEW_F = v.Tewf : m.TR_F = v.Trf : m.HR_F = v.Hrf : m.CW_F = v.Cwf
        m.TEW_C = v.Tewc : m.TR_C = v.Trc : m.HR_C = v.Hrc : m.CW_C = v.Cwc
        m.Rejilla = "L0" : m.Ejecucion = "E2"
        m.Iniciame()
        m.llenaModelos()

        Dim filas = m.getCNVA
        Assert.Equal(6, filas.Count) ' 3 lengths x 2 speeds
        Dim r = filas.Single(Function(x) x.LONGITUD = "1500" AndAlso x.VUSO = 100)
        Assert.Equal(225, r.VR)
        Assert.InRange(r.QT_C, 1.2, 2.5)            ' kW, 75 °C water into a 20 °C room
        Assert.True(r.TSW_C < r.TEW_C)
        Assert.InRange(r.QS_F, 0.3, 0.9)            ' kW sensible, 16 °C water, 26 °C room
        Assert.True(r.QT_F >= r.QS_F)
        Assert.True(r.TSW_F > r.TEW_F)
        Assert.InRange(r.LWA, 25, 50)
        Dim mitad = filas.Single(Function(x) x.LONGITUD = "1500" AndAlso x.VUSO = 50)
        Assert.True(mitad.QT_C < r.QT_C AndAlso mitad.LWA < r.LWA)
        Assert.Contains("altura 150 mm", r.TEXTO)
    End Sub

    ''' <summary>
    ''' With calculoPor 1 the outlet water temperature TSW_C (75 → 65 °C) is given instead of a
    ''' flow, and LG 1500 fixes one length, so a single row comes back with the water flow solved.
    ''' </summary>
    <Fact>
    Public Sub CNVA_por_temperatura_busca_el_caudal_de_agua()
        Dim m As New clsCNVA With {.Modelo = 150, .NL = "0", .Uso = "C", .Bateria = "2", .calculoPor = 1, .LG = 1500,
                                   .TEW_C = 75, .TSW_C = 65, .TR_C = 20, .HR_C = 50}
        m.Vuso = New List(Of Integer) From {100}
        m.Iniciame()
        m.llenaModelos()
        Dim r = m.getCNVA.Single
        ' The power balance after this line allows ±15 W, so a 1.5 kW result needs CW_C within
        ' about 1.3 l/h of 1500 / 11.63 ≈ 129 l/h.
        Assert.Equal("1500", r.LONGITUD)
        ' The water flow carries exactly the power (kW) at the requested 10 K drop (1.163 W per l/h and K).
        Assert.InRange(r.QT_C * 1000 - 1.163 * r.CW_C * 10, -15, 15)
    End Sub

    <Fact>
    Public Sub CNV_calcula_la_potencia_de_calor_por_tamano()
        Dim m As ICNV = New clsCNV
        m.Idioma = "EN"
        m.Modelo = "CNV" : m.Base = 230 : m.Basex = 0 : m.Largo = 2000 : m.Largox = 0 : m.Alto = 110 : m.Altox = 0
        m.Traumc = 20 : m.Tewc = 75 : m.Vwc = 0 : m.Tswc = 65 : m.Altitud = 0
        m.Iniciame()
        m.llenaModelos()
        ' For room 20 °C and water 75 → 65 °C the log-mean difference is (55 − 45) / ln(55/45) ≈
        ' 49.8 K; at 400 W the water flow works out to 400 / (1.163 × 10) ≈ 34 l/h, inside the
        ' 25–45 range checked below.
        Dim r = m.getCNV.Single
        Assert.InRange(r.QK_C, 300, 500)           ' W at ΔTlm ≈ 49.8 K
        Assert.InRange(r.VW_C, 25, 45)
        Assert.Equal(10, r.ATW_C, 1)
        Assert.False(m.diferenciaATW)
    End Sub

    ''' <summary>
    ''' Builds the fan coil inputs shared by the AQS tests; Entra chooses which pair is given,
    ''' "VZUV" for flow plus fan voltage and "VZUPS" for flow plus available pressure, so Velocidad
    ''' or Ps becomes the unknown.
    ''' </summary>
    Private Shared Function Aquaris(entra As String) As AquarisService
        Dim m As New AquarisService With {.Idioma = "EN"}
        m.Familia = "AQS" : m.Gama = "EC" : m.Tamano = 2 : m.Instalacion = "R1" : m.Filtro = "C1"
        m.Uso = "AC" : m.AlturaMar = 0 : m.CalculoPor = "flow" : m.Conducto = "CC" : m.Entra = entra
        m.Vzu = 700 : m.Velocidad = 10 : m.Ps = 0
        m.Tw1_K = 7 : m.Tw2_K = 12 : m.Tr_K = 27 : m.Hr_K = 47 : m.Vw_K = 800
        m.Tw1_H = 45 : m.Tw2_H = 40 : m.Tr_H = 20 : m.Hr_H = 50 : m.Vw_H = 600
        Return m
    End Function

    <Fact>
    Public Sub AQS_calcula_punto_de_trabajo_baterias_y_ruido_con_plenum_de_impulsion()
        Dim m = Aquaris("VZUV")
        m.llenaModelos()
        Dim r = m.GetAquarisList.Single
        Assert.Equal(700, r.VZU)
        Assert.InRange(r.PS, 50, 150)                ' Pa left on the 10 V curve at 700 m³/h
        Assert.InRange(r.QT_K, 3, 8)
        Assert.True(r.QS_K < r.QT_K)
        Assert.InRange(r.QT_H, 4, 9)
        Assert.True(r.TW2_H < 45 AndAlso r.TW2_K > 7)
        Assert.True(r.LWAd > r.LWAa AndAlso r.LWAa > r.LWAr)

        ' A discharge plenum that attenuates 5 dB in every band lowers the final discharge level.
        r.PI_CODIGO = "PL" : r.PI_F63 = 5 : r.PI_F125 = 5 : r.PI_F250 = 5 : r.PI_F500 = 5 : r.PI_F1000 = 5 : r.PI_F2000 = 5 : r.PI_F4000 = 5 : r.PI_F8000 = 5
        ' reRuido works on the row already calculated, folding the PI_ band attenuations into the
        ' final levels without running llenaModelos again.
        m.reRuido(r)
        ' An equal 5 dB cut in every band lowers the energy sum by exactly 5 dB, since
        ' 10·log10(Σ10^((Lᵢ−5)/10)) = L − 5, which is why the expected value is LWAd − 5 with no
        ' tolerance.
        Assert.Equal(r.LWAd - 5, r.F_LWAI)
        Assert.Equal(r.LWA, r.F_LWAR)
    End Sub

    <Fact>
    Public Sub AQS_con_presion_y_caudal_busca_la_tension()
        Dim m = Aquaris("VZUPS")
        ' With "VZUPS" the 40 Pa is a target: the service looks for the voltage whose curve gives
        ' 40 Pa at 700 m³/h, so PS comes back exactly 40.
        m.Ps = 40
        m.llenaModelos()
        Dim r = m.GetAquarisList.Single
        Assert.InRange(r.VELOCIDAD, 2, 10)
        Assert.Equal(40, r.PS)
        Dim imposible = Aquaris("VZUPS")
        imposible.Ps = 400
        imposible.llenaModelos()
        Assert.Empty(imposible.GetAquarisList)
    End Sub

    <Fact>
    Public Sub CTT_calcula_las_dos_gamas_a_cada_velocidad()
        Dim m As ICttService = New CTTService
        m.Idioma = "ES" : m.Familia = "CTT" : m.Gama = 0 : m.Altidud = 0 : m.Uso = "AC" : m.CalculoPor = "flow"
        Dim v As New CttValuesCalc
        v.Initialize("AC")
        v.Parse("AC", "flow", "0")
        m.Tw1_K = v.Tewf : m.Tw2_K = v.Tswf : m.Tr_K = v.Trf : m.Hr_K = v.Hrf : m.Vw_K = v.Cwf
        m.Tw1_H = v.Tewc : m.Tw2_H = v.Tswc : m.Tr_H = v.Trc : m.Hr_H = v.Hrc : m.Vw_H = v.Cwc
        m.Vzu = 0 : m.Velocidad = 0 : m.VzuTpc = 100
        m.Vuso = New List(Of Integer) From {50, 100}
        ' VP with TP_K and TP_H describe the primary air; its 18 °C cooling temperature is what
        ' lifts QTT_K above QT_K below.
        m.VP = 100 : m.TP_K = 18 : m.TP_H = 20
        m.llenaModelos()
        Dim filas = m.GetCttList
        Assert.Equal(4, filas.Count)
        Dim r = filas.Single(Function(x) x.Gama = 6 AndAlso x.VZUtpc = 100)
        Assert.Equal(700, r.VZU)
        Assert.InRange(r.QT_K, 2.5, 6)
        Assert.InRange(r.QT_H, 2, 6)
        Assert.True(r.QTT_K > r.QT_K)                ' cool primary air adds to cooling
        Assert.InRange(r.LWA, 40, 65)
        Assert.Contains("tamaño 600x600", r.TEXTO)
    End Sub

    <Fact>
    Public Sub CULTRASL_calcula_con_caudal_de_aire()
        ' CalculoPor "temp" with Voltios 0 and Vzu 500 leaves the fan voltage and both water flows
        ' to be found from the temperatures.
        Dim m As ICULTRASLService = New CULTRASLService
        m.Idioma = "EN" : m.GAMA = "CSL" : m.NW = "1" : m.INSTALACION = "L4" : m.Altidud = 0
        m.Uso = "AA" : m.CalculoPor = "temp" : m.Voltios = 0 : m.Vzu = 500
        m.Tw1_K = 7 : m.Tw2_K = 12 : m.Tr_K = 27 : m.Hr_K = 47
        m.Tw1_H = 45 : m.Tw2_H = 40 : m.Tr_H = 20 : m.Hr_H = 50
        m.llenaModelos()
        Dim r = m.GetCULTRASLList.Single
        Assert.Equal(500, r.VZU)
        Assert.InRange(r.VOLTIOS, 1, 10)
        Assert.Equal(12, r.TW2_K, 1)
        ' With the 7 → 12 °C drop of 5 K, each kW needs 1000 / 5.815 ≈ 172 l/h, and the ±15 W
        ' window ties VW_K to QT_K.
        Assert.InRange(r.QT_K * 1000 - 1.163 * r.VW_K * 5, -15, 15)
        Assert.True(r.QT_H > 0 AndAlso r.VW_H > 0)
        Assert.InRange(r.LWA, 30, 60)
    End Sub

    <Fact>
    Public Sub NBS_calcula_presion_disponible_y_baterias()
        ' VzuMedio, VWMedio and PsMedio return values for the same model, installation, filter and
        ' speed 5, so the inputs sit on a point the service can reproduce, and PS must then equal
        ' PsMedio exactly.
        Dim m As INBSService = New NBSService With {.Idioma = "EN"}
        m.Familia = "NBS" : m.Gama = "100" : m.Nw = 0 : m.Instalacion = "R2" : m.Filtro = "C5"
        m.Uso = "AC" : m.AlturaMar = 0 : m.CalculoPor = "flow" : m.Entra = "VZU" : m.Velocidad = 5
        m.Vzu = m.VzuMedio("NBS-100", 0, "R2", "C5", 5)
        m.Tw1_K = 7 : m.Tw2_K = 12 : m.Tr_K = 27 : m.Hr_K = 47 : m.Vw_K = m.VWMedio("NBS-100", 0, "R2", "R", 5)
        m.Tw1_H = 45 : m.Tw2_H = 40 : m.Tr_H = 20 : m.Hr_H = 50 : m.Vw_H = m.VWMedio("NBS-100", 0, "R2", "C", 5)
        m.llenaModelos()
        Dim r = m.GetNBSList.Single
        Assert.Equal(m.PsMedio("NBS-100", 0, "R2", "C5", 5), r.PS)
        Assert.InRange(r.QT_K, 2, 6)
        Assert.InRange(r.QT_H, 2, 7)
        Assert.True(r.LWA > 0)
        ' LimitesVzuPs fills VzuLim for these arguments, so it is called before VzuLim(0) and
        ' VzuLim(1) are read.
        m.LimitesVzuPs("NBS-100", 0, "R2", "C5", 5)
        Assert.InRange(r.VZU, m.VzuLim(0), m.VzuLim(1))
    End Sub
End Class

''' <summary>
''' The convector picture of the data sheet: the code of a calculated CNVA drawn by SLImgLW.
''' </summary>
Public Class CnvaPicTests
    <Fact>
    Public Sub El_codigo_de_un_CNVA_compone_su_dibujo()
        Dim m As New SelroLix.CNVA.clsCNVA With {.Modelo = 150, .NL = "0", .Uso = "C", .Bateria = "2", .calculoPor = 0, .LG = 1500,
                                                .TEW_C = 75, .TR_C = 20, .HR_C = 50, .CW_C = 100}
        m.Vuso = New List(Of Integer) From {100}
        m.Rejilla = "00" : m.SoporteRejilla = "G0" : m.Boca = "P2" : m.BocaDiametro = "2" : m.PosicionConexiones = "W2"
        m.Iniciame()
        m.llenaModelos()
        Dim codigo = m.getCNVA.Single.CODIGO
        Dim pic As SLImgLW.ICnvaPic = New SLImgLW.CnvaPic With {.w = 450, .h = 250, .Codigo = codigo, .Medidas = "LG=1500"}
        Dim img = pic.getImg
        Assert.NotNull(img)
        Assert.Equal(450, img.Width)
        ' The measurements are written in green in the top right corner.
        Dim verde As Boolean = False
        ' The scan covers x 300–449 and y 20–40, the top right; a pixel counts as green only when
        ' its green channel exceeds red by more than 50, so black, white or grey drawing never
        ' sets the flag.
        For x As Integer = 300 To 449
            For y As Integer = 20 To 40
                Dim c = img.GetPixel(x, y)
                If c.G > c.R + 50 Then verde = True
            Next
        Next
        Assert.True(verde)
    End Sub
End Class
