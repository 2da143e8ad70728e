Imports ZenvaLio.Reguladores

Public Class VRAPPSTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        ' The inputs frmVRAPPS sets before Iniciame/llenaModelos.
        Dim iModel As IVRAPPS = New ClsVRAPPS()
        iModel.Idioma = "ES"
        iModel.Modelo = "VRAPPS"
        iModel.Motor = "A119"
        iModel.MotorTexto = "A119"
        iModel.Modo = "2"
        iModel.Conexion = "KA0"
        iModel.Compuerta = "NA"
        iModel.VZUbis = 0
        iModel.VZU = 600
        iModel.VSbis = 0
        iModel.VS = 0
        iModel.AP = 100
        ' NW 200 with NWX 0 asks for that size only, hence one row.
        iModel.NW = 200
        iModel.NWX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.limitesVS = {2, 12}
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(200, CInt(l("NW")))
        Assert.Equal(600, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        ' 600 m³/h over DN 200's 0.0314 m² is about 5.3 m/s, at the low end of the 5.3–5.6 band.
        Assert.InRange(CDbl(l("VK")), 5.3, 5.6)
        ' Interpolated between the tabulated flows and between 50 and 150 Pa.
        Assert.InRange(CInt(l("LWAst")), 30, 45)
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
        ' Substring(0, 23) compares the code up to the padded flow 0600. Whatever follows is free.
        Assert.Equal("VRAPPS-200-A119-2-0600-", CStr(l("CODIGO")).Substring(0, 23))
        Assert.Contains("Tamaño nominal DN 200", CStr(l("TEXTO")))
    End Sub

End Class
