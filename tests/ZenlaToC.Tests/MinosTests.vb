Imports ZenlaToC.Mino
Imports Xunit

''' <summary>
''' Each mino calculator with the inputs its form offers (frmMINODSA, frmMINODSX; MINOPAB from the
''' menu), misModelos, and a model row of getModelos.
''' </summary>
Public Class MinosTests

    ''' <summary>
    ''' Same size lookup as in the combi tests. LINQ Single throws if the NW is missing or repeated.
    ''' </summary>
    Private Shared Function Fila(m As IMino, nw As Integer) As DataRow
        Return m.getModelos.Select($"NW = {nw}").Single()
    End Function

    ''' <summary>
    ''' Only vena varies between calls. With vena "H" the table holds size 2 as well as size 1,
    ''' which the lateral-vena test relies on.
    ''' </summary>
    Private Shared Function DSA(vena As String) As clsMINODSA
        Dim m As New clsMINODSA
        m.Idioma = "EN" : m.TIPO = "MINODSA" : m.NW = 0 : m.Vena = vena : m.VZU = 100 : m.X = 3
        m.ColorToberas = "D9010" : m.Placa = "F9010" : m.Plenum = "A0" : m.Conexion = "GD0" : m.Accesorios = "DK0" : m.Fijacion = "B0"
        m.misModelos()
        Return m
    End Function

    ''' <summary>
    ''' Vena "T" and direction "LI" are fixed and only the flow varies, which the range and limit
    ''' tests use.
    ''' </summary>
    Private Shared Function DSX(vzu As Integer) As clsMINODSX
        Dim m As New clsMINODSX
        m.Idioma = "EN" : m.TIPO = "MINODSX" : m.NW = 0 : m.Vena = "T" : m.VZU = vzu : m.X = 3
        m.ColorLamas = "L9010" : m.Placa = "F9010" : m.DireccionVena = "LI" : m.Conexion = "GD0" : m.Accesorios = "DK0" : m.Fijacion = "B0"
        m.misModelos()
        Return m
    End Function

    <Fact> Sub MINODSA_calcula()
        Dim r = Fila(DSA("H"), 1)
        Assert.Equal(34, r("LWA")) : Assert.Equal(30, r("APT")) : Assert.Equal(0.43, r("VMAX"))
        Assert.Equal("MINODSA-1-D9010-F9010-A0-GD0-DK0-B0", r("CODIGO"))
        Assert.StartsWith("Mini nozzle diffuser MINODSA | Size 1 | Nozzles white RAL 9010", CStr(r("TEXTO")))
    End Sub

    <Fact> Sub MINODSX_calcula()
        Dim m = DSX(100)
        Dim r = Fila(m, 1)
        Assert.Equal(39, r("LWA")) : Assert.Equal(41, r("APT")) : Assert.Equal(0.4, r("VMAX")) : Assert.Equal(0.2, r("TV"))
        Assert.Equal("MINODSX-1-L9010-LI-F9010-GD0-DK0-B0", r("CODIGO"))
        ' At 100 m³/h two MINODSX models qualify.
        Assert.Equal(2, m.getMINOSDSX.Count)
    End Sub

    ''' <summary>The flows of MINODSX's range (52-144 m³/h) find a model.</summary>
    <Theory>
    <InlineData(55)>
    <InlineData(60)>
    <InlineData(140)>
    Sub MINODSX_el_rango_de_caudal_da_modelos(vzu As Integer)
        ' getMINOSDSX must not be empty near either end of the range or in its middle.
        Assert.NotEmpty(DSX(vzu).getMINOSDSX)
    End Sub

    <Fact> Sub MINOPAB_calcula()
        Dim m As IMinoPAB = New clsMINOPAB
        ' NW 1 and Idioma "ES" are fixed, so one size comes back with its text in Spanish.
        m.Idioma = "ES" : m.TIPO = "MINOPAB" : m.NW = 1 : m.VZU = 100 : m.X = 3
        m.Placa = "F9010" : m.Marco = "M1" : m.Conexion = "GD1" : m.Accesorios = "DK0"
        m.misModelos()
        Dim r = Fila(m, 1)
        Assert.Equal(37, r("LWA")) : Assert.Equal(23, r("APT")) : Assert.Equal(0.37, r("VMAX"))
        Assert.Equal("MINOPAB-1-F9010-M1-GD1-DK0", r("CODIGO"))
        Assert.Equal("Minidifusor de placa MINOPAB | Tamaño 1 | Placa frontal RAL 9010 | Con marco | Conexión con junta | Sin compuerta", r("TEXTO"))
        Assert.Single(m.getMINOSPAB)
    End Sub

    <Fact> Sub MINODSA_vena_lateral_frena_el_dardo()
        Dim m = DSA("L")
        ' 0.61 of the horizontal velocity: size 2 falls under the 0.23 m/s floor
        Assert.Equal(0.26, Fila(m, 1)("VMAX"))
        ' Only size 1 remains, because size 2 drops under the floor.
        Assert.Equal(1, m.getModelos.Rows.Count)
    End Sub

    <Fact> Sub Mino_fuera_de_limites_no_da_modelos()
        ' 200 m³/h lies above the 144 m³/h top of MINODSX's range, so no size is produced.
        Assert.Equal(0, DSX(200).getModelos.Rows.Count)
    End Sub

    <Fact> Sub Mino_campos_que_se_calculan_de_otros()
        ' For MINODSA the list ties CUADRO "VZU" to FUNCION "LWA".
        Assert.Contains(New clsMINODSA().cuadroFN("MINODSA"), Function(c) c.CUADRO = "VZU" AndAlso c.FUNCION = "LWA")
        Assert.NotEmpty(New clsMINOPAB().cuadroFN("MINOPAB"))
    End Sub
End Class
