Imports belvovia.datos.Aplicacion

Public Class ConfiguracionTests

    <Fact>
    Public Sub UnAjusteGuardadoSeLeeDeNuevo()
        Using bd As New BaseDatos
            ' The shipped database holds EN. The change reaches the file only when setDatos runs.
            Dim ajustes As New clsDatosGenerales(bd.Disco, "")
            Assert.Equal("EN", ajustes.getIdioma)
            ajustes.setParametro("IDIOMA", "ES")
            ajustes.setDatos()

            Dim leidos As New clsDatosGenerales(bd.Disco)
            Assert.Equal("ES", leidos.getIdioma)
            ' In the shipped database the version equals its compatible version.
            Assert.Equal(leidos.getVerDB, leidos.getVerDBCompatible)
        End Using
    End Sub

End Class
