' Picks the QA diffuser models that match the current filter values, works out the missing
' airflow, pressure, sound, throw and velocity figures for each, and adds the valid ones to
' dtModelos. The constructor loads the model and coefficient datasets, the noise offsets and the
' limits. misModelos then adds the x code columns, builds dtPatron from the catalogue, and sends
' each pattern row through unQA. unQA seeds a row, looks up its coefficients, runs calculoQA four
' times, and for rows that pass validation fills the octave bands, the code and the text.
' adaptaTable must run before nuevalinea, because nuevalinea writes the x columns.
Imports System.Linq
Imports ZenlaTo.Difusores
Imports ZenlaTo.Difusores.COM
Imports ZenlaTo.Difusores.datos
Imports ZenlaTo.Difusores.Winv
Imports ZenlaTo.Difusores.Winv.cteWINV
Imports TagWinV
Imports WinvBusiness.Calculadoras
Imports System.Math
Imports System.Data.DataTableExtensions
Imports ZenlaTo.Difusores.utilidades

Namespace Difusores
''' <summary>
''' Every calculation reads the inherited filter values (miTIPO, miNW, miLwa and the rest), so they
''' must be set before misModelos runs.
''' </summary>
Public Class clsQA : Inherits clsBaseDif
    Implements IQA

    ''' <summary>
    ''' Holds only the catalogue rows matching the current filter; it is rebuilt on every misModelos
    ''' call.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Table 1 of this dataset has one coefficient row per TIPO/NW/L, holding the f1xx, F2xx and
    ''' F3xx factors and kfv/kfd.
    ''' </summary>
    Protected Coef As New DataSet
    ''' <summary>
    ''' Chooses the calculoQA branch: 0 when LWA is given, 1 when APT is given, otherwise 2 (airflow
    ''' VZU).
    ''' </summary>
    Protected entra As Integer

    ''' <summary>
    ''' The noise list is loaded here so FrLwa can find offsets later; "QA" selects this family's
    ''' data source.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        listFrs = cargaFrs()
        SLdata = New datos.clsSacaDatosDifusores("QA")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")

        ' Each limit is a two-element array, e.g. VZU 150 to 12000; the arrays created with New
        ' Double(1) {} stay at zero.
        iniLimites()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' Order matters: adaptaTable adds the columns nuevalinea writes, and creaPatron fills the
    ''' table llenaTIPOs walks.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub
    ''' <summary>
    ''' ImportRow keeps only the three columns defined here, so dtPatron carries just TIPO, NW and
    ''' L.
    ''' </summary>
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.Columns.Add("L", GetType(Integer))
        dtPatron.AcceptChanges()
        Dim Filtro As String = ""
        ' Example: miTIPO "QA-R", miNW 500, miNWx 1, miL 0 gives the filter "TIPO = 'QA-R'  AND NW
        ' <= 500"; a miNWx outside 0 to 2 adds no NW condition.
        Filtro += "TIPO = '" & miTIPO & "' "
        'Solo se aplicará el filtro si el valor NW != 0   ********************************************
        If miNW <> 0 Then
            Select Case miNWx
                Case 0
                    Filtro += " AND NW = " & miNW
                Case 1
                    Filtro += " AND NW <= " & miNW
                Case 2
                    Filtro += " AND NW >= " & miNW
            End Select
        End If
        ' Length is matched exactly, and only when a length was given.
        Filtro += If(miL <> 0, " AND L = " & miL, "")
        For Each l As DataRow In Difusores.Tables(1).Select(Filtro)
            dtPatron.ImportRow(l)
        Next
    End Sub
    Public Sub llenaTIPOs()
        For Each PatronLinea As DataRow In dtPatron.Rows
            unQA(PatronLinea)
        Next
    End Sub

    Private Sub unQA(ByVal linea As DataRow)
        Dim LinACT As DataRow = nuevalinea(dtModelos)
        LinACT("TIPO") = linea("TIPO")
        LinACT("NW") = linea("NW")
        LinACT("L") = linea("L")
        ' xNW and xLongitud are overwritten with the catalogue values, so the code built later
        ' shows the real size instead of the template parts from _xCodigo.
        LinACT("xNW") = linea("NW")
        LinACT("xLongitud") = linea("L")

        ' LWA takes priority over APT. For example, miLwa 0 with miAPT 40 gives 1.
        entra = If(miLwa <> 0, 0, If(miAPT <> 0, 1, 2))
        Dim COEDIF As DataRow = buscaCoe(LinACT)
        ' With no unique coefficient row the model is dropped without being calculated or counted.
        If COEDIF Is Nothing Then Exit Sub
        ' Each formula only fills a field that is still zero. Repeated passes therefore let a
        ' value found late in one pass (e.g. X from TV) feed formulas earlier in the next pass
        ' without overwriting given inputs.
        For i As Integer = 1 To 4
            calculoQA(LinACT, COEDIF)
        Next
        ' Only rows that pass lineaValida get octave bands, a code and a description, and are
        ' added and counted.
        If lineaValida(LinACT) Then
            FrLwa(LinACT)
            LinACT("CODIGO") = CreaCodigo(LinACT)
            LinACT("TEXTO") = Descripcion(LinACT("CODIGO"))
            dtModelos.Rows.Add(LinACT)
            miConteo += 1
            RowToObject(LinACT)
        End If

    End Sub

#Region "CALCULOS"


    ''' <summary>
    ''' Seeds a row with the current filter values; a zero means unknown, and calculoQA fills it in.
    ''' _xCodigo must split into at least eight hyphen-separated parts or the indexing below fails.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim nLinea As DataRow = addLin(dtModelos)
        nLinea.Item("TIPO") = ""
        nLinea.Item("NW") = 0
        nLinea.Item("L") = 0
        ' An empty air type becomes "Z", the only Aire value present in the noise offset list.
        nLinea.Item("AIRE") = If(miAire = "", "Z", miAire)
        nLinea.Item("TEMPERATURA") = miTemperatura.ToString.ToUpper
        nLinea.Item("VZU") = miVzu
        nLinea.Item("LWA") = miLwa
        nLinea.Item("APT") = miAPT
        nLinea.Item("X") = miX
        nLinea.Item("Y") = miY
        nLinea.Item("VMAX") = miVMAX
        nLinea.Item("ATOH") = miATOH
        nLinea.Item("ATOK") = miATOK
        nLinea.Item("XKR") = miXKR
        nLinea.Item("YH") = miYH
        nLinea.Item("I") = miI
        nLinea.Item("TV") = miTV
        nLinea.Item("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        nLinea.Item("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
        nLinea.Item("PRECIO") = 0
        nLinea.Item("PG") = ""

        Dim sXCod As String() = _xCodigo.Split("-")
        nLinea.Item("xTipo") = sXCod(0)
        nLinea.Item("xEjecucion") = sXCod(1)
        nLinea.Item("xNW") = sXCod(2)
        nLinea.Item("xLongitud") = sXCod(3)
        nLinea.Item("xMaterial") = sXCod(4)
        nLinea.Item("xBarniz") = sXCod(5)
        nLinea.Item("xJunta") = sXCod(6)
        nLinea.Item("xRegulador") = sXCod(7)

        Return nLinea
    End Function

    ''' <summary>
    ''' Sound and pressure both follow the airflow: LWA = f101 + f102*ln(VZU/kfv) and APT =
    ''' f105*VZU^f106*kfd, and each branch solves these for whatever is missing. Example: f105
    ''' 0.001, f106 2, kfd 1, VZU 200 gives APT 40; branch 1 from APT 40 returns (40/1/0.001)^(1/2)
    ''' = 200.
    ''' </summary>
    Public Sub calculoQA(ByRef la As DataRow, ByVal C As DataRow)

        Select Case entra
            Case 0 'con lwa
                If la.Item("VZU") = 0 Then
                    la.Item("VZU") = miRedondeo(Exp((la.Item("LWA") - C.Item("f101")) / C.Item("f102")) * C.Item("kfv"))
                End If
                If la.Item("APT") = 0 Then
                    la.Item("APT") = miRedondeo(C.Item("f105") * (la.Item("VZU") ^ C.Item("f106")) * C.Item("kfd"))
                End If
            Case 1 'con apt
                If la.Item("VZU") = 0 Then
                    la.Item("VZU") = miRedondeo(((la.Item("APT") / C.Item("kfd")) / C.Item("f105")) ^ (1 / C.Item("f106")))
                End If
                If la.Item("LWA") = 0 Then
                    la.Item("LWA") = miRedondeo(C.Item("f101") + C.Item("f102") * Log(la.Item("VZU") / C.Item("kfv")))
                End If
            Case 2 'con VZU
                If la.Item("APT") = 0 Then
                    la.Item("APT") = miRedondeo(C.Item("f105") * (la.Item("VZU") ^ C.Item("f106")) * C.Item("kfd"))
                End If
                ' The VZU check avoids taking the log of zero when no airflow is known yet.
                If la.Item("LWA") = 0 And la.Item("VZU") <> 0 Then
                    la.Item("LWA") = miRedondeo(C.Item("f101") + C.Item("f102") * Log(la.Item("VZU") / C.Item("kfv")))
                End If
        End Select

        'VMAX
        If la.Item("TEMPERATURA") = "I" Then
            If la.Item("VMAX") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 Then
                la.Item("VMAX") = miRedondeo(Log(la.Item("VZU") / (C.Item("F201") * (la.Item("X") / C.Item("F204")) ^ C.Item("F202"))) / C.Item("F203"), 2)
            End If
            If la.Item("VZU") = 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 Then
                ' Item("x") reaches column X because DataRow column lookup falls back to a
                ' case-insensitive match.
                la.Item("VZU") = miRedondeo(((la.Item("x") / C.Item("F204")) ^ C.Item("F202")) * (C.Item("F201") * 2.718281828459045 ^ (C.Item("F203") * la.Item("VMAX"))), 0)
            End If
            If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 Then
                la.Item("X") = miRedondeo(((la.Item("VZU") / (C.Item("F201") * 2.718281828459045 ^ (C.Item("F203") * la.Item("VMAX")))) ^ (1 / C.Item("F202"))) * C.Item("F204"), 2)
            End If
        Else
            ' Other temperatures scale F204 by (F205*ATOK + F206), which adds ATOK as a fourth
            ' variable that can also be solved for.
            If la.Item("VMAX") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 And la.Item("ATOK") <> 0 Then
                la.Item("VMAX") = miRedondeo(Log(la.Item("VZU") / (C.Item("F201") * (la.Item("X") / (C.Item("F204") * (C.Item("F205") * la.Item("ATOK") + C.Item("F206")))) ^ C.Item("F202"))) / C.Item("F203"), 2)
            End If
            If la.Item("VZU") = 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 And la.Item("ATOK") <> 0 Then
                la.Item("VZU") = miRedondeo((la.Item("x") / (C.Item("F204") * (C.Item("F205") * la.Item("ATOK") + C.Item("F206")))) ^ C.Item("F202") * (C.Item("F201") * 2.718281828459045 ^ (C.Item("F203") * la.Item("VMAX"))), 0)
            End If
            If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 And la.Item("ATOK") <> 0 Then
                la.Item("X") = miRedondeo(((la.Item("VZU") / (C.Item("F201") * 2.718281828459045 ^ (C.Item("F203") * la.Item("VMAX")))) ^ (1 / C.Item("F202"))) * C.Item("F204") * (C.Item("F205") * la.Item("ATOK") + C.Item("F206")), 2)
            End If
            If la.Item("ATOK") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 Then
                la.Item("ATOK") = miRedondeo((la.Item("X") / (C.Item("F204") * ((la.Item("VZU") / (C.Item("F201") * 2.718281828459045 ^ (C.Item("F203") * la.Item("VMAX")))) ^ (1 / C.Item("F202")))) - C.Item("F206")) / C.Item("F205"), 1)
            End If
        End If

        'TV
        If la.Item("TV") = 0 And la.Item("X") <> 0 And la.Item("VZU") <> 0 Then
            la.Item("TV") = miRedondeo(((C.Item("F301") * (la.Item("X") ^ C.Item("F302"))) * (la.Item("VZU") ^ C.Item("F303"))), 2)
        End If
        If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("TV") <> 0 Then
            la.Item("X") = miRedondeo((la.Item("TV") / (C.Item("F301") * (la.Item("VZU") ^ C.Item("F303")))) ^ (1 / (C.Item("F302"))), 2)
        End If
        If la.Item("VZU") = 0 And la.Item("X") <> 0 And la.Item("TV") <> 0 Then
            la.Item("VZU") = miRedondeo((la.Item("TV") / (C.Item("F301") * (la.Item("X") ^ C.Item("F302")))) ^ (1 / (C.Item("F303"))), 0)
        End If
    End Sub

    ''' <summary>
    ''' TIPO, NW and L must all match exactly. Zero or several matching rows both return Nothing,
    ''' and unQA then skips the model.
    ''' </summary>
    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
        Dim Filtro As String
        Filtro = "TIPO ='" & linACT("TIPO") & "' AND NW=" & linACT("NW") & " AND L=" & linACT("L")
        Dim rows As DataRow() = Coef.Tables(1).Select(Filtro)
        If rows.Length = 1 Then
            Return rows(0)
        Else
            Return Nothing
        End If
    End Function

    Public Sub iniLimites()
        VZULim = {150, 12000}
        AptLim = {4, 150}
        LwaLim = {0, 90}
        XLim = {0.5, 10}
        YLim = New Double(1) {}
        VmaxLim = {0.01, 0.5}
        AthLim = New Double(1) {}
        AtkLim = {0, 5}
        XkrLim = New Double(1) {}
        YhLim = New Double(1) {}
        ILim = New Double(1) {}
        TvLim = {0.1, 1}
    End Sub

#End Region

#Region "DT_Modelos"
    ''' <summary>
    ''' Kept as strings so the code parts can carry zero-padded text; they are read by name, so
    ''' column order does not matter.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xLongitud", GetType(String))
        dtModelos.Columns.Add("xMaterial", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xRegulador", GetType(String))
        dtModelos.Columns.Add("xJunta", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
#End Region

#Region "CODIGOTEXTO"
    ''' <summary>
    ''' NW and length are left-padded to four digits. For example, xNW "500" and xLongitud "1200"
    ''' give "…-0500-1200-…".
    ''' </summary>
    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", l("xTipo"), _
                             l("xEjecucion"), l("xNW").ToString.Trim.PadLeft(4, "0"), l("xLongitud").ToString.Trim.PadLeft(4, "0"), l("xMaterial"), l("xBarniz"), l("xJunta"), l("xRegulador"))
    End Function
    ''' <summary>
    ''' Reverses CreaCodigo: the NW and LONGITUD texts come from their "--" template, with [D] or
    ''' [L] replaced by the integer value, so "0500" shows as 500. The code needs at least eight
    ''' parts.
    ''' </summary>
    Public Overrides Function Descripcion(ByVal codigo As String) As String Implements IQA.Descripcion
        Dim sTCod As String() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7}", _
                             busTexto("TIPO", sTCod(0)), busTexto("EJECUCION", sTCod(1)), _
                             busTexto("NW", "--").Replace("[D]", CInt(sTCod(2))), _
                             busTexto("LONGITUD", "--").Replace("[L]", CInt(sTCod(3))), _
                             busTexto("MATERIAL", sTCod(4)), _
                             busTexto("BARNIZ", sTCod(5)), _
                             busTexto("JUNTA", sTCod(6)), _
                             busTexto("REGULADOR", sTCod(7)))
    End Function
    ''' <summary>
    ''' Reads the row's COMPUERTA value and returns its DC_COMPUERTA text.
    ''' </summary>
    Protected Overrides Function SacaTextoDC(ByVal l As DataRow) As String
        Dim sktext As String
        sktext = busTexto("DC_COMPUERTA", l("COMPUERTA"))
        Return String.Format("{0}", sktext)
    End Function


#End Region

    ''' <summary>
    ''' "0" leads the list because creaPatron applies no NW filter when miNW is 0.
    ''' </summary>
    Public ReadOnly Property NWs As String() Implements IQA.NWs
        Get
            Return {"0", "250", "300", "400", "450", "500", "600", "650", "700", "830", "1000"}
        End Get
    End Property

#Region "FACTORES RUIDO"
        ''' <summary>
        ''' Each band equals LWA plus that band's offset, rounded and raised to at least 15. With
        ''' QA-R and LWA 30, the 8000 band is 30 - 16.2 = 13.8, which rounds to 14 and is raised to
        ''' 15. Math.Round here uses banker's rounding, so 30.5 becomes 30.
        ''' </summary>
        Protected Friend Sub FrLwa(ByRef miLin As DataRow)
            ' If no entry matches, List.Find returns a default Frs with zero offsets, so every
            ' band equals the rounded LWA (minimum 15).
            Dim iFr As Frs = showFrs(miLin.Item("TIPO"), miLin.Item("AIRE"))
            With miLin
                Dim f63str As Integer = CInt(Math.Round(.Item("LWA") + iFr.F63, 0))
                Dim f125str As Integer = CInt(Math.Round(.Item("LWA") + iFr.F125, 0))
                Dim f250str As Integer = CInt(Math.Round(.Item("LWA") + iFr.F250, 0))
                Dim f500str As Integer = CInt(Math.Round(.Item("LWA") + iFr.F500, 0))
                Dim f1000str As Integer = CInt(Math.Round(.Item("LWA") + iFr.F1000, 0))
                Dim f2000str As Integer = CInt(Math.Round(.Item("LWA") + iFr.F2000, 0))
                Dim f4000str As Integer = CInt(Math.Round(.Item("LWA") + iFr.F4000, 0))
                Dim f8000str As Integer = CInt(Math.Round(.Item("LWA") + iFr.F8000, 0))
                .Item("f63str") = If(f63str < 15, 15, f63str)
                .Item("f125str") = If(f125str < 15, 15, f125str)
                .Item("f250str") = If(f250str < 15, 15, f250str)
                .Item("f500str") = If(f500str < 15, 15, f500str)
                .Item("f1000str") = If(f1000str < 15, 15, f1000str)
                .Item("f2000str") = If(f2000str < 15, 15, f2000str)
                .Item("f4000str") = If(f4000str < 15, 15, f4000str)
                .Item("f8000str") = If(f8000str < 15, 15, f8000str)
            End With
        End Sub
        Private listFrs As List(Of Frs)
        ''' <summary>
        ''' Three entries, one per QA type, all for air "Z". A row with another AIRE value therefore
        ''' gets zero offsets.
        ''' </summary>
        Private Function cargaFrs() As List(Of Frs)
            Try
                Return New List(Of Frs) From _
                    {New Frs() With _
                     {.Modelo = "QA-R", .Aire = "Z", .F63 = 0, .F125 = 0.9, .F250 = -0.5, _
                      .F500 = -2.3, .F1000 = -5.6, .F2000 = -9.7, .F4000 = -13.1, .F8000 = -16.2}, _
                     New Frs() With _
                     {.Modelo = "QA-H", .Aire = "Z", .F63 = 0, .F125 = 0.2, .F250 = -1.6, _
                      .F500 = -2.3, .F1000 = -4.6, .F2000 = -10.4, .F4000 = -14.2, .F8000 = -17.9}, _
                     New Frs() With _
                     {.Modelo = "QA-V", .Aire = "Z", .F63 = 0, .F125 = -1.2, .F250 = -1.1, _
                      .F500 = -2.5, .F1000 = -4.4, .F2000 = -11, .F4000 = -14.8, .F8000 = -18.7}}
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
        Private Function showFrs(ByVal model As String, ByVal aire As String) As Frs
            ' And evaluates both comparisons; an entry is found only when type and air both match.
            Return listFrs.Find(Function(fr) fr.Modelo = model And fr.Aire = aire)
        End Function
        ''' <summary>
        ''' Octave-band offsets per type and air, added to LWA in FrLwa.
        ''' </summary>
        Private Structure Frs
            Dim Modelo, Aire As String
            Dim F63, F125, F250, F500, F1000, F2000, F4000, F8000 As Double
        End Structure
#End Region
End Class
End Namespace
