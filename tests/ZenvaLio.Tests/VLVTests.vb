Imports System.Globalization
Imports System.Threading
Imports ZenvaLio.Reguladores

Public Class VLVTests

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        ' The program's culture, with a decimal comma.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        ' The inputs frmVLV sets (air is always "Z").
        Dim iModel As IVLV = New clsVLV()
        iModel.Idioma = "ES"
        iModel.Modelo = "VLV55"
        iModel.Motor = "A119"
        iModel.MotorTexto = "A119"
        iModel.Modo = "2"
        iModel.Aire = "Z"
        iModel.Conexion = "KA0"
        iModel.Material = "SV"
        iModel.VZUbis = 0
        iModel.VZU = 500
        iModel.VSbis = 0
        iModel.VS = 0
        iModel.AP = 100
        iModel.NW = 200
        iModel.NWX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.limitesVS = New Double() {1, 8}
        iModel.Iniciame()
        iModel.llenaModelos()
        Dim dt = iModel.getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(200, CInt(l("NW")))
        Assert.Equal(500, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        Assert.InRange(CDbl(l("VK")), 4.5, 4.7)
        ' Between the 50 and 150 Pa coefficient rows, log-interpolated in the pressure.
        Assert.InRange(CInt(l("LWAst")), 30, 45)
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
        Assert.StartsWith("VLV55-200-SV-A119-2-0500-", CStr(l("CODIGO")))
        Assert.Contains("Tamaño nominal DN 200", CStr(l("TEXTO")))

        ' A second search on the same model with another size lists that size alone.
        iModel.NW = 250
        iModel.Iniciame()
        iModel.llenaModelos()
        Assert.Equal(250, CInt(Assert.Single(iModel.getModelos().Rows.Cast(Of DataRow))("NW")))
        Assert.Single(iModel.GetVLV)
    End Sub

End Class
