' Builds and persists project documents and project lines through data-layer objects, which are
' created per call from the Disco string given to each constructor. Before a record is saved,
' FichaDoc or FichaLin must be called: it fills a private one-row DataSet, and setDocumento or
' setLinea then copies that row into the data object and calls setDatos. Deletes first check the
' record lock through clsRed and do nothing on a locked record. Every method rethrows clsError
' unchanged and wraps any other exception in the class's single objError instance.
Imports belvovia.datos


''' <summary>
''' Works on one project document at a time; state set by FichaDoc stays in ds until the next
''' FichaDoc call.
''' </summary>
Public Class clsDocumento

    ''' <summary>
    ''' Holds the single-row table built by FichaDoc; it stays Nothing until FichaDoc runs, so
    ''' setDocumento fails before then.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' One shared instance per object: each wrapped exception overwrites its Excepcion and throws
    ''' the same object again.
    ''' </summary>
    Protected objError As New datos.Excepcion.clsError
    Private miRed As catalogo.clases.clsRed
    Private modProyecto As clsProyecto
    Protected Disco As String

    ''' <summary>
    ''' Both helpers get the same Disco string, so project locks and record locks work against the
    ''' same data source as the document objects.
    ''' </summary>
    Public Sub New(Disco As String)
        Me.disco = Disco

        modProyecto = New clsProyecto(Me.disco)
        miRed = New catalogo.clases.clsRed(Me.disco)
    End Sub

    ''' <summary>
    ''' Replaces ds with a fresh DataSet each call, so only the latest document data reaches
    ''' setDocumento.
    ''' </summary>
    Public Sub FichaDoc(id As Integer, Id_Proyecto As Integer, Nombre As String, NombreDesc As String, Descripcion As String, Tipo As Integer, Tamano As Integer,
                   Ruta As String, Fecha As Date)

        Try

            ds = New DataSet

            Dim dtDocumentoS As DataTable = New DataTable("DocumentoS")
            Dim colId As DataColumn = New DataColumn("Id", GetType(Integer))
            dtDocumentoS.Columns.Add(colId)
            Dim colIdProyecto As DataColumn = New DataColumn("Id_Proyecto", GetType(Integer))
            dtDocumentoS.Columns.Add(colIdProyecto)
            Dim colNombre As DataColumn = New DataColumn("Nombre", GetType(String))
            dtDocumentoS.Columns.Add(colNombre)
            Dim colNombreDesc As DataColumn = New DataColumn("NombreDesc", GetType(String))
            dtDocumentoS.Columns.Add(colNombreDesc)
            Dim colDescripcion As DataColumn = New DataColumn("Descripcion", GetType(String))
            dtDocumentoS.Columns.Add(colDescripcion)
            Dim colTipo As DataColumn = New DataColumn("Tipo", GetType(Integer))
            dtDocumentoS.Columns.Add(colTipo)
            ' Tamano arrives as Integer but is stored as Double, so 2048 becomes 2048.0 in the
            ' row.
            Dim colTamano As DataColumn = New DataColumn("Tamano", GetType(Double))
            dtDocumentoS.Columns.Add(colTamano)
            Dim colRuta As DataColumn = New DataColumn("Ruta", GetType(String))
            dtDocumentoS.Columns.Add(colRuta)
            ' The column is String, so the Date parameter is stored as text when assigned to
            ' row(8).
            Dim ColFecha As DataColumn = New DataColumn("Fecha", GetType(String))
            dtDocumentoS.Columns.Add(ColFecha)
            dtDocumentoS.AcceptChanges()
            ds.Tables.Add(dtDocumentoS)

            ' Values are placed by index, so their order must match the order the columns were
            ' added; inserting a column shifts every later index.
            Dim row As DataRow = ds.Tables(0).NewRow
            row(0) = id
            row(1) = Id_Proyecto
            row(2) = Nombre
            row(3) = NombreDesc
            row(4) = Descripcion
            row(5) = Tipo
            row(6) = Tamano
            row(7) = Ruta
            row(8) = Fecha

            ds.Tables(0).Rows.Add(row)
            ' After AcceptChanges the row's state is Unchanged rather than Added.
            ds.AcceptChanges()

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Locks the project first and tries the document record only when that lock succeeds, so a
    ''' failed project lock returns False without touching the record.
    ''' </summary>
    Public Function lockDocumento(ByVal idProyecto As Integer, ByVal idDocumento As Integer) As Boolean
        Try
            ' Bloqueamos el proyecto
            If modProyecto.lockProyecto(idProyecto) Then

                ' Bloqueamos documentos
                Return miRed.recLock(idDocumento, "tbl_Proyectos_Documentos")

            End If

            Return False
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function
#Region "unLockDocumentos"
    ''' <summary>
    ''' If the project unlock returns False, the record is not unlocked and the result stays at the
    ''' Boolean default, False.
    ''' </summary>
    Public Function unlockDocumento(ByVal idProyecto As Integer, ByVal idDocumento As Integer) As Boolean
        Try
            ' Desbloqueamos el proyecto
            If modProyecto.unlockProyecto(idProyecto) Then
                ' Desbloqueamos documentos
                unlockDocumento = miRed.unRecLock(idDocumento, "tbl_Proyectos_Documentos")

            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Returns the group object's table itself, not a copy, so a caller's changes affect that
    ''' table.
    ''' </summary>
    Public Function DocumentoProyecto(ByVal IdProyecto As Integer) As DataTable

        Dim dtResultado As DataTable = New DataTable
        Try
            With New datos.Aplicacion.Grupos.clsGrpProyectoDocumentos(disco, IdProyecto)
                dtResultado = .getDataTable

            End With

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

        Return dtResultado
    End Function


    Public Function getDocumento(ByVal IdDocumento As Integer) As DataSet
        Dim dsResultado As DataSet = New DataSet

        Try
            Dim ObjetoF As datos.Aplicacion.clsProyectoDocumentos

            ObjetoF = New datos.Aplicacion.clsProyectoDocumentos(disco, IdDocumento)

            With ObjetoF
                ' Copy gives the caller a separate table with the same rows, so the new DataSet
                ' does not share the data object's table.
                dsResultado.Tables.Add(.getDataTable.Copy)

            End With

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
        Return dsResultado
    End Function
    ''' <summary>
    ''' Requires FichaDoc to have run; IdDocumento picks the record the data object is created for,
    ''' and the returned text is whatever the object reports as Id after saving.
    ''' </summary>
    Public Function setDocumento(ByVal IdDocumento As Integer) As String
        Dim resultado As String = ""
        Dim ObjetoDocumento As datos.Aplicacion.clsProyectoDocumentos

        Try

            ObjetoDocumento = New datos.Aplicacion.clsProyectoDocumentos(disco, IdDocumento)

            With ObjetoDocumento
                Dim columna As DataColumn
                ' Each column name is passed upper-cased, for example Id_Proyecto as ID_PROYECTO,
                ' with its value taken from the single row.
                For Each columna In ds.Tables(0).Columns
                    .setParametro(columna.ColumnName.ToUpper, ds.Tables(0).Rows(0)(columna))
                Next
                .setDatos()
                ' Reads the Id back after setDatos, so the caller gets the stored record's
                ' identifier as a string.
                resultado = .getParametro("Id")

            End With

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

        Return resultado

    End Function

    Public Function delDocumento(ByVal IdDocumento As Integer) As Integer

        Dim dsResultado As DataSet = New DataSet
        Dim ObjetoF As datos.Aplicacion.clsProyectoDocumentos

        Try
            ' A locked record is left alone and 0 is returned; otherwise the record is deleted and
            ' its own id returned, so 0 means nothing was deleted.
            If miRed.BloqueadaFicha(IdDocumento, "tbl_Proyectos_Documentos") = False Then


                ObjetoF = New datos.Aplicacion.clsProyectoDocumentos(disco, IdDocumento)

                With ObjetoF
                    .eliminar()

                End With
                Return IdDocumento
            Else
                Return 0
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

    Public Function buscaDocumento(ByVal Documento As Integer) As Integer
        Try
            Dim ObjetoFotos As datos.Aplicacion.clsProyectoDocumentos

            ' A clsError from the constructor is taken as "not found" and returns 0, while other
            ' failures go to the outer handlers.
            Try
                ObjetoFotos = New datos.Aplicacion.clsProyectoDocumentos(disco, Documento)
            Catch ex As datos.Excepcion.clsError

                Return 0
            End Try

            With ObjetoFotos
                ' Returns the ID of the first row, converted to Integer; an empty table makes
                ' Rows(0) throw, and that error is wrapped in objError.
                Return .getDataTable.Rows(0).Item("ID")
            End With


        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function
    'Existe el documento
    Public Function okDocumento(ByVal Id As Integer) As Boolean
        Dim Respuesta As Boolean
        ' Existence is judged only by buscaDocumento returning non-zero; for example
        ' buscaDocumento(15) returning 15 gives True, returning 0 gives False.
        If Me.buscaDocumento(Id) = 0 Then
            Respuesta = False
        Else
            Respuesta = True
        End If
        Return Respuesta
    End Function

End Class


''' <summary>
''' Same pattern as clsDocumento for project lines, with its own DataSet, error object and helpers.
''' </summary>
Public Class clsLineas

    Private ds As DataSet
    Protected objError As New datos.Excepcion.clsError
    Private miRed As catalogo.clases.clsRed
    Private modProyecto As clsProyecto
    Protected Disco As String
    Public Sub New(Disco As String)
        Me.disco = Disco

        modProyecto = New clsProyecto(Me.disco)
        miRed = New catalogo.clases.clsRed(Me.disco)
    End Sub
    ''' <summary>
    ''' Builds a fresh one-row, fifteen-column DataSet; comercialTexto defaults to an empty string
    ''' when omitted.
    ''' </summary>
    Sub FichaLin(ByVal id As Integer, Id_Proyecto As Integer, Pos1 As String, Pos2 As String, Articulo As String, Descripcion As String, Unidades As Double, Precio As Double,
                 Grupo As String, Observaciones As String, Xml As String, tecnico As String, tecnicoTexto As String, Optional comercialTexto As String = "")

        Try

            ds = New DataSet

            Dim dtLineaS As DataTable = New DataTable("LINEAS")
            Dim colId As DataColumn = New DataColumn("Id", GetType(Integer))
            dtLineaS.Columns.Add(colId)
            Dim colIdProyecto As DataColumn = New DataColumn("Id_Proyecto", GetType(Integer))
            dtLineaS.Columns.Add(colIdProyecto)
            Dim colPos1 As DataColumn = New DataColumn("Pos1", GetType(String))
            dtLineaS.Columns.Add(colPos1)
            Dim colPos2 As DataColumn = New DataColumn("Pos2", GetType(String))
            dtLineaS.Columns.Add(colPos2)
            Dim colArticulo As DataColumn = New DataColumn("Articulo", GetType(String))
            dtLineaS.Columns.Add(colArticulo)
            Dim colDescripcion As DataColumn = New DataColumn("Descripcion", GetType(String))
            dtLineaS.Columns.Add(colDescripcion)
            Dim colUnidades As DataColumn = New DataColumn("Unidades", GetType(Double))
            dtLineaS.Columns.Add(colUnidades)
            Dim colPrecio As DataColumn = New DataColumn("Precio", GetType(Double))
            dtLineaS.Columns.Add(colPrecio)
            Dim colGrupo As DataColumn = New DataColumn("Grupo", GetType(String))
            dtLineaS.Columns.Add(colGrupo)
            Dim ColObservaciones As DataColumn = New DataColumn("Observaciones", GetType(String))
            dtLineaS.Columns.Add(ColObservaciones)
            Dim ColXml As DataColumn = New DataColumn("Xml", GetType(String))
            dtLineaS.Columns.Add(ColXml)
            Dim coltecnico As DataColumn = New DataColumn("tecnico", GetType(String))
            dtLineaS.Columns.Add(coltecnico)
            Dim colTecnicoTexto As DataColumn = New DataColumn("tecnicoTexto", GetType(String))
            dtLineaS.Columns.Add(colTecnicoTexto)

            ' The version column has no parameter; FichaLin fills it from
            ' Application.ProductVersion, the running application's version.
            Dim colVersion As DataColumn = New DataColumn("version", GetType(String))
            dtLineaS.Columns.Add(colVersion)

            Dim colcomercialTexto As DataColumn = New DataColumn("comercialTexto", GetType(String))
            dtLineaS.Columns.Add(colcomercialTexto)



            dtLineaS.AcceptChanges()
            ds.Tables.Add(dtLineaS)


            ' Index order again must follow column order: index 13 is version and 14 is
            ' comercialTexto.
            Dim row As DataRow = ds.Tables(0).NewRow
            row(0) = id
            row(1) = Id_Proyecto
            row(2) = Pos1
            row(3) = Pos2
            row(4) = Articulo
            row(5) = Descripcion
            row(6) = Unidades
            row(7) = Precio
            row(8) = Grupo
            row(9) = Observaciones
            row(10) = Xml
            row(11) = tecnico
            row(12) = tecnicoTexto
            row(13) = Application.ProductVersion
            row(14) = comercialTexto


            ds.Tables(0).Rows.Add(row)
            ds.AcceptChanges()

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Returns the group object's table directly, as DocumentoProyecto does for documents.
    ''' </summary>
    Public Function lineasProyecto(ByVal IdProyecto As Integer) As DataTable
        Dim dtResultado As DataTable = New DataTable
        Try
            With New datos.Aplicacion.Grupos.clsGrpProyectoLineas(disco, IdProyecto)
                dtResultado = .getDataTable

            End With

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

        Return dtResultado
    End Function

    ' Funcion que retorna una linea
    Public Function getLinea(ByVal IdLinea As Integer) As DataSet
        Dim dsResultado As DataSet = New DataSet

        Try
            Dim ObjetoF As datos.Aplicacion.clsProyectoLineas

            ObjetoF = New datos.Aplicacion.clsProyectoLineas(disco, IdLinea)

            With ObjetoF
                ' The copy keeps the returned DataSet separate from the line object's own table.
                dsResultado.Tables.Add(.getDataTable.Copy)

            End With

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
        Return dsResultado
    End Function


    ' Funcion que graba o actualiza una linea
    Public Function setLinea(ByVal IdLinea As Integer) As String
        Dim resultado As String = ""
        Dim ObjetoLinea As datos.Aplicacion.clsProyectoLineas

        Try

            ObjetoLinea = New datos.Aplicacion.clsProyectoLineas(disco, IdLinea)

            With ObjetoLinea
                Dim columna As DataColumn
                ' Requires FichaLin first; every column, including version, is sent upper-cased as
                ' a parameter before setDatos.
                For Each columna In ds.Tables(0).Columns
                    .setParametro(columna.ColumnName.ToUpper, ds.Tables(0).Rows(0)(columna))
                Next

                .setDatos()

                resultado = .getParametro("Id")

            End With

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            Me.objError.Excepcion = ex
            Throw Me.objError
        End Try

        Return resultado

    End Function


    ' Funcion que elimina una linea
    Public Function delLinea(ByVal IdLinea As Integer) As Integer

        Dim dsResultado As DataSet = New DataSet
        Dim ObjetoF As datos.Aplicacion.clsProyectoLineas

        Try
            ' Returns 0 without deleting when the line record is locked, else deletes and returns
            ' IdLinea.
            If miRed.BloqueadaFicha(IdLinea, "tbl_Proyectos_Lineas") = False Then


                ObjetoF = New datos.Aplicacion.clsProyectoLineas(disco, IdLinea)

                With ObjetoF
                    .eliminar()

                End With
                Return IdLinea
            Else
                Return 0
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

    ' Funcion que Devuelve el id de la linea
    Public Function buscaLinea(ByVal Linea As Integer) As Integer
        Try
            Dim ObjetoFotos As datos.Aplicacion.clsProyectoLineas

            ' A clsError while loading the line means "no such line" and yields 0.
            Try
                ObjetoFotos = New datos.Aplicacion.clsProyectoLineas(disco, Linea)
            Catch ex As datos.Excepcion.clsError

                Return 0
            End Try

            With ObjetoFotos
                ' The result is the first row's ID; an empty table throws and is wrapped in
                ' objError.
                Return .getDataTable.Rows(0).Item("ID")
            End With


        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

    'Existe la linea
    Public Function okLinea(ByVal Id As Integer) As Boolean
        Dim Respuesta As Boolean
        ' True only when buscaLinea returns a non-zero id.
        If Me.buscaLinea(Id) = 0 Then
            Respuesta = False
        Else
            Respuesta = True
        End If

        Return Respuesta
    End Function


    ''' <summary>
    ''' Unlike lockDocumento, only the line record is locked; idProyecto is not passed to any lock
    ''' here.
    ''' </summary>
    Public Function lockLinea(ByVal idProyecto As Integer, ByVal idlinea As Integer) As Boolean
        Try

            Return miRed.recLock(idlinea, "tbl_Proyectos_Lineas")

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function
    ' UnLock 
    Public Function unlockLinea(ByVal idProyecto As Integer, ByVal idlinea As Integer) As Boolean
        Try

            ' Releases only the line record lock, leaving any project lock as it was.
            Return miRed.unRecLock(idlinea, "tbl_Proyectos_Lineas")

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function
End Class
