' Builds the calculated catalogue rows for one diffuser family by combining the model table, the
' coefficient table and the caller's inherited input fields. The constructor loads the data first,
' then misModelos runs three steps in order. It adds the code columns to dtModelos, collects the
' pattern sizes into dtPatron, and calls unqPUSH once per size. unqPUSH fills the unknown
' quantities from fitted curves, checks the row, adds octave-band levels and descriptive texts,
' and appends the row. All steps share dtModelos, the miConteo counter and the mi* input fields.
Imports System.Data
Imports System.Math
Imports System.Runtime.CompilerServices
Imports BELVOVIA.Calculators

Namespace Difusores
Public Class clsPUSH
    Inherits clsBaseDif
    Implements IPUSH
    ''' <summary>
    ''' One row per size (NW) taken from the model table; llenaTIPOs walks it to produce output
    ''' rows.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Replaced in the constructor; buscaCoe queries Tables(1) for one coefficient row per size,
    ''' louvre, damper and DV combination.
    ''' </summary>
    Protected Coef As New DataSet

    ''' <summary>
    ''' Octave-band offsets built by cargaFrs and searched by showFrs. If cargaFrs catches an
    ''' exception, this holds Nothing.
    ''' </summary>
    Private listFrs As List(Of Frs)
    ''' <summary>
    ''' Offsets added to the overall LWA for each band from 63 to 8000. Pos is matched against LAMAS
    ''' and Reg against DV.
    ''' </summary>
    Private Structure Frs
        Dim Modelo As String
        Dim Pos As String
        Dim Reg As Integer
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
    ''' listFrs is filled before anything else so that FrLwa can use it. Difusores and Coef come
    ''' from the same source, read with the "MOD" and "COE" keys.
    ''' </summary>
    Public Sub New()
        listFrs = cargaFrs()
        SLdata = New datos.clsSacaDatosDifusores("PUSH")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' The order matters. nuevalinea writes the x* columns that adaptaTable creates, and llenaTIPOs
    ''' reads dtPatron. Columns.Add throws on a duplicate name, so this should run only once for a
    ''' given dtModelos.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    ''' <summary>
    ''' When miNW is 0, every PUSH size is taken; for example, miNW = 200 adds " AND NW = 200".
    ''' ImportRow copies only the columns whose names match, so only TIPO and NW survive.
    ''' </summary>
    Private Sub creaPatron()
        dtPatron = New DataTable With {.TableName = "PATRON"}
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.AcceptChanges()
        Dim filtro As String = "TIPO = 'PUSH' " & If(miNW <> 0, " AND NW = " & miNW, "")

        Dim filPatron = Difusores.Tables(1).Select(filtro)
        For Each rwPat In filPatron
            dtPatron.ImportRow(rwPat)
        Next
    End Sub
    Public Sub llenaTIPOs()
        For Each rwTIPO As DataRow In dtPatron.Rows
            unqPUSH(rwTIPO)
        Next
    End Sub
    ''' <summary>
    ''' NW and xNW are both overwritten with the pattern's size, replacing the xNW part taken from
    ''' _xCodigo. The size is skipped silently when no coefficient row matches or more than one
    ''' does.
    ''' </summary>
    Private Sub unqPUSH(linea As DataRow)
        Dim laActual As DataRow = nuevalinea(dtModelos)
        laActual.Item("NW") = linea.Item("NW")
        laActual.Item("xNW") = linea.Item("NW")

        Dim filCoe = buscaCoe(laActual)

        If filCoe IsNot Nothing Then
            ' A single pass is not enough because some lines need values derived later in the same
            ' pass. For example, with LAMAS = "H" and only VMAX and X given, pass 1 derives VZU on
            ' the VMAX line after the LWA and APT lines have already run. Those two are filled
            ' only in pass 2.
            For i As Integer = 1 To 4
                calculoPUSH(laActual, filCoe)
            Next


            Dim val As Boolean = lineaValida(laActual)
            If val Then
                ' Band levels are produced only up to 90, which is the same value as the LWA upper
                ' limit set in iniLimites.
                If (laActual.Item("LWA") <= 90) Then FrLwa(laActual)
                laActual.Item("CODIGO") = CreaCodigo(laActual)
                laActual.Item("TEXTO") = Descripcion(laActual.Item("CODIGO"))
                laActual.Item("DC_TEXTO") = SacaTextoDC(laActual)
                dtModelos.Rows.Add(laActual)
                miConteo += 1
                RowToObject(laActual)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Every input field is copied from the inherited mi* state, and AIRE falls back to "Z" when it
    ''' is blank. _xCodigo must split into at least 12 dash-separated parts, or the mystr indexing
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

        Dim FilNew = addLin(dtModelos)
        FilNew("TIPO") = miTIPO
        FilNew("NW") = 0
        FilNew("AIRE") = If(miAire = "", "Z", miAire)
        FilNew("LAMAS") = miLama
        FilNew("DV") = miDV
        FilNew("COMPUERTA") = miCompuerta
        FilNew("VZU") = miVzu
        FilNew("LWA") = miLwa

        FilNew("APT") = miAPT
        FilNew("X") = miX
        FilNew("Y") = miY
        FilNew("VMAX") = miVMAX
        FilNew("ATOH") = miATOH
        FilNew("ATOK") = miATOK
        FilNew("XKR") = miXKR
        FilNew("YH") = miYH

        FilNew("I") = miI
        FilNew("TV") = miTV
        FilNew("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        FilNew("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)


        FilNew("PRECIO") = 0
        FilNew("PG") = ""
        Dim mystr = _xCodigo.Split("-")
        FilNew("xTipo") = mystr(0)
        FilNew("xEjecucion") = mystr(1)
        FilNew("xNW") = mystr(2)
        FilNew("xMaterial") = mystr(3)
        FilNew("xBarniz") = mystr(4)
        FilNew("xAngulo") = mystr(5)
        FilNew("xMontaje") = mystr(6)
        FilNew("xAjusteDireccion") = mystr(7)
        FilNew("xMotor") = mystr(8)
        FilNew("xRegulador") = mystr(9)
        FilNew("xConexion") = mystr(10)
        FilNew("xCubierta") = mystr(11)

        Return FilNew
    End Function

    ''' <summary>
    ''' A zero field counts as unknown. Each line fills only a zero field from non-zero ones, so
    ''' values the caller supplied are never overwritten. LWA and VZU are linked by LWA = (f101 +
    ''' f102·ln VZU)·F107. For example, with f101 = 10, f102 = 20, F107 = 1 and VZU = 100, LWA = 10
    ''' + 20·4.605 = 102.1, which is rounded to 102. The line before it inverts this relation with
    ''' Exp.
    ''' </summary>
    Public Sub calculoPUSH(ByRef la As DataRow, c As DataRow)
        If la.Item("VZU") = 0 And la.Item("LWA") <> 0 Then la.Item("VZU") = calGen.miRedondeo(Exp((la.Item("LWA") / c.Item("F107") - c.Item("f101")) / c.Item("f102")), 0)
        If la.Item("VZU") = 0 And la.Item("APT") <> 0 Then la.Item("VZU") = calGen.miRedondeo(((la.Item("APT") / c.Item("F108")) / c.Item("f105")) ^ (1 / c.Item("f106")), 0)
        If la.Item("LWA") = 0 And la.Item("VZU") <> 0 Then la.Item("LWA") = calGen.miRedondeo(((c.Item("f101") + (c.Item("f102") * Log(la.Item("VZU")))) * c.Item("F107")), 0)
        ' APT follows a power law in VZU, f105·VZU^f106·F108. The line that derives VZU from APT
        ' is its inverse, using the 1/f106 root.
        If la.Item("APT") = 0 And la.Item("VZU") <> 0 Then la.Item("APT") = calGen.miRedondeo((c.Item("f105") * la.Item("VZU") ^ c.Item("f106")) * c.Item("F108"), 0)

        If la.Item("LAMAS").ToString = "H" Then
            If la.Item("VMAX") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 Then la.Item("VMAX") = calGen.miRedondeo((c.Item("f201") * la.Item("X") ^ c.Item("f202") * la.Item("VZU") ^ c.Item("f203")) * c.Item("F204"), 2)
            If la.Item("VZU") = 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 Then la.Item("VZU") = calGen.miRedondeo(((la.Item("VMAX") / c.Item("F204")) / (c.Item("f201") * la.Item("X") ^ c.Item("f202"))) ^ (1 / c.Item("f203")), 0)
            If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 Then la.Item("X") = calGen.miRedondeo((((la.Item("VMAX") / c.Item("F204")) / (c.Item("f201") * la.Item("VZU") ^ c.Item("f203"))) ^ (1 / c.Item("f202"))), 2)

            ' X = f301·VZU^f302·ATOK^f303. Each of the three lines solves this one formula for a
            ' different unknown.
            If la.Item("ATOK") = 0 And la.Item("X") <> 0 And la.Item("VZU") <> 0 Then la.Item("ATOK") = calGen.miRedondeo((la.Item("X") / (c.Item("f301") * la.Item("VZU") ^ c.Item("f302"))) ^ (1 / c.Item("f303")), 1)
            If la.Item("X") = 0 And la.Item("ATOK") <> 0 And la.Item("VZU") <> 0 Then la.Item("X") = calGen.miRedondeo(c.Item("f301") * la.Item("VZU") ^ c.Item("f302") * la.Item("ATOK") ^ c.Item("f303"), 2)
            If la.Item("VZU") = 0 And la.Item("X") <> 0 And la.Item("ATOK") <> 0 Then la.Item("VZU") = calGen.miRedondeo((la.Item("X") / (c.Item("f301") * la.Item("ATOK") ^ c.Item("f303"))) ^ (1 / c.Item("f302")), 0)

            If la.Item("I") = 0 And la.Item("X") <> 0 Then la.Item("I") = calGen.miRedondeo((c.Item("F501") * la.Item("X") ^ c.Item("F502") * la.Item("NW") ^ c.Item("F503")) * c.Item("F504"), 1)
            If la.Item("X") = 0 And la.Item("I") <> 0 Then la.Item("X") = calGen.miRedondeo((((la.Item("I") / c.Item("f504")) / (c.Item("F501") * la.Item("NW") ^ c.Item("f503"))) ^ (1 / c.Item("F502"))), 2)
            If la.Item("TV") = 0 And la.Item("X") <> 0 Then la.Item("TV") = calGen.miRedondeo((c.Item("F601") * la.Item("X") ^ c.Item("F602") * la.Item("NW") ^ c.Item("F603")) * c.Item("F604"), 2)
            If la.Item("X") = 0 And la.Item("TV") <> 0 Then la.Item("X") = calGen.miRedondeo((((la.Item("TV") / c.Item("F604")) / (c.Item("F601") * la.Item("NW") ^ c.Item("F603"))) ^ (1 / c.Item("F602"))), 2)
        Else
            If la.Item("ATOH") = 0 And la.Item("VZU") <> 0 And la.Item("YH") <> 0 Then la.Item("ATOH") = calGen.miRedondeo(((la.Item("VZU") / (c.Item("f401") * la.Item("YH") ^ c.Item("f402"))) ^ (1 / c.Item("f403"))), 1)
            If la.Item("YH") = 0 And la.Item("ATOH") <> 0 And la.Item("VZU") <> 0 Then la.Item("YH") = calGen.miRedondeo(((la.Item("VZU") / (c.Item("f401") * la.Item("ATOH") ^ c.Item("f403"))) ^ (1 / c.Item("f402"))), 1)
            If la.Item("VZU") = 0 And la.Item("YH") <> 0 And la.Item("ATOH") <> 0 Then la.Item("VZU") = calGen.miRedondeo(c.Item("f401") * la.Item("YH") ^ c.Item("f402") * la.Item("ATOH") ^ c.Item("f403"), 0)
        End If
    End Sub

    ''' <summary>
    ''' The filter is built by concatenation. LAMAS is quoted as a string and the other fields are
    ''' inserted as numbers. Exactly one match is required; zero or several matches return Nothing.
    ''' </summary>
    Public Function buscaCoe(linACT As DataRow) As DataRow
        Dim Cod As String = "TIPO ='PUSH' AND NW=" & linACT("NW") & " AND LAMAS='" & linACT("LAMAS") & "' AND COMPUERTA=" & linACT("COMPUERTA") & " AND DV=" & linACT("DV")
        Dim filCo() = Coef.Tables(1).Select(Cod)
        If filCo.Length = 1 Then
            Return filCo(0)
        Else
            Return Nothing
        End If

    End Function


    ''' <summary>
    ''' Each array is a {lower, upper} pair assigned to an inherited limit field. Y and XKR get {0,
    ''' 0}.
    ''' </summary>
    Public Sub iniLimites()
        Dim Vzu As Integer() = {150, 25000}
        VZULim = Vzu
        Dim apt As Integer() = {0, 1000}
        AptLim = apt
        Dim Lwa As Integer() = {0, 90}
        LwaLim = Lwa
        Dim xx As Double() = {1.0, 20.0}
        XLim = xx
        Dim yy As Double() = {0.0, 0.0}
        YLim = yy
        Dim VV As Double() = {0.1, 1}
        VmaxLim = VV
        Dim aa As Double() = {5.0, 25.0}
        AthLim = aa
        Dim ak As Double() = {2, 10}
        AtkLim = ak
        Dim xk As Double() = {0.0, 0.0}
        XkrLim = xk
        Dim yh As Double() = {2.0, 20.0}
        YhLim = yh
        Dim ixx As Double() = {2.0, 40.0}
        ILim = ixx
        Dim TvxX As Double() = {0.03, 0.5}
        TvLim = TvxX
    End Sub

    ''' <summary>
    ''' These columns hold the twelve code parts that nuevalinea fills from _xCodigo and CreaCodigo
    ''' joins back together.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xMaterial", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xAngulo", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xAjusteDireccion", GetType(String))
        dtModelos.Columns.Add("xMotor", GetType(String))
        dtModelos.Columns.Add("xRegulador", GetType(String))
        dtModelos.Columns.Add("xConexion", GetType(String))
        dtModelos.Columns.Add("xCubierta", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' This reverses the split in nuevalinea, joining the twelve x* parts with "-". The result is
    ''' therefore in the twelve-part form that Descripcion expects.
    ''' </summary>
    Protected Overrides Function CreaCodigo(l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                        l.Item("xTipo"), l.Item("xEjecucion"), l.Item("xNW"), l.Item("xMaterial"), l.Item("xBarniz"), l.Item("xAngulo"), l.Item("xMontaje"), l.Item("xAjusteDireccion"), l.Item("xMotor"), l.Item("xRegulador"), l.Item("xConexion"), l.Item("xCubierta"))
    End Function

    ''' <summary>
    ''' The code is split on "-" and each part is looked up under its own category. The code must
    ''' have at least twelve parts, or the indexing throws.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String Implements IPUSH.Descripcion
        Dim ArCod = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
                             busTexto("TIPO", ArCod(0)),
                             busTexto("EJECUCION", ArCod(1)),
                             busTexto("NW", ArCod(2)),
                             busTexto("MATERIAL", ArCod(3)),
                             busTexto("BARNIZ", ArCod(4)),
                             busTexto("ANGULO", ArCod(5)),
                             busTexto("MONTAJE", ArCod(6)),
                             busTexto("AJUSTEDIRECCION", ArCod(7)),
                             busTexto("MOTOR", ArCod(8)),
                             busTexto("REGULADOR", ArCod(9)),
                             busTexto("CONEXION", ArCod(10)),
                             busTexto("CUBIERTA", ArCod(11)))
    End Function

    ''' <summary>
    ''' Returns an empty string when DV is 0. Otherwise "[DV]" in the looked-up template is replaced
    ''' by the value, so DV = 33 puts "33" into the text.
    ''' </summary>
    Protected Overrides Function SacaTextoDC(l As DataRow) As String
        Dim TextoDV As String = If(CInt(l("DV")) <> 0, busTexto("DC_COMPUERTA", "--").Replace("[DV]", l("DV")), "")
        Return String.Format("{0}", TextoDV)
    End Function

    ''' <summary>
    ''' Offsets are chosen by LAMAS as position and DV as Reg. Each offset is added to LWA, rounded
    ''' with Math.Round's default to-even rule, and raised to at least 15. For example, with LWA =
    ''' 40, "H" and DV 0, the 8000 band is 40 − 22.6 = 17.4, giving 17. With LWA = 30, the same band
    ''' gives 7, which is raised to 15. An unmatched LAMAS/DV pair makes Find return the default Frs
    ''' with all offsets 0, so every band equals LWA.
    ''' </summary>
    Protected Friend Sub FrLwa(ByRef miLin As DataRow)
        Dim pos = showFrs("PUSH", miLin.Item("LAMAS"), miLin.Item("DV"))

        Dim LwaA As Integer = Math.Round(miLin.Item("LWA") + pos.F63, 0)
        Dim LwaB As Integer = Math.Round(miLin.Item("LWA") + pos.F125, 0)
        Dim LwaC As Integer = Math.Round(miLin.Item("LWA") + pos.F250, 0)
        Dim LwaD As Integer = Math.Round(miLin.Item("LWA") + pos.F500, 0)
        Dim LwaE As Integer = Math.Round(miLin.Item("LWA") + pos.F1000, 0)
        Dim LwaF As Integer = Math.Round(miLin.Item("LWA") + pos.F2000, 0)
        Dim LwaG As Integer = Math.Round(miLin.Item("LWA") + pos.F4000, 0)
        Dim LwaH As Integer = Math.Round(miLin.Item("LWA") + pos.F8000, 0)

        miLin.Item("f63str") = If(LwaA < 15, 15, LwaA)
        miLin.Item("f125str") = If(LwaB < 15, 15, LwaB)
        miLin.Item("f250str") = If(LwaC < 15, 15, LwaC)
        miLin.Item("f500str") = If(LwaD < 15, 15, LwaD)
        miLin.Item("f1000str") = If(LwaE < 15, 15, LwaE)
        miLin.Item("f2000str") = If(LwaF < 15, 15, LwaF)
        miLin.Item("f4000str") = If(LwaG < 15, 15, LwaG)
        miLin.Item("f8000str") = If(LwaH < 15, 15, LwaH)
    End Sub

    ''' <summary>
    ''' Holds eight rows, one per position "H"/"V" and per DV step 0, 33, 66 and 100. The 63 band
    ''' offset is 0 in every row.
    ''' </summary>
    Private Function cargaFrs() As List(Of Frs)
        Try
            Return New List(Of Frs) From {
            New Frs With {.Modelo = "PUSH", .Pos = "H", .Reg = 0, .F63 = 0, .F125 = 0.4, .F250 = 2, .F500 = -0.5, .F1000 = -5, .F2000 = -9.3, .F4000 = -19.7, .F8000 = -22.6},
            New Frs With {.Modelo = "PUSH", .Pos = "V", .Reg = 0, .F63 = 0, .F125 = 3.4, .F250 = 2.1, .F500 = -0.6, .F1000 = -8.1, .F2000 = -16.4, .F4000 = -21.9, .F8000 = -24.1},
            New Frs With {.Modelo = "PUSH", .Pos = "H", .Reg = 33, .F63 = 0, .F125 = -0.3, .F250 = 0.6, .F500 = -3, .F1000 = -6.2, .F2000 = -11, .F4000 = -16.3, .F8000 = -21.5},
            New Frs With {.Modelo = "PUSH", .Pos = "V", .Reg = 33, .F63 = 0, .F125 = -3.3, .F250 = -1.1, .F500 = -3.3, .F1000 = -5.5, .F2000 = -9.8, .F4000 = -15.8, .F8000 = -21.3},
            New Frs With {.Modelo = "PUSH", .Pos = "H", .Reg = 66, .F63 = 0, .F125 = 3.8, .F250 = 3, .F500 = -1.6, .F1000 = -8.1, .F2000 = -14.2, .F4000 = -18.9, .F8000 = -23.3},
            New Frs With {.Modelo = "PUSH", .Pos = "V", .Reg = 66, .F63 = 0, .F125 = 0.6, .F250 = 1.4, .F500 = -3, .F1000 = -6.9, .F2000 = -11.3, .F4000 = -15.2, .F8000 = -21.5},
            New Frs With {.Modelo = "PUSH", .Pos = "H", .Reg = 100, .F63 = 0, .F125 = 3.4, .F250 = 3.1, .F500 = -0.5, .F1000 = -8.2, .F2000 = -15.6, .F4000 = -20.9, .F8000 = -23.9},
            New Frs With {.Modelo = "PUSH", .Pos = "V", .Reg = 100, .F63 = 0, .F125 = 2.4, .F250 = 2.5, .F500 = -1.6, .F1000 = -7.2, .F2000 = -13.6, .F4000 = -18.6, .F8000 = -22.7}
                }
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The first match wins. Because Frs is a structure, no match yields a zeroed value rather than
    ''' Nothing.
    ''' </summary>
    Private Function showFrs(model As String, pos As String, reg As Integer) As Frs

        Return listFrs.Find(Function(fr) fr.Modelo = model And fr.Reg = reg And fr.Pos = pos)
    End Function

End Class
End Namespace
