' Collects rows in a fixed-schema table named VALVULAS and builds code and description text for
' some of them. The constructor creates the dictionary and every column. Each call to cargaUno
' then appends one row, copying whatever matching columns the given row has, numbering it, and
' passing it through miDic.trDifusoresLin before it is added. getAlmacen returns this same table
' object, so callers see rows added afterwards.
Option Compare Text
Imports belvovia.datos.Excepcion
Public Class clsVALalmacen

    'Variables
    Protected objError As clsError = New clsError
    ''' <summary>
    ''' Every column is a string, so values copied in are stored as their ToString text.
    ''' </summary>
    Protected dtSilen As New DataTable
    Protected miDic As clases.clsDicio

    ReadOnly Property getAlmacen As DataTable
        Get
            Return dtSilen
        End Get
    End Property

    Public Sub New(ByVal idioma As String)

        miDic = New clases.clsDicio(idioma, "")

        'SE CARGAN LAS COLUMNAS PARA LA TABLA VALVULAS
        dtSilen.TableName = "VALVULAS"
        dtSilen.Columns.Add("ID", GetType(String))
        dtSilen.Columns.Add("ORD", GetType(String))
        dtSilen.Columns.Add("TIPO", GetType(String))
        dtSilen.Columns.Add("NW", GetType(String))
        dtSilen.Columns.Add("B", GetType(String))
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
        dtSilen.Columns.Add("DV", GetType(String))
        dtSilen.Columns.Add("DS", GetType(String))
        dtSilen.Columns.Add("RS", GetType(String))
        dtSilen.Columns.Add("SS", GetType(String))
        dtSilen.Columns.Add("GD", GetType(String))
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


    Public Sub cargaUno(ByVal miCalculo As DataRow)

        Try
            Dim nuevaFila As DataRow = dtSilen.NewRow

            ' Only columns present in both tables are copied; the rest stay empty.
            For Each col As DataColumn In miCalculo.Table.Columns
                If nuevaFila.Table.Columns.Contains(col.ColumnName) Then nuevaFila(col.ColumnName) = miCalculo(col.ColumnName).ToString
            Next

            ' ID is set after the copy, so it overrides any ID in the source row. With three rows
            ' already stored, ID is "4" and ORD "0004", and PadLeft does not cut longer numbers.
            nuevaFila("ID") = dtSilen.Rows.Count + 1
            nuevaFila("ORD") = nuevaFila("ID").ToString.PadLeft(4, "0"c)
            ' The row actually added is whatever trDifusoresLin returns for nuevaFila.
            dtSilen.Rows.Add(miDic.trDifusoresLin(nuevaFila))

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


    ''' <summary>
    ''' Returns {code, description}. For TIPO SVA-FS or SVA-FF, matched ignoring case under Option
    ''' Compare Text, with NW "200" and SEPARA "50" it gives "SVA-FS-200" and the lines "TYP =
    ''' SVA-FS", "NW = 200" and "S = 50 mm", each ending in a newline. Any other type returns two
    ''' empty strings.
    ''' </summary>
    Public Function creaCd(ByVal row As DataRow) As String()

        Dim cd(1) As String

        cd(0) = ""
        cd(1) = ""

        Select Case row("TIPO").ToString.Trim

            Case "SVA-FS", _
                 "SVA-FF"

                cd(0) = row("TIPO").ToString.Trim
                cd(0) &= "-" + row("NW").ToString.Trim
                ' Unlike the other values, TIPO is not trimmed here, so surrounding spaces remain
                ' in the TYP line.
                cd(1) = "TYP = " + row("TIPO").ToString + vbNewLine
                cd(1) &= "NW = " + row("NW").ToString.Trim + vbNewLine
                cd(1) &= "S = " + row("SEPARA").ToString.Trim + " mm" + vbNewLine

        End Select

        Return cd

    End Function

End Class
