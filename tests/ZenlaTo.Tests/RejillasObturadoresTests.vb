Imports Xunit

''' <summary>
''' Grilles (REJILLAS) and shutters (Obturadores): one calculation each, as their forms set them.
''' </summary>
Public Class RejillasObturadoresTests

    ''' <summary>
    ''' Looks up one size with a DataTable filter expression. Assert.Single fails the test when the
    ''' filter matches no row or more than one, so each check reads exactly the size it names.
    ''' </summary>
    Private Shared Function Fila(t As DataTable, filtro As String) As DataRow
        Dim r = t.Select(filtro)
        Assert.Single(r)
        Return r(0)
    End Function

    <Fact>
    Public Sub RF()
        Dim m As New ZenlaTo.REJILLAS.clsRF
        ' misModelos has to come after TIPO and VZU are set, because getModelos only holds what
        ' the last misModelos call built.
        m.TIPO = "RF" : m.VZU = 300 : m.misModelos()
        Dim r = Fila(m.getModelos, "H = 150 AND L = 300")
        ' The VSTIRN checks compare to one decimal place, while APT and LWA must match exactly as
        ' whole numbers.
        Assert.Equal(2.6, CDbl(r("VSTIRN")), 1) : Assert.Equal(13.0, CDbl(r("APT"))) : Assert.Equal(31.0, CDbl(r("LWA")))
    End Sub

    <Fact>
    Public Sub FDW()
        Dim m As New ZenlaTo.REJILLAS.clsFDW
        ' The calculation is asked for type "FW", yet the row carries "FG-W-M". The rows hold the
        ' renamed type, and the theory below checks the same renaming from the other side.
        m.TIPO = "FW" : m.VZU = 300 : m.misModelos()
        Dim r = Fila(m.getModelos, "H = 100 AND L = 600")
        Assert.Equal("FG-W-M", r("TIPO"))
        Assert.Equal(2.0, CDbl(r("VSTIRN")), 1) : Assert.Equal(7.0, CDbl(r("APT"))) : Assert.Equal(25.0, CDbl(r("LWA")))
    End Sub

    <Fact>
    Public Sub FGHV()
        Dim m As New ZenlaTo.REJILLAS.clsFGHV
        m.TIPO = "FGHV" : m.VZU = 600 : m.misModelos()
        Dim r = Fila(m.getModelos, "H = 200 AND L = 400")
        Assert.Equal(3.0, CDbl(r("VSTIRN")), 1) : Assert.Equal(32.0, CDbl(r("APT"))) : Assert.Equal(35.0, CDbl(r("LWA")))
        ' 300 m³/h stays under the 15 Pa minimum of every size.
        Dim bajo As New ZenlaTo.REJILLAS.clsFGHV
        ' At 300 m³/h every FGHV size stays under its minimum. misModelos returns normally and
        ' leaves an empty table.
        bajo.TIPO = "FGHV" : bajo.VZU = 300 : bajo.misModelos()
        Assert.Equal(0, bajo.getModelos.Rows.Count)
    End Sub

    ''' <summary>
    ''' The type that a project line hands back is the renamed one the rows carry: the calculation
    ''' gives the sizes of that type again, under the same name.
    ''' </summary>
    <Theory>
    <InlineData("FG-D-M")>
    <InlineData("FG-W-M")>
    <InlineData("FG-D-L")>
    <InlineData("FG-W-L")>
    Public Sub FireGrille_RenamedTypeGivesItsOwnModels(tipo As String)
        Dim t As DataTable
        ' Names ending in "M" go to clsFDW and the rest, ending in "L", go to clsFGHV, all at 600
        ' m³/h.
        If tipo.EndsWith("M") Then
            Dim m As New ZenlaTo.REJILLAS.clsFDW
            m.TIPO = tipo : m.VZU = 600 : m.misModelos() : t = m.getModelos
        Else
            Dim m As New ZenlaTo.REJILLAS.clsFGHV
            m.TIPO = tipo : m.VZU = 600 : m.misModelos() : t = m.getModelos
        End If
        ' Without this check an empty table would pass Assert.All with nothing tested.
        Assert.NotEmpty(t.Rows)
        Assert.All(t.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(tipo, r("TIPO").ToString))
    End Sub

    <Fact>
    Public Sub DBBRR()
        Dim m As New ZenlaTo.REJILLAS.clsDBBRR
        ' Compuerta is the damper opening in percent. 100 is the reference for the 25 % run below,
        ' with the same size, length, Vk and flow.
        m.TIPO = "DBBRR" : m.NW = 315 : m.L = 1000 : m.Vk = 3 : m.VZU = 300 : m.Compuerta = 100 : m.Lamas = "He"
        m.misModelos()
        Dim r = Fila(m.getModelos, "RANURAS = 1")
        Assert.Equal(14.0, CDbl(r("APT"))) : Assert.Equal(33.0, CDbl(r("LWA")))
        ' A damper at 25 % multiplies the pressure drop by 2.5.
        Dim c As New ZenlaTo.REJILLAS.clsDBBRR
        c.TIPO = "DBBRR" : c.NW = 315 : c.L = 1000 : c.Vk = 3 : c.VZU = 300 : c.Compuerta = 25 : c.Lamas = "He"
        c.misModelos()
        ' At 25 % the single-slot row goes from 14 Pa to 35 Pa, that is 14 × 2.5.
        Assert.Equal(35.0, CDbl(Fila(c.getModelos, "RANURAS = 1")("APT")))
    End Sub

    ''' <summary>A VK with no coefficient rows (above 5, or between 5 and 6) gives no models and no error.</summary>
    <Theory>
    <InlineData(6.0)>
    <InlineData(5.5)>
    Public Sub DBBRR_VkSinCoeficientesNoDaModelos(vk As Double)
        Dim m As New ZenlaTo.REJILLAS.clsDBBRR
        m.TIPO = "DBBRR" : m.NW = 315 : m.L = 1000 : m.Vk = vk : m.VZU = 300 : m.Compuerta = 100 : m.Lamas = "He"
        ' For Vk 6 and 5.5 the coefficient lookup finds nothing. misModelos must still return and
        ' leave getModelos empty.
        m.misModelos()
        Assert.Empty(m.getModelos.Rows)
    End Sub

    <Fact>
    Public Sub ALA()
        Dim m As New ZenlaTo.Obturadores.clsALA
        m.TIPO = "ALA" : m.OPC = "Z" : m.VZU = 400 : m.misModelos()
        Dim r = Fila(m.getModelos, "B = 325 AND H = 225")
        Assert.Equal(2.1, CDbl(r("VSTIRN")), 1) : Assert.Equal(11.0, CDbl(r("APT"))) : Assert.Equal(33.0, CDbl(r("LWA")))
    End Sub

    <Fact>
    Public Sub ALAS()
        Dim m As New ZenlaTo.Obturadores.clsALAS
        m.TIPO = "ALAS" : m.OPC = "Z" : m.VZU = 3000 : m.misModelos()
        Dim r = Fila(m.getModelos, "B = 1000 AND H = 600")
        Assert.Equal(1.6, CDbl(r("VSTIRN")), 1) : Assert.Equal(8.0, CDbl(r("APT"))) : Assert.Equal(28.0, CDbl(r("LWA")))
    End Sub

    <Fact>
    Public Sub ALASF()
        Dim m As New ZenlaTo.Obturadores.clsALASF
        ' The TIPO strings differ from the class names, "ALAS-F" here for clsALASF and "ALA-SO"
        ' below for clsALASO, and are passed exactly as written.
        m.TIPO = "ALAS-F" : m.OPC = "Z" : m.VZU = 6000 : m.misModelos()
        Dim r = Fila(m.getModelos, "B = 800 AND H = 1200")
        Assert.Equal(2.0, CDbl(r("VSTIRN")), 1) : Assert.Equal(16.0, CDbl(r("APT"))) : Assert.Equal(33.0, CDbl(r("LWA")))
    End Sub

    <Fact>
    Public Sub ALASO()
        Dim m As New ZenlaTo.Obturadores.clsALASO
        m.TIPO = "ALA-SO" : m.OPC = "Z" : m.VZU = 400 : m.misModelos()
        Dim r = Fila(m.getModelos, "B = 325 AND H = 225")
        ' With the same 400 m³/h and the 325 × 225 size, ALA-SO gives the same VSTIRN and APT as
        ' ALA above. LWA is not checked for it.
        Assert.Equal(2.1, CDbl(r("VSTIRN")), 1) : Assert.Equal(11.0, CDbl(r("APT")))
    End Sub

    <Fact>
    Public Sub UK()
        Dim m As New ZenlaTo.Obturadores.clsUK
        m.TIPO = "UK" : m.VZU = 2000 : m.misModelos()
        ' UK is calculated without an OPC value, unlike the ALA family.
        Dim r = Fila(m.getModelos, "B = 800 AND H = 345")
        Assert.Equal(2.0, CDbl(r("VSTIRN")), 1) : Assert.Equal(24.0, CDbl(r("APT"))) : Assert.Equal(36.0, CDbl(r("LWA")))
        ' UK sizes below the 19 Pa minimum are left out.
        Assert.Empty(m.getModelos.Select("B = 400 AND H = 425"))
    End Sub
End Class
