' Builds an in-memory table of rows whose columns are all text, and creates a block name plus a
' short multi-line description for some of those rows. cargaUno copies the matching columns from a
' calculation row, numbers the row, passes it through the dictionary's trObturaLin, and appends
' the row that call returns. creaCd reads one such row and uses the dictionary for translated
' labels. Option Compare Text makes the "=" and Select Case string tests below ignore case.
Option Compare Text
Option Explicit On
Imports belvovia.catalogo.clases

Public Class clsOBTalmacen
    ''' <summary>
    ''' One shared error object wraps every non-clsError exception, so each wrap overwrites its
    ''' Excepcion from the previous failure.
    ''' </summary>
    Protected objError As New datos.Excepcion.clsError
    Protected dtSilen As New DataTable
    Protected miDic As clsDicio
    ''' <summary>
    ''' Returns the live table itself, so callers see rows added later.
    ''' </summary>
    Public ReadOnly Property getAlmacen As DataTable
        Get
            Return dtSilen
        End Get
    End Property

    ''' <summary>
    ''' Every column is String, so numeric values from the calculation rows are stored as their text
    ''' form.
    ''' </summary>
    Public Sub New(idioma As String)
        miDic = New clsDicio(idioma, "")
        dtSilen.TableName = "OBTURADORES"
        dtSilen.Columns.Add("ID", GetType(String))
        dtSilen.Columns.Add("ORD", GetType(String))
        dtSilen.Columns.Add("TIPO", GetType(String))
        dtSilen.Columns.Add("NW", GetType(String))
        dtSilen.Columns.Add("B", GetType(String))
        dtSilen.Columns.Add("H", GetType(String))
        dtSilen.Columns.Add("L", GetType(String))
        dtSilen.Columns.Add("SEPARA", GetType(String))
        dtSilen.Columns.Add("AIRE", GetType(String))
        dtSilen.Columns.Add("COMPUERTA", GetType(String))
        dtSilen.Columns.Add("MONTAJE", GetType(String))
        dtSilen.Columns.Add("TEMPERATURA", GetType(String))
        dtSilen.Columns.Add("LAMAS", GetType(String))
        dtSilen.Columns.Add("TECHO", GetType(String))
        dtSilen.Columns.Add("CARAS", GetType(String))
        dtSilen.Columns.Add("RANURAS", GetType(String))
        dtSilen.Columns.Add("SAK", GetType(String))
        dtSilen.Columns.Add("S", GetType(String))
        dtSilen.Columns.Add("OPCIONES", GetType(String))
        dtSilen.Columns.Add("ANGULO", GetType(String))
        dtSilen.Columns.Add("DV", GetType(String))
        dtSilen.Columns.Add("DS", GetType(String))
        dtSilen.Columns.Add("RS", GetType(String))
        dtSilen.Columns.Add("SS", GetType(String))
        dtSilen.Columns.Add("GD", GetType(String))
        dtSilen.Columns.Add("VSTIRN", GetType(String))
        dtSilen.Columns.Add("VLECK", GetType(String))
        dtSilen.Columns.Add("VZU", GetType(String))
        dtSilen.Columns.Add("LWA", GetType(String))
        dtSilen.Columns.Add("APT", GetType(String))
        dtSilen.Columns.Add("X", GetType(String))
        dtSilen.Columns.Add("Y", GetType(String))
        dtSilen.Columns.Add("VMAX", GetType(String))
        dtSilen.Columns.Add("VMAXS", GetType(String))
        dtSilen.Columns.Add("VMAXM", GetType(String))
        dtSilen.Columns.Add("ATOH", GetType(String))
        dtSilen.Columns.Add("ATOK", GetType(String))
        dtSilen.Columns.Add("XKR", GetType(String))
        dtSilen.Columns.Add("YH", GetType(String))
        dtSilen.Columns.Add("I", GetType(String))
        dtSilen.Columns.Add("TV", GetType(String))
        dtSilen.Columns.Add("PRECIO", GetType(String))
        dtSilen.Columns.Add("PG", GetType(String))
        dtSilen.Columns.Add("UNIDADES", GetType(String))
        dtSilen.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Only columns present in both tables are copied. Other source columns are ignored, and target
    ''' columns without a source stay DBNull.
    ''' </summary>
    Public Sub cargaUno(miCalculo As DataRow)
        Try
            Dim mirow As DataRow = dtSilen.NewRow
            For Each dc As DataColumn In miCalculo.Table.Columns
                If mirow.Table.Columns.Contains(dc.ColumnName) Then
                    mirow.Item(dc.ColumnName) = miCalculo.Item(dc.ColumnName).ToString
                End If
            Next

            ' The ID is the row count before adding plus one. With 9 rows, the ID becomes "10" and
            ' the ORD becomes "0010". IDs stay sequential only while rows are appended and never
            ' removed.
            mirow.Item("ID") = dtSilen.Rows.Count + 1
            ' PadLeft only pads, so IDs above 9999 give an ORD longer than four digits.
            mirow.Item("ORD") = mirow.Item("ID").ToString.PadLeft(4, "0"c)
            dtSilen.Rows.Add(miDic.trObturaLin(mirow))
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Returns a two-element array: (0) is the block name and (1) is CRLF-separated description
    ''' lines. A TIPO that matches no case leaves both elements as "".
    ''' </summary>
    Public Function creaCd(mirow As DataRow) As String()
        Dim retorno() As String = {"", ""}
        'SectionWallBEG
        Select Case mirow.Item("TIPO").ToString
            Case "HKP 180", "HKP 200", "HKU 180", "HKU 200", "HKU 180-K"
                retorno(0) = mirow.Item("TIPO").ToString.Trim
                retorno(1) = "TYP = " & mirow.Item("TIPO").ToString & vbCrLf
                retorno(1) &= "B = " & mirow.Item("B").ToString.Trim & " H = " & mirow.Item("H").ToString.Trim & vbCrLf
                retorno(1) &= mirow.Item("ANGULO").ToString.Trim & "º " & miDic.trTex("LAMAS") & vbCrLf
                ' IIf evaluates both translations. Any COMPUERTA other than "O" yields ABIERTO.
                retorno(1) &= miDic.trTex("COMPUERTA") & " " & IIf(mirow.Item("COMPUERTA") = "O", miDic.trTex("CERRADO"), miDic.trTex("ABIERTO")) & vbCrLf
                ' OPCIONES "C" selects the ducted text, and any other value selects the free text.
                retorno(1) &= IIf(mirow.Item("OPCIONES") = "C", miDic.trTex("CCONDUCTO"), miDic.trTex("CLIBRE")) & vbCrLf

            Case "JK-LP 180", "JK-LU 180"
                retorno(0) = mirow.Item("TIPO").ToString.Trim
                retorno(1) = "TYP = " & mirow.Item("TIPO").ToString & vbCrLf
                retorno(1) &= "B = " & mirow.Item("B").ToString.Trim & " H = " & mirow.Item("H").ToString.Trim & vbCrLf
                retorno(1) &= mirow.Item("ANGULO").ToString.Trim & "º " & miDic.trTex("LAMAS") & vbCrLf
                retorno(1) &= IIf(mirow.Item("OPCIONES") = "C", miDic.trTex("CCONDUCTO"), miDic.trTex("CLIBRE")) & vbCrLf

            Case "HKV", "ALA", "ALA-SO", "ALAS-F", "ALA-S"
                retorno(0) = mirow.Item("TIPO").ToString.Trim
                retorno(1) = "TYP = " & mirow.Item("TIPO").ToString & vbCrLf
                retorno(1) &= "B = " & mirow.Item("B").ToString.Trim & " H = " & mirow.Item("H").ToString.Trim & vbCrLf
                ' OPCIONES "A" selects ASP, and anything else selects EXP.
                retorno(1) &= IIf(mirow.Item("OPCIONES") = "A", miDic.trTex("ASP"), miDic.trTex("EXP")) & vbCrLf
            Case "UK", "UK-1", "UK-2", "UK-U"
                ' The block name is "UEKU" with no hyphen, while "UK" and "UK-1" become "UEK" and
                ' "UEK-1". The description below still uses "UEK-U".
                If mirow.Item("TIPO").Equals("UK-U") Then
                    retorno(0) = "UEKU"
                Else
                    ' Replace changes each "UK" occurrence, so "UK-2" becomes "UEK-2".
                    retorno(0) = mirow.Item("TIPO").ToString.Replace("UK", "UEK").Trim
                End If
                retorno(1) = "TYP = " & mirow.Item("TIPO").ToString.Replace("UK", "UEK").Trim & vbCrLf
                retorno(1) &= "B = " & mirow.Item("B").ToString.Trim & " H = " & mirow.Item("H").ToString.Trim & vbCrLf
        End Select
        'SectionWallEND
        Return retorno
    End Function

End Class
