' Builds result rows for one diffuser family and fills in the acoustic and throw values the caller
' left at zero. The constructor loads the octave offsets, the model and coefficient datasets and
' the fixed limits. misModelos then sets the code-dependent limits, adds the code-segment columns
' to dtModelos and copies the catalogue rows that match type, air and NW into dtPatron. For each
' of those rows it seeds a result row from the inherited mi* inputs, finds one coefficient row and
' solves the formulas repeatedly. Rows that pass lineaValida get band levels, code and text, and
' are added to dtModelos and counted in miConteo.
Imports MathNet.Numerics
Imports BELVOVIA.Calculators.Extensions.clsGeneral

Namespace Difusores
Public Class clsPIL
    Inherits clsBaseDif
    Implements IPIL

#Region "Declaraciones"

    ''' <summary>
    ''' Rebuilt on every creaPatron call, so it only holds the rows for the current selection.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' buscaCoe reads table index 1, whose rows are keyed by TIPO, NW, AIRE and COMPUERTA and carry
    ''' the f101…f404 coefficients.
    ''' </summary>
    Protected Coef As DataSet = New DataSet

    ''' <summary>
    ''' Two entries, one for air "A" and one for air "Z", read by FrLwa through showFrs.
    ''' </summary>
    Private listFrs As List(Of Frs)

#End Region

    ''' <summary>
    ''' SLdata must be created with "PIL" before the two sacaDatos calls that fill Difusores and
    ''' Coef.
    ''' </summary>
    Public Sub New()
        listFrs = cargaFrs()
        SLdata = New datos.clsSacaDatosDifusores("PIL")
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")

        ' Sets only the fixed limits; the VZU, APT and XKR limits depend on the code and are set
        ' per run by revisaLimites.
        iniLimites()
        miConteo = 0
    End Sub

#Region "Motor de Modelos"

    ''' <summary>
    ''' The order matters: adaptaTable must add the x* columns before nuevalinea writes them, and
    ''' dtPatron must exist before llenaTIPOs walks it.
    ''' </summary>
    Public Overrides Sub misModelos()
        revisaLimites(_xCodigo)
        adaptaTable()
        creaPatron()
        llenaTIPOs()

    End Sub
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.Columns.Add("AIRE", GetType(String))
        dtPatron.Columns.Add("COMPUERTA", GetType(Integer))

        dtPatron.AcceptChanges()

        ' An empty miAire is treated as "Z", the same default nuevalinea and the frequency table
        ' use. Example: miTIPO "PIL-G", miAire "", miNW 200, miNWx 1 gives "TIPO = 'PIL-G' AND
        ' AIRE = 'Z'  AND NW <= 200".
        Dim miSEL As String = "TIPO = '" & miTIPO & "' AND AIRE = '" & If(miAire = "", "Z", miAire) & "' "
        ' A zero miNW adds no size filter. miNWx selects equal, at most or at least, and any other
        ' value also adds no filter.
        If miNW <> 0 Then
            Select Case miNWx
                Case 0
                    miSEL += " AND NW = " & miNW
                Case 1
                    miSEL += " AND NW <= " & miNW
                Case 2
                    miSEL += " AND NW >= " & miNW
            End Select

        End If

        ' Only TIPO, NW, AIRE and COMPUERTA are defined on dtPatron, so those are the values kept
        ' from each catalogue row.
        For Each fila As DataRow In Difusores.Tables(1).Select(miSEL)
            dtPatron.ImportRow(fila)
        Next
    End Sub

    Private Sub llenaTIPOs()
        For Each fila As DataRow In dtPatron.Rows
            unPIL(fila)
        Next
    End Sub

    Private Sub unPIL(linea As DataRow)
        Dim LA As DataRow = nuevalinea(dtModelos)

        LA("TIPO") = linea("TIPO")
        LA("NW") = linea("NW")
        ' Overwrites the NW segment taken from the code with this catalogue row's size, so the
        ' generated code names the actual size.
        LA("xNW") = linea("NW")

        ' Exactly one coefficient row must match; with none or several, the row is dropped without
        ' being added.
        Dim COE As DataRow = buscaCoe(LA)
        If COE Is Nothing Then Exit Sub

        ' Four passes are used because one formula can supply the input another needs. Example:
        ' with only VMAX and X given, pass 1 finds VZU from them, and only pass 2 can derive LWA
        ' from that VZU.
        For i As Integer = 1 To 4
            calculoPIL(LA, COE)
        Next

        ' Band levels are only filled for rows with LWA of 50 or less.
        If lineaValida(LA) Then
            If LA("LWA") <= 50 Then
                FrLwa(LA)
            End If
            LA("CODIGO") = CreaCodigo(LA)
            LA("TEXTO") = SacaTexto(LA)
            LA("DC_TEXTO") = sacaTextoDC(LA)

            dtModelos.Rows.Add(LA)
            miConteo += 1
            RowToObject(LA)
        End If


    End Sub
    ''' <summary>
    ''' Each result row starts from the user inputs, where zero means unknown and left for
    ''' calculoPIL to solve.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim LA As DataRow = addLin(dtModelos)

        LA("TIPO") = ""
        LA("NW") = 0
        LA("AIRE") = If(miAire = "", "Z", miAire)
        LA("COMPUERTA") = miCompuerta
        LA("SAK") = ""  'Campo no utilizado y sin formula
        LA("S") = If(String.IsNullOrEmpty(miS), "", miS)
        LA("VZU") = miVzu
        LA("LWA") = miLwa
        LA("APT") = miAPT
        LA("X") = miX
        LA("Y") = miY
        LA("VMAX") = miVMAX
        LA("ATOH") = miATOH
        LA("ATOK") = miATOK
        LA("XKR") = miXKR
        LA("YH") = miYH
        LA("I") = miI
        LA("TV") = miTV
        LA("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
        LA("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
        LA("PRECIO") = 0
        LA("PG") = ""

        ' _xCodigo needs at least 11 hyphen-separated segments, or the indexing below throws.
        Dim vcodigos() As String = _xCodigo.Split("-")
        LA("xTipo") = vcodigos(0)
        LA("xCaudal") = vcodigos(1)
        LA("xEjecucion") = vcodigos(2)
        LA("xAire") = vcodigos(3)
        LA("xNW") = vcodigos(4)
        LA("xPlacaMaterial") = vcodigos(5)
        LA("xPlacaBarniz") = vcodigos(6)
        LA("xTaladros") = vcodigos(7)
        LA("xMontaje") = vcodigos(8)
        LA("xProteccion") = vcodigos(9)
        LA("xReduccion") = vcodigos(10)


        Return LA
    End Function


    ''' <summary>
    ''' Each step fills a value only while it is zero and its inputs are nonzero, so given values
    ''' are never overwritten and repeated calls settle.
    ''' </summary>
    Private Sub calculoPIL(ByRef la As DataRow, coe As DataRow)


        ' Logarithmic law LWA = f101 + f102·ln(VZU), with APT using f103 and f104, solved in
        ' whichever direction is missing. Example: f101 10, f102 10 and VZU 100 give 10 + 10·4.605
        ' ≈ 56.05, passed to miRedondeo with 0.
        If la("VZU") = 0 And la("LWA") <> 0 Then
            la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - coe("f101")) / coe("f102")), 0)
        End If
        If la("APT") = 0 And la("LWA") <> 0 Then
            la("APT") = calGen.miRedondeo(Math.Exp((la("LWA") - coe("f103")) / coe("f104")), 0)
        End If
        If la("LWA") = 0 And la("VZU") <> 0 Then
            la("LWA") = calGen.miRedondeo(coe("f101") + coe("f102") * Math.Log(la("VZU")), 0)
        End If
        If la("LWA") = 0 And la("APT") <> 0 Then
            la("LWA") = calGen.miRedondeo(coe("f103") + coe("f104") * Math.Log(la("APT")), 0)
        End If

        If la("AIRE") <> "A" Then
            ' Size 310 uses an exponential velocity term, exp(f203·VZU), where the other sizes use
            ' the power VZU^f203.
            If la("NW") = "310" Then
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                    la("VMAX") = calGen.miRedondeo(coe("f201") * Math.Pow(la("X"), coe("f202")) * Math.Exp(coe("f203") * la("VZU")), 2)
                End If
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                    ' The DataRow name lookup falls back to a case-insensitive match, so "F201"
                    ' reads the f201 column.
                    la("VZU") = calGen.miRedondeo((Math.Log(la("VMAX") / (coe("F201") * la("X") ^ coe("F202")))) / coe("F203"), 2)
                End If
                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                    la("X") = calGen.miRedondeo((la("VMAX") / (coe("F201") * Math.Exp(coe("F203") * la("VZU")))) ^ (1 / coe("F202")), 2)
                End If
            Else
                If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                    la("VMAX") = calGen.miRedondeo(coe("f201") * Math.Pow(la("X"), coe("f202")) * Math.Pow(la("VZU"), coe("f203")), 2)
                End If
                If la("VZU") = 0 And la("VMAX") <> 0 And la("X") <> 0 Then
                    la("VZU") = calGen.miRedondeo((la("VMAX") / (coe("F201") * la("X") ^ coe("F202"))) ^ (1 / coe("F203")), 2)
                End If
                If la("X") = 0 And la("VZU") <> 0 And la("VMAX") <> 0 Then
                    la("X") = calGen.miRedondeo((la("VMAX") / (coe("F201") * la("VZU") ^ coe("F203"))) ^ (1 / coe("F202")), 2)
                End If
            End If

            ' XKR = f301·VZU^f302·ATOK^f303, rearranged for whichever of the three is zero.
            If la("XKR") = 0 And la("ATOK") <> 0 And la("VZU") <> 0 Then
                la("XKR") = calGen.miRedondeo(coe("f301") * Math.Pow(la("VZU"), coe("f302")) * Math.Pow(la("ATOK"), coe("f303")), 1)
            End If
            If la("ATOK") = 0 And la("XKR") <> 0 And la("VZU") <> 0 Then
                la("ATOK") = calGen.miRedondeo(Math.Pow(la("XKR") / (coe("f301") * Math.Pow(la("VZU"), coe("f302"))), 1 / coe("f303")), 1)
            End If
            If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
                la("VZU") = calGen.miRedondeo(Math.Pow(la("XKR") / (coe("f301") * Math.Pow(la("ATOK"), coe("f303"))), 1 / coe("f302")), 0)
            End If
            If la("TV") = 0 And la("X") <> 0 Then
                la("TV") = calGen.miRedondeo(coe("f403") * Math.Pow(la("X"), coe("F404")), 2)
            End If
            If la("X") = 0 And la("TV") <> 0 Then
                la("X") = calGen.miRedondeo(Math.Pow(la("TV") / coe("f403"), 1 / coe("f404")), 2)
            End If
            If la("I") = 0 And la("X") <> 0 Then
                la("I") = calGen.miRedondeo(coe("f401") * Math.Pow(la("X"), coe("f402")), 1)
            End If
            If la("X") = 0 And la("I") <> 0 Then
                la("X") = calGen.miRedondeo(Math.Pow(la("I") / coe("f401"), 1 / coe("f402")), 2)
            End If
        End If
    End Sub

    Private Function buscaCoe(linACT As DataRow) As DataRow
        Dim TIPOBase As String = linACT("TIPO").ToString.Trim.Substring(0, linACT("TIPO").ToString.Trim.Length - 2)
        ' NW and COMPUERTA are joined unquoted as numbers. AIRE comes from nuevalinea, so an empty
        ' input matches "Z" rows.
        Dim SEL As String = "TIPO ='" & linACT("TIPO") & "' AND NW=" & linACT("NW") & " AND AIRE ='" & linACT("AIRE") & "' AND COMPUERTA =" & linACT("COMPUERTA")
        Dim regs() As DataRow = Coef.Tables(1).Select(SEL)

        If regs.Length = 1 Then
            Return regs(0)
        Else
            Return Nothing
        End If

    End Function

#End Region

#Region "Limites"

    ''' <summary>
    ''' Any code starting with "PIL-G" gets 100–2000, and any other code gets 62–3000. The getter
    ''' also stores the pair in the inherited VZULim.
    ''' </summary>
    Public ReadOnly Property VZULimPIL(modelo As String) As Integer() Implements IPIL.VZULimPIL
        Get
            Dim myLim(1) As Integer
            If modelo.StartsWith("PIL-G") Then
                myLim(0) = 100
                myLim(1) = 2000
            Else
                myLim(0) = 62
                myLim(1) = 3000
            End If

            VZULim = myLim
            Return VZULim
        End Get
    End Property

    ''' <summary>
    ''' Like VZULimPIL, this getter stores its result in the inherited AptLim as well as returning
    ''' it.
    ''' </summary>
    Public ReadOnly Property AptLimPIL(modelo As String) As Integer() Implements IPIL.AptLimPIL
        Get
            Dim myLim(1) As Integer
            If modelo.StartsWith("PIL-G") Then
                myLim(0) = 5
                myLim(1) = 150
            Else
                myLim(0) = 5
                myLim(1) = 300
            End If

            AptLim = myLim
            Return myLim
        End Get
    End Property

    ''' <summary>
    ''' The upper XKR bound is 12 for "PIL-G" codes and 4 otherwise. The getter also stores its
    ''' result in XkrLim.
    ''' </summary>
    Public ReadOnly Property XkrLimPIL(modelo As String) As Double() Implements IPIL.XkrLimPIL
        Get
            Dim myLim(1) As Double
            If modelo.StartsWith("PIL-G") Then
                myLim(0) = 0.6
                myLim(1) = 12
            Else
                myLim(0) = 0.6
                myLim(1) = 4
            End If
            XkrLim = myLim
            Return myLim
        End Get
    End Property

    Private Sub iniLimites()
        Dim myLwaLim() As Integer = {0, 65}
        Dim myXLim() As Double = {0.5, 10}
        Dim myYLim() As Double = {0.00, 0.00}
        Dim myVmaxLim() As Double = {0.1, 1}
        Dim aTHLim() As Double = {0, 0}
        Dim aTKLim() As Double = {4, 12}
        Dim myYHLim() As Double = {0, 0}
        Dim myILim() As Double = {5, 100}
        Dim myTVLim() As Double = {0.01, 0.2}

        LwaLim = myLwaLim
        XLim = myXLim
        YLim = myYLim
        VmaxLim = myVmaxLim
        Me.AthLim = aTHLim
        Me.AtkLim = aTKLim
        YhLim = myYHLim
        ILim = myILim
        TvLim = myTVLim
    End Sub
    ''' <summary>
    ''' The prefix test runs on the whole selection code, so only its leading text decides the
    ''' limits.
    ''' </summary>
    Private Sub revisaLimites(tipo)
        VZULim = VZULimPIL(tipo)
        AptLim = AptLimPIL(tipo)
        XkrLim = XkrLimPIL(tipo)

    End Sub


#End Region

#Region "Funciones adicionales"

    ''' <summary>
    ''' Each band is LWA plus that band's offset, rounded to an integer and raised to 15 if lower.
    ''' Example for air "Z" with LWA 30: at 8000 Hz, 30 − 17.1 = 12.9 rounds to 13 and is stored as
    ''' 15. If the air has no entry, Find returns an Frs with all offsets zero, so every band equals
    ''' LWA.
    ''' </summary>
    Private Sub FrLwa(ByRef miLin As DataRow)
        Dim FR As Frs = showFrs("PIL", miLin("AIRE"))

        Dim mit1 As Integer = Math.Round(miLin("LWA") + FR.F63, 0)
        Dim mit2 As Integer = Math.Round(miLin("LWA") + FR.F125, 0)
        Dim mit3 As Integer = Math.Round(miLin("LWA") + FR.F250, 0)
        Dim mit4 As Integer = Math.Round(miLin("LWA") + FR.F500, 0)
        Dim mit5 As Integer = Math.Round(miLin("LWA") + FR.F1000, 0)
        Dim mit6 As Integer = Math.Round(miLin("LWA") + FR.F2000, 0)
        Dim mit7 As Integer = Math.Round(miLin("LWA") + FR.F4000, 0)
        Dim mit8 As Integer = Math.Round(miLin("LWA") + FR.F8000, 0)
        miLin("f63str") = If(mit1 < 15, 15, mit1)
        miLin("f125str") = If(mit2 < 15, 15, mit2)
        miLin("f250str") = If(mit3 < 15, 15, mit3)
        miLin("f500str") = If(mit4 < 15, 15, mit4)
        miLin("f1000str") = If(mit5 < 15, 15, mit5)
        miLin("f2000str") = If(mit6 < 15, 15, mit6)
        miLin("f4000str") = If(mit7 < 15, 15, mit7)
        miLin("f8000str") = If(mit8 < 15, 15, mit8)


    End Sub

#Region "Corrección frecuencial"
    ''' <summary>
    ''' Offsets in dB added to LWA for the eight octave bands from 63 to 8000 Hz.
    ''' </summary>
    Private Structure Frs
        Dim Modelo As String
        Dim Aire As String
        Dim F63 As Double
        Dim F125 As Double
        Dim F250 As Double
        Dim F500 As Double
        Dim F1000 As Double
        Dim F2000 As Double
        Dim F4000 As Double
        Dim F8000 As Double
    End Structure
    Private Function cargaFrs() As List(Of Frs)
        Try
            Return New List(Of Frs) From {
        New Frs With {.Modelo = "PIL", .Aire = "A", .F63 = 5.0, .F125 = 6.3, .F250 = 3.0, .F500 = -3.0, .F1000 = -7.1, .F2000 = -9.1, .F4000 = -16.7, .F8000 = -25.5},
        New Frs With {.Modelo = "PIL", .Aire = "Z", .F63 = 5.4, .F125 = 5.6, .F250 = 1.3, .F500 = -1.8, .F1000 = -5.1, .F2000 = -13.5, .F4000 = -17.4, .F8000 = -17.1}
        }

        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Matches on both model and air, and FrLwa always passes "PIL" as the model.
    ''' </summary>
    Private Function showFrs(model As String, aire As String) As Frs
        Return listFrs.Find(Function(fr) (fr.Modelo = model And fr.Aire = aire))
    End Function
#End Region

#Region "TABLE"

    ''' <summary>
    ''' Adds one column for each of the 11 code segments that nuevalinea fills and CreaCodigo reads.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xCaudal", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xPlacaMaterial", GetType(String))
        dtModelos.Columns.Add("xPlacaBarniz", GetType(String))
        dtModelos.Columns.Add("xTaladros", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xProteccion", GetType(String))
        dtModelos.Columns.Add("xReduccion", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Joins the segments in the same order nuevalinea split them, so the result equals _xCodigo
    ''' except for the replaced NW segment.
    ''' </summary>
    Protected Overrides Function CreaCodigo(l As DataRow) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}",
                             l("xTipo"), l("xCaudal"), l("xEjecucion"), l("xAire"), l("xNW"), l("xPlacaMaterial"), l("xPlacaBarniz"), l("xTaladros"), l("xMontaje"), l("xProteccion"), l("xReduccion"))
    End Function

    ''' <summary>
    ''' Each segment is turned into text by busTexto under its own category name, and the results
    ''' are joined with " | " in code order.
    ''' </summary>
    Protected Overrides Function SacaTexto(l As DataRow) As String
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10}",
                                  busTexto("TIPO", l("xTipo")),
                                  busTexto("CAUDAL", l("xCaudal")),
                                  busTexto("EJECUCION", l("xEjecucion")),
                                  busTexto("AIRE", l("xAire")),
                                  busTexto("NW", l("xNW")),
                                  busTexto("MATERIAL", l("xPlacaMaterial")),
                                  busTexto("BARNIZ", l("xPlacaBarniz")),
                                  busTexto("ESQUEMA", l("xTaladros")),
                                  busTexto("MONTAJE", l("xMontaje")),
                                  busTexto("PROTECCION", l("xProteccion")),
                                  busTexto("REDUCCION", l("xReduccion")))

    End Function
    ''' <summary>
    ''' Describes only the damper value (COMPUERTA) through the "DC_COMPUERTA" category.
    ''' </summary>
    Protected Overridable Function sacaTextoDC(l As DataRow) As String
        Return String.Format("{0}", busTexto("DC_COMPUERTA", l("COMPUERTA")))
    End Function
#End Region

    ''' <summary>
    ''' Gives the same text as SacaTexto but starts from a code string, so the code needs at least
    ''' 11 segments.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String Implements IPIL.Descripcion

        Dim vcodigos() As String = codigo.Split("-")

        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10}",
                                  busTexto("TIPO", vcodigos(0)),
                                  busTexto("CAUDAL", vcodigos(1)),
                                  busTexto("EJECUCION", vcodigos(2)),
                                  busTexto("AIRE", vcodigos(3)),
                                  busTexto("NW", vcodigos(4)),
                                  busTexto("MATERIAL", vcodigos(5)),
                                  busTexto("BARNIZ", vcodigos(6)),
                                  busTexto("ESQUEMA", vcodigos(7)),
                                  busTexto("MONTAJE", vcodigos(8)),
                                  busTexto("PROTECCION", vcodigos(9)),
                                  busTexto("REDUCCION", vcodigos(10)))
    End Function

#End Region

End Class
End Namespace
