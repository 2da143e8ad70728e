' Builds the list of DQJSL diffuser models that fit the current inputs. The constructor loads the
' model and coefficient datasets and sets the parameter limits. misModelos then adds code-part
' columns to dtModelos, picks pattern rows by size and vane setting, and turns each one into a
' candidate row. Each candidate takes its missing airflow, sound and throw values from one
' coefficient row and is kept only if lineaValida accepts it. On acceptance it gets a code, a
' description and damper text. The inputs come from the mi* fields set on the base class, and
' miConteo counts the rows that were kept.
Imports BELVOVIA.Calculators.Extensions
Imports ZenlaTo.Difusores

Namespace Difusores
Public Class clsDQJSL
    Inherits clsBaseDif
    Implements IDQJSL

    ' DATOS GENERICOS
    Protected dtPatron As DataTable
    ''' <summary>
    ''' buscaCoe reads Tables(1) of this set, and the constructor replaces this empty instance with
    ''' the "COE" data.
    ''' </summary>
    Protected Coef As New DataSet

    ''' <summary>
    ''' The limits are set before any model is built, and the count is reset so a new instance
    ''' starts at zero.
    ''' </summary>
    Sub New()
        SLdata = New datos.clsSacaDatosDifusores("DQJSL")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' The order matters: adaptaTable must add the x columns before nuevalinea writes them, and
    ''' creaPatron must fill dtPatron before llenaTIPOs reads it.
    ''' </summary>
    Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.Columns.Add("LAMAS", GetType(String))
        dtPatron.Columns.Add("VENA", GetType(String))

        dtPatron.AcceptChanges()

        ' When miNW is 0 the size filter is left out, so every size with the chosen vane setting
        ' qualifies; with miNW = 400 the filter becomes TIPO = 'DQJSL' AND NW = 400 AND VENA =
        ' '<miVena>'.
        Dim _consulta As String = "TIPO = 'DQJSL' " & If(miNW <> 0, " AND NW = " & miNW, "") & " AND VENA = '" & miVena & "'"
        Dim _filas As DataRow() = Difusores.Tables(1).Select(_consulta)

        For Each _row As DataRow In _filas
            dtPatron.ImportRow(_row)
        Next


    End Sub

    Private Sub llenaTIPOs()
        ' The list is cleared first so it does not keep entries from earlier calls, and each
        ' pattern row yields at most one model row.
        listDifusores.Clear()
        For Each row As DataRow In dtPatron.Rows
            unDQJ(row)
        Next

    End Sub

    ''' <summary>
    ''' The pattern's VENA value overwrites the LAMAS set from miVena in nuevalinea. That value then
    ''' chooses both the coefficient row and the formula branch in calculoDQJ.
    ''' </summary>
    Private Sub unDQJ(ByVal linea As DataRow)
        Dim nL As DataRow = nuevalinea(dtModelos)
        nL("TIPO") = linea("TIPO")
        nL("NW") = linea("NW")
        nL("xNW") = linea("NW")
        nL("LAMAS") = linea("VENA")


        Dim coeActivo As DataRow = buscaCoe(nL)
        ' If no coefficient row matches, or more than one does, the candidate is dropped without
        ' being added or counted.
        If coeActivo Is Nothing Then Exit Sub
        ' Each formula fills a value only when its inputs are already known, so some values need a
        ' later pass. For example, with only ATOK and XKR given, VZU is found late in the first
        ' pass, and LWA and APT, which come earlier in the method, are filled on the second pass.
        For i As Integer = 1 To 4
            Call calculoDQJ(nL, coeActivo)
        Next

        If lineaValida(nL) = True Then
            nL("CODIGO") = CreaCodigo(nL)
            nL("TEXTO") = Descripcion(nL("CODIGO"))
            ' A COMPUERTA of "-" means no damper, so the damper text is left empty.
            nL("DC_TEXTO") = If(nL("COMPUERTA").Equals("-") = True, "", sacaTextoDC(nL))
            dtModelos.Rows.Add(nL)
            miConteo += 1

            'llenar datos generales
            RowToObject(nL)

        End If

    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name. AIRE falls back to "Z" when no air type is
    ''' given. _xCodigo must split on "-" into at least nine parts, or the index accesses below
    ''' throw.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim _nl As DataRow = addLin(dtModelos)
        _nl("TIPO") = ""
        _nl("NW") = 0
        _nl("AIRE") = If(miAire = "", "Z", miAire)
        _nl("COMPUERTA") = miCompuerta
        _nl("LAMAS") = miVena
        _nl("VZU") = miVzu
        _nl("LWA") = miLwa
        _nl("APT") = miAPT
        _nl("X") = miX
        _nl("Y") = miY
        _nl("VMAX") = miVMAX
        _nl("ATOH") = miATOH
        _nl("ATOK") = miATOK
        _nl("XKR") = miXKR
        _nl("YH") = miYH
        _nl("I") = miI
        _nl("TV") = miTV
        _nl("SK_CODIGO") = If(String.IsNullOrEmpty(miSK) = True, "", miSK)
        _nl("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto) = True, "", miSKTexto)
        _nl("PRECIO") = 0
        _nl("PG") = ""

        ' Datos generales segun codigo

        Dim sCod As String() = _xCodigo.Split("-")
        _nl("xTipo") = sCod(0)
        _nl("xAire") = sCod(1)
        _nl("xNW") = sCod(2)
        _nl("xMaterial") = sCod(3)
        _nl("xBarniz") = sCod(4)
        _nl("xLamasColor") = sCod(5)
        _nl("xVenaAire") = sCod(6)
        _nl("xMontaje") = sCod(7)
        _nl("xCubierta") = sCod(8)

        Return _nl
    End Function

    ''' <summary>
    ''' Zero means unknown. Each block fills one zero value from known ones and rounds it with
    ''' miRedondeo to the given number of decimals. LWA grows with the log of VZU: with f101 = 20,
    ''' f102 = 10, f111 = 0 and VZU = 100, LWA = 20 + 10·ln(100) ≈ 66.05, which rounds to 66, and
    ''' the first block inverts this with Exp.
    ''' </summary>
    Private Sub calculoDQJ(ByRef la As DataRow, ByVal C As DataRow)
        If la("VZU") = 0 And la("LWA") <> 0 Then
            la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - C("f111") - C("f101")) / C("f102")), 0)
        End If
        If la("VZU") = 0 And la("APT") <> 0 Then
            la("VZU") = calGen.miRedondeo(Math.Pow((la("APT") - C("f222")) / C("f105"), 1 / C("f106")), 0)
        End If
        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = calGen.miRedondeo(C("f101") + C("f102") * Math.Log(la("VZU")) + C("f111"), 0)
        End If
        If la("APT") = 0 And la("VZU") <> 0 Then
            la("APT") = calGen.miRedondeo(C("f105") * la("VZU") ^ C("f106") + C("f222"), 0)
        End If

        ' Any LAMAS value other than "V" uses the VMAX/X and ATOK/XKR formulas. "V" uses the
        ' ATOH/YH formulas instead.
        If la("LAMAS") <> "V" Then ' ---------------------------- LAMAS DIRIGIBLES
            If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                la("VZU") = calGen.miRedondeo((la("VMAX") / C("f299") / (C("f201") * la("X") ^ C("f202"))) ^ (1 / C("f203")), 0)
            End If
            If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                la("VMAX") = calGen.miRedondeo(C("f201") * la("VZU") ^ C("f203") * la("X") ^ C("f202") * C("f299"), 2)
            End If
            If la("X") = 0 And la("VMAX") <> 0 And la("VZU") <> 0 Then
                la("X") = calGen.miRedondeo(((la("VMAX") / C("f299") / (C("f201") * la("VZU") ^ C("f203"))) ^ (1 / C("f202"))), 2)
            End If

            If la("VZU") = 0 And la("ATOK") <> 0 And la("XKR") <> 0 Then
                la("VZU") = calGen.miRedondeo(C("F301") * la("XKR") ^ C("F302") * la("ATOK") ^ C("F303") * C("F399"), 0)
            End If
            If la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then
                la("ATOK") = calGen.miRedondeo((la("VZU") / C("F399") / (C("F301") * la("XKR") ^ C("F302"))) ^ (1 / C("F303")), 1)
            End If
            If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then
                la("XKR") = calGen.miRedondeo((la("VZU") / C("F399") / (C("F301") * la("ATOK") ^ C("F303"))) ^ (1 / C("F302")), 1)
            End If
        Else ' ------------------ LAMAS FIJAS DE ALETAS
            If la("VZU") = 0 And la("ATOH") <> 0 And la("YH") <> 0 Then
                la("VZU") = calGen.miRedondeo((C("f601") * la("YH") ^ C("f602") * la("ATOH") ^ C("f603")), 0)
            End If
            If la("YH") = 0 And la("VZU") <> 0 And la("ATOH") <> 0 Then
                la("YH") = calGen.miRedondeo((la("VZU") / (C("f601") * la("ATOH") ^ C("f603"))) ^ (1 / C("f602")), 1)
            End If
            If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then
                la("ATOH") = calGen.miRedondeo((la("VZU") / (C("f601") * la("YH") ^ C("f602"))) ^ (1 / C("f603")), 1)
            End If
        End If
        If la("TV") = 0 And la("X") <> 0 Then
            la("TV") = calGen.miRedondeo(C("F401") * la("X") ^ C("F402") * C("F403"), 2)
        End If
        If la("X") = 0 And la("TV") <> 0 Then
            la("X") = calGen.miRedondeo(((la("TV") / (C("F401") * C("F403"))) ^ (1 / C("F402"))), 2)
        End If
        If la("I") = 0 And la("X") <> 0 Then
            la("I") = calGen.miRedondeo(C("F501") * la("X") ^ C("F502") * C("F503"), 2)
        End If
        If la("X") = 0 And la("I") <> 0 Then
            la("X") = calGen.miRedondeo(((la("I") / (C("F501") * C("F503"))) ^ (1 / C("F502"))), 2)
        End If

    End Sub

    ''' <summary>
    ''' The query needs an exact match on NW, COMPUERTA and the row's LAMAS, which is compared with
    ''' the VENA column.
    ''' </summary>
    Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
        Dim RET As DataRow
        Dim consulta As String
        consulta = "TIPO = 'DQJSL' AND NW=" & linACT("NW") &
            " AND COMPUERTA ='" & linACT("COMPUERTA") & "'" &
         " AND VENA ='" & linACT("LAMAS") & "'"

        Dim filasFil As DataRow() = Coef.Tables(1).Select(consulta)
        If filasFil.Length = 1 Then
            RET = filasFil(0)
        Else
            RET = Nothing
        End If

        Return RET

    End Function

    ''' <summary>
    ''' Each array holds a lower and an upper bound for one parameter.
    ''' </summary>
    Private Sub iniLimites()
        VZULim = {75, 3000}
        AptLim = {0, 300}
        LwaLim = {0, 70}
        XLim = {0.5, 10}
        YLim = {0.5, 3}
        VmaxLim = {0.1, 2.7}
        AthLim = {3, 25}
        AtkLim = {3, 15}
        XkrLim = {0.5, 10}
        YhLim = {1, 10}
        ILim = {1, 150}
        TvLim = {0.01, 0.4}

    End Sub

    ''' <summary>
    ''' Adds the nine code-part columns that nuevalinea fills and CreaCodigo joins.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xMaterial", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xLamasColor", GetType(String))
        dtModelos.Columns.Add("xVenaAire", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xCubierta", GetType(String))

        dtModelos.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Joins the nine parts with "-" in a fixed order, and Descripcion relies on that same order
    ''' when it splits the code.
    ''' </summary>
    Protected Overrides Function CreaCodigo(ByVal l As System.Data.DataRow) As String
        Dim codigo As String = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}", l("xTipo"), l("xAire"), l("xNW"), l("xMaterial"), l("xBarniz"), l("xLamasColor"), l("xVenaAire"), l("xMontaje"), l("xCubierta"))
        Return codigo
    End Function

    ''' <summary>
    ''' The damper text comes from busTexto under the DC_COMPUERTA category, keyed by the row's
    ''' COMPUERTA value.
    ''' </summary>
    Protected Overridable Shadows Function sacaTextoDC(ByVal l As DataRow) As String
        Return String.Format("{0}", busTexto("DC_COMPUERTA", l("COMPUERTA")))
    End Function

    ''' <summary>
    ''' Each of the nine "-" separated parts is looked up under its own category and the texts are
    ''' joined with " | ". A code with fewer than nine parts throws an index error.
    ''' </summary>
    Public Overrides Function Descripcion(ByVal codigo As String) As String Implements IDQJSL.Descripcion
        Dim LT As String() = codigo.Split("-")
        Dim resultado As String = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8}", busTexto("TIPO", LT(0)), busTexto("AIRE", LT(1)), busTexto("NW", LT(2)), busTexto("MATERIAL", LT(3)), busTexto("BARNIZ", LT(4)), busTexto("COLORLAMAS", LT(5)), busTexto("VENAAIRE", LT(6)), busTexto("MONTAJE", LT(7)), busTexto("CUBIERTA", LT(8)))
        Return resultado
    End Function

End Class
End Namespace
