Imports ZenvaLio.Reguladores

Public Class EBEPTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        ' The inputs frmEBEP sets (first actuator: EBE, supply air, no ZS, no DS).
        Dim modelos As New clsEBEP()
        modelos.Modelo = "EBE"
        modelos.Aire = "Z"
        modelos.ZSQ = "NO"
        modelos.DS = "NO"
        modelos.Motor = "5"
        modelos.MotorTexto = "Mechanical regulator"
        modelos.VZU = 600
        modelos.VS = 0
        modelos.VZUbis = 0
        modelos.VSbis = 0
        modelos.AP = 100
        modelos.Diametro = 160
        modelos.DiametroX = 0
        modelos.LwaST = 80
        modelos.LwaAB = 80
        modelos.limitesVS = {2, 10}
        modelos.Iniciame()
        modelos.llenaModelos()
        Dim dt = modelos.getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(160, CInt(l("D")))
        Assert.Equal(600, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        Assert.InRange(CDbl(l("VK")), 8.5, 8.7)
        ' Interpolated between the 8 and 10 m/s rows and between 50 and 150 Pa.
        Assert.InRange(CInt(l("LWAst")), 60, 72)
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
    End Sub

End Class
