' Generates KWB diffuser selections. The constructor loads the "KWB" model and coefficient
' datasets and sets the valid ranges, and it must run before misModelos because Difusores and Coef
' come from it. misModelos filters the model catalogue into dtPatron by the requested type, width
' and slot counts. For each pattern row, unKWB seeds a result row from the user's inputs, finds
' its single matching coefficient row and repeatedly solves the empirical formulas to fill
' whatever values were left at zero. Rows that pass lineaValida are appended to dtModelos and
' counted in miConteo.
Imports BELVOVIA.Calculators.Extensions
Imports ZenlaTo.Difusores.datos

Namespace Difusores
Public Class clsKWB
    Inherits clsBaseDif

    '    Se procede a preparar la tabla **patron** 
    'Esta tabla contendrá todas las combinaciones con los parámetros indicados.
    '
    'Esta tabla no se publicará (se destruirá al salir del objeto).


    Protected dtPatron As DataTable

    ''' <summary>
    ''' Replaced in the constructor by the coefficient dataset; buscaCoe reads its second table.
    ''' </summary>
    Protected Coef As New DataSet

    Public Overrides Sub misModelos()
        dtModelos.Rows.Clear()
        listDifusores.Clear()
        miConteo = 0
        Call creaPatron()
        Call llenaTIPOs()

    End Sub

    Public Sub New()

        SLdata = New datos.clsSacaDatosDifusores("KWB")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        Call iniLimites()
        miConteo = 0
    End Sub

    Private Sub creaPatron()

        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.Columns.Add("RANURAS", GetType(Integer))
        dtPatron.AcceptChanges()

        ' Zero NW means any width; for example TIPO KWB-D, NW 1000 and slots {1,2} give "TIPO =
        ' 'KWB-D'  AND NW = 1000 AND (RANURAS = 1 OR RANURAS = 2)".
        Dim sFiltro As String = "TIPO = '" & miTIPO & "' " & If(miNW <> 0, " AND NW = " & miNW, "")

        If miRanuras.Count > 0 Then
            sFiltro += " AND ("
            For i As Integer = 0 To miRanuras.Count - 1
                sFiltro += "RANURAS = " & CInt(miRanuras.Item(i)) & If(i < miRanuras.Count - 1, " OR ", "")
            Next
            sFiltro += ")"
        End If

        For Each laLinea As DataRow In Difusores.Tables(1).Select(sFiltro)
            ' ImportRow copies the values of the columns shared with dtPatron, so the other
            ' catalogue columns are dropped.
            dtPatron.ImportRow(laLinea)
        Next

    End Sub

    Public Sub llenaTIPOs()

        For Each linea As DataRow In dtPatron.Rows

            Call unKWB(linea)

        Next

    End Sub

    Private Sub unKWB(linea As DataRow)

        Dim mliLinea As DataRow = Me.nuevalinea(dtModelos)
        mliLinea("TIPO") = linea("TIPO")
        mliLinea("NW") = linea("NW")
        mliLinea("RANURAS") = linea("RANURAS")
        Dim micoe As DataRow = buscaCoe(mliLinea)
        ' A model with no coefficient row, or with several, is skipped without being added to
        ' dtModelos.
        If micoe Is Nothing Then Exit Sub

        ' Each pass only fills fields still at zero, so repeating lets a value derived late in one
        ' pass (for example VZU from VMAX) feed the earlier formulas (LWA, APT) on the next pass.
        For index As Integer = 1 To 4
            calculoKWB(mliLinea, micoe)
        Next

        If Me.lineaValida(mliLinea) Then

            dtModelos.Rows.Add(mliLinea)
            miConteo += 1

        End If

    End Sub
#Region "nuevalinea(ref dtModelos As DataTable) As DataRow"
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

        Dim laLinea As DataRow = Me.addLin(dtModelos)
        laLinea("TIPO") = ""
        laLinea("NW") = 0
        ' An empty air setting is stored as "Z", which buscaCoe then matches on AIRE; zero in a
        ' numeric field marks it as unknown for calculoKWB.
        laLinea("AIRE") = If(miAire = "", "Z", miAire)
        laLinea("LAMAS") = miLama
        laLinea("RANURAS") = 0
        laLinea("TECHO") = miTecho
        laLinea("OPCIONES") = miOpc
        laLinea("VZU") = miVzu
        laLinea("LWA") = miLwa
        laLinea("APT") = miAPT
        laLinea("X") = miX
        laLinea("Y") = miY
        laLinea("VMAX") = miVMAX
        laLinea("ATOH") = miATOH
        laLinea("ATOK") = miATOK
        laLinea("XKR") = miXKR
        laLinea("YH") = miYH
        laLinea("I") = miI
        laLinea("TV") = miTV
        laLinea("PRECIO") = 0
        laLinea("PG") = ""

        Return laLinea

    End Function
#End Region

    Public Sub calculoKWB(ByRef la As DataRow, c As DataRow)

        Dim factorR As Double = 1.0
        Dim FactorX As Double = 1.0

        'Cálculo inicial de las velocidades.
        If la("TIPO").ToString = "KWB-KL" OrElse la("TIPO").ToString = "KWB-S" OrElse
            (la("TIPO").ToString = "KWB-D" And CInt(la("RANURAS")) = 2) Then

            ' VZU is scaled to a 1000 width basis: with NW 500, factorR is 2 and FactorX 0.5, so
            ' the formulas take VZU*2 and volumes solved from them are multiplied back by 0.5.
            factorR = (Math.Round((1000 / la("NW")), 2))
            FactorX = (Math.Round((la("NW") / 1000), 2))

        End If

        If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo((Math.Exp(CDbl((la("LWA") - c("f101")) / c("f102")))) * FactorX, 0)
        If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo(CDbl(la("APT") / c("f105")) ^ CDbl(1 / c("f106")) * FactorX, 0)

        ' LWA = f101 + f102*ln(VZU*factorR), and the VZU line above is its inverse,
        ' exp((LWA-f101)/f102)*FactorX; APT follows f105*(VZU*factorR)^f106 the same way.
        If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo(c("f101") + c("f102") * Math.Log(la("VZU") * factorR), 0)
        If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo(c("f105") * (CDbl(la("VZU") * factorR) ^ CDbl(c("f106"))), 0)

        ' Throw, jet and induction formulas are skipped when AIRE is "A"; otherwise the factors
        ' are reset, with two-slot KWB-D using fixed 0.5 and 2 instead of the width-based values.
        If Not la("AIRE") = "A" Then 'se obvia si la("AIRE")="A"

            If la("TIPO").ToString = "KWB-KL" Or la("TIPO").ToString = "KWB-S" Then

                factorR = (Math.Round((1000 / la("NW")), 2))
                FactorX = (Math.Round((la("NW") / 1000), 2))

            Else

                factorR = 1.0
                FactorX = 1.0

            End If

            If la("TIPO").ToString = "KWB-D" AndAlso CInt(la("RANURAS")) = 1 Then

                factorR = 1.0
                FactorX = 1.0

            ElseIf la("TIPO").ToString = "KWB-D" AndAlso CInt(la("RANURAS")) = 2 Then

                factorR = 0.5
                FactorX = 2 / 1.0

            End If
            ' VMAX = f201*(VZU*factorR)^f202*X^f203; the next two lines solve the same relation
            ' for VZU or X.
            If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then la("VMAX") = calGen.miRedondeo(c("f201") * (CDbl(la("VZU") * factorR) ^ CDbl(c("f202"))) * (CDbl(la("X")) ^ CDbl(c("f203"))), 2)
            If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then la("VZU") = calGen.miRedondeo(CDbl(la("VMAX") / (c("f201") * (CDbl(la("X")) ^ CDbl(c("f203"))))) ^ CDbl(1 / (c("f202"))) * FactorX, 0)
            If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then la("X") = calGen.miRedondeo((CDbl(la("VMAX") / (c("f201") * (CDbl(la("VZU") * factorR) ^ CDbl(c("f202"))))) ^ CDbl(1 / (c("f203")))), 2)

            ' XKR = f301*ATOK^f302*(VZU*factorR)^f303, solved below for VZU or ATOK when one of
            ' them is missing.
            If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then la("XKR") = calGen.miRedondeo(c("f301") * (CDbl(la("ATOK")) ^ CDbl(c("f302"))) * (CDbl(la("VZU") * factorR) ^ CDbl(c("f303"))), 2)
            If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then la("VZU") = calGen.miRedondeo((CDbl(la("XKR") / (c("f301") * (CDbl(la("ATOK")) ^ CDbl(c("f302"))))) ^ CDbl(1 / (c("f303")))) * FactorX, 0)

            If la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then la("ATOK") = calGen.miRedondeo((CDbl(la("XKR") / (c("f301") * (CDbl(la("VZU") * factorR) ^ CDbl(c("f303"))))) ^ CDbl(1 / (c("f302")))), 1)

            If la("I") = 0 And la("X") <> 0 Then la("I") = calGen.miRedondeo(c("F501") * (la("X") ^ (c("F502"))), 1)
            If la("X") = 0 And la("I") <> 0 Then la("X") = calGen.miRedondeo((la("I") / c("F501")) ^ (1 / c("F502")), 2)

            If la("TV") = 0 And la("X") <> 0 Then la("TV") = calGen.miRedondeo(c("F401") * (la("X") ^ (c("F402"))), 2)
            If la("X") = 0 And la("TV") <> 0 Then la("X") = calGen.miRedondeo((la("TV") / c("F401")) ^ (1 / c("F402")), 2)


        End If

    End Sub

    Public Function buscaCoe(linACT As DataRow) As DataRow

        ' KWB-D coefficients also depend on the slot count and KWB-S coefficients on the blade
        ' setting; other types match on type, width and air only.
        Dim M As String = "TIPO ='" & linACT("TIPO") & "' AND NW =" & linACT("NW") & " AND AIRE ='" & linACT("AIRE") & "'"
        If linACT("TIPO") = "KWB-D" Then
            M &= " AND RANURAS =" & linACT("RANURAS")
        ElseIf linACT("TIPO") = "KWB-S" Then
            M &= " AND LAMAS ='" & linACT("LAMAS") & "' "
        End If

        Dim RR() As DataRow = Coef.Tables(1).Select(M)

        ' Exactly one match is required; none or several both return Nothing.
        If RR.Length = 1 Then
            Return RR(0)
        Else
            Return Nothing
        End If

    End Function

    Public Sub iniLimites()

        ' Each pair holds the lower and upper bound for its field; Y, ATH and YH get two-element
        ' arrays left at zero.
        Dim _VZULim() As Integer = {40, 700}
        Dim _AptLim() As Integer = {0, 200}
        Dim _LwaLim() As Integer = {0, 65}
        Dim _XLim() As Double = {1, 10}
        Dim _YLim(1) As Double
        Dim _VmaxLim() As Double = {0.1, 1}
        Dim _AthLim(1) As Double
        Dim _AtkLim() As Double = {4, 12}
        Dim _XkrLim() As Double = {1, 30}
        Dim _YhLim(1) As Double
        Dim _ILim() As Double = {3, 36}
        Dim _TvLim() As Double = {0.04, 0.3}

        Me.VZULim = _VZULim
        Me.AptLim = _AptLim
        Me.LwaLim = _LwaLim
        Me.XLim = _XLim
        Me.YLim = _YLim
        Me.VmaxLim = _VmaxLim
        Me.AthLim = _AthLim
        Me.AtkLim = _AtkLim
        Me.XkrLim = _XkrLim
        Me.YhLim = _YhLim
        Me.ILim = _ILim
        Me.TvLim = _TvLim

    End Sub

End Class

End Namespace
