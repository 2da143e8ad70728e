' Builds the WDA model rows for the current selection and fills in their missing performance
' values from one coefficient row per model. The constructor loads the "MOD" and "COE" data sets
' through the data helper and sets the bounds. misModelos is the entry point: it clears the
' output, filters the model table into the PATRON table, then turns each PATRON row into one
' candidate row. Each candidate starts from the mi* selection fields, takes NW and DS from its
' pattern row, gets coefficients from buscaCoe and is completed by repeated calculoWDA passes. It
' joins dtModelos only if lineaValida accepts it, and miConteo counts the rows added during the
' run.
Namespace Difusores
Public Class clsWDA
    Inherits clsBaseDif
    ''' <summary>
    ''' Rebuilt by creaPatron on each misModelos call and holds only TIPO, NW and DS, because
    ''' ImportRow copies only the columns whose names match; llenaTIPOs walks it to make one
    ''' candidate row per entry.
    ''' </summary>
    Protected dtPatron As DataTable 'dataTable que contendra la estructura comun para generar los POD
    ''' <summary>
    ''' Replaced in the constructor by the "COE" data set; buscaCoe searches its second table
    ''' (Tables(1)) for the single coefficient row of a model.
    ''' </summary>
    Protected Coef As DataSet = New DataSet


    ''' <summary>
    ''' SLdata must exist before the two sacaDatos calls. Difusores gets the "MOD" data set, whose
    ''' second table creaPatron filters, and Coef gets the "COE" data set; iniLimites then fixes the
    ''' bounds for this type.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        SLdata = New datos.clsSacaDatosDifusores("WDA")
        Me.Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")

        iniLimites()
        '--el miConteo sirve pa saber si se creo una nueva linea de difusores 
        '--si cuando procesamos el ultimo pod de un tipo miConteo=0 hay que borrar todas las lineas 
        '--que no tengan piezas por hora
        miConteo = 0
    End Sub
    ''' <summary>
    ''' Clears earlier output rows, the difusor list and the counter before rebuilding. creaPatron
    ''' must run before llenaTIPOs because llenaTIPOs iterates the dtPatron that creaPatron
    ''' rebuilds.
    ''' </summary>
    Public Overrides Sub misModelos()  'sin esta funcion no anda nada
        dtModelos.Rows.Clear()
        listDifusores.Clear()
        miConteo = 0
        creaPatron()
        llenaTIPOs()

    End Sub
    Private Sub creaPatron()
        '---vamos a crear una tabla de PATRON para empezar a generar los modelos.
        '---tendra todas las NW con la DS que estamos buscando
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.Columns.Add("DS", GetType(Integer))
        dtPatron.AcceptChanges()

        ' A selection of 9 for DS or 399 for NW widens that field to every smaller value instead
        ' of an exact match; for example miDS = 9 and miNW = 200 give "TIPO = 'WDA'  AND DS <9 AND
        ' NW = 200".
        Dim lafil As String = "TIPO = 'WDA' " & _
                              If(miDS = 9, _
                              " AND DS <" & miDS, _
                              " AND DS =" & miDS) & _
                              If(miNW = 399, _
                              " AND NW < " & miNW, _
                              " AND NW = " & miNW)
        '---si es 399 busca todos los menores
        '---si no busca el que nos interese
        Dim mifilas() As DataRow = Me.Difusores.Tables(1).Select(lafil)
        ' An empty match leaves dtPatron empty, so llenaTIPOs then adds nothing to dtModelos.
        For Each miFil As DataRow In mifilas
            dtPatron.ImportRow(miFil)
        Next
    End Sub
    ''' <summary>
    ''' unWDA can still drop a row, so dtModelos may end with fewer rows than dtPatron.
    ''' </summary>
    Sub llenaTIPOs() 'por cada linea del patron tenemos que tener una linea en el dataset de salida. 
        Dim linPatron As DataRow
        For Each linPatron In dtPatron.Rows
            unWDA(linPatron)
        Next
    End Sub

    Private Sub unWDA(ByVal linea As DataRow)
        Dim lineaDeArriba As DataRow
        ' The row enters dtModelos only through the Rows.Add below, so a missing coefficient row
        ' or a failed lineaValida leaves it out.
        lineaDeArriba = nuevalinea(dtModelos)
        lineaDeArriba("NW") = linea("NW")
        lineaDeArriba("DS") = linea("DS")

        ' The lookup sees the RS value that nuevalinea copied from miRS, since RS is rewritten
        ' only after the calculations.
        Dim C As DataRow = buscaCoe(lineaDeArriba)
        If C Is Nothing Then Exit Sub
        ' Repeated passes let a value found late in one pass feed earlier formulas in the next.
        ' For example, with F, non-vertical mounting and only VMAX and X given, the first pass
        ' skips the acoustic block because VZU, LWA and APT are all 0 and derives VZU from VMAX
        ' and X. Only the second pass then fills LWA and APT from that VZU.
        For i As Integer = 1 To 4
            calculoWDA(lineaDeArriba, C)
        Next
        ' From here on RS holds "RS" when the selection is "SI" and an empty string otherwise,
        ' whatever nuevalinea copied.
        lineaDeArriba("RS") = If(miRS = "SI", "RS", "")
        If lineaValida(lineaDeArriba) Then
            '---aquí anyadimos la linea a la tabla
            dtModelos.Rows.Add(lineaDeArriba)
            ' Counts only rows that passed lineaValida; misModelos resets it to 0 before each run.
            miConteo += 1
        End If
    End Sub

    ''' <summary>
    ''' Fills every output column from the current selection. NW, DS and PRECIO start at 0 and PG is
    ''' empty, and calculoWDA treats any 0 among the performance fields as unknown and fills it.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim newLin As DataRow
        newLin = addLin(dtModelos)
        newLin("TIPO") = miTIPO
        newLin("NW") = 0
        ' An empty air selection is stored as "Z".
        newLin("AIRE") = If(miAire = "", "Z", miAire)
        ' Upper-casing matters because calculoWDA compares TEMPERATURA with "F", "C" and "I".
        newLin("TEMPERATURA") = miTemperatura.ToString.ToUpper
        newLin("MONTAJE") = miMontaje
        newLin("COMPUERTA") = miCompuerta
        newLin("OPCIONES") = miOpc
        newLin("DS") = 0
        newLin("RS") = miRS
        newLin("VZU") = miVzu
        newLin("LWA") = miLwa
        newLin("APT") = miAPT
        newLin("X") = miX
        newLin("Y") = miY
        newLin("VMAX") = miVMAX
        newLin("ATOH") = miATOH
        newLin("ATOK") = miATOK
        newLin("XKR") = miXKR
        newLin("YH") = miYH
        newLin("I") = miI
        newLin("TV") = miTV
        newLin("PRECIO") = 0
        newLin("PG") = ""

        Return newLin
    End Function
    ''' <summary>
    ''' Works on the rule that 0 means not given. Each formula fires only when its target is 0 and
    ''' its inputs are non-zero, so entered values are never overwritten and Math.Log never receives
    ''' 0. Within a pass, earlier results feed the formulas below them. Coefficient columns are read
    ''' by name, and DataColumnCollection resolves names case-insensitively, so "F502" and "f502"
    ''' reach the same column.
    ''' </summary>
    Sub calculoWDA(ByRef la As DataRow, ByVal C As DataRow)


        ' LWA and VZU are tied by LWA = f108 + f101 + f102*ln(VZU); with f101 + f108 = 20, f102 =
        ' 10 and LWA = 30, VZU = exp(1), about 2.72 before rounding. LWA is tried before APT, so
        ' when both are given VZU comes from LWA.
        If la("VZU") = 0 And la("LWA") <> 0 Then
            la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - C("f101") - C("f108")) / C("f102")), 0)
        End If
        If la("VZU") = 0 And la("APT") <> 0 Then
            la("VZU") = calGen.miRedondeo((la("APT") / (C("f105") * C("f107"))) ^ (1 / C("f106")), 0)
        End If

        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = calGen.miRedondeo(C("f108") + C("f101") + (C("f102") * Math.Log(la("VZU"))), 0)
        End If
        ' APT = f107*f105*VZU^f106, the inverse of the APT step above, so once VZU is known both
        ' acoustic values follow.
        If la("APT") = 0 And la("VZU") <> 0 Then
            la("APT") = calGen.miRedondeo(C("f107") * C("f105") * (la("VZU") ^ C("f106")), 0)
        End If


        ' Throw-related quantities are derived only for NW below 400; larger sizes, and
        ' TEMPERATURA values other than F, C and I, get only the VZU, LWA and APT relations above.
        If CInt(la("NW")) < 400 Then
            If la("TEMPERATURA") = "F" Then
                If la("MONTAJE") = "V" Then
                    ' Here VMAX = f201*Y^f203*VZU^f202*(f999*ATOK + f888). The three checks after
                    ' this one solve the same relation for VZU, Y and ATOK, each only when the
                    ' other three values are known.
                    If la("VMAX") = 0 And la("VZU") <> 0 And la("Y") <> 0 And la("ATOK") <> 0 Then
                        la("VMAX") = calGen.miRedondeo(C("f201") * (la("Y") ^ C("f203")) * (la("VZU") ^ C("f202")) * ((C("f999") * la("ATOK")) + C("f888")), 2)
                    End If

                    If la("VZU") = 0 And la("VMAX") <> 0 And la("Y") <> 0 And la("ATOK") <> 0 Then
                        la("VZU") = calGen.miRedondeo(((la("VMAX") / ((C("f999") * la("ATOK")) + C("f888"))) / (C("f201") * (la("Y") ^ C("f203")))) ^ (1 / C("f202")), 0)

                    End If

                    If la("Y") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("ATOK") <> 0 Then
                        la("Y") = calGen.miRedondeo((((la("VMAX") / ((C("f999") * la("ATOK")) + C("f888"))) / (C("f201") * (la("VZU") ^ C("f202")))) ^ (1 / C("f203"))), 2)
                    End If


                    If la("ATOK") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 And la("Y") <> 0 Then
                        la("ATOK") = calGen.miRedondeo(((((la("VMAX") / (C("f201") * (la("Y") ^ C("f203")) * (la("VZU") ^ C("f202")))) - C("f888")) / C("f999"))), 2)
                    End If

                    If la("TV") = 0 And la("Y") <> 0 Then
                        la("TV") = calGen.miRedondeo(C("f503") * C("f501") * (la("Y") ^ C("F502")), 2)
                    End If
                    If la("Y") = 0 And la("TV") <> 0 Then
                        la("Y") = calGen.miRedondeo(((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502"))), 1)
                    End If

                    If la("I") = 0 And la("Y") <> 0 Then
                        la("I") = calGen.miRedondeo(C("f403") * C("f401") * (la("Y") ^ C("F402")), 0)
                    End If
                    If la("Y") = 0 And la("I") <> 0 Then
                        la("Y") = calGen.miRedondeo(((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402"))), 1)
                    End If

                Else
                    ' Outside vertical mounting VMAX depends on X instead of Y, as VMAX =
                    ' f204*f201*X^f203*VZU^f202.
                    If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                        la("VMAX") = calGen.miRedondeo(C("f204") * C("f201") * (la("X") ^ C("f203")) * (la("VZU") ^ C("f202")), 2)
                    End If
                    If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                        la("VZU") = calGen.miRedondeo(((la("VMAX") / (C("f204") * C("f201") * (la("X") ^ C("f203")))) ^ (1 / C("f202"))), 0)
                    End If
                    If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                        la("X") = calGen.miRedondeo(((la("VMAX") / (C("f204") * C("f201") * (la("VZU") ^ C("f202")))) ^ (1 / C("f203"))), 2)
                    End If

                    ' These four steps share one log relation, f601*ln(VZU) + f602 + f603*ln(ATOK)
                    ' + f604*ln(Y/f607) + f605 + f606*ln(X) = 0. Each solves it for whichever of
                    ' VZU, ATOK, Y or X is still 0. They run after the VMAX steps, so a VZU or X
                    ' derived from VMAX takes priority.
                    If la("VZU") = 0 And la("X") <> 0 And la("Y") <> 0 And la("ATOK") <> 0 Then
                        la("VZU") = calGen.miRedondeo(Math.Exp((C("F602") + (C("F603") * Math.Log(la("ATOK"))) + (C("f604") * Math.Log(la("Y") / C("f607"))) + C("f605") + (C("f606") * Math.Log(la("X")))) / (-C("f601"))), 0)
                    End If

                    If la("ATOK") = 0 And la("X") <> 0 And la("Y") <> 0 And la("VZU") <> 0 Then
                        la("ATOK") = calGen.miRedondeo(Math.Exp((C("F601") * Math.Log(la("VZU")) + C("f602") + (C("f604") * Math.Log(la("Y") / C("f607"))) + C("f605") + (C("F606") * Math.Log(la("X")))) / (-C("f603"))), 0)
                    End If


                    If la("Y") = 0 And la("X") <> 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                        ' The relation is solved for Y/f607, and the result is multiplied back by
                        ' f607.
                        la("Y") = calGen.miRedondeo((Math.Exp((C("F601") * Math.Log(la("VZU")) + C("f602") + (C("f603") * Math.Log(la("ATOK"))) + C("f605") + (C("F606") * Math.Log(la("X")))) / (-C("f604"))) * C("f607")), 2)
                    End If
                    If la("X") = 0 And la("Y") <> 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                        la("X") = calGen.miRedondeo(Math.Exp((C("F601") * Math.Log(la("VZU")) + C("f602") + (C("f603") * Math.Log(la("ATOK"))) + C("F605") + (C("F604") * Math.Log(la("Y") / C("f607")))) / (-C("f606"))), 2)
                    End If

                    ' TV = f503*f501*(X + Y/f504)^f502; the next two checks subtract Y/f504 or
                    ' multiply by f504 to recover X or Y.
                    If la("TV") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                        la("TV") = calGen.miRedondeo(C("f503") * C("f501") * ((la("X") + (la("Y") / C("F504"))) ^ C("F502")), 2)
                    End If

                    If la("X") = 0 And la("TV") <> 0 And la("Y") <> 0 Then
                        la("X") = calGen.miRedondeo(((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502"))) - (la("Y") / C("f504")), 2)
                    End If

                    If la("Y") = 0 And la("X") <> 0 And la("TV") <> 0 Then
                        la("Y") = calGen.miRedondeo((((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502"))) - la("X")) * C("F504"), 2)
                    End If

                    ' Same shape as TV but with the f40x coefficients: I = f403*f401*(X +
                    ' Y/f404)^f402.
                    If la("I") = 0 And la("X") <> 0 And la("Y") <> 0 Then
                        la("I") = calGen.miRedondeo(C("f403") * C("f401") * ((la("X") + (la("Y") / C("F404"))) ^ C("F402")), 0)
                    End If

                    If la("X") = 0 And la("I") <> 0 And la("Y") <> 0 Then
                        la("X") = calGen.miRedondeo(((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402"))) - (la("Y") / C("F404")), 2)
                    End If

                    If la("Y") = 0 And la("X") <> 0 And la("I") <> 0 Then
                        la("Y") = calGen.miRedondeo(((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402")) - la("X")) * C("F404"), 2)
                    End If


                End If
            ElseIf la("TEMPERATURA") = "C" Then
                If la("MONTAJE") = "V" Then
                    If la("YH") = 0 And la("ATOH") <> 0 And la("VZU") <> 0 Then
                        la("YH") = calGen.miRedondeo(C("f304") * C("f301") * (la("VZU") ^ C("f302")) * (la("ATOH") ^ C("f303")), 1)
                    End If
                    If la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0 Then
                        la("ATOH") = calGen.miRedondeo(((la("YH") / (C("f304") * C("f301") * (la("VZU") ^ C("f302")))) ^ (1 / C("f303"))), 1)
                    End If

                    If la("VZU") = 0 And la("YH") <> 0 And la("ATOH") <> 0 Then
                        la("VZU") = calGen.miRedondeo(((la("YH") / (C("f304") * C("f301") * (la("ATOH") ^ C("f303")))) ^ (1 / C("f302"))), 0)
                    End If


                    If la("TV") = 0 And la("YH") <> 0 Then
                        la("TV") = calGen.miRedondeo(C("f503") * C("f501") * (la("YH") ^ C("F502")), 2)
                    End If
                    If la("YH") = 0 And la("TV") <> 0 Then
                        la("YH") = calGen.miRedondeo(((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502"))), 1)
                    End If

                    If la("I") = 0 And la("YH") <> 0 Then
                        la("I") = calGen.miRedondeo(C("f403") * C("f401") * (la("YH") ^ C("F402")), 0)
                    End If
                    If la("YH") = 0 And la("I") <> 0 Then
                        la("YH") = calGen.miRedondeo(((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402"))), 1)
                    End If

                Else
                    If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                        la("VMAX") = calGen.miRedondeo(C("f204") * C("f201") * (la("X") ^ C("f203")) * (la("VZU") ^ C("f202")), 2)
                    End If
                    If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                        la("VZU") = calGen.miRedondeo(((la("VMAX") / (C("f204") * C("f201") * (la("X") ^ C("f203")))) ^ (1 / C("f202"))), 0)
                    End If
                    If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                        la("X") = calGen.miRedondeo(((la("VMAX") / (C("f204") * C("f201") * (la("VZU") ^ C("f202")))) ^ (1 / C("f203"))), 2)
                    End If

                    If la("TV") = 0 And la("X") <> 0 Then
                        la("TV") = calGen.miRedondeo(C("f503") * C("f501") * (la("X") ^ C("F502")), 2)
                    End If
                    If la("X") = 0 And la("TV") <> 0 Then
                        la("X") = calGen.miRedondeo(((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502"))), 1)
                    End If

                    If la("I") = 0 And la("X") <> 0 Then
                        la("I") = calGen.miRedondeo(C("f403") * C("f401") * (la("X") ^ C("F402")), 0)
                    End If
                    If la("X") = 0 And la("I") <> 0 Then
                        la("X") = calGen.miRedondeo(((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402"))), 1)
                    End If

                End If


            ElseIf la("TEMPERATURA") = "I" Then
                '---NUNCA VA a ha Montaje IZACHON
                '--Idoneo es Libre o Vertical... pero ni pensar una ISO en HORIZONTAL
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                    la("VMAX") = calGen.miRedondeo(C("f204") * C("f201") * (la("X") ^ C("f203")) * (la("VZU") ^ C("f202")), 2)
                End If
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                    la("VZU") = calGen.miRedondeo(((la("VMAX") / (C("f204") * C("f201") * (la("X") ^ C("f203")))) ^ (1 / C("f202"))), 0)
                End If
                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                    la("X") = calGen.miRedondeo(((la("VMAX") / (C("f204") * C("f201") * (la("VZU") ^ C("f202")))) ^ (1 / C("f203"))), 2)
                End If

                If la("TV") = 0 And la("X") <> 0 Then
                    la("TV") = calGen.miRedondeo(C("f503") * C("f501") * (la("X") ^ C("F502")), 2)
                End If
                If la("X") = 0 And la("TV") <> 0 Then
                    la("X") = calGen.miRedondeo(((la("TV") / (C("f501") * C("f503"))) ^ (1 / C("f502"))), 1)
                End If

                If la("I") = 0 And la("X") <> 0 Then
                    la("I") = calGen.miRedondeo(C("f403") * C("f401") * (la("X") ^ C("F402")), 0)
                End If

                If la("X") = 0 And la("I") <> 0 Then
                    la("X") = calGen.miRedondeo(((la("I") / (C("f401") * C("f403"))) ^ (1 / C("f402"))), 1)
                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' Always filters on NW. For NW from 51 to 399 it also matches RS and DS, for NW = 400 it
    ''' matches COMPUERTA, inserted without quotes, and for other sizes it uses NW alone. For
    ''' example NW = 200, RS = "SI" and DS = 4 give "TIPO ='WDA' AND NW=200 AND  RS ='SI' AND  DS
    ''' =4".
    ''' </summary>
    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
        Dim sel As String = "TIPO ='WDA' AND NW=" & linACT("NW")
        If CInt(linACT("NW")) > 50 And CInt(linACT("NW")) < 400 Then
            sel = sel & " AND  RS ='" & linACT("RS") & "' AND  DS =" & linACT("DS")
        ElseIf CInt(linACT("NW")) = 400 Then
            sel = sel & " AND " & "COMPUERTA" & "=" & linACT("COMPUERTA")
        End If

        Dim res() As DataRow = Me.Coef.Tables(1).Select(sel)
        ' Zero matches and several matches both return Nothing, which makes unWDA drop the line.
        If res.Length = 1 Then Return res(0) Else Return Nothing
    End Function
    ''' <summary>
    ''' Each limit is a two-element {lower, upper} pair for this type, with its unit noted beside
    ''' it.
    ''' </summary>
    Public Sub iniLimites()
        '--se inicialixan los limites para este tipo de difusor, de forma que no se puedan calcular mas alla
        '--de los margenes dlimitados.
        Me.VZULim = New Integer() {10, 9000}  'm3/h
        Me.AptLim = New Integer() {0, 1500}  'm3/h
        Me.LwaLim = New Integer() {0, 80}  'dBA 'vzu 25 lwa 34 APT 34,8
        Me.XLim = New Double() {0.5, 40} 'm 
        Me.YLim = New Double() {0.5, 40} 'm 
        Me.VmaxLim = New Double() {0.03, 5} 'm/s
        Me.AthLim = New Double() {1, 30}
        Me.AtkLim = New Double() {1, 30}
        ' Allocated with two elements, both left at 0.0.
        Me.XkrLim = New Double(1) {}
        Me.YhLim = New Double() {1, 50} 'm 
        Me.ILim = New Double() {4, 125} 'm 
        Me.TvLim = New Double() {0.01, 0.5} 's 
    End Sub
End Class
End Namespace
