Imports Xunit

''' <summary>
''' The rules the calculators rest on: comfort (PMV/PPD), the polynomial table and the field-function tables.
''' </summary>
Public Class ReglasTests

    <Fact>
    Public Sub Confort_NeutroYCaluroso()
        Dim c As New ZenlaTo.clsConfor
        c.CLO = 1.0 : c.MET = 1.2 : c.TA = 22 : c.TR = 22 : c.VEL = 0.1 : c.RH = 50
        c.Berechnen()
        Assert.InRange(c.PMV, -0.5, 0.5)
        Assert.InRange(c.PPD, 5.0, 10.0)

        Dim h As New ZenlaTo.clsConfor
        h.CLO = 1.0 : h.MET = 1.2 : h.TA = 30 : h.TR = 30 : h.VEL = 0.1 : h.RH = 50
        h.Berechnen()
        Assert.True(h.PMV > 1.5)
        Assert.True(h.PPD > 50)
    End Sub

    <Fact>
    Public Sub Confort_TemperaturaOperativaSegunVelocidad()
        ' With 1 met the air speed is not raised: 0.1 m/s weights air and radiant 0.5/0.5,
        ' 0.3 m/s weights them 0.6/0.4.
        Dim a As New ZenlaTo.clsConfor
        a.CLO = 0.5 : a.MET = 1 : a.TA = 20 : a.TR = 30 : a.VEL = 0.1 : a.RH = 50
        a.Berechnen()
        Assert.Equal(25.0, a.TN, 6)
        Dim b As New ZenlaTo.clsConfor
        b.CLO = 0.5 : b.MET = 1 : b.TA = 20 : b.TR = 30 : b.VEL = 0.3 : b.RH = 50
        b.Berechnen()
        Assert.Equal(24.0, b.TN, 6)
    End Sub

    <Fact>
    Public Sub Polinomios_TablaInterpolaEntreValores()
        Dim dp As New ZenlaTo.calculo.clsDifPol
        ' Rows at valor 1 and 2 hold f00 = 0.5 and 1.0; 1.5 lies half way.
        Dim r = dp.sacaCoeP(1.5, 1, "DSX")
        Assert.Equal(0.75, CDbl(r("f00")), 6)
        Assert.Equal(1.0, CDbl(dp.sacaCoeP(2, 1, "DSX")("f00")), 6)
    End Sub

    <Fact>
    Public Sub CamposFuncion_TablaPorProducto()
        Dim cuadros = New ZenlaTo.Difusores.clsDQJ().cuadroFn("DQJ")
        Assert.Contains(cuadros, Function(c) c.CUADRO = "VMAX" AndAlso c.FUNCION = "VZU,X")
        Assert.Empty(New ZenlaTo.Difusores.clsDQJ().cuadroFn("NINGUNO"))

        Dim fn As New Global.ZenlaTo.ZenlaTo.DifusoresComun.CuadroFN.Services.CamposFuncion
        Dim techo = fn.sacaCuadroFn("LWD", "TECHO")
        Dim libre = fn.sacaCuadroFn("LWD", "LIBRE")
        Assert.Contains(techo, Function(c) c.cuadro = "ATK")
        Assert.DoesNotContain(libre, Function(c) c.cuadro = "ATK")
        Assert.NotEmpty(fn.sacaCuadroFn("DSC", "*"))
    End Sub
End Class
