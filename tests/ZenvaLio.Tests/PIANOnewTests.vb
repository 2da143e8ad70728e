Imports ZenvaLio.Reguladores

Public Class PIANOnewTests

    ' The inputs frmPIANONew sets; the coil inputs only when a coil is chosen.
    Private Function Calcula(bateria As String, tsw As Double) As IPIANOnew
        ' Each call builds a fresh model, so the tests share no state; bateria and tsw are the
        ' only inputs that differ between calls.
        Dim iModel As IPIANOnew = New clsPIANOnew()
        iModel.Idioma = "ES"
        iModel.Modelo = "PIANO"
        iModel.Ejecucion = "K"
        iModel.Motor = "A068"
        iModel.MotorTexto = "A068"
        iModel.Aire = "Z"
        iModel.FDS = "DS0"
        iModel.Material = "SV"
        iModel.Modo = "2"
        iModel.Compuerta = "NA"
        iModel.Bateria = bateria
        iModel.VZUbis = 0
        iModel.VZU = 600
        iModel.VSbis = 0
        iModel.VS = 0
        iModel.AP = 100
        iModel.NW = 20
        iModel.NWX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.limitesVS = {0.7, 6.5}
        ' A tsw of 0 means no coil, so the room, water-in, water-flow, outlet and altitude inputs
        ' stay unset, as with battery "H0" in the first test.
        If tsw <> 0 Then
            iModel.Traum = 20
            iModel.Tew = 70
            ' Vw 0 leaves the water flow to be calculated, which the coil test then checks against
            ' the power.
            iModel.Vw = 0
            iModel.Tsw = tsw
            iModel.Altitud = 0
        End If
        iModel.Iniciame()
        iModel.llenaModelos()
        Return iModel
    End Function

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim dt = Calcula("H0", 0).getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(20, CInt(l("NW")))
        Assert.Equal(600, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        Assert.InRange(CDbl(l("VK")), 3, 3.2)
        ' Interpolated between the 2 and 4 m/s noise rows.
        Assert.InRange(CInt(l("LWAst")), 20, 40)
        Assert.True(CInt(l("IL500")) > 0)
        ' The code is checked only up to the flow field, which is padded to four digits (600
        ' becomes 0600). Whatever follows is not compared.
        Assert.StartsWith("PIANO-K-20-SV-Z-A068-2-0600-", CStr(l("CODIGO")))
        Assert.Contains("Caja plenum", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub Bateria_ConTemperaturaDeSalidaCalculaCaudalDeAguaYPotencia()
        Dim l = Calcula("H2", 50).getModelos().Rows(0)
        ' Atw is the water temperature drop: Tew 70 minus Tsw 50 gives 20.
        Assert.Equal(20, CDbl(l("Atw")))
        Assert.InRange(CDbl(l("Qk")), 1, 15)
        ' Water flow from the power and the 20 K drop: Q / (cp · 20 K).
        Dim vwEsperado = CDbl(l("Qk")) * 1000 / (4190 * 20) * 3600 / 0.978
        ' For example, Qk 5 kW gives 5000 / (4190 · 20) · 3600 / 0.978 ≈ 219.6, and Vw must fall
        ' within 5 % of that value.
        Assert.InRange(CDbl(l("Vw")), vwEsperado * 0.95, vwEsperado * 1.05)
    End Sub

    <Fact>
    Public Sub RuidoST_ConAtenuacion_NoCambiaLaFilaGuardada()
        ' A tabulated point with execution S, asked twice, gives the same attenuated noise.
        Dim servicio As New RuidosPIANO.Services.PianoRuidosService()
        Dim primero = servicio.RuidosPianoST(10, "Z", "S", 50, 2)
        Dim segundo = servicio.RuidosPianoST(10, "Z", "S", 50, 2)
        ' O63 must come out as 8, which is 10 minus the attenuation of 2.
        Assert.Equal(10 - 2, primero.O63)
        ' If the first call had written its attenuated result back into the stored row, the second
        ' call would subtract again and these values would differ.
        Assert.Equal(primero.O63, segundo.O63)
        Assert.Equal(primero.LWA, segundo.LWA)
    End Sub

End Class
