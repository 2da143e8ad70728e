' Collects calculation rows into one DataTable named "REJILLAS" whose columns all hold text, and
' turns a stored row into a short code plus a multi-line description. The constructor fixes the
' column set. cargaUno copies the matching columns from any source row, numbers the row, and
' passes it through the dictionary's trRejillaLin before appending it. creaCd reads TIPO and
' related columns to build its two strings. Both methods share the dictionary built from the
' language given to New, and because Option Compare Text is on, every string comparison here,
' including the Select Case on TIPO, ignores case.
Option Compare Text
Imports belvovia.datos.Excepcion
Imports belvovia.Calculators.Enums

Public Class clsREJalmacen
    ''' <summary>
    ''' A single instance is reused by every failing cargaUno call, so its Excepcion is overwritten
    ''' each time a non-clsError exception is wrapped.
    ''' </summary>
    Protected objError As New clsError
    Protected dtSilen As New DataTable
    Protected miDic As clases.clsDicio
    ''' <summary>
    ''' Returns the same table instance that cargaUno appends to, so callers see later additions and
    ''' can change its rows.
    ''' </summary>
    Public ReadOnly Property getAlmacen() As DataTable
        Get
            Return dtSilen
        End Get
    End Property
    ''' <summary>
    ''' The language passed here decides the text that trRejillaLin and trTex produce in cargaUno
    ''' and creaCd.
    ''' </summary>
    Public Sub New(ByVal idioma As String)
        miDic = New clases.clsDicio(idioma, "")
        dtSilen.TableName = "REJILLAS"
        ' Every column is typed String, so numeric values from the source rows are stored as their
        ' ToString text, and creaCd compares them as strings such as "0".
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
        dtSilen.Columns.Add("FILTRO", GetType(String))
        dtSilen.Columns.Add("DV", GetType(String))
        dtSilen.Columns.Add("DS", GetType(String))
        dtSilen.Columns.Add("RS", GetType(String))
        dtSilen.Columns.Add("SS", GetType(String))
        dtSilen.Columns.Add("GD", GetType(String))
        dtSilen.Columns.Add("VK", GetType(String))
        dtSilen.Columns.Add("VSTIRN", GetType(String))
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
        dtSilen.Columns.Add("xLamas", GetType(String))
        dtSilen.Columns.Add("PRECIO", GetType(String))
        dtSilen.Columns.Add("PG", GetType(String))
        dtSilen.Columns.Add("UNIDADES", GetType(String))
        dtSilen.AcceptChanges()
    End Sub
    ''' <summary>
    ''' The source row may come from any table: only the columns whose names also exist here are
    ''' copied, so extra source columns are dropped and columns it lacks stay DBNull.
    ''' </summary>
    Public Sub cargaUno(ByVal miCalculo As DataRow)
        Dim fila As DataRow
        Try
            fila = dtSilen.NewRow
            For Each c As DataColumn In miCalculo.Table.Columns
                If (fila.Table.Columns.Contains(c.ColumnName)) Then
                    ' DBNull converts to an empty string, so a source column that exists but holds
                    ' no value is stored as "".
                    fila(c.ColumnName) = miCalculo(c.ColumnName).ToString
                End If
            Next
            ' Any ID copied from the source is overwritten with the current row count plus one, so
            ' with 11 rows already stored the new row gets ID 12.
            fila("ID") = dtSilen.Rows.Count + 1
            ' ORD holds the same number zero-padded to four characters, so 12 becomes "0012" and
            ' ORD sorts correctly as text up to 9999.
            fila("ORD") = fila("ID").ToString.PadLeft(4, "0"c)
            ' The row returned by trRejillaLin is the one added, and if that call throws, nothing
            ' is appended to the table.
            dtSilen.Rows.Add(miDic.trRejillaLin(fila))
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' c(0) is a short label and c(1) is a description whose lines end in vbCrLf. A TIPO that
    ''' matches no case returns two empty strings.
    ''' </summary>
    Public Function creaCd(ByVal miElemento As DataRow) As String()
        Dim c(1) As String
        c(0) = ""
        c(1) = ""
        ' The selector is not trimmed, so a TIPO with surrounding spaces matches no case, while a
        ' difference in letter case still matches.
        Select Case miElemento("TIPO").ToString
            Case "RF"
                c(0) = miElemento("TIPO").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm" + vbCrLf
                c(1) &= "L= " + miElemento("L").ToString.Trim + " mm" + vbCrLf
            Case "KF"
                c(0) = miElemento("TIPO").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm" + vbCrLf
                c(1) &= "L= " + miElemento("L").ToString.Trim + " mm" + vbCrLf
            Case "LK1", "LK2", "LK3"
                c(0) = miElemento("TIPO").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm" + vbCrLf
                c(1) &= "L= " + miElemento("L").ToString.Trim + " mm" + vbCrLf
                ' If AIRE is "Z", the text is IMPULSION followed by TECHOSI when TECHO is "SI" or
                ' TECHONO otherwise; any other AIRE gives RETORNO. IIf evaluates all of its
                ' arguments, so every trTex call here runs.
                c(1) &= IIf(miElemento("AIRE") = "Z", miDic.trTex("IMPULSION") + "  " & IIf(miElemento("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")), miDic.trTex("RETORNO")) & vbCrLf
                ' This family leaves out the louvre angle only when LAMAS is empty, while the AL
                ' and PA families below leave it out when LAMAS is "0".
                c(1) &= IIf(miElemento("LAMAS").ToString <> "", " Lm " + miElemento("LAMAS").ToString.Trim + "º ", "")
            Case "AL1", "AL2", "AL5", "AL6", "AL11", "AL12", "AL15", "AL16"
                c(0) = miElemento("TIPO").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm" + vbCrLf
                c(1) &= "L= " + miElemento("L").ToString.Trim + " mm" + vbCrLf
                c(1) &= IIf(miElemento("AIRE") = "Z", miDic.trTex("IMPULSION") + "  " & IIf(miElemento("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")), miDic.trTex("RETORNO")) & vbCrLf
                ' COMPUERTA "0" prints the SCOMPUERTA text; for example, COMPUERTA "50" with LAMAS
                ' "30" gives the COMPUERTA text, then "50% ", the ABIERTO text, and " Lm30º ".
                c(1) &= IIf(miElemento("COMPUERTA").ToString = "0", miDic.trTex("SCOMPUERTA"), miDic.trTex("COMPUERTA") + " " & miElemento("COMPUERTA") & "% " & miDic.trTex("ABIERTO")) & " " &
                            IIf(miElemento("LAMAS").ToString <> "0", " Lm" + miElemento("LAMAS").ToString.Trim + "º ", "") & vbCrLf
            ' For this family the label also carries the size, so TIPO "PA3" with H "200" and L
            ' "600" gives "PA3 200x600".
            Case "PA1", "PA2A", "PA2B", "PA2C", "PA3", "PA5", "PA6", "PA7"
                c(0) = miElemento("TIPO").ToString.Trim
                c(0) &= " " + miElemento("H").ToString.Trim
                c(0) &= "x" + miElemento("L").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm" + vbCrLf
                c(1) &= "L= " + miElemento("L").ToString.Trim + " mm" + vbCrLf
                c(1) &= IIf(miElemento("AIRE") = "Z", miDic.trTex("IMPULSION") + "  " & IIf(miElemento("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")), miDic.trTex("RETORNO")) & vbCrLf
                ' Only these four subtypes add the COMPUERTA line, and it prints the percentage
                ' even when COMPUERTA is "0".
                If miElemento("TIPO") = "PA2B" Or miElemento("TIPO") = "PA2C" Or miElemento("TIPO") = "PA6" Or miElemento("TIPO") = "PA7" Then
                    c(1) &= miDic.trTex("COMPUERTA") + " " & miElemento("COMPUERTA") & "% " & miDic.trTex("ABIERTO") & " " & IIf(miElemento("LAMAS").ToString <> "0", " Lm" + miElemento("LAMAS").ToString.Trim + "º ", "") & vbCrLf
                End If
            ' With L "1000" and LAMAS "30", the label is "DBB-RR 1000-30". The RANURAS value is
            ' shown after "S=", and the description ends with LAMAS without a final line break.
            Case "DBB-RR"
                c(0) = miElemento("TIPO").ToString.Trim
                c(0) &= " " + miElemento("L").ToString.Trim
                c(0) &= "-" & miElemento("LAMAS")
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "NW= " + miElemento("NW").ToString.Trim + " L= " + miElemento("L").ToString.Trim + " mm" + vbCrLf
                c(1) &= "S= " + miElemento("RANURAS").ToString.Trim + "  |  " + miDic.trTex("COMPUERTA") + " " & miElemento("COMPUERTA") & "% " & miDic.trTex("ABIERTO") & vbCrLf
                c(1) &= miElemento("LAMAS")
            Case "WGA", "WGA-V", "WGA-VG-M", "WGA-R", "WGA-R-V", "WGA-R-VG-M"
                c(0) = miElemento("TIPO").ToString.Trim
                c(0) &= " " + miElemento("H").ToString.Trim
                c(0) &= "x" + miElemento("L").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm" + vbCrLf
                c(1) &= "L= " + miElemento("L").ToString.Trim + " mm" + vbCrLf
                ' This family ignores AIRE and always prints COMPUERTA as a percentage open after
                ' "SS-K", followed by the TECHO state.
                c(1) &= "SS-K " & miElemento("COMPUERTA") & "% " & miDic.trTex("ABIERTO") & " " & IIf(miElemento("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")) & vbCrLf
            Case "FD", "FW", "FG-D-M", "FG-W-M"
                c(0) = miElemento("TIPO").ToString.Trim
                c(0) &= " " + miElemento("H").ToString.Trim
                c(0) &= "x" + miElemento("L").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm" + vbCrLf
                ' In this and the next family, the description ends without a trailing vbCrLf,
                ' unlike most other families.
                c(1) &= "L= " + miElemento("L").ToString.Trim + " mm"
            Case "FGH", "FGV", "FG-D-L", "FG-W-L"
                ' This family's label has no size, unlike the FD family above.
                c(0) = miElemento("TIPO").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm" + vbCrLf
                c(1) &= "L= " + miElemento("L").ToString.Trim + " mm"
            Case "FK-FD", "FK-FF", "FKU", "FKU-W"
                c(0) = miElemento("TIPO").ToString.Trim
                ' NW is added only when it is not blank after trimming, so TIPO "FKU" with an
                ' empty NW and FILTRO "A" gives the label "FKU A".
                If miElemento("NW").ToString.Trim <> "" Then c(0) &= " " + miElemento("NW").ToString.Trim
                c(0) &= " " + miElemento("FILTRO").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + vbCrLf
                If miElemento("NW").ToString.Trim <> "" Then c(1) &= "NW= " + miElemento("NW").ToString.Trim + vbCrLf
                c(1) &= "FILTER= " + miElemento("FILTRO").ToString.Trim
            Case "BSG", "BSG-S-50"
                c(0) = miElemento("TIPO").ToString.Trim
                c(0) &= "-" + miElemento("OPCIONES").ToString.Trim
                ' "-SS" is added when COMPUERTA is not "0", so TIPO "BSG", OPCIONES "A", COMPUERTA
                ' "25", H "100" and L "500" give "BSG-A-SS 100x500".
                c(0) &= IIf(miElemento("COMPUERTA") <> "0", "-SS", "")
                c(0) &= " " + miElemento("H").ToString.Trim
                c(0) &= "x" + miElemento("L").ToString.Trim
                c(1) = miElemento("TIPO").ToString.Trim + "   " + miElemento("OPCIONES").ToString.Trim + vbCrLf
                c(1) &= "H= " + miElemento("H").ToString.Trim + " mm x L= " + miElemento("L").ToString.Trim + " mm" + vbCrLf
                c(1) &= IIf(miElemento("AIRE") = "Z", miDic.trTex("IMPULSION") + "  " & IIf(miElemento("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")), miDic.trTex("RETORNO")) & vbCrLf
                ' The COMPUERTA text is left out when COMPUERTA is "0", but the louvre angle is
                ' left out only when LAMAS is empty, matching the LK rule rather than the AL and
                ' PA rule.
                c(1) &= IIf(miElemento("COMPUERTA") <> "0", miDic.trTex("COMPUERTA") + " " & miElemento("COMPUERTA") & "% " & miDic.trTex("ABIERTO") + "", "") & " " & IIf(miElemento("LAMAS").ToString <> "", " Lm" + miElemento("LAMAS").ToString.Trim + "º ", "") & vbCrLf
        End Select
        Return c
    End Function
End Class
