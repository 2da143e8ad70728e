Option Explicit On

Imports SL = ZenlaTo.datos.clsSacaDatosObturadores

Namespace Obturadores
    ''' <summary>
    ''' La clase contiene los metodos para calcular los obturadores ALA
    ''' </summary>
    Public Class clsALASO
        Inherits clsBaseObtura

#Region "variables Globales"

        Protected dtPatron As DataTable 'rellena con las ALASO posibles; filtra las dimensiones validas por seleccion del user
        Protected Coef As New DataSet

#End Region


        ''' <summary>
        ''' Loads the ALA-SO size data and sets the ALA-SO limits.
        ''' </summary>
        Sub New()
            SLdata = New SL("ALASO")
            Obturadores = SLdata.sacaDatos("MOD")
            iniLimites()
        End Sub

        ''' <summary>
        ''' Proceso principal para CALCULAR las unidades en función de los parámetros pasados previamente
        ''' </summary>

        Public Sub misModelos()
            miConteo = 0
            dtModelos.Rows.Clear()
            ' Coefficients are reloaded on every run, so buscaCoe searches the current COE data.
            Coef = SLdata.sacaDatos("COE")
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(System.String))
            dtPatron.Columns.Add("H", GetType(System.Int32))
            dtPatron.Columns.Add("B", GetType(System.Int32))
            dtPatron.AcceptChanges()

            Dim filtro$ = ""
            filtro += "TIPO = 'ALA-SO'"

            ' A zero height means no height filter. miHx selects exact (0), at most (1) or at
            ' least (2). Other values add no condition.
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

            ' ImportRow keeps only the TIPO, H and B columns defined in dtPatron.
            For Each odr As DataRow In Obturadores.Tables(1).Select(filtro)
                dtPatron.ImportRow(odr)
            Next
        End Sub


        ''' <summary>
        ''' Realiza el calculo de las ALA-SO para cada prestación posible 
        ''' </summary>
        Public Sub llenaTIPOs()

            For Each odr As DataRow In dtPatron.Rows
                unALA(odr)
            Next

        End Sub

        Private Sub unALA(ByVal linea As DataRow)
            ' nuevaLINEA
            Dim line As DataRow = nuevalinea(dtModelos)
            line.Item("TIPO") = miTIPO
            line.Item("H") = linea.Item("H")
            line.Item("B") = linea.Item("B")


            ' Coefficients depend only on the action, not on the size. Size enters the results
            ' only through vz.
            Dim lineC As DataRow = buscaCoe(line)
            If lineC Is Nothing Then Exit Sub

            ' Calculos de cada ALA
            For i As Integer = 1 To 4
                ' Each pass fills only values that are still zero. A VZU obtained from APT leaves
                ' VSTIRN empty until the next pass.
                calculoALA(line, lineC)
            Next

            ' @Añade linea a dtModelos
            If lineaValida(line) = True Then
                ' Only rows that pass lineaValida are added and counted.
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
        ''' Calcula de manera parcial una unidad ALA-SO. No esta completo ya que se obvian las variables de salida x,y,vmax
        ''' athokt,athuku,atokdr,ath,atk,xkr,yh,i y tv. El caudal deal tubo se calcula en funcion de apt.
        ''' </summary>
        ''' <param name="la">Datarow de la ALA que esta siendo calculada actualmente</param>
        Sub calculoALA(ByRef la As DataRow, ByVal C As DataRow)
            ' Free area in m², with 25 mm off the width and 51 mm off the height, times 3600. For
            ' B=325 and H=225: 300×174/1e6 = 0.0522 m², vz = 187.92, and VSTIRN 2 gives VZU 376.
            Dim vz As Double = (((la.Item("B") - 25) * (la.Item("H") - 51)) / 1000000) * 3600

            If la.Item("VSTIRN") = 0 And la.Item("VZU") <> 0 Then
                la.Item("VSTIRN") = calGen.miRedondeo(la.Item("VZU") / vz, 1)
            End If

            If la.Item("VZU") = 0 And la.Item("VSTIRN") <> 0 Then
                la.Item("VZU") = calGen.miRedondeo(la.Item("VSTIRN") * vz, 0)
            End If

            'Convierto a m3/h en vez de las m3/s del excel
            If la.Item("VZU") = 0 And la.Item("APT") <> 0 Then
                ' The quadratic in APT gives the face velocity, and multiplying by vz turns it
                ' into airflow.
                la.Item("VZU") = calGen.miRedondeo((C.Item("F104") * (la.Item("APT") ^ 2) + C.Item("F105") * la.Item("APT") + C.Item("F106")) * vz, 0)
            End If

            ' Despejamos de la ecuacion APT = F101 * (q/a)^2 + F102 * (q/a) + F103
            If la.Item("APT") = 0 And la.Item("VZU") <> 0 Then
                ' Here q/a is VZU/vz, the face velocity.
                la.Item("APT") = calGen.miRedondeo(C.Item("F101") * ((la.Item("VZU") / vz) ^ 2) + C.Item("F102") * (la.Item("VZU") / vz) + C.Item("F103"), 0)
            End If

        End Sub

        ''' <summary>
        ''' Busca la entrada en TIPO ALA-SO, dentro de la tabla modelos. Devuelve la fila correspondiente
        ''' </summary>
        ''' <param name="linACT">FIla del objeto que se esta calculando</param>
        ''' <returns>Devuelve una fila con la información que se guardará en dtModelos para su volcado posterior.</returns>
        Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
            Dim busca As String
            busca = "TIPO ='ALA-SO' AND ACCION ='" & linACT.Item("OPCIONES") & "'"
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
            ' ALA-SO ranges for airflow and face velocity differ from those of ALAS-F.
            VZULim = {100, 5600}
            VSTIRNLim = {1, 6}
            AptLim = {0, 100}
            LwaLim = {0, 65}
            Dim limVleck(1) As Integer
            ' Dim x(1) gives two zero elements. The same limCero array is shared by every field
            ' below.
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

        Default Public ReadOnly Property Bases(ByVal tipo As String) As String()
            Get
                ' A 0 selection makes creaPatron skip the filter for that dimension.
                Return {"0", "190", "240", "325", "425", "525", "625"}
            End Get
        End Property

        Public ReadOnly Property Alturas(ByVal tipo As String) As String()
            Get
                Return {"0", "190", "225", "240", "325", "425", "525"}
            End Get
        End Property
    End Class
End Namespace
