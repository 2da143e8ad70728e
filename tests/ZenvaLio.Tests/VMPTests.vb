Imports System.Globalization
Imports System.Threading
Imports ZenvaLio.Reguladores

Public Class VMPTests

    <Fact>
    Public Sub CalculaVMPR_DevuelveModeloConCaudalPresionYRuido()
        ' The inputs frmVMPR sets: round model, diameter, flow, pressure and the velocity limits.
        Dim iModel As IVMP = New clsVMP()
        iModel.Idioma = "ES"
        iModel.Modelo = "VMPR"
        iModel.Material = "SV"
        iModel.Conexion = "KA0"
        iModel.DS = "DS0"
        iModel.Motor = "E000"
        iModel.VZU = 800
        iModel.VK = 0
        iModel.AP = 100
        iModel.Diametro = 250
        iModel.DiametroX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.limitesVk = {2, 10}
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(250, CInt(l("D")))
        Assert.Equal(800, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        ' Interpolated between the 4 and 6 m/s rows of the table.
        Assert.InRange(CDbl(l("VK")), 4.3, 4.7)
        Assert.InRange(CInt(l("LWAst")), 30, 45)
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
        Assert.Equal("VMPR-250-SV-0800-KA0-DS0-E000", CStr(l("CODIGO")))
        Assert.Contains("Diámetro D 250 mm", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub CalculaVMPR_VKConDecimales_SeInterpolaEntreFilas()
        ' The program's culture, with a decimal comma. VK 2.5 lies a quarter of the way from the
        ' 2 m/s row (VZU 353) to the 4 m/s row (VZU 706) of D 250.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Dim iModel As IVMP = New clsVMP()
        iModel.Idioma = "ES" : iModel.Modelo = "VMPR" : iModel.Material = "SV" : iModel.Conexion = "KA0"
        iModel.DS = "DS0" : iModel.Motor = "E000" : iModel.VZU = 0 : iModel.VK = 2.5 : iModel.AP = 100
        iModel.Diametro = 250 : iModel.DiametroX = 0 : iModel.LwaST = 80 : iModel.LwaAB = 80
        iModel.limitesVk = {2, 10}
        iModel.Iniciame()
        iModel.llenaModelos()
        Assert.Equal(441, CInt(iModel.getModelos().Rows(0)("VZU")))
    End Sub

End Class
