' Keeps a table of diffuser calculation rows and builds the catalogue code and description text
' for each row. The constructor fixes the table's columns. cargaUno copies a caller's DataRow into
' that table, numbers it and hands it to the language dictionary before storing it. creaCd then
' reads one stored row and composes its two strings from the product type. Option Compare Text
' makes every string comparison below ignore case, including the Select Case on TIPO and tests
' such as AIRE = "Z".
Option Compare Text

''' <summary>
''' Clase para la creación de un DataTable para el almacen de Difusores
''' </summary>
Public Class clsDIFalmacen
    ''' <summary>
    ''' Single error object reused by every failing cargaUno call: the caught exception is stored in
    ''' it and the same instance is thrown.
    ''' </summary>
    Protected objError As datos.Excepcion.clsError
    ''' <summary>
    ''' The store itself. It is created once in the constructor and only ever appended to by
    ''' cargaUno.
    ''' </summary>
    Protected dtSilen As DataTable
    ''' <summary>
    ''' Built with the caller's idioma. It supplies trDifusoresLin for each row added and trTex
    ''' lookups for the label texts in creaCd.
    ''' </summary>
    Protected miDic As catalogo.clases.clsDicio
    ''' <summary>
    ''' Devuelve el DataTable que hemos creado
    ''' </summary>
    Public ReadOnly Property getAlmacen() As DataTable
        Get
            ' Hands out the same table that cargaUno appends to, so callers see rows added later
            ' and can change its contents.
            Return Me.dtSilen
        End Get
    End Property
    ''' <summary>
    ''' Creamos el DataTable que hara de almacen de los Productos
    ''' </summary>
    Public Sub New(ByVal idioma As String)
        ' Created before any rows exist so cargaUno can wrap unexpected exceptions in it.
        objError = New datos.Excepcion.clsError
        dtSilen = New DataTable
        miDic = New catalogo.clases.clsDicio(idioma, "")
        '
        dtSilen.TableName = "DIFUSORES"
        ' ID and ORD are filled by cargaUno from the row count, never from the source row.
        dtSilen.Columns.Add("ID", GetType(String))                          'Identificador
        dtSilen.Columns.Add("ORD", GetType(String))                         'Ordenador para el historial
        dtSilen.Columns.Add("TIPO", GetType(String))
        dtSilen.Columns.Add("NW", GetType(String))
        dtSilen.Columns.Add("B", GetType(String))
        dtSilen.Columns.Add("H", GetType(String))
        dtSilen.Columns.Add("L", GetType(String))
        dtSilen.Columns.Add("SEPARA", GetType(String))
        dtSilen.Columns.Add("AIRE", GetType(String))
        dtSilen.Columns.Add("COMPUERTA", GetType(String))
        dtSilen.Columns.Add("MONTAJE", GetType(String))
        dtSilen.Columns.Add("CAUDAL", GetType(String))
        dtSilen.Columns.Add("TEMPERATURA", GetType(String))
        dtSilen.Columns.Add("LAMAS", GetType(String))
        dtSilen.Columns.Add("TECHO", GetType(String))
        dtSilen.Columns.Add("CARAS", GetType(String))
        dtSilen.Columns.Add("RANURAS", GetType(String))
        dtSilen.Columns.Add("SAK", GetType(String))
        dtSilen.Columns.Add("S", GetType(String))
        dtSilen.Columns.Add("OPCIONES", GetType(String))
        dtSilen.Columns.Add("ACCESORIO", GetType(String))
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
        dtSilen.Columns.Add("EH", GetType(String))
        dtSilen.Columns.Add("Xa", GetType(String))
        dtSilen.Columns.Add("I", GetType(String))
        dtSilen.Columns.Add("TV", GetType(String))
        ' The eight F…str columns are the only Integer columns. cargaUno therefore leaves DBNull
        ' in them instead of turning it into "".
        dtSilen.Columns.Add("F63str", GetType(Integer))
        dtSilen.Columns.Add("F125str", GetType(Integer))
        dtSilen.Columns.Add("F250str", GetType(Integer))
        dtSilen.Columns.Add("F500str", GetType(Integer))
        dtSilen.Columns.Add("F1000str", GetType(Integer))
        dtSilen.Columns.Add("F2000str", GetType(Integer))
        dtSilen.Columns.Add("F4000str", GetType(Integer))
        dtSilen.Columns.Add("F8000str", GetType(Integer))
        ' Columns added by name only default to String.
        dtSilen.Columns.Add("FK_CODIGO")
        dtSilen.Columns.Add("FK_APT")
        'Nuevo a partir de calculos de difusores mayores de 2432 en adelante
        dtSilen.Columns.Add("DLLVERSION")
        '
        dtSilen.Columns.Add("CODIGO")
        dtSilen.Columns.Add("TEXTO")
        dtSilen.Columns.Add("DC_TEXTO")
        dtSilen.Columns.Add("SK_CODIGO")
        dtSilen.Columns.Add("SK_TEXTO")
        dtSilen.Columns.Add("PRECIO")
        dtSilen.Columns.Add("PG")
        dtSilen.Columns.Add("UNIDADES")
        ' Marks the empty schema as unchanged. Rows added later by cargaUno are still new until
        ' someone accepts them.
        dtSilen.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Que inserte en el Almacen un calculo que contenga el cliente
    ''' </summary>
    ''' <param name="miCalculo">Un DataRow que hace de calculo</param>
    Public Sub cargaUno(ByVal miCalculo As DataRow)
        Dim miFilaNew As DataRow
        Try
            ' The new row takes the store's schema, so a source column that has no match here is
            ' ignored.
            miFilaNew = dtSilen.NewRow
            For Each clmn As DataColumn In miCalculo.Table.Columns
                ' Only columns present in both tables are copied, matched by name without regard
                ' to case. Each value becomes text, so a DBNull source becomes "", except in
                ' non-text columns, where DBNull is kept. Columns the source lacks stay DBNull in
                ' the new row.
                If (miFilaNew.Table.Columns.Contains(clmn.ColumnName)) Then miFilaNew(clmn.ColumnName) = If(IsDBNull(miCalculo(clmn.ColumnName)) AndAlso miFilaNew.Table.Columns(clmn.ColumnName).DataType IsNot GetType(String), miCalculo(clmn.ColumnName), miCalculo(clmn.ColumnName).ToString)
            Next
            ' The ID is the current row count plus one, so the first row gets 1 and the third gets
            ' 3.
            miFilaNew("ID") = dtSilen.Rows.Count + 1
            ' Zero-padded text so ORD sorts in insertion order as text. For example, ID 12 becomes
            ' "0012". From 10000 on the text is five characters and no padding is added.
            miFilaNew("ORD") = miFilaNew("ID").ToString.PadLeft(4, "0"c)
            ' What is stored is the row returned by trDifusoresLin, not necessarily miFilaNew
            ' itself.
            dtSilen.Rows.Add(miDic.trDifusoresLin(miFilaNew))
        Catch ex As datos.Excepcion.clsError
            ' Errors already in the project's error type pass through unchanged so they are not
            ' wrapped twice.
            Throw ex
        Catch ex As Exception
            ' Any other exception is attached to the shared objError and that object is thrown in
            ' its place.
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Crea los campos de Codigo y Texto para dibujar el Catalogo, Pliego Tecnico y Planos, en función del tipo
    ''' </summary>
    ''' <param name="miF">La linea que se quiere procesar</param>
    Public Function creaCd(ByVal miF As DataRow) As String()
        ' Starts as two empty strings. A TIPO matched by no Case falls to Case Else and gets {"",
        ' ""} back, never Nothing. Index 0 is the code and index 1 the multi-line text.
        Dim strT() As String = {"", ""}
        ' TIPO is not trimmed here, so "DSC " matches no Case. Case differences do not matter
        ' under Option Compare Text.
        Select Case miF("TIPO").ToString
            Case "DQJA-SR", "DQJA-SQ", "DQJR-SR", "DQJB"
                ' These types take their code and text ready-made from CODIGO and TEXTO. CStr
                ' throws if either holds DBNull.
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "DSC"
                strT(0) = miF("TIPO").ToString.Trim
                ' "-40" is fixed text placed before the slot count. With TIPO "DSC", RANURAS "2",
                ' AIRE "Z", LAMAS "A" and L "1000", the code is "DSC-402-Z,A, L=1000mm".
                strT(0) &= "-40" & miF("RANURAS").ToString.Trim
                strT(0) &= "-" & miF("AIRE").ToString.Trim
                strT(0) &= "," & miF("LAMAS").ToString.Trim
                strT(0) &= ", L=" & miF("L").ToString().Trim & "mm"
                ' A non-empty OPCIONES adds NW as a diameter, both to the code and, after a blank
                ' line, to the text.
                If (miF("OPCIONES") <> "") Then
                    strT(0) &= " (AS Ø=" & miF("NW") & ")"
                End If
                strT(1) = miF("TIPO").ToString.Trim & " 40" & miF("RANURAS").ToString().Trim() & vbNewLine
                strT(1) &= "L = " & miF("L").ToString().Trim & " mm" & vbNewLine
                ' Supply air (AIRE "Z") lists the LAMAS value. Anything else prints only the
                ' return label. IIf evaluates both branches, so all three trTex lookups run.
                strT(1) &= IIf(miF("AIRE") = "Z", miDic.trTex("IMPULSION") & " " & miDic.trTex("LAMAS") & "=" & miF("LAMAS"), miDic.trTex("RETORNO")) & vbNewLine
                If (miF("OPCIONES") <> "") Then strT(1) &= vbNewLine & "Aquaris Silentt Ø=" & miF("NW") & " mm"
            Case "DSCPL", "DSCU"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            ' Same code layout as DSC, but without the fixed "40". The text spreads the parts over
            ' one line each: slots as S, air direction, LAMAS and length.
            Case "DSX", "DSX-XXL"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("RANURAS").ToString.Trim
                strT(0) &= "-" & miF("AIRE").ToString.Trim
                strT(0) &= "," & miF("LAMAS").ToString.Trim
                strT(0) &= ", L=" & miF("L").ToString().Trim & "mm"
                strT(1) = miF("TIPO").ToString.Trim & vbNewLine
                strT(1) &= "S= " & miF("RANURAS").ToString.Trim() & vbNewLine
                strT(1) &= IIf(miF("AIRE") = "Z", miDic.trTex("IMPULSION"), miDic.trTex("RETORNO")) & vbNewLine
                strT(1) &= miF("LAMAS").ToString.Trim & vbNewLine
                strT(1) &= "L = " & miF("L").ToString().Trim & " mm" & vbNewLine
            Case "DSX-XXL-W"
                strT(0) = miF("TIPO").ToString.Trim
                ' This variant writes "-S" before the slot count and has no LAMAS part.
                strT(0) &= "-S" & miF("RANURAS").ToString.Trim
                strT(0) &= "-" & miF("AIRE").ToString.Trim
                strT(0) &= ", L=" & miF("L").ToString().Trim & "mm"
                strT(1) = miF("TIPO").ToString.Trim & vbNewLine
                strT(1) &= "S= " & miF("RANURAS").ToString.Trim() & vbNewLine
                strT(1) &= IIf(miF("AIRE") = "Z", miDic.trTex("IMPULSION"), miDic.trTex("RETORNO")) & vbNewLine
                strT(1) &= "L = " & miF("L").ToString().Trim & " mm" & vbNewLine
            Case "PIL-N", "PIL-G"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "4DE"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "4DF"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "DSA", "DSA-V", "DSA-D", "DSA-VD"
                strT(0) = miF("TIPO").ToString.Trim
                ' A non-empty OPCIONES is inserted before the slot count. With TIPO "DSA",
                ' OPCIONES "V" and RANURAS "2", the code reads "DSA -V-2".
                If (miF("OPCIONES").ToString.Trim() <> "") Then strT(0) &= " -" & miF("OPCIONES").ToString.Trim()
                strT(0) &= "-" & miF("RANURAS")
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= miF("OPCIONES") & vbNewLine
                strT(1) &= "S = " & miF("RANURAS") & vbNewLine
                ' The length line is the fixed text 1000 mm, whatever the L column holds.
                strT(1) &= "L = 1000 mm." & vbNewLine
                ' COMPUERTA is printed as a percentage between the damper and open labels.
                strT(1) &= CStr(miDic.trTex("COMPUERTA")) & " " & miF("COMPUERTA") & "% " & CStr(miDic.trTex("ABIERTO")) & vbNewLine
            Case "IKA"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("NW").ToString.Trim()
                ' SAK is appended to the code only when it is not blank after trimming.
                If (miF("SAK").ToString.Trim() <> "") Then strT(0) &= "-" & miF("SAK").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                ' Without SAK, COMPUERTA "100" selects the straight label and any other value the
                ' elbow label. With SAK, COMPUERTA is shown as a percentage open.
                If (miF("SAK") = "") Then
                    strT(1) &= IIf(miF("COMPUERTA") = "100", miDic.trTex("RECTA"), miDic.trTex("CODO")) & vbNewLine
                Else
                    strT(1) &= CStr(miDic.trTex("COMPUERTA")) & " " & miF("COMPUERTA") & "% " & CStr(miDic.trTex("ABIERTO")) & vbNewLine
                End If
                ' TECHO "SI" in any case picks the ceiling label. Every other value picks the
                ' other label.
                strT(1) &= IIf(miF("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")) & vbNewLine
                strT(1) &= IIf(miF("SAK").ToString.Trim() <> "", " " & miF("SAK").ToString.Trim(), "")
            Case "IVA", "IVA-S", "IVA-E"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("NW").ToString.Trim()
                ' OPCIONES is a code suffix only when non-blank, but the text always gets a space
                ' and the trimmed OPCIONES.
                If (miF("OPCIONES").ToString.Trim() <> "") Then strT(0) &= "-" & miF("OPCIONES").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                strT(1) &= " " & miF("OPCIONES").ToString.Trim()
            Case "DBB-A", "DBB-B", "DBB-C"
                strT(0) = miF("TIPO").ToString.Trim
                ' CARAS fills the code suffix and is shown in the text as S. B and L share one
                ' line.
                strT(0) &= "-" & miF("CARAS").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "S = " & miF("CARAS").ToString.Trim() & vbNewLine
                strT(1) &= "B = " & miF("B").ToString.Trim() & " L = " & miF("L").ToString.Trim() & vbNewLine
                strT(1) &= CStr(miDic.trTex("COMPUERTA")) & " " & miF("COMPUERTA") & "% " & CStr(miDic.trTex("ABIERTO")) & vbNewLine
                strT(1) &= IIf(miF("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")) & vbNewLine
            Case "QDS-O", "QDS-U", "QDS-OA", "QDS-UA"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("NW")
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim()
            Case "QH", "QV", "QR"
                strT(0) = miF("TIPO").ToString.Trim
                ' NW and L are joined with "x". For example, QH with NW "200" and L "500" gives
                ' "QH-200x500". DV, SS and GD then follow as suffixes, each only if non-blank.
                strT(0) &= "-" & miF("NW").ToString.Trim() & "x" & miF("L").ToString.Trim()
                If (miF("DV").ToString.Trim <> "") Then strT(0) &= "-" & miF("DV").ToString.Trim
                If (miF("SS").ToString.Trim <> "") Then strT(0) &= "-" & miF("SS").ToString.Trim
                If (miF("GD").ToString.Trim <> "") Then strT(0) &= "-" & miF("GD").ToString.Trim
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                strT(1) &= "  L = " & miF("L").ToString() & vbNewLine
                ' Unlike the code, the text always appends all three values, each after a space,
                ' even when a value is empty.
                strT(1) &= " " & miF("DV").ToString.Trim
                strT(1) &= " " & miF("SS").ToString.Trim
                strT(1) &= " " & miF("GD").ToString.Trim
            Case "ABLA-Q", "ABLA-R"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("NW").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
            Case "DOA-SR-F", "DOR-SR-F"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "PUSH-1A", "PUSH-1B", "PUSH-2", "PUSH-3", "PUSH-4", "PUSH-5A", "PUSH-5B", "PUSH-5C", "PUSH-6"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("NW").ToString.Trim()
                ' COMPUERTA "360" gives F and any other value gives W. For example, PUSH-2 with NW
                ' "400", COMPUERTA "360" and DV "0" gives "PUSH-2-400-F".
                strT(0) &= "-" & IIf(miF("COMPUERTA") = "360", "F", "W")
                ' Only the exact text "0" suppresses DV. An empty DV still adds "-DV".
                If (miF("DV").ToString.Trim() <> "0") Then strT(0) &= "-DV"
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                ' LAMAS "H" selects the cold and horizontal labels. Any other value selects the
                ' heat and vertical labels.
                strT(1) &= IIf(miF("LAMAS") = "H", miDic.trTex("FRIO") & " " & miDic.trTex("HORIZONTAL"), miDic.trTex("CALOR") & " " & miDic.trTex("VERTICAL")) & vbNewLine
                strT(1) &= " " & IIf(miF("COMPUERTA") = "360", "F 360", "W 270") & "º" & vbNewLine
                If (miF("DV").ToString.Trim() <> "0") Then strT(1) &= "DV=" & miF("DV").ToString.Trim & "%"
            Case "KWB-D", "KWB-S", "KWB-KL"
                strT(0) = miF("TIPO").ToString.Trim
                ' The optional parts join in a fixed order, RANURAS, LAMAS, OPCIONES, each only if
                ' non-blank, and NW always comes last.
                If (miF("RANURAS").ToString.Trim() <> "") Then strT(0) &= "-" & miF("RANURAS").ToString.Trim
                If (miF("LAMAS").ToString.Trim() <> "") Then strT(0) &= "-" & miF("LAMAS").ToString.Trim
                If (miF("OPCIONES").ToString.Trim() <> "") Then strT(0) &= "-" & miF("OPCIONES").ToString.Trim
                strT(0) &= "-" & miF("NW").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                If (miF("RANURAS").ToString.Trim() <> "") Then strT(1) &= "S = " & miF("RANURAS").ToString.Trim() & vbNewLine
                If (miF("LAMAS").ToString.Trim() <> "") Then strT(1) &= " " & miF("LAMAS").ToString.Trim() & vbNewLine
                If (miF("OPCIONES").ToString.Trim() <> "") Then strT(1) &= " " & miF("OPCIONES").ToString.Trim
            Case "WDA", "WDA-F", "WDA-W", "WDA-D", "WDA-K", "WDA-RA", "WDA-W-RA"
                strT(0) = miF("TIPO").ToString.Trim
                If (miF("OPCIONES").ToString.Trim() <> "") Then strT(0) &= "-" & miF("OPCIONES").ToString.Trim()
                strT(0) &= "-" & miF("NW").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                ' The DS line is skipped only for the text "0". RS and OPCIONES are always
                ' appended, even when empty.
                If (miF("DS").ToString.Trim() <> "0") Then strT(1) &= "DS" & miF("DS").ToString.Trim & vbNewLine
                strT(1) &= miF("RS").ToString.Trim() & vbNewLine
                strT(1) &= miF("OPCIONES").ToString.Trim()
            Case "DQF-A", "DQF-R"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "DHV-Q", "DHV-R", "DHV-K"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "SVA", "SVZ"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "TVO", "TVB", "TVL"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "SVA-F", "SVA-FF", "SVA-FS"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("NW").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                ' SEPARA is shown in millimetres under the label S.
                strT(1) &= "S = " & miF("SEPARA").ToString.Trim() & " mm" & vbNewLine
            Case "BDA-K", "BDA-A", "BDA-M"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("NW").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                strT(1) &= miF("COMPUERTA").ToString.Trim() & vbNewLine
            Case "DQJ-SL"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "DQJ-SLC"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            Case "ZMD-100", "ZMD-100-E", "ZMD-150"
                strT(0) = miF("TIPO").ToString.Trim
                strT(1) = miF("TIPO").ToString() & vbNewLine
                ' LAMAS and COMPUERTA are run together with no separator.
                strT(1) &= miF("LAMAS") & miF("COMPUERTA") & " " & vbNewLine
                strT(1) &= IIf(miF("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")) & vbNewLine
                ' TEMPERATURA "F" selects the cooling label and "C" the heating label. Any other
                ' value, including empty, selects the third label.
                strT(1) &= IIf(miF("TEMPERATURA") = "F", miDic.trTex("REFRI"), IIf(miF("TEMPERATURA") = "C", miDic.trTex("CALE"), miDic.trTex("ISOT")))
            Case "SAR", "SAQ"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("NW").ToString.Trim()
                ' NW and RANURAS are compared as numbers, so their text must convert to a number
                ' or the comparison throws. And evaluates all three tests even for SAQ. For
                ' example, SAR with NW "125" and RANURAS "3" gives "SAR-125-P-3", while NW "160"
                ' gives "SAR-160".
                If (miF("TIPO").ToString.Trim = "SAR" And miF("NW") < 150 And miF("RANURAS") > 1) Then strT(0) &= "-P-" & miF("RANURAS").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                ' The same test chooses the text line: a panel count for small multi-slot SAR,
                ' otherwise the number label followed by RANURAS.
                If (miF("TIPO").ToString.Trim = "SAR" And miF("NW") < 150 And miF("RANURAS") > 1) Then
                    strT(1) &= "Paneele =" & miF("RANURAS").ToString.Trim()
                Else
                    strT(1) &= miDic.trTex("NUMERO") & " " & miF("RANURAS").ToString.Trim()
                End If
            Case "IDA-Q", "IDA-R"
                strT(0) = miF("TIPO").ToString.Trim
                ' AIRE goes into the code untrimmed, between TIPO and NW.
                strT(0) &= "-" & miF("AIRE")
                strT(0) &= "-" & miF("NW").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                strT(1) &= IIf(miF("AIRE") = "Z", miDic.trTex("IMPULSION"), miDic.trTex("RETORNO")) & "   " & IIf(miF("TECHO") = "SI", miDic.trTex("TECHOSI"), miDic.trTex("TECHONO")) & vbNewLine
                ' COMPUERTA "-" leaves out the damper line. "0" prints the damper with the closed
                ' label, and any other value prints it with the open label.
                strT(1) &= IIf(miF("COMPUERTA") <> "-", CStr(miDic.trTex("COMPUERTA")) & " " & IIf(miF("COMPUERTA") <> "0", CStr(miDic.trTex("ABIERTO")), CStr(miDic.trTex("CERRADO"))) & vbNewLine, "")
                strT(1) &= IIf(miF("TEMPERATURA") = "F", miDic.trTex("REFRI"), IIf(miF("TEMPERATURA") = "C", miDic.trTex("CALE"), miDic.trTex("ISOT")))
            Case "DAV-Q", "DAV-R"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("AIRE")
                strT(0) &= "-" & miF("NW").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                strT(1) &= IIf(miF("AIRE") = "Z", miDic.trTex("IMPULSION"), miDic.trTex("RETORNO")) & vbNewLine
                strT(1) &= IIf(miF("COMPUERTA") <> "-", CStr(miDic.trTex("COMPUERTA")) & " " & IIf(miF("COMPUERTA") <> "0", CStr(miDic.trTex("ABIERTO")), CStr(miDic.trTex("CERRADO"))) & vbNewLine, "")
                strT(1) &= IIf(miF("TEMPERATURA") = "F", miDic.trTex("REFRI"), IIf(miF("TEMPERATURA") = "C", miDic.trTex("CALE"), miDic.trTex("ISOT")))
            Case "DAV-F-Q", "DAV-F-S"
                strT(0) = miF("TIPO").ToString.Trim
                strT(0) &= "-" & miF("AIRE")
                strT(0) &= "-" & miF("NW").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "NW = " & miF("NW").ToString.Trim() & vbNewLine
                ' This type also lists FK_CODIGO as its own line between NW and the air direction.
                strT(1) &= miF("FK_CODIGO").ToString() & vbNewLine
                strT(1) &= IIf(miF("AIRE") = "Z", miDic.trTex("IMPULSION"), miDic.trTex("RETORNO")) & vbNewLine
                strT(1) &= IIf(miF("TEMPERATURA") = "F", miDic.trTex("REFRI"), IIf(miF("TEMPERATURA") = "C", miDic.trTex("CALE"), miDic.trTex("ISOT")))
            Case "SIA"
                strT(0) = miF("TIPO").ToString.Trim
                ' The lowercase "l" still reaches column L because DataRow lookup by name falls
                ' back to a case-insensitive match when no exact match exists.
                strT(0) &= "-" & miF("l").ToString.Trim()
                strT(1) = miF("TIPO").ToString() & vbNewLine
                strT(1) &= "L = " & miF("l").ToString.Trim() & " mm" & vbNewLine
            Case "DQJA", "DQJR"
                strT(0) = CStr(miF("CODIGO"))
                strT(1) = CStr(miF("TEXTO"))
            ' Unlisted types leave both strings empty.
            Case Else
        End Select
        ' Every branch returns the same two-element array. A caller can rely on both indexes
        ' existing.
        Return strT
    End Function
End Class
