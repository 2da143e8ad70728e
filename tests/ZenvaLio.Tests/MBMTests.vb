Imports System.Globalization
Imports System.Threading
Imports ZenvaLio.Reguladores

Public Class MBMTests

    Private Function Calcula(ap As Integer, Optional vzu As Integer = 400, Optional vk As Double = 0) As DataTable
        ' The inputs frmMBM sets.
        Dim iModel As IMBM = New clsMBM()
        iModel.Idioma = "ES"
        iModel.Modelo = "MBM"
        iModel.DS = "NO"
        iModel.Aire = "Z"
        iModel.VZU = vzu
        iModel.VK = vk
        iModel.AP = ap
        iModel.Diametro = 160
        iModel.DiametroX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.limitesVk = New Integer() {1, 12}
        iModel.Iniciame()
        iModel.llenaModelos()
        Return iModel.getModelos()
    End Function

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim dt = Calcula(150)
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(160, CInt(l("D")))
        Assert.Equal(400, CInt(l("VZU")))
        Assert.Equal(150, CInt(l("AP")))
        ' Interpolated between the 4 and 6 m/s rows at 150 Pa.
        Assert.InRange(CDbl(l("VK")), 5.5, 6)
        Assert.InRange(CInt(l("LWAst")), 30, 50)
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
        Assert.Equal("MBM-160", CStr(l("CODIGO")))
    End Sub

    <Fact>
    Public Sub Calcula_VKConDecimales_SeInterpolaEntreFilas()
        ' The program's culture, with a decimal comma. VK 2.5 lies a quarter of the way from the
        ' 2 m/s row (VZU 139) to the 4 m/s row (VZU 279) of D 160.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Assert.Equal(174, CInt(Calcula(150, 0, 2.5).Rows(0)("VZU")))
    End Sub

    <Theory>
    <InlineData(600)>
    <InlineData(1000)>
    Public Sub Calcula_PresionHasta1000_DaRuidoQueSubeConLaPresion(ap As Integer)
        ' The screen accepts 250-1000 Pa; the noise rises with the pressure.
        Dim dt = Calcula(ap)
        Assert.Equal(1, dt.Rows.Count)
        Assert.True(CInt(dt.Rows(0)("LWAst")) > CInt(Calcula(400).Rows(0)("LWAst")))
    End Sub

End Class
