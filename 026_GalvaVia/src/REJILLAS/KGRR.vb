' Generates the list of KGRR grille variants for the current filter. misModelos first adds the
' code-part columns to dtModelos, then builds a pattern table of the H/L sizes that pass the
' filter, then sends each pattern row through unKGRR. For every size, a row is seeded from the
' instance's current input values and matched to one coefficient row by H, L and AIRE. The row
' then passes four times through calculoKGRR, which fills whichever performance values are still
' zero from those already known. Rows that pass lineaValida get an eleven-part code and short and
' long descriptions, and are appended to dtModelos and counted in miConteo; other helpers spread
' LWA over octave bands, search speed limits and list NW sizes for a height.
Namespace REJILLAS
Public Class KGRR : Inherits BaseREJ : Implements IKGRR
    'clases necesarias propias del modelo
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficient data loaded by the constructor; buscaCoe reads only its second table (index 1).
    ''' </summary>
    Protected Coef As New DataSet
    ''' <summary>
    ''' Runs as an instance initializer, so the band-offset list exists before the constructor body
    ''' runs; FrLwa reads it through showFrs.
    ''' </summary>
    Private listFrs As List(Of Frs) = cargaFrs()
    ''' <summary>
    ''' Per-band offsets, added to LWA in FrLwa, for one model, air type and damper value; because
    ''' this is a Structure, a failed Find yields a copy with every offset zero.
    ''' </summary>
    Private Structure Frs
        Dim Modelo As String
        Dim Aire As String
        Dim Compuerta As Integer
        Dim F63 As Double
        Dim F125 As Double
        Dim F250 As Double
        Dim F500 As Double
        Dim F1000 As Double
        Dim F2000 As Double
        Dim F4000 As Double
        Dim F8000 As Double
    End Structure
    ''' <summary>
    ''' Loads the model and coefficient data for KGRR, sets the validation ranges and resets the
    ''' count of accepted rows.
    ''' </summary>
    Sub New()
        SLdata = New datos.DatosRejillas("KGRR")
        Rejillas = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub
    ''' <summary>
    ''' The order matters: the x columns must exist before nuevalinea writes them, and dtPatron must
    ''' be built before llenaTIPOs walks it.
    ''' </summary>
    Public Overrides Sub misModelos()
        '12-estructura la tabla
        adaptaTable()
        '13-Crea el patrón para cálculos del modelo actual según filtro
        creaPatron()
        '14-para cada elemento del patrón llama al procedimiento unKGRR
        llenaTIPOs()
    End Sub
#Region " Procedimientos locales"
    Private Sub creaPatron()
        'crea un DataTable dtPatron con las filas posibles para los filtros introducidos
        'proceso
        '9 Crea la estructura de la tabla patrón para utilizar en el cálculo
        dtPatron = New DataTable With {.TableName = "PATRON"}
        ' The pattern holds only TIPO, H and L; every other value of a generated row comes from
        ' the instance fields in nuevalinea.
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("H", GetType(Integer))
        dtPatron.Columns.Add("L", GetType(Integer))
        dtPatron.AcceptChanges()
        'filtramos la tabla Rejillas -> Modelos
        Dim xLin As String = String.Format("TIPO = '{0}' {1} {2}", "KGRR", IIf(miH <> 0, " AND H = " & miH, ""), IIf(miL <> 0, " AND L = " & miL, ""))
        Dim preFiltro() As DataRow = Rejillas.Tables(1).Select(xLin) 'arreglo con los elementos que cumplen el filtro escogido
        For Each linea As DataRow In preFiltro
            dtPatron.ImportRow(linea)
        Next
    End Sub
    ''' <summary>
    ''' Depends on creaPatron having built dtPatron; before that the field is Nothing and reading
    ''' its Rows throws.
    ''' </summary>
    Public Sub llenaTIPOs()
        For Each linea As DataRow In dtPatron.Rows
            unKGRR(linea)
        Next
    End Sub
    ''' <summary>
    ''' Builds, solves and, when valid, stores one row; any exception in the coefficient lookup or
    ''' the calculation drops that size silently.
    ''' </summary>
    Private Sub unKGRR(linea As DataRow)
        'completa los valores de cada medida base
        'crea una nueva línea
        Dim row As DataRow = nuevalinea(dtModelos)
        ' TIPO comes from miTIPO; the pattern row supplies only the size.
        row("TIPO") = miTIPO
        row("H") = linea("H")
        row("L") = linea("L")
        ' The code's length and height parts take the real size, replacing the values split from
        ' _xCodigo; xAltura receives H and xLongitud receives L.
        row("xAltura") = linea("H")
        row("xLongitud") = linea("L")
        Dim coe As DataRow
        Try
            'establece el coeficiente para esos alto-largo-aire
            coe = buscaCoe(row)
            For i As Integer = 1 To 4
                'realiza los cálculos del modelo en cuestión
                '--------------------------------------------------------------------------------
                calculoKGRR(row, coe)
                'hace pasadas hasta determinar todas las incógnitas
                '--------------------------------------------------------------------------------
            Next i
        Catch ex As Exception
            Exit Sub
        End Try
        'Filtramos las filas que no deben ser
        If lineaValida(row) Then
            ' CODIGO must be set first because Descripcion builds the long text by splitting that
            ' code.
            row("CODIGO") = CreaCodigo(row)
            row("TEXTO") = Descripcion(row("CODIGO"))
            row("DC_TEXTO") = TextoDC(row)
            'los añadimos a dtModelos datatable final.
            dtModelos.Rows.Add(row)
            miConteo += 1
            RowToObject(row)
        End If
    End Sub

    ''' <summary>
    ''' Crea una nueva fila vacía en la que introducimos solo el Tipo
    ''' </summary>
    ''' <param name="dtModelos"></param>
    ''' <returns>Devuelve un row de una datatable</returns>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        'Crea la línea en la datatable
        Dim linea = addLin(dtModelos)
        linea("TIPO") = ""
        linea("H") = 0
        linea("L") = 0
        ' An empty air type becomes Z, which is also the value that buscaCoe, calculoKGRR and
        ' TextoDC then see.
        linea("AIRE") = If(miAire = "", "Z", miAire)
        linea("TECHO") = miTecho
        linea("COMPUERTA") = miCompuerta
        linea("MONTAJE") = miVena
        ' Uppercased so the F test in calculoKGRR matches whatever case the input used.
        linea("TEMPERATURA") = miTemperatura.ToString.ToUpper
        linea("LAMAS") = miLama
        linea("VK") = miVk
        linea("VZU") = miVzu
        linea("LWA") = miLwa
        linea("APT") = miAPT
        linea("X") = miX
        linea("Y") = miY
        linea("VMAX") = miVMAX
        linea("ATOH") = miATOH
        linea("ATOK") = miATOK
        linea("XKR") = miXKR
        linea("YH") = miYH
        linea("I") = miI
        linea("TV") = miTV
        linea("AK_CODIGO") = If(String.IsNullOrEmpty(miAK), "", miAK)
        linea("AK_TEXTO") = If(String.IsNullOrEmpty(miAKTexto), "", miAKTexto)
        linea("PRECIO") = 0
        linea("PG") = ""

        'Inserta el desglose del código
        Dim xCodigo() As String = _xCodigo.Split("-")
        linea("xTipo") = xCodigo(0)
        linea("xLamas") = xCodigo(1)
        linea("xNW") = xCodigo(2)
        linea("xLongitud") = xCodigo(3)
        linea("xAltura") = xCodigo(4)
        linea("xVenaAire") = xCodigo(5)
        linea("xMaterial") = xCodigo(6)
        linea("xBarniz") = xCodigo(7)
        linea("xPosicionMontaje") = xCodigo(8)
        linea("xJunta") = xCodigo(9)
        linea("xTuerca") = xCodigo(10)

        Return linea
    End Function
#End Region

#Region " CÁLCULOS "
    ''' <summary>
    ''' Fills any zero field that the nonzero ones determine, with each relation written once per
    ''' unknown it can solve; results are rounded through calGen.miRedondeo, so later steps use
    ''' rounded values.
    ''' </summary>
    Sub calculoKGRR(ByRef linea As DataRow, coe As DataRow)
        '     Coeficientes en función d trabajar con 2 ó 4 lamas ver __hoja Calculo__
        '       										1Lama	2Lamas
        'KGRR	universales	0,5	            0,34	0,65
        'KGRR	desviación 0 grados (SIN)	0,5	1	1
        ' KGRR	desviación 25 grados (25) 	0,5	0,65	1,3
        'KGRR	desviación 50 grados (50)	0,5	0,5	2
        Dim cpt As Double = If(linea("COMPUERTA").ToString.Equals("25"), 2.93, If(linea("COMPUERTA").ToString.Equals("50"), 1.66, 1))
        '--------------------------------------------------------------------------------
        'APT
        If linea("APT") = 0 And linea("VK") <> 0 And linea("VSTIRN") <> 0 Then linea("APT") = calGen.miRedondeo((coe("D0") + coe("D1") * linea("VK") ^ 2 + coe("D2") * (linea("VSTIRN") * cpt) ^ 2), 0)
        'LWA
        If linea("LWA") = 0 And linea("APT") <> 0 Then linea("LWA") = calGen.miRedondeo((coe("L0") + coe("L1") * Math.Log10(linea("APT"))), 0)

        ' Inverse of the LWA relation: with L0 = 10, L1 = 20 and LWA = 50, APT = 10^((50 - 10) /
        ' 20) = 100.
        If linea("APT") = 0 And linea("LWA") <> 0 Then linea("APT") = calGen.miRedondeo(10 ^ ((linea("LWA") - coe("L0")) / coe("L1")), 0)
        ''--------------------------------------------------------------------------------
        'VZU
        If linea("VZU") = 0 And linea("VSTIRN") <> 0 Then linea("VZU") = calGen.miRedondeo(((linea("VSTIRN") * 3600) * coe("AREA")), 0)
        'vstirn
        If linea("VSTIRN") = 0 And linea("VZU") <> 0 Then linea("VSTIRN") = calGen.miRedondeo(((linea("VZU") / 3600) / coe("AREA")), 2)
        ' Inverts the APT relation as sqrt((APT - D0 - D1*VK^2) / D2) / cpt; dividing by cpt
        ' undoes the damper factor applied inside the square. The VZU relations above use VZU =
        ' VSTIRN * 3600 * AREA, so VSTIRN 2.5 with AREA 0.05 gives 450.
        If linea("VSTIRN") = 0 And linea("APT") <> 0 And linea("VK") <> 0 Then linea("VSTIRN") = calGen.miRedondeo((((linea("APT") - coe("D0") - (coe("D1") * linea("VK") ^ 2)) / coe("D2")) ^ 0.5) / cpt, 2)
        ' Air type A skips every throw and spread relation below; for it, only pressure, sound and
        ' flow are solved.
        If linea("AIRE") <> "A" Then
            ' Ceiling mounting (TECHO = SI) raises both KT and KV by a factor of 1.32.
            Dim KT As Double = coe("KT") * If(linea("TECHO").ToString.Equals("SI"), 1.32, 1)
            Dim KV As Double = coe("KV") * If(linea("TECHO").ToString.Equals("SI"), 1.32, 1)
            Dim KF, KY, KH, KH2 As Double
            KF = 1 : KY = 1 : KH = 1 : KH2 = 1
            ' Blade code 44 sets KF and KH2 to 0.65 and KH and KY to 1.3, code 84 sets them to 0.5
            ' and 2, and any other code leaves every factor at 1.
            Select Case linea("LAMAS").ToString
                Case "44" : KF = 0.65 : KH2 = 0.65 : KH = 1.3 : KY = 1.3
                Case "84" : KF = 0.5 : KH2 = 0.5 : KH = 2 : KY = 2
            End Select
            '------------------------------------------------------------------------------------------------------
            'V max
            If linea("VMAX") = 0 And linea("VZU") <> 0 And linea("X") <> 0 Then linea("VMAX") = calGen.miRedondeo(KV * linea("VZU") / linea("X") * KF, 2)
            'vzu
            If linea("VZU") = 0 And linea("VMAX") <> 0 And linea("X") <> 0 Then linea("VZU") = calGen.miRedondeo((linea("VMAX") / KF) * linea("X") / KV, 0)
            ' x
            If linea("X") = 0 And linea("VZU") <> 0 And linea("VMAX") <> 0 Then linea("X") = calGen.miRedondeo(KV * linea("VZU") / (linea("VMAX") / KF), 2)
            'COLOCACION DEL VERTICAL TECHO/PARED
            If linea("TEMPERATURA") = "F" Then ' FRIO
                ' Cold air with TECHO = NO uses Y = coe(KY) * ATOK * X^3 / VZU^2 * KY, solved
                ' below for whichever of VZU, ATOK, X or Y is zero; any other TECHO value uses the
                ' XKR relation instead.
                If linea("TECHO") = "NO" Then
                    'ATOK
                    If linea("VZU") = 0 And linea("ATOK") <> 0 And linea("X") <> 0 And linea("Y") <> 0 Then linea("VZU") = calGen.miRedondeo((coe("KY") * linea("ATOK") * (linea("X") ^ 3) / (linea("Y") / KY)) ^ (1 / 2), 0)
                    ' The same relation solved for ATOK, rounded to one decimal; the X solve that
                    ' follows uses exponent 0.33 against the cube.
                    If linea("ATOK") = 0 And linea("VZU") <> 0 And linea("X") <> 0 And linea("Y") <> 0 Then linea("ATOK") = calGen.miRedondeo((linea("Y") / KY) / coe("KY") / linea("VZU") ^ (-2) / linea("X") ^ 3, 1)
                    'y
                    If linea("X") = 0 And linea("VZU") <> 0 And linea("ATOK") <> 0 And linea("Y") <> 0 Then linea("X") = calGen.miRedondeo(((linea("Y") / KY) / coe("KY") / linea("ATOK") / linea("VZU") ^ (-2)) ^ 0.33, 2)
                    'x
                    If linea("Y") = 0 And linea("VZU") <> 0 And linea("ATOK") <> 0 And linea("X") Then linea("Y") = calGen.miRedondeo(coe("KY") * linea("ATOK") * linea("VZU") ^ (-2) * linea("X") ^ 3 * KY, 2)
                Else
                    'XK
                    If linea("XKR") = 0 And linea("VZU") <> 0 And linea("ATOK") <> 0 Then linea("XKR") = calGen.miRedondeo(coe("KK") * linea("VZU") * linea("ATOK") ^ (-1 / 2), 2)
                    'VZU
                    If linea("VZU") = 0 And linea("ATOK") <> 0 And linea("XKR") <> 0 Then linea("VZU") = calGen.miRedondeo(linea("XKR") / coe("KK") / linea("ATOK") ^ (-1 / 2), 0)
                    'atok
                    If linea("ATOK") = 0 And linea("VZU") <> 0 And linea("XKR") <> 0 Then linea("ATOK") = calGen.miRedondeo(((coe("KK") * linea("VZU")) / (linea("XKR"))) ^ 2, 1)
                End If
            Else 'CALOR
                ' Warm air reuses the TECHO = NO relation and then, for every mounting, solves YH
                ' = coe(KH) * VZU / sqrt(ATOH) and its inverses.
                If linea("TECHO") = "NO" Then
                    'ATOK
                    If linea("VZU") = 0 And linea("ATOK") <> 0 And linea("X") <> 0 And linea("Y") <> 0 Then linea("VZU") = calGen.miRedondeo((coe("KY") * linea("ATOK") * (linea("X") ^ 3) / (linea("Y") / KY)) ^ (1 / 2), 0)
                    If linea("ATOK") = 0 And linea("VZU") <> 0 And linea("X") <> 0 And linea("Y") <> 0 Then linea("ATOK") = calGen.miRedondeo((linea("Y") / KY) / coe("KY") / linea("VZU") ^ (-2) / linea("X") ^ 3, 1)
                    'y
                    If linea("X") = 0 And linea("VZU") <> 0 And linea("ATOK") <> 0 And linea("Y") <> 0 Then linea("X") = calGen.miRedondeo(((linea("Y") / KY) / coe("KY") / linea("ATOK") / linea("VZU") ^ (-2)) ^ 0.33, 2)
                    'x
                    If linea("Y") = 0 And linea("VZU") <> 0 And linea("ATOK") <> 0 And linea("X") Then linea("Y") = calGen.miRedondeo(coe("KY") * linea("ATOK") * linea("VZU") ^ (-2) * linea("X") ^ 3 * KY, 2)
                End If
                'YH
                If linea("YH") = 0 And linea("VZU") <> 0 And linea("ATOH") <> 0 Then linea("YH") = calGen.miRedondeo(coe("KH") * linea("VZU") * linea("ATOH") ^ (-1 / 2), 2)
                'VZU
                If linea("VZU") = 0 And linea("YH") <> 0 Then linea("VZU") = calGen.miRedondeo((linea("YH") / coe("KH")) / linea("ATOH") ^ (-1 / 2), 0)

                'atoh
                If linea("ATOH") = 0 And linea("VZU") <> 0 And linea("YH") <> 0 Then linea("ATOH") = calGen.miRedondeo(((coe("KH") * linea("VZU")) / (linea("YH"))) ^ 2, 1)
            End If
            '--------------------------------------------------------------------------------------------------------------
            'I
            'x
            If linea("I") = 0 And linea("X") <> 0 Then linea("I") = calGen.miRedondeo((linea("X") * 1.5 / KT) * KH, 2)
            'i
            If linea("X") = 0 And linea("I") <> 0 Then linea("X") = calGen.miRedondeo((linea("I") / KH * KT) / 1.5, 2)
            'TV
            'x
            If linea("TV") = 0 And linea("X") <> 0 Then linea("TV") = calGen.miRedondeo((KT / linea("X")) * KH2, 2)
            'tv
            If linea("X") = 0 And linea("TV") <> 0 Then linea("X") = calGen.miRedondeo(KT / (linea("TV") / KH2), 2)
        End If
    End Sub

    ''' <summary>
    ''' Scans speeds from 50 to 5000 and returns the one before the first speed whose rounded sound
    ''' level exceeds LWA; if 120 is the first to exceed, the result is 119. If none exceeds, or 50
    ''' already does (giving 49), the result is 0.
    ''' </summary>
    Function VzuLwa(k As DataRow, LWA As Integer, KF As Double, largo As Integer) As Integer
        'determina la velocidad máxima a la que se puede llevar la rejilla
        VzuLwa = 0
        For i As Integer = 50 To 5000
            ' The f101 to f105 columns of k shape the level from the length ratio; KF is added
            ' before rounding to a whole number for the comparison.
            If CInt(Math.Round(k("f104") + k("f105") * Math.Log((largo / (k("f101") * i ^ k("f103"))) ^ (1 / k("f102"))) + KF, 0)) > LWA Then
                VzuLwa = CInt(i - 1)
                Exit For
            End If
        Next
        Return CInt(IIf(VzuLwa < 50, 0, VzuLwa))
    End Function

    ''' <summary>
    ''' The same scan as VzuLwa but against a pressure limit; air type A uses a power form and any
    ''' other air type an exponential form, both built on the same length ratio.
    ''' </summary>
    Function VzuApt(k As DataRow, APT As Integer, largo As Integer, aire As String) As Integer
        'determina la velocidad máxima a la que se puede llevar la rejilla
        VzuApt = 0
        Dim Apt1 As Integer = 0
        For i As Integer = 50 To 5000
            If aire = "A" Then
                Apt1 = CInt(Math.Round(k("f108") * (largo / (k("f101") * i ^ k("f103"))) ^ (k("f109") / k("f102")), 0))
            Else
                Apt1 = CInt(Math.Round(k("f108") * Math.Exp(k("f109") * (largo / (k("f101") * i ^ k("f103"))) ^ (1 / k("f102"))), 0))
            End If
            If Apt1 > APT Then
                VzuApt = CInt(i - 1)
                Exit For
            End If
        Next
        Return CInt(IIf(VzuApt < 50, 0, VzuApt))
    End Function

    Function buscaCoe(linACT As DataRow) As DataRow
        'busca en los coeficientes el que corresponde el largo, alto y  aire de la linACT
        Dim xLin As String = "TIPO ='KGRR' AND H =" & linACT("H") & " AND L =" & linACT("L") & " AND AIRE='" & linACT("AIRE") & "'"
        Dim preFiltro() As DataRow
        preFiltro = Coef.Tables(1).Select(xLin)
        If preFiltro.Length = 1 Then Return preFiltro(0) Else Return Nothing
    End Function

    ''' <summary>
    ''' Each array is a lower and upper bound pair for one field, for example APT from 4 to 200 and
    ''' VZU from 50 to 5000; they are set in the constructor before any row is calculated.
    ''' </summary>
    Sub iniLimites()
        VkLim = {3, 12}
        VzuLim = {50, 5000}
        AptLim = {4, 200}
        LwaLim = {25, 65}
        XLim = {1, 20}
        YLim = {0.5, 10}
        VmaxLim = {0.2, 5}
        AthLim = {4, 30}
        AtkLim = {4, 30}
        XkrLim = {1, 10}
        YhLim = {0.5, 10}
        ILim = {2.5, 30}
        TvLim = {0.04, 0.7}
    End Sub
#End Region

#Region " FUNCIONES LOCALES PARA CREAR LOS TEXTOS"
    ''' <summary>
    ''' Adds the eleven code-part columns, one per hyphen-separated part of the code, which
    ''' nuevalinea fills and CreaCodigo joins.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xLamas", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xLongitud", GetType(String))
        dtModelos.Columns.Add("xAltura", GetType(String))
        dtModelos.Columns.Add("xVenaAire", GetType(String))
        dtModelos.Columns.Add("xMaterial", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xPosicionMontaje", GetType(String))
        dtModelos.Columns.Add("xJunta", GetType(String))
        dtModelos.Columns.Add("xTuerca", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Joins the eleven parts with hyphens, zero-padding NW to 3 digits, length to 4 and height to
    ''' 3; L = 600 and H = 75 give ...-0600-075-....
    ''' </summary>
    Protected Function CreaCodigo(linea As DataRow) As String
        'crea el código
        '//////////////////////////////////////////////////////////////////////////////////////////////////////////
        Dim codigo As String = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}",
                                             linea("xTipo"), linea("xLamas"), linea("xNW").ToString.Trim.PadLeft(3, "0"), linea("xLongitud").ToString.Trim.PadLeft(4, "0"), linea("xAltura").ToString.Trim.PadLeft(3, "0"),
                                             linea("xVenaAire"), linea("xMaterial"), linea("xBarniz"), linea("xPosicionMontaje"), linea("xJunta"), linea("xTuerca"))
        Return codigo
        '//////////////////////////////////////////////////////////////////////////////////////////////////////////
    End Function

    ''' <summary>
    ''' The ceiling part appears only for air type Z, and the damper part only for a nonzero
    ''' COMPUERTA, whose value replaces [DRS]; omitted parts still leave their separating spaces.
    ''' </summary>
    Protected Function TextoDC(linea As DataRow) As String
        '    RESTO='DC_AIRE "+Aire+"| " + DC_Techo + "| " + DC_Compuerta +"mm| DC_TIPOFIJACION "+DC_TipoFijacion + "| " + DC_ControlAutomatico"
        'Creamos el texto para las descripciones cortas
        Dim DCAIRE, DCTECHO, DCCOMPUERTA As String
        DCAIRE = oTxt("DC_AIRE", linea("AIRE"))
        DCTECHO = If(linea("AIRE") = "Z", "| " & oTxt("DC_TECHO", linea("TECHO")), "")
        DCCOMPUERTA = If(CInt(linea("COMPUERTA")) <> 0, "| " & oTxt("DC_COMPUERTA", "--").Replace("[DRS]", linea("COMPUERTA")), "")
        'creamos el txto texto final
        Dim texto = String.Format("{0} {1} {2}", DCAIRE, DCTECHO, DCCOMPUERTA)
        Return texto
    End Function
    ''' <summary>
    ''' Expects the eleven-part code from CreaCodigo; the padded numeric parts are turned back into
    ''' integers, so 0600 prints as 600, and a non-numeric value there makes CInt throw.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String
        'Creamos el texto para las descripciones extendidas
        Dim cod As String() = codigo.Split("-")
        Dim texto As String = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10}",
                                            oTxt("TIPO", cod(0)), oTxt("LAMAS", cod(1)), oTxt("NW", "--").Replace("[NW]", CInt(cod(2))), oTxt("LONGITUD", "--").Replace("[L]", CInt(cod(3))), oTxt("ALTURA", "--").Replace("[H]", CInt(cod(4))),
                                            oTxt("VENAAIRE", cod(5)), oTxt("MATERIAL", cod(6)), oTxt("BARNIZ", cod(7)), oTxt("POSICIONMONTAJE", cod(8)), oTxt("JUNTA", cod(9)), oTxt("TUERCA", cod(10)))
        Return texto
    End Function
    ''' <summary>
    ''' Spreads the overall LWA over eight octave bands by adding the offsets for KG and the row's
    ''' AIRE and COMPUERTA, then raises any band below 15 to 15. For AIRE Z, COMPUERTA 25 and LWA
    ''' 35, the 8000 band is 35 - 24 = 11 and is stored as 15, while the 250 band is 36; a damper
    ''' value missing from the list gives every band LWA itself.
    ''' </summary>
    Protected Friend Sub FrLwa(ByRef miLin As DataRow)
        Dim Fr As Frs = showFrs("KG", miLin("AIRE"), miLin("COMPUERTA"))
        Dim mLog63, mLog125, mLog250, mLog500, mLog1000, mLog2000, mLog4000, mLog8000 As Integer
        mLog63 = Math.Round(miLin("LWA") + Fr.F63, 0) : mLog125 = Math.Round(miLin("LWA") + Fr.F125, 0) : mLog250 = Math.Round(miLin("LWA") + Fr.F250, 0) : mLog500 = Math.Round(miLin("LWA") + Fr.F500, 0)
        mLog1000 = Math.Round(miLin("LWA") + Fr.F1000, 0) : mLog2000 = Math.Round(miLin("LWA") + Fr.F2000, 0) : mLog4000 = Math.Round(miLin("LWA") + Fr.F4000, 0) : mLog8000 = Math.Round(miLin("LWA") + Fr.F8000, 0)
        '*****************************************************************************************
        miLin("f63str") = IIf(mLog63 < 15, 15, mLog63)
        miLin("f125str") = IIf(mLog125 < 15, 15, mLog125)
        miLin("f250str") = IIf(mLog250 < 15, 15, mLog250)
        miLin("f500str") = IIf(mLog500 < 15, 15, mLog500)
        miLin("f1000str") = IIf(mLog1000 < 15, 15, mLog1000)
        miLin("f2000str") = IIf(mLog2000 < 15, 15, mLog2000)
        miLin("f4000str") = IIf(mLog4000 < 15, 15, mLog4000)
        miLin("f8000str") = IIf(mLog8000 < 15, 15, mLog8000)
    End Sub
    ''' <summary>
    ''' Fixed offset table covering air types Z and A, each with damper values 25, 50, 75 and 100;
    ''' for both air types, the 50, 75 and 100 entries are identical.
    ''' </summary>
    Private Function cargaFrs() As List(Of Frs)
        Try
            Return New List(Of Frs)() From {
                New Frs With {.Modelo = "KG", .Aire = "Z", .Compuerta = 25, .F63 = 0, .F125 = -2, .F250 = 1, .F500 = -2, .F1000 = -10, .F2000 = -15, .F4000 = -20, .F8000 = -24},
                New Frs With {.Modelo = "KG", .Aire = "Z", .Compuerta = 50, .F63 = 0, .F125 = 3, .F250 = 3, .F500 = 1, .F1000 = -9, .F2000 = -15, .F4000 = -19, .F8000 = -24},
                New Frs With {.Modelo = "KG", .Aire = "Z", .Compuerta = 75, .F63 = 0, .F125 = 3, .F250 = 3, .F500 = 1, .F1000 = -9, .F2000 = -15, .F4000 = -19, .F8000 = -24},
                New Frs With {.Modelo = "KG", .Aire = "Z", .Compuerta = 100, .F63 = 0, .F125 = 3, .F250 = 3, .F500 = 1, .F1000 = -9, .F2000 = -15, .F4000 = -19, .F8000 = -24},
                New Frs With {.Modelo = "KG", .Aire = "A", .Compuerta = 25, .F63 = 0, .F125 = 3, .F250 = 2, .F500 = -4, .F1000 = -11, .F2000 = -16, .F4000 = -20, .F8000 = -23},
                New Frs With {.Modelo = "KG", .Aire = "A", .Compuerta = 50, .F63 = 0, .F125 = 0, .F250 = 3, .F500 = 2, .F1000 = -4, .F2000 = -16, .F4000 = -20, .F8000 = -23},
                New Frs With {.Modelo = "KG", .Aire = "A", .Compuerta = 75, .F63 = 0, .F125 = 0, .F250 = 3, .F500 = 2, .F1000 = -4, .F2000 = -16, .F4000 = -20, .F8000 = -23},
                New Frs With {.Modelo = "KG", .Aire = "A", .Compuerta = 100, .F63 = 0, .F125 = 0, .F250 = 3, .F500 = 2, .F1000 = -4, .F2000 = -16, .F4000 = -20, .F8000 = -23}
            }
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Needs all three keys to match; Find returns the first match, or a default Frs with all
    ''' offsets zero when nothing matches.
    ''' </summary>
    Private Function showFrs(model As String, aire As String, compuerta As Integer) As Frs
        Return listFrs.Find(Function(fr As Frs) fr.Modelo = model And fr.Aire = aire And fr.Compuerta = compuerta)
    End Function

    ''' <summary>
    ''' Heights under 215 get all eleven sizes, heights from 215 to 314 drop 200 and 224 and leave
    ''' nine, and 315 or more keep only the six from 355 to 630; H = 300 gives 250 through 630.
    ''' </summary>
    Public Function NWs(H As Integer) As List(Of String) Implements IKGRR.NWs
        'crea una lista con los NW's resultantes para una altura H
        Dim tbm As New List(Of String)
        If H < 215 Then tbm.Add("200")
        If H < 215 Then tbm.Add("224")
        If H < 315 Then tbm.Add("250")
        If H < 315 Then tbm.Add("280")
        If H < 315 Then tbm.Add("315")
        tbm.Add("355") : tbm.Add("400") : tbm.Add("450") : tbm.Add("500") : tbm.Add("560") : tbm.Add("630")
        Return tbm
    End Function
#End Region

End Class
End Namespace
