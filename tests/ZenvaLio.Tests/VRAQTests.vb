Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Motores.DTOs

Public Class VRAQTests

    ' The inputs frmVRAQnew sets: execution, B×H with their comparisons, motor, flow and pressure.
    Private Function Calcula(motor As String, b As Integer, bx As Integer, h As Integer, hx As Integer, vzu As Integer) As IVRAQ
        ' Each call builds a fresh ClsVRAQ. Motor, B, H, their comparison codes and the flow vary;
        ' execution HP and pressure 100 stay fixed.
        Dim iModel As IVRAQ = New ClsVRAQ()
        iModel.Idioma = "ES"
        iModel.Modelo = "VRAQ"
        iModel.Motor = motor
        iModel.MotorTexto = motor
        iModel.Ejecucion = "HP"
        iModel.Modo = "2"
        iModel.Material = "SV"
        iModel.DS = "DS0"
        iModel.Compuerta = "NA"
        iModel.ZSQ = ""
        iModel.Base = b
        iModel.BaseX = bx
        iModel.Altura = h
        iModel.AlturaX = hx
        iModel.VZU = vzu
        iModel.VZUbis = 0
        iModel.VS = 0
        iModel.VSbis = 0
        iModel.limitesVS = {2, 12}
        iModel.AP = 100
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.Iniciame()
        iModel.llenaModelos()
        Return iModel
    End Function

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim dt = Calcula("A068", 400, 0, 200, 0, 2000).getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(400, CInt(l("B")))
        Assert.Equal(200, CInt(l("H")))
        Assert.Equal(2000, CInt(l("VZU")))
        Assert.Equal(100, CInt(l("AP")))
        ' 2000 m³/h over 0.4 × 0.2 m gives 0.5556 / 0.08 ≈ 6.94 m/s, inside the 6.8–7.0 band, so
        ' here VK matches the plain B×H area.
        Assert.InRange(CDbl(l("VK")), 6.8, 7.0)
        Assert.InRange(CInt(l("LWAst")), 25, 80)
        ' The description names the housing of execution HP.
        Assert.Contains("Carcasa H", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub Excepciones_MotorSinModelosTomaLasExcepciones()
        ' A003 fits no catalogue row (Regler 5); its sizes come from the exception list.
        Dim iModel = Calcula("A003", 0, 0, 0, 0, 500)
        ' Sizes are formatted as "BxH" from the B and H columns so they can be compared against
        ' the exception sizes.
        Dim tamanos = iModel.getModelos().Rows.Cast(Of DataRow).Select(Function(r) $"{r("B")}x{r("H")}").ToList()
        Assert.Contains("200x100", tamanos)
        ' 500x300 must be absent, so the open B and H do not bring back the whole catalogue.
        Assert.DoesNotContain("500x300", tamanos)
        ' The exception list is queried directly, for execution HP, Base 300 with comparator "<"
        ' and height comparator "=". A003 must be its only motor.
        Dim ex = iModel.ExcepcionesNew.sacaExcepciones(New ExcepcionesParamsDTO With {.Ejecucion = "HP", .Base = 300, .ComparadorBase = "<", .ComparadorAltura = "="})
        Assert.Equal({"A003"}, ex)
    End Sub

End Class
