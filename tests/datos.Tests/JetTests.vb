Imports belvovia.datos.BD
Imports belvovia.datos.Excepcion

''' <summary>
''' The Jet SQL and connection strings that clsDatos sends, run on the stand-in.
''' </summary>
Public Class JetTests

    <Fact>
    Public Sub SelectTopYParametrosPosicionales()
        Using bd As New BaseDatos
            Dim datos As New clsDatos(bd.Disco)
            ' The two ? markers take the array's values by position, so idioma = ES and parte =
            ' TEXTO. TOP 3 caps the result at three rows.
            Dim ds As DataSet = datos.SQL_Consultar("SELECT TOP 3 obj FROM tbl_Idiomas WHERE idioma = ? AND parte = ? ORDER BY obj", "T", False, , New Object() {"ES", "TEXTO"})
            Assert.Equal(3, ds.Tables(0).Rows.Count)
            ' numero holds the row count of the last query.
            Assert.Equal(3, datos.numero)
            Assert.Equal(1, datos.ultimoID("Id", "tbl_Proyectos"))
        End Using
    End Sub

    <Fact>
    Public Sub UnaBaseDeDatosQueNoExisteEsUnError()
        Using bd As New BaseDatos
            Dim falta As String = bd.Disco.Replace("xFile.skc", "nFile.skc")
            ' Opening a missing file throws clsError, and the next assertion checks that the
            ' attempt did not create the file.
            Assert.Throws(Of clsError)(Function() New clsDatos(falta))
            Assert.False(IO.File.Exists(falta))
        End Using
    End Sub

End Class
