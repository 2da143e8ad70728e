' Keeps an in-memory table named "SPB" with a fixed set of columns. cargaUno fills it one row at a
' time by copying the same-named fields of a row from another table. It then numbers the new row
' before appending it, so row order sets its identifier. creaCodigo builds a hyphen-joined code
' from a row's MODELO, REJILLA, L and H values. Failures reach callers as clsError.
Option Compare Text
Imports belvovia.datos.Excepcion

Public Class clsSPBalmacen
    Protected objError As clsError
    Protected dtCompu As DataTable
    ''' <summary>
    ''' Returns the live table itself, so a caller's edits or removed rows change later numbering.
    ''' </summary>
    Public ReadOnly Property getAlmacen As DataTable
        Get
            Return dtCompu
        End Get
    End Property
    Public Sub New()
        objError = New clsError
        dtCompu = New DataTable

        dtCompu.TableName = "SPB"
        With dtCompu.Columns
            .Add("ID", GetType(String))
            .Add("LINEA", GetType(String))
            .Add("MODELO", GetType(String))
            .Add("L", GetType(Integer))
            .Add("H", GetType(Integer))
            .Add("Hr_f", GetType(Integer))
            .Add("Pr_f", GetType(Double))
            .Add("Traum_f", GetType(Integer))
            .Add("Tew_f", GetType(Double))
            .Add("Tsw_f", GetType(Double))
            .Add("Atw_f", GetType(Double))
            .Add("Vw_f", GetType(Integer))
            .Add("Qk_f", GetType(Double))
            .Add("Apw_f", GetType(Double))
            .Add("REJILLA", GetType(String))
            .Add("FS", GetType(String))
            .Add("G", GetType(String))
            .Add("CODIGO", GetType(String))
            .Add("TEXTO", GetType(String))
            .Add("PRECIO", GetType(String))
            .Add("PG", GetType(String))
        End With
        dtCompu.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Source columns absent from the schema are ignored, and schema columns absent from the source
    ''' stay null.
    ''' </summary>
    Public Sub cargaUno(miCalculo As DataRow)
        Try
            Dim miDataRow As DataRow
            miDataRow = dtCompu.NewRow
            For Each dCol As DataColumn In miCalculo.Table.Columns
                If miDataRow.Table.Columns.Contains(dCol.ColumnName) Then
                    ' Only same-named columns are copied. Each value goes in as text and is
                    ' converted to the target column's type; a null stays null in a numeric column.
                    miDataRow.Item(dCol.ColumnName) = If(miCalculo.IsNull(dCol.ColumnName) AndAlso miDataRow.Table.Columns(dCol.ColumnName).DataType IsNot GetType(String), CObj(DBNull.Value), CObj(miCalculo.Item(dCol.ColumnName).ToString()))
                End If
            Next
            ' The ID comes from the count before the add and overwrites any copied ID; with 2 rows
            ' present, ID becomes 3 and LINEA "0003".
            miDataRow("ID") = dtCompu.Rows.Count + 1
            miDataRow("LINEA") = miDataRow("ID").ToString.PadLeft(4, "0"c)
            dtCompu.Rows.Add(miDataRow)
        Catch clsErr As clsError
            Throw clsErr
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Public Function creaCodigo(r As DataRow) As String
        ' With MODELO "X", L 600 and H 400, an empty REJILLA gives "X-600-400", while REJILLA "R"
        ' gives "X-R-600-400".
        Return "" & (r("MODELO") & If(r("REJILLA") = "", "", "-" & r("REJILLA")) & "-" & r("L") & "-" & r("H"))
    End Function
End Class
