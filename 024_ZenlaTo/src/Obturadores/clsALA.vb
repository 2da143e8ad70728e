' Builds the list of candidate ALA models from a catalog and a coefficient table. The constructor
' loads the catalog and the limits, so it must run before misModelos. misModelos reloads the
' coefficients, keeps the catalog sizes that match the requested H and B, and makes one model row
' per size. Each row gets the coefficient row for its B, H and OPCIONES. calculoALA then fills the
' missing values among VZU, VSTIRN, LWA and APT. Only rows accepted by lineaValida go into
' dtModelos and are counted in miConteo.
Imports ZenlaTo.datos

Namespace Obturadores
Public Class clsALA
    Inherits clsBaseObtura

    ' *****************************
    ' DECLARACION VARIABLES PRIVADAS
    ' *****************************
    Protected dtPatron As DataTable
    ''' <summary>
    ''' buscaCoe reads the second table of this DataSet, so misModelos must have loaded it first.
    ''' </summary>
    Protected Coef As New DataSet

    Public Sub New()
        SLdata = New clsSacaDatosObturadores("ALA")
        Obturadores = SLdata.sacaDatos("MOD")                   ' Catalog de Persianas
        iniLimites()

    End Sub

    ' ******************************
    ' SECCION: REALIZADOR MODELOS
    ' ******************************
    Public Sub misModelos()
        ' Reset so that repeated calls don't add to the models of an earlier run.
        miConteo = 0
        dtModelos.Rows.Clear()
        Coef = SLdata.sacaDatos("COE")                          ' Coeficientes para Ala de aspiracion
        creaPatron()
        llenaTIPOs()


    End Sub

    ''' <summary>
    ''' A zero miH or miB adds no condition. Otherwise the x value picks equal (0), at most (1) or
    ''' at least (2), and any other value adds nothing. For example, miH = 240 with miHx = 1 gives
    ''' "TIPO = 'ALA' AND H &lt;= 240".
    ''' </summary>
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        '===================
        ' CREA COLUMNAS PATRON
        '===================
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("H", GetType(Integer))
        dtPatron.Columns.Add("B", GetType(Integer))
        dtPatron.AcceptChanges()

        '=========
        ' MONTA PATRON
        '=========

        Dim espejo As String
        espejo = ""
        espejo = espejo & "TIPO = 'ALA'"
        If miH <> 0 Then
            Select Case miHx
                Case 0 : espejo = espejo & " AND H = " & miH
                Case 1 : espejo = espejo & " AND H <= " & miH
                Case 2 : espejo = espejo & " AND H >= " & miH
            End Select

        End If
        If miB <> 0 Then
            Select Case miBx
                Case 0 : espejo = espejo & " AND B = " & miB
                Case 1 : espejo = espejo & " AND B <= " & miB
                Case 2 : espejo = espejo & " AND B >= " & miB
            End Select
        End If
        For Each fila As DataRow In Obturadores.Tables(1).Select(espejo)
            dtPatron.ImportRow(fila)
        Next

    End Sub

    Public Sub llenaTIPOs()
        For Each linea As DataRow In dtPatron.Rows
            unALA(linea)
        Next

    End Sub

    Private Sub unALA(ByVal linea As DataRow)
        Dim nofa As DataRow
        Dim Cale As DataRow
        Dim pasada As Integer
        ' Repeated passes let a value found late in one pass feed an earlier step in the next.
        ' With only LWA given, pass one sets VSTIRN after the VZU step has been skipped, and pass
        ' two then fills VZU.
        Const nA = 4

        ' The new row is not in dtModelos yet and is dropped unless lineaValida accepts it.
        nofa = nuevalinea(dtModelos)
        nofa("TIPO") = miTIPO
        nofa("H") = linea("H")
        nofa("B") = linea("B")
        '===================
        ' Coeficientes
        '===================
        Cale = buscaCoe(nofa)
        ' A size without exactly one coefficient row gives no model.
        If Cale Is Nothing Then Exit Sub

        '===================
        'Calculo de las incertidumbres
        '===================
        For pasada = 1 To nA
            calculoALA(nofa, Cale)
        Next

        If (lineaValida(nofa)) Then
            dtModelos.Rows.Add(nofa)
            miConteo += 1
        End If

    End Sub

    'new line 
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim nola As DataRow
        nola = dtModelos.NewRow
        nola("TIPO") = ""
        nola("H") = 0
        nola("B") = 0
        ' An empty air choice is stored as "Z". The other inputs are copied as given, and the
        ' caller fills in the sizes.
        nola("AIRE") = If(miAire = "", "Z", miAire)
        nola("OPCIONES") = miOpc
        nola("VZU") = miVzu
        nola("VSTIRN") = miVSTIRN
        nola("VLECK") = miVleck
        nola("VZU") = miVzu
        nola("LWA") = miLwa
        nola("APT") = miAPT
        nola("X") = miX
        nola("Y") = miY
        nola("VMAX") = miVMAX
        nola("ATOH") = miATOH
        nola("ATOK") = miATOK
        nola("XKR") = miXKR
        nola("YH") = miYH
        nola("I") = miI
        nola("TV") = miTV
        nola("PRECIO") = 0
        nola("PG") = ""

        Return nola
    End Function


    ''' <summary>
    ''' Each step fills a column only while it is still zero, so values the user gave are kept. The
    ''' order decides the source of VSTIRN: VZU first, then LWA, then APT.
    ''' </summary>
    Public Sub calculoALA(ByRef la As DataRow, ByVal C As DataRow)
        Dim u As Double
        Dim f999 As Double
        '================
        ' Caudal por cada 3600 segundos
        '================
        u = (la("B") - 12) * (la("H") - 52) / 1000000 * 3600
        '===========
        ' CONVERSORES de unidades
        '===========
        ' Calculo de la velocidad del aire a dado el caudal
        '===========

        If (la("VSTIRN") = 0 And la("VZU") <> 0) Then
            ' u links VSTIRN and VZU. For B = 240 and H = 190, u = 228 × 138 / 1000000 × 3600 ≈
            ' 113.27, so VZU = 500 gives VSTIRN = 4.4.
            la("VSTIRN") = calGen.miRedondeo(la("VZU") / u, 1)
        End If

        ' Calculo del caudal dada la velocidad del aire
        '===========

        If (la("VZU") = 0 And la("VSTIRN") <> 0) Then
            la("VZU") = calGen.miRedondeo(la("VSTIRN") * u, 0)
        End If

        f999 = C("f999")

        '===========
        ' Calculo de la Turbulencia a partir de la potencia
        '===========
        If (la("VSTIRN") = 0 And la("LWA") <> 0) Then
            ' Solves LWA = f101 + f102·ln(VSTIRN) + f999, used below, for VSTIRN.
            la("VSTIRN") = calGen.miRedondeo(Math.Exp((la("LWA") - f999 - C("f101")) / C("f102")), 1)
        End If

        '===========
        ' Calculo de la Turbulencia a partir de la potencia total
        '===========
        If (la("VSTIRN") = 0 And la("APT") <> 0) Then
            la("VSTIRN") = calGen.miRedondeo(Math.Pow(la("APT") / C("f105"), 1 / C("f106")), 1)
        End If

        '===========
        ' Calculo de la Potencia a partir de la velocidad
        '===========
        If (la("LWA") = 0 And la("VSTIRN") <> 0) Then
            la("LWA") = calGen.miRedondeo(C("f101") + C("f102") * (Math.Log(la("VSTIRN"))) + f999, 0)
        End If

        '===========
        ' Calculo de la Potencia total a partir de la potencia especifica
        '===========
        If (la("APT") = 0 And la("VSTIRN") <> 0) Then
            la("APT") = calGen.miRedondeo(C("f105") * Math.Pow(la("VSTIRN"), C("f106")), 0)
        End If

    End Sub

    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
        Dim espejo As String
        Dim rejicoe() As DataRow

        espejo = "TIPO ='ALA' AND ACCION ='" & linACT("OPCIONES") & "' AND B=" & linACT("B") & " AND H=" & linACT("H")
        rejicoe = Coef.Tables(1).Select(espejo)
        ' No match and several matches both return Nothing.
        If rejicoe.Length = 1 Then
            buscaCoe = rejicoe(0)

        Else
            buscaCoe = Nothing

        End If

    End Function

    Public Sub iniLimites()
        ' Dim x(1) makes arrays of two zeros. All the real-valued limits share one array, so
        ' changing an element through one field changes them all.
        Dim limEnteros(1) As Integer
        Dim limReales(1) As Double

        VZULim = {90, 1750}

        VSTIRNLim = {1.0, 6.0}
        AptLim = {0, 150}
        LwaLim = {0, 65}
        VLECKLim = limEnteros
        XLim = limReales
        YLim = limReales
        VmaxLim = limReales
        AthLim = limReales
        AtkLim = limReales
        XkrLim = limReales
        YhLim = limReales
        ILim = limReales
        TvLim = limReales

    End Sub

    ''' <summary>
    ''' tipo is ignored. The leading "0" is the size creaPatron treats as no restriction.
    ''' </summary>
    Default Public Overloads ReadOnly Property Bases(tipo As String) As String()
        Get
            Return {"0", "190", "240", "290", "340", "390"}
        End Get
    End Property

    Public Overloads ReadOnly Property Alturas(tipo As String) As String()
        Get
            Return {"0", "190", "240", "290", "340", "390"}
        End Get

    End Property

End Class
End Namespace
