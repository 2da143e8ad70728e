Imports ZenlaToC.datos

Namespace Mino
    ''' <summary>
    ''' Builds the candidate models of one TIPO: New loads the MINO data and coefficients, and
    ''' misModelos adds the option columns, picks the pattern rows and runs each one through four
    ''' calculation passes; rows that pass lineaValida get a code and text, go into dtModelos and
    ''' become objMinoPAB objects in listMINOPAB.
    ''' </summary>
    Public Class clsMINOPAB
        Inherits clsBaseMino
        Implements IMinoPAB
        Protected dtPatron As DataTable
        Protected Coef As New DataSet
        ''' <summary>
        ''' The four option values are stored as given, copied into each row by newLin and joined
        ''' into the code by creaCodigo.
        ''' </summary>
        Protected miPlaca, miMarco, miConexion, miAccesorios As String
        Protected listMINOPAB As New List(Of objMinoPAB)
        Public WriteOnly Property Placa As String Implements IMinoPAB.Placa
            Set(value As String)
                miPlaca = value
            End Set
        End Property

        Public WriteOnly Property Marco As String Implements IMinoPAB.Marco
            Set(value As String)
                miMarco = value
            End Set
        End Property

        Public WriteOnly Property Conexion As String Implements IMinoPAB.Conexion
            Set(value As String)
                miConexion = value
            End Set
        End Property

        Public WriteOnly Property Accesorios As String Implements IMinoPAB.Accesorios
            Set(value As String)
                miAccesorios = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the live list, which llenaTIPOs clears and refills on every run.
        ''' </summary>
        Public ReadOnly Property getMINOSPAB() As List(Of objMinoPAB) Implements IMinoPAB.getMINOSPAB
            Get
                Return listMINOPAB
            End Get
        End Property
        Public Sub New()
            SLdata = New datos.clsSacaDatosMinos("MINO")
            Minos = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub
        Public Overrides Sub misModelos()
            ' adaptaTable must run before llenaTIPOs, since newLin writes the four option columns;
            ' it adds them without checking, so it relies on dtModelos not having them yet.
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            dtPatron = New DataTable With {.TableName = "PATRON"}
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()
            ' A miNW of 0 takes every size; a miNW of 2 gives "TIPO = '<miTIPO>' AND NW = 2".
            Dim strSelect As String = String.Format("TIPO = '{0}' {1}", miTIPO, If(miNW <> 0, String.Format("AND NW = {0}", miNW), ""))
            For Each r As DataRow In Minos.Tables(1).Select(strSelect)
                dtPatron.ImportRow(r)
            Next
        End Sub

        Private Sub llenaTIPOs()
            listMINOPAB.Clear()
            For Each L As DataRow In dtPatron.Rows
                unMINOPAB(L)
            Next
        End Sub

        Private Sub unMINOPAB(linea As DataRow)
            Dim la As DataRow = newLin(dtModelos)
            la("TIPO") = linea("TIPO")
            la("NW") = linea("NW")
            ' Coefficients are keyed by TIPO and NW only, and one row serves all four passes.
            Dim k As DataRow = buscaCoe(la)
            ' The passes chain results: a flow found late in one pass, for example from VMAX and
            ' X, feeds the level and pressure steps of the next.
            For i As Integer = 1 To 4
                calculoMINOPAB(la, k)
            Next

            If lineaValida(la) Then
                la("CODIGO") = creaCodigo(la)
                la("TEXTO") = sacaTexto(la)
                dtModelos.Rows.Add(la)
                miConteo += 1
                RowToObject(la)
            End If
        End Sub

        Private Function newLin(ByRef dtModelos As DataTable) As DataRow
            Dim la As DataRow = addLin(dtModelos)
            la("TIPO") = ""
            la("NW") = 0
            ' If returns miVena, or empty text when miVena is Nothing.
            la("VENA") = If(miVena, "")
            la("VZU") = miVzu
            la("LWA") = miLwa
            la("APT") = miAPT
            la("X") = miX
            la("VMAX") = miVMAX
            la("ATH") = miATH
            la("ATK") = miATK
            la("XKR") = miXKR
            la("YH") = miYH
            la("I") = miI
            la("TV") = miTV
            la("Placa") = miPlaca
            la("Marco") = miMarco
            la("Conexion") = miConexion
            la("Accesorios") = miAccesorios
            la("PRECIO") = 0
            la("PG") = ""
            ' Each row is stamped with this assembly's version.
            la("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
            la("CODIGO") = ""
            la("TEXTO") = ""
            Return la
        End Function

        Private Sub calculoMINOPAB(ByRef la As DataRow, k As DataRow)
            ' Here LWA = A1 + B1·ln(VZU), using the flow as it is with no length scaling; the
            ' third step below is its inverse.
            If (la("LWA") = 0 And la("VZU") <> 0) Then
                la("LWA") = calGen.miRedondeo(k("A1") + k("B1") * Math.Log(la("VZU")), 0)
            End If
            ' APT = 1.2·(VZU/CW)², so with VZU 100 and CW 20 it is 1.2·25 = 30.
            If (la("APT") = 0 And la("VZU") <> 0) Then
                la("APT") = calGen.miRedondeo((la("VZU") / k("CW")) ^ 2 * 1.2, 0)
            End If
            ' The flow is found from the level before it is tried from the pressure, so when both
            ' are given, LWA decides VZU and APT keeps its given value.
            If (la("VZU") = 0 And la("LWA") <> 0) Then
                la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("A1")) / k("B1")), 0)
            End If
            If (la("VZU") = 0 And la("APT") <> 0) Then
                la("VZU") = calGen.miRedondeo(k("CW") * Math.Sqrt((la("APT")) / 1.2), 0)
            End If

            ' VMAX = KV·VZU^NV·X^MV, solved in the next two steps for VZU and for X.
            If (la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0) Then
                la("VMAX") = calGen.miRedondeo(k("KV") * la("VZU") ^ k("NV") * la("X") ^ k("MV"), 2)
            End If
            If (la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0) Then
                la("VZU") = calGen.miRedondeo((la("VMAX") / (k("KV") * (la("X") ^ k("MV")))) ^ (1 / k("NV")), 0)
            End If
            If (la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0) Then
                la("X") = calGen.miRedondeo((la("VMAX") / (k("KV") * (la("VZU")) ^ k("NV"))) ^ (1 / k("MV")), 1)
            End If

            ' XKR = KX·ATK^NX·VZU^MX, solved in the next two steps for VZU and for ATK.
            If (la("XKR") = 0 And la("VZU") <> 0 And la("ATK") <> 0) Then
                la("XKR") = calGen.miRedondeo(k("KX") * la("ATK") ^ k("NX") * la("VZU") ^ k("MX"), 1)
            End If
            If (la("VZU") = 0 And la("XKR") <> 0 And la("ATK") <> 0) Then
                la("VZU") = calGen.miRedondeo((la("XKR") / (k("KX") * (la("ATK") ^ k("NX")))) ^ (1 / k("MX")), 0)
            End If
            If (la("ATK") = 0 And la("VZU") <> 0 And la("XKR") <> 0) Then
                la("ATK") = calGen.miRedondeo((la("XKR") / (k("KX") * (la("VZU") ^ k("MX")))) ^ (1 / k("NX")), 1)
            End If

            ' TV = KR·X^NR, with no size term.
            If (la("TV") = 0 And la("X") <> 0) Then
                la("TV") = calGen.miRedondeo((k("KR") * (la("X") ^ k("NR"))), 3)
            End If
            If (la("X") = 0 And la("TV") <> 0) Then
                la("X") = calGen.miRedondeo((la("TV") / k("KR")) ^ (1 / k("NR")), 1)
            End If
            ' I = 1/TV, so TV 0.2 gives I 5.
            If (la("I") = 0 And la("TV") <> 0) Then
                la("I") = calGen.miRedondeo(1 / la("TV"), 2)
            End If
            If (la("TV") = 0 And la("I") <> 0) Then
                la("TV") = calGen.miRedondeo(1 / la("I"), 3)
            End If
        End Sub

        ''' <summary>
        ''' Returns Nothing unless exactly one coefficient row matches.
        ''' </summary>
        Private Function buscaCoe(linACT As DataRow) As DataRow
            Dim selCoe() As DataRow = Coef.Tables(1).Select(String.Format("TIPO ='{0}' AND NW ={1} ", linACT("TIPO"), linACT("NW")))
            If selCoe.Length = 1 Then
                Return selCoe(0)
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' All ranges are fixed, the flow range included, since none of them depends on a length.
        ''' </summary>
        Private Sub iniLimites()
            VZULim = {52, 144}
            LwaLim = {25, 45}
            AptLim = {11, 44}
            XLim = {1, 10}
            VmaxLim = {0.1, 1.71}
            AtkLim = {4, 10}
            XkrLim = {2.3, 8.8}
            ILim = {2.79, 9.27}
            TvLim = {0.108, 0.358}
        End Sub
        Private Sub adaptaTable()
            dtModelos.Columns.Add("Placa", GetType(String))
            dtModelos.Columns.Add("Marco", GetType(String))
            dtModelos.Columns.Add("Conexion", GetType(String))
            dtModelos.Columns.Add("Accesorios", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

        Public Function creaCodigo(l As DataRow) As String Implements IMinoPAB.creaCodigo
            ' The code has six dash-separated fields: TIPO, NW and then the four option values.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}",
                                 l("TIPO"), l("NW"), l("Placa"), l("Marco"), l("Conexion"), l("Accesorios"))
        End Function
        Public Function sacaTexto(l As DataRow) As String Implements IMinoPAB.sacaTexto
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5}",
                                 busTexto("TIPO", l("TIPO")),
                                 busTexto("NW", l("NW")),
                                 busTexto("PLACA", l("Placa")),
                                 busTexto("MARCO", l("Marco")),
                                 busTexto("CONEXION", l("Conexion")),
                                 busTexto("ACCESORIOS", l("Accesorios")))
        End Function

        Public Sub RowToObject(l As DataRow) Implements IMinoPAB.RowToObject
            ' Errors are swallowed, so a row that fails conversion stays in dtModelos and in
            ' miConteo without an object in the list.
            Try
                Dim mino As objMinoPAB = New objMinoPAB With {.TIPO = l("TIPO"), .NW = l("NW"), .VENA = l("VENA"), .VZU = l("VZU"), .LWA = l("LWA"), .APT = l("APT"), .X = l("X"), .VMAX = l("VMAX"), .ATH = l("ATH"), .ATK = l("ATK"), .XKR = l("XKR"), .YH = l("YH"), .I = l("I"), .TV = l("TV"), .Placa = l("Placa"), .Marco = l("Marco"), .Conexion = l("Conexion"), .Accesorios = l("Accesorios"), .PRECIO = l("PRECIO"), .PG = l("PG"), .DLLVERSION = l("DLLVERSION"), .CODIGO = l("CODIGO"), .TEXTO = l("TEXTO")}
                listMINOPAB.Add(mino)
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
