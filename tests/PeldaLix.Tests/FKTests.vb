Imports PeldaLix.Filtros
Imports Xunit

''' <summary>The FK filter-box calculator that frmFKF, frmFKU and frmFKW create.</summary>
Public Class FKTests

    <Fact> Sub FKF_caudal_desde_la_perdida_de_carga()
        Dim m As IFK = New FK
        m.Idioma = "EN" : m.TIPO = "FKF" : m.NW = 610 : m.FILTROS = {"F7"} : m.APT = 150
        m.misModelos()
        Dim r = m.getModelos.Rows.Cast(Of DataRow).Single()
        Assert.Equal(2400, r("VZU"))
        Assert.Equal("FKF-610-F7", r("CODIGO"))
        Assert.Equal("Filter box FKF | Size 610 mm | Fine filter F7", r("TEXTO"))
        Assert.Equal(2400, m.getFiltros.Single().VZU)
    End Sub

    ''' <summary>FKU with H14 filters follows the quadratic curve; the others the straight line.</summary>
    <Fact> Sub FKU_H14_usa_la_curva_cuadratica()
        Dim m As IFK = New FK
        m.Idioma = "ES" : m.TIPO = "FKU" : m.NW = 610 : m.VZU = 1000
        m.misModelos()
        Dim t = m.getModelos
        Assert.Equal(225.0, t.Select("FILTRO = 'UXA-H14'").Single()("APT"))
        Assert.Equal(227.0, t.Select("FILTRO = 'UXA-H13'").Single()("APT"))
        Assert.Equal("Filtro absoluto H14", t.Select("FILTRO = 'UXA-H14'").Single()("TEXTO_FILTRO"))
    End Sub

    ''' <summary>Each filter has its own airflow limit: 2000 m3/h is too much for the 305 and 457 sizes.</summary>
    <Fact> Sub Limites_por_filtro_y_tamano()
        Dim m As IFK = New FK
        Assert.Equal({850, 390}, m.seeklLinites("FKF", {"G4", "UXA-H13"}, 305))
        Assert.Null(m.seeklLinites("FKF", {"XX"}))
        m.Idioma = "EN" : m.TIPO = "FKF" : m.FILTROS = {"F7"} : m.VZU = 2000
        m.misModelos()
        Assert.Equal({610}, m.getModelos.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).ToArray())
    End Sub

    <Fact> Sub FKW_no_tiene_tamano()
        Dim m As IFK = New FK
        m.Idioma = "EN" : m.TIPO = "FKW" : m.NW = 610 : m.APT = 100
        m.misModelos()
        Assert.Equal(2, m.getModelos.Rows.Count)
        Assert.Contains(m.cuadroFN("FK"), Function(c) c.CUADRO = "VZU" AndAlso c.FUNCION = "APT")
    End Sub
End Class
