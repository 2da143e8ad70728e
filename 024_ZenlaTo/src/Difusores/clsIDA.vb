' Sizes the IDA diffuser for each catalogue size from whatever airflow, sound, pressure and throw
' values the user entered, and adds each valid result to dtModelos. The constructor loads model
' data and coefficients and sets the limits; misModelos must then run adaptaTable, creaPatron and
' llenaTIPOs in that order. The extra code columns have to exist before rows are built, and the
' size list before it is walked. For each size, unIDA builds a row and finds its coefficient row.
' It solves the missing values by repeated passes of calculoIDA. Accepted rows then get
' octave-band levels, a code and descriptive texts.
Imports ZenlaTo.Difusores.datos

Namespace Difusores
    Public Class clsIDA
        Inherits clsBaseDif
        Implements IIDA


#Region "atributos"

        ''' <summary>
        ''' One row per size to evaluate, with columns TIPO and NW; creaPatron fills it and
        ''' llenaTIPOs walks it.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Coefficient tables loaded under "COE"; buscaCoe reads the f1xx–f6xx factors from its
        ''' second table.
        ''' </summary>
        Protected Coef As New DataSet

        ''' <summary>
        ''' Per-band offsets added to LWA by FrLwa; this field initializer runs before the
        ''' constructor body.
        ''' </summary>
        Private listFrs As List(Of Frs) = cargaFrs()

        ''' <summary>
        ''' Octave-band offsets in dB, from 63 Hz to 8 kHz, for one model and air type.
        ''' </summary>
        Private Structure Frs
            Public Modelo As String
            Public Aire As String
            Public F63 As Double
            Public F125 As Double
            Public F250 As Double
            Public F500 As Double
            Public F1000 As Double
            Public F2000 As Double
            Public F4000 As Double
            Public F8000 As Double
        End Structure
#End Region


        Public Sub New()
            SLdata = New clsSacaDatosDifusores("IDA")
            Me.Difusores = SLdata.sacaDatos("MOD")

            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        Public Overrides Sub misModelos()
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub


#Region "limites rango tablas"
        ''' <summary>
        ''' Each limit is an inclusive {min, max} pair. YLim is given a two-element array left at
        ''' zero.
        ''' </summary>
        Public Sub iniLimites()
            'Importante Respetar los nombres y que estos sean mayuscula SenseCap!!!!
            'Los rangos deben ser: de >= a <=

            Dim rVZU() As Integer = {200, 7000} '1
            Dim rAPT() As Integer = {0, 150} '2
            Dim rLwa() As Integer = {0, 60} '3

            Dim vX() As Double = {0.5, 15}
            Dim vY(1) As Double
            Dim vVmax() As Double = {0.1, 1.5}
            Dim vATOH() As Double = {5, 25}
            Dim vATOK() As Double = {4, 12}
            Dim vXKR() As Double = {1, 10}
            Dim vYH() As Double = {1, 20}
            Dim vI() As Double = {1, 50}
            Dim vTV() As Double = {0.01, 0.5}

            VZULim = rVZU
            AptLim = rAPT
            LwaLim = rLwa

            XLim = vX
            YLim = vY
            VmaxLim = vVmax '4
            AthLim = vATOH '5
            AtkLim = vATOK '10
            XkrLim = vXKR '11
            YhLim = vYH '12
            ILim = vI '13
            TvLim = vTV '14
        End Sub
#End Region

#Region "Adapta Tabla"

        ''' <summary>
        ''' Adds the ten code segment columns that nuevalinea fills and CreaCodigo joins. Running it
        ''' twice would fail, because the columns would already exist.
        ''' </summary>
        Private Sub adaptaTable()
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xEjecucion", GetType(String))
            dtModelos.Columns.Add("xAire", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xMaterial", GetType(String))
            dtModelos.Columns.Add("xEsquema", GetType(String))
            dtModelos.Columns.Add("xBarniz", GetType(String))
            dtModelos.Columns.Add("xMontaje", GetType(String))
            dtModelos.Columns.Add("xProteccion", GetType(String))
            dtModelos.Columns.Add("xServoMotor", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

#End Region

#Region "Funciones"

        ''' <summary>
        ''' Joins the ten segments with "-". Descripcion splits the result back in the same order.
        ''' </summary>
        Protected Overrides Function CreaCodigo(l As DataRow) As String
            CreaCodigo = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}",
                                       l("xTipo"), l("xEjecucion"), l("xAire"), l("xNW"), l("xMaterial"), l("xEsquema"), l("xBarniz"), l("xMontaje"), l("xProteccion"), l("xServoMotor"))
        End Function

        ''' <summary>
        ''' Needs at least ten "-" separated segments, or indexing throws. Each segment is
        ''' translated through busTexto in its own category; the third uses "CONDUCCION".
        ''' </summary>
        Public Overrides Function Descripcion(codigo As String) As String Implements IIDA.Descripcion
            Dim sepCodigo As String()
            sepCodigo = codigo.Split("-"c)

            Descripcion = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}",
                                        busTexto("TIPO", sepCodigo(0)), busTexto("EJECUCION", sepCodigo(1)), busTexto("CONDUCCION", sepCodigo(2)),
                                        busTexto("NW", sepCodigo(3)), busTexto("MATERIAL", sepCodigo(4)), busTexto("ESQUEMA", sepCodigo(5)),
                                        busTexto("BARNIZ", sepCodigo(6)), busTexto("MONTAJE", sepCodigo(7)), busTexto("PROTECCION", sepCodigo(8)), busTexto("SERVOMOTOR", sepCodigo(9)))

        End Function

        ''' <summary>
        ''' "XAIRE" resolves to the xAire column, because DataRow column lookup ignores case. Air
        ''' code "AA" adds only the damper text; any other code appends its usage text after " | ".
        ''' </summary>
        Protected Overrides Function SacaTextoDC(l As DataRow) As String
            SacaTextoDC = String.Format("{0}{1}",
                                        busTexto("DC_COMPUERTA", l("COMPUERTA")), If(l("XAIRE").Equals("AA"), "", " | " & busTexto("DC_USO", l("XAIRE"))))
        End Function

        ''' <summary>
        ''' Example for LWA 30 with air "Z": 63 Hz gives 30+10.7=40.7, which rounds to 41. 4 kHz
        ''' gives 30−16=14, which is raised to the floor of 15.
        ''' </summary>
        Protected Friend Sub FrLwa(ByRef miLin As DataRow)
            ' If no entry matches, Find returns a default Frs with all offsets zero, so every band
            ' would equal the rounded LWA.
            Dim fr As Frs = showFrs("IDA", miLin("AIRE"))

            ' Math.Round with zero digits rounds halves to even, so 40.5 becomes 40.
            Dim f63 As Integer = Math.Round(miLin("LWA") + fr.F63, 0)
            Dim f125 As Integer = Math.Round(miLin("LWA") + fr.F125, 0)
            Dim f250 As Integer = Math.Round(miLin("LWA") + fr.F250, 0)
            Dim f500 As Integer = Math.Round(miLin("LWA") + fr.F500, 0)
            Dim f1000 As Integer = Math.Round(miLin("LWA") + fr.F1000, 0)
            Dim f2000 As Integer = Math.Round(miLin("LWA") + fr.F2000, 0)
            Dim f4000 As Integer = Math.Round(miLin("LWA") + fr.F4000, 0)
            Dim f8000 As Integer = Math.Round(miLin("LWA") + fr.F8000, 0)

            miLin("f63str") = If(f63 < 15, 15, f63)
            miLin("f125str") = If(f125 < 15, 15, f125)
            miLin("f250str") = If(f250 < 15, 15, f250)
            miLin("f500str") = If(f500 < 15, 15, f500)
            miLin("f1000str") = If(f1000 < 15, 15, f1000)
            miLin("f2000str") = If(f2000 < 15, 15, f2000)
            miLin("f4000str") = If(f4000 < 15, 15, f4000)
            miLin("f8000str") = If(f8000 < 15, 15, f8000)
        End Sub

        ''' <summary>
        ''' Holds only the IDA/"Z" entry, so FrLwa is called only for air "Z". Returns Nothing if
        ''' building the list throws.
        ''' </summary>
        Private Function cargaFrs() As List(Of Frs)
            Try
                cargaFrs = New List(Of Frs) From {
                    New Frs With {.Modelo = "IDA", .Aire = "Z", .F63 = 10.7, .F125 = 10.1, .F250 = 2.9, .F500 = -2.2, .F1000 = -9.8, .F2000 = -15.5, .F4000 = -16, .F8000 = -15.1}}

            Catch ex As Exception
                cargaFrs = Nothing
            End Try
        End Function

        Private Function showFrs(model As String, aire As String) As Frs
            Return listFrs.Find(Function(fr) fr.Modelo = model And fr.Aire = aire)
        End Function

#End Region

#Region "Create TIPOS"

        ''' <summary>
        ''' Copies the IDA rows of the model table into dtPatron. miNW = 0 selects every size; for
        ''' example, 250 adds " AND NW = 250". ImportRow keeps only the columns that dtPatron
        ''' defines.
        ''' </summary>
        Private Sub creaPatron()
            dtPatron = New DataTable("PATRON")
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()
            'PASO 3
            Dim Wh As String = "TIPO = 'IDA' " & If(miNW = 0, "", " AND NW = " & miNW)
            For Each l As DataRow In Difusores.Tables(1).Select(Wh)
                dtPatron.ImportRow(l)
            Next
        End Sub

        Public Sub llenaTIPOs()
            'Llena para cada TIPO perteneciente a la serie
            For Each l As DataRow In dtPatron.Rows
                unIDA(l)
            Next
        End Sub

        ''' <summary>
        ''' Each size is solved independently. A size with no single coefficient row is skipped
        ''' silently.
        ''' </summary>
        Private Sub unIDA(linea As DataRow)
            Dim miLin As DataRow = nuevalinea(dtModelos)
            miLin("TIPO") = miTIPO
            miLin("NW") = linea("NW")
            miLin("xNW") = linea("NW")
            Dim K As DataRow = buscaCoe(miLin)
            If K Is Nothing Then Return

            ' Four passes let values solved late in one pass feed earlier formulas in the next.
            ' For example, TV alone gives X in pass 1, and X with VMAX gives VZU in pass 2. LWA
            ' and APT follow from that in pass 3.
            For i As Integer = 1 To 4
                calculoIDA(miLin, K)
            Next

            ' Octave bands, code and texts are filled only for rows that pass validation. Only
            ' those rows are added and counted.
            If lineaValida(miLin) Then
                If miLin("AIRE").Equals("Z") Then
                    FrLwa(miLin)
                End If
                miLin("CODIGO") = CreaCodigo(miLin)
                miLin("TEXTO") = Descripcion(miLin("CODIGO"))
                miLin("DC_TEXTO") = SacaTextoDC(miLin)
                dtModelos.Rows.Add(miLin)
                miConteo += 1
                RowToObject(miLin)

            End If
        End Sub

        ''' <summary>
        ''' Copies the current user inputs into a new row, which is not added to the table here. An
        ''' empty air code defaults to "Z".
        ''' </summary>
        Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim miLin As DataRow = addLin(dtModelos)
            miLin("TIPO") = ""
            miLin("NW") = 0
            miLin("AIRE") = If(miAire = "", "Z", miAire)
            miLin("COMPUERTA") = miCompuerta
            miLin("TECHO") = miTecho
            miLin("TEMPERATURA") = miTemperatura.ToString.ToUpper ''Fría ''Caliente
            miLin("VZU") = miVzu
            miLin("LWA") = miLwa
            miLin("APT") = miAPT
            miLin("X") = miX
            miLin("Y") = miY
            miLin("VMAX") = miVMAX
            miLin("ATOH") = miATOH
            miLin("ATOK") = miATOK
            miLin("XKR") = miXKR
            miLin("YH") = miYH
            miLin("I") = miI
            miLin("TV") = miTV
            miLin("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
            miLin("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
            miLin("PRECIO") = 0
            miLin("PG") = ""

            ' _xCodigo must hold at least ten "-" separated segments, or the indexing below
            ' throws.
            Dim sepXCodigo As String() = _xCodigo.Split("-"c)
            miLin("xTipo") = sepXCodigo(0)
            miLin("xEjecucion") = sepXCodigo(1)
            miLin("xAire") = sepXCodigo(2)
            miLin("xNW") = sepXCodigo(3)
            miLin("xMaterial") = sepXCodigo(4)
            miLin("xEsquema") = sepXCodigo(5)
            miLin("xBarniz") = sepXCodigo(6)
            miLin("xMontaje") = sepXCodigo(7)
            miLin("xProteccion") = sepXCodigo(8)
            miLin("xServoMotor") = sepXCodigo(9)

            Return miLin
        End Function

        ''' <summary>
        ''' A zero in any field means unknown. Each formula fires only when its target is zero and
        ''' its inputs are not, so values entered by the user are never overwritten. Rounding is 0
        ''' decimals for VZU, 2 for VMAX and TV, and 1 for the rest.
        ''' </summary>
        Public Sub calculoIDA(ByRef la As DataRow, K As DataRow)
            ''Como es inconsistente en el calculo de APT
            '1. APT/Af: log(VZU)= ( Log (APT/f103) /f104 )----> De esta forma hace una curva. 
            '2. Para emitir Lwa utiliza el VZU y Af: LWA= f102 + f101*log(VZU)---->Igual que siempre, una recta.

            'Finalmente APT siempre pierde con respecto LWA que es más acertado. Por este motivo  siempre se calcula APT 
            'basandose en LWA. En Cambio no siempre se Calcula LWA basandose en APT

            'PASO 1: Caudales iterativo
            If la("VZU") = 0 And la("LWA") <> 0 Then _
                la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - K("f102")) / K("f101")), 0)

            ' Inverse of APT = f103·VZU^f104.
            If la("VZU") = 0 And la("APT") <> 0 Then _
                la("VZU") = calGen.miRedondeo((la("APT") / K("f103")) ^ (1 / K("f104")), 0)

            If la("LWA") = 0 And la("VZU") <> 0 Then _
                la("LWA") = calGen.miRedondeo(K("f102") + K("f101") * Math.Log(la("VZU")), 0)

            If la("APT") = 0 And la("VZU") <> 0 Then _
                la("APT") = calGen.miRedondeo(K("f103") * la("VZU") ^ K("f104"), 0)

            ' Air code "A" skips every throw formula and keeps only flow, sound and pressure.
            If la("AIRE") <> "A" Then

                'PASO 4: Calculo Compañias
                If la("TEMPERATURA") = "C" Then 'Fria
                    'h,K,I;h,K,TV;
                    If la("VZU") = 0 And la("YH") <> 0 And la("ATOH") <> 0 Then _
                        la("VZU") = calGen.miRedondeo(K("f301") * (la("ATOH") ^ K("f302")) * (la("YH") ^ K("f303")), 0)

                    If la("YH") = 0 And la("VZU") <> 0 And la("ATOH") <> 0 Then _
                        la("YH") = calGen.miRedondeo((la("VZU") / (K("f301") * la("ATOH") ^ K("f302"))) ^ (1 / K("f303")), 1)


                    If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then _
                        la("ATOH") = calGen.miRedondeo((la("VZU") / (K("f301") * la("YH") ^ K("f303"))) ^ (1 / K("f302")), 1)

                Else
                    'vmax,atok,xkr;vmax,atok,x;vmax,xkr,x 
                    If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then _
                        la("VZU") = calGen.miRedondeo((la("VMAX") / (K("f201") * la("X") ^ K("f202"))) ^ (1 / K("f203")), 0)

                    If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then _
                        la("X") = calGen.miRedondeo((la("VMAX") / (K("f201") * la("VZU") ^ K("f203"))) ^ (1 / K("f202")), 1)

                    If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then _
                        la("VMAX") = calGen.miRedondeo((K("f201") * la("X") ^ K("f202") * la("VZU") ^ K("f203")), 2)

                    ' Induction model: VZU = f401·XKR^f402·ATOK^f403.
                    If la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then _
                        la("ATOK") = calGen.miRedondeo((la("VZU") / (K("f401") * la("XKR") ^ K("f402"))) ^ (1 / K("f403")), 1)

                    If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then _
                        la("XKR") = calGen.miRedondeo((la("VZU") / (K("f401") * la("ATOK") ^ K("f403"))) ^ (1 / K("f402")), 1)
                End If
                'TV;X
                If la("TV") = 0 And la("X") <> 0 Then _
                        la("TV") = calGen.miRedondeo(K("f501") * la("X") ^ K("f502"), 2)

                If la("X") = 0 And la("TV") <> 0 Then _
                        la("X") = calGen.miRedondeo((la("TV") / K("f501")) ^ (1 / K("f502")), 1)
                'I;X
                If la("I") = 0 And la("X") <> 0 Then _
                        la("I") = calGen.miRedondeo(K("f601") * la("X") ^ K("f602"), 1)

                If la("X") = 0 And la("I") <> 0 Then _
                        la("X") = calGen.miRedondeo((la("I") / K("f601")) ^ (1 / K("f602")), 1)

            End If

        End Sub

        ''' <summary>
        ''' Filters by size, air code, regime and damper. Regime "C" maps to "C" and any other value
        ''' to "FI"; COMPUERTA is compared unquoted, as a number. The row is returned only when
        ''' exactly one matches. No match or duplicate matches give Nothing, and the size is then
        ''' skipped.
        ''' </summary>
        Public Function buscaCoe(linACT As DataRow) As DataRow

            Dim wh As String = "TIPO ='IDA' AND NW=" & linACT("NW") & " AND AIRE ='" & linACT("AIRE") & "' AND REGIMEN ='" & If(linACT("TEMPERATURA") = "C", "C", "FI") & "' AND COMPUERTA =" & linACT("COMPUERTA")

            Dim lineas As DataRow() = Coef.Tables(1).Select(wh)
            If lineas.Length = 1 Then
                Return lineas(0)
            Else
                Return Nothing
            End If
        End Function

#End Region

    End Class
End Namespace
