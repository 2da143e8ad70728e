Imports System.Globalization
Imports System.Threading
Imports ZenvaLio.Reguladores

Public Class VREXTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        ' The program's culture, with a decimal comma.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Dim iModel As IVREX = New ClsVREX()
        iModel.Idioma = "ES"
        iModel.Modelo = "VREX"
        iModel.Motor = "X101"
        iModel.MotorTexto = "X101"
        iModel.Compuerta = "NA"
        iModel.Conexion = "KA0"
        iModel.Modo = "2"
        iModel.Material = "V2"
        iModel.DS = "DS2"
        iModel.VZU = 800
        iModel.VZUbis = 0
        iModel.VS = 0
        iModel.VSbis = 0
        iModel.limitesVS = {2, 12}
        ' AP 80 decides which sizes remain: smaller sizes run faster and need more pressure than
        ' this.
        iModel.AP = 80
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        ' 160 (11.3 m/s) needs about 150 Pa and is left out; 200, 250 and 315 remain.
        Assert.Equal({200, 250, 315}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).ToArray())
        ' PresionMinima is True even though rows remain, because one size (160) was dropped for
        ' pressure.
        Assert.True(iModel.PresionMinima)
        Dim l = dt.Rows(0)
        Assert.Equal(800, CInt(l("VZU")))
        Assert.Equal(80, CInt(l("AP")))
        ' 800 m³/h through DN 200 gives 0.2222 / 0.0314 ≈ 7.07 m/s; the band 7.2–7.4 sits slightly
        ' above that.
        Assert.InRange(CDbl(l("VK")), 7.2, 7.4)
        Assert.InRange(CInt(l("LWAst")), 25, 80)
        Assert.Contains("Actuador antideflagrante", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub Calcula_ConPuntoDecimal_LeeElVKIgual()
        ' A culture with a decimal point must give the same sizes as the comma culture above.
        Dim previa = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Try
            ' The object initializer sets the same inputs as the first test; VZUbis, VS and VSbis
            ' stay at their defaults.
            Dim iModel As IVREX = New ClsVREX() With {.Idioma = "ES", .Modelo = "VREX", .Motor = "X101", .MotorTexto = "X101",
                .Compuerta = "NA", .Conexion = "KA0", .Modo = "2", .Material = "V2", .DS = "DS2", .VZU = 800,
                .limitesVS = {2, 12}, .AP = 80, .LwaST = 80, .LwaAB = 80}
            iModel.Iniciame()
            iModel.llenaModelos()
            ' Getting the same sizes as under es-ES shows that VK and the tables are read alike
            ' whichever decimal separator the culture uses.
            Assert.Equal({200, 250, 315}, iModel.getModelos().Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).ToArray())
        Finally
            Thread.CurrentThread.CurrentCulture = previa
        End Try
    End Sub

End Class
