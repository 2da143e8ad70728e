Imports System.Globalization
Imports System.Threading
Imports ZenvaLio.Reguladores

Public Class VREXTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        ' The minimum-pressure VK is read back with the decimal comma of the program's culture.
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
        iModel.AP = 80
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        ' 160 (11.3 m/s) needs about 150 Pa and is left out; 200, 250 and 315 remain.
        Assert.Equal({200, 250, 315}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).ToArray())
        Assert.True(iModel.PresionMinima)
        Dim l = dt.Rows(0)
        Assert.Equal(800, CInt(l("VZU")))
        Assert.Equal(80, CInt(l("AP")))
        Assert.InRange(CDbl(l("VK")), 7.2, 7.4)
        Assert.InRange(CInt(l("LWAst")), 25, 80)
        Assert.Contains("Actuador antideflagrante", CStr(l("TEXTO")))
    End Sub

End Class
