Imports System.Globalization
Imports System.Threading
Imports ZenvaLio.Reguladores

Public Class VRARTests

    ' The program's culture, with a decimal comma.
    Private Function Calcula(motor As String, nw As Integer, nwx As Integer, vzu As Integer, ap As Double) As IVRAR
        ' The culture is set inside the helper, so every call, including repeated ones, runs with
        ' the comma culture. It stays on the thread afterwards.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Dim iModel As IVRAR = New ClsVRAR()
        iModel.Idioma = "EN"
        iModel.Modelo = "VRAR"
        iModel.Motor = motor
        iModel.MotorTexto = motor
        iModel.Modo = "2"
        iModel.Material = "SV"
        iModel.DS = "DS0"
        iModel.Conexion = "GD1"
        iModel.Compuerta = "NA"
        iModel.NW = nw
        iModel.NWX = nwx
        iModel.VZU = vzu
        iModel.VZUbis = 0
        iModel.VS = 0
        iModel.VSbis = 0
        iModel.limitesVS = {2, 12}
        iModel.AP = ap
        iModel.LwaST = 80
        iModel.LwaAB = 80
        iModel.Iniciame()
        iModel.llenaModelos()
        Return iModel
    End Function

    <Fact>
    Public Sub Calcula_DevuelveModeloConCaudalPresionYRuido()
        Dim dt = Calcula("A068", 250, 0, 1000, 120).getModelos()
        Assert.Equal(1, dt.Rows.Count)
        Dim l = dt.Rows(0)
        Assert.Equal(250, CInt(l("NW")))
        Assert.Equal(1000, CInt(l("VZU")))
        Assert.Equal(120, CInt(l("AP")))
        ' 1000 m³/h through DN 250 gives 0.2778 / 0.0491 ≈ 5.66 m/s; the band 5.7–5.9 sits just
        ' above that.
        Assert.InRange(CDbl(l("VK")), 5.7, 5.9)
        Assert.InRange(CInt(l("LWAst")), 25, 75)
        ' Idioma "EN" gives the English material text.
        Assert.Contains("Galvanised steel", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub Motor_ElReglerDelMotorLimitaLosTamanos()
        ' A068 is a Regler 1 motor (sizes below 500): "NW >= 400" leaves only the 400.
        Dim dt = Calcula("A068", 400, 2, 4000, 200).getModelos()
        ' Larger sizes would pass the ">=" filter, but the motor's Regler removes them, leaving
        ' one.
        Assert.Equal({400}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).ToArray())
        ' sacaMotores is called with 630 and 0. None of the motors it returns may have Regler 1,
        ' the counterpart of A068 stopping at 400.
        Dim motores = New MotoresVRAR().sacaMotores(630, 0)
        Assert.All(motores, Sub(m) Assert.NotEqual(1, m.Regler))
    End Sub

    <Fact>
    Public Sub PresionMinima_InterpolaEntreVelocidades()
        ' VK 5.8 lies between 4 m/s (18 Pa) and 6 m/s (40 Pa): about 38 Pa are needed.
        Dim iModel = Calcula("A068", 250, 0, 1000, 37)
        Assert.Equal(0, iModel.getModelos().Rows.Count)
        ' PresionMinima reports that the size was dropped for pressure, not for velocity.
        Assert.True(iModel.PresionMinima)
        ' AP 39 clears the 37.8 Pa minimum, so the one size returns. Together, the two calls
        ' bracket the threshold within 2 Pa.
        Assert.Equal(1, Calcula("A068", 250, 0, 1000, 39).getModelos().Rows.Count)
    End Sub

End Class
