Imports Jet.OleDb
Imports belvovia.datos.Excepcion

Namespace BD
''' <summary>
''' Clase para gestionar las conexiones a la BD
''' Utiliza Excepcion > clsError
''' </summary>
Public Class clsDatos

    Protected miConexion As OleDbConnection                             'Objeto conexión a la BD
    Protected miComando As OleDbCommand = New OleDbCommand             'Objeto comando a ejecutar
    Protected miTransaccion As OleDbTransaction                        'Objeto para gestionar las transacciones

    ''' <summary>
    ''' One shared error object is overwritten on each failure, never cleared, and rethrown. The
    ''' description of Transaccion_INICIAR goes on a separate error object.
    ''' </summary>
    Protected objError As clsError = New clsError                       'Almacena el último error que se ha producido

    Private pathDatos As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\belvovia-luft"
    ''' <summary>
    ''' The default database sits under the common application data folder and is opened read-write.
    ''' </summary>
    Private miCadenaConexion As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathDatos & "\xFile.skc;Mode=ReadWrite"

    'Variables para el manejo de los NUMEROS POR TABLA...
    Public numero As Integer
    Public tipo As Integer


    ''' <summary>
    ''' Realiza la conexión al iniciarse
    ''' </summary>
    Sub New()
        ' A failed open throws clsError, so no instance exists without an open connection.
        Conectar()
    End Sub

    Sub New(ByVal file As String)

        miCadenaConexion = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathDatos & "\xFile.skc;Mode=ReadWrite"
        ' file is the full path of the database and replaces the default location.
        miCadenaConexion = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";Mode=ReadWrite"

        Conectar()
    End Sub

    Private Sub Conectar()
        Try
            ' A new connection object replaces the previous one on every call.
            miConexion = New OleDbConnection(miCadenaConexion)

            If miConexion.State = ConnectionState.Closed Then
                miConexion.Open()
            End If

        Catch ex As Exception
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = ex
            ' The cause is kept in Excepcion, not in InnerException.
            Throw (objError)
        End Try
    End Sub


#Region "Cerrar la conexion..."

    ''' <summary>
    ''' Afterwards the state is Closed. Only Transaccion_INICIAR reconnects.
    ''' </summary>
    Public Sub DesConectar()
        Try
            miConexion.Close()
            miConexion.Dispose()
        Catch ex As Exception
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = ex
            Throw (objError)
        End Try
    End Sub

#End Region

#Region "TRANSACCIONES"
    ''' <summary>
    ''' FINALIZAR and CANCELAR leave the connection closed, so it is reopened here.
    ''' </summary>
    Public Sub Transaccion_INICIAR()
        Try
            If miConexion.State = ConnectionState.Closed Then
                Conectar()
            End If
            If miConexion.State = ConnectionState.Open Then
                ' Every command issued after this line carries miTransaccion.
                miTransaccion = miConexion.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                Throw New System.Exception("Imposible realizar la transacción.")
            End If
        Catch ex As Exception
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = ex
            Dim errInicio As clsError = New clsError
            errInicio.laDescripcion = "No se han podido iniciar las transacciones."
            errInicio.MsgAnexo = "modulo BD"
            errInicio.Excepcion = ex
            Throw (errInicio)
        End Try
    End Sub

    ''' <summary>
    ''' Without Transaccion_INICIAR, miTransaccion is Nothing and the resulting exception passes
    ''' through unwrapped. Finally still closes the connection, and closing it twice is allowed.
    ''' </summary>
    Public Sub Transaccion_CANCELAR()
        Try
            miTransaccion.Rollback()
            miConexion.Close()
        Catch exc As OleDbException
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = exc
            Throw (objError)
        Finally
            'Sin storn, ejecuta cuando corresponda la salida del Try.
            miConexion.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Commits and then always closes the connection, even when the commit fails. After this, only
    ''' Transaccion_INICIAR reopens it; the SQL_ methods throw until then.
    ''' </summary>
    Public Sub Transaccion_FINALIZAR()
        Try
            miTransaccion.Commit()
        Catch exc As OleDbException
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = exc
            Throw (objError)
        Finally
            'Sin storn, ejecuta cuando corresponda la salida del Try.
            miConexion.Close()
        End Try
    End Sub

#End Region

    Public Function dameEstadoConexion() As String
        Return miConexion.State.ToString
    End Function

#Region "FUNCIONES DE BASE DE DATOS"

    ''' <summary>
    ''' Realiza una consuta al motor de BD.
    ''' <param>sql: codigo sql que se va a ejecutar</param>
    ''' <param>nombreFilas: nombre de la columna que se va a aplicar en el dataset</param>
    ''' <param>schema: define si queremos usar o no schema</param>
    ''' </summary>
    Public Function SQL_Consultar(ByVal sql As String, ByVal nombreFilas As String, Optional ByVal schema As Boolean = False, Optional ByVal OrigenDeLaLLamada As String = "", Optional ByVal valores As Object() = Nothing) As DataSet
        Dim miDataSet As DataSet = New DataSet
        Try

            Dim Adaptador As OleDbDataAdapter
            Adaptador = New OleDbDataAdapter(sql, miConexion)
            Dim miComando As OleDbCommandBuilder
            miComando = New OleDbCommandBuilder(Adaptador)

            ' Replaces the adapter's select so the query runs inside the current transaction.
            ' OleDb rejects commands that lack the pending transaction.
            Adaptador.SelectCommand = New OleDbCommand(sql, miConexion, miTransaccion)
            ' Each ? in sql takes the next of valores.
            If valores IsNot Nothing Then
                For Each valor As Object In valores
                    Adaptador.SelectCommand.Parameters.AddWithValue("?", valor)
                Next
            End If
            Adaptador.Fill(miDataSet, nombreFilas)
            If schema Then
                Adaptador.FillSchema(miDataSet.Tables(0), SchemaType.Source)
            End If

            ' numero holds the row count of the first table; three rows give 3.
            If miDataSet.Tables.Count = 0 Then
                numero = 0
            Else
                numero = miDataSet.Tables(0).Rows.Count
            End If

        Catch ex As Exception

            Dim addReturn As String = "BD.vb => SQL_Consultar()"

            If OrigenDeLaLLamada > "" Then
                addReturn = addReturn & " / </b><br>Origen de la llamada: <b>" & OrigenDeLaLLamada
            End If

            objError.MsgAnexo = "modulo BD / " & addReturn
            objError.Excepcion = ex
            Throw (objError)
        End Try
        SQL_Consultar = miDataSet
    End Function

    ''' <summary>
    ''' Only the first row is used. A table with no rows, or column names that differ only in case,
    ''' throws here before the Try, so the error is not wrapped.
    ''' </summary>
    Public Sub SQL_Insertar(ByVal Tabla As String, ByVal Valores As DataSet)

        Dim aux_HashTable As New Hashtable
        Dim aux_Columnas As DataColumn
        For Each aux_Columnas In Valores.Tables(0).Columns
            aux_HashTable.Add(aux_Columnas.ColumnName.ToUpper, Valores.Tables(0).Rows(0)(aux_Columnas))
        Next
        SQL_Insertar(Tabla, aux_HashTable)
    End Sub

    Public Sub SQL_Insertar(ByVal Tabla As String, ByVal Valores As Hashtable,
                           Optional ByVal OrigenDeLaLLamada As String = "")
        Try
            If miConexion.State = ConnectionState.Open Then

                ' TOP 1 loads the table layout plus at most one row, which is enough for the
                ' builder to derive the INSERT. Only the added row is sent.
                Dim aux_sql As String = "SELECT TOP 1 * FROM " & Tabla

                Dim aux_Adaptador As New OleDbDataAdapter
                Dim aux_Comando As OleDbCommand
                aux_Comando = New OleDbCommand(aux_sql, miConexion, miTransaccion)
                aux_Adaptador.SelectCommand = aux_Comando

                Dim aux_Builder As New OleDbCommandBuilder(aux_Adaptador)
                Dim aux_DataSet As New DataSet
                aux_Adaptador.Fill(aux_DataSet, Tabla)

                Dim aux_Fila As DataRow
                aux_Fila = aux_DataSet.Tables(0).NewRow
                Dim aux_IndiceHasTable As System.Collections.DictionaryEntry
                For Each aux_IndiceHasTable In Valores
                    Dim aux_Columna As DataColumn
                    ' Column lookup by name falls back to a case-insensitive match, so the
                    ' upper-cased keys still resolve.
                    aux_Columna = aux_DataSet.Tables(Tabla).Columns.Item(aux_IndiceHasTable.Key)

                    ' DBNull and blank text both count as empty. Nullable columns get DBNull, and
                    ' other columns keep the new row's default.
                    If Trim(aux_IndiceHasTable.Value.ToString) = "" Then
                        'El dato está vacio
                        If aux_Columna.AllowDBNull Then
                            aux_Fila.Item(aux_IndiceHasTable.Key) = DBNull.Value
                        End If
                    Else
                        'si el dato a insertar tiene valor, usamos el valor suministrado.
                        aux_Fila.Item(aux_IndiceHasTable.Key) = aux_IndiceHasTable.Value
                    End If

                Next

                aux_DataSet.Tables(0).Rows.Add(aux_Fila)
                aux_Adaptador.InsertCommand = aux_Builder.GetInsertCommand
                aux_Adaptador.Update(aux_DataSet, Tabla)

            Else
                Throw New System.Exception
            End If
        Catch exc As Exception
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = exc
            Throw (objError)
        End Try
    End Sub

    ''' <summary>
    ''' Inserta o actualiza una registro en la tabla seleccionada.
    ''' Si insertar = false =>solo update
    ''' Si insertar = true => comprobamos si existe => en caso de no exitir hacemos un insert.
    ''' En casi de existir hacemos un update.
    ''' </summary>
    Public Sub SQL_Actualizar(ByVal Tabla As String, ByVal Valores As DataSet, ByVal Where As String, Optional ByVal Insertar As Boolean = False)

        ' Only the first row is used, and names differing only in case make Hashtable.Add throw
        ' unwrapped.
        Dim aux_HashTable As New Hashtable
        Dim aux_Columnas As DataColumn
        For Each aux_Columnas In Valores.Tables(0).Columns
            aux_HashTable.Add(aux_Columnas.ColumnName.ToUpper, Valores.Tables(0).Rows(0)(aux_Columnas))
        Next
        SQL_Actualizar(Tabla, aux_HashTable, Where, Insertar)
    End Sub

    ''' <summary>
    ''' Inserta o actualiza una registro en la tabla seleccionada.
    ''' Si insertar = false =>solo update
    ''' Si insertar = true => comprobamos si existe => en caso de no exitir hacemos un insert.
    ''' En casi de existir hacemos un update.
    ''' </summary>
    Public Sub SQL_Actualizar(ByVal Tabla As String, ByVal Valores As Hashtable, ByVal Where As String, Optional ByVal Insertar As Boolean = False)

        Try
            If miConexion.State = ConnectionState.Open Then

                ' All rows matching Where receive the same values.
                Dim aux_sql As String = "SELECT * FROM " & Tabla & " WHERE " & Where
                Dim aux_Adaptador As New OleDbDataAdapter
                Dim aux_Comando As OleDbCommand
                aux_Comando = New OleDbCommand(aux_sql, miConexion, miTransaccion)
                aux_Adaptador.SelectCommand = aux_Comando

                Dim aux_Builder As New OleDbCommandBuilder(aux_Adaptador)
                Dim aux_DataSet As New DataSet

                aux_Adaptador.Fill(aux_DataSet, Tabla)

                ' With no match and Insertar set, the row is inserted directly. The loop below
                ' then runs zero times and Update sends nothing. With Insertar false, no match
                ' changes nothing and raises no error.
                If aux_DataSet.Tables(0).Rows.Count = 0 And Insertar = True Then
                    SQL_Insertar(Tabla, Valores)
                End If

                Dim Contar As Integer
                For Contar = 0 To aux_DataSet.Tables(Tabla).Rows.Count - 1
                    'ALTERNATIVA...
                    Dim aux_IndiceHasTable As System.Collections.DictionaryEntry
                    For Each aux_IndiceHasTable In Valores
                        ' Every key is written to every matching row. Unlike the insert, empty
                        ' strings are stored as they are, not turned into DBNull.
                        aux_DataSet.Tables(0).Rows(Contar).Item(aux_IndiceHasTable.Key) = aux_IndiceHasTable.Value
                    Next
                Next

                ' The command builder needs the select to return a primary key or unique column.
                ' Otherwise GetUpdateCommand throws, and the error is wrapped below.
                aux_Adaptador.UpdateCommand = aux_Builder.GetUpdateCommand
                aux_Adaptador.Update(aux_DataSet, Tabla)
            Else
                Throw New System.Exception
            End If
        Catch exc As Exception
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = exc
            Throw (objError)
        End Try
    End Sub

    ''' <summary>
    ''' Elimina un registro de la BD. La variable sql debe estar formada y se le pasa ninguna sentencia mas.
    ''' </summary>
    ''' <param name="sql"></param>
    Public Sub SQL_Eliminar(ByVal sql As String)
        Try
            If miConexion.State = ConnectionState.Open Then
                ' The shared command gets its transaction, text and connection reassigned on each
                ' call.
                miComando.Transaction = miTransaccion
                miComando.CommandText = sql
                miComando.CommandType = CommandType.Text
                miComando.Connection = miConexion
                ' A statement that affects no rows is not treated as an error.
                If miComando.ExecuteNonQuery() = 0 Then
                End If
            Else
                Throw New System.Exception
            End If
        Catch exc As Exception
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = exc
            Throw (objError)
        End Try
    End Sub

    ''' <summary>
    ''' Devuelve el último ID de la Tabla para el Campo disponible.
    ''' </summary>
    Public Function ultimoID(ByVal Campo As String, ByVal Tabla As String, Optional ByVal OrigenDeLaLLamada As String = "") As Long
        ' For Campo "Id" and Tabla "Clientes" this builds SELECT MAX(Id) AS UltimoId FROM
        ' Clientes.
        Dim aux_sql As String = "SELECT MAX(" & Campo & ") AS Ultimo" & Campo & " FROM " & Tabla
        ultimoID = 0

        Try
            If miConexion.State = ConnectionState.Open Then
                Dim miValor As Object
                miComando.Transaction = miTransaccion
                miComando.CommandText = aux_sql
                miComando.CommandType = CommandType.Text
                miComando.Connection = miConexion
                miValor = miComando.ExecuteScalar
                ' An empty table gives a null MAX, so the result is 1; a MAX of 41 gives 42. The
                ' value is not reserved until a row using it is inserted.
                If miValor Is DBNull.Value Then
                    ultimoID = 1
                Else
                    ' A non-numeric field makes the conversion throw, and the error is wrapped
                    ' below.
                    ultimoID = CType(miValor, Long) + 1
                End If
            Else
                Throw New System.Exception
            End If
        Catch exc As Exception
            objError.MsgAnexo = "modulo BD"
            objError.Excepcion = exc
            Throw (objError)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Esta funcion permite obtener el objeto de la Ultima excepción producida.
    ''' </summary>
    Public Function dameError() As belvovia.datos.Excepcion.clsError
        ' Returns the same instance each time, holding the last failure.
        Return objError
    End Function

End Class
End Namespace
