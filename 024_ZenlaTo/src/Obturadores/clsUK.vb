' Builds the list of UK-type models from the sizes in the loaded model data, whose rows are
' filtered by the H and B criteria. Each result row takes the user's input values, fills missing
' airflow, face velocity, sound power and pressure drop from UK coefficients, and is kept only if
' it passes validation. The constructor loads the model data and limits. misModelos then loads the
' coefficients before creaPatron filters and llenaTIPOs computes, all sharing inherited fields.
Imports ZenlaTo.datos
Namespace Obturadores
Public Class clsUK
    Inherits clsBaseObtura


#Region " defino variables "
    Protected dtPatron As DataTable
    Protected Coef As New DataSet
#End Region


    Public Sub New()
        MyBase.New()
        SLdata = New clsSacaDatosObturadores("UK")
        Obturadores = SLdata.sacaDatos("MOD")

        iniLimites()
    End Sub

    ''' <summary>
    ''' Clears the count and the result rows so each call rebuilds the list from scratch.
    ''' </summary>
    Public Sub misModelos()
        miConteo = 0
        dtModelos.Rows.Clear()
        Coef = SLdata.sacaDatos("COE")
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("H", GetType(Integer))
        dtPatron.Columns.Add("B", GetType(Integer))
        dtPatron.AcceptChanges()

        Dim sqlText As String = ""

        ' A zero H or B adds no condition. miHx and miBx pick =, <= or >= (0, 1, 2), and any other
        ' value adds nothing, so miH=345 with miHx=1 gives "TIPO = 'UK' AND H <= 345".
        sqlText += "TIPO = 'UK'"

        If Not miH = 0 Then
            Select Case miHx
                Case 0 '"H ="
                    sqlText += " AND H = " & CStr(miH)
                Case 1 '"H <="
                    sqlText += " AND H <= " & CStr(miH)
                Case 2 '"H >="
                    sqlText += " AND H >= " & CStr(miH)
            End Select
        End If

        If Not miB = 0 Then
            Select Case miBx
                Case 0 '"B ="
                    sqlText += " AND B = " & CStr(miB)
                Case 1 '"B <="
                    sqlText += " AND B <= " & CStr(miB)
                Case 2 '"B >="
                    sqlText += " AND B >= " & CStr(miB)
            End Select
        End If

        ' ImportRow copies only the TIPO, H and B values into the pattern table.
        For Each tb As DataRow In Obturadores.Tables(1).Select(sqlText)
            dtPatron.ImportRow(tb)
        Next

    End Sub

    Public Sub llenaTIPOs()
        For Each row_ As DataRow In dtPatron.Rows
            unLK(row_)
        Next
    End Sub
    Private Sub unLK(ByVal linea As DataRow)
        Dim la As DataRow
        Dim co As DataRow
        Dim i As Integer
        la = nuevalinea(dtModelos)
        With la
            ' TIPO comes from miTIPO, not from the pattern row.
            .Item("TIPO") = miTIPO

            .Item("H") = linea("H")
            .Item("B") = linea("B")

            ' buscaCoe ignores the row it is given and returns Nothing unless exactly one UK
            ' coefficient row exists.
            co = buscaCoe(la)
        End With
        ' Four passes let values found late in one pass feed earlier formulas. If only LWA is
        ' given, the first pass derives VSTIRN from it, and VZU is filled from that VSTIRN on the
        ' second pass.
        For i = 1 To 4
            calculoLK(la, co)
        Next
        If lineaValida(la) Then
            dtModelos.Rows.Add(la)
            miConteo += 1
        End If
    End Sub


    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim la As DataRow = dtModelos.NewRow

        la.Item("TIPO") = ""


        la.Item("H") = 0
        la.Item("B") = 0

        ' A blank air value falls back to "Z".
        la.Item("AIRE") = If(miAire = "", "Z", miAire)
        la.Item("VZU") = miVzu
        la.Item("VSTIRN") = miVSTIRN
        la.Item("VLECK") = miVleck

        la.Item("VZU") = miVzu
        la.Item("LWA") = miLwa

        la.Item("APT") = miAPT

        la.Item("X") = miX
        la.Item("Y") = miY

        la.Item("VMAX") = miVMAX
        la.Item("ATOH") = miATOH
        la.Item("ATOK") = miATOK

        la.Item("XKR") = miXKR
        la.Item("YH") = miYH

        la.Item("I") = miI
        la.Item("TV") = miTV

        la.Item("PRECIO") = 0
        la.Item("PG") = ""


        Return la
    End Function

    Public Sub calculoLK(ByRef la As DataRow, ByVal C As DataRow)
        Dim seccion As Double

        ' B and H are in mm, so B=600 and H=345 give 0.207 m² × 3600 = 745.2. VZU=1500 then yields
        ' VSTIRN 1500/745.2 ≈ 2.0.
        seccion = (la("B") * la("H") / 1000000) * 3600

        'VSTIRN=VZU/seccion
        If (la("VSTIRN") = 0 And la("VZU") <> 0) Then
            la("VSTIRN") = calGen.miRedondeo(la("VZU") / seccion, 1)
        End If

        'VZU=VSTIRN*seccion
        If (la("VZU") = 0 And la("VSTIRN") <> 0) Then
            la("VZU") = calGen.miRedondeo(la("VSTIRN") * seccion, 0)
        End If

        Dim W61 As Double
        ' Size term added to the sound power: f199 plus f198 times the log of the face area in m².
        W61 = C("f199") + C("f198") * Math.Log((la("H") * la("B") / 1000000))


        If (la("VSTIRN") = 0 And la("LWA") <> 0) Then
            ' Inverse of the LWA formula below.
            la("VSTIRN") = calGen.miRedondeo(Math.Exp(((la("LWA") - W61) - C("f101")) / C("f102")), 1)
        End If

        If (la("VSTIRN") = 0 And la("APT") <> 0) Then
            ' Inverse of APT = f105 · VSTIRN^f106.
            la("VSTIRN") = calGen.miRedondeo(CDbl(la("APT") / C("f105")) ^ CDbl(1 / C("f106")), 1)
        End If

        If (la("LWA") = 0 And la("VSTIRN") <> 0) Then
            la("LWA") = calGen.miRedondeo(C("f101") + C("f102") * Math.Log(la("VSTIRN")) + W61, 0)
        End If

        If (la("APT") = 0 And la("VSTIRN") <> 0) Then
            la("APT") = calGen.miRedondeo(C("f105") * CDbl(la("VSTIRN")) ^ CDbl(C("f106")), 0)
        End If


    End Sub

    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
        Dim qu As String = "TIPO ='UK'"

        Dim co() As DataRow
        co = Coef.Tables(1).Select(qu)
        If co.Length = 1 Then
            buscaCoe = co(0)
        Else
            buscaCoe = Nothing
        End If
    End Function

    Public Sub iniLimites()
        ' Each limit is a two-element array. Every limit assigned from ceros points to the same
        ' zeroed array.
        VZULim = {375, 17500}
        VSTIRNLim = {1, 6}

        AptLim = {19, 50}

        LwaLim = {3, 60}

        Dim ceros(1) As Double

        VLECKLim = {0, 0}

        XLim = ceros
        YLim = ceros
        VmaxLim = ceros
        AthLim = ceros
        AtkLim = ceros
        XkrLim = ceros
        YhLim = ceros
        ILim = ceros
        TvLim = ceros

    End Sub
    ''' <summary>
    ''' Fixed base widths in mm, whatever tipo is given. The leading "0" is part of the list.
    ''' </summary>
    Default Public Overloads ReadOnly Property Bases(ByVal tipo As String) As String()
        Get
            Return {"0", "400", "500", "600", "800", "900", "1000"}
        End Get
    End Property
    Public ReadOnly Property Alturas(ByVal tipo As String) As String()
        Get
            Alturas = {"0", "260", "345", "425", "510", "675", "760", "840", "1005"}
        End Get
    End Property
End Class
End Namespace
