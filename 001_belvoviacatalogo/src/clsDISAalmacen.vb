''' <summary>
''' Builds an in-memory table named DISA with a fixed set of columns, mostly text and a few numeric,
''' and appends one row to it per call to cargaUno. Each new row takes the values of a caller's row
''' whose column names match, then gets a running number in ID and its zero-padded form in LINEA.
''' getAlmacen hands out that same table object, so rows added later show up in it too. Errors are
''' raised through the instance's single error object.
''' </summary>
Public Class clsDISAalmacen
    Protected objError As New belvovia.datos.Excepcion.clsError
    Protected dtCompu As New System.Data.DataTable
    ''' <summary>
    ''' Returns the live table, not a copy, so a caller that edits it changes this instance's data.
    ''' </summary>
    Public ReadOnly Property getAlmacen() As DataTable
        Get
            Return dtCompu
        End Get
    End Property

    Public Sub New()
        dtCompu.TableName = "DISA"
        With dtCompu.Columns
            .Add("ID", GetType(System.String))
            .Add("LINEA", GetType(System.String))
            .Add("MODELO", GetType(System.String))
            .Add("USO", GetType(System.String))
            .Add("TUBOS", GetType(System.String))
            .Add("RANURAS", GetType(System.String))
            .Add("TOBERAS", GetType(System.String))
            .Add("LONGITUD", GetType(System.String))
            .Add("LG", GetType(System.String))
            .Add("NW", GetType(System.String))
            .Add("CONEXIONES", GetType(System.String))
            .Add("DIAMETRO", GetType(System.String))
            .Add("Ps", GetType(System.String))
            .Add("Vls", GetType(System.String))
            .Add("Vmh", GetType(System.String))
            .Add("Lwa", GetType(System.String))
            .Add("T1_f", GetType(System.String))
            .Add("T2_f", GetType(System.String))
            .Add("Tw_f", GetType(System.String))
            .Add("Vw_f", GetType(System.String))
            .Add("PotenciaTotal_f", GetType(System.String))
            .Add("PotenciaAire_f", GetType(System.String))
            .Add("PotenciaAgua_F", GetType(System.String))
            .Add("SaltoTermicoAgua_f", GetType(System.String))
            .Add("PerdidaCargaAgua_f", GetType(System.String))
            .Add("T1_c", GetType(System.String))
            .Add("T2_c", GetType(System.String))
            .Add("Tw_c", GetType(System.String))
            .Add("Vw_c", GetType(System.String))
            .Add("PotenciaTotal_c", GetType(System.String))
            .Add("PotenciaAire_c", GetType(System.String))
            .Add("PotenciaAgua_C", GetType(System.String))
            .Add("SaltoTermicoAgua_c", GetType(System.String))
            .Add("PerdidaCargaAgua_c", GetType(System.String))
            ' These six columns are Double, so the text that cargaUno copies into them is
            ' converted when it is assigned, and text that does not parse as a number makes the
            ' assignment throw.
            .Add("VmaxTe", GetType(System.Double))
            .Add("VmaxPa", GetType(System.Double))
            .Add("VmaxSu", GetType(System.Double))
            .Add("TV", GetType(System.Double))
            .Add("I", GetType(System.Double))
            .Add("Xkr", GetType(System.Double))
            .Add("LAMAS", GetType(System.String))
            .Add("DIFUSOR", GetType(System.String))
            .Add("CONAIREPOS", GetType(System.String))
            .Add("CONAIRE", GetType(System.String))
            .Add("CONAGUA", GetType(System.String))
            .Add("REMATE", GetType(System.String))
            .Add("CARCASA", GetType(System.String))
            .Add("BANDEJACONDENSADOS", GetType(System.String))
            .Add("OPCIONES", GetType(System.String))
            .Add("TEXTO", GetType(System.String))
        End With
        dtCompu.AcceptChanges()

    End Sub

    Public Sub cargaUno(miCalculo As DataRow)

        Dim newRow As DataRow
        Try

            newRow = dtCompu.NewRow
            ' Only columns whose names also exist in this table are copied, and each value is
            ' stored as its string form. Columns the source lacks, and nulls bound for non-string
            ' columns, stay null.
            For Each columnCumpu As DataColumn In miCalculo.Table.Columns
                If newRow.Table.Columns.Contains(columnCumpu.ColumnName) Then
                    ' A null source value still passes when the target column is a string, and
                    ' DBNull converts to an empty string, so such columns get "" rather than null.
                    If Not (miCalculo.IsNull(columnCumpu.ColumnName) AndAlso dtCompu.Columns(columnCumpu.ColumnName).DataType IsNot GetType(System.String)) Then
                        newRow(columnCumpu.ColumnName) = miCalculo(columnCumpu.ColumnName).ToString
                    End If
                End If
            Next

            ' Numbering comes from the current row count, so the first row gets ID "1" and LINEA
            ' "0001". Both overwrite any ID or LINEA the source row had, and from the
            ' ten-thousandth row on LINEA is wider than four digits, since PadLeft never shortens.
            newRow("ID") = dtCompu.Rows.Count + 1
            newRow("LINEA") = newRow("ID").ToString.PadLeft(4, "0"c)

            dtCompu.Rows.Add(newRow)


        Catch ex As belvovia.datos.Excepcion.clsError
            ' Errors already of the project's error type pass through without being wrapped again.
            Throw ex
        Catch ex As Exception
            ' The same error object is reused on every call, so its Excepcion holds the most
            ' recently wrapped exception.
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

End Class
