Imports System.Globalization
Imports System.Threading
Imports ZenvaLio.Reguladores

Public Class VPEXTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        ' The program's culture, with a decimal comma.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        ' The inputs frmVPEX sets before Iniciame/llenaModelos.
        Dim iModel As IVPEX = New ClsVPEX()
        iModel.Idioma = "ES"
        iModel.Modelo = "VPEX"
        iModel.Motor = "A098"
        iModel.MotorTexto = "A098"
        iModel.Modo = "2"
        iModel.Conexion = "KA0"
        iModel.Compuerta = "NA"
        iModel.VZUbis = 0
        iModel.VZU = 600
        iModel.VSbis = 0
        iModel.VS = 0
        iModel.AP = 150
        iModel.NW = 200
        iModel.NWX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        ' Velocity limits are 2 to 12 m/s; DN 200 at 600 m³/h falls inside them.
        iModel.limitesVS = {2, 12}
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(200, CInt(l("NW")))
        Assert.Equal(600, CInt(l("VZU")))
        Assert.Equal(150, CInt(l("AP")))
        ' The plain DN 200 circle would give 0.1667 / 0.0314 ≈ 5.3 m/s, which is below this band,
        ' so VK is not the flow over the nominal circle.
        Assert.InRange(CDbl(l("VK")), 5.4, 5.6)
        ' Between the 5 and 8 m/s rows at 150 Pa: a little above the 5 m/s level.
        Assert.InRange(CInt(l("LWAst")), 36, 50)
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
        ' Substring(0, 21) keeps exactly "VPEX-200-A098-2-0600-", so the code must be at least 21
        ' characters long. The rest is not compared.
        Assert.Equal("VPEX-200-A098-2-0600-", CStr(l("CODIGO")).Substring(0, 21))
        Assert.Contains("Actuador antideflagrante 24 V", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub Calcula_PresionSinDatosDeRuido_NoDevuelveModelo()
        ' 500 Pa is inside the screen's limits but above the noise table's 400 Pa.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Dim iModel As IVPEX = New ClsVPEX()
        ' Same inputs as the first test except AP 500; VZUbis, VSbis, VS and NWX are left at their
        ' defaults.
        iModel.Idioma = "ES" : iModel.Modelo = "VPEX" : iModel.Motor = "A098" : iModel.MotorTexto = "A098"
        iModel.Modo = "2" : iModel.Conexion = "KA0" : iModel.Compuerta = "NA"
        iModel.VZU = 600 : iModel.AP = 500 : iModel.NW = 200 : iModel.LwaST = 80 : iModel.LwaAB = 80
        iModel.limitesVS = {2, 12}
        iModel.Iniciame()
        iModel.llenaModelos()
        ' When the noise lookup has no data for the pressure, the outcome is an empty table rather
        ' than an exception.
        Assert.Equal(0, iModel.getModelos().Rows.Count)
    End Sub

End Class
