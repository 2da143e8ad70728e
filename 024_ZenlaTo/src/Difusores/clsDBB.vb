Imports System.Math
Imports ZenlaTo.Difusores.datos
Imports BELVOVIA.Calculators.Extensions

Namespace Difusores
''' <summary>
''' Loads the "MOD" and "COE" data on construction, and for each run of misModelos filters pattern
''' rows by the current inputs. Each pattern row is solved against its matching coefficient row, and
''' rows that pass lineaValida are added to dtModelos with their generated code and texts.
''' </summary>
Public Class clsDBB
    Inherits clsBaseDif
    Implements IDBB
    ''' <summary>
    ''' Rebuilt on each creaPatron call with only the TIPO, L, B and CARAS columns. It holds the
    ''' rows of Difusores.Tables(1) that match the current input filter.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Filled once in the constructor; buscaCoe reads only its second table (index 1).
    ''' </summary>
    Protected Coef As New DataSet

    ''' <summary>
    ''' Loads the model and coefficient data first, then fills the range arrays on the base class.
    ''' The count is reset so each instance starts from zero accepted rows.
    ''' </summary>
    Sub New()
        SLdata = New clsSacaDatosDifusores("DBB")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' The order is required. adaptaTable adds the x-columns that nuevalinea writes, and creaPatron
    ''' must fill dtPatron before llenaTIPOs iterates it.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"

        dtPatron.Columns.Add("TIPO", GetType(System.String))
        dtPatron.Columns.Add("L", GetType(System.Int32))
        dtPatron.Columns.Add("B", GetType(System.Int32))
        dtPatron.Columns.Add("CARAS", GetType(System.Int32))
        dtPatron.AcceptChanges()

        ' The filter is built as text. For example, TIPO "DBB-A", miL 425 with miLx 1, miB 0 and
        ' miCara 2 give "TIPO = 'DBB-A'  AND L <= 425 AND CARAS = 2". A zero L or B leaves that
        ' dimension unrestricted, and a mode outside 0 to 2 also adds nothing.
        Dim sfiltro As String = "TIPO = '" & miTIPO & "' "
        '------------------------------------------------
        'L
        If miL <> 0 Then
            Select Case miLx
                Case 0 'Definida
                    sfiltro = sfiltro & " AND L = " & miL
                Case 1 'Menor o igual
                    sfiltro = sfiltro & " AND L <= " & miL
                Case 2 'Mayor o igual
                    sfiltro = sfiltro & " AND L >= " & miL
            End Select
        End If
        '------------------------------------------------
        'B
        If miB <> 0 Then
            Select Case miBx
                Case 0 'Definida
                    sfiltro = sfiltro & " AND B = " & miB
                Case 1 'Menor o igual
                    sfiltro = sfiltro & " AND B <= " & miB
                Case 2 'Mayor o igual
                    sfiltro = sfiltro & " AND B >= " & miB
            End Select
        End If
        '------------------------------------------------
        'CARAS
        sfiltro = sfiltro & " AND CARAS = " & miCara
        ' ImportRow copies each match into dtPatron, keeping only the columns whose names dtPatron
        ' shares.
        For Each odr In Me.Difusores.Tables(1).Select(sfiltro)

            dtPatron.ImportRow(odr)
        Next
    End Sub

    Private Sub llenaTIPOs()

        ' Clears the list before rebuilding it from the new pattern rows.
        listDifusores.Clear()

        For Each linea As DataRow In dtPatron.Rows
            unDBB(linea)
        Next
    End Sub

    ''' <summary>
    ''' Seeds a row from the user inputs, then overwrites TIPO, B, L and CARAS with the pattern
    ''' values. xLongitud and xAltura come from L and B, so the generated code carries the pattern
    ''' dimensions instead of the parts split from _xCodigo.
    ''' </summary>
    Private Sub unDBB(linea As DataRow)
        Dim la As DataRow = nuevalinea(dtModelos)
        la("TIPO") = linea("TIPO")
        la("B") = linea("B")
        la("L") = linea("L")
        la("xLongitud") = linea("L")
        la("xAltura") = linea("B")
        la("CARAS") = linea("CARAS")

        ' Without exactly one coefficient row, the pattern row is dropped and never added to
        ' dtModelos here.
        Dim coe As DataRow = buscaCoe(la)
        If coe Is Nothing Then Exit Sub

        ' The solver runs four passes because a value found late in calculoDBB can unlock an
        ' earlier block on the next pass. For example, VZU solved from VMAX in pass one lets LWA
        ' and APT be filled in pass two, since those blocks come first.
        For i As Integer = 1 To 4
            Call calculoDBB(la, coe)
        Next

        ' Only rows accepted by lineaValida get a code, texts, a count and an object. RowToObject
        ' runs after the row is added.
        If lineaValida(la) Then
            la("CODIGO") = CreaCodigo(la)
            la("TEXTO") = Descripcion(la("CODIGO"))
            la("DC_TEXTO") = sacaTextoDC(la)
            dtModelos.Rows.Add(la)
            miConteo += 1
            RowToObject(la)
        End If
    End Sub

    ''' <summary>
    ''' Returns a row preloaded with every current input; zero in a numeric field means "unknown" to
    ''' calculoDBB. An empty AIRE defaults to "Z", and null or empty SK values become "". _xCodigo
    ''' must split on "-" into at least twelve parts, or an index error is raised.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim nl As DataRow = addLin(dtModelos)
        nl("TIPO") = ""
        nl("B") = 0
        nl("L") = 0
        nl("AIRE") = If(miAire = "", "Z", miAire)
        nl("COMPUERTA") = miCompuerta
        nl("CARAS") = miCara
        nl("TECHO") = miTecho
        nl("VZU") = miVzu
        nl("LWA") = miLwa
        nl("APT") = miAPT
        nl("X") = miX
        nl("Y") = miY
        nl("VMAX") = miVMAX
        nl("VMAXs") = miVMAXs
        nl("VMAXm") = miVMAXm
        nl("ATOH") = miATOH
        nl("ATOK") = miATOK
        nl("XKR") = miXKR
        nl("YH") = miYH
        nl("I") = miI
        nl("TV") = miTV
        nl("AK_CODIGO") =
        If(String.IsNullOrEmpty(miSK), "",
                                   miSK)
        nl("AK_TEXTO") =
        If(String.IsNullOrEmpty(miSKTexto), "",
                                   miSKTexto)
        nl("PRECIO") = 0
        nl("PG") = ""

        Dim Pco() = _xCodigo.Split("-")
        nl("xTipo") = Pco(0)
        nl("xEjecucion") = Pco(1)
        nl("xAire") = Pco(2)
        nl("xLongitud") = Pco(3)
        nl("xAltura") = Pco(4)
        nl("xLinea") = Pco(5)
        nl("xMaterial") = Pco(6)
        nl("xBarniz") = Pco(7)
        nl("xLamasColor") = Pco(8)
        nl("xMontaje") = Pco(9)
        nl("xCompuerta") = Pco(10)
        nl("xProteccion") = Pco(11)

        Return nl
    End Function

    'A partir de la fila del patrón y los coeficientes, calcula los valores de cálculo
    Public Sub calculoDBB(ByRef la As DataRow, c As DataRow)
        ' When COMPUERTA is 100, LWA gets no added offset and APT is multiplied by 1. Any other
        ' value adds 5 to LWA and doubles APT.
        Dim DIBLJ As Double = If(la("COMPUERTA") = 100, 0, 5)
        Dim mmPT As Double = If(la("COMPUERTA") = 100, 1, 2)

        'VZU
        If la("VZU") = 0 And la("LWA") <> 0 Then
            la("VZU") = calGen.miRedondeo(Exp((la("LWA") - DIBLJ - c("f101")) / c("f102")), 0)
        End If
        If la("VZU") = 0 And la("APT") <> 0 Then
            la("VZU") = calGen.miRedondeo(Pow(la("APT") / mmPT / c("f105"), 1 / c("f106")), 0)
        End If

        'LWA
        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = calGen.miRedondeo(CDbl(c("f101") + c("f102") * Log(la("VZU"))) + DIBLJ, 0)
        End If

        'APT
        If la("APT") = 0 And la("VZU") <> 0 Then
            ' APT is f105 * VZU^f106 * mmPT, rounded to a whole number; it is the inverse of the
            ' APT-to-VZU step above.
            la("APT") = calGen.miRedondeo(CDbl(c("f105") * Pow(la("VZU"), c("f106"))) * mmPT, 0)
        End If

        ' When AIRE is "A", only the VZU, LWA and APT relations are solved, and every block below
        ' is skipped.
        If la("AIRE") <> "A" Then

            ' "DBB-A" uses a single power-law VMAX. Other types use exponential fits with two
            ' coefficient sets (F202 to F207 for VMAXs, F212 to F217 for VMAXm), both rescaled by
            ' f208.
            If la("TIPO") = "DBB-A" Then
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    la("VMAX") = calGen.miRedondeo(Pow(c("L") / (c("f202") * Pow(c("f203") * Pow(la("X") + la("Y"), c("f204")) * Pow(la("VZU"), c("f205")), c("f206"))), 1 / c("f207")) * c("f208"), 2)
                End If
                ' These three blocks invert the VMAX formula for VZU, X or Y. X and Y enter only
                ' as their sum, so each is found as the solved sum minus the other.
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    la("VZU") = calGen.miRedondeo(
                        ((c("L") / (c("f202") * (la("VMAX") / c("f208")) ^ c("f207"))) ^ (1 / c("f206")) / (c("f203") * (la("X") + la("Y")) ^ c("f204"))) ^ (1 / c("f205")), 0)
                End If

                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("Y") <> 0 Then
                    la("X") = calGen.miRedondeo(((c("L") / (c("f202") * (la("VMAX") / c("f208")) ^ c("f207"))) ^ (1 / c("f206")) / (c("f203") * la("VZU") ^ c("f205"))) ^ (1 / c("f204")) - la("Y"), 2)
                End If
                If la("Y") = 0 And la("VZU") <> 0 And la("X") <> 0 And la("VMAX") <> 0 Then
                    la("Y") = calGen.miRedondeo(((c("L") / (c("f202") * (la("VMAX") / c("f208")) ^ c("f207"))) ^ (1 / c("f206")) / (c("f203") * la("VZU") ^ c("f205"))) ^ (1 / c("f204")) - la("X"), 2)
                End If
            Else
                '-->VMAX
                If la("VMAXs") = 0 And la("VZU") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    ' Column names here mix cases ("F202" and "f202", "VMAXS" and "VMAXs"). The
                    ' lookups still resolve because DataRow name lookup falls back to a
                    ' case-insensitive match.
                    la("VMAXs") = calGen.miRedondeo(CDbl((c("L") / (c("F202") * E ^ (c("F203") * (c("F204") * Log(la("X") + la("Y")) + c("F205") + c("F206") * Log(la("VZU")))))) ^ (1 / c("F207"))) * c("F208"), 2)
                End If
                If la("VMAXm") = 0 And la("VZU") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    la("VMAXm") = calGen.miRedondeo(CDbl((c("L") / (c("F212") * E ^ (c("F213") * (c("F214") * Log(la("X") + la("Y")) + c("F215") + c("F216") * Log(la("VZU")))))) ^ (1 / c("F217"))) * c("F208"), 2)
                End If

                '-->VZU
                If la("VZU") = 0 And la("VMAXs") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    la("VZU") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("F202") * (la("VMAXS") / c("f208")) ^ c("F207"))) / c("F203") - c("F205") - c("F204") * Log(la("X") + la("Y"))) / c("F206")), 0)
                End If
                If la("VZU") = 0 And la("VMAXm") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    la("VZU") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("F212") * (la("VMAXM") / c("f208")) ^ c("F217"))) / c("F213") - c("F215") - c("F214") * Log(la("X") + la("Y"))) / c("F216")), 0)
                End If

                '-->X
                If la("X") = 0 And la("VMAXs") <> 0 And la("VZU") <> 0 And la("Y") <> 0 Then
                    la("X") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("F202") * (la("VMAXS") / c("f208")) ^ c("F207"))) / c("F203") - c("F205") - c("F206") * Log(la("VZU"))) / c("F204")) - la("Y"), 2)
                End If
                If la("X") = 0 And la("VMAXm") <> 0 And la("VZU") <> 0 And la("Y") <> 0 Then
                    la("X") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("F212") * (la("VMAXM") / c("f208")) ^ c("F217"))) / c("F213") - c("F215") - c("F216") * Log(la("VZU"))) / c("F214")) - la("Y"), 2)
                End If

                '-->Y
                If la("Y") = 0 And la("VMAXs") <> 0 And la("VZU") <> 0 And la("X") <> 0 Then
                    la("Y") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("F202") * (la("VMAXS") / c("f208")) ^ c("F207"))) / c("F203") - c("F205") - c("F206") * Log(la("VZU"))) / c("F204")) - la("X"), 2)
                End If
                If la("Y") = 0 And la("VMAXm") <> 0 And la("VZU") <> 0 And la("X") <> 0 Then
                    la("Y") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("F212") * (la("VMAXM") / c("f208")) ^ c("F217"))) / c("F213") - c("F215") - c("F216") * Log(la("VZU"))) / c("F214")) - la("X"), 2)
                End If
            End If

            ' With TECHO "NO", the f302 to f310 fit uses ln(X) and ln(Y) separately. Otherwise the
            ' F402 to F407 fit links only XKR, ATOK and VZU.
            If la("TECHO") = "NO" Then
                If la("VZU") = 0 And la("ATOK") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    la("VZU") = calGen.miRedondeo((c("L") / (c("f302") * E ^ (c("f303") * (c("f304") * (c("f305") * Log(la("Y")) + c("f306") + c("f307") * Log(la("X"))) + c("f308") + c("f309") * Log(la("ATOK")))))) ^ (1 / c("F310")), 0)
                End If

                If la("ATOK") = 0 And la("VZU") <> 0 And la("X") <> 0 And la("Y") <> 0 Then
                    ' Each inverse isolates its unknown in the same exponent. ATOK is rounded to
                    ' one decimal, X and Y to two, and VZU to a whole number.
                    la("ATOK") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("f302") * la("VZU") ^ c("f310"))) / c("f303") - c("f304") * (c("f305") * Log(la("Y")) + c("f306") + c("f307") * Log(la("X"))) - c("f308")) / c("f309")), 1)
                End If

                If la("X") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 And la("Y") <> 0 Then
                    la("X") = calGen.miRedondeo(E ^ (((Log(c("L") / (c("f302") * la("VZU") ^ c("f310"))) / c("f303") - c("f308") - c("f309") * Log(la("ATOK"))) / c("F304") - c("F306") - c("f305") * Log(la("Y"))) / c("F307")), 2)
                End If

                If la("Y") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 And la("X") <> 0 Then
                    la("Y") = calGen.miRedondeo(E ^ (((Log(c("L") / (c("f302") * la("VZU") ^ c("f310"))) / c("f303") - c("f308") - c("f309") * Log(la("ATOK"))) / c("F304") - c("F306") - c("f307") * Log(la("X"))) / c("F305")), 2)
                End If
            Else
                If la("XKR") = 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then 'OJO que no salen los X e Y
                    la("XKR") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("F402") * la("VZU") ^ c("F407"))) / c("F403") - c("F405") - c("F406") * Log(la("ATOK"))) / c("F404")), 1)
                End If
                If la("ATOK") = 0 And la("XKR") <> 0 And la("VZU") <> 0 Then
                    la("ATOK") = calGen.miRedondeo(E ^ ((Log(c("L") / (c("F402") * la("VZU") ^ c("F407"))) / c("F403") - c("F405") - c("F404") * Log(la("XKR"))) / c("F406")), 1)
                End If
                If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
                    la("VZU") = calGen.miRedondeo((c("L") / (c("F402") * E ^ (c("F403") * (c("F404") * Log(la("XKR")) + c("F405") + c("F406") * Log(la("ATOK")))))) ^ (1 / c("F407")), 0)
                End If
            End If

            'ILUMINANCIA
            If la("I") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                la("I") = calGen.miRedondeo(CDbl((c("L") / (c("F502") * (la("X") + la("Y")) ^ c("F504"))) ^ (1 / c("F503"))) * c("f505"), 1)
            End If
            If la("X") = 0 And la("I") <> 0 And la("Y") <> 0 Then
                la("X") = calGen.miRedondeo((c("L") / (c("F502") * (la("I") / c("f505")) ^ c("F503"))) ^ (1 / c("F504")) - la("Y"), 2)
            End If
            If la("Y") = 0 And la("X") <> 0 And la("I") <> 0 Then
                la("Y") = calGen.miRedondeo((c("L") / (c("F502") * (la("I") / c("f505")) ^ c("F503"))) ^ (1 / c("F504")) - la("X"), 2)
            End If

            'TRANSVERSAL
            If la("TV") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                la("TV") = calGen.miRedondeo(CDbl(c("F601") * (la("X") + la("Y")) ^ c("F602")) * c("f605"), 2)
            End If
            If la("X") = 0 And la("TV") <> 0 And la("Y") <> 0 Then
                la("X") = calGen.miRedondeo((la("TV") / c("f605") / c("F601")) ^ (1 / c("F602")) - la("Y"), 2)
            End If
            If la("Y") = 0 And la("X") <> 0 And la("TV") <> 0 Then
                la("Y") = calGen.miRedondeo((la("TV") / c("f605") / c("F601")) ^ (1 / c("F602")) - la("X"), 2)
            End If
        End If
    End Sub

    'Busca en la tabla de coeficientes el coeficiente que corresponda con la línea del patrón que estamos calculando
    Public Function buscaCoe(linACT As DataRow) As DataRow
        ' Matches on six columns at once: TIPO, B, L, AIRE, TECHO and CARAS. String values are
        ' quoted and numbers are inserted as text.
        Dim sfiltro As String
        sfiltro = "TIPO ='" & linACT("TIPO") & "'" &
           " AND B =" & linACT("B") &
           " AND L =" & linACT("L") &
           " AND AIRE ='" & linACT("AIRE") & "'" &
            " AND TECHO ='" & linACT("TECHO") & "'" &
           " AND CARAS =" & linACT("CARAS")

        Dim rsp = Coef.Tables(1).Select(sfiltro)
        ' Zero matches and several matches both return Nothing, which makes unDBB skip the pattern
        ' row.
        If rsp.Length = 1 Then Return rsp(0)
        Return Nothing
    End Function

    ''' <summary>
    ''' Each array is a {minimum, maximum} pair stored on the base class. The Ath and Yh arrays are
    ''' left as {0, 0}.
    ''' </summary>
    Private Sub iniLimites()
        Dim Vzujd2 = New Integer() {50, 1500}
        Me.VZULim = Vzujd2
        Dim Aptjd2 = New Integer() {10, 100}
        Me.AptLim = Aptjd2
        Dim Lwajd2 = New Integer() {15, 50}
        Me.LwaLim = Lwajd2
        Dim Xjd2 = New Double() {1.0, 10.0}
        Me.XLim = Xjd2
        Dim Yjd2 = New Double() {0.5, 5.0}
        Me.YLim = Yjd2
        Dim Vmaxjd2 = New Double() {0.1, 1.0}
        Me.VmaxLim = Vmaxjd2
        Dim Athjd2 = New Double(1) {}
        Me.AthLim = Athjd2
        Dim Atkjd2 = New Double() {0.5, 10.0}
        Me.AtkLim = Atkjd2
        Dim Xkrjd2 = New Double() {1, 10}
        Me.XkrLim = Xkrjd2
        Dim Yhjd2 = New Double(1) {}
        Me.YhLim = Yhjd2
        Dim Ijd2 = New Double() {2, 100}
        Me.ILim = Ijd2
        Dim Tvjd2 = New Double() {0.02, 0.5}
        Me.TvLim = Tvjd2
    End Sub

    ''' <summary>
    ''' Adds twelve string columns, one per "-" part of _xCodigo in the order nuevalinea assigns
    ''' them. A second call on the same table would try to add columns that already exist.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(System.String))
        dtModelos.Columns.Add("xEjecucion", GetType(System.String))
        dtModelos.Columns.Add("xAire", GetType(System.String))
        dtModelos.Columns.Add("xLongitud", GetType(System.String))
        dtModelos.Columns.Add("xAltura", GetType(System.String))
        dtModelos.Columns.Add("xLinea", GetType(System.String))
        dtModelos.Columns.Add("xMaterial", GetType(System.String))
        dtModelos.Columns.Add("xBarniz", GetType(System.String))
        dtModelos.Columns.Add("xLamasColor", GetType(System.String))
        dtModelos.Columns.Add("xMontaje", GetType(System.String))
        dtModelos.Columns.Add("xCompuerta", GetType(System.String))
        dtModelos.Columns.Add("xProteccion", GetType(System.String))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Joins the twelve parts with "-", padding the length to five digits and the height to three.
    ''' For example, L 425 and B 215 become "00425" and "215".
    ''' </summary>
    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                        l("xTipo"), l("xEjecucion"), l("xAire"),
                        l("xLongitud").ToString.Trim.PadLeft(5, "0"c),
                        l("xAltura").ToString.Trim.PadLeft(3, "0"c), l("xLinea"), l("xMaterial"),
                        l("xBarniz"), l("xLamasColor"), l("xMontaje"), l("xCompuerta"), l("xProteccion"))
    End Function

    ''' <summary>
    ''' Shadows hides the base member, so callers typed as the base class do not reach this version.
    ''' </summary>
    Protected Overridable Shadows Function sacaTextoDC(l As DataRow) As String
        Return String.Format("{0} | {1}", busTexto("DC_COMPUERTA", l("COMPUERTA")), busTexto("DC_TECHO", l("TECHO")))
    End Function

    ''' <summary>
    ''' Expects the twelve-part layout from CreaCodigo. A part containing "-" would shift every
    ''' later position. CInt turns "00425" back into 425 before it replaces "[L]" in the length
    ''' text.
    ''' </summary>
    Public Overrides Function Descripcion(ByVal codigo As String) As String Implements IDBB.Descripcion
        Dim p() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}", busTexto("TIPO", p(0)),
                                            busTexto("EJECUCION", p(1)),
                                            busTexto("AIRE", p(2)),
                                            busTexto("L", "--").Replace("[L]", CInt(p(3))),
                                            busTexto("H", "--").Replace("[H]", CInt(p(4))),
              busTexto("LINEA", p(5)),
              busTexto("MATERIAL", p(6)),
              busTexto("BARNIZ", p(7)),
              busTexto("COLORLAMAS", p(8)),
              busTexto("MONTAJE", p(9)),
              busTexto("COMPUERTA", p(10)),
              busTexto("PROTECCION", p(11)))
    End Function

    ''' <summary>
    ''' Type "A" offers an extra 115 height; the list starts with "0" either way.
    ''' </summary>
    Public ReadOnly Property Alturas(tipo As String) As String() Implements IDBB.Alturas
        Get
            If tipo = "A" Then
                Return New String() {"0", "115", "215", "315"}
            Else
                Return New String() {"0", "215", "315"}
            End If
        End Get
    End Property

    ''' <summary>
    ''' Type "A" offers an extra 325 length; the other lengths are shared by both types.
    ''' </summary>
    Public ReadOnly Property Longitudes(tipo As String) As String() Implements IDBB.Longitudes
        Get
            If tipo = "A" Then
                Return New String() {"0", "325", "425", "525", "625", "825", "1025", "1225"}
            Else
                Return New String() {"0", "425", "525", "625", "825", "1025", "1225"}
            End If
        End Get
    End Property
End Class
End Namespace
