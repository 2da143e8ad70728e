''' <summary>
''' Collects calculated rows into an in-memory table named COMPUERTAS, whose columns are all
''' strings, and exposes it read-only through getAlmacen. The constructor defines the columns once.
''' Each CargaUno call then appends one row, copying the values of any source column whose name
''' matches a column here and storing them as text. Source columns with no match are dropped, and
''' columns here with no matching source stay null. Errors of the project's own clsError type pass
''' through unchanged; any other exception is placed in the shared objError and rethrown.
''' </summary>
Public Class clsBKalmacen
    Protected objError As New datos.Excepcion.clsError

    Protected dtCompu As New DataTable

    Public ReadOnly Property getAlmacen() As DataTable
        Get
            Return dtCompu
        End Get
    End Property

    Public Sub New()
        With dtCompu
            .TableName = "COMPUERTAS"

            'CREAMOS LAS COLUMNAS
            With .Columns
                .Add("ID", GetType(String))
                .Add("LINEA", GetType(String))
                .Add("MODELO", GetType(String))
                .Add("NW", GetType(String))
                .Add("B", GetType(String))
                .Add("H", GetType(String))
                .Add("D", GetType(String))
                .Add("L", GetType(String))
                .Add("AREA", GetType(String))
                .Add("LIBRE", GetType(String))
                .Add("PESO", GetType(String))
                .Add("EJECUTA", GetType(String))
                .Add("ACTUADOR", GetType(String))
                .Add("ASG", GetType(String))
                .Add("AP", GetType(String))
                .Add("LWAstr", GetType(String))
                .Add("LWAab", GetType(String))
                .Add("VS", GetType(String))
                .Add("VZU", GetType(String))
                .Add("F63str", GetType(String))
                .Add("F125str", GetType(String))
                .Add("F250str", GetType(String))
                .Add("F500str", GetType(String))
                .Add("F1000str", GetType(String))
                .Add("F2000str", GetType(String))
                .Add("F4000str", GetType(String))
                .Add("F8000str", GetType(String))
                .Add("F63ab", GetType(String))
                .Add("F125ab", GetType(String))
                .Add("F250ab", GetType(String))
                .Add("F500ab", GetType(String))
                .Add("F1000ab", GetType(String))
                .Add("F2000ab", GetType(String))
                .Add("F4000ab", GetType(String))
                .Add("F8000ab", GetType(String))

                .Add("DLLVERSION", GetType(String))
                .Add("CODIGO", GetType(String))
                .Add("TEXTO", GetType(String))
                .Add("PRECIO", GetType(String))
                .Add("PG", GetType(String))
                .Add("UNIDADES", GetType(String))

            End With
            ' Committing the empty schema leaves the table with no pending changes before any row
            ' is added.
            .AcceptChanges()

        End With
    End Sub

    Public Sub CargaUno(miCalculo As DataRow)
        Try
            Dim dr As DataRow = dtCompu.NewRow()
            ' Columns are matched by name only, so the caller's row may hold extra columns or lack
            ' some of these, for example PRECIO, without failing.
            For Each dc As DataColumn In miCalculo.Table.Columns
                If dr.Table.Columns.Contains(dc.ColumnName) Then
                    ' ToString stores each value as text, and a DBNull source value becomes an
                    ' empty string.
                    dr(dc.ColumnName) = miCalculo(dc.ColumnName).ToString
                End If

            Next

            ' The ID comes from the row count before the add, so the third row appended gets 3,
            ' stored as the text "3". Numbering stays consecutive only while rows are appended and
            ' never removed.
            dr("ID") = dtCompu.Rows.Count + 1
            ' For example, ID 3 becomes LINEA "0003". IDs of five or more digits are kept
            ' unpadded.
            dr("LINEA") = dr("ID").ToString.PadLeft(4, "0")
            dtCompu.Rows.Add(dr)
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            ' One clsError instance per object is reused, and its Excepcion is overwritten on each
            ' failure.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
