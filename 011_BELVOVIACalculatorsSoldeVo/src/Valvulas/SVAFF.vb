' Builds every valid valve candidate for the current type and inputs. The constructor loads the
' model and coefficient data sets and sets the limits, and misModelos then runs three steps in
' order: it adds the code columns, filters the model rows by miTIPO (and miNW when nonzero) into
' dtPatron, and turns each pattern row into a candidate. For each candidate it requires a single
' coefficient row and a SEPARA inside the range for its NW. It then fills in whichever of VZU, LWA
' and APT are zero from the others through the coefficient formulas. Rows that pass lineaValida
' get band levels, code and texts, and are added to dtModelos and counted.
Imports BELVOVIA.Calculators.SoldeVo.Valvulas.Datos.DatosValvulas

Namespace Valvulas
    Public Class SVAFF
        Inherits BaseValvulas
        Implements ISVAFF

        Protected dtPatron As DataTable
        Protected Coef As DataSet = New DataSet
        ''' <summary>
        ''' Filled when the field is initialised, before the constructor body runs; cargaFrs yields
        ''' Nothing if building the list fails.
        ''' </summary>
        Private listFrs As List(Of Frs) = cargaFrs()

        Public Sub New()
            ' With "SVA", sacaDatos("MOD") reads
            ' BELVOVIA.Calculators.SoldeVo.CompuertasModelosSVA.xml and sacaDatos("COE") reads the
            ' matching CompuertasCoeSVA files.
            SLdata = New Datos.DatosValvulas("SVA")
            Me.Valvulas = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        Public Overrides Sub misModelos()
            ' Must run before any nuevalinea call, which writes xTipo, xNW and xPintura; it
            ' expects dtModelos not to have those columns yet.
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()

            dtPatron = New DataTable("PATRON")
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()
            dtPatron.Clear()
            ' miNW = 0 means every width: the filter is just TIPO = '<tipo>', while miNW = 125
            ' adds " AND NW = 125".
            Dim ss As String = String.Format("TIPO = '{0}'{1}", miTIPO, If(miNW = 0, "", " AND NW = " & miNW))
            Dim busqueda As DataRow() = Valvulas.Tables(1).Select(ss)
            For Each lin As DataRow In busqueda
                ' ImportRow copies only the TIPO and NW values, since dtPatron has no other
                ' columns.
                dtPatron.ImportRow(lin)
            Next
        End Sub

        Public Sub llenaTIPOs() Implements ISVAFF.llenaTIPOs
            'todas las posibles soluciones
            For Each ftlin As DataRow In dtPatron.Rows
                unSV(ftlin)
            Next
        End Sub

        Private Sub unSV(linea As DataRow)
            'newRow
            Dim lin As DataRow = nuevalinea(dtModelos)
            lin("NW") = linea("NW")
            ' Replaces the NW part taken from _xCodigo with the actual width, so the generated
            ' code carries this row's NW.
            lin("xNW") = linea("NW")
            'obtenemos fila Coe
            Dim linCoe As DataRow = buscaCoe(lin)
            ' Skips the width when there is no coefficient row or more than one, or when SEPARA is
            ' out of range.
            If linCoe IsNot Nothing AndAlso separaME(lin) Then
                ' Each of VZU, LWA and APT is computed only while it is still zero. Within one
                ' pass VZU is derived first, so LWA and APT can then follow from it.
                For a = 1 To 4 ' repetimos los clculos 
                    calculos(lin, linCoe)
                Next
                If lineaValida(lin) Then
                    FrLwa(lin)
                    ' For example, LWA 30 gives LP10A 26.
                    lin("LP10A") = lin("LWA") - 4
                    lin("CODIGO") = CreaCodigo(lin)
                    lin("TEXTO") = Descripcion(lin("CODIGO"))
                    lin("DC_TEXTO") = TextoDC(lin)
                    dtModelos.Rows.Add(lin)
                    miConteo += 1
                    RowToObject(lin)
                End If
            End If
        End Sub

        Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow Implements ISVAFF.nuevalinea
            ' Starts from the base-class inputs; VZU, LWA or APT left at 0 are the values calculos
            ' will derive.
            Dim lin As DataRow = addLin(dtModelos)
            lin("TIPO") = miTIPO
            lin("NW") = 0
            lin("SEPARA") = miSepara
            lin("OPCIONES") = miOpc
            lin("AIRE") = "A"
            lin("VZU") = miVzu
            lin("LWA") = miLwa
            lin("APT") = miAPT
            lin("PRECIO") = 0
            lin("PG") = ""
            ' _xCodigo must hold at least three parts split by "-", or the indexing below fails.
            Dim miCod As String() = _xCodigo.Split("-")
            lin("xTipo") = miCod(0)
            lin("xNW") = miCod(1)
            lin("xPintura") = miCod(2)
            Return lin
        End Function

        Private Sub calculos(ByRef la As System.Data.DataRow, c As DataRow)
            ' LWAref and Bref are quartic polynomials in SEPARA and CW is a quadratic, all using
            ' coefficients from the row found by buscaCoe.
            Dim LWAref As Double = c("A24") * la("SEPARA") ^ 4 + c("A23") * la("SEPARA") ^ 3 + c("A22") * la("SEPARA") ^ 2 + c("A21") * la("SEPARA") + c("A20")
            Dim Bref As Double = c("B24") * la("SEPARA") ^ 4 + c("B23") * la("SEPARA") ^ 3 + c("B22") * la("SEPARA") ^ 2 + c("B21") * la("SEPARA") + c("B20")
            Dim CW As Double = c("CW2") * la("SEPARA") ^ 2 + c("CW1") * la("SEPARA") + c("CW0")

            ' Inverts the LWA formula below. For example, with LWAref 20 and Bref 10, LWA 34 gives
            ' exp((30 - 20) / 10) * 3.6, about 9.79, before rounding.
            If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo(Math.Exp(((la("LWA") - 4) - LWAref) / Bref) * 3.6, 0)
            ' Used only when VZU is still zero after the LWA route, so a given LWA takes priority
            ' over APT.
            If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo(CW * ((la("APT") / 1.2) ^ (1 / c("B"))) * 3.6, 0)

            If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo(LWAref + Bref * Math.Log(la("VZU") / 3.6) + 4, 0)

            ' The inverse of the APT route above, using the same CW, exponent B and factor 1.2.
            If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo(1.2 * ((la("VZU") / 3.6) / CW) ^ c("B"), 0)
        End Sub

        Public Function separaME(lin As DataRow) As Boolean Implements ISVAFF.separaME
            ' CInt uses banker's rounding, so a SEPARA of 10.5 becomes 10 and passes for NW 100,
            ' while 10.6 becomes 11 and fails.
            Dim sep As Integer = CInt(lin("SEPARA"))
            Select Case lin("NW").ToString
                Case "100"
                    Return sep >= -15 AndAlso sep <= 10
                Case "125"
                    Return sep >= -10 AndAlso sep <= 10
                Case "160"
                    Return sep >= -10 AndAlso sep <= 15
                Case "200"
                    Return sep >= -3 AndAlso sep <= 20
                ' Widths not listed, such as 150, are always rejected, even though cargaFrs holds
                ' offsets for 150.
                Case Else
                    Return False
            End Select
        End Function

        Private Function buscaCoe(linACT As DataRow) As DataRow
            Dim sExpr As String = "TIPO ='" & miTIPO & "' AND " & "NW=" & linACT("NW")
            Dim dr() As DataRow = Coef.Tables(1).Select(sExpr)
            ' Zero matches or more than one both return Nothing, which makes unSV skip the row.
            If dr.Length = 1 Then
                Return dr(0)
            Else
                Return Nothing
            End If
        End Function

        Public Sub iniLimites()
            ' Each pair is a lower and an upper bound, stored in the base-class limits: VZU 10 to
            ' 350, APT 0 to 300, LWA 0 to 45.
            Dim vzum As Integer() = {10, 350}
            Dim aptm As Integer() = {0, 300}
            Dim lwam As Integer() = {0, 45}
            Dim loLim As Double() = {0, 0}
            VZULim = vzum
            AptLim = aptm
            LwaLim = lwam
        End Sub

        Private Sub adaptaTable()
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xPintura", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

        Protected Function CreaCodigo(l As DataRow) As String
            ' Produces "xTipo-xNW-xPintura". Descripcion splits this on "-", so none of the parts
            ' may contain a dash.
            Return String.Format("{0}-{1}-{2}", l("xTipo"), l("xNW"), l("xPintura"))
        End Function

        Protected Function TextoDC(l As DataRow) As String
            ' Puts the row's SEPARA value into the [S] placeholder of the DC_SEPARA text.
            Return String.Format("{0}", oTxt("DC_SEPARA", "--").Replace("[S]", CStr(l("SEPARA"))))
        End Function

        Public Overrides Function Descripcion(codigo As String) As String
            Dim cod As String() = codigo.Split("-")
            ' The middle part of the code must be numeric, because CInt converts it before it
            ' replaces [NW].
            Return String.Format("{0} | {1} | {2}", oTxt("TIPO", cod(0)), oTxt("NW", "--").Replace("[NW]", CInt(cod(1))), oTxt("PINTURA", cod(2)))
        End Function

        Protected Friend Sub FrLwa(ByRef miLin As DataRow)
            ' If NW has no entry, Find returns a default Frs whose offsets are all 0, so every
            ' band equals LWA.
            Dim l As Frs = showFrs("SVAFF", miLin("NW"))
            Dim F63 As Integer = Math.Round(miLin("LWA") + l.F63, 0)
            Dim F125 As Integer = Math.Round(miLin("LWA") + l.F125, 0)
            Dim F250 As Integer = Math.Round(miLin("LWA") + l.F250, 0)
            Dim F500 As Integer = Math.Round(miLin("LWA") + l.F500, 0)
            Dim F1000 As Integer = Math.Round(miLin("LWA") + l.F1000, 0)
            Dim F2000 As Integer = Math.Round(miLin("LWA") + l.F2000, 0)
            Dim F4000 As Integer = Math.Round(miLin("LWA") + l.F4000, 0)
            Dim F8000 As Integer = Math.Round(miLin("LWA") + l.F8000, 0)
            ' Levels are raised to at least 15. For example, NW 100 with LWA 30 gives F8000 = 30 -
            ' 22 = 8, stored as 15, and F250 = 31.
            miLin("f63str") = If(F63 < 15, 15, F63)
            miLin("f125str") = If(F125 < 15, 15, F125)
            miLin("f250str") = If(F250 < 15, 15, F250)
            miLin("f500str") = If(F500 < 15, 15, F500)
            miLin("f1000str") = If(F1000 < 15, 15, F1000)
            miLin("f2000str") = If(F2000 < 15, 15, F2000)
            miLin("f4000str") = If(F4000 < 15, 15, F4000)
            miLin("f8000str") = If(F8000 < 15, 15, F8000)
        End Sub

        Private Function cargaFrs() As List(Of Frs)
            Try
                ' Offsets in whole decibels per band for each width, added to LWA by FrLwa; 150
                ' and 160 share the same values.
                Return New List(Of Frs) From {
                    New Frs() With {.Modelo = "SVAFF", .NW = "100", .F63 = 0, .F125 = -2, .F250 = 1, .F500 = -1, .F1000 = 1, .F2000 = -4, .F4000 = -8, .F8000 = -22},
                    New Frs() With {.Modelo = "SVAFF", .NW = "125", .F63 = 0, .F125 = -3, .F250 = -3, .F500 = -3, .F1000 = -2, .F2000 = 0, .F4000 = -7, .F8000 = -24},
                    New Frs() With {.Modelo = "SVAFF", .NW = "150", .F63 = 0, .F125 = 0, .F250 = -3, .F500 = -1, .F1000 = 2, .F2000 = -7, .F4000 = -11, .F8000 = -25},
                    New Frs() With {.Modelo = "SVAFF", .NW = "160", .F63 = 0, .F125 = 0, .F250 = -3, .F500 = -1, .F1000 = 2, .F2000 = -7, .F4000 = -11, .F8000 = -25},
                    New Frs() With {.Modelo = "SVAFF", .NW = "200", .F63 = 0, .F125 = 1, .F250 = -3, .F500 = -4, .F1000 = 3, .F2000 = -8, .F4000 = -12, .F8000 = -29}
                    }
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
        Private Function showFrs(model As String, nw As String) As Frs
            Return listFrs.Find(Function(fr) fr.Modelo = model And fr.NW = nw)
        End Function

        ''' <summary>
        ''' One row of band offsets, keyed by Modelo and NW, both stored as text.
        ''' </summary>
        Private Structure Frs
            Public Modelo As String
            Public NW As String
            Public F63 As Double
            Public F125 As Double
            Public F250 As Double
            Public F500 As Double
            Public F1000 As Double
            Public F2000 As Double
            Public F4000 As Double
            Public F8000 As Double
        End Structure

    End Class
End Namespace
