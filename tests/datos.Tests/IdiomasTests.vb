Imports belvovia.datos.Aplicacion.Grupos

''' <summary>
''' clsIdiomas reads the database in the program's data folder (CommonApplicationData\belvovia-luft\
''' xFile.skc); the shipped database is put there for the test and whatever was there is put back.
''' </summary>
Public Class IdiomasTests

    <Fact>
    Public Sub LosTextosSeLeenEnDosIdiomas()
        Dim carpeta As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "belvovia-luft")
        Dim local As String = IO.Path.Combine(carpeta, "xFile.skc")
        Dim copia As String = local & ".datos.Tests"
        Dim nueva As Boolean = Not IO.Directory.Exists(carpeta)
        IO.Directory.CreateDirectory(carpeta)
        If IO.File.Exists(local) AndAlso Not IO.File.Exists(copia) Then IO.File.Move(local, copia)
        Try
            IO.File.Copy(BaseDatos.Shipped, local, True)

            Assert.Equal("Projects", New clsIdiomas("EN", "TEXTO").getListadoDT.Rows.Find("201")("texto"))
            Assert.Equal("Proyectos", New clsIdiomas("ES", "texto").getListadoDT.Rows.Find("201")("texto"))
            Assert.Equal("Impulsión", New clsIdiomas("ES", "frmDQJ").getListadoDT.Rows.Find("btnImpulsion")("texto"))
        Finally
            IO.File.Delete(local)
            If IO.File.Exists(copia) Then IO.File.Move(copia, local)
            If nueva Then IO.Directory.Delete(carpeta)
        End Try
    End Sub

End Class
