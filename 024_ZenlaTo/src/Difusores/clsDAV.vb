' Generates model rows for the DAV type. The constructor loads the model and coefficient data sets
' and sets the parameter ranges. misModelos then adds nine code-segment columns to dtModelos,
' selects pattern rows by NW and turns each one into a candidate row. For each candidate, unDAV
' seeds the row from the instance's current inputs and from the segments of _xCodigo, and finds
' the single coefficient row for its TIPO, NW, AIRE, regime and COMPUERTA. It then runs calculoDAV
' four times, so that values filled in by one pass can feed formulas in the next. Rows accepted by
' lineaValida get a rebuilt hyphenated code and lookup texts, and are added and counted.
Imports System.Data
Imports ZenlaTo.Difusores.datos

Namespace Difusores
    Public Class clsDAV
        Inherits Global.ZenlaTo.Difusores.clsBaseDif
        '================================================================================
        '--------------------------------------DATOS&COEFICIENTES------------------------
        '================================================================================
        '  MODELOS-------------------------------------------------------------------------
        '   0:>>> CODIGO		    TEXTO	    NW	
        '   1:>>> DAV-C-850-ROUND.NECK-H-U	|   DIFUSOR ALTO VELOCIDAD	|   830	
        '   2:>>> CODIGO          TEXTO       NW
        '================================================================================
        '  COEFICIENTES--------------------------------------------------------------------
        '   >>>> R            'ESTOS COEFICIENTES VAN POR AIRE y COMPUERTA!!!  
        '================================================================================
        '  ARCHIVO PARA DECONSTRUIR DESDE CODIGO.--> '   >> DAV-C-850-ROUND.NECK-H-U    
        '================================================================================
        '   xTipo / xEjecucion / xAire / xNW / xPlacaMateria / xPlacazBarniz / xEsquema / xMontaje / xProteccion
        '================================================================================
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Replaced in the constructor by the "COE" data; buscaCoe reads its second table (index
        ''' 1), whose rows carry the named coefficients used by calculoDAV.
        ''' </summary>
        Protected Coef As New DataSet
        '-------------------------------------------------------------------------------
        '
        Sub New()
            ' The source is keyed by "DAV", and the "MOD" and "COE" requests give the model and
            ' coefficient data sets. Both are read through Tables(1), so each must contain at
            ' least two tables.
            SLdata = New datos.clsSacaDatosDifusores("DAV")
            Me.Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            ' Ranges are set before any model run, and miConteo starts at zero so that it counts
            ' only rows added by later runs.
            iniLimites()
            miConteo = 0
        End Sub
        Public Overrides Sub misModelos()
            ' Order matters: adaptaTable adds the x columns that nuevalinea writes, and creaPatron
            ' must fill dtPatron before llenaTIPOs reads it. Calling misModelos a second time on
            ' the same dtModelos would add the same column names again, which a DataTable rejects
            ' with DuplicateNameException.
            adaptaTable()
            creaPatron()
            llenaTIPOs()
            '
        End Sub
        '-
        '----------------------------------------------------------
        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()
            '
            Dim filtro As String = "TIPO = 'DAV'"
            ' A miNW of zero means no NW restriction; otherwise miNWx picks the comparison.
            ' Example: miNW = 830 and miNWx = 1 give "TIPO = 'DAV' AND NW <= 830". A miNWx outside
            ' 0 to 2 adds no NW clause at all.
            If miNW <> 0 Then
                Select Case miNWx
                    Case 0  '  Es Directo
                        filtro &= " AND NW = " & miNW
                    Case 1  '  inferior o igual.
                        filtro &= " AND NW <= " & miNW
                    Case 2  '   Superior o igual
                        filtro &= " AND NW >= " & miNW
                End Select
            End If
            ' dtPatron has only two columns, so only the TIPO and NW of each matching model row
            ' are kept for later steps.
            For Each item As DataRow In Me.Difusores.Tables(1).Select(filtro)
                dtPatron.ImportRow(item)
            Next
        End Sub
        '-
        '---------------------------------------------------------
        Private Sub llenaTIPOs()
            For Each ipat As DataRow In dtPatron.Rows
                ' Each pattern row yields at most one row in dtModelos.
                unDAV(ipat)

            Next
        End Sub
        '-
        '---------------------------------------------------------
        Private Sub unDAV(linea As DataRow)
            Dim laNueva As DataRow
            '
            laNueva = nuevalinea(dtModelos)
            ' TIPO and NW come from the pattern so that buscaCoe can match coefficients. xNW is
            ' also taken from NW, overriding the segment parsed from _xCodigo, so the rebuilt code
            ' carries this pattern's NW.
            laNueva.Item("TIPO") = linea.Item("TIPO")
            laNueva.Item("NW") = linea.Item("NW")
            laNueva.Item("xNW") = linea.Item("NW")
            '---------------------------------------------------------
            Dim co As DataRow = buscaCoe(laNueva)
            Dim x As Integer = 1
            Do
                calculoDAV(laNueva, co)
                x += 1
            Loop Until x > 4
            '--------------------------------------------------------
            laNueva.Item("TIPO") = miTIPO
            ' Only rows that pass lineaValida get a code and texts, are added to dtModelos,
            ' counted in miConteo and passed to RowToObject; other rows are dropped.
            If lineaValida(laNueva) Then
                laNueva.Item("CODIGO") = CreaCodigo(laNueva)
                laNueva.Item("TEXTO") = SacaTexto(laNueva)
                laNueva.Item("DC_TEXTO") = sacaTextoDC(laNueva)
                dtModelos.Rows.Add(laNueva)
                miConteo += 1
                Me.RowToObject(laNueva)
            End If
        End Sub
        '-
        '---------------------------------------------------------
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            ' Every numeric input starts from the instance's current value. A zero in any of them
            ' is what calculoDAV treats as unknown and tries to derive.
            Dim nLin As DataRow = addLin(dtModelos)
            nLin.Item("TIPO") = ""
            nLin.Item("NW") = 0
            '
            nLin.Item("AIRE") = If(miAire = "", "Z", miAire)
            nLin.Item("COMPUERTA") = miCompuerta
            ' Upper-casing lets lower-case regimes still match the "I", "F" and "C" tests. An
            ' empty temperature stays "", so no regime block runs and buscaCoe looks for REGIMEN
            ' ''.
            nLin.Item("TEMPERATURA") = If(String.IsNullOrEmpty(Me.miTemperatura), "", Me.miTemperatura.ToString.ToUpper)
            nLin.Item("ACCESORIO") = ""
            '
            nLin.Item("VZU") = Me.miVzu
            nLin.Item("LWA") = Me.miLwa
            nLin.Item("APT") = Me.miAPT
            nLin.Item("X") = Me.miX
            nLin.Item("Y") = Me.miY
            nLin.Item("VMAX") = Me.miVMAX
            nLin.Item("ATOH") = Me.miATOH
            nLin.Item("ATOK") = Me.miATOK
            nLin.Item("XKR") = miXKR
            nLin.Item("YH") = miYH
            nLin.Item("EH") = miEH
            nLin.Item("Xa") = miXa
            nLin.Item("I") = miI
            nLin.Item("TV") = miTV
            '
            nLin.Item("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
            nLin.Item("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
            nLin.Item("PRECIO") = 0
            nLin.Item("PG") = ""
            '
            Dim iParts() As String = _xCodigo.Split("-")
            nLin.Item("xTipo") = iParts(0)
            nLin.Item("xEjecucion") = iParts(1)
            nLin.Item("xAire") = iParts(2)
            nLin.Item("xNW") = iParts(3)
            nLin.Item("xPlacaMaterial") = iParts(4)
            nLin.Item("xPlacaBarniz") = iParts(5)
            nLin.Item("xEsquema") = iParts(6)
            nLin.Item("xMontaje") = iParts(7)
            nLin.Item("xProteccion") = iParts(8)

            '----------------------------------------------------
            Return nLin
        End Function
        '-
        '---------------------------------------------------------
        Private Sub calculoDAV(ByRef la As DataRow, K As DataRow)
            ' Any exception, such as a missing coefficient row or column or a failed conversion,
            ' is caught and ignored, and the values set before it remain. unDAV's next pass starts
            ' again from the top.
            Try
                'input (Xa,Ik)
                '--1.-VELOCIDAD ZONA OCUPACION
                If la.Item("VZU") = 0 And la.Item("LWA") <> 0 Then
                    la.Item("VZU") = calGen.miRedondeo(Math.Exp((la.Item("LWA") - K.Item("f102")) / K.Item("f101")), 0)
                End If
                If la.Item("VZU") = 0 And la.Item("APT") <> 0 Then
                    la.Item("VZU") = calGen.miRedondeo(((la.Item("APT") / K.Item("f103")) ^ (1 / K.Item("f104"))), 0)
                End If
                If la.Item("LWA") = 0 And la.Item("VZU") <> 0 Then
                    la.Item("LWA") = calGen.miRedondeo(K.Item("f102") + (K.Item("f101") * Math.Log(la.Item("VZU"))), 0)
                End If
                If la.Item("APT") = 0 And la.Item("VZU") <> 0 Then
                    la.Item("APT") = calGen.miRedondeo(K.Item("f103") * (la.Item("VZU") ^ K.Item("f104")), 0)
                End If
                ' --2.-VELOCIDAD MAXIMA STANDART-ISOTERMO
                If la.Item("AIRE") = "A" Then Exit Sub
                ' Isothermal: VMAX = f201*X^f202*VZU^f203. Whichever of VMAX, VZU and X is zero
                ' while the other two are set gets solved from them.
                If la.Item("TEMPERATURA") = "I" Then 'Aire Isotermo
                    If la.Item("VMAX") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 Then
                        la.Item("VMAX") = calGen.miRedondeo((K.Item("f201") * (la.Item("X") ^ K.Item("f202")) * (la.Item("VZU") ^ K.Item("f203"))), 2)
                    End If
                    If la.Item("VZU") = 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 Then
                        la.Item("VZU") = calGen.miRedondeo((((la.Item("VMAX") / (K.Item("f201") * (la.Item("X") ^ K.Item("f202")))) ^ (1 / K.Item("f203")))), 0)
                    End If
                    If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 Then
                        la.Item("X") = calGen.miRedondeo((((la.Item("VMAX")) / (K.Item("f201") * (la.Item("VZU") ^ K.Item("f203")))) ^ (1 / K.Item("f202"))), 1)
                    End If
                    '-0-Definimos Xa.
                    Dim lnAreaC As Double = K.Item("f331") * (la.Item("VZU") ^ K.Item("f332"))
                    Dim Weber As Double = la.Item("Xa") / (K.Item("k303") * (la.Item("EH") ^ 3) + K.Item("k302") * (la.Item("EH") ^ 2) + K.Item("k301") * la.Item("EH") + K.Item("k300"))
                    '-
                    If la.Item("VZU") = 0 And la.Item("EH") <> 0 And la.Item("Xa") <> 0 Then
                        ' VZU here comes from Weber = Xa/cubic(EH) as f333*Weber^f334, not by
                        ' inverting lnAreaC.
                        la.Item("VZU") = calGen.miRedondeo(K.Item("f333") * Weber ^ K.Item("f334"), 0)
                    End If
                    If la.Item("EH") = 0 And la.Item("VZU") <> 0 And la.Item("Xa") <> 0 Then
                        la.Item("EH") = calGen.miRedondeo(K.Item("e303") * ((la.Item("Xa") / lnAreaC) ^ 3) + K.Item("e302") * ((la.Item("Xa") / lnAreaC) ^ 2) + K.Item("e301") * (la.Item("Xa") / lnAreaC) + K.Item("e300"), 2)
                    End If
                    If la.Item("Xa") = 0 And la.Item("VZU") <> 0 And la.Item("EH") <> 0 Then
                        la.Item("Xa") = calGen.miRedondeo(lnAreaC * (K.Item("k303") * (la.Item("EH") ^ 3) + K.Item("k302") * (la.Item("EH") ^ 2) + K.Item("k301") * la.Item("EH") + K.Item("k300")), 2)
                    End If

                End If 'end isotermo


                ' Cold regime: the isothermal VMAX is scaled by F298*ln(ATOK) + F299, so every
                ' formula here needs a nonzero ATOK. Each of VMAX, VZU, X and ATOK is solved when
                ' it alone is missing. Example: F298 = 0.5, F299 = 1 and ATOK = e give a factor of
                ' 1.5.
                If la.Item("TEMPERATURA") = "F" Then   'tipo Frio
                    'VMAX=función de AUTORIDAD.-2
                    If la.Item("VMAX") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 And la.Item("ATOK") <> 0 Then
                        la.Item("VMAX") = calGen.miRedondeo(((K.Item("f201") * (la.Item("X") ^ K.Item("f202")) * (la.Item("VZU") ^ K.Item("f203"))) * ((K.Item("F298") * Math.Log(la.Item("ATOK"))) + K.Item("F299"))), 2)
                    End If
                    If la.Item("VZU") = 0 And la.Item("VMAX") <> 0 And la.Item("X") <> 0 And la.Item("ATOK") <> 0 Then
                        la.Item("VZU") = calGen.miRedondeo((((la.Item("VMAX") / ((K.Item("F298") * Math.Log(la.Item("ATOK"))) + K.Item("F299"))) / (K.Item("f201") * (la.Item("X") ^ K.Item("f202")))) ^ (1 / K.Item("f203"))), 0)
                    End If
                    If la.Item("X") = 0 And la.Item("VZU") <> 0 And la.Item("VMAX") <> 0 And la.Item("ATOK") <> 0 Then
                        la.Item("X") = calGen.miRedondeo((((la.Item("VMAX") / ((K.Item("F298") * Math.Log(la.Item("ATOK"))) + K.Item("F299"))) / (K.Item("f201") * (la.Item("VZU") ^ K.Item("f203")))) ^ (1 / K.Item("f202"))), 1)
                    End If
                    If la.Item("ATOK") = 0 And la.Item("VZU") <> 0 And la.Item("X") <> 0 And la.Item("VMAX") <> 0 Then
                        la.Item("ATOK") = calGen.miRedondeo(Math.Exp(((la.Item("VMAX") / ((K.Item("f201") * (la.Item("X") ^ K.Item("f202"))) * (la.Item("VZU") ^ K.Item("f203"))) - K.Item("F299")) / K.Item("F298"))), 1)
                    End If
                    '
                    '-0-Definimos Xa.
                    Dim kapa As Double = K.Item("f301") * la.Item("VZU") ^ K.Item("f302") * (la.Item("ATOK") ^ K.Item("f303"))
                    Dim Weber As Double = la.Item("Xa") / (K.Item("k303") * (la.Item("EH") ^ 3) + K.Item("k302") * (la.Item("EH") ^ 2) + K.Item("k301") * la.Item("EH") + K.Item("k300"))
                    If la.Item("VZU") = 0 And la.Item("EH") <> 0 And la.Item("Xa") <> 0 And la.Item("ATOK") <> 0 Then
                        la.Item("VZU") = calGen.miRedondeo((la.Item("Xa") / (K.Item("f301") * (la.Item("ATOK") ^ K.Item("F303")) * (K.Item("k303") * (la.Item("EH") ^ 3) + K.Item("k302") * (la.Item("EH") ^ 2) + K.Item("k301") * la.Item("EH") + K.Item("k300")))) ^ (1 / K.Item("f302")), 0)
                    End If
                    If la.Item("EH") = 0 And la.Item("VZU") <> 0 And la.Item("Xa") <> 0 And la.Item("ATOK") <> 0 Then
                        la.Item("EH") = calGen.miRedondeo((K.Item("e303") * ((la.Item("Xa") / kapa) ^ 3) + K.Item("e302") * ((la.Item("Xa") / kapa) ^ 2) + K.Item("e301") * (la.Item("Xa") / kapa) + K.Item("e300")), 2)
                    End If
                    If la.Item("Xa") = 0 And la.Item("VZU") <> 0 And la.Item("EH") <> 0 And la.Item("ATOK") <> 0 Then
                        la.Item("Xa") = calGen.miRedondeo((kapa * (K.Item("k303") * (la.Item("EH") ^ 3) + K.Item("k302") * (la.Item("EH") ^ 2) + K.Item("k301") * la.Item("EH") + K.Item("k300"))), 2)
                    End If
                    If la.Item("ATOK") = 0 And la.Item("VZU") <> 0 And la.Item("Xa") <> 0 And la.Item("EH") <> 0 Then
                        la.Item("ATOK") = calGen.miRedondeo(((la.Item("Xa") / ((K.Item("f301") * (la.Item("VZU") ^ K.Item("f302"))) * ((K.Item("k303") * (la.Item("EH") ^ 3) + K.Item("k302") * (la.Item("EH") ^ 2) + K.Item("k301") * la.Item("EH") + K.Item("k300")))) ^ (1 / K.Item("f303")))), 1)
                    End If
                End If ' end Frio
                '
                If la.Item("TEMPERATURA") = "C" Then
                    'caliente
                    If la.Item("YH") = 0 And la.Item("VZU") <> 0 And la.Item("ATOH") <> 0 Then
                        la.Item("YH") = calGen.miRedondeo((K.Item("f301") * (la.Item("VZU") ^ K.Item("f302"))) * (la.Item("ATOH") ^ K.Item("f303")), 1)
                    End If
                    If la.Item("VZU") = 0 And la.Item("YH") <> 0 And la.Item("ATOH") <> 0 Then
                        la.Item("VZU") = calGen.miRedondeo((la.Item("YH") / (K.Item("f301") * (la.Item("ATOH") ^ K.Item("f303")))) ^ (1 / K.Item("f302")), 0)
                    End If
                    If la.Item("ATOH") = 0 And la.Item("VZU") <> 0 And la.Item("YH") <> 0 Then
                        la.Item("ATOH") = calGen.miRedondeo(((la.Item("YH") / (K.Item("f301") * ((la.Item("VZU") ^ K.Item("f302"))))) ^ (1 / K.Item("f303"))), 1)
                    End If
                End If
                '  3.-ALCANCE TERMICO
                If la.Item("TV") = 0 And la.Item("X") <> 0 Then
                    la.Item("TV") = calGen.miRedondeo(K.Item("f501") * (la.Item("X") ^ K.Item("f502")), 2)
                End If
                If la.Item("X") = 0 And la.Item("TV") <> 0 Then
                    la.Item("X") = calGen.miRedondeo((la.Item("TV") / K.Item("f501")) ^ (1 / K.Item("f502")), 2)
                End If
                '4
                If la.Item("I") = 0 And la.Item("X") <> 0 Then
                    la.Item("I") = calGen.miRedondeo((K.Item("f601") * (la.Item("X") ^ K.Item("f602"))), 2)
                End If
                If la.Item("X") = 0 And la.Item("I") <> 0 Then
                    la.Item("X") = calGen.miRedondeo((la.Item("I") / K.Item("f601")) ^ (1 / K.Item("f602")), 2)
                End If
            Catch ex As Exception

            End Try
            '
        End Sub
        '-
        '----------------------------------------------------------
        Private Function buscaCoe(linACT As DataRow) As DataRow
            ' Text and NW values are concatenated into a DataTable.Select expression. COMPUERTA is
            ' not quoted, so it is compared as a number, for instance "TIPO ='DAV' AND NW=830 AND
            ' AIRE ='Z' AND REGIMEN ='I' AND COMPUERTA =1".
            Dim filtro As String = "TIPO ='" & linACT.Item("TIPO") & "' AND NW=" & linACT.Item("NW") & " AND AIRE ='" & linACT.Item("AIRE") & "' AND REGIMEN ='" & linACT.Item("TEMPERATURA") & "' AND COMPUERTA =" & linACT.Item("COMPUERTA")
            Dim reg() As DataRow = Coef.Tables(1).Select(filtro)
            ' Zero matches and several matches both return Nothing, so a duplicated coefficient
            ' row leaves the model without coefficients.
            If reg.Length = 1 Then
                Return reg(0)
            Else
                Return Nothing
            End If
        End Function
        '-
        '----------------------------------------------------------
        Private Sub iniLimites()
            ' Each populated range lists its smaller value first. lY and lXKR are declared with
            ' upper bound 1, so each holds two zeros.
            Dim lVZU() As Integer = {100, 4000}
            Dim lApt() As Integer = {0, 500}
            Dim lLwa() As Integer = {0, 70}
            Dim lX() As Double = {0.7, 10}
            Dim lY(1) As Double
            Dim lVmax() As Double = {0.1, 1.5}
            Dim lATOH() As Double = {2, 6}
            Dim lATOK() As Double = {2, 6}
            Dim lXKR(1) As Double
            Dim lYH() As Double = {1, 5}
            Dim lI() As Double = {1, 70}
            Dim lTV() As Double = {0.01, 0.7}
            Dim lEH() As Double = {0.5, 5}
            Dim lXa() As Double = {0.2, 4}
            'asignamos los limites
            Me.VZULim = lVZU
            Me.AptLim = lApt
            Me.LwaLim = lLwa
            Me.XLim = lX
            Me.YLim = lY
            Me.VmaxLim = lVmax
            Me.AthLim = lATOH
            Me.AtkLim = lATOK
            Me.XkrLim = lXKR
            Me.YhLim = lYH
            Me.ILim = lI
            Me.TvLim = lTV
            Me.EHLim = lEH
            Me.XaLim = lXa

        End Sub
        '-
        '----------------------------------------------------------
        Private Sub adaptaTable()
            ' These columns hold the nine code segments: nuevalinea fills them from _xCodigo, and
            ' CreaCodigo and SacaTexto read them back.
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xEjecucion", GetType(String))
            dtModelos.Columns.Add("xAire", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xPlacaMaterial", GetType(String))
            dtModelos.Columns.Add("xPlacaBarniz", GetType(String))
            dtModelos.Columns.Add("xEsquema", GetType(String))
            dtModelos.Columns.Add("xMontaje", GetType(String))
            dtModelos.Columns.Add("xProteccion", GetType(String))
            dtModelos.AcceptChanges()
        End Sub
        '
        '
        '---------------------------VIRTUALS-------------------------------------------------
        '-
        '----------------------------------------------------------
        Protected Overrides Function CreaCodigo(l As DataRow) As String
            ' Joins the nine segments in the order in which nuevalinea parses them. A row seeded
            ' from _xCodigo therefore reproduces that code, except for xNW, which unDAV replaces
            ' with the pattern's NW.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}", l.Item("xTipo"), l.Item("xEjecucion"), l.Item("xAire"), l.Item("xNW"), l.Item("xPlacaMaterial"), l.Item("xPlacaBarniz"), l.Item("xEsquema"), l.Item("xMontaje"), l.Item("xProteccion"))
        End Function
        '
        '----------------------------------------------------------
        Protected Overrides Function SacaTexto(l As DataRow) As String
            ' Each segment is looked up through busTexto under its own category name, and the
            ' results are joined with " | ".
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8}",
                                 busTexto("TIPO", l.Item("xTipo")),
                                 busTexto("EJECUCION", l.Item("xEjecucion")),
                                 busTexto("AIRE", l.Item("xAire")),
                                 busTexto("NW", l.Item("xNW")),
                                 busTexto("MATERIAL", l.Item("xPlacaMaterial")),
                                 busTexto("BARNIZ", l.Item("xPlacaBarniz")),
                                 busTexto("ESQUEMA", l.Item("xEsquema")),
                                 busTexto("MONTAJE", l.Item("xMontaje")),
                                 busTexto("PROTECCION", l.Item("xProteccion")))
        End Function
        '
        '----------------------------------------------------------
        Public Overrides Function Descripcion(codigo As String) As String
            ' Does the same lookups as SacaTexto but starts from a code string. The code needs at
            ' least nine hyphen-separated parts, and the result ends with an extra space.
            Dim laParte() As String = codigo.Split("-")
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} ",
                                 busTexto("TIPO", laParte(0)),
                                 busTexto("EJECUCION", laParte(1)),
                                 busTexto("AIRE", laParte(2)),
                                 busTexto("NW", laParte(3)),
                                 busTexto("MATERIAL", laParte(4)),
                                 busTexto("BARNIZ", laParte(5)),
                                 busTexto("ESQUEMA", laParte(6)),
                                 busTexto("MONTAJE", laParte(7)),
                                 busTexto("PROTECCION", laParte(8)))


        End Function
        '
        '----------------------------------------------------------
        Protected Shadows Overridable Function sacaTextoDC(l As DataRow) As String
            ' Shadows hides any base member of this name, so calls made through a clsBaseDif
            ' reference do not reach this version. unDAV calls it from within clsDAV and so gets
            ' this one. The text combines the COMPUERTA and TEMPERATURA lookups.
            Return String.Format("{0} | {1}",
                                 busTexto("DC_COMPUERTA", l.Item("COMPUERTA")),
                                 busTexto("DC_TEMPERATURA", l.Item("TEMPERATURA")))
        End Function

    End Class
End Namespace
