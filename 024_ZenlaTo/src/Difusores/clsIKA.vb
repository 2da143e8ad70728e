' Builds the list of diffuser models of one type from two datasets loaded for the "IKA" key: model
' rows from "MOD" and fitting coefficients from "COE". The constructor loads both datasets and
' sets the limit ranges, and misModelos then adds the code columns, picks the pattern rows for the
' current TIPO and optional NW, and turns each one into a model row. Each row is seeded from the
' inherited input fields (mi*) and matched to exactly one coefficient row. calculoIKA then fills
' in its unknown (zero) values, and only rows that pass lineaValida get a code, description and DC
' text and are added to dtModelos.
Namespace Difusores
Public Class clsIKA
    Inherits clsBaseDif
    Implements IIKA

    ''' <summary>
    ''' Holds only TIPO and NW; ImportRow copies values just for columns whose names match, so other
    ''' columns of the source rows are dropped.
    ''' </summary>
    Protected dtPatron As DataTable
    Protected Coef As New DataSet

    Public Sub New()

        ' "MOD" returns the model dataset and "COE" returns the coefficient dataset; both are read
        ' through Tables(1).
        SLdata = New datos.clsSacaDatosDifusores("IKA")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")

        ' The limits are set here, before any model is computed, and miConteo restarts the count
        ' of accepted rows.
        iniLimites()
        miConteo = 0

    End Sub
    ''' <summary>
    ''' adaptaTable must run first, because nuevalinea writes the x* code columns that it adds.
    ''' </summary>
    Public Overrides Sub misModelos()

        ' DataTable
        ' dtModelos: datos relativos a cada Modelo/serie
        adaptaTable()

        creaPatron()
        llenaTIPOs()

    End Sub
    Private Sub creaPatron()

        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.AcceptChanges()

        ' An NW of zero means every size of the type. For example, TIPO "A" with NW 0 gives "TIPO
        ' = 'A' ", and with NW 200 it also appends " AND NW = 200".
        Dim miFiltro As String = "TIPO = '" & miTIPO & "' " &
                                 If(miNW <> 0, " AND NW = " & miNW, "")

        Dim lineas() As DataRow = Difusores.Tables(1).Select(miFiltro)
        For Each Linea As DataRow In lineas
            dtPatron.ImportRow(Linea)
        Next

    End Sub
    Public Sub llenaTIPOs()

        ' llena el dt de difusores: dtModelos
        For Each Linea As DataRow In dtPatron.Rows
            unIKA(Linea)
        Next

    End Sub
    ''' <summary>
    ''' The new row stays out of dtModelos until it passes lineaValida, so a model with no
    ''' coefficients or with invalid results never shows up or adds to miConteo.
    ''' </summary>
    Private Sub unIKA(linea As DataRow)

        Dim oDatarow As DataRow = nuevalinea(dtModelos)

        oDatarow.Item("TIPO") = linea.Item("TIPO")
        oDatarow.Item("NW") = linea.Item("NW")
        ' Replaces the size segment taken from the _xCodigo template, so the model code carries
        ' the size of this pattern row.
        oDatarow.Item("xNW") = linea.Item("NW")

        ' Zero or several matching coefficient rows both leave the model out.
        Dim linCOE As DataRow = buscaCoe(oDatarow)
        If linCOE Is Nothing Then
            Exit Sub
        End If

        ' The lookup above still used "NO". After the blank, SacaTextoDC treats the row as neither
        ' DV nor AK and uses the connection text.
        If oDatarow.Item("SAK") = "NO" Then
            oDatarow.Item("SAK") = ""
        End If

        ' Los valores de entrada
        ' -----------------------------
        ' Repetir cuatro veces para que las variables fluyan
        For i As Integer = 1 To 4
            ' Each pass fills only fields that are still zero, in a fixed order, so a value found
            ' late in one pass can enable an earlier rule on the next. For example, a cold case
            ' with only TV and VMAX: pass 1 gets X from TV, pass 2 gets VZU from VMAX and X, and
            ' pass 3 gets LWA and APT from VZU.
            calculoIKA(oDatarow, linCOE)
        Next

        ' Codigo, texto, Precio, etc
        ' --------------------------------------------
        If lineaValida(oDatarow) Then

            ' Descripcion rebuilds the text by splitting this code on "-", so no segment may
            ' itself contain "-".
            oDatarow("CODIGO") = CreaCodigo(oDatarow)
            oDatarow("TEXTO") = Descripcion(oDatarow("CODIGO"))
            oDatarow("DC_TEXTO") = SacaTextoDC(oDatarow)

            dtModelos.Rows.Add(oDatarow)
            miConteo += 1

            RowToObject(oDatarow)

        End If

    End Sub
    ''' <summary>
    ''' Seeds a row from the current inputs; a zero there means "unknown" to calculoIKA. _xCodigo
    ''' must have at least seven "-"-separated parts, or the indexing below fails.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

        Dim oDatarow As DataRow = addLin(dtModelos)

        oDatarow("TIPO") = ""
        oDatarow("NW") = 0
        oDatarow("AIRE") = "Z"
        ' Upper-cased so that the "F", "I" and "C" comparisons in calculoIKA and SacaTextoDC
        ' match.
        oDatarow("TEMPERATURA") = miTemperatura.ToString.ToUpper
        oDatarow("COMPUERTA") = miCompuerta
        oDatarow("TECHO") = miTecho
        oDatarow("SAK") = miSak
        oDatarow("VZU") = miVzu
        oDatarow("LWA") = miLwa
        oDatarow("APT") = miAPT
        oDatarow("X") = miX
        oDatarow("Y") = miY
        oDatarow("VMAX") = miVMAX
        oDatarow("ATOH") = miATOH
        oDatarow("ATOK") = miATOK
        oDatarow("XKR") = miXKR
        oDatarow("YH") = miYH
        oDatarow("I") = miI
        oDatarow("TV") = miTV

        oDatarow("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        oDatarow("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
        oDatarow("PRECIO") = 0
        oDatarow("PG") = ""

        Dim unCodigo = _xCodigo.Split("-")
        oDatarow("xTipo") = unCodigo(0)
        oDatarow("xNW") = unCodigo(1)
        oDatarow("xBarniz") = unCodigo(2)
        oDatarow("xProteccion") = unCodigo(3)
        oDatarow("xRegulador") = unCodigo(4)
        oDatarow("xJunta") = unCodigo(5)
        oDatarow("xServoMotor") = unCodigo(6)

        Return oDatarow

    End Function
    ''' <summary>
    ''' Never overwrites a nonzero value; each rule solves one fitted relation for its missing term
    ''' using coefficients from C. Sound follows LWA = f101 + f102·ln(VZU): with f101 = 10, f102 =
    ''' 15 and VZU = 100, LWA = 10 + 15·4.605 ≈ 79. Column names are looked up without regard to
    ''' case, so "f101" and "F204" both resolve.
    ''' </summary>
    Public Sub calculoIKA(ByRef la As DataRow, C As DataRow)

        ' Vzu ->                    Lwa, Apt
        If (la("VZU") = 0) And (la("LWA") <> 0) Then
            ' Inverse of the LWA relation: VZU = exp((LWA − f101) / f102).
            la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - C("f101")) / C("f102")), 0)
        End If
        If (la("VZU") = 0) And (la("APT") <> 0) Then
            ' Inverse of APT = f105·VZU^f106.
            la("VZU") = calGen.miRedondeo((la("APT") / C("f105")) ^ (1 / C("f106")), 0)
        End If

        ' Lwa ->                    Vzu
        If (la("LWA") = 0) And (la("VZU") <> 0) Then
            la("LWA") = calGen.miRedondeo(C("f101") + C("f102") * Math.Log(la("VZU")), 0)
        End If
        ' Apt ->                    Vzu
        If (la("APT") = 0) And (la("VZU") <> 0) Then
            la("APT") = calGen.miRedondeo(C("f105") * la("VZU") ^ C("f106"), 0)
        End If

        ' Temperatura = frio
        If la("TEMPERATURA") = "F" Then
            ' Vzu ->                Vmax, X
            If (la("VZU") = 0) And (la("VMAX") <> 0) And (la("X") <> 0) Then
                la("VZU") = calGen.miRedondeo((la("VMAX") / C("F204") / (C("F201") * la("X") ^ C("F203"))) ^ (1 / C("F202")), 0)
            End If
            ' X ->                  Vzu, Vmax
            If (la("X") = 0) And (la("VZU") <> 0) And (la("VMAX") <> 0) Then
                la("X") = calGen.miRedondeo((la("VMAX") / C("F204") / (C("F201") * la("VZU") ^ C("F202"))) ^ (1 / C("F203")), 2)
            End If
            ' Vmax ->               Vzu, X
            If (la("VMAX") = 0) And (la("VZU") <> 0) And (la("X") <> 0) Then
                la("VMAX") = calGen.miRedondeo(C("F201") * la("VZU") ^ C("F202") * la("X") ^ C("F203") * C("F204"), 2)
            End If

            ' Temperatura = interior
        ElseIf la("TEMPERATURA") = "I" Then
            ' VZU ->                X, VMAX
            If (la("VZU") = 0) And (la("X") <> 0) And (la("VMAX") <> 0) Then
                la("VZU") = calGen.miRedondeo(C("F401") * la("X") ^ C("F402") * la("VMAX") ^ C("F403"), 0)
            End If
            ' X ->                  Vzu, Vmax
            If (la("X") = 0) And (la("VZU") <> 0) And (la("VMAX") <> 0) Then
                la("X") = calGen.miRedondeo((la("VZU") / (C("F401") * la("VMAX") ^ C("F403"))) ^ (1 / C("F402")), 2)
            End If
            ' Vmax ->               Vzu, X
            If (la("VMAX") = 0) And (la("X") <> 0) And (la("VZU") <> 0) Then
                la("VMAX") = calGen.miRedondeo((la("VZU") / (C("F401") * la("X") ^ C("F402"))) ^ (1 / C("F403")), 2)
            End If

            ' Temperatura = calor
        ElseIf (la("TEMPERATURA") = "C") Then
            ' Vzu ->                Yh, Atoh
            If (la("VZU") = 0) And (la("YH") <> 0) And (la("ATOH") <> 0) Then
                la("VZU") = calGen.miRedondeo(C("F301") * la("ATOH") ^ C("F302") * la("YH") ^ C("F303"), 0)
            End If
            ' Yh ->                 Vzu, Atoh
            If (la("YH") = 0) And (la("ATOH") <> 0) And (la("VZU") <> 0) Then
                la("YH") = calGen.miRedondeo((la("VZU") / (C("F301") * la("ATOH") ^ C("F302"))) ^ (1 / C("F303")), 1)
            End If
            ' Atoh ->               Vzu, Yh
            If (la("ATOH") = 0) And (la("VZU") <> 0) And (la("YH") <> 0) Then
                la("ATOH") = calGen.miRedondeo((la("VZU") / (C("F301") * la("YH") ^ C("F303"))) ^ (1 / C("F302")), 1)
            End If

        End If

        ' Tv    -> X
        If (la("TV") = 0) And (la("X") <> 0) Then
            la("TV") = calGen.miRedondeo(C("f501") * la("X") ^ C("f502"), 2)
        End If

        ' X     -> Tv
        If (la("X") = 0) And (la("TV") <> 0) Then
            la("X") = calGen.miRedondeo((la("TV") / C("f501")) ^ (1 / C("f502")), 2)
        End If

        ' I     -> X
        If (la("I") = 0) And (la("X") <> 0) Then
            la("I") = calGen.miRedondeo(C("f601") * la("X") ^ C("f602"), 2)
        End If

        ' X     -> I
        If (la("X") = 0) And (la("I") <> 0) Then
            la("X") = calGen.miRedondeo((la("I") / C("f601")) ^ (1 / C("f602")), 2)
        End If

    End Sub
    ''' <summary>
    ''' Matches on type, size, SAK, COMPUERTA (unquoted, so compared as a number) and TECHO. Only a
    ''' single unique match is returned; anything else gives Nothing.
    ''' </summary>
    Public Function buscaCoe(linACT As DataRow) As DataRow

        Dim miFiltro As String = "TIPO ='" & linACT("TIPO") & "'" &
                            " AND NW=" & linACT("NW") &
                            " AND SAK ='" & linACT("SAK") & "'" &
                            " AND COMPUERTA =" & linACT("COMPUERTA") &
                            " AND TECHO ='" & linACT("TECHO") & "'"

        Dim lineas() As DataRow = Coef.Tables(1).Select(miFiltro)

        If lineas.Length = 1 Then
            buscaCoe = lineas(0)
        Else
            buscaCoe = Nothing
        End If

    End Function
    ''' <summary>
    ''' Each array holds a pair of values and is copied into the inherited field of the same name.
    ''' </summary>
    Public Sub iniLimites()

        Dim VZULim() As Integer = {150, 6000}
        Dim AptLim() As Integer = {0, 200}
        Dim LwaLim() As Integer = {0, 65}
        Dim XLim() As Double = {0.5, 15.0}
        Dim YLim() As Double = {0.5, 20.0}
        Dim VmaxLim() As Double = {0.1, 2.0}

        Dim AthLim() As Double = {5.0, 30.0}
        Dim AtkLim() As Double = {5.0, 30.0}
        Dim XkrLim() As Double = {0.0, 0.0}
        Dim YhLim() As Double = {2.0, 20.0}
        Dim ILim() As Double = {1.0, 45.0}
        Dim TvLim() As Double = {0.01, 0.7}

        Me.VZULim = VZULim
        Me.AptLim = AptLim
        Me.LwaLim = LwaLim
        Me.XLim = XLim
        Me.YLim = YLim
        Me.VmaxLim = VmaxLim

        Me.AthLim = AthLim
        Me.AtkLim = AtkLim
        Me.XkrLim = XkrLim
        Me.YhLim = YhLim
        Me.ILim = ILim
        Me.TvLim = TvLim

    End Sub
    ''' <summary>
    ''' The seven string columns added here hold the code segments, in the order that CreaCodigo and
    ''' Descripcion use.
    ''' </summary>
    Private Sub adaptaTable()

        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xProteccion", GetType(String))
        dtModelos.Columns.Add("xRegulador", GetType(String))
        dtModelos.Columns.Add("xJunta", GetType(String))
        dtModelos.Columns.Add("xServoMotor", GetType(String))
        dtModelos.AcceptChanges()

    End Sub
    ''' <summary>
    ''' For example, segments A, 200, B, P, R, J and S give "A-200-B-P-R-J-S".
    ''' </summary>
    Protected Overrides Function CreaCodigo(L As DataRow) As String

        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}", L("xTipo"), L("xNW"), L("xBarniz"), L("xProteccion"), L("xRegulador"), L("xJunta"), L("xServoMotor"))

    End Function
    Public Overrides Function Descripcion(codigo As String) As String Implements IIKA.Descripcion

        ' The positions match CreaCodigo: segment 0 is looked up as TIPO, segment 1 as NW, and so
        ' on up to SERVOMOTOR.
        Dim unCodigo = codigo.Split("-")

        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6}",
                             busTexto("TIPO", unCodigo(0)),
                             busTexto("NW", unCodigo(1)),
                             busTexto("BARNIZ", unCodigo(2)),
                             busTexto("PROTECCION", unCodigo(3)),
                             busTexto("REGULADOR", unCodigo(4)),
                             busTexto("JUNTA", unCodigo(5)),
                             busTexto("SERVOMOTOR", unCodigo(6)))

    End Function
    ''' <summary>
    ''' DV fills the [tpc] placeholder of the "--" template with COMPUERTA, and AK looks up its text
    ''' by COMPUERTA. Any other SAK gives the straight connection when COMPUERTA is "100" and the
    ''' elbow otherwise. The ceiling text is appended only for cold ("F") rows.
    ''' </summary>
    Protected Overrides Function SacaTextoDC(L As DataRow) As String

        Dim Textocc, Textotecho As String

        If L("SAK") = "DV" Then
            Textocc = busTexto("DC_COMPUERTA", "--").Replace("[tpc]", L("COMPUERTA"))
        ElseIf L("SAK") = "AK" Then
            Textocc = busTexto("DC_COMPUERTA", L("COMPUERTA"))
        Else
            Textocc = If(L("COMPUERTA") = "100", busTexto("DC_CONEXION", "RECTA"), busTexto("DC_CONEXION", "CODO"))
        End If

        Textotecho = If(L("TEMPERATURA") = "F", " | " & busTexto("DC_TECHO", L("TECHO")), "")

        SacaTextoDC = String.Format("{0}{1}", Textocc, Textotecho)

    End Function

End Class
End Namespace
