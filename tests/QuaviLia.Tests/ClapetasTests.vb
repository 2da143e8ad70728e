Imports QuaviLia.Clapetas
Imports Xunit

Public Class ClapetasTests

    ' The inputs frmHK.Calcula sets for an open ducted damper at a given blade angle and speed.
    Private Function CalculaHK(b As Integer, bx As Integer, h As Integer, hx As Integer) As IHK
        Dim m As IHK = New HK()
        m.Idioma = "EN" : m.TIPO = "HK-P" : m.B = b : m.H = h : m.Bx = bx : m.Hx = hx
        m.Compuerta = 100 : m.Opciones = "C" : m.Angulo = 30 : m.VSTIRN = 5 : m.VZU = 0 : m.Vleck = 0 : m.LWA = 0 : m.APT = 0
        m.NuevoCodigo = "HK-P-0000-0000-SV-W01-R-E000-AU-NA-ER0-RB0-ES0"
        m.misModelos()
        Return m
    End Function

    <Fact>
    Public Sub HK_angle_and_speed_give_pressure_drop_noise_and_code()
        Dim l = CalculaHK(400, 0, 400, 0).getModelos.Rows.Cast(Of DataRow).Single()
        ' 0.6 * 0.2414 * 5² * e^(0.0842 * 30) = 45 Pa; 0.16 m² at 5 m/s = 2880 m³/h.
        Assert.Equal(45, CInt(l("APT")))
        Assert.Equal(2880, CInt(l("VZU")))
        Assert.True(CInt(l("LWA")) > 0)
        Assert.Equal("HK-P-0400-0400-SV-W01-R-E000-AU-NA-ER0-RB0-ES0", l("CODIGO"))
        Assert.StartsWith("Butterfly damper HK | Standard version | B = 400 mm | H = 400 mm", CStr(l("TEXTO")))
    End Sub

    <Fact>
    Public Sub HK_size_filters_equal_up_to_and_from()
        ' Bx/Hx index 0 is "=", 1 is "up to", 2 is "from"; the HK table has B and H 252 and 400.
        Assert.Equal(1, CalculaHK(252, 0, 252, 0).getModelos.Rows.Count)
        Assert.Equal(2, CalculaHK(400, 1, 252, 0).getModelos.Rows.Count)
        Assert.Equal(2, CalculaHK(400, 2, 252, 2).getModelos.Rows.Count)
    End Sub

    <Fact>
    Public Sub HK_closed_damper_gives_leakage_from_pressure()
        Dim m As IHK = New HK()
        m.Idioma = "EN" : m.TIPO = "HK-P" : m.B = 400 : m.H = 400 : m.Compuerta = 0 : m.Opciones = "C" : m.APT = 100
        m.NuevoCodigo = "HK-P-0000-0000-SV-W01-R-E000-AU-NA-ER0-RB0-ES0"
        m.misModelos()
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        ' 56.33793 * 100^0.48439 * 0.16^0.855 = 109 m³/h.
        Assert.Equal(109, CInt(l("VLECK")))
        Assert.Equal(0, CInt(l("LWA")))
    End Sub

    ' HK too solves the pressure drop from speed and sound power at the given 4.3 m/s: LWA 50
    ' is reached at 39 Pa there, at 52 Pa for 4 m/s.
    <Fact>
    Public Sub HK_pressure_drop_from_fractional_speed_and_noise()
        Dim m As IHK = New HK()
        m.Idioma = "EN" : m.TIPO = "HK-P" : m.B = 400 : m.H = 400 : m.Bx = 0 : m.Hx = 0
        m.Compuerta = 100 : m.Opciones = "C" : m.Angulo = 0 : m.VSTIRN = 4.3 : m.VZU = 0 : m.Vleck = 0 : m.LWA = 50 : m.APT = 0
        m.NuevoCodigo = "HK-P-0000-0000-SV-W01-R-E000-AU-NA-ER0-RB0-ES0"
        m.misModelos()
        Assert.InRange(CInt(m.getModelos.Rows.Cast(Of DataRow).Single()("APT")), 38, 40)
    End Sub

    ' From speed and sound power the pressure drop is solved at the given 4.3 m/s: LWA 50 is
    ' reached at 22-23 Pa there, at 30-31 Pa for 4 m/s.
    <Fact>
    Public Sub JK_pressure_drop_from_fractional_speed_and_noise()
        Dim m As New JK()
        m.Idioma = "ES" : m.TIPO = "JK-LP" : m.B = 400 : m.H = 400 : m.Bx = 0 : m.Hx = 0
        m.Opciones = "C" : m.Angulo = 0 : m.VSTIRN = 4.3 : m.VZU = 0 : m.LWA = 50 : m.APT = 0
        m.NuevoCodigo = "JK-LP-0000-0000-SV-W01-R-E000-AU-NA-ER0-RB0-ES0"
        m.misModelos()
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        Assert.InRange(CInt(l("APT")), 22, 23)
    End Sub

    <Fact>
    Public Sub JK_angle_and_speed_give_pressure_drop_and_code()
        Dim m As IJK = New JK()
        m.Idioma = "ES" : m.TIPO = "JK-LP" : m.B = 400 : m.H = 400 : m.Bx = 0 : m.Hx = 0
        m.Opciones = "C" : m.Angulo = 30 : m.VSTIRN = 5 : m.VZU = 0 : m.LWA = 0 : m.APT = 0
        m.NuevoCodigo = "JK-LP-0000-0000-SV-W01-R-E000-AU-NA-ER0-RB0-ES0"
        m.misModelos()
        Dim l = m.getModelos.Rows.Cast(Of DataRow).Single()
        Assert.Equal(2880, CInt(l("VZU")))
        Assert.True(CInt(l("APT")) > 0 AndAlso CInt(l("LWA")) > 0)
        Assert.Equal("JK-LP-0400-0400-SV-W01-R-E000-AU-NA-ER0-RB0-ES0", l("CODIGO"))
        Assert.StartsWith("Compuerta multilama JK | Lamas paralelas | B = 400 mm", CStr(l("TEXTO")))
    End Sub

End Class
