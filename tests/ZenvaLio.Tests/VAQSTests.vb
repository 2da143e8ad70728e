Imports ZenvaLio.Reguladores

Public Class VAQSTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim iModel As IVAQS = New ClsVAQS()
        iModel.Idioma = "EN"
        iModel.Modelo = "VAQS"
        iModel.Motor = "A068"
        iModel.MotorTexto = "A068"
        iModel.Ejecucion = "H"
        iModel.Material = "SV"
        iModel.Modo = "2"
        iModel.DS = "DS0"
        iModel.Compuerta = "NA"
        iModel.ZSQ = ""
        iModel.Base = 300
        iModel.BaseX = 0
        ' Altura 0 with AlturaX 0 leaves the height open, so several heights of width 300 are
        ' listed.
        iModel.Altura = 0
        iModel.AlturaX = 0
        iModel.VZU = 1500
        iModel.VZUbis = 0
        iModel.VS = 0
        iModel.VSbis = 0
        iModel.limitesVS = {2, 12}
        iModel.AP = 100
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        ' 300×100 would need 13.9 m/s, above the 12 m/s limit; 300×150, 300×200 and 300×300 remain.
        Assert.Equal({150, 200, 300}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("H"))).ToArray())
        ' Rows come smallest height first, so row 0 is 300×150.
        Dim l = dt.Rows(0)
        Assert.Equal(1500, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        ' 1500 m³/h through 300×150 (0.045 m²) gives 0.4167 / 0.045 ≈ 9.26 m/s.
        Assert.InRange(CDbl(l("VK")), 9.2, 9.3)
        Assert.InRange(CInt(l("LWAst")), 25, 85)
        ' With Idioma "EN", the description text is in English.
        Assert.Contains("Width 300 mm", CStr(l("TEXTO")))
    End Sub

End Class
