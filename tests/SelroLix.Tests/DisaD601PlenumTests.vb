Imports System.Data
Imports SelroLix.disa
Imports SelroLix.D601
Imports SelroLix.D601.Services
Imports SelroLix.PL

''' <summary>
''' The induction units (DISA family and D601) and the plenum of the fan coil, each through the
''' inputs its form sets.
''' </summary>
Public Class DisaD601PlenumTests

    ''' <summary>
    ''' Sets the inputs the DISA form sends; the _F group is cooling and the _C group heating, each
    ''' with a water flow given and ATW 0, so the water drop is what gets calculated.
    ''' </summary>
    Private Shared Function Disa(modelo As String, uso As Integer, tubos As Integer) As IDISA
        Dim m As IDISA = New clsDISA
        m.Idioma = "EN"
        m.Modelo = modelo : m.Uso = uso : m.Tubos = tubos : m.Ranuras = 1 : m.Toberas = "*"
        m.Longitud = 0 : m.Conexiones = 1 : m.Diametro = 0 : m.LongitudX = 0 : m.DiametroX = 0
        m.CalcPs = True : m.Ps = 60 : m.V = 0
        m.T1_F = 14 : m.T2_F = 24 : m.TW_F = 15 : m.ATW_F = 0 : m.VW_F = 250
        m.T1_C = 23 : m.T2_C = 20 : m.TW_C = 40 : m.ATW_C = 0 : m.VW_C = 150
        m.X = 0 : m.Y = 0 : m.Lpa = 0 : m.Lsu = 0
        ' These segments appear in the result's code in this order, LB, SR, then nozzle and sizes,
        ' M, WS1, H, AS1 and finally 2E, as the assert on TEXTO shows.
        m.ConAirePos = "H" : m.ConAire = "AS1" : m.ConAgua = "WS1" : m.Lamas = "LB" : m.Difusor = "SR" : m.Carcasa = "M" : m.Remate = "2E"
        Return m
    End Function

    <Fact>
    Public Sub DISA300_calcula_caudal_potencias_y_ruido_de_cada_longitud()
        Dim m = Disa("DISA-300-H", 2, 2)
        ' Iniciame precedes misModelos in every DISA case here, and getDISA is read only after
        ' both.
        m.Iniciame()
        m.misModelos()
        Dim filas = m.getDISA
        ' With Toberas "*" and Longitud 0 neither nozzle nor length is fixed, so every combination
        ' becomes a row.
        Assert.Equal(4, filas.Count)                 ' nozzles B and C x 1200 and 1800 mm
        Dim r = filas.Single(Function(x) x.TOBERAS = "C" AndAlso x.LONGITUD = 1800)
        Assert.Equal(60, r.Ps)
        Assert.InRange(r.Vmh, 30, 200)                ' m3/h of primary air
        Assert.InRange(r.PotenciaTotal_f, 300, 2000)  ' W of cooling
        Assert.InRange(r.PotenciaAgua_c, 200, 2000)   ' W of heating from the water
        Assert.InRange(r.SaltoTermicoAgua_f, 0.5, 6)
        Assert.InRange(r.Lwa, 20, 45)
        Dim corta = filas.Single(Function(x) x.TOBERAS = "C" AndAlso x.LONGITUD = 1200)
        Assert.True(corta.PotenciaTotal_f < r.PotenciaTotal_f)
        ' The code carries both 1800 and 1792, the same 8 mm gap as between 1200 and the LG "1192"
        ' of the DISA-601 case below.
        Assert.StartsWith("Code: DISA-300-H-LB-SR-C-298-1800-1792-M-WS1-H-AS1-123-2E", r.TEXTO)
    End Sub

    <Fact>
    Public Sub DISA_con_paredes_a_distancia_fraccionaria_calcula_velocidad_y_TV()
        ' Uso 0 with X 2 and Y 0.5 places the walls at a fractional distance; every row must still
        ' come out with a positive TV.
        Dim m = Disa("DISA-W-H", 0, 2)
        m.X = 2 : m.Y = 0.5
        m.Iniciame()
        m.misModelos()
        Assert.NotEmpty(m.getDISA)
        Assert.All(m.getDISA, Sub(r) Assert.True(r.TV > 0))
    End Sub

    <Theory>
    <InlineData("DISA-H-H", 1, 2)>
    <InlineData("DISA-B-H", 1, 2)>
    <InlineData("DISA-360-H", 1, 2)>
    <InlineData("DISA-H-H", 2, 4)>
    <InlineData("DISA-B-H", 2, 4)>
    <InlineData("DISA-360-H", 2, 4)>
    Public Sub DISA_sin_caudal_de_agua_toma_el_primer_caudal_que_da_el_salto_pedido(modelo As String, uso As Integer, tubos As Integer)
        Dim m = Disa(modelo, uso, tubos)
        ' NW "0" with VW 0 and ATW 15 makes the water flow the unknown on both circuits; the
        ' accepted flow gives a drop between 14 and 15 K, never above the 15 K asked.
        m.NW = "0" : m.VW_F = 0 : m.ATW_F = 15 : m.VW_C = 0 : m.ATW_C = 15
        m.Iniciame()
        m.misModelos()
        Assert.Equal(4, m.getDISA.Count)              ' two nozzles x two lengths, each with its flow
        Assert.All(m.getDISA, Sub(r) Assert.InRange(r.SaltoTermicoAgua_c, 14, 15))
    End Sub

    ''' <summary>
    ''' The DTO leaves NL and ModeloTobera empty, yet the code asserted below reads 12 for NL, which
    ''' comes from the service's own NL.
    ''' </summary>
    Private Shared Function Codigo() As D601CodigoDTO
        Return New D601CodigoDTO With {.Gama = "D601", .Modelo = "A", .ViasImpulsion = "2", .NL = "", .ModeloTobera = "", .Instalacion = "2F",
                                       .PosicionBoca = "P2", .BocaAire = ""}
    End Function

    ''' <summary>
    ''' Entrada "PS" makes 60 Pa the given pressure and Ajustetobera 0 leaves the nozzle opening
    ''' free, so one row comes back per opening; TW2_K 0 with VW_K 250 leaves the cooling outlet
    ''' water to be calculated.
    ''' </summary>
    Private Shared Function D601A60Pa() As D601Service
        Dim m As New D601Service With {.Idioma = "EN"}
        m.Gama = "D601" : m.Modelo = "A" : m.Vias = 2 : m.Instalacion = "2" : m.Tobera = "*" : m.Uso = "R"
        ' "=" with 1200 and NL 12 fixes one length, so the rows differ only by opening.
        m.ComparadorLongitud = "=" : m.NL = "12" : m.Longitud = 1200 : m.Bocas = "1"
        m.ComparadorDiametro = "=" : m.BocasDiametro = "0"
        m.Entrada = "PS" : m.Ajustetobera = 0 : m.PS = 60 : m.VZU = 0
        m.CalculoPor = "flow" : m.TP_K = 14 : m.TR_K = 24 : m.TW1_K = 15 : m.TW2_K = 0 : m.VW_K = 250
        m.ALTITUD = 0 : m.HR = 47
        m.CodigoDTO = Codigo()
        m.llenaModelos()
        Return m
    End Function

    <Fact>
    Public Sub D601_con_tobera_regulable_calcula_cada_apertura_a_la_presion_dada()
        Dim filas = D601A60Pa().getD601List
        Assert.Equal(4, filas.Count)                 ' openings 25, 50, 75 and 100 %
        Dim mitad = filas.Single(Function(x) x.AJUSTETOBERA = 50)
        Dim toda = filas.Single(Function(x) x.AJUSTETOBERA = 100)
        Assert.True(toda.VZU > mitad.VZU)            ' a wider opening passes more air at 60 Pa
        Assert.InRange(mitad.VZU, 20, 200)
        Assert.InRange(mitad.QW_K, 150, 1500)        ' W taken by the water
        ' The water and air shares add up to the total without rounding, since the assert compares
        ' the doubles exactly.
        Assert.Equal(mitad.QW_K + mitad.QL_K, mitad.QT_K)
        ' The water enters at 15 °C, so taking heat from the room must warm it.
        Assert.True(mitad.TW2_K > 15)
        Assert.InRange(mitad.LWA, 15, 50)
        ' Only the first 17 characters are compared: model, vias, NL, a V segment and installation
        ' 2F.
        Assert.Equal("D601-A-2-12-V-2F-", mitad.CODIGO.Substring(0, 17))
    End Sub

    <Fact>
    Public Sub D601_desde_la_presion_el_caudal_de_cada_apertura_vuelve_a_dar_esa_presion()
        ' PSvzu works back from a flow and an opening to a pressure for equipment N 35; feeding
        ' each row's own VZU must land near the 60 Pa it was calculated at.
        Dim m = D601A60Pa()
        Dim equipo As New SelroLix.D601.DTOs.D601EquipoDTO With {.N = 35}   ' NL 12 in D601Equipos.xml
        Assert.Equal(4, m.getD601List.Count)
        ' Within a whole m3/h of flow, which moves the pressure by about 2 Pa at a 25 % opening.
        Assert.All(m.getD601List, Sub(r) Assert.InRange(m.PSvzu(equipo, r.VZU, r.AJUSTETOBERA, 24), 58, 62))
    End Sub

    <Fact>
    Public Sub DISA601_con_toberas_fijas_calcula_y_da_el_codigo_D601()
        ' DISA601Service takes DISA-style inputs but returns D601 rows; with Toberas "*" and fixed
        ' nozzles it gives one row per nozzle.
        Dim m As IDISA601Service = New DISA601Service With {.Idioma = "ES"}
        m.Modelo = "DISA-601-H" : m.Uso = "R" : m.Tubos = 2 : m.Ranuras = 2 : m.Toberas = "*"
        m.LongitudX = 0 : m.Longitud = 1200 : m.Conexiones = 1 : m.DiametroX = 0 : m.Diametro = 0
        m.CalcPs = True : m.Ps = 60 : m.V = 0
        m.T1_F = 14 : m.T2_F = 24 : m.TW_F = 15 : m.ATW_F = 0 : m.VW_F = 250
        m.ALTITUD = 0 : m.HR = 47 : m.X = 0 : m.Y = 0 : m.Lsu = 0
        m.NuevoCodigo = "D601-A-2-12--2F-0-L-B3-Z-V0-0000-M-SR-2-0-P2--A0-0-C0-L0-0"
        m.CodigoDTO = Codigo()
        m.llenaModelos()
        Dim filas = m.getD601List
        Assert.Equal(2, filas.Count)                 ' nozzles B and C
        Dim r = filas.Single(Function(x) x.MODELOTOBERA = "C")
        Assert.Equal(60, r.PS)
        Assert.InRange(r.QT_K, 300, 1500)
        Assert.InRange(r.PAW_K, 1, 40)                ' kPa on the water side
        Assert.Equal("1192", r.CODIGODTO.LG)
        Assert.Contains("nozzles C", r.TEXTO)          ' the texts are read in English whatever the language
    End Sub

    ''' <summary>
    ''' Builds a heating-only unit (Uso "C", VW_F 0) whose only varying input is the cooling
    ''' primary-air temperature, and returns the nozzle C row.
    ''' </summary>
    Private Shared Function Disa601Calor(t1Frio As Double) As D601DTO
        Dim m As IDISA601Service = New DISA601Service With {.Idioma = "EN"}
        m.Modelo = "DISA-601-H" : m.Uso = "C" : m.Tubos = 2 : m.Ranuras = 2 : m.Toberas = "*"
        m.LongitudX = 0 : m.Longitud = 1200 : m.Conexiones = 1 : m.DiametroX = 0 : m.Diametro = 0
        m.CalcPs = True : m.Ps = 60 : m.V = 0
        m.T1_F = t1Frio : m.T2_F = 24 : m.TW_F = 15 : m.ATW_F = 0 : m.VW_F = 0
        m.T1_C = 23 : m.T2_C = 20 : m.TW_C = 40 : m.ATW_C = 0 : m.VW_C = 150
        m.ALTITUD = 0 : m.HR = 47 : m.X = 0 : m.Y = 0 : m.Lsu = 0
        m.NuevoCodigo = "D601-A-2-12--2F-0-L-B3-Z-V0-0000-M-SR-2-0-P2--A0-0-C0-L0-0"
        m.CodigoDTO = Codigo()
        m.llenaModelos()
        Return m.getD601List.Single(Function(x) x.MODELOTOBERA = "C")
    End Function

    <Fact>
    Public Sub DISA601_en_calor_la_temperatura_de_impulsion_sale_del_aire_primario_de_calor()
        Dim r = Disa601Calor(14)
        Assert.InRange(r.TL2_H, 20, 40)
        ' The cooling primary air plays no part in a heating-only unit.
        Assert.Equal(r.TL2_H, Disa601Calor(10).TL2_H)
    End Sub

    <Fact>
    Public Sub Plenum_de_impulsion_atenua_el_ruido_del_fan_coil()
        ' The AQS unit is calculated first because the plenum takes its size, air flow and
        ' discharge spectrum as inputs.
        Dim aqs As New SelroLix.AQS.AquarisService With {.Idioma = "EN"}
        aqs.Familia = "AQS" : aqs.Gama = "EC" : aqs.Tamano = 2 : aqs.Instalacion = "R1" : aqs.Filtro = "C1"
        aqs.Uso = "AC" : aqs.AlturaMar = 0 : aqs.CalculoPor = "flow" : aqs.Conducto = "CC" : aqs.Entra = "VZUV"
        aqs.Vzu = 700 : aqs.Velocidad = 10 : aqs.Ps = 0
        aqs.Tw1_K = 7 : aqs.Tw2_K = 12 : aqs.Tr_K = 27 : aqs.Hr_K = 47 : aqs.Vw_K = 800
        aqs.Tw1_H = 45 : aqs.Tw2_H = 40 : aqs.Tr_H = 20 : aqs.Hr_H = 50 : aqs.Vw_H = 600
        aqs.llenaModelos()
        Dim u = aqs.GetAquarisList.Single

        ' What frmPL sends for the discharge plenum ("Z") of that unit.
        Dim pl As IPlServices = New PlServices With {.Idioma = "ES"}
        ' Origen is set to an empty string here; the last test leaves it unset and the plenum
        ' calculation throws.
        pl.Origen = ""
        pl.xGama = "PL" : pl.xFamilia = "AQS" : pl.xModelo = "000" : pl.xTamano = u.TAMANO : pl.xEjecucion = "Z"
        pl.xLongitud = "0500" : pl.xAislamiento = "I2" : pl.xCnxAire = "M12" : pl.xCnxIzq = "L00" : pl.xCnxDcha = "R00"
        pl.V = u.VZU
        ' The unit's discharge band levels become the plenum's starting spectrum, so LWAi below
        ' reflects the fan coil.
        pl.Inicial = New LwaDTO With {.F63 = u.F63d, .F125 = u.F125d, .F250 = u.F250d, .F500 = u.F500d, .F1000 = u.F1000d, .F2000 = u.F2000d, .F4000 = u.F4000d, .F8000 = u.F8000d}
        pl.misModelos()
        Dim t = pl.getModelos
        Assert.Equal(5, t.Rows.Count)                 ' size 2 takes up to five Ø125 outlets
        Dim dos = t.Select("BOCAS = 2")(0)
        ' For scale, 700 m³/h split over two Ø125 outlets is 350 m³/h each, 0.0972 m³/s over
        ' 0.01227 m², about 7.9 m/s.
        Assert.InRange(CDbl(dos("Vc")), 6, 12)         ' m/s in each outlet
        Assert.True(CDbl(dos("F250")) > 0 AndAlso CDbl(dos("F8000")) > 0)
        Assert.True(CInt(dos("LWAf")) < CInt(dos("LWAi")))
        ' The code places R00 before L00 although xCnxIzq is set first.
        Assert.Equal("PL-AQS-000-2-Z-0500-I2-M12-R00-L00", dos("CODIGO"))
        Assert.Contains("2 conexiones frontales Ø125", CStr(dos("TEXTO")))

        ' The chosen plenum lowers the unit's discharge level (frmAQS.btnPlenum_Click, reRuido).
        u.PI_CODIGO = CStr(dos("CODIGO"))
        ' The chosen row's band attenuations go into the unit's PI_ fields, which reRuido then
        ' applies to its discharge side.
        u.PI_F63 = dos("F63") : u.PI_F125 = dos("F125") : u.PI_F250 = dos("F250") : u.PI_F500 = dos("F500")
        u.PI_F1000 = dos("F1000") : u.PI_F2000 = dos("F2000") : u.PI_F4000 = dos("F4000") : u.PI_F8000 = dos("F8000")
        aqs.reRuido(u)
        Assert.True(u.F_LWAI < u.LWAd)
    End Sub

    <Fact>
    Public Sub Plenum_sin_origen_falla_sin_dejar_modelos_que_no_estan_en_la_lista()
        ' Same plenum inputs as above but Origen never set; misModelos throws, and the table and
        ' Contador stay at zero, so a failed call leaves no partial row behind.
        Dim pl As IPlServices = New PlServices With {.Idioma = "ES"}
        pl.xGama = "PL" : pl.xFamilia = "AQS" : pl.xModelo = "000" : pl.xTamano = "2" : pl.xEjecucion = "Z"
        pl.xLongitud = "0500" : pl.xAislamiento = "I2" : pl.xCnxAire = "M12" : pl.xCnxIzq = "L00" : pl.xCnxDcha = "R00"
        pl.V = 700
        ' ORIGEN stays null in the row, so the model cannot be built.
        Assert.ThrowsAny(Of Exception)(Sub() pl.misModelos())
        Assert.Equal(0, pl.getModelos.Rows.Count)
        Assert.Equal(0, pl.Contador)
    End Sub
End Class
