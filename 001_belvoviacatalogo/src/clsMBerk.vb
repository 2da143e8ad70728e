' Reads an XML resource, validated against its schema, and copies the rows of its second table
' into a five-column in-memory table, with EIK rounded to one decimal. The two Leitwert overloads
' then query that table by diameter and type. The constructor must finish before either lookup
' runs, because both read the shared table dt. Errors that are already clsError are rethrown as
' they are; any other exception is stored in objError and that object is thrown instead.
Option Compare Text
Imports belvovia.datos.Excepcion
Public Class clsMBerk

    Protected objError As New clsError

    Protected miXml As New calculo.clsXml
    Protected dt As New DataTable

    Sub New()
        Dim ds As DataSet
        Try
            ds = miXml.leeXML("belvovia.catalogo.EikMBE.xml", "belvovia.catalogo.EikMBE.xsd").Copy
            dt.TableName = "EIK"
            dt.Columns.Add("Diametro", GetType(Integer))
            dt.Columns.Add("EIK", GetType(Double))
            dt.Columns.Add("Leitwert", GetType(Integer))
            dt.Columns.Add("Qnenn", GetType(Integer))
            dt.Columns.Add("Tipo", GetType(String))
            dt.AcceptChanges()

            ' Values are copied by column name, so each of the five columns must exist in the
            ' source table, or the exception is wrapped in objError. Option Compare Text makes the
            ' "EIK" name test case-insensitive.
            For Each drv As DataRowView In ds.Tables(1).DefaultView
                Dim dr As DataRow = dt.NewRow()
                For Each dc As DataColumn In dt.Columns
                    If dc.ColumnName = "EIK" Then
                        ' For example, 12.34 is stored as 12.3.
                        dr(dc.ColumnName) = Math.Round(drv(dc.ColumnName), 1)
                    Else
                        dr(dc.ColumnName) = drv(dc.ColumnName)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


    ''' <summary>
    ''' Returns a new table with dt's schema, holding the matching rows sorted by ascending EIK, or
    ''' Nothing when no row matches. Quotes in Tipo are doubled so they stay inside the filter
    ''' literal.
    ''' </summary>
    Function Leitwert(ByVal D As Integer, ByVal Tipo As String) As DataTable
        Dim dtEik As DataTable
        Dim aDR As DataRow()
        Try
            dtEik = dt.Clone
            aDR = dt.Select("Diametro = " & D & " AND Tipo = '" & Replace(Tipo, "'", "''") & "'", "EIK")
            If aDR.Length = 0 Then
                Return Nothing
            End If
            For Each dr As DataRow In aDR
                dtEik.ImportRow(dr)
            Next
            Return dtEik


        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function


    Function Leitwert(ByVal Eik As Integer, ByVal D As Integer, ByVal Tipo As String) As DataRow()
        Dim aDR As DataRow()
        Try
            ' Eik is an Integer, and it is compared with the one-decimal EIK column. A stored 12.0
            ' matches Eik 12, but 12.3 can never match. The rows returned belong to dt itself, or
            ' the result is Nothing when none match.
            aDR = dt.Select("Eik = " & Eik & " AND Diametro = " & D & " AND Tipo = '" & Replace(Tipo, "'", "''") & "'")
            If aDR.Length = 0 Then
                Return Nothing
            End If
            Return aDR

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function

End Class
