Imports TorraTec.Audix.Services
Imports Xunit

Public Class AudixTests

    ''' <summary>
    ''' The H and L segments, 000 and 0000, are filled by the calculation: H 250 and L 508 give 250
    ''' and 0508.
    ''' </summary>
    Private Const Codigo As String = "AUDIX-A2-55-Z0-000-0000-MB-SV-DK0-GD0-KVS-B0-OA0"

    ' The inputs frmAUDIX.Calcula sets, for a supply-air plenum with an open damper.
    Private Function Calcula(vzu As Integer, Optional idioma As String = "EN") As iAudix
        ' Global. starts the lookup at the root namespace so that Audix names the class in
        ' TorraTec.Audix.Services.
        Dim m As iAudix = New Global.TorraTec.Audix.Services.Audix() With {.Idioma = idioma}
        m.TIPO = "AUDIX" : m.H = 250 : m.L = 508 : m.Compuerta = 100 : m.Aire = "Z0" : m.DIFUSOR = "55"
        m.VZU = vzu : m.APTZU = 0 : m.VAB = 0 : m.APTAB = 0 : m.LWAZU = 0 : m.LWAAB = 0
        m.NuevoCodigo = Codigo
        m.misModelos()
        Return m
    End Function

    <Fact>
    Public Sub Audix_flow_gives_noise_pressure_and_code()
        Dim l = Calcula(100).getAudix.Single()
        Assert.Equal(30, l.LWAZU)
        Assert.Equal(20, l.APTZU)
        Assert.Equal("AUDIX-A2-55-Z0-250-0508-MB-SV-DK0-GD0-KVS-B0-OA0", l.CODIGO)
        Assert.Equal("ADSA-D0-Z0-0508-1-N-SB-9010-DW-MB", l.CODIGO_DIFUSOR)
        Assert.True(l.F250STRZU > 0)
    End Sub

    <Fact>
    Public Sub Audix_a_second_calculation_with_another_length_gives_only_that_length()
        ' A second misModelos on the same object replaces the earlier rows and restarts Contador,
        ' so only the 608 mm row remains.
        Dim m = Calcula(100)
        m.L = 608
        m.misModelos()
        Assert.Equal(608, m.getAudix.Single().L)
        Assert.Equal(1, m.Contador)
    End Sub

    <Fact>
    Public Sub Audix_flow_above_limit_gives_no_row()
        ' 300 m³/h exceeds the flow this size accepts, so no row is produced, and no error is
        ' raised.
        Assert.Empty(Calcula(300).getAudix)
    End Sub

    <Fact>
    Public Sub Audix_code_description_reads_each_segment()
        Dim m = Calcula(100, "ES")
        ' DescripcionAudix turns each of the 13 hyphen segments into one phrase, in order and in
        ' the language set, so DK2 reads as a closed damper and 150 as the extension.
        Dim t = m.DescripcionAudix("AUDIX-A2-55-Z0-300-1008-MB-SV-DK2-GD0-150-B0-OA0")
        Assert.Equal("Plenum AUDIX | Aislamiento clase A2 | Difusor ADSA-D0 | Aire de impulsión | H = 300 mm | L = 1008 mm | Fijación con escuadras | Chapa de acero galvanizado | Con compuerta cerrada | Sin junta | Prolongación 150 mm | Montaje estándar | Sin tapa", t)
    End Sub

End Class
