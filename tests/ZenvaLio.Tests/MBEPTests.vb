Imports ZenvaLio.Reguladores

''' <summary>
''' Drives clsMBEP with one size (D 160) at 400 m³/h of supply air, varying only ZSQ and the
''' pressure AP.
''' </summary>
Public Class MBEPTests

    ''' <summary>
    ''' Iniciame runs before llenaModelos, and getModelos returns what llenaModelos filled. ap
    ''' defaults to 150 Pa.
    ''' </summary>
    Private Function Calcula(zsq As String, Optional ap As Integer = 150) As DataTable
        ' The inputs frmMBEP sets (first actuator: MBE, supply air).
        Dim modelos As New clsMBEP()
        modelos.Modelo = "MBE"
        modelos.Motor = "3"
        modelos.VZU = 400
        modelos.VS = 0
        modelos.VZUbis = 0
        modelos.VSbis = 0
        modelos.AP = ap
        modelos.Aire = "Z"
        modelos.Diametro = 160
        modelos.DS = "NO"
        modelos.ZSQ = zsq
        modelos.DiametroX = 0
        modelos.LwaST = 80
        modelos.LwaAB = 80
        modelos.limitesVS = {2, 10}
        modelos.Iniciame()
        modelos.llenaModelos()
        Return modelos.getModelos()
    End Function

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim dt = Calcula("NO")
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal("MBE", CStr(l("MODELO")))
        Assert.Equal(160, CInt(l("D")))
        Assert.Equal(400, CInt(l("VZU")))
        ' 400 m³/h in the 160 size must land between 5.5 and 6 in VK.
        Assert.InRange(CDbl(l("VK")), 5.5, 6)
        Assert.InRange(CInt(l("LWAst")), 30, 50)
        ' LWAab must stay below LWAst in the same row.
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
    End Sub

    <Fact>
    Public Sub Calcula_ConSilenciadorZS_BuscaSuPropioRuido()
        ' The flow noise is looked up under the ZSQ the form sends ("SI"/"NO").
        Assert.True(CInt(Calcula("SI").Rows(0)("LWAst")) < CInt(Calcula("NO").Rows(0)("LWAst")))
    End Sub

    <Theory>
    <InlineData(600)>
    <InlineData(1000)>
    Public Sub Calcula_PresionHasta1000_DaRuidoQueSubeConLaPresion(ap As Integer)
        ' The screen accepts 250-1000 Pa; the noise rises with the pressure.
        Dim dt = Calcula("NO", ap)
        Assert.Equal(1, dt.Rows.Count)
        ' Each of 600 and 1000 Pa must give exactly one row, with a higher LWAst than at 400 Pa.
        Assert.True(CInt(dt.Rows(0)("LWAst")) > CInt(Calcula("NO", 400).Rows(0)("LWAst")))
    End Sub

End Class
