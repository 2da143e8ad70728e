' Generates DSCU diffuser models. For the current air, lamas and slot selection, it picks matching
' DSC pattern rows from the MOD data and computes each candidate through DSCservices, using
' coefficients from the COE data. Each result is checked against fixed and length-based limits,
' and the rows that pass go into dtModelos with a built code and descriptions. The constructor
' loads both datasets and the limits, then misModelos runs adaptaTable, creaPatron and llenaTIPOs
' in that order, because new rows write the columns adaptaTable adds. Radio and the base-class
' selection fields must be set before misModelos, since nuevalinea copies them into every row.
Imports ZenlaTo.Difusores.datos
Imports System.Math
Imports BELVOVIA.Calculators.Extensions

Namespace Difusores

Public Class clsDSCCURV
    Inherits clsBaseDif
    Implements IDSCCURV

    'declaracion dscService
    Protected dscService As DSCservices

    'declaracion de dtModelos
    Protected dtPatron As DataTable

    'declaracion de collection de coeficientes
    Protected Coef As New DataSet

    'declaracion de la coleccion de objetos Modelos
    Protected listDSCCURV As List(Of objDifusor) = New List(Of objDifusor)

    ''' <summary>
    ''' Radius written into the R column of every new row; Radio is its only setter here, so it
    ''' stays 0 unless Radio is assigned before misModelos.
    ''' </summary>
    Protected miRadio As Integer

    ''' <summary>
    ''' Loads the DSC data per instance: the MOD set supplies pattern rows for creaPatron and the
    ''' COE set supplies coefficients for buscaCoe, both read from their second table (index 1).
    ''' Limits are set here too, so validation can run on the first misModelos call.
    ''' </summary>
    Public Sub New()
        MyBase.New
        dscService = New DSCservices
        SLdata = New clsSacaDatosDifusores("DSC")
        Difusores = SLdata.sacaDatos("MOD")
        ' Replaces the empty DataSet the field was initialised with.
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
    End Sub

    ''' <summary>
    ''' Order matters: adaptaTable must add R and the x-columns before nuevalinea writes them, and
    ''' creaPatron must fill dtPatron before llenaTIPOs walks it.
    ''' </summary>
    Public Overrides Sub misModelos()
        'Tenemos Aire definido
        'Modificamos el layout de salida de dtModelos
        adaptaTable()

        'Recogemos los modelos patrón de DSC
        creaPatron()

        'LLenamos los TIPOS lineales
        llenaTIPOs()
    End Sub

    ''' <summary>
    ''' dtPatron is rebuilt on every call, so patterns from an earlier selection never carry over.
    ''' </summary>
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"

        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("AIRE", GetType(String))
        dtPatron.Columns.Add("RANURAS", GetType(Integer))
        dtPatron.Columns.Add("LAMAS", GetType(String))

        dtPatron.AcceptChanges()

        ' The filter fixes TIPO to 'DSC' and FCS to 'NO' and matches the current air and lamas;
        ' when miRanura is set it requires that exact slot count, otherwise it takes every row
        ' with fewer than 4 slots.
        Dim texto As String = String.Format("TIPO = 'DSC' AND FCS='NO' AND AIRE = '{1}' AND LAMAS = '{2}' {3}",
                                miTIPO, miAire, miLama, If(miRanura <> Nothing, String.Format("AND RANURAS = {0} ", miRanura), "AND RANURAS < 4 "))
        'Buscamos el DSC original
        For Each linea As DataRow In Difusores.Tables(1).Select(texto)
            ' ImportRow copies values by column name, so only TIPO, AIRE, RANURAS and LAMAS are
            ' kept from each source row.
            dtPatron.ImportRow(linea)
        Next
    End Sub

    ''' <summary>
    ''' miConteo restarts at 0 and unDSC adds one per accepted row, so afterwards it counts the
    ''' models added in this run.
    ''' </summary>
    Private Sub llenaTIPOs()
        miConteo = 0

        For Each rpatron As DataRow In dtPatron.Rows
            unDSC(rpatron)
        Next
    End Sub

    ''' <summary>
    ''' Builds one candidate row from a pattern row, computes it and keeps it only if every value
    ''' lies within limits; rejected rows are not added to dtModelos here.
    ''' </summary>
    Private Sub unDSC(linea As DataRow)
        Dim miCoe As DataRow
        Dim Conteo As Integer

        'Creamos nueva linea para nuevos temperatura_compuerta
        Dim newLin As DataRow = nuevalinea(dtModelos)

        'Introducimos los campos básicos desde el objeto patron Temp_Cmp
        newLin("TIPO") = linea("TIPO")
        newLin("LAMAS") = linea("LAMAS")
        newLin("RANURAS") = linea("RANURAS")
        ' Overwrites the execution segment that nuevalinea took from _xCodigo with the slot count,
        ' so the generated code carries the pattern's slots.
        newLin("xEjecucion") = linea("RANURAS")

        'Buscar coeficientes y grabamos newLin
        miCoe = buscaCoe(newLin)

        'ANALIZAMOS Q LLEGUE
        For Conteo = 1 To 4
            ' Each of the four passes gets the same row and coefficient row; miCoe is Nothing when
            ' buscaCoe found zero or several matches.
            dscService.calculoDSC(newLin, miCoe, False)
        Next

        'para si es vàlida la linea (limites)
        If lineaValidaLineal(newLin) = True Then
            ' The code is built from xTipo, not TIPO, so this change shows only in the TIPO
            ' column.
            newLin("TIPO") = "DSCU"
            'Creamos el código
            newLin("CODIGO") = CreaCodigo(newLin)
            'Creamos la Descripcion
            newLin("TEXTO") = Descripcion(newLin("CODIGO"))
            'Creamos la Descripcion de Condiciones Limite
            newLin("DC_TEXTO") = SacaTextoDC(newLin)

            'cargamos la linea en dtModelos
            dtModelos.Rows.Add(newLin)
            ' Counted only once the row is in dtModelos, and only then converted by RowToObject.
            miConteo += 1

            ' Convierte la fila a un objeto tipo Difusores
            RowToObject(newLin)
        End If
    End Sub

    ''' <summary>
    ''' Returns a row from addLin pre-filled with the current selection; the ByRef parameter shadows
    ''' the field of the same name. Air falls back to "Z" when miAire is empty, while TIPO, RANURAS,
    ''' PRECIO and PG start blank or zero for unDSC to fill.
    ''' </summary>
    Private Overloads Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim lin As DataRow = addLin(dtModelos)

        lin("TIPO") = ""
        lin("AIRE") = If(miAire = "", "Z", miAire)
        lin("L") = miLargo
        lin("R") = miRadio
        lin("COMPUERTA") = miCompuerta
        lin("LAMAS") = miLama 'ok
        lin("RANURAS") = 0
        lin("TEMPERATURA") = miTemperatura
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
        ' _xCodigo must hold at least 13 dash-separated segments; fewer makes the indexing below
        ' throw IndexOutOfRangeException, e.g. "RLW-B-Z" fails at index 3.
        Dim partirCodigo As String() = _xCodigo.Split("-")

        lin("xTipo") = partirCodigo(0)
        lin("xEjecucion") = partirCodigo(1)
        lin("xAire") = partirCodigo(2)
        lin("xMarcoPerfil") = partirCodigo(3)
        lin("xMarcoSuperficie") = partirCodigo(4)
        lin("xLamasColor") = partirCodigo(5)
        lin("xLamasPosicion") = partirCodigo(6)
        lin("xEjecucionTipo") = partirCodigo(7)
        lin("xLongitud") = partirCodigo(8)
        lin("xRadio") = partirCodigo(9)
        lin("xMontaje") = partirCodigo(10)
        lin("xPiezaExtremo") = partirCodigo(11)
        lin("xPiezaCiega") = partirCodigo(12)

        Return lin
    End Function

    ''' <summary>
    ''' Returns the coefficient row only when exactly one COE row matches the row's air, slot count
    ''' and lamas; no match and an ambiguous match both give Nothing. AIRE here is the selection air
    ''' or "Z", not the pattern's AIRE.
    ''' </summary>
    Private Function buscaCoe(linACT As DataRow) As DataRow
        Dim texto As String = String.Format("TIPO ='DSC' AND FCS='NO' AND AIRE ='{0}' AND RANURAS={1} AND LAMAS = '{2}'",
                                            linACT("AIRE"), linACT("RANURAS"), linACT("LAMAS"))

        Dim fila As DataRow = Nothing

        Dim filas As DataRow()
        filas = Coef.Tables(1).Select(texto)

        If filas.Length = 1 Then fila = filas(0)

        Return fila
    End Function

    ''' <summary>
    ''' VZU range derived from length L: 20 and 600 per 1000 units of L, each rounded and raised to
    ''' at least 10. For L = 1000 that is {20, 600}; for L = 300 the lower 6 becomes 10, giving {10,
    ''' 180}. Reading the property also stores the pair in VZULim.
    ''' </summary>
    Public ReadOnly Property VZULimDsc(L As Integer) As Integer() Implements IDSCCURV.VZULimDsc
        Get
            ' Math.Round rounds halves to even, so L = 25 gives 0.5, then 0, then 10.
            Dim Vzu1 As Integer = Round(((20 * L) / 1000))
            Dim Vzu2 As Integer = Round(((600 * L) / 1000))
            Vzu1 = If(Vzu1 < 10, 10, Vzu1)
            Vzu2 = If(Vzu2 < 10, 10, Vzu2)
            Dim Vzu As Integer() = {Vzu1, Vzu2}

            VZULim = Vzu
            Return Vzu
        End Get
    End Property

    ''' <summary>
    ''' Each pair is {minimum, maximum} for lineaValidaLineal. Nothing in a Double array becomes 0,
    ''' so YhLim is {0, 0}.
    ''' </summary>
    Private Sub iniLimites()
        Dim limite1 As Integer() = {0, 300}
        Dim limite2 As Integer() = {0, 66}
        Dim limite3 As Double() = {0.5, 10}
        Dim limite4 As Double() = {0.5, 3}
        Dim limite5 As Double() = {0.1, 1}
        Dim limite6 As Double() = {4, 8}
        Dim limite7 As Double() = {4, 8}
        Dim limite8 As Double() = {1, 10}
        Dim limite9 As Double() = {Nothing, Nothing}
        Dim limite10 As Double() = {0, 35}
        Dim limite11 As Double() = {0, 0.5}

        AptLim = limite1
        LwaLim = limite2
        XLim = limite3
        YLim = limite4
        VmaxLim = limite5
        AthLim = limite6
        AtkLim = limite7
        XkrLim = limite8
        YhLim = limite9
        ILim = limite10
        TvLim = limite11
    End Sub

    ''' <summary>
    ''' funcion que comprueba que los valores de la linea esten dentro de los limites calculados
    ''' </summary>
    ''' <param name="linACT"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function lineaValidaLineal(linACT As DataRow) As Boolean
        ' Returns False at the first failing check; only the final branch adjusts the row and
        ' returns True.
        lineaValidaLineal = False

        ' Small positive APT and LWA are raised to 10 and 15 before checking; zero and negative
        ' values are left as they are.
        If linACT("APT") > 0 And linACT("APT") < 10 Then
            linACT("APT") = 10
        End If

        If linACT("LWA") > 0 And linACT("LWA") < 15 Then
            linACT("LWA") = 15
        End If

        ' With no OPCIONES the VZU range scales with length and slot count: L = 1000 and RANURAS =
        ' 2 give {40, 400}, so VZU 30 fails while 0 skips the lower test. Otherwise the range is
        ' VZULim, which VZULimDsc sets.
        If linACT("OPCIONES") = "" Then
            Dim LimVzu As Integer() = {Round((20 * linACT("L") * linACT("RANURAS")) / 1000), Round((200 * linACT("L") * linACT("RANURAS")) / 1000)}
            If (LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("VZU"))) AndAlso linACT("VZU") <> 0 AndAlso (linACT("VZU") < LimVzu(0))) Or linACT("VZU") > LimVzu(1) Then
                Return False
            End If
        Else
            If (LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("VZU"))) AndAlso linACT("VZU") <> 0 AndAlso (linACT("VZU") < VZULim(0))) Or (linACT("VZU") > VZULim(1)) Then
                Return False

            End If
        End If


        ' In most checks a zero value skips the lower bound but is still tested against the upper
        ' bound; for X and VMAX both bounds sit inside the non-zero guard, so zero passes
        ' outright.
        If (LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("APT"))) AndAlso linACT("APT") <> 0 AndAlso (linACT("APT") < AptLim(0))) Or linACT("APT") > AptLim(1) Then
            Return False
        ElseIf (LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("LWA"))) AndAlso linACT("LWA") <> 0 AndAlso (linACT("LWA") < LwaLim(0))) Or linACT("LWA") > LwaLim(1) Then
            Return False
        ElseIf LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("X"))) AndAlso linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1)) Then
            Return False
        ElseIf (LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("Y"))) AndAlso linACT("Y") <> 0 AndAlso (linACT("Y") < YLim(0))) Or linACT("Y") > YLim(1) Then
            Return False
        ElseIf LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("VMAX"))) AndAlso linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1)) Then
            Return False
        ElseIf (LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("ATOH"))) AndAlso linACT("ATOH") <> 0 AndAlso (linACT("ATOH") < AthLim(0))) Or linACT("ATOH") > AthLim(1) Then
            Return False
        ElseIf (LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("ATOK"))) AndAlso linACT("ATOK") <> 0 AndAlso (linACT("ATOK") < AtkLim(0))) Or linACT("ATOK") > AtkLim(1) Then
            Return False
        ElseIf (LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("XKR"))) AndAlso linACT("XKR") <> 0 AndAlso (linACT("XKR") < XkrLim(0))) Or linACT("XKR") > XkrLim(1) Then
            Return False
        ElseIf (LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("YH"))) AndAlso linACT("YH") <> 0 AndAlso (linACT("YH") < YhLim(0))) Or linACT("YH") > YhLim(1) Then
            Return False
        ElseIf (LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("I"))) AndAlso linACT("I") <> 0 AndAlso (linACT("I") < ILim(0))) Or linACT("I") > ILim(1) Then
            Return False
        ElseIf (LegacyVisualBasicExtensions.IsNumeric(CDbl(linACT("TV"))) AndAlso linACT("TV") <> 0 AndAlso (linACT("TV") < TvLim(0))) Or linACT("TV") > TvLim(1) Then
            Return False

        Else
            'CORREGIMOS LOS CAMPOS A CERO QUE NO PODEMOS PINTAR
            If linACT("VZU") = -1000000 Then linACT("VZU") = 0
            If linACT("APT") = -1000000 Then linACT("APT") = 0
            If linACT("LWA") = -1000000 Then linACT("LWA") = 0
            If linACT("X") = -1000000 Then linACT("X") = 0
            If linACT("Y") = -1000000 Then linACT("Y") = 0
            If linACT("VMAX") = -1000000 Then linACT("VMAX") = 0
            If linACT("ATOH") = -1000000 Then linACT("ATOH") = 0
            If linACT("ATOK") = -1000000 Then linACT("ATOK") = 0
            If linACT("XKR") = -1000000 Then linACT("XKR") = 0
            If linACT("YH") = -1000000 Then linACT("YH") = 0
            If linACT("I") = -1000000 Then linACT("I") = 0
            If linACT("TV") = -1000000 Then linACT("TV") = 0

            ' VMIT is half of a positive VMAX, e.g. 0.8 gives 0.4, and 0 otherwise.
            linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)

            Return True
        End If
    End Function

    ''' <summary>
    ''' Write-only; the value reaches rows through miRadio in nuevalinea.
    ''' </summary>
    Public WriteOnly Property Radio As Integer Implements IDSCCURV.Radio
        Set(value As Integer)
            miRadio = value
        End Set
    End Property

    ''' <summary>
    ''' Adds R and the code-segment columns to the shared dtModelos; running it twice on the same
    ''' table throws DuplicateNameException because the names already exist.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("R", GetType(Integer))
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xMarcoPerfil", GetType(String))
        dtModelos.Columns.Add("xMarcoSuperficie", GetType(String))
        dtModelos.Columns.Add("xLamasColor", GetType(String))
        dtModelos.Columns.Add("xLamasPosicion", GetType(String))
        dtModelos.Columns.Add("xEjecucionTipo", GetType(String))
        dtModelos.Columns.Add("xLongitud", GetType(String))
        dtModelos.Columns.Add("xRadio", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xPiezaExtremo", GetType(String))
        dtModelos.Columns.Add("xPiezaCiega", GetType(String))

        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Joins thirteen segments with dashes; length and radius are trimmed and left-padded with
    ''' zeros to five characters, so 84 becomes 00084.
    ''' </summary>
    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        'RLW-B-Z-V-L0084-0084-B--------
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", l("xTipo"), l("xEjecucion"), l("xAire"), l("xMarcoPerfil"), l("xMarcoSuperficie"),
               l("xLamasColor"), l("xLamasPosicion"), l("xEjecucionTipo"), l("xLongitud").ToString.Trim.PadLeft(5, "0"), l("xRadio").ToString.Trim.PadLeft(5, "0"), l("xMontaje"), l("xPiezaExtremo"), l("xPiezaCiega"))
    End Function

    ''' <summary>
    ''' Reverses CreaCodigo by splitting on dashes and looking each segment up with busTexto. Length
    ''' and radius use the "--" entry as a template, replacing [L] or [R] with the parsed number, so
    ''' 00084 shows as 84; a non-numeric segment makes Integer.Parse throw.
    ''' </summary>
    Public Overrides Function Descripcion(ByVal codigo As String) As String
        Dim rCodigo As String() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11} | {12} ", busTexto("TIPO", rCodigo(0)), busTexto("EJECUCION", rCodigo(1)), busTexto("AIRE", rCodigo(2)), busTexto("MARCOPERFIL", rCodigo(3)), busTexto("MARCOSUPERFICIE", rCodigo(4)),
                             busTexto("LAMASCOLOR", rCodigo(5)), busTexto("LAMASPOSICION", rCodigo(6)), busTexto("EJECUCIONTIPO", rCodigo(7)), busTexto("LONGITUD", "--").Replace("[L]", Integer.Parse(rCodigo(8)).ToString), busTexto("RADIO", "--").Replace("[R]", Integer.Parse(rCodigo(9)).ToString), busTexto("MONTAJE", rCodigo(10)), busTexto("PIEZAEXTREMO", rCodigo(11)), busTexto("PIEZACIEGA", rCodigo(12)))
    End Function

    ''' <summary>
    ''' Joins the looked-up texts for the row's COMPUERTA and TEMPERATURA with " | ".
    ''' </summary>
    Protected Overrides Function SacaTextoDC(ByVal l As DataRow) As String
        Return String.Format("{0} | {1}", busTexto("DC_COMPUERTA", l("COMPUERTA")), busTexto("DC_TEMPERATURA", l("TEMPERATURA")))
    End Function
End Class
End Namespace
