' Builds a table of DBB-RR models: the constructor loads the model and coefficient tables,
' misModelos filters the model table by the chosen NW, L and RANURAS, and each matching row is
' seeded with the user's inputs and then solved. Solving runs calculo, which fills each zero field
' from nonzero ones through coefficient formulas. It repeats up to four passes so that values
' derived late can feed equations that ran earlier. A fractional VK is solved at the two
' neighbouring whole VK values and interpolated. Rows accepted by lineaValida are appended to
' dtModelos and counted in miConteo.
Imports System.Math
Imports ZenlaTo.datos
Namespace REJILLAS
Public Class clsDBBRR
    Inherits clsBaseREJ
    Protected SLdata As clsSacaDatosDBBRR
    ''' <summary>
    ''' Rows of the model table matching the current filter; rebuilt by creaPatron on each
    ''' misModelos call and read by llenaTIPOs.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Coefficients looked up by buscaCoe on TIPO, NW, COMPUERTA and VK; the empty DataSet is
    ''' replaced in the constructor.
    ''' </summary>
    Protected Coef As DataSet = New DataSet
    ''' <summary>
    ''' Coefficients looked up by buscaCoeB on L and RANURAS.
    ''' </summary>
    Protected CoefB As DataSet = New DataSet


    Sub New()
        'ini tablas
        SLdata = New clsSacaDatosDBBRR("DBBRR")
        REJILLAS = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        CoefB = SLdata.sacaCoeB
        iniLimites()
        miConteo = 0
    End Sub
    ''' <summary>
    ''' calcula los modelos
    ''' </summary>
#Region "calculo modelos"
    ''' <summary>
    ''' Call after the mi* input fields are set. Clearing first keeps repeated calls from
    ''' accumulating rows, and creaPatron must run before llenaTIPOs because it replaces dtPatron.
    ''' </summary>
    Sub misModelos()
        dtModelos.Rows.Clear()
        miConteo = 0
        creaPatron()
        llenaTIPOs()
    End Sub
    Private Sub creaPatron()
        'Crea el patron para obtener las filas
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Int32))
        dtPatron.Columns.Add("L", GetType(Int32))
        dtPatron.Columns.Add("RANURAS", GetType(Int32))
        dtPatron.AcceptChanges()
        ' A zero input leaves that dimension out of the filter. Example: miNW=315, miL=0, miS=4
        ' gives TIPO = 'DBB-RR' AND NW = 315 AND RANURAS = 4.
        Dim sw As String = ""
        sw &= "TIPO = 'DBB-RR'"
        If miNW <> 0 Then
            sw &= " AND NW = " & miNW
        End If
        If miL <> 0 Then
            sw &= " AND L = " & miL
        End If
        If miS <> 0 Then   'Ranuras
            sw &= " AND RANURAS = " & miS
        End If

        'Selecciona las filas de acuerdo al patron
        Dim miFilas() As DataRow = REJILLAS.Tables(1).Select(sw)
        For Each mila As DataRow In miFilas
            ' dtPatron has only the four columns that unPA reads afterwards.
            dtPatron.ImportRow(mila)
        Next
    End Sub
    Sub llenaTIPOs()
        For Each lint As DataRow In dtPatron.Rows
            unPA(lint)
        Next
    End Sub
    Private Sub unPA(linea As DataRow)
        Dim lin As DataRow
        lin = nuevalinea(dtModelos)
        lin("TIPO") = linea("TIPO")
        lin("NW") = linea("NW")
        lin("L") = linea("L")
        lin("RANURAS") = linea("RANURAS")
        Dim i As Integer
        ' Four passes are needed because calculo only fills fields that are still zero, and its
        ' equations run in a fixed order. A VZU derived late in one pass, for example from VMAX,
        ' can only feed LWA and APT in the next pass. A failed pass drops the row without adding
        ' it.
        For i = 1 To 4
            If Not calculoPA(lin) Then Exit Sub
        Next
        ' lineaValida is inherited; only rows it accepts are added and counted.
        If lineaValida(lin) = True Then
            dtModelos.Rows.Add(lin)
            miConteo += 1
        End If
    End Sub
    ''' <summary>
    ''' Crea una nueva linea a partir de los datos iniciales
    ''' </summary>
    Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim nLin As DataRow

        ' Zero or empty values mean unknown to calculo, which solves them from the known ones.
        nLin = dtModelos.NewRow
        nLin("TIPO") = ""
        nLin("NW") = 0
        nLin("L") = 0
        nLin("RANURAS") = 0
        ' AIRE defaults to Z when no air value was given.
        nLin("AIRE") = If(miAire = "", "Z", miAire)
        nLin("VK") = miVk
        nLin("COMPUERTA") = miCompuerta
        nLin("LAMAS") = miLamas
        nLin("VZU") = miVzu
        nLin("LWA") = miLwa
        nLin("APT") = miAPT
        nLin("X") = miX
        nLin("Y") = miY
        nLin("VMAX") = miVMAX
        nLin("ATOH") = miATOH
        nLin("ATOK") = miATOK

        nLin("XKR") = miXKR
        nLin("YH") = miYH
        nLin("I") = miI
        nLin("TV") = miTV

        nLin("PRECIO") = 0

        nLin("PG") = ""

        Return nLin
    End Function
#End Region

    Function calculoPA(ByRef la As DataRow) As Boolean
        ' A VK equal to its floor is a whole number, which buscaCoe can match directly against the
        ' VK column.
        If Floor(la("VK")) = la("VK") Then
            'hay que calcular solo para ese caudal
            Dim miCal As DataRow = calculo(la, la("VK"))
            If miCal Is Nothing Then Return False
            la("VZU") = miCal("VZU")
            la("LWA") = miCal("LWA")
            la("APT") = miCal("APT")
            la("X") = miCal("X")
            la("Y") = miCal("Y")
            la("VMAX") = miCal("VMAX")
            la("ATOH") = miCal("ATOH")
            la("ATOK") = miCal("ATOK")
            la("XKR") = miCal("XKR")
            la("YH") = miCal("YH")
            la("I") = miCal("I")
            la("TV") = miCal("TV")
        Else
            'Hay que interpolar
            Dim mi1, mi2 As Integer
            ' Example: VK = 3.4 solves at 3 and at 4, then interpolates each field at miVk, which
            ' equals la("VK") because nuevalinea copied it.
            mi1 = Floor(la("VK"))
            mi2 = Ceiling(la("VK"))
            'calculo los dos caudales
            Dim linea1, linea2 As DataRow
            linea1 = calculo(la, mi1)
            linea2 = calculo(la, mi2)
            ' Both neighbouring solutions are needed; if either fails, for example because a VK
            ' has no coefficient row, the whole model row is rejected.
            If linea1 Is Nothing OrElse linea2 Is Nothing Then Return False
            la("VZU") = calGen.interpolar(miVk, mi1, mi2, linea1("VZU"), linea2("VZU"), 0)
            la("LWA") = calGen.interpolar(miVk, mi1, mi2, linea1("LWA"), linea2("LWA"), 0)
            la("APT") = calGen.interpolar(miVk, mi1, mi2, linea1("APT"), linea2("APT"), 0)
            la("X") = calGen.interpolar(miVk, mi1, mi2, linea1("X"), linea2("X"), 2)
            la("Y") = calGen.interpolar(miVk, mi1, mi2, linea1("Y"), linea2("Y"), 2)
            la("VMAX") = calGen.interpolar(miVk, mi1, mi2, linea1("VMAX"), linea2("VMAX"), 2)
            la("ATOH") = calGen.interpolar(miVk, mi1, mi2, linea1("ATOH"), linea2("ATOH"), 0)
            la("ATOK") = calGen.interpolar(miVk, mi1, mi2, linea1("ATOK"), linea2("ATOK"), 0)
            la("XKR") = calGen.interpolar(miVk, mi1, mi2, linea1("XKR"), linea2("XKR"), 1)
            la("YH") = calGen.interpolar(miVk, mi1, mi2, linea1("YH"), linea2("YH"), 1)
            la("I") = calGen.interpolar(miVk, mi1, mi2, linea1("I"), linea2("I"), 1)
            la("TV") = calGen.interpolar(miVk, mi1, mi2, linea1("TV"), linea2("TV"), 2)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Works on a copy of the row in a clone of its table, with VK replaced by the given whole
    ''' value, so the caller's row is not modified. Any exception returns Nothing, including a
    ''' missing coefficient row, since indexing a Nothing row throws.
    ''' </summary>
    Public Function calculo(laLin As DataRow, ByVal Vk As Integer) As DataRow
#Region "VELBEMEX - CALCULO CAJA DOS BATERIAS DE REJILLAS "
        Try

            Dim Vf As Double
            Dim ALG As Double

            Dim tabFila As DataTable = laLin.Table.Clone
            Dim linAct As DataRow = tabFila.NewRow

            linAct("TIPO") = laLin("TIPO")
            linAct("NW") = laLin("NW")
            linAct("L") = laLin("L")
            linAct("RANURAS") = laLin("RANURAS")

            linAct("VK") = Vk
            linAct("COMPUERTA") = laLin("COMPUERTA")
            linAct("LAMAS") = laLin("LAMAS")
            ' Known values are carried over so the equations below only fill those still zero.
            linAct("VZU") = laLin("VZU")   'para compatibilidades 
            linAct("LWA") = laLin("LWA")   'para compatibilidades 
            linAct("APT") = laLin("APT")  'para compatibilidades 
            linAct("X") = laLin("X")   'para compatibilidades 
            linAct("Y") = laLin("Y")   'para compatibilidades 
            linAct("VMAX") = laLin("VMAX")   'para compatibilidades 
            linAct("ATOH") = laLin("ATOH")   'para compatibilidades 
            linAct("ATOK") = laLin("ATOK")   'para compatibilidades 

            linAct("XKR") = laLin("XKR")   'para compatibilidades     
            linAct("YH") = laLin("YH")
            linAct("I") = laLin("I")
            linAct("TV") = laLin("TV")   'para compatibilidades 

            tabFila.Rows.Add(linAct)

            'cargar coeficientes
            Dim lineCoe As DataRow = buscaCoe(linAct)
            ' Either lookup gives Nothing unless exactly one row matches; the first use of that
            ' row then throws, and the Catch returns Nothing.
            Dim lineCoeB As DataRow = buscaCoeB(linAct)

            'calculo las perdidas 
            'CAL DATOS TEORICOS
            Vf = lineCoeB("FQ") * 3600 * lineCoeB("KF")

            'DATOS TEORICOS YA CALCULADOS

            '*AÑADIDO INTERPOLACION COEFICIENTE DE VELOCIDAD
            If linAct("LWA") = 0 And linAct("VZU") <> 0 Then linAct("LWA") = calGen.miRedondeo((lineCoe("f101") + lineCoe("f102") * Log(linAct("VZU") / Vf)) * lineCoe("f888"), 0)
            ' Each equation pair solves one field from another: LWA and APT from VZU, or VZU back
            ' from LWA and then from APT, all scaled by Vf = FQ*3600*KF. If LWA and APT are both
            ' given with VZU zero, VZU comes from LWA and the APT inverse is skipped.
            If linAct("APT") = 0 And linAct("VZU") <> 0 Then linAct("APT") = calGen.miRedondeo(lineCoe("f105") * (linAct("VZU") / Vf) ^ lineCoe("f106") * lineCoe("f777"), 0)
            If linAct("VZU") = 0 And linAct("LWA") <> 0 Then linAct("VZU") = calGen.miRedondeo(Exp((((linAct("LWA") / lineCoe("f888")) - lineCoe("f101")) / lineCoe("f102"))) * Vf, 0)
            If linAct("VZU") = 0 And linAct("APT") <> 0 Then linAct("VZU") = calGen.miRedondeo((((linAct("APT") / lineCoe("f777")) / lineCoe("f105")) ^ (1 / lineCoe("f106"))) * Vf, 0)


            'CALCULOS
            ALG = 2000 / (linAct("L") * linAct("RANURAS"))
            'APLICAMOS POTENCIAS PA 
            If linAct("LAMAS").ToString.Contains("H") Then

                ' LAMAS values containing H use F222 for exactly He and F223 otherwise. ALG = 2000
                ' / (L * RANURAS) scales VZU here, for example L=500 and RANURAS=2 give ALG=2.
                Dim F222 As Double = 0
                If linAct("LAMAS") = "He" Then
                    F222 = lineCoeB("F222")
                Else
                    F222 = lineCoeB("F223")
                End If

                '*******************************************************
                If linAct("VMAX") = 0 And linAct("VZU") <> 0 And linAct("X") <> 0 Then linAct("VMAX") = calGen.miRedondeo(lineCoe("f201") * (linAct("VZU") * ALG) ^ lineCoe("f202") * linAct("X") ^ lineCoe("f203") * F222, 2)
                ' VMAX, VZU and X form a triangle: whichever one is zero is solved from the other
                ' two by rearranging f201*(VZU*ALG)^f202*X^f203*F222.
                If linAct("VZU") = 0 And linAct("VMAX") <> 0 And linAct("X") <> 0 Then linAct("VZU") = calGen.miRedondeo((((linAct("VMAX") / F222) / (lineCoe("f201") * linAct("X") ^ lineCoe("f203"))) ^ (1 / lineCoe("f202"))) / ALG, 0)
                If linAct("X") = 0 And linAct("VMAX") <> 0 And linAct("VZU") <> 0 Then linAct("X") = calGen.miRedondeo(((linAct("VMAX") / F222) / (lineCoe("f201") * (linAct("VZU") * ALG) ^ lineCoe("f202"))) ^ (1 / lineCoe("f203")), 2)

            Else
                'VUELTAS
                Dim F333 As Double = 0
                ' Other LAMAS values: V uses f333, anything else f334. YH, ATOH and VZU then form
                ' a triangle like the one above, solved in that order.
                If linAct("LAMAS") = "V" Then
                    F333 = lineCoeB("f333")
                Else
                    F333 = lineCoeB("f334")
                End If

                If linAct("YH") = 0 And linAct("ATOH") <> 0 And linAct("VZU") <> 0 Then linAct("YH") = calGen.miRedondeo(lineCoe("f301") * linAct("ATOH") ^ lineCoe("f302") * (linAct("VZU") * ALG) ^ lineCoe("f303") * F333, 1)
                If linAct("ATOH") = 0 And linAct("VZU") <> 0 And linAct("YH") <> 0 Then linAct("ATOH") = calGen.miRedondeo((linAct("YH") / F333 / (lineCoe("f301") * (linAct("VZU") * ALG) ^ lineCoe("f303"))) ^ (1 / lineCoe("f302")), 0)
                If linAct("VZU") = 0 And linAct("YH") <> 0 And linAct("ATOH") <> 0 Then linAct("VZU") = calGen.miRedondeo((((linAct("YH") / F333) / (lineCoe("f301") * linAct("ATOH") ^ lineCoe("f302"))) ^ (1 / lineCoe("f303"))) / ALG, 0)

            End If

            'Calculo la I
            If linAct("I") = 0 And linAct("X") <> 0 Then linAct("I") = calGen.miRedondeo(lineCoe("f401") * linAct("RANURAS") ^ lineCoe("f402") * linAct("X") ^ lineCoe("f403"), 1)
            If linAct("X") = 0 And linAct("I") <> 0 Then linAct("X") = calGen.miRedondeo((linAct("I") / (lineCoe("f401") * linAct("RANURAS") ^ lineCoe("f402"))) ^ (1 / lineCoe("f403")), 2)

            'Calculo la TV
            If linAct("TV") = 0 And linAct("X") <> 0 Then linAct("TV") = calGen.miRedondeo(lineCoe("f501") * linAct("RANURAS") ^ lineCoe("f502") * linAct("X") ^ lineCoe("f503"), 2)
            If linAct("X") = 0 And linAct("TV") <> 0 Then linAct("X") = calGen.miRedondeo((linAct("TV") / (lineCoe("f501") * linAct("RANURAS") ^ lineCoe("f502"))) ^ (1 / lineCoe("f503")), 2)

            ' The returned row belongs to the clone table; calculoPA copies its fields back rather
            ' than adding this row anywhere.
            Return linAct



        Catch ex As Exception
            Return Nothing
        End Try
#End Region
    End Function

    ''' <summary>
    ''' Only a whole VK can match a row here, which is why calculoPA interpolates a fractional VK.
    ''' Exactly one match returns that row; none or several return Nothing.
    ''' </summary>
    Function buscaCoe(linACT As DataRow) As DataRow
        Dim tipo As String
        tipo = "TIPO ='DBB-RR' AND NW =" & linACT("NW") & " AND COMPUERTA=" & linACT("COMPUERTA") & " AND VK=" & linACT("VK")

        Dim filas() As DataRow = Coef.Tables(1).Select(tipo)
        If filas.Length = 1 Then
            Return filas(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' These coefficients depend on L and RANURAS but not on VK, so both interpolation calls in
    ''' calculoPA get the same row.
    ''' </summary>
    Function buscaCoeB(linACT As DataRow) As DataRow
        Dim tipo As String
        tipo = "TIPO ='DBB-RR' AND L =" & linACT("L") & " AND RANURAS=" & linACT("RANURAS")

        Dim filas() As DataRow = CoefB.Tables(1).Select(tipo)
        If filas.Length = 1 Then
            Return filas(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' inicia Limites
    ''' </summary>
    ''' 
#Region "Limites"

    ''' <summary>
    ''' Returns a new array of fourteen NW values on each call, so a caller that changes it affects
    ''' no other caller.
    ''' </summary>
    Public ReadOnly Property NWs() As String()
        Get
            Dim W() As String = {"200", "224", "250", "280", "315", "355", "400", "450", "500", "560",
                                 "630", "710", "800", "900"}
            Return W
        End Get
    End Property

    ''' <summary>
    ''' Assigns inherited two-value arrays, smaller value first; the constructor calls this once,
    ''' after the tables load.
    ''' </summary>
    Sub iniLimites()

        'VELOCIDADES
        VZULim = {50, 1000}
        AptLim = {7, 125}
        LwaLim = {25, 55}
        XLim = {1, 20}
        YLim = {0.5, 5}
        VmaxLim = {0.1, 2}
        AthLim = {4, 12}
        AtkLim = {4, 30}
        XkrLim = {1, 10}
        YhLim = {1, 20}
        ILim = {1, 40}
        TvLim = {0.01, 0.4}
    End Sub
#End Region

End Class

End Namespace
