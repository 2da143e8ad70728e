''' <summary>
''' Loads a reference table from embedded XML into an in-memory DataTable of EIK, Diametro and
''' Leitwert integers, then answers lookups against it. Leitwert returns the value for the largest
''' diameter strictly below the given one, or 0 when none exists.
''' </summary>
Public Class clsVRerk

    Protected objError As New datos.Excepcion.clsError
    Protected miXml As New calculo.clsXml
    Protected dt As New DataTable

    Public Sub New()
        Try
            Dim ds As DataSet = miXml.leeXML("belvovia.catalogo.EikVRAEBE.xml", "belvovia.catalogo.EikVRAEBE.xsd").Copy

            dt.TableName = "EIK"
            dt.Columns.Add("EIK", GetType(Integer))
            dt.Columns.Add("Diametro", GetType(Integer))
            dt.Columns.Add("Leitwert", GetType(Integer))
            dt.AcceptChanges()

            ' Only the three declared columns are copied from the second table of the XML data
            ' set.
            For Each rv As DataRowView In ds.Tables(1).DefaultView
                Dim dr As DataRow = dt.NewRow
                For Each col As DataColumn In dt.Columns
                    dr(col.ColumnName) = rv(col.ColumnName)
                Next
                dt.Rows.Add(dr)
            Next

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    Public Function Leitwert(ByVal Eik As Integer, ByVal D As Integer) As Integer
        Try
            Dim dr As DataRow()
            ' Strict "<" means rows for 100, 150 and 200 with D = 180 yield the 150 row, while D =
            ' 100 returns 0.
            dr = dt.Select("Eik = " & Eik & " AND Diametro < " & D, "Diametro DESC")
            If dr.Length = 0 Then Return 0
            Return CInt(dr(0)("Leitwert"))
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

End Class
