Imports ZenvaLio.Reguladores

Public Class VARSTests

    ' The inputs frmVARS.shootVARS sets: model, motor, mode, connection, shut-off, insulation,
    ' material, flow, pressure, size filter, sound limits and the vk range of the field.
    Private Function Calcula(nw As Integer, nwx As Integer, vzu As Integer, ap As Double) As IVARS
        Dim iModel As IVARS = New ClsVARS()
        iModel.Idioma = "ES"
        iModel.Modelo = "VARS"
        iModel.Motor = "A068"
        iModel.MotorTexto = "A068"
        iModel.Modo = "2"
        iModel.Conexion = "KA0"
        iModel.Compuerta = "NA"
        iModel.DS = "DS2"
        iModel.Material = "SV"
        iModel.VZUbis = 0
        iModel.VZU = vzu
        iModel.VSbis = 0
        iModel.VS = 0
        iModel.AP = ap
        iModel.NW = nw
        iModel.NWX = nwx
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.limitesVS = {2, 12}
        iModel.Iniciame()
        iModel.llenaModelos()
        Return iModel
    End Function

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim dt = Calcula(200, 0, 600, 150).getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(200, CInt(l("NW")))
        Assert.Equal(600, CInt(l("VZU")))
        Assert.Equal(150, CInt(l("AP")))
        Assert.InRange(CDbl(l("VK")), 5.3, 5.6)
        Assert.InRange(CInt(l("LWAst")), 25, 75)
        Assert.True(CInt(l("LPst")) < CInt(l("LWAst")))
        Assert.StartsWith("VARS-200-SV-A068-2-", CStr(l("CODIGO")))
        Assert.Contains("Acero galvanizado", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub FiltroNW_MenorOIgualTomaLosTamanosHastaNW()
        ' NWX 1 is the "<" of the form's list: every size up to NW whose velocity range holds the flow.
        Dim dt = Calcula(250, 1, 600, 150).getModelos()
        Dim tamanos = dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).ToList()
        Assert.Equal({160, 200, 250}, tamanos)
    End Sub

    <Fact>
    Public Sub PresionMinima_PresionInsuficienteDescartaYAvisa()
        Dim iModel = Calcula(200, 0, 600, 20)
        Assert.Equal(0, iModel.getModelos().Rows.Count)
        Assert.True(iModel.PresionMinima)
    End Sub

End Class
