Imports MathNet.Numerics
Imports ZenlaTo.SLhelpers
Imports ZenlaTo.Difusores
Imports ZenlaTo.Difusores.datos
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.VisualBasic.CompilerServices
Imports BELVOVIA.Calculators.Extensions

Namespace Difusores
Public Class clsDQJSLC
    Inherits clsBaseDif
    Implements IDQJSLC
#Region "propiedades"

    Protected dtPatron As DataTable 'filas del modelo actual

    ''' <summary>
    ''' The constructor replaces this empty instance with the loaded COE data, and buscaCoe reads
    ''' its second table.
    ''' </summary>
    Protected Coef As New DataSet

#End Region

    ''' <summary>
    ''' Loads both datasets and the validity ranges before any model search, and starts miConteo at
    ''' zero for this instance.
    ''' </summary>
    Public Sub New()
        SLdata = New datos.clsSacaDatosDifusores("DQJSLC")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")

        iniLimites()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' The order is required: the x columns must exist before llenaTIPOs expands the rows that
    ''' creaPatron selected.
    ''' </summary>
    Public Overrides Sub misModelos()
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
        'aqui criterio de seleccion de filas de los modelos

        Dim strTabla = "TIPO = 'DQJSLC' " &
            If(miNW <> 0, " AND NW = " & miNW, "") &
            " AND VENA = '" & miVena & "'"

        ' Keeps only DQJSLC rows with the selected VENA; an NW of zero adds no size condition, so
        ' miNW = 0 keeps every NW for that VENA.
        Dim ss As DataRow()
        ss = Difusores.Tables(1).Select(strTabla)

        ' Rows are copied into the four-column pattern table, so later steps read only TIPO, NW,
        ' LAMAS and VENA from them.
        For Each miselect As DataRow In ss
            dtPatron.ImportRow(miselect)
        Next
    End Sub

    Private Sub llenaTIPOs()
        listDifusores.Clear()
        For Each l As DataRow In dtPatron.Rows
            unDQJ(l)
        Next
    End Sub

    ''' <summary>
    ''' Defaults come from the current selection, and the pattern row then overrides NW, xNW and
    ''' LAMAS.
    ''' </summary>
    Private Sub unDQJ(ByVal linea As DataRow)


        Dim la As DataRow = nuevalinea(dtModelos)
        la("TIPO") = linea("TIPO")
        la("NW") = linea("NW")
        la("xNW") = linea("NW")
        la("LAMAS") = linea("VENA")
        'Coeficientes
        Dim C As DataRow
        ' The lookup runs before SAK is rewritten below, so the raw selection value is matched
        ' against PLENUM.
        C = buscaCoe(la)
        ' Without exactly one coefficient record, the pattern row gives no result and is not
        ' counted.
        If C Is Nothing Then Exit Sub
        'calculando el DQJSLC

        la("SAK") = If(la("SAK").Equals("SI"), "SRK-Z", "")
        ' Each pass fills values only from ones already known, in a fixed order, so chains need
        ' several passes: given only TV and VMAX, pass one derives X from TV, pass two derives VZU
        ' from VMAX and X, and pass three derives LWA and APT from VZU.
        For i As Integer = 1 To 4
            calculoDQJ(la, C)
        Next

        If lineaValida(la) Then
            la("CODIGO") = CreaCodigo(la)
            la("TEXTO") = Descripcion(la("CODIGO"))
            ' A COMPUERTA of "-" leaves DC_TEXTO empty instead of looking it up.
            la("DC_TEXTO") = If(la("COMPUERTA").Equals("-"),
                                "",
                                sacaTextoDC(la))

            dtModelos.Rows.Add(la)
            miConteo += 1
            RowToObject(la)
        End If
    End Sub

    ''' <summary>
    ''' Every measured field starts from the current selection values, and a zero marks a value that
    ''' calculoDQJ must derive.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

        Dim la As DataRow = addLin(dtModelos)

        la("TIPO") = ""
        la("NW") = 0

        la("AIRE") = If(miAire = "", "Z", miAire)
        la("COMPUERTA") = miCompuerta
        la("LAMAS") = miVena
        la("SAK") = miSak
        la("VZU") = miVzu
        la("LWA") = miLwa
        la("APT") = miAPT
        la("X") = miX
        la("Y") = miY
        la("VMAX") = miVMAX
        la("ATOH") = miATOH
        la("ATOK") = miATOK
        la("XKR") = miXKR
        la("YH") = miYH
        la("I") = miI
        la("TV") = miTV
        la("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        la("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
        la("PRECIO") = 0
        la("PG") = ""

        ' _xCodigo needs at least ten dash-separated parts, in the order CreaCodigo joins them;
        ' with fewer, the indexing below throws.
        Dim s() As String = _xCodigo.Split("-")
        la("xTipo") = s(0)
        la("xAire") = s(1)
        la("xNW") = s(2)
        la("xMaterial") = s(3)
        la("xBarniz") = s(4)
        la("xLamasColor") = s(5)
        la("xVenaAire") = s(6)
        la("xMontaje") = s(7)
        la("xCubierta") = s(8)
        la("xRegulador") = s(9)

        Return la
    End Function

    ''' <summary>
    ''' Uses LWA = f101 + f102·ln(VZU), APT = f105·VZU^f106, VMAX = f201·VZU^f203·X^f202·f299, XKR =
    ''' f301·ATOK^f303·VZU^f302·f399, TV = F401·X^F402·F403 and I = F501·X^F502·F503, and each step
    ''' solves one of these for its single zero term. For example, with f101 = 10, f102 = 8 and VZU
    ''' = 100, LWA = 10 + 8·4.605 = 46.8, which rounds to 47.
    ''' </summary>
    Private Sub calculoDQJ(ByRef la As DataRow, ByVal C As DataRow)

        ' 50<Vzu<1500
        ' 0<Apt<200
        ' 0<Lwa<65

        If la("VZU") = 0 And la("LWA") <> 0 Then
            'calculo del VZU desde LWA
            la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - C("f101")) / C("f102")), 0)
        End If

        ' Runs only when LWA did not already give VZU, so LWA takes precedence when both LWA and
        ' APT are set.
        If la("VZU") = 0 And la("APT") <> 0 Then
            'calculo del VZU desde APT
            la("VZU") = calGen.miRedondeo(Math.Pow(la("APT") / C("f105"), 1 / C("f106")), 0)
        End If

        ' Once VZU is known, LWA and APT are filled from it, even when VZU itself came from the
        ' other one.
        If la("LWA") = 0 And la("VZU") <> 0 Then
            'calculo del LWA
            la("LWA") = calGen.miRedondeo(C("f101") + C("f102") * Math.Log(la("VZU")), 0)
        End If

        If la("APT") = 0 And la("VZU") <> 0 Then
            'calculo del APT
            la("APT") = calGen.miRedondeo(C("f105") * Math.Pow(la("VZU"), C("f106")), 0)
        End If

        ' 0.3<X<10

        If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
            'calculo del VZU
            la("VZU") = calGen.miRedondeo((la("VMAX") / C("f299") / (C("f201") * la("X") ^ C("f202"))) ^ (1 / C("f203")), 0)
        End If

        If la("X") = 0 And la("VMAX") <> 0 And la("VZU") <> 0 Then
            'calculo del X
            la("X") = calGen.miRedondeo((la("VMAX") / C("f299") / (C("f201") * la("VZU") ^ C("f203"))) ^ (1 / C("f202")), 2)
        End If

        If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
            'calculo del VMAX
            la("VMAX") = calGen.miRedondeo(C("f201") * (la("VZU") ^ C("f203")) * (la("X") ^ C("f202")) * C("f299"), 2)
        End If

        ' 4<ATOK<14

        If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
            'calculo del VZU
            la("VZU") = calGen.miRedondeo((la("XKR") / C("f399") / (C("f301") * la("ATOK") ^ C("f303"))) ^ (1 / C("f302")), 2)
        End If

        ' XKR needs ATOK as well as VZU; if both XKR and ATOK are zero, neither can be derived.
        If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then
            'calculo del XKR
            la("XKR") = calGen.miRedondeo(C("f301") * (la("ATOK") ^ C("f303")) * (la("VZU") ^ C("f302")) * C("f399"), 2)
        End If

        If la("ATOK") = 0 And la("XKR") <> 0 And la("VZU") <> 0 Then
            'calculo del ATOK
            la("ATOK") = calGen.miRedondeo((la("XKR") / C("f399") / (C("f301") * la("VZU") ^ C("f302"))) ^ (1 / C("f303")), 0)
        End If

        ' 0.6<Xkr<4

        'TV

        If la("TV") = 0 And la("X") <> 0 Then
            'calculo del TV
            la("TV") = calGen.miRedondeo(C("F401") * (la("X") ^ C("F402")) * C("F403"), 2)
        End If

        ' X comes from TV only when VMAX with VZU did not give it earlier; later passes then use
        ' this X for VZU and VMAX.
        If la("X") = 0 And la("TV") <> 0 Then
            'calculo del X desde TV
            la("X") = calGen.miRedondeo((la("TV") / (C("F401") * C("F403"))) ^ (1 / C("F402")), 2)
        End If

        'I


        If la("I") = 0 And la("X") <> 0 Then
            'calculo del I
            la("I") = calGen.miRedondeo(C("F501") * (la("X") ^ C("F502")) * C("F503"), 2)
        End If

        If la("X") = 0 And la("I") <> 0 Then
            'calculo del X desde I
            la("X") = calGen.miRedondeo((la("I") / (C("F501") * C("F503"))) ^ (1 / C("F502")), 2)
        End If

    End Sub

    ''' <summary>
    ''' The match must be unique across NW, PLENUM, COMPUERTA and VENA; zero matches or several
    ''' matches return Nothing.
    ''' </summary>
    Private Function buscaCoe(linACT As DataRow) As DataRow

        'Busca coeficientes
        Dim stCoe As String = "TIPO = 'DQJSLC' AND NW=" & linACT("NW") & " AND PLENUM ='" & linACT("SAK") & "' AND COMPUERTA ='" & linACT("COMPUERTA") & "' AND VENA ='" & linACT("LAMAS") & "'"
        Dim ss = Coef.Tables(1).Select(stCoe)
        Return If(ss.Length = 1, ss(0), Nothing)

    End Function

    ''' <summary>
    ''' Each pair is a lower and an upper bound, for example VZU from 50 to 1500 as noted in
    ''' calculoDQJ.
    ''' </summary>
    Private Sub iniLimites()
        VZULim = {50, 1500}
        AptLim = {0, 200}
        LwaLim = {0, 65}
        XLim = {0.3, 10.0}
        YLim = {0, 0}
        VmaxLim = {0.1, 1.0}
        AthLim = {0, 0}
        AtkLim = {4.0, 14.0}
        XkrLim = {0.6, 4.0}
        YhLim = {0, 0}
        ILim = {1.0, 50.0}
        TvLim = {0.01, 0.5}

    End Sub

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
        dtModelos.Columns.Add("xRegulador", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Joins the parts in the order nuevalinea split them, so the pattern NW written into xNW
    ''' appears in the third slot.
    ''' </summary>
    Protected Overloads Overrides Function CreaCodigo(l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}",
                             l("xTipo"),
                             l("xAire"),
                             l("xNW"),
                             l("xMaterial"),
                             l("xBarniz"),
                             l("xLamasColor"),
                             l("xVenaAire"),
                             l("xMontaje"),
                             l("xCubierta"),
                             l("xRegulador")
                            )
    End Function

    Protected Overridable Overloads Function sacaTextoDC(l As DataRow) As String
        Return String.Format("{0}", busTexto("DC_COMPUERTA", l("COMPUERTA")))
    End Function

    ''' <summary>
    ''' Reverses CreaCodigo: each dash-separated part is translated by busTexto under its own
    ''' category, and the ten texts are joined with pipes; a code with fewer than ten parts throws.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String Implements IDQJSLC.Descripcion
        Dim s() As String
        s = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8}| {9}",
                             busTexto("TIPO", s(0)),
                             busTexto("AIRE", s(1)),
                             busTexto("NW", s(2)),
                             busTexto("MATERIAL", s(3)),
                             busTexto("BARNIZ", s(4)),
                             busTexto("COLORLAMAS", s(5)),
                             busTexto("VENAAIRE", s(6)),
                             busTexto("MONTAJE", s(7)),
                             busTexto("CUBIERTA", s(8)),
                             busTexto("REGULADOR", s(9))
                            )
    End Function

End Class
End Namespace
