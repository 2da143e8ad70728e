' Runs a selection and calculation for the DQJ range of models. The constructor loads the model
' table and the coefficient table and sets the allowed ranges. misModelos then selects the
' candidate models by model and NW into a pattern table. For each candidate it builds a row from
' the user's inputs and solves the missing quantities over four passes. It keeps the row only if
' the flow checks and lineaValida pass. Each kept row goes into dtModelos, is counted in miConteo
' and is copied into listCOMBIDQJ.
Imports ZenlaToC.Calculos
Imports ZenlaToC.CalCombis

Namespace Combi
Public Class clsCOMBIDQJ
    Inherits clsBaseCombi
    Implements ICombiDQJ

#Region "VARIABLES"
    ''' <summary>
    ''' Rebuilt by creaPatron on every misModelos call; only the MODELO and NW columns are defined,
    ''' so ImportRow keeps just those two values of each matching model row.
    ''' </summary>
    Protected dtPatron As DataTable 'contendrá todos los modelos compatibles con los datos del combi
    ''' <summary>
    ''' Loaded once in the constructor; buscaCoe reads its second table (index 1) to find one
    ''' coefficient row per MODELO, NW and AIRE.
    ''' </summary>
    Protected Coef As New DataSet

    ''' <summary>
    ''' Cleared at the start of each llenaTIPOs run, so it only holds the results of the latest
    ''' selection.
    ''' </summary>
    Protected listCOMBIDQJ As New List(Of objCombiDQJ)

    '' se pueden modificar
    Protected miLamas As String
    Protected miPlaca As String
    Protected miSAKCompuerta As String
    Protected miSAKJunta As String
#End Region

    ''' <summary>
    ''' These write-only inputs are copied by newLin into every candidate row; they are stored as
    ''' given and never used in the calculations.
    ''' </summary>
    Public WriteOnly Property Lamas As String Implements ICombiDQJ.Lamas
        Set(value As String)
            miLamas = value
        End Set
    End Property

    Public WriteOnly Property Placa As String Implements ICombiDQJ.Placa
        Set(value As String)
            miPlaca = value
        End Set
    End Property

    Public WriteOnly Property SAKCompuerta As String Implements ICombiDQJ.SAKCompuerta
        Set(value As String)
            miSAKCompuerta = value
        End Set
    End Property

    Public WriteOnly Property SAKJunta As String Implements ICombiDQJ.SAKJunta
        Set(value As String)
            miSAKJunta = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same list instance the class fills, not a copy, so a later misModelos call
    ''' changes what a caller already holds.
    ''' </summary>
    Public ReadOnly Property getCOMBIDQJ As List(Of objCombiDQJ) Implements ICombiDQJ.getCOMBIDQJ
        Get
            Return listCOMBIDQJ
        End Get
    End Property

    Sub New()
        MyBase.New()

        ' SLdata and COMBIS come from the base class; COMBIS.Tables(1) is the source that
        ' creaPatron filters.
        SLdata = New ZenlaToC.datos.clsSacaDatosCombis("DQJ")
        COMBIS = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")

        ' The limits must be set before any calculation, since the base class checks use these
        ' arrays.
        iniLimites()
        miConteo = 0

    End Sub

    ''' <summary>
    ''' The order is required: llenaTIPOs walks dtPatron, which only creaPatron fills.
    ''' </summary>
    Public Overrides Sub misModelos()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable With {.TableName = "PATRON"}
        dtPatron.Columns.Add("MODELO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))

        dtPatron.AcceptChanges()

        Dim strWh As String = ""

        ' Example: with miNW = 500 and miNWx = 1 the filter becomes "MODELO = '<miTIPO>' AND NW <=
        ' 500"; miNWx = 2 gives ">=", and any other value gives "=".
        strWh &= String.Format("MODELO = '{0}'", miTIPO)

        ' A zero NW means no size filter, so every NW of the chosen model is taken.
        If miNW <> 0 Then
            Select Case miNWx
                Case 1
                    strWh &= " AND NW <= " & miNW
                Case 2
                    strWh &= " AND NW >= " & miNW
                Case Else
                    strWh &= " AND NW = " & miNW
            End Select
        End If

        For Each lin As DataRow In COMBIS.Tables(1).Select(strWh)
            dtPatron.ImportRow(lin)
        Next

    End Sub

    ' hay que llenar la tabla con los modelos y flujos correspondientes
    Private Sub llenaTIPOs()

        ' The results list, the table and the counter are reset together so all three describe the
        ' same run.
        listCOMBIDQJ.Clear()
        dtModelos.Rows.Clear()
        miConteo = 0

        Dim linACT As DataRow ' modelos seleccionados por el patrón

        ' calculo todos los flujos basado en la superficie X de cada modelo
        For Each linACT In dtPatron.Rows

            unCOMBIDQJ(linACT)

        Next

    End Sub

    ' Para una unidad de toda la gama
    ' 1- Preparo los vacios
    ' 2- Calculo los flujos con el A0 y B1 de la superficie
    ' 3- Recalculo tanto el valor de la X (TV) como la intensidad (I)
    ' 4- Quito tales valores
    Private Sub unCOMBIDQJ(ByVal linea As DataRow)
        ' Builds and validates one candidate. A row that fails a check is never added to dtModelos
        ' or the list.
        Dim la As DataRow
        Dim k As DataRow ' coeficientes de calculo

        la = newLin(dtModelos)

        la("MODELO") = linea("MODELO")
        la("NW") = linea("NW")


        ' Uses the row's own AIRE, which newLin defaults to "Z" when none was given.
        k = buscaCoe(la)

        ' Each pass only fills fields that are still zero from fields already known. Four passes
        ' let a value found late in one pass feed formulas earlier in the next one. Example: for
        ' "Z" with only VMAX and X given, pass 1 derives VZU in the velocity block. Pass 2 then
        ' gets LWA and APTzu from that VZU.
        For i As Integer = 1 To 4
            calculoCOMBIDQJ(la, k)
        Next

        la("I") = Math.Round(la("I"), 1) '' se deja segun la hoja de calculo
        la("TV") = Math.Round(la("TV"), 2) '' se deja segun la hoja de calculo

        ' For combined air ("C"), VZU must exceed half of VAB. A failure sets vMal and drops the
        ' candidate.
        If la("AIRE") = "C" Then
            If Not volumenBien(la("VZU"), la("VAB")) Then
                vMal = True
                Exit Sub
            End If
        End If

        ' VZU must also lie in the NW-dependent range from limVZU. A failure drops the row without
        ' setting vMal.
        If la("AIRE") = "C" Then
            If Not volumenDentro(la("NW"), la("VZU")) Then
                Exit Sub
            End If
        End If


        ' cuando el proceso ha ido bien, ¿todo correcto?
        If lineaValida(la) Then
            ' The codes and texts are built only after validation, from the final solved values.
            la("CODIGO") = creaCodigo(la)
            la("TEXTO") = sacaTexto(la)
            la("SK_CODIGO") = creaCodigoSK(la)
            la("SK_TEXTO") = sacaTextoSK(la)

            dtModelos.Rows.Add(la)

            miConteo += 1

            RowToObject(la)

        End If

    End Sub

    ''' <summary>
    ''' Seeds a new row with every user input and zeroes MODELO and NW, which the caller overwrites.
    ''' Zero input fields are the unknowns that calculoCOMBIDQJ solves.
    ''' </summary>
    Private Function newLin(ByRef dtModelos As DataTable) As DataRow
        Dim lin = addLin(dtModelos)

        lin("MODELO") = ""
        lin("NW") = 0

        ' An empty air type is treated as "Z".
        lin("AIRE") = If(miAire = "", "Z", miAire) '' variar segun parametro

        lin("VZU") = miVzu
        lin("VAB") = miVab

        lin("LWA") = miLwa
        lin("APTzu") = miAPTzu
        lin("APTab") = miAPTab

        lin("X") = miX
        lin("VMAX") = miVMAX
        lin("ATK") = miATK
        lin("XKR") = miXKR

        lin("I") = miI
        lin("TV") = miTV

        ' datos ''
        lin("LAMAS") = miLamas
        lin("PLACA") = miPlaca
        lin("SAKCOMPUERTA") = miSAKCompuerta
        lin("SAKJUNTA") = miSAKJunta
        lin("PRECIO") = 0
        lin("PG") = ""

        Return lin

    End Function

    '' -----------------------------------
    '' para cada modelo se ajusta las ecuaciones para hallar el resto de incognitas
    Private Sub calculoCOMBIDQJ(ByRef la As DataRow, ByVal k As DataRow)

        ' Each air branch uses mutually inverse formulas: LWA = B1 + A1·ln(V) with V = exp((LWA −
        ' B1)/A1), and APT = (V/CW)²·1.2 with V = CW·√(APT/1.2). Example with CW = 20 and APT =
        ' 30: 30/1.2 = 25, √25 = 5, V = 100. The reverse gives (100/20)²·1.2 = 30.
        Select Case la("AIRE")
            Case "Z"
                ' caudal

                If la("VZU") = 0 And la("LWA") <> 0 Then
                    la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("B1")) / k("A1")), 0)
                End If

                If la("VZU") = 0 And la("APTzu") <> 0 Then
                    la("VZU") = calGen.miRedondeo(k("CW") * Math.Sqrt(la("APTzu") / 1.2), 0)
                End If

                ' pot sonora
                If la("LWA") = 0 And la("VZU") <> 0 Then
                    la("LWA") = calGen.miRedondeo(k("B1") + (k("A1") * Math.Log(la("VZU"))), 0)
                End If

                ' pres / pot
                If la("APTzu") = 0 And la("VZU") <> 0 Then
                    la("APTzu") = calGen.miRedondeo(((la("VZU") / k("CW")) ^ 2) * 1.2, 0)
                End If

                If la("LWA") <> 0 Then
                    la("LWAzu") = la("LWA")
                End If

            Case "A"
                ' caudal
                If la("VAB") = 0 And la("LWA") <> 0 Then
                    la("VAB") = calGen.miRedondeo(Math.Exp((la("LWA") - k("B1")) / k("A1")), 0)
                End If

                If la("VAB") = 0 And la("APTab") <> 0 Then
                    la("VAB") = calGen.miRedondeo(k("CW") * Math.Sqrt(la("APTab") / 1.2), 0)
                End If

                ' pot sonora
                If la("LWA") = 0 And la("VAB") <> 0 Then
                    la("LWA") = calGen.miRedondeo(k("B1") + (k("A1") * Math.Log(la("VAB"))), 0)
                End If

                ' pres / pot
                If la("APTab") = 0 And la("VAB") <> 0 Then
                    la("APTab") = calGen.miRedondeo(((la("VAB") / k("CW")) ^ 2) * 1.2, 0)
                End If

                If la("LWA") <> 0 Then
                    la("LWAab") = la("LWA")
                End If

            ' For "C", k holds the row's own combined coefficients, while Kzu and Kab hold the "Z"
            ' and "A" rows for the same model and NW. Each side's flow is worked with its own
            ' coefficients.
            Case Else ' "C"
                Dim Kzu As DataRow = buscaCoe(la, "Z")
                Dim Kab As DataRow = buscaCoe(la, "A")

                ' Caudal

                If la("VZU") = 0 And
                    la("VAB") = 0 And
                    la("APTzu") = 0 And
                    la("APTab") = 0 And
                    la("LWA") <> 0 Then
                    ' The combined coefficients are used only when LWA is the sole given value;
                    ' both flows are then set equal.
                    la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("B1")) / k("A1")), 0)
                    la("VAB") = la("VZU")
                End If

                ' pot sonora
                If la("LWA") = 0 And la("VZU") <> 0 Then
                    la("LWAzu") = calGen.miRedondeo(Kzu("B1") + (Kzu("A1") * Math.Log(la("VZU"))), 0)
                End If

                If la("LWA") = 0 And la("VAB") <> 0 Then
                    la("LWAab") = calGen.miRedondeo(Kab("B1") + (Kab("A1") * Math.Log(la("VAB"))), 0)
                End If

                ' The total LWA is built from the two side levels through calGen.pb10 only when it
                ' was not given.
                If la("LWA") = 0 And la("LWAzu") <> 0 And la("LWAab") <> 0 Then
                    la("LWA") = calGen.pb10(la("LWAzu"), la("LWAab"), 0)
                End If

                If la("LWAzu") = 0 And la("VZU") <> 0 Then
                    la("LWAzu") = calGen.miRedondeo(Kzu("B1") + (Kzu("A1") * Math.Log(la("VZU"))), 0)
                End If

                If la("LWAab") = 0 And la("VAB") <> 0 Then
                    la("LWAab") = calGen.miRedondeo(Kab("B1") + (Kab("A1") * Math.Log(la("VAB"))), 0)
                End If

                ' pres / pot
                If la("APTzu") = 0 And la("VZU") <> 0 Then
                    la("APTzu") = calGen.miRedondeo(((la("VZU") / Kzu("CW")) ^ 2) * 1.2, 0)
                End If

                If la("APTab") = 0 And la("VAB") <> 0 Then
                    la("APTab") = calGen.miRedondeo(((la("VAB") / Kab("CW")) ^ 2) * 1.2, 0)
                End If

                ' pres / pot
                If la("VZU") = 0 And la("APTzu") <> 0 Then
                    ' Flows derived from the pressures at the end of a pass reach the sound-level
                    ' formulas only in the next pass.
                    la("VZU") = calGen.miRedondeo(Kzu("CW") * Math.Sqrt(la("APTzu") / 1.2), 0)
                End If

                If la("VAB") = 0 And la("APTab") <> 0 Then
                    la("VAB") = calGen.miRedondeo(Kab("CW") * Math.Sqrt(la("APTab") / 1.2), 0)
                End If

        End Select

        ''''''''''''''''''''''''''''''''
        ' fuera de caudales

        If la("AIRE") <> "A" Then ' comprobar esta claúsula

            ' velocidad
            If la("VMAX") = 0 And
               la("VZU") <> 0 And
               la("X") <> 0 Then
                ' The velocity, displacement and TV blocks run for "Z" and "C" but not for "A". In
                ' each group one power-law formula is solved for whichever of its three variables
                ' is still zero. Here VMAX = KV·VZU^NV·X^MV.
                la("VMAX") = calGen.miRedondeo(k("KV") * (la("VZU") ^ k("NV")) * (la("X") ^ k("MV")), 2)
            End If

            If la("VZU") = 0 And
               la("VMAX") <> 0 And
               la("X") <> 0 Then
                la("VZU") = calGen.miRedondeo((la("VMAX") / (k("KV") * (la("X") ^ k("MV")))) ^ (1 / k("NV")), 0)
            End If

            ' superficie X
            If la("X") = 0 And
               la("VZU") <> 0 And
               la("VMAX") <> 0 Then
                la("X") = calGen.miRedondeo((la("VMAX") / (k("KV") * (la("VZU") ^ k("NV")))) ^ (1 / k("MV")), 1)
            End If

            ' traxlacion de aire
            ' ATKINSON is not INTERGER
            If la("XKR") = 0 And
               la("VZU") <> 0 And
               la("ATK") <> 0 Then
                ' XKR = KX·ATK^NX·VZU^MX, with inversions for VZU and ATK below. ATK is kept to 1
                ' decimal.
                la("XKR") = calGen.miRedondeo(k("KX") * (la("ATK") ^ k("NX")) * (la("VZU") ^ k("MX")), 1)
            End If

            If la("VZU") = 0 And
               la("XKR") <> 0 And
               la("ATK") <> 0 Then
                la("VZU") = calGen.miRedondeo((la("XKR") / (k("KX") * (la("ATK") ^ k("NX")))) ^ (1 / k("MX")), 0)
            End If

            If la("ATK") = 0 And
               la("VZU") <> 0 And
               la("XKR") <> 0 Then
                la("ATK") = calGen.miRedondeo((la("XKR") / (k("KX") * (la("VZU") ^ k("MX")))) ^ (1 / k("NX")), 1)
            End If

            ' Indice , Valor de la X
            If la("TV") = 0 And
               la("X") <> 0 Then
                ' TV depends only on NW and X: TV = KR·NW^NR·X^MR. Given TV, X is recovered from
                ' the inverse.
                la("TV") = calGen.miRedondeo(k("KR") * (la("NW") ^ k("NR")) * (la("X") ^ k("MR")), 3)
            End If

            If la("X") = 0 And
               la("TV") <> 0 Then
                la("X") = calGen.miRedondeo((la("TV") / (k("KR") * (la("NW") ^ k("NR")))) ^ (1 / k("MR")), 1)
            End If

            If la("I") = 0 And
               la("TV") <> 0 Then
                la("I") = calGen.miRedondeo(1 / la("TV"), 2)
            End If

            If la("TV") = 0 And
              la("I") <> 0 Then
                la("TV") = calGen.miRedondeo(1 / la("I"), 3)
            End If
        End If

    End Sub

    ' encuentra los coeficientes para modelo y aire (cuando sea C trae los de A y Z para hacer la CL)
    Private Function buscaCoe(ByVal linACT As DataRow, Optional ByVal aire As String = "") As DataRow
        Dim aux As String

        ' An empty aire argument means the row's own AIRE. The "C" branch passes "Z" or "A" to
        ' fetch each side's coefficients.
        aux = String.Format("MODELO ='{0}' AND NW ={1} AND AIRE ='{2}'", linACT("MODELO"), linACT("NW"), If(aire = "", linACT("AIRE"), aire))

        Dim linAUX() As DataRow = Coef.Tables(1).Select(aux)

        ' Zero or more than one matching row gives Nothing rather than an arbitrary choice.
        If linAUX.Length = 1 Then
            buscaCoe = linAUX(0)
        Else
            buscaCoe = Nothing
        End If

    End Function

    ''' <summary>
    ''' The lower VZU bound rises with NW, and the upper bound is 800 for every NW. Sizes not listed
    ''' fall back to the 400 range.
    ''' </summary>
    Public ReadOnly Property limVZU(ByVal nw As String) As Integer() Implements ICombiDQJ.limVZU
        Get
            Select Case nw
                Case "400"
                    Return {115, 800}
                Case "500"
                    Return {170, 800}
                Case "600", "625"
                    Return {260, 800}
                Case Else
                    Return {115, 800}
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Each array holds {minimum, maximum} for the field named in it.
    ''' </summary>
    Private Sub iniLimites()
        VZULim = {115, 800}
        VABLim = {100, 800}
        LwaLim = {0, 57}
        AptZuLim = {6, 95}
        AptAbLim = {7, 155}

        XLim = {0.5, 10}
        VmaxLim = {0.1, 1}

        AtkLim = {4, 10}
        XkrLim = {1, 4}

        ILim = {2, 50}
        TvLim = {0.02, 0.5}
    End Sub

    Public Function volumenBien(ByVal vzu As Integer, ByVal vab As Integer) As Boolean
        '' vzu > 50 % de su valor en vab
        Dim valor As Double = vzu / vab

        ' The test is strict: VZU 300 and VAB 500 give 0.6 and pass, while 250 and 500 give
        ' exactly 0.5 and fail. The operands are Integers, but "/" divides as Double, so VAB = 0
        ' gives Infinity (pass) or NaN when both are 0 (fail).
        volumenBien = If(valor > 0.5, True, False)

    End Function

    Public Function volumenDentro(ByVal nw As String, ByVal vzu As Integer) As Boolean

        Dim datLim As Integer() = limVZU(nw)

        ' Both bounds are inclusive. With NW 500, VZU 170 passes and 169 fails.
        volumenDentro = If(vzu >= datLim(0) And vzu <= datLim(1), True, False)

    End Function

    ''' <summary>
    ''' Called only for rows already added to dtModelos and counted in miConteo.
    ''' </summary>
    Public Sub RowToObject(l As DataRow) Implements ICombiDQJ.RowToObject
        Try
            Dim cmbDQJ As New objCombiDQJ With {
                .MODELO = l("MODELO"),
                .NW = l("NW"),
                .AIRE = l("AIRE"),
                .VZU = l("VZU"),
                .VAB = l("VAB"),
                .LWA = l("LWA"),
                .LWAzu = l("LWAzu"),
                .LWAab = l("LWAab"),
                .APTzu = l("APTzu"),
                .APTab = l("APTab"),
                .X = l("X"),
                .Y = l("Y"),
                .VMAX = l("VMAX"),
                .VMit = l("VMIT"),
                .ATK = l("ATK"),
                .XKR = l("XKR"),
                .I = l("I"),
                .TV = l("TV"),
                .LAMAS = l("LAMAS"),
                .PLACA = l("PLACA"),
                .SAKCOMPUERTA = l("SAKCOMPUERTA"),
                .SAKJUNTA = l("SAKJUNTA"),
                .PRECIO = l("PRECIO"),
                .PG = l("PG"),
                .DLLVERSION = l("DLLVERSION"),
                .CODIGO = l("CODIGO"),
                .TEXTO = l("TEXTO"),
                .SK_CODIGO = l("SK_CODIGO"),
                .SK_TEXTO = l("SK_TEXTO")
            }
            ' Any exception while reading the columns is caught and discarded. That candidate is
            ' then missing from the list but still in dtModelos and miConteo.
            listCOMBIDQJ.Add(cmbDQJ)
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
