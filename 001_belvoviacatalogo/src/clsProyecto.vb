' Builds, saves, reads, deletes and locks project records, using the clsProyectos and clsGrp* data
' classes and a clsRed helper, all opened on the same disco value given to the constructor. To
' save a header, FichaCab must run first: it fills the shared ds field with a one-row PROYECTOS
' table, and setCabecera then copies that row into a clsProyectos object and calls setDatos. If
' setCabecera runs before FichaCab, ds is Nothing and the resulting error is wrapped and thrown.
' The read methods copy the data classes' tables into new DataSets. Locking and the lock check in
' delProyecto both use the table name "tbl_Proyectos". Every method rethrows clsError as it is;
' any other exception is stored in objError.Excepcion and objError is thrown.
Imports belvovia.datos
Imports belvovia.datos.Aplicacion
Imports belvovia.catalogo.clases
Imports belvovia.datos.Aplicacion.Grupos


Public Class clsProyecto
    ''' <summary>
    ''' Holds the header that FichaCab builds and setCabecera reads. It stays Nothing until FichaCab
    ''' has run, and each FichaCab call replaces it.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' One instance per clsProyecto. Every generic catch overwrites its Excepcion property and
    ''' throws this same object, so callers only ever receive clsError.
    ''' </summary>
    Protected objError As New belvovia.datos.Excepcion.clsError
    Private miRed As clsRed
    ''' <summary>
    ''' Passed unchanged to every data class constructor and to clsRed, so all reads and writes of
    ''' one clsProyecto go through the same source.
    ''' </summary>
    Protected disco As String

    Public Sub New(ByVal disco As String)
        Me.disco = disco
        miRed = New clsRed(Me.disco)
    End Sub

    ''' <summary>
    ''' Stages one project header in memory and saves nothing. Column order and parameter order must
    ''' match, because the row is filled by position. For example, the thirteenth parameter
    ''' C_MachtCode goes to row(12), which is the thirteenth column added below, "C_MachtCode".
    ''' </summary>
    Public Sub FichaCab(ByVal id As Integer, _
                      ByVal Fecha As Date, _
                      ByVal Proyecto As String, _
                      ByVal Observaciones As String, _
                      ByVal MachtCode As String, _
                      ByVal Nombre As String, _
                      ByVal Direccion As String, _
                      ByVal CPostal As String, _
                      ByVal Poblacion As String, _
                      ByVal Provincia As String, _
                      ByVal CPais As String, _
                      ByVal Pais As String, _
                       ByVal C_MachtCode As String, _
                      ByVal C_Nombre As String, _
                      ByVal C_Direccion As String, _
                      ByVal C_CP As String, _
                      ByVal C_Poblacion As String, _
                      ByVal C_Provincia As String, _
                      ByVal C_CPais As String, _
                      ByVal C_Pais As String, _
                        ByVal C_CPAP As String, _
                      ByVal C_AP As String, _
                      ByVal C_Telefono As String, _
                        ByVal C_Fax As String, _
                        ByVal C_Movil As String, _
                        ByVal C_Mail As String)
        Try
            ds = New DataSet
            ' setCabecera passes these column names, uppercased, as parameter names. Renaming a
            ' column therefore changes the parameter that clsProyectos receives.
            Dim dt As New DataTable("PROYECTOS")
            With dt.Columns
                Dim id_Ap As DataColumn = New DataColumn("Id", GetType(System.Int32))
                .Add(id_Ap)
                Dim Fecha_Ap As DataColumn = New DataColumn("Fecha", GetType(System.DateTime))
                .Add(Fecha_Ap)
                Dim Ap_Proyecto As DataColumn = New DataColumn("Proyecto", GetType(System.String))
                .Add(Ap_Proyecto)
                Dim Ap_Observaciones As DataColumn = New DataColumn("Observaciones", GetType(System.String))
                .Add(Ap_Observaciones)
                Dim Ap_MachtCode As DataColumn = New DataColumn("MachtCode", GetType(System.String))
                .Add(Ap_MachtCode)
                Dim Ap_Nombre As DataColumn = New DataColumn("Nombre", GetType(System.String))
                .Add(Ap_Nombre)
                Dim Ap_Direccion As DataColumn = New DataColumn("Direccion", GetType(System.String))
                .Add(Ap_Direccion)
                Dim Ap_CPostal As DataColumn = New DataColumn("CPostal", GetType(System.String))
                .Add(Ap_CPostal)
                Dim Ap_Poblacion As DataColumn = New DataColumn("Poblacion", GetType(System.String))
                .Add(Ap_Poblacion)
                Dim Ap_Provincia As DataColumn = New DataColumn("Provincia", GetType(System.String))
                .Add(Ap_Provincia)
                Dim Ap_CPais As DataColumn = New DataColumn("CPais", GetType(System.String))
                .Add(Ap_CPais)
                Dim Ap_Pais As DataColumn = New DataColumn("Pais", GetType(System.String))
                .Add(Ap_Pais)
                Dim C_Ap_MachtCode As DataColumn = New DataColumn("C_MachtCode", GetType(System.String))
                .Add(C_Ap_MachtCode)
                Dim C_Ap_Nombre As DataColumn = New DataColumn("C_Nombre", GetType(System.String))
                .Add(C_Ap_Nombre)
                Dim C_Ap_Direccion As DataColumn = New DataColumn("C_Direccion", GetType(System.String))
                .Add(C_Ap_Direccion)
                Dim C_Ap_CP As DataColumn = New DataColumn("C_CP", GetType(System.String))
                .Add(C_Ap_CP)
                Dim C_Ap_Poblacion As DataColumn = New DataColumn("C_Poblacion", GetType(System.String))
                .Add(C_Ap_Poblacion)
                Dim C_Ap_Provincia As DataColumn = New DataColumn("C_Provincia", GetType(System.String))
                .Add(C_Ap_Provincia)
                Dim C_Ap_CPais As DataColumn = New DataColumn("C_CPais", GetType(System.String))
                .Add(C_Ap_CPais)
                Dim C_Ap_Pais As DataColumn = New DataColumn("C_Pais", GetType(System.String))
                .Add(C_Ap_Pais)
                Dim C_Ap_CPAP As DataColumn = New DataColumn("C_CPAP", GetType(System.String))
                .Add(C_Ap_CPAP)
                Dim C_Ap_AP As DataColumn = New DataColumn("C_AP", GetType(System.String))
                .Add(C_Ap_AP)
                Dim C_Ap_Telefono As DataColumn = New DataColumn("C_Telefono", GetType(System.String))
                .Add(C_Ap_Telefono)
                Dim C_Ap_Fax As DataColumn = New DataColumn("C_Fax", GetType(System.String))
                .Add(C_Ap_Fax)
                Dim C_Ap_Movil As DataColumn = New DataColumn("C_Movil", GetType(System.String))
                .Add(C_Ap_Movil)
                Dim C_Ap_Mail As DataColumn = New DataColumn("C_Mail", GetType(System.String))
                .Add(C_Ap_Mail)
            End With

            dt.AcceptChanges()
            ds.Tables.Add(dt)
            ' Values are assigned by index, not by name. Inserting or moving a column above would
            ' shift every later value into the wrong column without any error, as long as the
            ' types still convert.
            Dim row As DataRow = ds.Tables(0).NewRow
            row(0) = id
            row(1) = Fecha
            row(2) = Proyecto
            row(3) = Observaciones
            row(4) = MachtCode
            row(5) = Nombre
            row(6) = Direccion
            row(7) = CPostal
            row(8) = Poblacion
            row(9) = Provincia
            row(10) = CPais
            row(11) = Pais
            row(12) = C_MachtCode
            row(13) = C_Nombre
            row(14) = C_Direccion
            row(15) = C_CP
            row(16) = C_Poblacion
            row(17) = C_Provincia
            row(18) = C_CPais
            row(19) = C_Pais
            row(20) = C_CPAP
            row(21) = C_AP
            row(22) = C_Telefono
            row(23) = C_Fax
            row(24) = C_Movil
            row(25) = C_Mail

            ds.Tables(0).Rows.Add(row)
            ' Marks the staged row Unchanged instead of Added. setCabecera reads it by position
            ' and ignores its row state.
            ds.AcceptChanges()
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Returns the DataSet built by clsGrpProyecto.getListadoDS. The empty DataSet created first is
    ''' replaced, so it only matters if that call is never reached.
    ''' </summary>
    Public Function listaProyectos() As DataSet
        Dim MyDataSet As New DataSet
        Try
            MyDataSet = New clsGrpProyecto(disco).getListadoDS
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

        Return MyDataSet
    End Function


    ''' <summary>
    ''' Returns one project's header in a new DataSet. The table is copied because a DataTable can
    ''' belong to only one DataSet, and adding the data object's own table could fail if it is
    ''' already owned elsewhere.
    ''' </summary>
    Public Function getCabecera(ByVal IdProyecto As Integer) As DataSet
        Dim MyDataSet As New DataSet
        Try
            Dim proy As New clsProyectos(disco, IdProyecto)
            MyDataSet.Tables.Add(proy.getDataTable.Copy)
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

        Return MyDataSet
    End Function


    ''' <summary>
    ''' Requires FichaCab to have run. For each staged column it passes the uppercased name and the
    ''' value from the single row, for example "C_MACHTCODE" with the C_MachtCode argument. It then
    ''' saves with setDatos and returns the "Id" parameter, converted to String, as read back after
    ''' the save.
    ''' </summary>
    Public Function setCabecera(ByVal ID As Integer) As String
        Try
            Dim clsCab As New clsProyectos(disco, ID)
            ' Uses Rows(0) only, so the header staged by FichaCab is the only row that is ever
            ' sent.
            For Each c As DataColumn In ds.Tables(0).Columns
                clsCab.setParametro(c.ColumnName.ToUpper, ds.Tables(0).Rows(0)(c))
            Next

            clsCab.setDatos()

            setCabecera = clsCab.getParametro("Id")

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 without deleting when clsRed reports the record as locked in "tbl_Proyectos".
    ''' Otherwise it deletes the project and returns the id it was given, so callers tell the two
    ''' outcomes apart by the return value.
    ''' </summary>
    Public Function delProyecto(ByVal IdProyecto As Integer) As Integer
        Try

            If miRed.BloqueadaFicha(IdProyecto, "tbl_Proyectos") Then
                Return 0
            Else
                Dim clsCab As New clsProyectos(disco, IdProyecto)
                clsCab.eliminar()
                Return IdProyecto
            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

    ''' <summary>
    ''' Opens clsProyectos with the string and returns the "ID" of the first row it loads. If no
    ''' rows load, it returns 0 instead of failing.
    ''' </summary>
    Public Function buscaProyecto(ByVal proyecto As String) As Integer
        Try
            Dim clsCab As New clsProyectos(disco, proyecto)
            If clsCab.getDataTable.Rows.Count = 0 Then
                Return 0
            End If

            Return clsCab.getDataTable.Rows(0)("ID")

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

    ''' <summary>
    ''' Here a clsError thrown while constructing clsProyectos counts as "not found" and returns 0.
    ''' If construction succeeds but the table has no rows, Rows(0) throws. That error is not a
    ''' clsError, so it is wrapped and thrown instead of returning 0.
    ''' </summary>
    Public Function buscaProyecto(ByVal proyecto As Integer) As Integer
        Try
            Dim clsCab As clsProyectos
            Try
                clsCab = New clsProyectos(disco, proyecto)
            Catch ex As belvovia.datos.Excepcion.clsError
                Return 0
            End Try

            Return clsCab.getDataTable.Rows(0)("ID")

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function


    ''' <summary>
    ''' Returns True when the Integer overload of buscaProyecto finds a nonzero ID. Exceptions that
    ''' this overload rethrows, such as an empty-table error wrapped in objError, still reach the
    ''' caller rather than becoming False.
    ''' </summary>
    Public Function okProyecto(ByVal Id As Integer) As Boolean
        If buscaProyecto(Id) = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the result of clsRed.recLock for this id. It uses the same "tbl_Proyectos" name that
    ''' delProyecto checks, so a project locked here is the one delProyecto refuses to delete.
    ''' </summary>
    Public Function lockProyecto(ByVal id As Integer) As Boolean
        Try
            Return miRed.recLock(id, "tbl_Proyectos")
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function


    ''' <summary>
    ''' Releases the lock taken by lockProyecto on the same table name, returning clsRed's result.
    ''' </summary>
    Public Function unlockProyecto(ByVal id As Integer) As Boolean
        Try
            Return miRed.unRecLock(id, "tbl_Proyectos")
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function


    ''' <summary>
    ''' llena dataset con cabecera y lineas de proyecto (sin codigo)
    ''' </summary>
    ''' <param name="IdProyecto">identificador de proyecto</param>

    Public Function llenaProyecto(ByVal IdProyecto As Integer) As DataSet
        ' Table 0 is the header and table 1 is the lines. The column additions below rely on these
        ' positions, so the order of the two Tables.Add calls must not change.
        Try
            Dim MyDataSet As New DataSet("Proyecto")

            Dim micls0 As New clsProyectos(Me.disco, IdProyecto)
            MyDataSet.Tables.Add(micls0.getDataTable.Copy)

            Dim micls1 As New clsGrpProyectoLineas(Me.disco, IdProyecto)
            MyDataSet.Tables.Add(micls1.getDataTable.Copy)

            ' The three text columns are added empty (DBNull in every row) for the caller to fill.
            ' The copies are separate from the data objects, so nothing written to them is saved.
            MyDataSet.Tables(1).Columns.Add("Codigo", GetType(String))
            MyDataSet.Tables(1).Columns.Add("TextoCorto", GetType(String))
            MyDataSet.Tables(1).Columns.Add("TextoLargo", GetType(String))
            MyDataSet.Tables(1).AcceptChanges()

            ' CABECERA is added to the header table with no value set in any row.
            MyDataSet.Tables(0).Columns.Add("CABECERA", GetType(Boolean))
            MyDataSet.Tables(0).AcceptChanges()

            llenaProyecto = MyDataSet
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function


    ''' <summary>
    ''' Loads all projects and all lines, without filtering by id. When conDocu is True (the
    ''' default), a documents table is added as table 2. The same empty Codigo, TextoCorto and
    ''' TextoLargo columns go on table 1 and CABECERA on table 0, just as in the per-project
    ''' overload.
    ''' </summary>
    Public Function llenaProyecto(Optional ByVal conDocu As Boolean = True) As DataSet
        Try
            Dim proyDS As New DataSet("Proyecto")

            Dim micls0 As New clsGrpProyecto(Me.disco)
            proyDS.Tables.Add(micls0.getDataTable.Copy)

            Dim micls1 As New clsGrpProyectoLineas(Me.disco)
            proyDS.Tables.Add(micls1.getDataTable.Copy)
            ' With conDocu False the DataSet has only two tables, so callers must not index table
            ' 2 in that case.
            If conDocu Then
                Dim clsDocu As New clsGrpProyectoDocumentos(Me.disco)
                proyDS.Tables.Add(clsDocu.getDataTable().Copy())
            End If
            proyDS.Tables(1).Columns.Add("Codigo", GetType(String))
            proyDS.Tables(1).Columns.Add("TextoCorto", GetType(String))
            proyDS.Tables(1).Columns.Add("TextoLargo", GetType(String))
            proyDS.Tables(1).AcceptChanges()

            proyDS.Tables(0).Columns.Add("CABECERA", GetType(Boolean))
            proyDS.Tables(0).AcceptChanges()

            Return proyDS
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

End Class
