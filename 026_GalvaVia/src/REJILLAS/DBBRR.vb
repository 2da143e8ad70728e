' Builds the candidate DBBRR grille rows for the current selection and computes each row's air and
' acoustic values from coefficient tables. The constructor loads the model and coefficient data
' sets, reads per-slot factors from an embedded XML resource and sets the limit pairs. misModelos
' then adds the code columns to dtModelos, filters pattern rows by NW, length and slot count, and
' runs unDBBRR on each. unDBBRR seeds a row from the inherited selection fields and runs
' calculoDBBRR up to four times. A row that passes lineaValida gets octave-band levels, a code and
' texts, is appended and counted.
Namespace REJILLAS
Public Class DBBRR : Inherits BaseREJ : Implements IDBBRR
    ''' <summary>
    ''' Holds only the pattern rows matching the current filter; creaPatron replaces it on every
    ''' call.
    ''' </summary>
    Protected dtPatron As DataTable
    Protected Coef As New DataSet
    ''' <summary>
    ''' One DTO per slot count, loaded once in the constructor; kDBBRRImpulsion picks the entry
    ''' whose RANURAS matches.
    ''' </summary>
    Protected CoesDBBRRImpulsion As IEnumerable(Of DTOs.CoeDBBRRImpulsionDTO)
    ''' <summary>
    ''' Per-band offsets added to the overall LWA in FrLwa, keyed by model, air type and Compuerta
    ''' value.
    ''' </summary>
    Private Structure Frs
        Public Modelo As String
        Public Aire As String
        Public Compuerta As Integer
        Public F63 As Double
        Public F125 As Double
        Public F250 As Double
        Public F500 As Double
        Public F1000 As Double
        Public F2000 As Double
        Public F4000 As Double
        Public F8000 As Double
    End Structure
    ''' <summary>
    ''' Built by the field initializer, so the list exists before the constructor body runs.
    ''' </summary>
    Private listFrs As List(Of Frs) = cargaFrs()
    ''' <summary>
    ''' SLdata must be assigned before either sacaDatos call, and the resource name must equal the
    ''' embedded resource's manifest name.
    ''' </summary>
    Sub New()
        MyBase.New()
        SLdata = New datos.DatosRejillas("DBBRR")
        Rejillas = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        ChargeCoeDBBRRImpulsion("GalvaVia.RejillasImpulsionDBBRR.xml")
        Call iniLimites()
        miConteo = 0
    End Sub
    ''' <summary>
    ''' Order matters: adaptaTable adds the code columns that nuevalinea writes, and creaPatron
    ''' fills dtPatron before llenaTIPOs reads it. Columns.Add throws on a duplicate name, so this
    ''' runs once per dtModelos.
    ''' </summary>
    Public Overloads Overrides Sub misModelos()
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub
    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.Columns.Add("L", GetType(Integer))
        dtPatron.Columns.Add("RANURAS", GetType(Integer))
        dtPatron.AcceptChanges()
        ' NW is always filtered, while L and RANURAS are filtered only when nonzero, so zero means
        ' any value. Example: miNW 250, miL 0, miS 4 selects every length with NW 250 and 4 slots.
        Dim Filtro As String = $"TIPO = 'DBBRR' {$" AND NW = '{miNW}'"} {If(miL <> 0, $" AND L = '{miL}'", "")} {If(miS <> 0, $" AND RANURAS = {miS}", "")}"
        For Each lin As DataRow In Rejillas.Tables(1).Select(Filtro)
            dtPatron.ImportRow(lin)
        Next
    End Sub
    Sub llenaTIPOs()
        For Each lin As DataRow In dtPatron.Rows
            unDBBRR(lin)
        Next
    End Sub
    ''' <summary>
    ''' Overwrites the size fields and their code segments with the pattern row's values, keeping
    ''' the rest from the user's selection.
    ''' </summary>
    Private Sub unDBBRR(linea As DataRow)
        Dim miLin As DataRow = nuevalinea(dtModelos)
        miLin("TIPO") = miTIPO
        miLin("NW") = linea("NW")
        miLin("L") = linea("L")
        miLin("RANURAS") = linea("RANURAS")
        miLin("xTipo") = miTIPO
        miLin("xNW") = linea("NW")
        miLin("xLongitud") = linea("L")
        ' Slot counts are zero-padded to two characters, e.g. 4 becomes "04", so codes keep a
        ' fixed width.
        miLin("xRanuras") = linea("RANURAS").ToString.PadLeft(2, "0"c)
        ' Each calculo pass fills only fields that are still zero, so values derived in one pass
        ' act as inputs to the next. Example: VZU found from LWA in pass one lets VMAX follow in
        ' pass two. A failed pass drops the row without counting it.
        For it As Integer = 1 To 4
            If Not calculoDBBRR(miLin) Then Exit Sub
        Next
        ' Rows failing lineaValida are never added, so miConteo counts only added rows.
        If lineaValida(miLin) Then
            FrLwa(miLin)
            miLin("CODIGO") = CreaCodigo(miLin)
            miLin("TEXTO") = Descripcion(miLin("CODIGO"))
            miLin("DC_TEXTO") = TextoDC(miLin)
            dtModelos.Rows.Add(miLin)
            miConteo += 1
            RowToObject(miLin)
        End If
    End Sub
    ''' <summary>
    ''' Copies the user's inputs into the row, so nonzero fields act as knowns and zero fields as
    ''' unknowns for calculo. An empty air type defaults to "Z", one of the two air keys in the Frs
    ''' table. _xCodigo must split into at least 13 hyphen-separated segments, or indexing LinCodi
    ''' throws.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim miLin As DataRow = addLin(dtModelos)
        miLin("TIPO") = ""
        miLin("NW") = 0
        miLin("L") = 0
        miLin("RANURAS") = 0
        miLin("AIRE") = If(miAire = "", "Z", miAire)
        miLin("TECHO") = ""
        miLin("COMPUERTA") = miCompuerta
        miLin("LAMAS") = miLamas
        miLin("VK") = miVk
        miLin("VZU") = miVzu
        miLin("LWA") = miLwa
        miLin("APT") = miAPT
        miLin("X") = miX
        miLin("Y") = miY
        miLin("VMAX") = miVMAX
        miLin("ATOH") = miATOH
        miLin("ATOK") = miATOK
        miLin("XKR") = miXKR
        miLin("YH") = miYH
        miLin("I") = miI
        miLin("TV") = miTV
        miLin("PRECIO") = 0
        miLin("PG") = ""
        Dim LinCodi() As String = _xCodigo.Split(CChar("-"))
        miLin("xTipo") = LinCodi(0)
        miLin("xAire") = LinCodi(1)
        miLin("xNW") = LinCodi(2)
        miLin("xLongitud") = LinCodi(3)
        miLin("xModImpulsion") = LinCodi(4)
        miLin("xMaterial") = LinCodi(5)
        miLin("xBarniz") = LinCodi(6)
        miLin("xLamasColor") = LinCodi(7)
        miLin("xRanuras") = LinCodi(8)
        miLin("xPosicion") = LinCodi(9)
        miLin("xCompuerta") = LinCodi(10)
        miLin("xJunta") = LinCodi(11)
        miLin("xTuerca") = LinCodi(12)
        Return miLin
    End Function
    ''' <summary>
    ''' Coefficient rows are matched on an exact VK, so a whole VK is solved directly. A fractional
    ''' VK is solved at its floor and ceiling, and each field is interpolated between the two
    ''' results. Example: VK 6.4 solves at 6 and 7.
    ''' </summary>
    Function calculoDBBRR(ByRef la As DataRow) As Boolean
        Dim linVk As DataRow
        If Int(la("VK")) = la("VK") Then
            linVk = calculo(la, la("VK"))
            ' Nothing, e.g. for a missing coefficient row, leaves the size out.
            If linVk Is Nothing Then Return False
            la("VZU") = linVk("VZU")
            la("LWA") = linVk("LWA")
            la("APT") = linVk("APT")
            la("X") = linVk("X")
            la("Y") = linVk("Y")
            la("VMAX") = linVk("VMAX")
            la("ATOH") = linVk("ATOH")
            la("ATOK") = linVk("ATOK")
            la("XKR") = linVk("XKR")
            la("YH") = linVk("YH")
            la("I") = linVk("I")
            la("TV") = linVk("TV")
        Else
            Dim linVkMin As DataRow
            Dim linVkMax As DataRow
            ' VK is not whole in this branch, so vkmax is always vkmin plus one and both solves
            ' are needed.
            Dim vkmin As Integer = Math.Floor(la("VK"))
            Dim vkmax As Integer = Math.Ceiling(la("VK"))
            linVkMin = calculo(la, vkmin)
            linVkMax = calculo(la, vkmax)
            If linVkMin Is Nothing OrElse linVkMax Is Nothing Then Return False
            ' The position on the VK axis is miVk, while the end rows come from la's VK.
            la("VZU") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("VZU"), linVkMax("VZU"), 0)
            la("LWA") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("LWA"), linVkMax("LWA"), 0)
            la("APT") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("APT"), linVkMax("APT"), 0)
            la("X") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("X"), linVkMax("X"), 2)
            la("Y") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("Y"), linVkMax("Y"), 2)
            la("VMAX") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("VMAX"), linVkMax("VMAX"), 2)
            la("ATOH") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("ATOH"), linVkMax("ATOH"), 0)
            la("ATOK") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("ATOK"), linVkMax("ATOK"), 0)
            la("XKR") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("XKR"), linVkMax("XKR"), 1)
            la("YH") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("YH"), linVkMax("YH"), 1)
            la("I") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("I"), linVkMax("I"), 2)
            la("TV") = calGen.interpolar(miVk, vkmin, vkmax, linVkMin("TV"), linVkMax("TV"), 2)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Works on a copy in a cloned table, so the caller's row changes only when calculoDBBRR copies
    ''' fields back. Any exception returns Nothing, e.g. indexing a Nothing coefficient row when
    ''' buscaCoe finds no single match, or reading factors from a Nothing slot DTO.
    ''' </summary>
    Public Function calculo(l As DataRow, Vk As Integer) As DataRow
        Try
            ' Clone copies the columns without the rows, giving NewRow the same schema as l.
            Dim TemporalTable As DataTable = l.Table.Clone
            Dim mLin2 As DataRow = TemporalTable.NewRow
            mLin2("TIPO") = l("TIPO")
            mLin2("NW") = l("NW")
            mLin2("L") = l("L")
            mLin2("RANURAS") = l("RANURAS")
            mLin2("VK") = Vk
            mLin2("COMPUERTA") = l("COMPUERTA")
            mLin2("LAMAS") = l("LAMAS")
            mLin2("VZU") = l("VZU")
            mLin2("LWA") = l("LWA")
            mLin2("APT") = l("APT")
            mLin2("X") = l("X")
            mLin2("Y") = l("Y")
            mLin2("VMAX") = l("VMAX")
            mLin2("ATOH") = l("ATOH")
            mLin2("ATOK") = l("ATOK")
            mLin2("XKR") = l("XKR")
            mLin2("YH") = l("YH")
            mLin2("I") = l("I")
            mLin2("TV") = l("TV")
            TemporalTable.Rows.Add(mLin2)
            Dim miCoe As DataRow = buscaCoe(mLin2)
            Dim mikDBBRRImpulsion As DTOs.CoeDBBRRImpulsionDTO = kDBBRRImpulsion(mLin2("RANURAS"))
            ' Reference flow from length in mm and slot count. Example: L 1000, RANURAS 4 gives 1
            ' × 3600 × 0.02 = 72, so VZU 144 gives a ratio of 2 in the LWA and APT laws.
            Dim mivzu As Double = (mLin2("L") / 1000) * 3600 * (mLin2("RANURAS") / 200)
            ' LWA = (f101 + f102·ln(VZU/mivzu))·f888. The forward laws run before their inverses,
            ' so a known VZU gives both LWA and APT in one pass.
            If mLin2("LWA") = 0 And mLin2("VZU") <> 0 Then mLin2("LWA") = calGen.miRedondeo((miCoe("f101") + miCoe("f102") * Math.Log(mLin2("VZU") / mivzu)) * miCoe("f888"), 0)
            If mLin2("APT") = 0 And mLin2("VZU") <> 0 Then mLin2("APT") = calGen.miRedondeo((miCoe("f105") * (mLin2("VZU") / mivzu) ^ miCoe("f106")) * miCoe("f777"), 0)
            ' Inverse of the LWA law. Once it sets VZU, the APT inverse on the next line is
            ' skipped, because VZU is no longer zero.
            If mLin2("VZU") = 0 And mLin2("LWA") <> 0 Then mLin2("VZU") = calGen.miRedondeo((Math.Exp((mLin2("LWA") / miCoe("f888") - miCoe("f101")) / miCoe("f102"))) * mivzu, 0)
            If mLin2("VZU") = 0 And mLin2("APT") <> 0 Then mLin2("VZU") = calGen.miRedondeo((((mLin2("APT") / miCoe("f777")) / miCoe("f105")) ^ (1 / miCoe("f106"))) * mivzu, 0)
            ' Scales VZU in the throw laws. Example: L 1000, RANURAS 4 gives 2000/4000 = 0.5.
            Dim Xxr As Double = 2000 / (mLin2("L") * mLin2("RANURAS"))
            ' Vane factor: E, B and V use their own DTO fields, and any other LAMAS value uses K.
            Dim alamas As Double = If(mLin2("LAMAS").Equals("E"), mikDBBRRImpulsion.E, If(mLin2("LAMAS").Equals("B"), mikDBBRRImpulsion.B, If(mLin2("LAMAS").Equals("V"), mikDBBRRImpulsion.V, mikDBBRRImpulsion.K)))
            ' E and B vanes use the VMAX–X law, and all other vane codes use the YH–ATOH law.
            If mLin2("LAMAS").Equals("E") OrElse mLin2("LAMAS").Equals("B") Then
                ' VMAX = f201·(VZU·Xxr)^f202·X^f203·alamas; the next two lines solve the same law
                ' for VZU or X.
                If mLin2("VMAX") = 0 And mLin2("VZU") <> 0 And mLin2("X") <> 0 Then mLin2("VMAX") = calGen.miRedondeo((miCoe("f201") * ((mLin2("VZU") * Xxr) ^ miCoe("f202")) * (mLin2("X") ^ miCoe("f203"))) * alamas, 2)
                If mLin2("VZU") = 0 And mLin2("VMAX") <> 0 And mLin2("X") <> 0 Then mLin2("VZU") = calGen.miRedondeo(((((mLin2("VMAX") / alamas) / (miCoe("f201") * (mLin2("X") ^ miCoe("f203")))) ^ (1 / miCoe("f202"))) / Xxr), 0)
                If mLin2("X") = 0 And mLin2("VMAX") <> 0 And mLin2("VZU") <> 0 Then mLin2("X") = calGen.miRedondeo(((mLin2("VMAX") / alamas) / (miCoe("f201") * ((mLin2("VZU") * Xxr) ^ miCoe("f202")))) ^ (1 / miCoe("f203")), 2)
            Else
                ' YH = f301·ATOH^f302·(VZU·Xxr)^f303·alamas; the next two lines solve it for ATOH
                ' or VZU.
                If mLin2("YH") = 0 And mLin2("ATOH") <> 0 And mLin2("VZU") <> 0 Then mLin2("YH") = calGen.miRedondeo((miCoe("f301") * (mLin2("ATOH") ^ miCoe("f302")) * ((mLin2("VZU") * Xxr) ^ miCoe("f303"))) * alamas, 1)
                If mLin2("ATOH") = 0 And mLin2("VZU") <> 0 And mLin2("YH") <> 0 Then mLin2("ATOH") = calGen.miRedondeo(((mLin2("YH") / alamas) / (miCoe("f301") * ((mLin2("VZU") * Xxr) ^ miCoe("f303")))) ^ (1 / miCoe("f302")), 0)
                If mLin2("VZU") = 0 And mLin2("YH") <> 0 And mLin2("ATOH") <> 0 Then mLin2("VZU") = calGen.miRedondeo(((((mLin2("YH") / alamas) / (miCoe("f301") * (mLin2("ATOH") ^ miCoe("f302")))) ^ (1 / miCoe("f303"))) / Xxr), 0)
            End If
            If mLin2("I") = 0 And mLin2("X") <> 0 Then mLin2("I") = calGen.miRedondeo(miCoe("f401") * (mLin2("RANURAS") ^ (miCoe("f402"))) * (mLin2("X") ^ (miCoe("f403"))), 1)
            If mLin2("X") = 0 And mLin2("I") <> 0 Then mLin2("X") = calGen.miRedondeo(((mLin2("I") / (miCoe("f401") * (mLin2("RANURAS") ^ (miCoe("f402"))))) ^ (1 / miCoe("f403"))), 2)
            If mLin2("TV") = 0 And mLin2("X") <> 0 Then mLin2("TV") = calGen.miRedondeo((miCoe("f501") * (mLin2("RANURAS") ^ (miCoe("f502"))) * (mLin2("X") ^ (miCoe("f503")))), 2)
            If mLin2("X") = 0 And mLin2("TV") <> 0 Then mLin2("X") = calGen.miRedondeo(((mLin2("TV") / (miCoe("f501") * (mLin2("RANURAS") ^ (miCoe("f502"))))) ^ (1 / miCoe("f503"))), 2)
            Return mLin2
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Needs exactly one coefficient row matching NW, COMPUERTA and VK; no match or several matches
    ''' give Nothing.
    ''' </summary>
    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
        Dim Filtro As String = $"TIPO = '{"DBBRR"}' {"AND NW = " & linACT("NW")} {"AND COMPUERTA= " & linACT("COMPUERTA")} {"AND VK= " & linACT("VK")}"
        Dim Lineas() As DataRow = Coef.Tables(1).Select(Filtro)
        If Lineas.Length = 1 Then
            Return Lineas(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Each pair lists the smaller value first.
    ''' </summary>
    Sub iniLimites()
        VkLim = {3, 12}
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
    ''' <summary>
    ''' All code segments are strings, so padded values such as "04" keep their leading zeros.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xNW", GetType(String))
        dtModelos.Columns.Add("xLongitud", GetType(String))
        dtModelos.Columns.Add("xModImpulsion", GetType(String))
        dtModelos.Columns.Add("xMaterial", GetType(String))
        dtModelos.Columns.Add("xBarniz", GetType(String))
        dtModelos.Columns.Add("xLamasColor", GetType(String))
        dtModelos.Columns.Add("xRanuras", GetType(String))
        dtModelos.Columns.Add("xPosicion", GetType(String))
        dtModelos.Columns.Add("xCompuerta", GetType(String))
        dtModelos.Columns.Add("xJunta", GetType(String))
        dtModelos.Columns.Add("xTuerca", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
    ''' <summary>
    ''' TIPO-AIRE-NW-L____-MODIMPULSION-MATERIAL-BARNIZ-LAMASCOLO-RANURAS-POSICION-COMPUERTA-JUNTA-TUERCA
    ''' </summary>
    Protected Function CreaCodigo(l As DataRow) As String
        ' Length is padded to four digits and slot count to two. Example: L 800 and 4 slots give
        ' "…-0800-…-04-…". Descripcion splits on the same hyphens, so segment order must match.
        Return $"{l("xTipo")}-{l("xAire")}-{l("xNW")}-{l("xLongitud").ToString.Trim.PadLeft(4, "0"c)}-{l("xModImpulsion")}-{l("xMaterial")}-{l("xBarniz")}-{l("xLamasColor")}-{l("xRanuras").ToString.Trim.PadLeft(2, "0"c)}-{l("xPosicion")}-{l("xCompuerta")}-{l("xJunta")}-{l("xTuerca")}"
    End Function
    Protected Function TextoDC(l As DataRow) As String
        ' A zero Compuerta gives empty text; otherwise its value replaces [DRS] in the template.
        If CInt(l("COMPUERTA")) = 0 Then Return ""
        Return oTxt("DC_COMPUERTA", "--").Replace("[DRS]", l("COMPUERTA"))
    End Function
    ''' <summary>
    ''' Expects the 13-segment code built by CreaCodigo. NW, length and slot segments pass through
    ''' CInt, so "0800" shows as 800, and a non-numeric segment throws.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String
        Dim LinCodi() As String
        LinCodi = codigo.Split(CChar("-"))
        Return $"{oTxt("TIPO", LinCodi(0))} | {oTxt("AIRE", LinCodi(1))} | {oTxt("NW", "--").Replace("[NW]", CInt(LinCodi(2)))} | {oTxt("LONGITUD", "--").Replace("[L]", CInt(LinCodi(3)))} | {oTxt("MODELOIMPULSION", LinCodi(4))} | {oTxt("MATERIAL", LinCodi(5))} | {oTxt("BARNIZ", LinCodi(6))} | {oTxt("LAMASCOLOR", LinCodi(7))} | {oTxt("RANURAS", "--").Replace("[S]", CInt(LinCodi(8)))} | {oTxt("MONTAJE", LinCodi(9))} | {oTxt("COMPUERTA", LinCodi(10))} | {oTxt("JUNTALABIAL", LinCodi(11))} | {oTxt("TUERCA", LinCodi(12))}"
    End Function

    ''' <summary>
    ''' GetManifestResourceStream returns Nothing for an unknown resource name, and the StreamReader
    ''' constructor then throws.
    ''' </summary>
    Public Sub ChargeCoeDBBRRImpulsion(CoesXMLFile As String)
        Using reader As System.IO.StreamReader = New System.IO.StreamReader(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(CoesXMLFile))
            Dim ser = New System.Xml.Serialization.XmlSerializer(GetType(DTOs.CoesDBBRRImpulsionDTO(Of DTOs.CoeDBBRRImpulsionDTO)))
            CoesDBBRRImpulsion = DirectCast(ser.Deserialize(reader), DTOs.CoesDBBRRImpulsionDTO(Of DTOs.CoeDBBRRImpulsionDTO)).CoesDBBRRImpulsionList
        End Using
    End Sub

    Public Function kDBBRRImpulsion(ranuras As Integer) As DTOs.CoeDBBRRImpulsionDTO
        ' Returns Nothing when no entry has that slot count, which makes calculo fail for that
        ' row.
        Return CoesDBBRRImpulsion.Where(Function(x) x.RANURAS = ranuras).FirstOrDefault
    End Function
    ''' <summary>
    ''' A new list is built on each read, so callers may change it without affecting later reads.
    ''' </summary>
    Public ReadOnly Property NWs As List(Of String) Implements IDBBRR.NWs
        Get
            Return New List(Of String) From {"200", "224", "250", "280", "315", "355", "400", "450", "500", "560", "630"}
        End Get
    End Property
    ''' <summary>
    ''' Each band is LWA plus its offset, rounded and raised to at least 15. Example: LWA 40, air Z,
    ''' Compuerta 100 gives F125 = 49.4 → 49 and F8000 = 16.7 → 17; with LWA 30, F8000 = 6.7 → 7 →
    ''' 15. If no entry matches, Find returns a default Frs with zero offsets, so every band is the
    ''' rounded LWA.
    ''' </summary>
    Protected Friend Sub FrLwa(ByRef miLin As DataRow)
        Dim mFrs As Frs = showFrs("DBBRR", miLin("AIRE"), miLin("COMPUERTA"))

        Dim F63 As Integer = Math.Round(miLin("LWA") + mFrs.F63, 0)
        Dim F125 As Integer = Math.Round(miLin("LWA") + mFrs.F125, 0)
        Dim F250 As Integer = Math.Round(miLin("LWA") + mFrs.F250, 0)
        Dim F500 As Integer = Math.Round(miLin("LWA") + mFrs.F500, 0)
        Dim F1000 As Integer = Math.Round(miLin("LWA") + mFrs.F1000, 0)
        Dim F2000 As Integer = Math.Round(miLin("LWA") + mFrs.F2000, 0)
        Dim F4000 As Integer = Math.Round(miLin("LWA") + mFrs.F4000, 0)
        Dim F8000 As Integer = Math.Round(miLin("LWA") + mFrs.F8000, 0)

        miLin("f63str") = IIf(F63 < 15, 15, F63)
        miLin("f125str") = IIf(F125 < 15, 15, F125)
        miLin("f250str") = IIf(F250 < 15, 15, F250)
        miLin("f500str") = IIf(F500 < 15, 15, F500)
        miLin("f1000str") = IIf(F1000 < 15, 15, F1000)
        miLin("f2000str") = IIf(F2000 < 15, 15, F2000)
        miLin("f4000str") = IIf(F4000 < 15, 15, F4000)
        miLin("f8000str") = IIf(F8000 < 15, 15, F8000)

    End Sub
    ''' <summary>
    ''' Eight entries: air types Z and A, each with Compuerta values 100, 50, 25 and 0.
    ''' </summary>
    Private Function cargaFrs() As List(Of Frs)
        Try
            cargaFrs = New List(Of Frs) From {
                    New Frs With {.Modelo = "DBBRR", .Aire = "Z", .Compuerta = 100, .F63 = 0, .F125 = 9.4, .F250 = 4, .F500 = -2.7, .F1000 = -9.8, .F2000 = -16.5, .F4000 = -20.3, .F8000 = -23.3},
                    New Frs With {.Modelo = "DBBRR", .Aire = "Z", .Compuerta = 50, .F63 = 0, .F125 = 9.4, .F250 = 3.6, .F500 = -2.5, .F1000 = -8.8, .F2000 = -15.9, .F4000 = -20.5, .F8000 = -23.6},
                    New Frs With {.Modelo = "DBBRR", .Aire = "Z", .Compuerta = 25, .F63 = 0, .F125 = 9.6, .F250 = 3.8, .F500 = -2.7, .F1000 = -9.1, .F2000 = -16.1, .F4000 = -20.6, .F8000 = -23.2},
                    New Frs With {.Modelo = "DBBRR", .Aire = "Z", .Compuerta = 0, .F63 = 0, .F125 = 10.4, .F250 = 4, .F500 = -5.2, .F1000 = -11.5, .F2000 = -17.8, .F4000 = -20.6, .F8000 = -22.8},
                    New Frs With {.Modelo = "DBBRR", .Aire = "A", .Compuerta = 100, .F63 = 0, .F125 = 8.9, .F250 = 2.6, .F500 = -3.3, .F1000 = -7.2, .F2000 = -12.6, .F4000 = -18.2, .F8000 = -22.8},
                    New Frs With {.Modelo = "DBBRR", .Aire = "A", .Compuerta = 50, .F63 = 0, .F125 = 8.5, .F250 = 3.1, .F500 = -3.2, .F1000 = -7.7, .F2000 = -13.1, .F4000 = -18.2, .F8000 = -23.5},
                    New Frs With {.Modelo = "DBBRR", .Aire = "A", .Compuerta = 25, .F63 = 0, .F125 = 8, .F250 = 3, .F500 = -3.1, .F1000 = -7, .F2000 = -12.5, .F4000 = -18.1, .F8000 = -23.6},
                    New Frs With {.Modelo = "DBBRR", .Aire = "A", .Compuerta = 0, .F63 = 0, .F125 = 13.8, .F250 = 1, .F500 = -4.8, .F1000 = -9.3, .F2000 = -14.5, .F4000 = -17.9, .F8000 = -21.4}
                }
        Catch ex As Exception
            cargaFrs = Nothing
        End Try
    End Function
    Private Function showFrs(model As String, aire As String, compuerta As Integer) As Frs
        ' Requires all three keys to match exactly, so a Compuerta value outside 100, 50, 25 and 0
        ' finds no entry.
        Return listFrs.Find(Function(fr As Frs) fr.Modelo = model And fr.Aire = aire And fr.Compuerta = compuerta)
    End Function

End Class
End Namespace
