' Builds an in-memory table named CLAPETAS with a fixed column layout, fills it one row at a time
' from rows of another table, and pulls a code/text pair out of a row. The constructor must run
' first: it creates the columns and the clsDicio object for the given language that cargaUno uses
' on each row. cargaUno copies the matching columns, numbers the row, and adds whatever
' trDifusoresLin returns. getAlmacen hands out that same table. Option Compare Text makes the
' string comparisons in creaCd ignore case.
Option Compare Text

Imports System.Data.SqlClient
Imports belvovia.datos

Public Class clsClapetaAlmacen

#Region "###ATRIBUTOS###"

    Protected objError As belvovia.datos.Excepcion.clsError

    Protected dtSilen As DataTable
    Protected miDic As belvovia.catalogo.clases.clsDicio

#End Region

#Region "##METODOS####"

    ''' <summary>
    ''' Returns the table itself rather than a copy, so callers see each row as cargaUno adds it.
    ''' </summary>
    Public ReadOnly Property getAlmacen() As DataTable
        Get
            Return dtSilen
        End Get
    End Property

    Public Sub New(ByVal idioma As String)
        objError = New belvovia.datos.Excepcion.clsError

        dtSilen = New DataTable
        miDic = New belvovia.catalogo.clases.clsDicio(idioma, "")
        dtSilen.TableName = "CLAPETAS"

        dtSilen.Columns.Add("ID", GetType(String))
        dtSilen.Columns.Add("ORD", GetType(String))
        dtSilen.Columns.Add("TIPO", GetType(String))
        dtSilen.Columns.Add("NW", GetType(String))
        dtSilen.Columns.Add("H", GetType(String))
        dtSilen.Columns.Add("B", GetType(String))
        dtSilen.Columns.Add("L", GetType(String))
        dtSilen.Columns.Add("ANGULO", GetType(String))
        dtSilen.Columns.Add("AIRE", GetType(String))
        dtSilen.Columns.Add("COMPUERTA", GetType(String))
        dtSilen.Columns.Add("OPCIONES", GetType(String))
        dtSilen.Columns.Add("VLECK", GetType(String))
        dtSilen.Columns.Add("VSTIRN", GetType(String))
        dtSilen.Columns.Add("VZU", GetType(String))
        dtSilen.Columns.Add("LWA", GetType(String))
        dtSilen.Columns.Add("APT", GetType(String))
        ' Columns F63str through F8000str are the only ones of type Integer, so they are the only
        ' ones that keep a null.
        dtSilen.Columns.Add("F63str", GetType(Integer))
        dtSilen.Columns.Add("F125str", GetType(Integer))
        dtSilen.Columns.Add("F250str", GetType(Integer))
        dtSilen.Columns.Add("F500str", GetType(Integer))
        dtSilen.Columns.Add("F1000str", GetType(Integer))
        dtSilen.Columns.Add("F2000str", GetType(Integer))
        dtSilen.Columns.Add("F4000str", GetType(Integer))
        dtSilen.Columns.Add("F8000str", GetType(Integer))
        dtSilen.Columns.Add("PRECIO", GetType(String))
        dtSilen.Columns.Add("PG", GetType(String))
        dtSilen.Columns.Add("DLLVERSION", GetType(String))
        dtSilen.Columns.Add("CODIGO", GetType(String))
        dtSilen.Columns.Add("TEXTO", GetType(String))
        dtSilen.Columns.Add("DC_TEXTO", GetType(String))


        dtSilen.AcceptChanges()
    End Sub

    Public Sub cargaUno(ByVal miCalculo As DataRow)

        Try
            Dim nRoWS As DataRow

            nRoWS = dtSilen.NewRow()

            ' Only columns that share a name are copied, and each value goes in as text, except
            ' that a null stays null in the Integer columns. The Integer columns F63str to F8000str
            ' then convert it, so non-numeric text throws.
            For Each miCol As DataColumn In miCalculo.Table.Columns
                If nRoWS.Table.Columns.Contains(miCol.ColumnName) Then
                    ' A null going into a String column is not kept as null: DBNull.ToString gives
                    ' empty text, so it lands as "".
                    If IsDBNull(miCalculo(miCol.ColumnName)) AndAlso nRoWS.Table.Columns(miCol.ColumnName).DataType IsNot GetType(String) Then
                        nRoWS(miCol.ColumnName) = DBNull.Value
                    Else
                        nRoWS(miCol.ColumnName) = miCalculo(miCol.ColumnName).ToString()
                    End If
                End If
            Next

            ' The ID comes from the current row count, so with two rows already loaded the new row
            ' gets ID 3, stored as the text "3", and ORD becomes "0003". An ID above 9999 keeps
            ' all its digits.
            nRoWS("ID") = dtSilen.Rows.Count + 1
            nRoWS("ORD") = nRoWS("ID").ToString.PadLeft(4, "0"c)
            dtSilen.Rows.Add(miDic.trDifusoresLin(nRoWS))

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As System.Exception
            ' Other exceptions are wrapped in the one objError held by this instance, and that
            ' same object is thrown.
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
#End Region

    ' Devuelve un array de cadenas con los codigo / texto de la clapeta
    Public Function creaCd(reg As DataRow) As String()

        ' The array has two slots, index 0 for the code and 1 for the text. Both start empty, so
        ' HK and JK rows return two empty strings.
        Dim myRes(1) As String
        myRes(0) = ""
        myRes(1) = ""

        Select Case reg("TIPO").ToString
            ' Because of Option Compare Text, "hk" or "Jk" also match here.
            Case "HK", "JK"
                'No hacemos codigo de las clapetas tipo hk
            Case Else
                myRes(0) = CStr(reg("CODIGO"))
                myRes(1) = CStr(reg("TEXTO"))
        End Select

        Return myRes
    End Function
End Class
