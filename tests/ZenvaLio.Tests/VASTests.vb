Imports ZenvaLio.Reguladores

Public Class VASTests

    ' The inputs frmVAS.Calcula sets (type and model joined as "VAS-K").
    Private Function Calcula(vzu As Integer, ap As Double) As IVAS
        ' Each call starts from a new clsVAS. Only flow and pressure vary; size 2 is fixed with
        ' NWX 0.
        Dim iModel As IVAS = New clsVAS()
        iModel.Idioma = "ES"
        iModel.Modelo = "VAS-K"
        iModel.Motor = "A068"
        iModel.MotorTexto = "A068"
        iModel.Aire = "Z"
        iModel.FDS = "DS0"
        iModel.Ejecucion = "R"
        iModel.Union = "US0"
        iModel.Junta = "KA0"
        iModel.Material = "SV"
        iModel.Bateria = "H0"
        iModel.Modo = "2"
        iModel.Compuerta = "NA"
        iModel.VZUbis = 0
        iModel.VZU = vzu
        iModel.VSbis = 0
        iModel.VS = 0
        iModel.AP = ap
        iModel.NW = 2
        iModel.NWX = 0
        iModel.LwaST = 80
        iModel.LwaAB = 80
        ' Velocity limits are 1 to 7 m/s; the size-2 box must carry the requested flow within
        ' them.
        iModel.limitesVS = {1, 7}
        iModel.Iniciame()
        iModel.llenaModelos()
        Return iModel
    End Function

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim iModel = Calcula(700, 100)
        Dim dt = iModel.getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(2, CInt(l("NW")))
        Assert.Equal(700, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        ' At 700 m³/h, VK lands near 4.5 m/s, well inside the 1–7 limits.
        Assert.InRange(CDbl(l("VK")), 4.4, 4.6)
        ' Between the 3 and 5 m/s rows and between 50 and 150 Pa.
        Assert.InRange(CInt(l("LWAst")), 25, 45)
        Assert.True(CInt(l("LWAab")) < CInt(l("LWAst")))
        Assert.True(CInt(l("IL1000")) > 0)
        ' The code joins model, execution R, size 2, material, air, motor and mode with the flow
        ' padded to four digits (700 becomes 0700). The tail is not checked.
        Assert.StartsWith("VAS-K-R-2-SV-Z-A068-2-0700-", CStr(l("CODIGO")))
        Assert.Contains("Caja de impulsión", CStr(l("TEXTO")))
        ' GetVAS exposes the same selection as typed objects: with one row, Single holds, and its
        ' CODIGO must match the table's.
        Assert.Equal(l("CODIGO"), iModel.GetVAS.Single().CODIGO)
    End Sub

    <Fact>
    Public Sub PresionMinima_PresionInsuficienteDescarta()
        ' 1500 m³/h at only 20 Pa: the pressure is below what the regulator needs, so no row
        ' survives.
        Dim iModel = Calcula(1500, 20)
        Assert.Equal(0, iModel.getModelos().Rows.Count)
        ' PresionMinima is read through the concrete class rather than IVAS. It is True after a
        ' size was dropped for lack of pressure.
        Assert.True(DirectCast(iModel, clsVAS).PresionMinima)
    End Sub

End Class
