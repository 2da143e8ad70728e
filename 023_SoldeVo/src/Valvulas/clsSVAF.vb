Imports SoldeVo.HVAC

Namespace Valvulas

    ''' <summary>
    ''' Generates and sizes every SVA-F valve of type miTIPO, limited to one NW when miNW is not 0.
    ''' The mi* fields and dtModelos come from clsBaseValvulas. Each accepted valve is appended to
    ''' dtModelos and counted in miConteo.
    ''' </summary>
    Public Class clsSVAF
        Inherits clsBaseValvulas

        Protected dtPatron As DataTable
        Protected Coef As New DataSet()

        ''' <summary>
        ''' Inicia los parámetros más importantes y calcúlos iniciales para el CFG de una válvula.
        ''' </summary>
        Public Sub New()
            SLdata = New clsSacaDatosValvulas("SVAF")
            Valvulas = SLdata.sacaDatos("MOD")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' Realiza las Consultas de las DataTable 1 = Modelos, 2 = coeficientes 1 y 3 = coeficientes 2 para generar todas la válvulas posibles de la familia SVA-F 
        ''' </summary>
        Public Sub misModelos()
            ' Order matters. unSV loops over dtPatron and looks up rows in Coef, so both must be
            ' loaded before llenaTIPOs runs.
            Coef = SLdata.sacaDatos("COE")
            dtModelos.Rows.Clear()
            miConteo = 0
            creaPatron()
            llenaTIPOs()
        End Sub

        ''' <summary>
        ''' Realiza el DataTable que generará todas las válvulas de un tipo específico
        ''' </summary>
        Private Sub creaPatron()
            Dim linCoe As DataRow
            Dim modelos() As DataRow

            '*** creamos la datatable especifica para el patron elegido  ***
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"              'nombre
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()
            dtPatron.Clear()

            ' A miNW of 0 selects every NW of the type. For example, miNW 125 gives "TIPO =
            ' 'SVA-FS' AND NW = 125".
            Dim filtro = String.Format("TIPO = '{0}'{1}", miTIPO, IIf(miNW <> 0, " AND NW = " & miNW, ""))

            modelos = Valvulas.Tables(1).Select(filtro)

            For Each linCoe In modelos
                ' ImportRow copies values by column name, so only TIPO and NW reach the pattern.
                dtPatron.ImportRow(linCoe)
            Next

        End Sub

        ''' <summary>
        ''' Llena los tipos de válvulas para el patrón seleccionado 
        ''' </summary>
        Public Sub llenaTIPOs()

            For Each lin As DataRow In dtPatron.Rows
                'si los datos son validos creamos la linea
                unSV(lin)
            Next

        End Sub

        ''' <summary>
        ''' Calcula toda la caracterización para una válvula de: 
        ''' Potencia Acústica
        ''' Flujo de Volumen
        ''' Velocidad de Salida
        ''' Presión Dinámica
        ''' Presión Diferencial
        ''' </summary>
        ''' <param name="linea">Conjunto de pares Atributo - Valor que caracterizan una Válvula BK</param>
        Private Sub unSV(ByVal linea As DataRow)
            Dim linNueva As DataRow
            Dim linCoe As DataRow

            linNueva = nuevalinea(dtModelos)          'dtModelos son todas las lineas
            ' Only NW comes from the pattern row. TIPO comes from miTIPO, which the filter has
            ' already matched.
            linNueva("NW") = linea("NW")


            linCoe = buscaCoe(linNueva)
            ' The valve is skipped when there is not exactly one coefficient row. For SVA-FF only,
            ' it is also skipped when SEPARA lies outside the range separaME allows for its NW.
            If Not IsNothing(linCoe) AndAlso Not (linNueva("TIPO") = "SVA-FF" And Not separaME(linNueva)) Then
                ' Each pass fills only fields that are still 0, so values given by the caller are
                ' never overwritten.
                For i = 1 To 4

                    calculos(linNueva, linCoe)
                Next

                If lineaValida(linNueva) Then
                    'lo paso a 10%Lp
                    If linNueva("TIPO") = "SVA-FF" Then
                        ' Takes back the 4 that calculos adds to LWA for non-FS types. For
                        ' example, LWA 45 gives LP10A 41.
                        linNueva("LP10A") = linNueva("LWA") - 4
                    End If

                    ' A row joins dtModelos only here, so candidates that fail any check leave no
                    ' trace.
                    dtModelos.Rows.Add(linNueva)
                    miConteo += 1
                End If
            End If

        End Sub

        ''' <summary>
        '''  Crear una nueva línea con los parametros iniciales por defecto o las que ya tuviera definido el DataTable de Válvulas 
        ''' </summary>
        ''' <param name="dtModelos">DataTable donde vamos a cargar la nueva línea </param>
        ''' <returns>Línea del DataTable </returns>
        Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim lin As DataRow

            ' Every row starts from the current inputs. Fields left at 0 mark the unknowns that
            ' calculos fills.
            lin = dtModelos.NewRow
            lin("TIPO") = miTIPO
            lin("NW") = 0
            lin("SEPARA") = miSepara
            lin("OPCIONES") = miOpc
            lin("VZU") = miVzu
            lin("LWA") = miLwa
            lin("APT") = miAPT
            lin("X") = miX
            lin("Y") = miY

            lin("VMAX") = miVMAX

            lin("ATOH") = miATOH
            lin("ATOK") = miATOK
            lin("XKR") = miXKR
            lin("YH") = miYH
            lin("I") = miI
            lin("TV") = miTV
            lin("PRECIO") = 0
            lin("PG") = ""

            Return lin
        End Function

        ''' <summary>
        ''' Calcula la parte de la válvula rellenando el valor de los parámetros no definidos por 
        ''' Ecuaciones matemáticas 
        ''' </summary>
        ''' <param name="la">Datos de la válvula </param>
        ''' <param name="c">Coeficente utilizado para los cálculos </param>
        Private Sub calculos(ByRef la As DataRow, ByVal c As DataRow)
            'tipo: todos                                 modelo:todos
            'variables conocidas: separa x1
            'variable desconocidas: vzu lwa apt 
            Dim xnw, dynw, alnw As Double

            ' Polynomial fits in SEPARA. With SEPARA 0 they reduce to A20, B20 and CW0.
            xnw = c("A24") * la("SEPARA") ^ 4 + c("A23") * la("SEPARA") ^ 3 + c("A22") * la("SEPARA") ^ 2 + c("A21") * la("SEPARA") + c("A20")
            dynw = c("B24") * la("SEPARA") ^ 4 + c("B23") * la("SEPARA") ^ 3 + c("B22") * la("SEPARA") ^ 2 + c("B21") * la("SEPARA") + c("B20")
            alnw = c("CW2") * la("SEPARA") ^ 2 + c("CW1") * la("SEPARA") + c("CW0")

            ' SVA-FS uses VZU directly. The other types feed VZU / 3.6 into the same fits and add
            ' 4 to LWA, and each inverse formula undoes both. For example, VZU 360 enters as 100.
            If la("TIPO") = "SVA-FS" Then
                If la("VZU") = 0 And la("LWA") <> 0 Then
                    ' VZU is taken from LWA first, and the APT branch runs only if VZU is still 0.
                    ' This inverts LWA = xnw + dynw·ln(VZU): with xnw 20, dynw 10 and LWA 66, VZU
                    ' = exp(4.6), about 99.5 before rounding.
                    la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - xnw) / dynw), 0)
                End If

                If la("VZU") = 0 And la("APT") <> 0 Then
                    ' Inverts APT = 1.2·(VZU/alnw)^B. With alnw 50, B 2 and APT 4.8, VZU =
                    ' 50·4^0.5 = 100.
                    la("VZU") = calGen.miRedondeo(alnw * (la("APT") / 1.2) ^ (1 / c("B")), 0)
                End If

                If la("LWA") = 0 And la("VZU") <> 0 Then
                    la("LWA") = calGen.miRedondeo(xnw + dynw * Math.Log(la("VZU")), 0)
                End If

                If la("APT") = 0 And la("VZU") <> 0 Then
                    la("APT") = calGen.miRedondeo(1.2 * (la("VZU") / alnw) ^ c("B"), 0)
                End If

            Else
                If la("VZU") = 0 And la("LWA") <> 0 Then
                    la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - 4 - xnw) / dynw) * 3.6, 0)
                End If

                If la("VZU") = 0 And la("APT") <> 0 Then
                    la("VZU") = calGen.miRedondeo(alnw * (la("APT") / 1.2) ^ (1 / c("B")) * 3.6, 0)
                End If

                If la("LWA") = 0 And la("VZU") <> 0 Then
                    la("LWA") = calGen.miRedondeo(xnw + dynw * Math.Log((la("VZU") / 3.6)) + 4, 0)
                End If

                If la("APT") = 0 And la("VZU") <> 0 Then
                    la("APT") = calGen.miRedondeo(1.2 * (la("VZU") / 3.6 / alnw) ^ c("B"), 0)
                End If

            End If
        End Sub

        ''' <summary>
        ''' Busca el coeficiente de la válvula
        ''' </summary>
        ''' <param name="linACT">Línea que hay que considerar del DataTable </param>
        ''' <returns>Devuelve la línea de la cual hay que obtener los valores correspondientes </returns>
        Private Function buscaCoe(ByVal linACT As DataRow) As DataRow
            Dim filtro As String
            Dim linCoe() As DataRow
            ' Zero or duplicate coefficient rows return Nothing, and unSV then drops the valve.
            filtro = "TIPO ='" & miTIPO & "' AND NW=" & linACT("NW")
            linCoe = Coef.Tables(1).Select(filtro)
            If linCoe.Length = 1 Then Return linCoe(0) Else Return Nothing

        End Function

        ''' <summary>
        ''' Declara los primeros datos acerca de valores máximos y mínimos 
        ''' </summary>
        Public Sub iniLimites()
            ' ceros(1) holds two zeros. The same array instance backs all seven limits below, so
            ' writing one element changes all of them.
            Dim ceros(1) As Double

            VZULim = {10, 300}
            AptLim = {0, 300}
            LwaLim = {0, 65}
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
        ''' Separa las válvulas que cuya separación estan comprendidos con nuestro IsBetween 
        ''' </summary>
        ''' <param name="lin">Datos de la válvula </param>
        ''' <returns>Válvulas que estén entre nuestro IsBetween</returns>
        Public Function separaME(ByVal lin As DataRow) As Boolean
            Dim separa As Object
            separa = lin("NW")
            ' Any NW other than 100, 125, 160 or 200 returns False, so SVA-FF valves of other
            ' sizes are always dropped.
            Select Case separa
                Case "100"
                    Return IsBetween(lin("SEPARA"), -15, 10)
                Case "125"
                    Return IsBetween(lin("SEPARA"), -10, 10)
                Case "160"
                    Return IsBetween(lin("SEPARA"), -10, 15)
                Case "200"
                    Return IsBetween(lin("SEPARA"), -3, 20)
                Case Else
                    Return False
            End Select
        End Function


        ''' <summary>
        ''' Calcula si el número es mayor que el inferior pasado por argumento y es menor número pasado por argumento 
        ''' </summary>
        ''' <param name="Value">Número para saber si está entre nuestro IsBetween </param>
        ''' <param name="LowerValue">Número para averiguar el IsBetween inferior al rango que se establece para ser válido </param>
        ''' <param name="UpperValue">Número para averiguar el IsBetween superior al rango que se establece para ser válido </param>
        ''' <returns>True para los números que estén entre nuestro IsBetween o false para los que estén fuera del IsBetween</returns>
        Public Function IsBetween(ByVal Value As Integer, ByVal LowerValue As Integer, ByVal UpperValue As Integer) As Boolean
            ' Both bounds are inclusive, so IsBetween(10, -15, 10) is True.
            If Value >= LowerValue And Value <= UpperValue Then
                Return True
            Else
                Return False
            End If
        End Function

    End Class

End Namespace
