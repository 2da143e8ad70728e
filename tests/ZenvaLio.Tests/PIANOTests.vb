Imports ZenvaLio.Reguladores

Public Class PIANOTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        ' frmPIANO takes its motor from the shared motor list and sets these inputs.
        Dim motor As DataRow = New clsVRmotor("PIANO", "ES").listaMotores.Rows(0)
        ' Every input is set before Iniciame is called, then llenaModelos runs, and only then is
        ' the result table read through getModelos.
        Dim iModel As IPIANO = New clsPIANO()
        iModel.Idioma = "ES"
        iModel.Modelo = "PIANO"
        iModel.Motor = motor("mv_id")
        iModel.MotorTexto = motor("mv_Motor")
        iModel.FDS = "NO"
        iModel.Aire = "Z"
        iModel.VZUbis = 0
        iModel.VZU = 600
        iModel.VSbis = 0
        iModel.VS = 0
        iModel.AP = 100
        iModel.NW = 2
        iModel.NWX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        ' The velocity limits come from the same motor row, so the selection is bounded by that
        ' motor's minimum and maximum velocity columns.
        iModel.limitesVS = {CInt(motor("mv_MinVel")), CInt(motor("mv_MaxVel"))}
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        ' NW 2 with NWX 0 gives exactly one size row for this flow.
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(2, CInt(l("NW")))
        Assert.Equal(600, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        ' VK is a computed velocity, so it is checked within a band rather than for an exact
        ' value.
        Assert.InRange(CDbl(l("VK")), 3, 3.2)
        ' The bands interpolated between the tabulated flows and pressures, summed to dB(A).
        Assert.InRange(CDbl(l("LWAst")), 20, 40)
        ' Only the order of the two noise columns is checked: LWAab must be below LWAst.
        Assert.True(CDbl(l("LWAab")) < CDbl(l("LWAst")))
        Assert.Equal("PIANO 2", CStr(l("CODIGO")))
        Assert.Contains("Actuador eléctrico 24 V", CStr(l("TEXTO")))
        Assert.Contains("Aire de impulsión", CStr(l("TEXTO")))
    End Sub

End Class
