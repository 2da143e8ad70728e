' Loads a menu of groups, families and products from an XML resource into one flat in-memory table
' filtered by language, then answers lookups on it. The constructor fills dtMenu, and every other
' method only queries that table without changing it. listaGrupos, listaFamilias and
' listaProductos narrow the selection step by step, each returning a new table of distinct
' descriptions. unProducto turns one product description into its form and id values. Option
' Compare Text makes the plain string equality tests here, such as the "menu" check, ignore case.
Option Compare Text
Imports belvovia.datos.Excepcion
Public Class clsMenu
    Protected objError As clsError = New clsError
    Protected miXml As calculo.clsXml = New calculo.clsXml
    ''' <summary>
    ''' Flat menu table filled once by the constructor and read by every other method.
    ''' </summary>
    Protected dtMenu As New DataTable
    Protected tipo As String

    ''' <summary>
    ''' Keeps only rows of the second table of the loaded data set whose mgr_idioma matches idioma;
    ''' with BIM set, mpr_BIM must also be true.
    ''' </summary>
    Public Sub New(ByVal idioma As String, Optional BIM As Boolean = False)

        Try
            ' Working on a copy keeps the row filter below off the data set leeXML returned.
            Dim dsMenu As DataSet = miXml.leeXML("belvovia.catalogo.menuGeneral.xml", "belvovia.catalogo.menuGeneral.xsd").Copy

            Dim dvMenu As DataView

            dvMenu = dsMenu.Tables(1).DefaultView
            dvMenu.RowFilter = "mgr_idioma = '" & idioma & If(BIM, "' AND mpr_BIM = True", "'")

            ' Only these columns are copied, and each must exist in the source table, or the
            ' indexer throws and the error is wrapped below.
            dtMenu.TableName = "MENU"
            dtMenu.Columns.Add("mgr_descripcion", GetType(String))
            dtMenu.Columns.Add("mfa_descripcion", GetType(String))
            dtMenu.Columns.Add("mpr_descripcion", GetType(String))
            dtMenu.Columns.Add("mpr_html", GetType(String))
            dtMenu.Columns.Add("mpr_frmUno", GetType(String))
            dtMenu.Columns.Add("mpr_frmDos", GetType(String))
            dtMenu.Columns.Add("mpr_Id", GetType(String))
            dtMenu.Columns.Add("mpr_familiaID", GetType(String))
            dtMenu.Columns.Add("mpr_llamada", GetType(String))
            dtMenu.Columns.Add("mpr_textoId", GetType(String))
            dtMenu.AcceptChanges()


            For Each drv As DataRowView In dvMenu
                Dim row As DataRow = dtMenu.NewRow
                For Each col As DataColumn In dtMenu.Columns
                    row(col.ColumnName) = drv(col.ColumnName)
                Next
                dtMenu.Rows.Add(row)
            Next
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Returns distinct group descriptions in first-seen order. dt.Select checks whether a
    ''' description is already listed, and single quotes are doubled so descriptions containing them
    ''' stay valid filter text.
    ''' </summary>
    Public Function listaGrupos() As DataTable
        Dim dt As New DataTable
        dt.TableName = "GRUPOS"
        dt.Columns.Add("mgr_descripcion", GetType(String))
        dt.AcceptChanges()
        For Each row As DataRow In dtMenu.Rows
            If dt.Select("mgr_descripcion = '" & row("mgr_descripcion").ToString.Replace("'", "''") & "'").Length = 0 Then
                Dim fila As DataRow = dt.NewRow
                fila.Item("mgr_descripcion") = row("mgr_descripcion")
                dt.Rows.Add(fila)
            End If
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Returns distinct families within one group; when several rows share a family, mpr_familiaId
    ''' comes from the first of them.
    ''' </summary>
    Public Function listaFamilias(ByVal grupo As String) As DataTable
        Dim dt As New DataTable
        dt.TableName = "FAMILIAS"
        dt.Columns.Add("mfa_descripcion", GetType(String))
        dt.Columns.Add("mpr_familiaId", GetType(String))
        dt.AcceptChanges()

        Dim rows As DataRow() = dtMenu.Select("mgr_descripcion  = '" & grupo.Replace("'", "''") & "'")
        For Each row As DataRow In rows
            If dt.Select("mfa_descripcion = '" & row("mfa_descripcion").ToString.Replace("'", "''") & "'").Length = 0 Then
                Dim fila As DataRow = dt.NewRow
                fila.Item("mfa_descripcion") = row("mfa_descripcion")
                fila.Item("mpr_familiaId") = row("mpr_familiaId")
                dt.Rows.Add(fila)
            End If
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Returns distinct products in one group and family. html and textoId come from the first
    ''' matching row, and ToString turns empty values into "".
    ''' </summary>
    Public Function listaProductos(ByVal grupo As String, ByVal familia As String) As DataTable
        Dim dt As New DataTable
        dt.TableName = "PRODUCTOS"
        dt.Columns.Add("mpr_descripcion", GetType(String))
        dt.Columns.Add("mpr_html", GetType(String))
        dt.Columns.Add("mpr_textoId", GetType(String))
        dt.AcceptChanges()

        Dim rows As DataRow() = dtMenu.Select("mgr_descripcion  = '" & grupo.Replace("'", "''") & "' AND mfa_descripcion = '" & familia.Replace("'", "''") & "'")
        For Each row As DataRow In rows
            If dt.Select("mpr_descripcion = '" & row("mpr_descripcion").ToString.Replace("'", "''") & "'").Length = 0 Then
                Dim fila As DataRow = dt.NewRow
                fila.Item("mpr_descripcion") = row("mpr_descripcion")
                fila.Item("mpr_html") = row("mpr_html").ToString
                fila.Item("mpr_textoId") = row("mpr_textoId").ToString
                dt.Rows.Add(fila)
            End If
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Works like listaProductos, except that a textoId with more than three comma-separated parts
    ''' yields two rows with the same description and html, one for each id dblArt builds. The
    ''' duplicate check runs before the split, so both rows are added and later rows with that
    ''' description are skipped.
    ''' </summary>
    Public Function listaProductosTex(ByVal grupo As String, ByVal familia As String) As DataTable
        Dim dt As New DataTable
        dt.TableName = "PRODUCTOS"
        dt.Columns.Add("mpr_descripcion", GetType(String))
        dt.Columns.Add("mpr_html", GetType(String))
        dt.Columns.Add("mpr_textoId", GetType(String))
        dt.AcceptChanges()

        Dim rows As DataRow() = dtMenu.Select("mgr_descripcion  = '" & grupo.Replace("'", "''") & "' AND mfa_descripcion = '" & familia.Replace("'", "''") & "'")
        For Each row As DataRow In rows
            If dt.Select("mpr_descripcion = '" & row("mpr_descripcion").ToString.Replace("'", "''") & "'").Length = 0 Then
                If dblArt(row("mpr_textoId").ToString) Is Nothing Then
                    Dim fila As DataRow = dt.NewRow
                    fila.Item("mpr_descripcion") = row("mpr_descripcion")
                    fila.Item("mpr_html") = row("mpr_html").ToString
                    fila.Item("mpr_textoId") = row("mpr_textoId").ToString
                    dt.Rows.Add(fila)
                Else
                    Dim fila As DataRow = dt.NewRow
                    fila.Item("mpr_descripcion") = row("mpr_descripcion")
                    fila.Item("mpr_html") = row("mpr_html").ToString
                    fila.Item("mpr_textoId") = dblArt(row("mpr_textoId").ToString)(0)
                    dt.Rows.Add(fila)
                    Dim fila2 As DataRow = dt.NewRow
                    fila2.Item("mpr_descripcion") = row("mpr_descripcion")
                    fila2.Item("mpr_html") = row("mpr_html").ToString
                    fila2.Item("mpr_textoId") = dblArt(row("mpr_textoId").ToString)(1)
                    dt.Rows.Add(fila2)
                End If
            End If
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Returns {mpr_frmUno, mpr_frmDos, id} for the first row whose description matches, or three
    ''' empty strings when none does. The id is filled only when mpr_llamada, trimmed, equals
    ''' "menu".
    ''' </summary>
    Public Function unProducto(ByVal producto As String) As String()
        Dim tdv(2) As String
        tdv(0) = ""
        tdv(1) = ""
        tdv(2) = ""
        Dim row As DataRow() = dtMenu.Select("mpr_descripcion = '" & producto.Replace("'", "''") & "'")
        If row.Length > 0 Then
            tdv(0) = row(0)("mpr_frmUno").ToString
            tdv(1) = row(0)("mpr_frmDos").ToString
            If row(0)("mpr_llamada").ToString.Trim = "menu" Then tdv(2) = row(0)("mpr_id").ToString
        End If
        Return tdv
    End Function

    ''' <summary>
    ''' Splits on commas; with four or more parts it pairs the first two with the third and then
    ''' with the fourth, e.g. "a,b,c,d" gives "a,b,c" and "a,b,d", and parts past the fourth are
    ''' dropped. With three or fewer parts it returns Nothing.
    ''' </summary>
    Public Function dblArt(ByVal textoID As Object) As String()
        Dim result As String()
        Dim palabra() As String = textoID.ToString.Split(New Char() {","c})
        If palabra.Length > 3 Then
            Dim cadena1 As String = palabra(0) & "," & palabra(1) & "," & palabra(2)
            Dim cadena2 As String = palabra(0) & "," & palabra(1) & "," & palabra(3)
            result = {cadena1, cadena2}
        Else
            result = Nothing
        End If
        Return result
    End Function
End Class
