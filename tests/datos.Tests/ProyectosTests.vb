Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos

Public Class ProyectosTests

    <Fact>
    Public Sub UnProyectoGuardadoSeLeeConSusLineasYDocumentos()
        Using bd As New BaseDatos
            ' Id 0 starts a new project. setDatos inserts it, and the new Id is then read back
            ' through getParametro.
            Dim proyecto As New clsProyectos(bd.Disco, 0)
            proyecto.setParametro("PROYECTO", "Oficinas Norte")
            proyecto.setParametro("FECHA", New Date(2024, 3, 5))
            proyecto.setDatos()
            ' Lines and documents are tied to the project only through ID_PROYECTO.
            Dim idProyecto As Integer = proyecto.getParametro("Id")

            Dim linea As New clsProyectoLineas(bd.Disco, 0)
            linea.setParametro("ID_PROYECTO", idProyecto)
            linea.setParametro("ARTICULO", "DQJ-SL 600")
            linea.setParametro("UNIDADES", 4.0)
            linea.setDatos()

            Dim documento As New clsProyectoDocumentos(bd.Disco, 0)
            documento.setParametro("ID_PROYECTO", idProyecto)
            documento.setParametro("NOMBRE", "plano.pdf")
            documento.setDatos()

            ' The project is read back by its Id. Parameters set in capitals are read in mixed
            ' case, so parameter names must not depend on case.
            Dim leido As New clsProyectos(bd.Disco, idProyecto)
            Assert.Equal("Oficinas Norte", leido.getParametro("Proyecto"))
            Assert.Equal(New Date(2024, 3, 5), leido.getParametro("Fecha"))

            ' The group classes return only the rows whose project matches the Id they are given.
            Dim lineas As DataTable = New clsGrpProyectoLineas(bd.Disco, idProyecto).getDataTable
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal("DQJ-SL 600", lineas.Rows(0)("Articulo"))
            Assert.Equal(4.0, lineas.Rows(0)("Unidades"))

            ' getListadoOBJ gives one clsProyectoDocumentos per row, so item 0 is the single
            ' document saved above.
            Dim documentos As ArrayList = New clsGrpProyectoDocumentos(bd.Disco, idProyecto).getListadoOBJ
            Assert.Equal("plano.pdf", CType(documentos(0), clsProyectoDocumentos).getParametro("Nombre"))
        End Using
    End Sub

    <Fact>
    Public Sub BorrarUnProyectoBorraSusLineasYDocumentos()
        Using bd As New BaseDatos
            Dim proyecto As New clsProyectos(bd.Disco, 0)
            proyecto.setParametro("PROYECTO", "Hotel")
            proyecto.setDatos()
            Dim idProyecto As Integer = proyecto.getParametro("Id")
            ' Two lines with no other fields and two documents are attached, so the delete must
            ' reach several rows in each child table.
            For i As Integer = 1 To 2
                Dim linea As New clsProyectoLineas(bd.Disco, 0)
                linea.setParametro("ID_PROYECTO", idProyecto)
                linea.setDatos()
                Dim documento As New clsProyectoDocumentos(bd.Disco, 0)
                documento.setParametro("ID_PROYECTO", idProyecto)
                documento.setParametro("NOMBRE", "doc" & i & ".pdf")
                documento.setDatos()
            Next

            ' Only the project itself is deleted; its lines and documents must go with it.
            Call New clsProyectos(bd.Disco, idProyecto).eliminar()

            ' Without an Id the groups list whole tables, so these zero counts show that no
            ' project, line or document is left anywhere.
            Assert.Equal(0, New clsGrpProyecto(bd.Disco).getDataTable.Rows.Count)
            Assert.Equal(0, New clsGrpProyectoLineas(bd.Disco).getDataTable.Rows.Count)
            Assert.Equal(0, New clsGrpProyectoDocumentos(bd.Disco).getDataTable.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UnProyectoLeidoPorSuNombreSeGuardaSobreSiMismo()
        Using bd As New BaseDatos
            Dim proyecto As New clsProyectos(bd.Disco, 0)
            proyecto.setParametro("PROYECTO", "Hotel")
            proyecto.setParametro("FECHA", New Date(2024, 3, 5))
            proyecto.setDatos()

            ' The project is loaded by its name instead of its Id. Saving it must update the same
            ' row rather than insert a second Hotel.
            Dim porNombre As New clsProyectos(bd.Disco, "Hotel")
            porNombre.setParametro("FECHA", New Date(2024, 4, 9))
            porNombre.setDatos()

            Dim proyectos As DataTable = New clsGrpProyecto(bd.Disco).getDataTable
            Assert.Equal(1, proyectos.Rows.Count)
            ' One row with the April date shows that the second save overwrote the first.
            Assert.Equal(New Date(2024, 4, 9), proyectos.Rows(0)("Fecha"))
        End Using
    End Sub

    ''' <summary>
    ''' The copy of projects into a new database (frmContainer.revisaDatos) hands over every column
    ''' of the old rows, also those the table does not have, and each copy takes a new Id.
    ''' </summary>
    <Fact>
    Public Sub UnaCopiaTomaIdNuevoEIgnoraLasColumnasQueLaTablaNoTiene()
        Using bd As New BaseDatos
            ' With no Id given the object also starts as new, so setDatos inserts it.
            Dim original As New clsProyectos(bd.Disco)
            original.setParametro("PROYECTO", "Original")
            original.setDatos()

            Dim copia As New clsProyectos(bd.Disco)
            ' The copy is handed the original's Id and a CABECERA value the table lacks. setDatos
            ' must drop the unknown column and still insert the row.
            copia.setParametro("ID", original.getParametro("ID"))
            copia.setParametro("PROYECTO", "Copia")
            copia.setParametro("CABECERA", True)
            copia.setDatos()

            ' The copy takes the next Id, for example 6 when the original got 5, and both rows
            ' remain.
            Assert.Equal(original.getParametro("ID") + 1, copia.getParametro("ID"))
            Assert.Equal(2, New clsGrpProyecto(bd.Disco).getDataTable.Rows.Count)
        End Using
    End Sub

End Class
