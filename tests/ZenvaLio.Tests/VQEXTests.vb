Imports ZenvaLio.Reguladores

Public Class VQEXTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        ' The inputs frmVQEX sets; the noise comes from the rectangular regulator's coefficients.
        Dim iModel As IVQEX = New ClsVQEX()
        iModel.Idioma = "ES"
        iModel.Modelo = "VQEX"
        iModel.Ejecucion = "HU"
        iModel.Motor = "A098"
        iModel.MotorTexto = "A098"
        iModel.Modo = "2"
        iModel.Compuerta = "NA"
        iModel.DS = "DS0"
        iModel.Material = "SV"
        iModel.ZSQ = ""
        iModel.VZUbis = 0
        iModel.VZU = 1500
        iModel.VSbis = 0
        iModel.VS = 0
        iModel.AP = 100
        ' Base 400 and Altura 200, with BaseX and AlturaX 0, pin the size to 400×200, hence one
        ' row.
        iModel.Base = 400
        iModel.BaseX = 0
        iModel.Altura = 200
        iModel.AlturaX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.limitesVS = {2, 12}
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(400, CInt(l("B")))
        Assert.Equal(200, CInt(l("H")))
        Assert.Equal(1500, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        ' 1500 m³/h over the full 0.4 × 0.2 m = 0.08 m² would give 0.4167 / 0.08 ≈ 5.2 m/s. The
        ' band sits a little above that, so VK is not taken over the full B×H.
        Assert.InRange(CDbl(l("VK")), 5.4, 5.6)
        Assert.InRange(CInt(l("LWAst")), 25, 75)
        ' LPst may equal LWAst here, unlike the strict comparisons of the other noise checks.
        Assert.True(CInt(l("LPst")) <= CInt(l("LWAst")))
        ' Width and height are padded to four digits, and the flow to five (1500 becomes 01500).
        Assert.StartsWith("VQEX-HU-0400-0200-SV-A098-2-01500-", CStr(l("CODIGO")))
        Assert.Contains("Ancho B 400 mm", CStr(l("TEXTO")))
    End Sub

End Class
