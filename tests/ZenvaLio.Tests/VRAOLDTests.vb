Imports ZenvaLio.Reguladores

Public Class VRAOLDTests

    ''' <summary>
    ''' Only the motor varies. This interface uses mixed casing (Vzu, Ap, LlenaModelos), and
    ''' LimitesVs takes integers.
    ''' </summary>
    Private Function Calcula(motor As String) As IVRAOLD
        ' The inputs frmVRAPPSSSS sets.
        Dim iModel As IVRAOLD = New clsVRAOLD()
        iModel.Idioma = "ES"
        iModel.Modelo = "VRA"
        iModel.Forma = "PPs"
        iModel.Motor = motor
        iModel.MotorTexto = "Actuador"
        iModel.Ds = ""
        iModel.Aire = "Z"
        iModel.VzUbis = 0
        iModel.Vzu = 500
        iModel.VSbis = 0
        iModel.Vs = 0
        iModel.Ap = 100
        ' Diametro 160 with DiametroX 0 gives the single 160 mm row.
        iModel.Diametro = 160
        iModel.DiametroX = 0
        iModel.LwaSt = 80
        iModel.LwaAb = 80
        iModel.LimitesVs = New Integer() {2, 12}
        iModel.Iniciame()
        iModel.LlenaModelos()
        Return iModel
    End Function

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim iModel = Calcula("1")
        Dim dt = iModel.GetModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        ' D 160 alone would give 0.1389 / 0.0201 ≈ 6.9 m/s, below the VK band checked next.
        Assert.Equal(160, CInt(l("D")))
        Assert.Equal(500, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        ' PPs velocity from the adjusted area, not from D.
        Assert.InRange(CDbl(l("VK")), 7.8, 8.1)
        Assert.InRange(CInt(l("LWAst")), 55, 70)
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
        ' The code is fixed text plus the diameter, with no flow or motor field.
        Assert.Equal("VRA-R-E-PPs-ø 160mm", CStr(l("CODIGO")))
        Assert.Contains("NW= 160", CStr(l("TEXTO")))
        ' RegulaOut stays False at 500 m³/h for this size.
        Assert.False(iModel.RegulaOut)
        ' GetVra holds one typed entry for the one table row.
        Assert.Single(iModel.GetVra)
    End Sub

End Class
