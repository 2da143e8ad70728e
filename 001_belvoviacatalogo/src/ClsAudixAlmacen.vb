' Builds an in-memory table of string columns and fills it one row at a time; callers read it
' through getAlmacen. The constructor must run first: it defines the column layout and creates the
' translator for the given language. Each cargaUno call copies the matching fields from a source
' row and numbers the new row. It then hands the row to the translator and appends whatever row
' comes back, so rows stay in the order they were loaded.
Imports System.ComponentModel
Imports belvovia.catalogo.clases
Imports belvovia.datos

Public Class ClsAudixAlmacen

    Protected objError As New belvovia.datos.Excepcion.clsError

    Protected dtSilen As New DataTable
    Protected miDic As clsDicio

    Public ReadOnly Property getAlmacen As DataTable
        Get
            Return dtSilen
        End Get
    End Property
    Public Sub New(ByVal idioma As String)
        miDic = New clsDicio(idioma, "")
        dtSilen.TableName = "DIFUSORES"
        'DT DIFUSORES
        dtSilen.Columns.Add("ID", GetType(String)) '0
        dtSilen.Columns.Add("ORD", GetType(String)) '1
        dtSilen.Columns.Add("CODIGO_GRID", GetType(String))
        'dimensiones
        dtSilen.Columns.Add("H", GetType(String))
        dtSilen.Columns.Add("L", GetType(String))

        dtSilen.Columns.Add("VZU", GetType(String))
        dtSilen.Columns.Add("APTZU", GetType(String))
        dtSilen.Columns.Add("LWAZU", GetType(String))

        dtSilen.Columns.Add("VAB", GetType(String))
        dtSilen.Columns.Add("APTAB", GetType(String))
        dtSilen.Columns.Add("LWAAB", GetType(String))

        dtSilen.Columns.Add("LWA", GetType(String))
        dtSilen.Columns.Add("RW", GetType(String))

        dtSilen.Columns.Add("DLLVERSION", GetType(String))

        dtSilen.Columns.Add("CODIGO", GetType(String))
        dtSilen.Columns.Add("TEXTO", GetType(String))

        dtSilen.Columns.Add("DC_TEXTO", GetType(String))
        dtSilen.Columns.Add("SK_CODIGO", GetType(String))
        dtSilen.Columns.Add("SK_TEXTO", GetType(String))
        dtSilen.Columns.Add("PRECIO", GetType(String))
        dtSilen.Columns.Add("PG", GetType(String))
        dtSilen.Columns.Add("UNIDADES", GetType(String))

        dtSilen.AcceptChanges()
    End Sub
    Public Sub cargaUno(ByVal miCalculo As DataRow)
        Try
            Dim miFila As DataRow = dtSilen.NewRow
            ' Only columns that exist in both tables are copied, so extra source columns are
            ' ignored and missing ones stay DBNull.
            For Each col As DataColumn In miCalculo.Table.Columns
                If miFila.Table.Columns.Contains(col.ColumnName) Then miFila(col.ColumnName) = miCalculo(col.ColumnName).ToString
            Next
            ' Numbering follows the current row count, so the first row gets 1 and the fifth gets
            ' 5.
            miFila("ID") = dtSilen.Rows.Count + 1
            ' Zero-padding to four digits, e.g. 7 becomes "0007", makes text sorting match load
            ' order up to 9999 rows.
            miFila("ORD") = miFila("ID").ToString.PadLeft(4, "0"c)
            dtSilen.Rows.Add(miDic.trAudixLin(miFila))
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
End Class
