Imports BELVOVIA.Calculators.SoldeVo.Valvulas
Imports Xunit

Public Class ValvulasTests

    ' The inputs frmSVAFF and frmSVAFS set: type, no fixed size, opening, one of VZU/LWA/APT.
    Private Function Calcula(m As IValvulas, tipo As String, codigo As String, separa As Double, Optional vzu As Integer = 108, Optional lwa As Double = 0) As DataTable
        m.Idioma = "EN"
        m.TIPO = tipo : m.NW = 0 : m.Separa = separa : m.OPC = ""
        m.VZU = vzu : m.LWA = lwa : m.APT = 0
        m.NuevoCodigo = codigo
        m.misModelos()
        Return m.getModelos
    End Function

    <Fact>
    Public Sub SVAFF_flow_gives_pressure_drop_noise_and_code_per_size()
        Dim t = Calcula(New SVAFF(), "SVAFF", "SVAFF-000-9010", 0)
        Dim l = t.Select("NW = 125").Single()
        ' 108 m³/h = 30 l/s: 1.2 (30 / 5.2)² = 40 Pa.
        Assert.Equal(40, CDbl(l("APT")))
        Assert.Equal(27, CDbl(l("LWA")))
        Assert.Equal(23, CInt(l("LP10A")))
        Assert.Equal("SVAFF-125-9010", l("CODIGO"))
        Assert.Equal("Extract air valve SVAFF | NW = 125 mm | Painted RAL 9010", l("TEXTO"))
        Assert.Equal("Opening 0 mm", l("DC_TEXTO"))
        ' The smaller valve is louder per band but the 8000 Hz band is floored at 15.
        Assert.Equal(15, CInt(t.Select("NW = 100").Single()("F8000str")))
    End Sub

    <Fact>
    Public Sub SVAFF_opening_outside_a_size_range_drops_that_size()
        ' -5 mm is allowed for NW 100 to 160 but NW 200 needs at least -3.
        Dim t = Calcula(New SVAFF(), "SVAFF", "SVAFF-000-9010", -5)
        Assert.Equal({100, 125, 160}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("NW"))).OrderBy(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub SVAFS_noise_gives_flow_and_pressure_drop()
        Dim t = Calcula(New SVAFS(), "SVAFS", "SVAFS-000-9010-Z00", 0, 0, 30)
        Dim l = t.Select("NW = 125").Single()
        Assert.InRange(CInt(l("VZU")), 130, 140)
        Assert.InRange(CInt(l("APT")), 58, 66)
        Assert.Equal("SVAFS-125-9010-Z00", l("CODIGO"))
        Assert.Equal("Supply air valve SVAFS | NW = 125 mm | Painted RAL 9010 | Without accessories", l("TEXTO"))
        ' The larger the valve, the more air at the same noise.
        Dim vzus = t.Rows.Cast(Of DataRow).OrderBy(Function(r) CInt(r("NW"))).Select(Function(r) CInt(r("VZU"))).ToList
        Assert.Equal(4, vzus.Count)
        Assert.Equal(vzus.OrderBy(Function(v) v).Distinct, vzus)
    End Sub

    ''' <summary>At one flow each size gives its own sound level, the larger the quieter.</summary>
    <Theory>
    <InlineData("SVAFF", "SVAFF-000-9010")>
    <InlineData("SVAFS", "SVAFS-000-9010-Z00")>
    Public Sub Each_size_gives_its_own_noise_at_a_flow(tipo As String, codigo As String)
        Dim m As IValvulas = If(tipo = "SVAFF", CType(New SVAFF(), IValvulas), New SVAFS())
        Dim lwas = Calcula(m, tipo, codigo, 0, 100).Rows.Cast(Of DataRow).OrderBy(Function(r) CInt(r("NW"))).Select(Function(r) CInt(r("LWA"))).ToList
        Assert.True(lwas.Count > 2)
        Assert.Equal(lwas.OrderByDescending(Function(v) v).Distinct, lwas)
    End Sub

    <Fact>
    Public Sub Field_functions_name_the_boxes_each_input_locks()
        Dim cuadros = New SVAFF().cuadroFN("X")
        Assert.Equal("LWA,APT", String.Join(",", cuadros.Where(Function(c) c.CUADRO = "VZU").Select(Function(c) c.FUNCION)))
    End Sub

End Class
