Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos

Public Class BloqueosTests

    <Fact>
    Public Sub UnBloqueoSeTomaYSeLibera()
        Using bd As New BaseDatos
            ' With Id 0 the lock starts empty, and setDatos stores its three parameters as a new
            ' row.
            Dim bloqueo As New clsBloqueo(bd.Disco, 0)
            bloqueo.setParametro("FILE", "tbl_Proyectos")
            bloqueo.setParametro("RECNO", 7)
            bloqueo.setParametro("USUARIO", "ana(10.0.0.5)")
            bloqueo.setDatos()

            ' The table name is looked up in capitals although it was stored in mixed case, so the
            ' lookup must not depend on case.
            Dim tomado As New clsBloqueo(bd.Disco, "TBL_PROYECTOS", 7)
            Assert.Equal(1, tomado.getDataTable.Rows.Count)
            Assert.Equal("ana(10.0.0.5)", tomado.getParametro("USUARIO"))

            ' The lock is released through the group of locks held by that user, which deletes
            ' each one.
            For Each b As clsBloqueo In New clsGrpBloqueos(bd.Disco, "ana(10.0.0.5)").getListadoOBJ
                b.eliminar()
            Next
            ' After release, the lookup by table and record finds no row.
            Assert.Equal(0, New clsBloqueo(bd.Disco, "tbl_Proyectos", 7).getDataTable.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub UnBloqueoNuevoSeGuardaDosVecesYSeLiberaConElMismoObjeto()
        Using bd As New BaseDatos
            Dim bloqueo As New clsBloqueo(bd.Disco, 0)
            bloqueo.setParametro("FILE", "tbl_Proyectos")
            bloqueo.setParametro("RECNO", 7)
            bloqueo.setParametro("USUARIO", "ana(10.0.0.5)")
            bloqueo.setDatos()
            bloqueo.setParametro("USUARIO", "eva(10.0.0.6)")
            ' A second save from the same object must update the row it first inserted rather than
            ' add another one. The count of 1 below checks this.
            bloqueo.setDatos()

            Dim tomado As New clsBloqueo(bd.Disco, "tbl_Proyectos", 7)
            Assert.Equal(1, tomado.getDataTable.Rows.Count)
            Assert.Equal("eva(10.0.0.6)", tomado.getParametro("USUARIO"))

            ' eliminar on the object that saved twice removes the row, so the object must still
            ' point at its stored row.
            bloqueo.eliminar()
            Assert.Equal(0, New clsBloqueo(bd.Disco, "tbl_Proyectos", 7).getDataTable.Rows.Count)
        End Using
    End Sub

End Class
