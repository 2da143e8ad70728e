Option Explicit On
Imports SL = ZenlaTo.datos.clsSacaDatosObturadores

''' <summary>
''' La clase contiene los metodos para calcular los obturadores ALASF
''' </summary>
Namespace Obturadores
    ''' <summary>
    ''' Computes ALAS-F dampers. It filters sizes by the requested height and width, derives the
    ''' missing performance values from the coefficient table and keeps only rows that pass
    ''' lineaValida.
    ''' </summary>
    Public Class clsALASF
        Inherits clsBaseObtura


#Region "variables Globales"
        Protected dtPatron As DataTable
        Protected Coef As New DataSet
#End Region


        Sub New()
            SLdata = New SL("ALASF")
            Obturadores = SLdata.sacaDatos("MOD")
            ' Limits are set once here, so every call to misModelos validates against the same
            ' ranges.
            iniLimites()
        End Sub

        ''' <summary>
        ''' Proceso principal para CALCULAR las unidades en función de los parámetros pasados previamente
        ''' </summary>

        Public Sub misModelos()
            ' The count is reset on each run, and each valid row added in unALA increments it.
            miConteo = 0
            dtModelos.Rows.Clear()
            ' Coefficients are reloaded on every run, so buscaCoe always searches the current COE
            ' data.
            Coef = SLdata.sacaDatos("COE")
            creaPatron()
            llenaTIPOs()
        End Sub

        ''' <summary>
        ''' Crea la tabla temporal que contiene todas las ALAS-F existentes previamente al calculo
        ''' </summary>
        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(System.String))
            dtPatron.Columns.Add("H", GetType(System.Int32))
            dtPatron.Columns.Add("B", GetType(System.Int32))
            dtPatron.AcceptChanges()

            Dim filtro$ = ""
            filtro += "TIPO = 'ALAS-F'"

            ' A zero height means no height filter. miHx selects the comparison: 0 exact, 1 at
            ' most, 2 at least. Any other value adds no condition.
            If Not miH = 0 Then
                Select Case miHx
                    Case 0
                        filtro += " AND H = " & miH
                    Case 1
                        filtro += " AND H <= " & miH
                    Case 2
                        filtro += " AND H >= " & miH
                End Select
            End If

            If Not miB = 0 Then
                Select Case miBx
                    Case 0
                        filtro += " AND B = " & miB
                    Case 1
                        filtro += " AND B <= " & miB
                    Case 2
                        filtro += " AND B >= " & miB
                End Select
            End If

            ' Sizes come from the second table of the MOD data. ImportRow copies only the TIPO, H
            ' and B columns that dtPatron defines.
            For Each odr As DataRow In Obturadores.Tables(1).Select(filtro)
                dtPatron.ImportRow(odr)
            Next
        End Sub

        ''' <summary>
        ''' Realiza el calculo de las ALAS-F para cada prestación posible 
        ''' </summary>
        Public Sub llenaTIPOs()

            For Each odr As DataRow In dtPatron.Rows
                unALA(odr)
            Next

        End Sub

        ''' <summary>
        ''' Rellena las filas de una ALAS-F hasta un máximo de 4 filas que serán escritas
        ''' posteriormente a tabla html.
        '''                    contenida en los obturadores.
        ''' </summary>
        ''' <param name="linea">Fila de la tabla obturadores que contiene las ALAS-F</param>
        Private Sub unALA(ByVal linea As DataRow)
            ' nuevaLINEA
            Dim line As DataRow = nuevalinea(dtModelos)
            line.Item("TIPO") = miTIPO
            line.Item("H") = linea.Item("H")
            line.Item("B") = linea.Item("B")


            ' The match is by action and exact size, so each size needs its own coefficient row.
            Dim lineC As DataRow = buscaCoe(line)
            If lineC Is Nothing Then Exit Sub

            ' Calculos de cada ALA
            For i As Integer = 1 To 4
                ' Each pass fills only values that are still zero, and some are derived after the
                ' step that would use them. For example, VSTIRN found from LWA reaches VZU only on
                ' the next pass.
                calculoALA(line, lineC)
            Next

            ' @Añade linea a dtModelos
            If lineaValida(line) = True Then
                ' The row from NewRow joins dtModelos only here, so rows that fail lineaValida are
                ' discarded.
                dtModelos.Rows.Add(line)
                miConteo += 1
            End If

        End Sub

        ''' <summary>
        ''' Crea una nueva linea, con las caracteristicas pasadas como parametros, en la tabla temporal dtModelos
        ''' </summary>
        ''' <param name="dtModelos">DataTable a la que se le va a agregar la linea</param>
        ''' <returns>Nueva linea recien creada</returns>
        Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim line As DataRow = dtModelos.NewRow()
            line.Item("TIPO") = ""
            line.Item("H") = 0
            line.Item("B") = 0
            ' An empty air selection is stored as "Z".
            line.Item("AIRE") = If(miAire = "", "Z", miAire)
            line.Item("OPCIONES") = miOpc
            line.Item("VZU") = miVzu
            line.Item("VSTIRN") = miVSTIRN
            line.Item("VLECK") = miVleck
            line.Item("VZU") = miVzu
            line.Item("LWA") = miLwa
            line.Item("APT") = miAPT
            line.Item("X") = miX
            line.Item("Y") = miY
            line.Item("VMAX") = miVMAX
            line.Item("ATOH") = miATOH
            line.Item("ATOK") = miATOK
            line.Item("XKR") = miXKR
            line.Item("YH") = miYH
            line.Item("I") = miI
            line.Item("TV") = miTV
            line.Item("PRECIO") = 0
            line.Item("PG") = ""

            Return line
        End Function

        ''' <summary>
        ''' Calcula de manera parcial una unidad ALA-F. No esta completo ya que se obvian las variables de salida x,y,vmax
        ''' athokt,athuku,atokdr,ath,atk,xkr,yh,i y tv. El caudal deal tubo se calcula en funcion de lwa y apt.
        ''' </summary>
        ''' <param name="la">DataRow de la ALA que esta siendo calculada actualmente</param>
        Sub calculoALA(ByRef la As DataRow, ByVal C As DataRow)
            ' Free area in m² (height less 135 mm) times 3600, so that VZU divided by vz gives
            ' VSTIRN. For B=1000 and H=1000: 1000×865/1e6 = 0.865 m², vz = 3114, and VSTIRN 2
            ' gives VZU 6228.
            Dim vz As Double = ((la.Item("B") * (la.Item("H") - 135)) / 1000000) * 3600

            If la.Item("VSTIRN") = 0 And la.Item("VZU") <> 0 Then
                la.Item("VSTIRN") = calGen.miRedondeo(la.Item("VZU") / vz, 1)
            End If

            If la.Item("VZU") = 0 And la.Item("VSTIRN") <> 0 Then
                la.Item("VZU") = calGen.miRedondeo(la.Item("VSTIRN") * vz, 0)
            End If

            ' Size term of the sound power, from the natural log of the gross face area in m². It
            ' appears in both directions of the LWA formula below.
            Dim LW0 As Double = C.Item("f199") + C.Item("f198") * Math.Log((la.Item("H") * la.Item("B")) / 1000000)

            ' Segunnu las variables de salida. Las calcula en el siguiente orden
            ' vstirn <- lwa, apt
            ' lwa <- vstirn
            ' apt <- vstirn

            If la.Item("VSTIRN") = 0 And la.Item("LWA") <> 0 Then
                ' Inverse of the LWA formula further down: VSTIRN = exp((LWA − LW0 − f101) /
                ' f102).
                la.Item("VSTIRN") = calGen.miRedondeo(Math.Exp(((la.Item("LWA") - LW0) - C.Item("f101")) / C.Item("f102")), 1)
            End If

            If la.Item("VSTIRN") = 0 And la.Item("APT") <> 0 Then
                ' Inverse of APT = f105 × VSTIRN^f106. It is reached only when neither VZU nor LWA
                ' produced a velocity.
                la.Item("VSTIRN") = calGen.miRedondeo(Math.Pow(la.Item("APT") / C.Item("f105"), 1 / C.Item("f106")), 1)
            End If

            If la.Item("LWA") = 0 And la.Item("VSTIRN") <> 0 Then
                la.Item("LWA") = calGen.miRedondeo(C.Item("f101") + C.Item("f102") * Math.Log(la.Item("VSTIRN")) + LW0, 0)
            End If

            If la.Item("APT") = 0 And la.Item("VSTIRN") <> 0 Then
                la.Item("APT") = calGen.miRedondeo(C.Item("f105") * Math.Pow(la.Item("VSTIRN"), C.Item("f106")), 0)
            End If

        End Sub

        ''' <summary>
        ''' Busca la entrada en TIPO ALAS-F, dentro de la tabla modelos. Devuelve la fila correspondiente
        ''' </summary>
        ''' <param name="linACT">Fila del objeto que se esta calculando</param>
        ''' <returns>Devuelve una fila con la información que se guardará en dtModelos para su volcado posterior.</returns>
        Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
            Dim busca As String
            busca = "TIPO ='ALAS-F' AND ACCION ='" & linACT.Item("OPCIONES") & "' AND B=" & linACT.Item("B") & " AND H="
            busca &= linACT.Item("H")
            Dim linea() As DataRow = Coef.Tables(1).Select(busca)
            ' Nothing is returned unless exactly one row matches.
            If linea.Length = 1 Then
                ' @Devuelve la linea de la tabla
                buscaCoe = linea(0)
            Else
                ' @Devuelve nada
                buscaCoe = Nothing
            End If
        End Function
        Sub iniLimites()
            ' Each limit is a two-element array. These are the ALAS-F ranges for airflow, face
            ' velocity, pressure drop and sound power.
            VZULim = {1000, 44000}
            VSTIRNLim = {0.4, 6}
            AptLim = {0, 100}
            LwaLim = {0, 65}
            ' Dim x(1) declares two elements, both zero. The single limCero array is shared by
            ' every field below, so changing one element changes them all.
            Dim limVleck(1) As Integer
            Dim limCero(1) As Double
            VLECKLim = limVleck
            XLim = limCero
            YLim = limCero
            VmaxLim = limCero
            AthLim = limCero
            AtkLim = limCero
            XkrLim = limCero
            YhLim = limCero
            ILim = limCero
            TvLim = limCero
        End Sub

        ''' <summary>
        ''' Devuelve las posibles bases del obturador
        ''' </summary>
        Default Public ReadOnly Property Bases(ByVal tipo As String) As String()
            Get
                ' A 0 selection makes creaPatron skip the filter for that dimension.
                Return {"0", "1000", "1200", "1400", "1600", "1800", "2000"}
            End Get
        End Property

        Public ReadOnly Property Alturas(ByVal tipo As String) As String()
            Get
                Return {"0", "1000", "1250", "1500", "1750", "2000"}
            End Get
        End Property
    End Class
End Namespace
