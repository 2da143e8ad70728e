''' <summary>
''' Loads a menu tree from an embedded XML/XSD pair through clsXml and keeps only the rows of the
''' data set's second table that match the requested language. It flattens those rows into dtArbol,
''' which has string columns for group, family and product descriptions plus product id, document
''' and family id. The three lista methods read that table to build distinct lists for a cascading
''' choice: groups, then the families of one group, then the products of one group and family. Each
''' list is a new table, and duplicates are skipped by checking it with Select before each insert,
''' so first-seen order is kept. Quotes are doubled in every filter value so names with apostrophes
''' match literally.
''' </summary>
Public Class clsDox

    Protected objError As New datos.Excepcion.clsError
    Protected miXml As New calculo.clsXml
    Protected dtArbol As New DataTable
    Protected tipo As String

    Sub New(idioma As String)
        Try


            ' Copy gives a separate data set, so the RowFilter set below applies only to this copy
            ' and not to what leeXML returned.
            Dim ds As DataSet = miXml.leeXML("belvovia.catalogo.menuGeneral.xml", "belvovia.catalogo.menuGeneral.xsd").Copy


            ' If no row has this language, dtArbol stays empty and every list method returns an
            ' empty table.
            ds.Tables(1).DefaultView.RowFilter = "mgr_idioma = '" & Replace(idioma, "'", "''") & "'"

            With dtArbol
                .TableName = "MENU"
                .Columns.Add("mgr_descripcion", GetType(String))
                .Columns.Add("mfa_descripcion", GetType(String))
                .Columns.Add("mpr_descripcion", GetType(String))
                .Columns.Add("mpr_Id", GetType(String))
                .Columns.Add("mpr_doc", GetType(String))
                .Columns.Add("mpr_familiaID", GetType(String))
                .AcceptChanges()

                For Each dr As DataRowView In ds.Tables(1).DefaultView
                    Dim drRow As DataRow = .NewRow
                    For Each dc As DataColumn In .Columns
                        ' Every dtArbol column must exist in the source table. A missing one
                        ' raises an exception, which is wrapped in objError.
                        drRow(dc.ColumnName) = dr(dc.ColumnName)
                    Next
                    .Rows.Add(drRow)
                Next

            End With
        Catch moe As datos.Excepcion.clsError
            Throw moe
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    Public Function listaGrupos() As DataTable
        Dim dtGrupos As New DataTable
        With dtGrupos
            .TableName = "GRUPOS"
            .Columns.Add("mgr_descripcion", GetType(String))
            .AcceptChanges()

            For Each Row As DataRow In dtArbol.Rows
                ' If two rows share group "A", the second finds "A" already present and is
                ' skipped.
                If .Select("mgr_descripcion = '" & Row("mgr_descripcion").ToString.Replace("'", "''") & "'").Length = 0 Then
                    Dim dr As DataRow = .NewRow
                    dr("mgr_descripcion") = Row("mgr_descripcion")
                    .Rows.Add(dr)
                End If
            Next
        End With


        Return dtGrupos
    End Function
    Public Function listaFamilias(grupo As String) As DataTable

        Dim dtFamilias As New DataTable
        With dtFamilias
            .TableName = "FAMILIAS"
            .Columns.Add("mfa_descripcion", GetType(String))
            .AcceptChanges()



            ' Only rows of the given group are read, so an unknown group yields an empty table.
            For Each Row As DataRow In dtArbol.Select("mgr_descripcion  = '" & Replace(grupo, "'", "''") & "'")
                If .Select("mfa_descripcion = '" & Row("mfa_descripcion").ToString.Replace("'", "''") & "'").Length = 0 Then
                    Dim dr As DataRow = .NewRow
                    dr("mfa_descripcion") = Row("mfa_descripcion")
                    .Rows.Add(dr)
                End If
            Next
        End With


        Return dtFamilias

    End Function

    Public Function listaProductos(grupo As String, familia As String) As DataTable
        Dim dtProductos As New DataTable
        With dtProductos
            .TableName = "PRODUCTOS"
            .Columns.Add("mpr_descripcion", GetType(String))
            .Columns.Add("mpr_doc", GetType(String))
            .AcceptChanges()


            For Each Row As DataRow In dtArbol.Select("mgr_descripcion  = '" & Replace(grupo, "'", "''") & "' AND mfa_descripcion = '" & Replace(familia, "'", "''") & "'")
                If .Select("mpr_descripcion = '" & Row("mpr_descripcion").ToString.Replace("'", "''") & "'").Length = 0 Then
                    Dim dr As DataRow = .NewRow
                    dr("mpr_descripcion") = Row("mpr_descripcion")
                    ' ToString turns a null document value into an empty string.
                    dr("mpr_doc") = Row("mpr_doc").ToString
                    .Rows.Add(dr)
                End If
            Next
        End With


        Return dtProductos
    End Function

End Class
