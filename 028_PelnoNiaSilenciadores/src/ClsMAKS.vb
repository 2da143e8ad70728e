' Builds candidate models from a grid of heights, lengths and cell patterns, fills each one with
' attenuation and flow-noise figures taken from two XML-backed datasets, and keeps the candidates
' that meet the configured limits. Callers first set the write-only properties. They then call
' Iniciame, which loads the texts, builds the cell patterns in dtPatron, trims the length list and
' computes Total. After that they call one of the llenaModelos overloads. For each candidate,
' unMas derives VZU, VS and VC according to the Calculo mode, looks up and interpolates table
' rows, and passes accepted rows to grabaLinea. grabaLinea appends the row to dtModelos and a
' matching DTO to the list returned by GetMAKS, and counts it in Contador.
Imports PelnoNia.calculo

Public Class ClsMAKS
    Implements IClsMAKS

    ''' <summary>
    ''' Holds both lookup datasets and the localized text tables; the constructor creates it once
    ''' and Iniciame queries it again for texts.
    ''' </summary>
    Protected SLdata As Datos.ClsDatosXML
    ''' <summary>
    ''' Shared helper for interpolation and level totals; every numeric lookup below goes through
    ''' it.
    ''' </summary>
    Protected calGen As New calculo.clsGeneral
    ''' <summary>
    ''' dtPatron holds the base, cell-count and spacing patterns built by llenaPatron; dtModelos
    ''' collects the accepted rows and is what getModelos returns. Only Iniciame clears them.
    ''' </summary>
    Private dtPatron, dtModelos As DataTable
    ''' <summary>
    ''' DTO copy of each row added to dtModelos, appended in the same grabaLinea call.
    ''' </summary>
    Private _listMASK As List(Of DTOs.MAKSDto)
    ''' <summary>
    ''' Localized fragments for the current model and language, loaded by Iniciame; buscaTexto reads
    ''' it while rows are saved, so Iniciame must run first.
    ''' </summary>
    Private _textos As DataTable
    ''' <summary>
    ''' Dataset loaded under "AT". Its second table holds the attenuation rows, queried by modelo,
    ''' longitud, celda and espacio, with columns V2..V20 and f63..f8000.
    ''' </summary>
    Private silenciadores As New DataSet
    ''' <summary>
    ''' Dataset loaded under "RF". Its second table holds flow-noise rows keyed by TAMCELDA, FR and
    ''' ESPACIO, with columns VC2..VC20. buscaModeloLWA reads the FR 0 rows and calLWA reads the
    ''' rows for FR 63 to 8000.
    ''' </summary>
    Private ruidoflujo As New DataSet
    Private miTipo As String
    ''' <summary>
    ''' Selects how unMas obtains VS and VZU. The value 0 also makes miFiltro accept every candidate
    ''' and skips the VC and noise calculations.
    ''' </summary>
    Private miCalculo As calculo.clsGeneral.Calculado
    ''' <summary>
    ''' Target attenuation per band, used by FiltroFR without a Nothing check. Atenuaciones must
    ''' therefore be set before llenaModelos reaches a candidate that passes miFiltro.
    ''' </summary>
    Private miAT As DTOs.LwaDTO
    ''' <summary>
    ''' Optional initial spectrum; when it is Nothing, unMas copies the flow-noise bands straight
    ''' into the PO columns instead of combining levels.
    ''' </summary>
    Private miInicial As DTOs.LwaDTO
    ''' <summary>
    ''' miPotencia is the DBA limit for saving (0 means no limit). miConteo counts saved rows.
    ''' miTotal holds the planned candidate count after Iniciame and the processed count during
    ''' llenaModelos.
    ''' </summary>
    Private miPotencia, miConteo, miTotal As Integer
    Private miMensaje As String
    ''' <summary>
    ''' Stop flag polled by llenaModelos(Object) before every candidate.
    ''' </summary>
    Private miCorta As Boolean
    ''' <summary>
    ''' Range modes for base, height and length. 0 means exactly the given value, 1 means up to and
    ''' including it, and 2 means from it upward. Any other value selects nothing.
    ''' </summary>
    Private miBaseX, miAlturaX, miLongX As Integer
    ''' <summary>
    ''' Requested dimensions and flow. miVzu is both the flow used in vzu mode and the VZU ceiling
    ''' in miFiltro; miNumCeldas 0 means any cell count.
    ''' </summary>
    Private miBase, miAltura, miLongitud, miVzu, miNumCeldas As Integer
    ''' <summary>
    ''' miVs and miVc cap VS and VC in miFiltro, and miVs is also the given VS in vs mode. miApt is
    ''' the Apt ceiling in FiltroFR and the target in InterAPTVS. miLwa is the noise ceiling in
    ''' unMas and the target in InterLWAVS.
    ''' </summary>
    Private miVc, miVs, miApt, miLwa As Double
    ''' <summary>
    ''' Lowest DBA seen above miPotencia among rows that met the LWA limit, 0 until one appears.
    ''' Iniciame does not reset it.
    ''' </summary>
    Private otraPotencia1 As Integer = 0

#Region "  ESPECIFICO AT  "
    ''' <summary>
    ''' Languages accepted by Idioma; the first entry is the default.
    ''' </summary>
    Protected lengList As List(Of String) =
        New List(Of String)(New String() {"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"})
    Private _lengua As String = lengList.First()

    ''' <summary>
    ''' Candidate lengths in steps of 300 from 600 to 3000, matching lLim. Iniciame replaces this
    ''' array with the filtered result of limpiaLongitudes. A later Iniciame on the same instance
    ''' therefore filters the reduced list, and Longitudes reports the reduced list.
    ''' </summary>
    Private l() As Integer = {600, 900, 1200, 1500, 1800, 2100, 2400, 2700, 3000}
    Private _Material As String
    Private _Perfil As String
#End Region

#Region "  Constructor  "
    ''' <summary>
    ''' Both datasets are loaded before the schemas are built, because creaModelos adds an Apt
    ''' column to the second "AT" table. That table must exist and must not already have an Apt
    ''' column, or DataTable raises a duplicate-name exception.
    ''' </summary>
    Public Sub New()
        SLdata = New Datos.ClsDatosXML("MASK")
        silenciadores = SLdata.SacaDatos("AT")
        ruidoflujo = SLdata.SacaDatos("RF")
        dtModelos = New DataTable
        dtPatron = New DataTable
        _listMASK = New List(Of DTOs.MAKSDto)
        creaPatron()
        creaModelos()
    End Sub
#End Region

#Region "  Propiedades  "
#Region "  Publicas Readonly  "
    ''' <summary>
    ''' Prepends a 0 entry to the current lengths. With the full list the result is "0", "600", …
    ''' "3000", ten strings in all.
    ''' </summary>
    Public ReadOnly Property Longitudes As List(Of String) Implements IClsMAKS.Longitudes
        Get
            Dim l1 As Integer() = New Integer(0) {}
            Return l1.Concat(l).ToArray().Select(Function(x) x.ToString).ToList()
        End Get
    End Property
    ''' <summary>
    ''' Exposes otraPotencia1: the nearest DBA above the requested one found while rows were
    ''' generated.
    ''' </summary>
    Public ReadOnly Property oPotencia1() As Integer Implements IClsMAKS.oPotencia1
        Get
            Return otraPotencia1
        End Get
    End Property
    Public ReadOnly Property Mensaje() As String Implements IClsMAKS.Mensaje
        Get
            Return miMensaje
        End Get
    End Property
    ''' <summary>
    ''' Rows saved by grabaLinea since the last Iniciame; llenaModelos does not reset it, so it
    ''' accumulates across both overloads.
    ''' </summary>
    Public ReadOnly Property Contador() As Integer Implements IClsMAKS.Contador
        Get
            Return miConteo
        End Get
    End Property
    ''' <summary>
    ''' Iniciame sets the planned candidate count here. Both llenaModelos overloads reset it to 0
    ''' and then count the candidates actually processed.
    ''' </summary>
    Public ReadOnly Property Total() As Integer Implements IClsMAKS.Total
        Get
            Return miTotal
        End Get
    End Property
#End Region
#Region "  Publicas escritura  "
    ''' <summary>
    ''' An Integer is stored into a Boolean: 0 gives False and any other value gives True, which
    ''' makes llenaModelos(Object) return before its next candidate.
    ''' </summary>
    Public WriteOnly Property corta() As Integer Implements IClsMAKS.corta
        Set(ByVal value As Integer)
            miCorta = value
        End Set
    End Property
    ''' <summary>
    ''' Mode for Base: 0 scans only Base, 1 scans bases up to it, 2 scans bases from it, all over
    ''' bLim in steps of 50.
    ''' </summary>
    Public WriteOnly Property BaseX() As Integer Implements IClsMAKS.BaseX
        Set(ByVal value As Integer)
            miBaseX = value
        End Set
    End Property
    ''' <summary>
    ''' Mode for Altura over hLim in steps of 100, using the same codes as BaseX.
    ''' </summary>
    Public WriteOnly Property AlturaX() As Integer Implements IClsMAKS.AlturaX
        Set(ByVal value As Integer)
            miAlturaX = value
        End Set
    End Property
    ''' <summary>
    ''' Mode for Longitud against the lengths in l, using the same codes; when LongX and Longitud
    ''' are both 0, every length is kept.
    ''' </summary>
    Public WriteOnly Property LongX() As Integer Implements IClsMAKS.LongX
        Set(ByVal value As Integer)
            miLongX = value
        End Set
    End Property
    Public WriteOnly Property Calculo() As calculo.clsGeneral.Calculado Implements IClsMAKS.Calculo
        Set(ByVal value As calculo.clsGeneral.Calculado)
            miCalculo = value
        End Set
    End Property
    ''' <summary>
    ''' DBA limit for saving rows in unMas; 0 saves every row that meets the LWA limit.
    ''' </summary>
    Public WriteOnly Property Potencia() As Integer Implements IClsMAKS.Potencia
        Set(ByVal value As Integer)
            miPotencia = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as TIPO on each row and used by Iniciame to choose the text table. The value "MAK"
    ''' switches CreaCodigo, SacaTexto and sacaTextoDC to their short forms.
    ''' </summary>
    Public WriteOnly Property Modelo() As String Implements IClsMAKS.Modelo
        Set(ByVal value As String)
            miTipo = value
        End Set
    End Property
    ''' <summary>
    ''' With BaseX 1 or 2, only bases on the 50-step grid starting at 150 are scanned, so Base acts
    ''' as a bound rather than a value that must appear.
    ''' </summary>
    Public WriteOnly Property Base() As Integer Implements IClsMAKS.Base
        Set(ByVal value As Integer)
            miBase = value
        End Set
    End Property
    Public WriteOnly Property Altura() As Integer Implements IClsMAKS.Altura
        Set(ByVal value As Integer)
            miAltura = value
        End Set
    End Property
    Public WriteOnly Property Longitud() As Integer Implements IClsMAKS.Longitud
        Set(ByVal value As Integer)
            miLongitud = value
        End Set
    End Property
    ''' <summary>
    ''' Flow used directly in vzu mode, and the upper limit on VZU in miFiltro for every calculated
    ''' mode.
    ''' </summary>
    Public WriteOnly Property VZU() As Integer Implements IClsMAKS.VZU
        Set(ByVal value As Integer)
            miVzu = value
        End Set
    End Property
    ''' <summary>
    ''' Given VS in vs mode and the upper limit on VS in miFiltro, where a fixed cap of 20 also
    ''' applies.
    ''' </summary>
    Public WriteOnly Property VS() As Double Implements IClsMAKS.VS
        Set(ByVal value As Double)
            miVs = value
        End Set
    End Property
    ''' <summary>
    ''' Upper limit on VC in miFiltro, which also applies a fixed cap of 16.
    ''' </summary>
    Public WriteOnly Property VC() As Double Implements IClsMAKS.VC
        Set(ByVal value As Double)
            miVc = value
        End Set
    End Property
    ''' <summary>
    ''' Ceiling on a row's Apt in FiltroFR and, in apt mode, the value that InterAPTVS solves for.
    ''' </summary>
    Public WriteOnly Property APT() As Double Implements IClsMAKS.APT
        Set(ByVal value As Double)
            miApt = value
        End Set
    End Property
    ''' <summary>
    ''' Ceiling on a row's LWA in unMas and, in lwa mode, the value that InterLWAVS solves for.
    ''' </summary>
    Public WriteOnly Property LWA() As Double Implements IClsMAKS.LWA
        Set(ByVal value As Double)
            miLwa = value
        End Set
    End Property
    ''' <summary>
    ''' 0 lets lineasPatron keep every cell count; any other value keeps only patterns with exactly
    ''' that many cells.
    ''' </summary>
    Public WriteOnly Property NUMCELDAS() As Integer Implements IClsMAKS.NUMCELDAS
        Set(ByVal value As Integer)
            miNumCeldas = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Returns the live table, not a copy, so later Iniciame or llenaModelos calls change what the
    ''' caller holds.
    ''' </summary>
    Public Function getModelos() As DataTable Implements IClsMAKS.getModelos
        Return dtModelos
    End Function
    ''' <summary>
    ''' Returns the live list; Iniciame clears it and grabaLinea appends to it.
    ''' </summary>
    Public ReadOnly Property GetMAKS() As List(Of DTOs.MAKSDto) Implements IClsMAKS.GetMAKS
        Get
            Return _listMASK
        End Get
    End Property
    ''' <summary>
    ''' Nothing is allowed and means no initial spectrum; the RI, RC1, POa and PoRI columns and
    ''' their totals then stay 0.
    ''' </summary>
    Public WriteOnly Property Inicial As DTOs.LwaDTO Implements IClsMAKS.Inicial
        Set(ByVal value As DTOs.LwaDTO)
            miInicial = value
        End Set
    End Property
    ''' <summary>
    ''' Per-band target attenuation for FiltroFR. A band of 0 or below is ignored; a positive band
    ''' accepts table values within 2 of it on either side.
    ''' </summary>
    Public WriteOnly Property Atenuaciones As DTOs.LwaDTO Implements IClsMAKS.Atenuaciones
        Set(ByVal value As DTOs.LwaDTO)
            miAT = value
        End Set
    End Property

#Region "  ESPECIFICO AT  "
    ''' <summary>
    ''' Matching is case-sensitive, so any value not in lengList, such as "es" or Nothing, falls
    ''' back to "DE".
    ''' </summary>
    Public WriteOnly Property Idioma As String Implements IClsMAKS.Idioma
        Set(ByVal value As String)
            If lengList.Contains(value) Then
                _lengua = value
            Else
                _lengua = lengList.First()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Copied into MATERIAL of every new row by nuevalinea and used in CODIGO and TEXTO; set it
    ''' before llenaModelos.
    ''' </summary>
    Public Property Material As String Implements IClsMAKS.Material
        Get
            Return _Material
        End Get
        Set(ByVal value As String)
            _Material = value

        End Set
    End Property

    ''' <summary>
    ''' Nothing becomes an empty string in new rows; it is used only in the non-MAK code and text.
    ''' </summary>
    Public Property Perfil As String Implements IClsMAKS.Perfil
        Get
            Return _Perfil
        End Get
        Set(ByVal value As String)
            _Perfil = value
        End Set
    End Property
#End Region

#End Region


#Region "  Metodos  "


#Region "  Iniciacion  "

    ''' <summary>
    ''' Must run after the setters and before llenaModelos, because it resets the outputs and builds
    ''' the pattern and length lists that the loops iterate.
    ''' </summary>
    Public Sub Iniciame() Implements IClsMAKS.Iniciame
        ' Falls back to English texts when the chosen language has none for miTipo; SacaTextos is
        ' called a second time for whichever set is kept.
        _textos = If(SLdata.SacaTextos(miTipo, _lengua).Rows.Count = 0, SLdata.SacaTextos(miTipo, "EN"), SLdata.SacaTextos(miTipo, _lengua))

        dtPatron.Rows.Clear()
        dtModelos.Rows.Clear()
        _listMASK.Clear()
        llenaPatron()
        miConteo = 0
        ' The height range comes from hLim and is narrowed by the mode exactly as in llenaModelos;
        ' the two must stay in step for Total to match the loops.
        Dim miAltura0 As Integer = hLim(0)
        Dim miAltura1 As Integer = hLim(1)
        If miAlturaX = 0 Then
            miAltura0 = miAltura
            miAltura1 = miAltura
        ElseIf miAlturaX = 1 Then
            miAltura1 = miAltura
        ElseIf miAlturaX = 2 Then
            miAltura0 = miAltura
        End If

        l = limpiaLongitudes(l, miLongitud, miLongX)
        ' Example: 4 patterns, miAlturaX 1 with miAltura 700 gives heights 200 to 700, which is
        ' (500/100)+1 = 6 heights, times 9 lengths: 4 × 6 × 9 = 216 candidates.
        miTotal = dtPatron.Rows.Count * (CInt((miAltura1 - miAltura0) / 100) + 1) * l.Length


    End Sub
#End Region

#Region "  Llenar Modelos  "
    'unMas: Se introduce una línea de la tabla MODELOS
    Private Sub unMas(ByVal lineaP As DataRow, ByVal laAltura As Integer, ByVal laLongitud As Integer)

        'Siempre que no se calcule tenemos que lanzar los cálculos para que tenga
        'los datos de VZU, VC y VS

        'Debug inicial

        Dim mpt As Integer = Convert.ToInt32(If(miInicial Is Nothing, 0, Math.Round(calGen.DBA(miInicial.F63, miInicial.F125, miInicial.F250, miInicial.F500, miInicial.F1000, miInicial.F2000, miInicial.F4000, miInicial.F8000), 0)))

        ' The new row starts with every column at its default from nuevalinea, so any branch below
        ' that leaves a value unset saves 0 or an empty string. Geometry comes from the pattern
        ' row plus the loop's height and length.
        Dim lineaMO As DataRow = nuevalinea(dtModelos)
        lineaMO("TIPO") = miTipo
        lineaMO("ALTURA") = laAltura
        lineaMO("LONGITUD") = laLongitud
        lineaMO("BASE") = lineaP("BASE")
        lineaMO("TAMCELDA") = lineaP("TAMCELDA")
        lineaMO("NUMCELDAS") = lineaP("NUMCELDAS")
        lineaMO("ESPACIO") = lineaP("ESPACIO")

        ''PREÁMBULO
        ''CALCULA CON LA OPCIÓN ELEGIDA LOS VALORES DE VZU, VC Y VC
        Select Case miCalculo
            Case (clsGeneral.Calculado.directo)
                lineaMO("VZU") = 0
                lineaMO("VS") = 0

            Case (clsGeneral.Calculado.vzu)
                lineaMO("VZU") = miVzu
                ' 1000/3.6 and 0.0036 are reciprocals, so the vzu and vs formulas invert each
                ' other. Example: VZU 10000, 3 cells, spacing 67, height 1000 gives 2777777.8 /
                ' 201000 = 13.82, rounded to 13.8.
                lineaMO("VS") = Math.Round(1000 * lineaMO("VZU") / 3.6 / (lineaMO("NUMCELDAS") * lineaMO("ESPACIO") * lineaMO("ALTURA")), 1)

            Case (clsGeneral.Calculado.vs)
                lineaMO("VS") = miVs
                ' Example: VS 13.8 with 3 cells, spacing 67 and height 1000 gives 13.8 × 0.0036 ×
                ' 201000 = 9985.7, rounded to 9986.
                lineaMO("VZU") = Math.Round(lineaMO("VS") * 0.0036 * lineaMO("NUMCELDAS") * lineaMO("ESPACIO") * lineaMO("ALTURA"))

            Case (clsGeneral.Calculado.apt)
                ' buscaModeloApt returns 0 when no spacing bracket exists or miApt lies outside
                ' the table's entries. VZU then becomes 0 and miFiltro rejects the row through its
                ' Vzu < 1 test.
                lineaMO("VS") = buscaModeloApt(lineaMO)
                lineaMO("VZU") = Math.Round(lineaMO("VS") * 0.0036 * lineaMO("NUMCELDAS") * lineaMO("ESPACIO") * lineaMO("ALTURA"))

            Case (clsGeneral.Calculado.lwa)
                ' Same fallback as the apt branch: a 0 from buscaModeloLWA gives VZU 0, and
                ' miFiltro rejects the row.
                lineaMO("VS") = buscaModeloLWA(lineaMO)
                lineaMO("VZU") = Math.Round(lineaMO("VS") * 0.0036 * lineaMO("NUMCELDAS") * lineaMO("ESPACIO") * lineaMO("ALTURA"))
        End Select

        ' VC uses the whole face, BASE × ALTURA, instead of the area between cells. Example: VZU
        ' 10000, BASE 500, height 1000 gives 2777777.8 / 500000 = 5.56, rounded to 5.6. The step
        ' is skipped when miCalculo is 0, leaving VC at 0.
        If miCalculo <> 0 Then _
            lineaMO("VC") = Math.Round(1000 * lineaMO("VZU") / 3.6 / (lineaMO("BASE") * lineaMO("ALTURA")), 1)



        ' miFiltro runs before the table lookups, so candidates outside the flow limits skip the
        ' interpolation work.
        If miFiltro(lineaMO("VC"), lineaMO("VS"), lineaMO("VZU")) Then
            'COMPRUEBA ANTES DE ESO QUE ESTÁ DENTRO DE LOS RANGOS
            Dim filaModelo As DataRow = buscaModelo(lineaMO)

            ' Nothing means either that the attenuation table has no spacing bracket or that
            ' FiltroFR rejected the row; the candidate is then dropped.
            If filaModelo IsNot Nothing Then
                lineaMO("F63") = filaModelo("f63")
                lineaMO("F125") = filaModelo("f125")
                lineaMO("F250") = filaModelo("f250")
                lineaMO("F500") = filaModelo("f500")
                lineaMO("F1000") = filaModelo("f1000")
                lineaMO("F2000") = filaModelo("f2000")
                lineaMO("F4000") = filaModelo("f4000")
                lineaMO("F8000") = filaModelo("f8000")
                ' Only positive miCalculo values compute flow noise and apply the LWA and DBA
                ' checks; otherwise the row is saved with its attenuation only.
                If miCalculo > 0 Then
                    'Se ha calculado VS o VZU
                    lineaMO("APT") = filaModelo("Apt")

                    'Se ha calculado VS 
                    Dim lineaLWA As DTOs.LwaDTO = calLWA(lineaMO)
                    ' calLWA returns Nothing when any band lacks a spacing bracket. The row then
                    ' keeps LWA and DBA at 0, which passes the checks below whenever miLwa and
                    ' miPotencia are not negative.
                    If lineaLWA IsNot Nothing Then
                        ' Levels at or below 0 become 0 without calling atenuaFrArea; other levels
                        ' are adjusted using the face base and height, passed as strings.
                        lineaLWA.F63 = IIf(lineaLWA.F63 <= 0, 0, calGen.atenuaFrArea(lineaLWA.F63, lineaMO("BASE").ToString(), lineaMO("ALTURA").ToString()))
                        lineaLWA.F125 = IIf(lineaLWA.F125 <= 0, 0, calGen.atenuaFrArea(lineaLWA.F125, lineaMO("BASE").ToString(), lineaMO("ALTURA").ToString()))
                        lineaLWA.F250 = IIf(lineaLWA.F250 <= 0, 0, calGen.atenuaFrArea(lineaLWA.F250, lineaMO("BASE").ToString(), lineaMO("ALTURA").ToString()))
                        lineaLWA.F500 = IIf(lineaLWA.F500 <= 0, 0, calGen.atenuaFrArea(lineaLWA.F500, lineaMO("BASE").ToString(), lineaMO("ALTURA").ToString()))
                        lineaLWA.F1000 = IIf(lineaLWA.F1000 <= 0, 0, calGen.atenuaFrArea(lineaLWA.F1000, lineaMO("BASE").ToString(), lineaMO("ALTURA").ToString()))
                        lineaLWA.F2000 = IIf(lineaLWA.F2000 <= 0, 0, calGen.atenuaFrArea(lineaLWA.F2000, lineaMO("BASE").ToString(), lineaMO("ALTURA").ToString()))
                        lineaLWA.F4000 = IIf(lineaLWA.F4000 <= 0, 0, calGen.atenuaFrArea(lineaLWA.F4000, lineaMO("BASE").ToString(), lineaMO("ALTURA").ToString()))
                        lineaLWA.F8000 = IIf(lineaLWA.F8000 <= 0, 0, calGen.atenuaFrArea(lineaLWA.F8000, lineaMO("BASE").ToString(), lineaMO("ALTURA").ToString()))

                        lineaMO("F63STR") = lineaLWA.F63
                        lineaMO("F125STR") = lineaLWA.F125
                        lineaMO("F250STR") = lineaLWA.F250
                        lineaMO("F500STR") = lineaLWA.F500
                        lineaMO("F1000STR") = lineaLWA.F1000
                        lineaMO("F2000STR") = lineaLWA.F2000
                        lineaMO("F4000STR") = lineaLWA.F4000
                        lineaMO("F8000STR") = lineaLWA.F8000
                        ' This rounded DBA of the adjusted noise bands is also stored as LWA, and
                        ' the miLwa check below compares against it.
                        lineaMO("DbaSTR") = Math.Round(calGen.DBA(lineaLWA.F63, lineaLWA.F125, lineaLWA.F250, lineaLWA.F500, lineaLWA.F1000, lineaLWA.F2000, lineaLWA.F4000, lineaLWA.F8000), 0)
                        lineaMO("LWA") = lineaMO("DbaSTR")

                        If Not (miInicial Is Nothing) Then
                            lineaMO("F63RI") = miInicial.F63
                            lineaMO("F125RI") = miInicial.F125
                            lineaMO("F250RI") = miInicial.F250
                            lineaMO("F500RI") = miInicial.F500
                            lineaMO("F1000RI") = miInicial.F1000
                            lineaMO("F2000RI") = miInicial.F2000
                            lineaMO("F4000RI") = miInicial.F4000
                            lineaMO("F8000RI") = miInicial.F8000
                            ' PoRI receives mpt, the rounded DBA of the initial spectrum, which is
                            ' computed once at the top of unMas.
                            lineaMO("PoRI") = mpt


                            ' Residual level per band: initial level minus attenuation, floored at
                            ' 0. Example: initial 80 with attenuation 25 gives 55; initial 20 with
                            ' attenuation 25 gives 0. CInt rounds fractional levels before the
                            ' subtraction.
                            lineaMO("F63RC1") = IIf((CInt(lineaMO("F63RI")) - CInt(lineaMO("F63"))) < 0, 0, Math.Round(CInt(lineaMO("F63RI")) - CInt(lineaMO("F63")), 0))
                            lineaMO("F125RC1") = IIf((CInt(lineaMO("F125RI")) - CInt(lineaMO("F125"))) < 0, 0, Math.Round(CInt(lineaMO("F125RI")) - CInt(lineaMO("F125")), 0))
                            lineaMO("F250RC1") = IIf((CInt(lineaMO("F250RI")) - CInt(lineaMO("F250"))) < 0, 0, Math.Round(CInt(lineaMO("F250RI")) - CInt(lineaMO("F250")), 0))
                            lineaMO("F500RC1") = IIf((CInt(lineaMO("F500RI")) - CInt(lineaMO("F500"))) < 0, 0, Math.Round(CInt(lineaMO("F500RI")) - CInt(lineaMO("F500")), 0))
                            lineaMO("F1000RC1") = IIf((CInt(lineaMO("F1000RI")) - CInt(lineaMO("F1000"))) < 0, 0, Math.Round(CInt(lineaMO("F1000RI")) - CInt(lineaMO("F1000")), 0))
                            lineaMO("F2000RC1") = IIf((CInt(lineaMO("F2000RI")) - CInt(lineaMO("F2000"))) < 0, 0, Math.Round(CInt(lineaMO("F2000RI")) - CInt(lineaMO("F2000")), 0))
                            lineaMO("F4000RC1") = IIf((CInt(lineaMO("F4000RI")) - CInt(lineaMO("F4000"))) < 0, 0, Math.Round(CInt(lineaMO("F4000RI")) - CInt(lineaMO("F4000")), 0))
                            lineaMO("F8000RC1") = IIf((CInt(lineaMO("F8000RI")) - CInt(lineaMO("F8000"))) < 0, 0, Math.Round(CInt(lineaMO("F8000RI")) - CInt(lineaMO("F8000")), 0))
                            lineaMO("DBARC1") = Math.Round(calGen.DBA(lineaMO("F63RC1"), lineaMO("F125RC1"), lineaMO("F250RC1"), lineaMO("F500RC1"), lineaMO("F1000RC1"), lineaMO("F2000RC1"), lineaMO("F4000RC1"), lineaMO("F8000RC1")), 0)


                            ' Each band's PO combines the residual and the flow noise through
                            ' pb10. The row's DBA is then the DBA of these combined bands.
                            lineaMO("F63PO") = Math.Round(calGen.pb10(lineaMO("F63RC1"), lineaMO("F63STR")), 0)
                            lineaMO("F125PO") = Math.Round(calGen.pb10(lineaMO("F125RC1"), lineaMO("F125STR")), 0)
                            lineaMO("F250PO") = Math.Round(calGen.pb10(lineaMO("F250RC1"), lineaMO("F250STR")), 0)
                            lineaMO("F500PO") = Math.Round(calGen.pb10(lineaMO("F500RC1"), lineaMO("F500STR")), 0)
                            lineaMO("F1000PO") = Math.Round(calGen.pb10(lineaMO("F1000RC1"), lineaMO("F1000STR")), 0)
                            lineaMO("F2000PO") = Math.Round(calGen.pb10(lineaMO("F2000RC1"), lineaMO("F2000STR")), 0)
                            lineaMO("F4000PO") = Math.Round(calGen.pb10(lineaMO("F4000RC1"), lineaMO("F4000STR")), 0)
                            lineaMO("F8000PO") = Math.Round(calGen.pb10(lineaMO("F8000RC1"), lineaMO("F8000STR")), 0)

                            lineaMO("DBAPO") = Math.Round(calGen.DBA(lineaMO("F63PO"), lineaMO("F125PO"), lineaMO("F250PO"), lineaMO("F500PO"), lineaMO("F1000PO"), lineaMO("F2000PO"), lineaMO("F4000PO"), lineaMO("F8000PO")), 0)
                            lineaMO("DBA") = lineaMO("DBAPO")
                        Else
                            ' Without an initial spectrum, the flow noise alone stands as the PO
                            ' level, and the RC1 columns stay 0.
                            lineaMO("F63PO") = lineaMO("F63STR")
                            lineaMO("F125PO") = lineaMO("F125STR")
                            lineaMO("F250PO") = lineaMO("F250STR")
                            lineaMO("F500PO") = lineaMO("F500STR")
                            lineaMO("F1000PO") = lineaMO("F1000STR")
                            lineaMO("F2000PO") = lineaMO("F2000STR")
                            lineaMO("F4000PO") = lineaMO("F4000STR")
                            lineaMO("F8000PO") = lineaMO("F8000STR")
                            lineaMO("DBAPO") = Math.Round(calGen.DBA(lineaMO("F63PO"), lineaMO("F125PO"), lineaMO("F250PO"), lineaMO("F500PO"), lineaMO("F1000PO"), lineaMO("F2000PO"), lineaMO("F4000PO"), lineaMO("F8000PO")), 0)
                            lineaMO("DBA") = lineaMO("DBAPO")
                        End If 'Inicial
                    End If 'linealwa

                    'Añadimos atenuación por área únicamente si se ha calculado en apt,vs o vzu DESPUÉS DE COMPROBAR QUE NO ES MAS AMORTIGUADOR
                    If lineaMO("LWA") <= miLwa Then
                        ' DBA values are whole numbers, so "< miPotencia + 1" means "at most
                        ' miPotencia". Example with miPotencia 40: DBA 40 is saved, while DBA 43
                        ' falls through to the next test.
                        If lineaMO("DBA") < (miPotencia + 1) Or miPotencia = 0 Then
                            grabaLinea(lineaMO)
                            Exit Sub
                        End If
                        ' A row above the target is not saved but can lower otraPotencia1. Example
                        ' with miPotencia 40: DBA 43 sets it from 0 to 43, a later 42 lowers it to
                        ' 42, and a later 45 leaves it unchanged.
                        If lineaMO("DBA") > miPotencia And (lineaMO("DBA") < Me.otraPotencia1 OrElse Me.otraPotencia1 = 0) Then
                            Me.otraPotencia1 = lineaMO("DBA")
                            Exit Sub
                        End If
                    End If
                Else
                    'No se ha calculado
                    grabaLinea(lineaMO)
                End If
            End If
        End If


    End Sub



    ''' <summary>
    ''' Completes and stores an accepted row. Order matters here: PESO must be set before
    ''' sacaTextoDC reads it, and every column must be filled before rowToObject copies the row into
    ''' the DTO list.
    ''' </summary>
    Private Sub grabaLinea(ByVal l As DataRow)
        l("DbStr") = Math.Round(calGen.DB(l("F63str"), l("F125str"), l("F250str"), l("F500str"), l("F1000str"), l("F2000str"), l("F4000str"), l("F8000str")), 0)

        ' The RI, RC1 and PO totals and the POa columns are filled only when an initial spectrum
        ' exists; otherwise they stay 0 from nuevalinea.
        If miInicial IsNot Nothing Then
            l("DbaRI") = Math.Round(calGen.DBA(miInicial.F63, miInicial.F125, miInicial.F250, miInicial.F500, miInicial.F1000, miInicial.F2000, miInicial.F4000, miInicial.F8000), 0)
            l("DbRI") = Math.Round(calGen.DB(l("F63RI"), l("F125RI"), l("F250RI"), l("F500RI"), l("F1000RI"), l("F2000RI"), l("F4000RI"), l("F8000RI")), 0)
            l("DbRC1") = Math.Round(calGen.DB(l("F63RC1"), l("F125RC1"), l("F250RC1"), l("F500RC1"), l("F1000RC1"), l("F2000RC1"), l("F4000RC1"), l("F8000RC1")), 0)
            l("DbPO") = Math.Round(calGen.DB(l("F63PO"), l("F125PO"), l("F250PO"), l("F500PO"), l("F1000PO"), l("F2000PO"), l("F4000PO"), l("F8000PO")), 0)
            ' POa adds a fixed per-band offset from clsGeneral to each PO level before masDeCero;
            ' no offset is added for the 1000 band.
            l("F63POa") = calGen.masDeCero(CInt(l("F63PO")) + clsGeneral.fp63)
            l("F125POa") = calGen.masDeCero(CInt(l("F125PO")) + clsGeneral.fp125)
            l("F250POa") = calGen.masDeCero(CInt(l("F250PO")) + clsGeneral.fp250)
            l("F500POa") = calGen.masDeCero(CInt(l("F500PO")) + clsGeneral.fp500)
            l("F1000POa") = calGen.masDeCero(CInt(l("F1000PO")))
            l("F2000POa") = calGen.masDeCero(CInt(l("F2000PO")) + clsGeneral.fp2000)
            l("F4000POa") = calGen.masDeCero(CInt(l("F4000PO")) + clsGeneral.fp4000)
            l("F8000POa") = calGen.masDeCero(CInt(l("F8000PO")) + clsGeneral.fp8000)

        End If
        l("PESO") = peso(l)
        l("CODIGO") = CreaCodigo(l)
        l("TEXTO") = SacaTexto(l)
        l("DC_TEXTO") = sacaTextoDC(l)
        ' rowToObject ignores its own exceptions, so a DTO can be missing from GetMAKS while the
        ' row is still added to dtModelos below.
        rowToObject(l)

        dtModelos.Rows.Add(l)
        ' Counts saved rows only, unlike miTotal, which counts every processed candidate.
        miConteo += 1

    End Sub

    ''' <summary>
    ''' Finds the attenuation row for this candidate's length, cell size and spacing, always under
    ''' modelo 'MAS'. An exact spacing match is used directly; otherwise the nearest rows below and
    ''' above are interpolated. Either way the result passes through FiltroFR, so the caller gets
    ''' Nothing for a missing bracket or a rejected row.
    ''' </summary>
    Private Function buscaModelo(ByVal lineaACT As DataRow) As DataRow
        'PRIMERO BUSCAMOS LA LONGITUD EXACTA
        Dim elModelo As String = "MAS"
        Dim laLongitud As Integer = lineaACT("LONGITUD")
        Dim tamCelda As Integer = lineaACT("TAMCELDA")
        Dim espacio As Integer = lineaACT("ESPACIO")

        Dim seleccion As String = "modelo ='" & elModelo & "' AND longitud =" & laLongitud & " AND celda =" & tamCelda & " AND espacio =" & espacio
        ' When the table holds several exact matches, only the first is used.
        Dim dataRows As DataRow() = silenciadores.Tables(1).Select(seleccion)
        If dataRows.Length > 0 Then
            ' The Apt for this candidate's VS is written into the shared table row, in the column
            ' that creaModelos added, and FiltroFR reads it from there.
            dataRows(0)("Apt") = InterAPT(lineaACT, dataRows(0))
            Return FiltroFR(dataRows(0))
        Else
            'No existe ese espacio, interpolamos
            Dim linMin As DataRow = buscaModeloMin(elModelo, laLongitud, tamCelda, espacio)
            ' A spacing below the smallest or above the largest tabulated spacing has no bracket,
            ' so the candidate is dropped.
            If linMin Is Nothing Then Return Nothing
            Dim linMas As DataRow = buscaModeloMax(elModelo, laLongitud, tamCelda, espacio)
            If linMas Is Nothing Then Return Nothing
            Return FiltroFR(InterFrecuencias(lineaACT, linMin, linMas))

        End If
    End Function

    ''' <summary>
    ''' Matches are sorted by ascending spacing, so the last one is the nearest smaller spacing.
    ''' Example: tabulated spacings 50, 75 and 100 with target 67 give 50.
    ''' </summary>
    Private Function buscaModeloMin(ByVal Modelo As String, ByVal Longitud As Integer, tamCelda As Integer, espCelda As Integer) As DataRow
        Dim seleccion As String = "modelo ='" & Modelo & "' AND longitud =" & Longitud & " AND celda =" & tamCelda & " AND espacio <" & espCelda
        Dim ordenacion = "modelo,longitud,celda,espacio"
        Dim dataRows As DataRow() = silenciadores.Tables(1).Select(seleccion, ordenacion)
        If dataRows.Length > 0 Then
            Return dataRows(dataRows.Length - 1)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' The first match in ascending order is the nearest larger spacing: 75 in the example above.
    ''' </summary>
    Private Function buscaModeloMax(ByVal Modelo As String, ByVal Longitud As Integer, tamCelda As Integer, espCelda As Integer) As DataRow
        Dim seleccion As String = "modelo ='" & Modelo & "' AND longitud =" & Longitud & " AND celda =" & tamCelda & " AND espacio >" & espCelda
        Dim ordenacion = "modelo,longitud,celda,espacio"
        Dim dataRows As DataRow() = silenciadores.Tables(1).Select(seleccion, ordenacion)
        If dataRows.Length > 0 Then
            Return dataRows(0)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a detached row with the eight band attenuations and Apt interpolated by spacing. Each
    ''' call to interpolar passes the candidate's spacing, the two bracketing spacings and their two
    ''' values. The temporary table exists only to give NewRow the column names that FiltroFR reads.
    ''' </summary>
    Private Function InterFrecuencias(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow
        Dim ldtModelos = New DataTable
        With ldtModelos.Columns
            .Add("f63", GetType(Integer))
            .Add("f125", GetType(Integer))
            .Add("f250", GetType(Integer))
            .Add("f500", GetType(Integer))
            .Add("f1000", GetType(Integer))
            .Add("f2000", GetType(Integer))
            .Add("f4000", GetType(Integer))
            .Add("f8000", GetType(Integer))
            .Add("Apt", GetType(Integer))
        End With
        ldtModelos.AcceptChanges()

        Dim linDef As DataRow = ldtModelos.NewRow

        'Calculamos frecuencias
        linDef("f63") = calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), linIN("f63"), linSU("f63"), 0)
        linDef("f125") = calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), linIN("f125"), linSU("f125"), 0)
        linDef("f250") = calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), linIN("f250"), linSU("f250"), 0)
        linDef("f500") = calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), linIN("f500"), linSU("f500"), 0)
        linDef("f1000") = calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), linIN("f1000"), linSU("f1000"), 0)
        linDef("f2000") = calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), linIN("f2000"), linSU("f2000"), 0)
        linDef("f4000") = calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), linIN("f4000"), linSU("f4000"), 0)
        linDef("f8000") = calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), linIN("f8000"), linSU("f8000"), 0)
        ' Apt comes from the spacing-interpolated V columns, read at the candidate's VS and then
        ' rounded.
        linDef("Apt") = Math.Round(InterAPT(linAC, linIN, linSU), 0)

        ldtModelos.Rows.Add(linDef)

        Return linDef
    End Function
    ''' <summary>
    ''' Looks up Apt for the candidate's VS in the V2..V20 columns, which are indexed by whole VS
    ''' values. With one row the columns are read directly; with two rows each column is first
    ''' interpolated by spacing and rounded.
    ''' </summary>
    Private Function InterAPT(ByVal linAC As DataRow, ByVal linIN As DataRow, Optional ByVal linSU As DataRow = Nothing) As Integer
        Dim varV As New ArrayList()
        Dim aptDec As Integer
        Dim vsDec As Double
        Dim vsInf, vsSup As Integer
        ' Two leading zeros make each list index equal its V column number, so VS selects its own
        ' entry; a VS below 2 reads these zeros.
        varV.Add(0)
        varV.Add(0)

        With varV
            If linSU Is Nothing Then
                .Add(CDbl(linIN("V2")))
                .Add(CDbl(linIN("V3")))
                .Add(CDbl(linIN("V4")))
                .Add(CDbl(linIN("V5")))
                .Add(CDbl(linIN("V6")))
                .Add(CDbl(linIN("V7")))
                .Add(CDbl(linIN("V8")))
                .Add(CDbl(linIN("V9")))
                .Add(CDbl(linIN("V10")))
                .Add(CDbl(linIN("V11")))
                .Add(CDbl(linIN("V12")))
                .Add(CDbl(linIN("V13")))
                .Add(CDbl(linIN("V14")))
                .Add(CDbl(linIN("V15")))
                .Add(CDbl(linIN("V16")))
                .Add(CDbl(linIN("V17")))
                .Add(CDbl(linIN("V18")))
                .Add(CDbl(linIN("V19")))
                .Add(CDbl(linIN("V20")))
            Else
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V2")), CDbl(linSU("V2")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V3")), CDbl(linSU("V3")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V4")), CDbl(linSU("V4")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V5")), CDbl(linSU("V5")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V6")), CDbl(linSU("V6")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V7")), CDbl(linSU("V7")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V8")), CDbl(linSU("V8")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V9")), CDbl(linSU("V9")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V10")), CDbl(linSU("V10")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V11")), CDbl(linSU("V11")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V12")), CDbl(linSU("V12")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V13")), CDbl(linSU("V13")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V14")), CDbl(linSU("V14")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V15")), CDbl(linSU("V15")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V16")), CDbl(linSU("V16")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V17")), CDbl(linSU("V17")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V18")), CDbl(linSU("V18")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V19")), CDbl(linSU("V19")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V20")), CDbl(linSU("V20")), 0), 0))

            End If
        End With

        ' A fractional VS is interpolated between its floor and ceiling entries; for example, VS
        ' 5.4 uses entries 5 and 6. A whole VS reads one entry directly, so VS 0 yields Apt 0. In
        ' calculated modes miFiltro keeps VS at 20 or less, which stays within the list.
        vsDec = CDbl(linAC("VS"))
        vsInf = Math.Floor(linAC("VS"))
        vsSup = Math.Ceiling(linAC("VS"))
        If vsInf <> vsSup Then
            aptDec = calGen.interpolar(vsDec, vsInf, vsSup, varV(vsInf), varV(vsSup), 0)
        Else
            aptDec = varV(vsDec)
        End If


        Return Convert.ToInt32(Math.Round(aptDec, 0))

    End Function
    ''' <summary>
    ''' Rejects a row whose band attenuation is more than 2 away from any positive target band in
    ''' miAT, or whose Apt exceeds miApt. Example: a target F500 of 20 accepts 18 to 22 and rejects
    ''' 23. Target bands of 0 or less are not checked.
    ''' </summary>
    Private Function FiltroFR(ByVal linF As DataRow) As DataRow
        If miAT.F63 > 0 AndAlso (linF("f63") > (miAT.F63 + 2) Or linF("f63") < (miAT.F63 - 2)) Then
            Return Nothing
        ElseIf miAT.F125 > 0 AndAlso (linF("f125") > (miAT.F125 + 2) Or linF("f125") < (miAT.F125 - 2)) Then
            Return Nothing
        ElseIf miAT.F250 > 0 AndAlso (linF("f250") > (miAT.F250 + 2) Or linF("f250") < (miAT.F250 - 2)) Then
            Return Nothing
        ElseIf miAT.F500 > 0 AndAlso (linF("f500") > (miAT.F500 + 2) Or linF("f500") < (miAT.F500 - 2)) Then
            Return Nothing
        ElseIf miAT.F1000 > 0 AndAlso (linF("f1000") > (miAT.F1000 + 2) Or linF("f1000") < (miAT.F1000 - 2)) Then
            Return Nothing
        ElseIf miAT.F2000 > 0 AndAlso (linF("f2000") > (miAT.F2000 + 2) Or linF("f2000") < (miAT.F2000 - 2)) Then
            Return Nothing
        ElseIf miAT.F4000 > 0 AndAlso (linF("f4000") > (miAT.F4000 + 2) Or linF("f4000") < (miAT.F4000 - 2)) Then
            Return Nothing
        ElseIf miAT.F8000 > 0 AndAlso (linF("f8000") > (miAT.F8000 + 2) Or linF("f8000") < (miAT.F8000 - 2)) Then
            Return Nothing
        ElseIf linF("Apt").ToString > miApt Then
            Return Nothing
        Else
            Return linF
        End If
    End Function
    ''' <summary>
    ''' Builds the flow-noise spectrum for the candidate. For each of the eight bands it reads the
    ''' ruidoflujo row for this cell size, band and spacing, or interpolates between the nearest
    ''' spacings. If any band lacks a bracket, the whole spectrum is Nothing, so a partial spectrum
    ''' never reaches unMas.
    ''' </summary>
    Private Function calLWA(ByVal lineaACT As DataRow) As DTOs.LwaDTO
        Dim tamCelda As Integer = lineaACT("TAMCELDA")
        Dim espCelda As Integer = lineaACT("ESPACIO")
        Dim lineaLWA As DTOs.LwaDTO
        ' Column 0 holds the band frequency used in the query, and column 1 the level found for
        ' it.
        Dim fres(7, 1) As Integer
        fres(0, 0) = 63
        fres(1, 0) = 125
        fres(2, 0) = 250
        fres(3, 0) = 500
        fres(4, 0) = 1000
        fres(5, 0) = 2000
        fres(6, 0) = 4000
        fres(7, 0) = 8000
        For x = 0 To 7
            ' Cell size, band and spacing must all match exactly for the direct read.
            Dim seleccion As String = "TAMCELDA = " & tamCelda & " AND FR =" & fres(x, 0) & " AND ESPACIO =" & espCelda
            Dim dataRows As DataRow() = ruidoflujo.Tables(1).Select(seleccion)
            If dataRows.Length > 0 Then
                fres(x, 1) = InterLWA(lineaACT, dataRows(0))
            Else
                'No existe ese espacio, interpolamos
                Dim linMin As DataRow = buscaRuidoMin(tamCelda, fres(x, 0), espCelda)
                If linMin Is Nothing Then
                    'Imposible hacer menos
                    Return Nothing
                End If
                Dim linMas As DataRow = buscaRuidoMax(tamCelda, fres(x, 0), espCelda)
                If linMas Is Nothing Then
                    'Imposible hacer más
                    Return Nothing
                End If
                ' The candidate's VS is read from the spacing-interpolated entries.
                fres(x, 1) = InterLWA(lineaACT, linMin, linMas)
            End If

        Next
        lineaLWA = New DTOs.LwaDTO With {.F63 = fres(0, 1), .F125 = fres(1, 1), .F250 = fres(2, 1), .F500 = fres(3, 1),
            .F1000 = fres(4, 1), .F2000 = fres(5, 1), .F4000 = fres(6, 1), .F8000 = fres(7, 1)}

        Return lineaLWA
    End Function

    ''' <summary>
    ''' Same nearest-below search as buscaModeloMin, over the flow-noise table; buscaModeloLWA calls
    ''' it with frequency 0.
    ''' </summary>
    Private Function buscaRuidoMin(ByVal tamCelda As Integer, ByVal fre As Integer, ByVal espCelda As Integer) As DataRow
        Dim seleccion As String = "TAMCELDA = " & tamCelda & " AND FR =" & fre & " AND ESPACIO <" & espCelda
        Dim ordenacion = "TAMCELDA,FR,ESPACIO"
        Dim dataRows As DataRow() = ruidoflujo.Tables(1).Select(seleccion, ordenacion)
        If dataRows.Length > 0 Then
            Return dataRows(dataRows.Length - 1)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Same nearest-above search as buscaModeloMax, over the flow-noise table.
    ''' </summary>
    Private Function buscaRuidoMax(ByVal tamCelda As Integer, ByVal fre As Integer, ByVal espCelda As Integer) As DataRow
        Dim seleccion As String = "TAMCELDA = " & tamCelda & " AND FR =" & fre & " AND ESPACIO >" & espCelda
        Dim ordenacion = "TAMCELDA,FR,ESPACIO"
        Dim dataRows As DataRow() = ruidoflujo.Tables(1).Select(seleccion, ordenacion)
        If dataRows.Length > 0 Then
            Return dataRows(0)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Noise counterpart of InterAPT: entries VC2..VC20 are indexed by whole VS values and read at
    ''' the candidate's VS, interpolating between floor and ceiling.
    ''' </summary>
    Private Function InterLWA(ByVal linAC As DataRow, ByVal linIN As DataRow, Optional ByVal linSU As DataRow = Nothing) As Integer
        Dim varV As New ArrayList()
        Dim lwaDec As Double
        Dim vsDec As Double
        Dim vsInf, vsSup As Integer
        varV.Add(0)
        varV.Add(0)

        With varV
            If linSU Is Nothing Then
                .Add(CDbl(linIN("VC2")))
                .Add(CDbl(linIN("VC3")))
                .Add(CDbl(linIN("VC4")))
                .Add(CDbl(linIN("VC5")))
                .Add(CDbl(linIN("VC6")))
                .Add(CDbl(linIN("VC7")))
                .Add(CDbl(linIN("VC8")))
                .Add(CDbl(linIN("VC9")))
                .Add(CDbl(linIN("VC10")))
                .Add(CDbl(linIN("VC11")))
                .Add(CDbl(linIN("VC12")))
                .Add(CDbl(linIN("VC13")))
                .Add(CDbl(linIN("VC14")))
                .Add(CDbl(linIN("VC15")))
                .Add(CDbl(linIN("VC16")))
                .Add(CDbl(linIN("VC17")))
                .Add(CDbl(linIN("VC18")))
                .Add(CDbl(linIN("VC19")))
                .Add(CDbl(linIN("VC20")))

            Else
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC2")), CDbl(linSU("VC2")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC3")), CDbl(linSU("VC3")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC4")), CDbl(linSU("VC4")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC5")), CDbl(linSU("VC5")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC6")), CDbl(linSU("VC6")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC7")), CDbl(linSU("VC7")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC8")), CDbl(linSU("VC8")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC9")), CDbl(linSU("VC9")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC10")), CDbl(linSU("VC10")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC11")), CDbl(linSU("VC11")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC12")), CDbl(linSU("VC12")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC13")), CDbl(linSU("VC13")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC14")), CDbl(linSU("VC14")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC15")), CDbl(linSU("VC15")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC16")), CDbl(linSU("VC16")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC17")), CDbl(linSU("VC17")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC18")), CDbl(linSU("VC18")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC19")), CDbl(linSU("VC19")), 0), 0))
                .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC20")), CDbl(linSU("VC20")), 0), 0))

            End If
        End With

        vsDec = CDbl(linAC("VS"))
        vsInf = Math.Floor(linAC("VS"))
        vsSup = Math.Ceiling(linAC("VS"))
        If vsInf <> vsSup Then
            lwaDec = calGen.interpolar(vsDec, vsInf, vsSup, varV(vsInf), varV(vsSup), 0)
        Else
            lwaDec = varV(vsDec)
        End If


        ' CInt rounds half to even: 45.5 becomes 46 and 44.5 becomes 44.
        Return CInt(lwaDec)

    End Function

    ''' <summary>
    ''' Works the other way round from buscaModelo: instead of reading Apt at a known VS, it finds
    ''' the VS at which Apt reaches miApt, using the exact spacing row or the bracketing pair.
    ''' FiltroFR is not applied here; unMas filters later in buscaModelo with the VS found.
    ''' </summary>
    Private Function buscaModeloApt(ByVal lineaACT As DataRow) As Double
        'PRIMERO BUSCAMOS LA LONGITUD EXACTA
        Dim elModelo As String = "MAS"
        Dim laLongitud As Integer = lineaACT("LONGITUD")
        Dim tamCelda As Integer = lineaACT("TAMCELDA")
        Dim espacio As Integer = lineaACT("ESPACIO")
        Dim nuevoVS As Double
        Dim seleccion As String = "modelo ='" & elModelo & "' AND longitud =" & laLongitud & " AND celda =" & tamCelda & " AND espacio =" & espacio
        Dim dataRows As DataRow() = silenciadores.Tables(1).Select(seleccion)
        If dataRows.Length > 0 Then
            nuevoVS = InterAPTVS(lineaACT, dataRows(0))
            Return nuevoVS
        Else
            'No existe ese espacio, interpolamos
            Dim linMin As DataRow = buscaModeloMin(elModelo, laLongitud, tamCelda, espacio)
            ' Return Nothing from a Double function gives 0, which unMas turns into VZU 0 and a
            ' rejection in miFiltro.
            If linMin Is Nothing Then Return Nothing
            Dim linMas As DataRow = buscaModeloMax(elModelo, laLongitud, tamCelda, espacio)
            If linMas Is Nothing Then Return Nothing
            nuevoVS = InterAPTVS(lineaACT, linMin, linMas)
            Return nuevoVS

        End If

    End Function
    ''' <summary>
    ''' Scans the entries in index order for miApt rounded to a whole number. An exact hit returns
    ''' its index as VS. Otherwise the last smaller entry and the first larger one bracket the
    ''' target, and interpolar maps it back to a fractional index. The first larger entry ends the
    ''' scan, so the result is meaningful only when entries grow with index.
    ''' </summary>
    Private Function InterAPTVS(ByVal linAC As DataRow, ByVal linIN As DataRow, Optional ByVal linSU As DataRow = Nothing) As Double
        Try
            ' Math.Round rounds half to even, so an miApt of 100.5 is sought as 100.
            Dim miApti As Integer = Math.Round(miApt, 0)
            Dim varV As New ArrayList
            Dim vsInf, vsSup As Integer, vcI, vcS As Integer


            varV.Add(0)
            varV.Add(0)
            With varV
                If linSU Is Nothing Then
                    .Add(CDbl(linIN("V2")))
                    .Add(CDbl(linIN("V3")))
                    .Add(CDbl(linIN("V4")))
                    .Add(CDbl(linIN("V5")))
                    .Add(CDbl(linIN("V6")))
                    .Add(CDbl(linIN("V7")))
                    .Add(CDbl(linIN("V8")))
                    .Add(CDbl(linIN("V9")))
                    .Add(CDbl(linIN("V10")))
                    .Add(CDbl(linIN("V11")))
                    .Add(CDbl(linIN("V12")))
                    .Add(CDbl(linIN("V13")))
                    .Add(CDbl(linIN("V14")))
                    .Add(CDbl(linIN("V15")))
                    .Add(CDbl(linIN("V16")))
                    .Add(CDbl(linIN("V17")))
                    .Add(CDbl(linIN("V18")))
                    .Add(CDbl(linIN("V19")))
                    .Add(CDbl(linIN("V20")))
                Else
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V2")), CDbl(linSU("V2")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V3")), CDbl(linSU("V3")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V4")), CDbl(linSU("V4")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V5")), CDbl(linSU("V5")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V6")), CDbl(linSU("V6")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V7")), CDbl(linSU("V7")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V8")), CDbl(linSU("V8")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V9")), CDbl(linSU("V9")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V10")), CDbl(linSU("V10")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V11")), CDbl(linSU("V11")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V12")), CDbl(linSU("V12")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V13")), CDbl(linSU("V13")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V14")), CDbl(linSU("V14")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V15")), CDbl(linSU("V15")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V16")), CDbl(linSU("V16")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V17")), CDbl(linSU("V17")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V18")), CDbl(linSU("V18")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V19")), CDbl(linSU("V19")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("V20")), CDbl(linSU("V20")), 0), 0))
                End If
            End With
            ' Indexes 0 and 1 hold zeros, so any positive target sets the lower bracket before V2
            ' is examined.
            For n = 0 To varV.Count - 1
                If varV(n) = miApti Then
                    'ESTOY EN UN PUNTO Y SÉ EL VS
                    Return n
                ElseIf varV(n) < miApti Then
                    'ESTOY ENTRE DOS PUNTOS Y TENGO QUE INTERPOLAR O HACER CERO
                    vcI = n
                    vsInf = varV(n)
                ElseIf varV(n) > miApti Then
                    'SÓLO ME QUEDAN UNO MÁS
                    vcS = n
                    vsSup = varV(n)
                    Exit For
                End If
            Next
            ' Example: target 100 with V5 = 90 and V6 = 110 brackets between indexes 5 and 6.
            ' Target 100 with V2 = 120 leaves the lower value at 0 and returns 0, as does a target
            ' above every entry.
            If vsInf = 0 Or vsSup = 0 Then
                'No existe o no tengo puntos suficientes
                'desde 205 está en modo predicción
                InterAPTVS = 0
                Exit Function
            End If
            ' The roles are swapped compared with InterAPT: Apt values are the keys and indexes
            ' are the results, so the return value is a fractional VS.
            Return calGen.interpolar(miApti, vsInf, vsSup, vcI, vcS, 0)


        Catch ex As Exception
            Throw ex

        End Try

    End Function
    ''' <summary>
    ''' Finds the VS at which flow noise reaches miLwa, using the FR 0 rows of the noise table for
    ''' this cell size and spacing, either exact or bracketed by spacing. A missing bracket returns
    ''' 0.
    ''' </summary>
    Private Function buscaModeloLWA(ByVal lineaACT As DataRow) As Double
        'Lanzamos el cálculo del LWA en las 8 frecuencias
        'PRIMERO BUSCAMOS LA LONGITUD EXACTA
        Dim lwa0 As Double
        Dim tamCelda As Integer = lineaACT("TAMCELDA")
        Dim espacio As Integer = lineaACT("ESPACIO")

        Dim seleccion As String = "TAMCELDA = " & tamCelda & " AND ESPACIO =" & espacio & " AND FR =0"
        Dim dataRows As DataRow() = ruidoflujo.Tables(1).Select(seleccion)
        If dataRows.Length > 0 Then
            lwa0 = InterLWAVS(lineaACT, dataRows(0))
            Return lwa0
        Else
            'No existe ese espacio, interpolamos
            Dim linMin As DataRow = buscaRuidoMin(tamCelda, 0, espacio)
            If linMin Is Nothing Then Return Nothing
            Dim linMas As DataRow = buscaRuidoMax(tamCelda, 0, espacio)
            If linMas Is Nothing Then Return Nothing
            lwa0 = InterLWAVS(lineaACT, linMin, linMas)
            Return lwa0

        End If

    End Function

    ''' <summary>
    ''' Same bracket search as InterAPTVS, with CInt(miLwa) as the target. Two leading zeros are
    ''' added here, so VC2 sits at index 2 and the returned index equals the VC column number.
    ''' </summary>
    Private Function InterLWAVS(ByVal linAC As DataRow, ByVal linIN As DataRow, Optional ByVal linSU As DataRow = Nothing) As Double
        Try
            ' CInt rounds half to even: an miLwa of 45.5 is sought as 46, and 44.5 as 44.
            Dim lwaObjetivo As Integer = CInt(miLwa)
            Dim vcI, vcS As Integer, lwa1, lwa2 As Double
            Dim varV As New ArrayList
            varV.Add(0)
            varV.Add(0)
            With varV
                If linSU Is Nothing Then
                    .Add(CDbl(linIN("VC2")))
                    .Add(CDbl(linIN("VC3")))
                    .Add(CDbl(linIN("VC4")))
                    .Add(CDbl(linIN("VC5")))
                    .Add(CDbl(linIN("VC6")))
                    .Add(CDbl(linIN("VC7")))
                    .Add(CDbl(linIN("VC8")))
                    .Add(CDbl(linIN("VC9")))
                    .Add(CDbl(linIN("VC10")))
                    .Add(CDbl(linIN("VC11")))
                    .Add(CDbl(linIN("VC12")))
                    .Add(CDbl(linIN("VC13")))
                    .Add(CDbl(linIN("VC14")))
                    .Add(CDbl(linIN("VC15")))
                    .Add(CDbl(linIN("VC16")))
                    .Add(CDbl(linIN("VC17")))
                    .Add(CDbl(linIN("VC18")))
                    .Add(CDbl(linIN("VC19")))
                    .Add(CDbl(linIN("VC20")))
                Else
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC2")), CDbl(linSU("VC2")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC3")), CDbl(linSU("VC3")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC4")), CDbl(linSU("VC4")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC5")), CDbl(linSU("VC5")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC6")), CDbl(linSU("VC6")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC7")), CDbl(linSU("VC7")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC8")), CDbl(linSU("VC8")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC9")), CDbl(linSU("VC9")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC10")), CDbl(linSU("VC10")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC11")), CDbl(linSU("VC11")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC12")), CDbl(linSU("VC12")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC13")), CDbl(linSU("VC13")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC14")), CDbl(linSU("VC14")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC15")), CDbl(linSU("VC15")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC16")), CDbl(linSU("VC16")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC17")), CDbl(linSU("VC17")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC18")), CDbl(linSU("VC18")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC19")), CDbl(linSU("VC19")), 0), 0))
                    .Add(Math.Round(calGen.interpolar(linAC("ESPACIO"), linIN("espacio"), linSU("espacio"), CDbl(linIN.Item("VC20")), CDbl(linSU("VC20")), 0), 0))
                End If
            End With
            For n = 0 To varV.Count - 1
                If varV(n) = lwaObjetivo Then
                    'ESTOY EN UN PUNTO Y SÉ EL VS
                    Return n
                ElseIf varV(n) < lwaObjetivo Then
                    'ESTOY ENTRE DOS PUNTOS Y TENGO QUE INTERPOLAR O HACER CERO
                    vcI = n
                    lwa1 = CDbl(varV(n))
                ElseIf varV(n) > lwaObjetivo Then
                    'SÓLO ME QUEDAN UNO MÁS
                    vcS = n
                    lwa2 = CDbl(varV(n))
                    Exit For
                End If
            Next
            ' Example: target 50 with VC7 = 48 and VC8 = 53 interpolates between indexes 7 and 8.
            ' A target above VC20 leaves lwa2 at 0 and returns 0.
            If lwa1 = 0 Or lwa2 = 0 Then
                'No existe o no tengo puntos suficientes
                'desde 205 está en modo predicción
                Return 0
            End If

            Return calGen.interpolar(lwaObjetivo, lwa1, lwa2, vcI, vcS, 0)
        Catch ex As Exception
            Throw ex


        End Try

    End Function

    ''' <summary>
    ''' Sums weight terms from the row's dimensions: envuelta; pantallaC, absorcion and pesoRelleno
    ''' once per cell; separacion; pantallaL for heights above 900; and soporte for lengths above
    ''' 1800. Example: base 500, height 1000, length 1200, 3 cells of 100 gives 10.08 + 3×1.478 +
    ''' 3×3.898 + 3×4.2 + 4.8 + 1.68 = 45.29.
    ''' </summary>
    Private Function peso(ByVal linModelo As DataRow) As Integer
        Try
            Dim pesoMetal As Integer = 2800
            Dim tipo As String = linModelo("TIPO")
            Dim laBase As Integer = linModelo("BASE")
            Dim laAltura As Integer = linModelo("ALTURA")
            Dim laLongitud As Integer = linModelo("LONGITUD")
            Dim nCeldas As Integer = linModelo("NUMCELDAS")
            Dim tamCelda As Integer = linModelo("TAMCELDA")
            Dim envuelta, absorcion, pantallaC, pesoRelleno, pantallaL, separacion, soporte As Double
            Dim espesor As Double = 1

            'ENVUELTA EXTERIOR
            envuelta = (2 * (laBase + laAltura) * laLongitud) * espesor / 10 ^ 9 * pesoMetal

            'PANTALLA C    tipo MARTILLADO    tamCelda + 20
            espesor = 1
            pantallaC = (2 * (laAltura + laLongitud) * (tamCelda + 20)) * espesor / 10 ^ 9 * pesoMetal

            'ABSORCIÓN
            espesor = 1
            absorcion = (2 * (laAltura * laLongitud)) * espesor / 10 ^ 9 * 0.58 * pesoMetal

            'RELLENO
            pesoRelleno = (laAltura * laLongitud) / 10 ^ 9
            pesoRelleno = pesoRelleno * tamCelda
            pesoRelleno = pesoRelleno * 35

            'PANTALLAS SEPARATORIAS
            separacion = (4 * (laBase + laAltura)) / 1000 * (0.8)

            'PANTALLAL    IGUAL A PANTALLAC SI ALTURA > 900 EN OTRO CASO 0
            If laAltura > 900 Then
                espesor = 1
                pantallaL = (1 * (laBase * laLongitud)) / 10 ^ 9 * pesoMetal
            Else
                pantallaL = 0
            End If

            'SOPORTE  IGUAL A SEPARACIÓN SI LONGITUD > 1800 EN OTRO CASO 0
            If laLongitud > 1800 Then
                soporte = (4 * (laBase + laAltura)) / 1000 * (0.8)
            Else
                soporte = 0
            End If

            ' Assigning the Double sum to an Integer rounds it to the nearest whole number, half
            ' to even, so 45.29 is stored as 45.
            Dim resultado As Integer = envuelta + (pantallaC * nCeldas) + (absorcion * nCeldas) + (pesoRelleno * nCeldas) + separacion + pantallaL + soporte
            'pantallaC se usa en cálculo de PantallaCentral de media celda
            'pantallaL se usa en cálculo de PantallaLado plena celda
            Return resultado

        Catch ex As Exception
            Throw ex

        End Try
    End Function
#End Region

#Region "  Filtros  "
    ''' <summary>
    ''' Each limit property returns a new {min, max} array on every read, so changing a returned
    ''' array does not affect later reads.
    ''' </summary>
    Public ReadOnly Property FreLim() As Integer() Implements IClsMAKS.FreLim
        Get
            Return New Integer(1) {0, 50}
        End Get
    End Property
    Public ReadOnly Property RiLim() As Integer() Implements IClsMAKS.RiLim
        Get
            Return New Integer(1) {0, 150}
        End Get
    End Property
    Public ReadOnly Property VzuLim() As Integer() Implements IClsMAKS.VzuLim
        Get
            Return New Integer(1) {1, 25000}
        End Get
    End Property
    Public ReadOnly Property VsLim() As Integer() Implements IClsMAKS.VsLim
        Get
            Return New Integer(1) {1, 20}
        End Get
    End Property
    Public ReadOnly Property AptLim() As Integer() Implements IClsMAKS.AptLim
        Get
            Return New Integer(1) {10, 385}
        End Get
    End Property
    Public ReadOnly Property LwaLim() As Integer() Implements IClsMAKS.LwaLim
        Get
            Return New Integer(1) {4, 62}
        End Get
    End Property
    Public ReadOnly Property VcLim() As Integer() Implements IClsMAKS.VcLim
        Get
            Return New Integer(1) {1, 20}
        End Get
    End Property
    ''' <summary>
    ''' Base range scanned by llenaPatron when BaseX is not 0.
    ''' </summary>
    Public ReadOnly Property bLim() As Integer() Implements IClsMAKS.bLim
        Get
            Return New Integer(1) {150, 1600}
        End Get
    End Property
    ''' <summary>
    ''' Full height range that Iniciame and both llenaModelos overloads narrow by AlturaX.
    ''' </summary>
    Public ReadOnly Property hLim() As Integer() Implements IClsMAKS.hLim
        Get
            Return New Integer(1) {200, 1500}
        End Get
    End Property
    ''' <summary>
    ''' Matches the first and last entries of l.
    ''' </summary>
    Public ReadOnly Property lLim() As Integer() Implements IClsMAKS.lLim
        Get
            Return New Integer(1) {600, 3000}
        End Get
    End Property
    ''' <summary>
    ''' Accepts everything when miCalculo is 0. Otherwise VC must lie between 0 and the lower of
    ''' miVc and 16, VS between 0 and the lower of miVs and 20, and VZU between 1 and the lower of
    ''' miVzu and 250000. These fixed caps do not read VcLim, VsLim or VzuLim; for example, miVs 25
    ''' still rejects VS 21.
    ''' </summary>
    Private Function miFiltro(ByVal Vc As Double, ByVal Vs As Double, ByVal Vzu As Double) As Boolean
        If miCalculo = 0 Then
            Return True
        End If
        If Vc > miVc Or Vc < 0 Or Vc > 16 Then
            Return False
        End If
        If Vs > miVs Or Vs < 0 Or Vs > 20 Then
            Return False
        End If
        If Vzu > miVzu Or Vzu < 1 Or Vzu > 250000 Then
            Return False
        End If
        Return True
    End Function
#End Region

#Region "  Conversiones  "

    ''' <summary>
    ''' Same formula as the vzu branch of unMas; for example, VzuToVs(10000, 3, 67, 1000) = 13.8.
    ''' Because / is floating-point division, a zero nCeldas, Espacio or H gives Infinity, or NaN
    ''' when Vzu is also 0.
    ''' </summary>
    Public Function VzuToVs(Vzu As Integer, nCeldas As Integer, Espacio As Integer, H As Integer) As Double Implements IClsMAKS.VzuToVs
        Return Math.Round(1000 * Vzu / 3.6 / (nCeldas * Espacio * H), 1)
    End Function

    ''' <summary>
    ''' Inverse of VzuToVs: VsToVzu(13.8, 3, 67, 1000) = 9986. CInt raises OverflowException when
    ''' the rounded result is outside the Integer range.
    ''' </summary>
    Public Function VsToVzu(Vs As Double, nCeldas As Integer, Espacio As Integer, H As Integer) As Integer Implements IClsMAKS.VsToVzu
        Return CInt(Math.Round(Vs * 0.0036 * nCeldas * Espacio *
                    H))
    End Function
#End Region

#Region "  Patron  "
    ''' <summary>
    ''' Schema for dtPatron; lineasPatron fills these four columns for each pattern.
    ''' </summary>
    Private Sub creaPatron()
        With dtPatron
            .TableName = "PATRON"
            With .Columns
                .Add("TAMCELDA", GetType(Integer))
                .Add("BASE", GetType(Integer))
                .Add("NUMCELDAS", GetType(Integer))
                .Add("ESPACIO", GetType(Integer))
            End With
            .AcceptChanges()
        End With
    End Sub
    ''' <summary>
    ''' Mode 0 scans only miBase. Other modes scan the whole bLim range in steps of 50, and
    ''' lineasPatron keeps the part on the requested side. Rows are appended to dtPatron, which
    ''' Iniciame clears first. Cell size is fixed at 100 and spacing lies between 50 and 100.
    ''' </summary>
    Private Sub llenaPatron()
        If miBaseX = 0 Then
            lineasPatron(100, miBase, miBase, 50, 50, 100)
        Else
            lineasPatron(100, bLim(0), bLim(1), 50, 50, 100)
        End If
    End Sub
    ''' <summary>
    ''' For each base, tries every cell count from ceiling(base / (cell + max spacing)) to
    ''' floor(base / (cell + min spacing)), capped at 8, and stores the spacing that fills the base.
    ''' Example with cell 100 and spacing 50 to 100: base 500 gives 3 cells spaced 67; base 600
    ''' gives 3 cells spaced 100 and 4 spaced 50; base 250 gives none, because the range runs from 2
    ''' down to 1.
    ''' </summary>
    Private Sub lineasPatron(ByVal tamCel As Integer, ByVal deBase As Integer, ByVal aBase As Integer, ByVal increBase As Integer, ByVal espacioMin As Integer, ByVal espacioMax As Integer)
        Dim linea As DataRow
        Dim numCbasica, numC As Integer
        For laBase As Integer = deBase To aBase Step increBase
            ' Applies the base mode to each scanned value: mode 0 keeps miBase, mode 1 keeps bases
            ' up to it, mode 2 keeps bases from it, and any other mode keeps none.
            If (miBaseX = 0 And laBase = miBase) Or (miBaseX = 1 And laBase <= miBase) Or (miBaseX = 2 And laBase >= miBase) Then
                numCbasica = Math.Floor(laBase / (tamCel + espacioMin))
                numCbasica = If(numCbasica > 8, 8, numCbasica)
                For numC = Math.Ceiling(laBase / (tamCel + espacioMax)) To numCbasica
                    linea = dtPatron.NewRow
                    linea("TAMCELDA") = tamCel
                    linea("BASE") = laBase
                    linea("NUMCELDAS") = numC
                    ' Math.Round rounds half to even, so base 650 with 4 cells gives (650 − 400) /
                    ' 4 = 62.5, stored as 62.
                    linea("ESPACIO") = Math.Round((laBase - (numC * tamCel)) / numC, 0)
                    ' And binds tighter than Or, so the row is kept when miNumCeldas is 0 or
                    ' equals the row's cell count.
                    If miNumCeldas = 0 Or miNumCeldas <> 0 And linea("NUMCELDAS") = miNumCeldas Then
                        dtPatron.Rows.Add(linea)
                    End If
                Next numC
            End If
        Next laBase
    End Sub

    ''' <summary>
    ''' Keeps the lengths that match mode lx against l: 0 keeps equal values, 1 keeps values up to
    ''' l, 2 keeps values from l. When both arguments are 0, the input array itself is returned.
    ''' Example: the full list with l 1500 and lx 1 gives 600, 900, 1200, 1500; lx 0 with l 1000
    ''' gives none.
    ''' </summary>
    Public Function limpiaLongitudes(ByVal ls() As Integer, ByVal l As Integer, ByVal lx As Integer) As Integer()
        If lx = 0 And l = 0 Then Return ls
        Dim n As Integer = 0
        Dim i() As Integer = New Integer() {}
        For x = 0 To ls.Length - 1
            If (lx = 0 And ls(x) = l) Or (lx = 1 And ls(x) <= l) Or (lx = 2 And ls(x) >= l) Then
                ' ReDim Preserve grows the result by one slot for each kept length.
                ReDim Preserve i(n)
                i(n) = ls(x)
                n += 1
            End If
        Next x
        ' When nothing matches, an empty array is returned.
        Return i
    End Function
#End Region

#Region "  Modelos  "
    ''' <summary>
    ''' Schema of the output table. Some later lookups use different casing (F63str versus F63STR);
    ''' DataRow name lookups fall back to a case-insensitive match, so both forms reach the same
    ''' column.
    ''' </summary>
    Private Sub creaModelos()
        With dtModelos
            .TableName = "SILENCIADORES"
            With .Columns
                .Add("TIPO", GetType(String))
                .Add("TAMCELDA", GetType(Integer))
                .Add("BASE", GetType(Integer))
                .Add("NUMCELDAS", GetType(Integer))
                .Add("ESPACIO", GetType(Integer))
                .Add("ALTURA", GetType(Integer))
                .Add("LONGITUD", GetType(Integer))
                .Add("APT", GetType(Integer))
                .Add("LWA", GetType(Integer))
                .Add("VC", GetType(Double))
                .Add("VS", GetType(Double))
                .Add("VZU", GetType(Integer))
                .Add("DBA", GetType(Integer))
                .Add("PESO", GetType(Integer))
                .Add("PRECIO", GetType(Double))
                .Add("PG", GetType(String))
                .Add("ORIGEN", GetType(String))
                .Add("F63", GetType(Integer))
                .Add("F125", GetType(Integer))
                .Add("F250", GetType(Integer))
                .Add("F500", GetType(Integer))
                .Add("F1000", GetType(Integer))
                .Add("F2000", GetType(Integer))
                .Add("F4000", GetType(Integer))
                .Add("F8000", GetType(Integer))
                .Add("F63RI", GetType(Integer))
                .Add("F125RI", GetType(Integer))
                .Add("F250RI", GetType(Integer))
                .Add("F500RI", GetType(Integer))
                .Add("F1000RI", GetType(Integer))
                .Add("F2000RI", GetType(Integer))
                .Add("F4000RI", GetType(Integer))
                .Add("F8000RI", GetType(Integer))
                .Add("DbRI", GetType(Integer))
                .Add("DbaRI", GetType(Integer))
                .Add("PoRI", GetType(Integer))
                .Add("F63str", GetType(Integer))
                .Add("F125str", GetType(Integer))
                .Add("F250str", GetType(Integer))
                .Add("F500str", GetType(Integer))
                .Add("F1000str", GetType(Integer))
                .Add("F2000str", GetType(Integer))
                .Add("F4000str", GetType(Integer))
                .Add("F8000str", GetType(Integer))
                .Add("DBstr", GetType(Integer))
                .Add("DBAstr", GetType(Integer))
                .Add("F63RC1", GetType(Integer))
                .Add("F125RC1", GetType(Integer))
                .Add("F250RC1", GetType(Integer))
                .Add("F500RC1", GetType(Integer))
                .Add("F1000RC1", GetType(Integer))
                .Add("F2000RC1", GetType(Integer))
                .Add("F4000RC1", GetType(Integer))
                .Add("F8000RC1", GetType(Integer))
                .Add("DBrc1", GetType(Integer))
                .Add("DBArc1", GetType(Integer))
                .Add("F63PO", GetType(Integer))
                .Add("F125PO", GetType(Integer))
                .Add("F250PO", GetType(Integer))
                .Add("F500PO", GetType(Integer))
                .Add("F1000PO", GetType(Integer))
                .Add("F2000PO", GetType(Integer))
                .Add("F4000PO", GetType(Integer))
                .Add("F8000PO", GetType(Integer))
                .Add("DBpo", GetType(Integer))
                .Add("DBApo", GetType(Integer))
                .Add("F63POa", GetType(Integer))
                .Add("F125POa", GetType(Integer))
                .Add("F250POa", GetType(Integer))
                .Add("F500POa", GetType(Integer))
                .Add("F1000POa", GetType(Integer))
                .Add("F2000POa", GetType(Integer))
                .Add("F4000POa", GetType(Integer))
                .Add("F8000POa", GetType(Integer))
                .Add("MATERIAL", GetType(String))
                .Add("PERFIL", GetType(String))
                .Add("CODIGO", GetType(String))
                .Add("TEXTO", GetType(String))
                .Add("DC_TEXTO", GetType(String))
                .Add("DLLVERSION", GetType(String))

            End With
            .AcceptChanges()
        End With


        ' buscaModelo stores each computed Apt in this column of the shared attenuation table.
        silenciadores.Tables(1).Columns.Add("Apt", GetType(Integer))
        silenciadores.Tables(1).AcceptChanges()

    End Sub

    ''' <summary>
    ''' Walks heights in steps of 100, then the lengths in l, then the patterns in dtPatron, calling
    ''' unMas for each candidate. elFormulario is called late bound, so any object with a
    ''' RefrescarEventosDelFormulario method taking no arguments works, and Nothing skips the call.
    ''' </summary>
    Public Sub llenaModelos(ByRef elFormulario As Object) Implements IClsMAKS.llenaModelos
        miTotal = 0
        Dim miAltura0 As Integer = hLim(0)
        Dim miAltura1 As Integer = hLim(1)
        If miAlturaX = 0 Then
            miAltura0 = miAltura
            miAltura1 = miAltura
        ElseIf miAlturaX = 1 Then
            miAltura1 = miAltura
        ElseIf miAlturaX = 2 Then
            miAltura0 = miAltura
        End If

        ' Stepping by 100 from the lower bound means only heights on that grid are tried; in mode
        ' 0 the single height tried is miAltura itself.
        For laAltura As Integer = miAltura0 To miAltura1 Step 100
            If (miAlturaX = 0 And laAltura = miAltura) Or (miAlturaX = 1 And laAltura <= miAltura) Or (miAlturaX = 2 And laAltura >= miAltura) Then
                For Each laLongitud As Integer In l
                    For Each lineaP As DataRow In dtPatron.Rows
                        If elFormulario IsNot Nothing Then elFormulario.RefrescarEventosDelFormulario()
                        ' Checked after the refresh call, so a stop requested during that call
                        ' takes effect before the next candidate. Exit Sub leaves miTotal at the
                        ' number processed so far.
                        If miCorta Then Exit Sub

                        unMas(lineaP, laAltura, laLongitud)
                        miTotal += 1
                    Next lineaP
                Next laLongitud
            End If
        Next laAltura
    End Sub
    ''' <summary>
    ''' Same traversal without a form or stop flag, ending once cuantos candidates have been
    ''' processed. Each call starts from the first candidate and does not clear dtModelos; only
    ''' Iniciame does that.
    ''' </summary>
    Public Sub llenaModelos(ByVal cuantos As Integer) Implements IClsMAKS.llenaModelos

        'Sigo desde más allá
        miTotal = 0
        Dim miAltura0 As Integer = hLim(0)
        Dim miAltura1 As Integer = hLim(1)
        If miAlturaX = 0 Then
            miAltura0 = miAltura
            miAltura1 = miAltura
        ElseIf miAlturaX = 1 Then
            miAltura1 = miAltura
        ElseIf miAlturaX = 2 Then
            miAltura0 = miAltura
        End If

        For laAltura As Integer = miAltura0 To miAltura1 Step 100
            If (miAlturaX = 0 And laAltura = miAltura) Or (miAlturaX = 1 And laAltura <= miAltura) Or (miAlturaX = 2 And laAltura >= miAltura) Then
                For Each laLongitud As Integer In l
                    For Each lineaP As DataRow In dtPatron.Rows
                        ' Checked before each candidate, so the number processed is the smaller of
                        ' cuantos and the candidate count; cuantos 0 processes nothing.
                        If cuantos <= miTotal Then Exit Sub
                        unMas(lineaP, laAltura, laLongitud)
                        miTotal += 1
                    Next lineaP
                Next laLongitud
            End If
        Next laAltura
    End Sub
    ''' <summary>
    ''' Gives the columns starting values so that later arithmetic, totals and the conversions in
    ''' rowToObject find values instead of DBNull. PESO is left for grabaLinea, which sets it before
    ''' rowToObject runs.
    ''' </summary>
    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow


        Dim fila As DataRow = dtModelos.NewRow

        fila("TIPO") = ""
        fila("TAMCELDA") = 0
        fila("BASE") = 0
        fila("NUMCELDAS") = 0
        fila("ESPACIO") = 0
        fila("ALTURA") = 0
        fila("LONGITUD") = 0
        fila("APT") = 0
        fila("LWA") = 0
        fila("VC") = 0
        fila("VS") = 0
        fila("VZU") = 0
        fila("DBA") = 0
        fila("PRECIO") = 0
        fila("PG") = ""
        fila("ORIGEN") = ""
        fila("F63") = 0
        fila("F125") = 0
        fila("F250") = 0
        fila("F500") = 0
        fila("F1000") = 0
        fila("F2000") = 0
        fila("F4000") = 0
        fila("F8000") = 0
        fila("F63STR") = 0
        fila("F125STR") = 0
        fila("F250STR") = 0
        fila("F500STR") = 0
        fila("F1000STR") = 0
        fila("F2000STR") = 0
        fila("F4000STR") = 0
        fila("F8000STR") = 0
        fila("DbSTR") = 0
        fila("DbaSTR") = 0
        fila("F63RI") = 0
        fila("F125RI") = 0
        fila("F250RI") = 0
        fila("F500RI") = 0
        fila("F1000RI") = 0
        fila("F2000RI") = 0
        fila("F4000RI") = 0
        fila("F8000RI") = 0
        fila("DbRI") = 0
        fila("DbaRI") = 0
        fila("PoRI") = 0
        fila("F63rc1") = 0
        fila("F125rc1") = 0
        fila("F250rc1") = 0
        fila("F500rc1") = 0
        fila("F1000rc1") = 0
        fila("F2000rc1") = 0
        fila("F4000rc1") = 0
        fila("F8000rc1") = 0
        fila("DbRc1") = 0
        fila("DbaRc1") = 0
        fila("F63po") = 0
        fila("F125po") = 0
        fila("F250po") = 0
        fila("F500po") = 0
        fila("F1000po") = 0
        fila("F2000po") = 0
        fila("F4000po") = 0
        fila("F8000po") = 0
        fila("DbPo") = 0
        fila("DbaPo") = 0
        fila("F63poa") = 0
        fila("F125poa") = 0
        fila("F250poa") = 0
        fila("F500poa") = 0
        fila("F1000poa") = 0
        fila("F2000poa") = 0
        fila("F4000poa") = 0
        fila("F8000poa") = 0
        ' Material and Perfil are read when each row is created, so changing them during a run
        ' affects only later rows.
        fila("MATERIAL") = Material
        fila("PERFIL") = If(IsNothing(Perfil), "", Perfil)
        fila("CODIGO") = ""
        fila("TEXTO") = ""
        fila("DC_TEXTO") = ""
        fila("PRECIO") = 0
        fila("PG") = ""
        ' Records the version of the assembly that contains this class.
        fila("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
        Return fila

    End Function
    ''' <summary>
    ''' Copies every column of the finished row into a new DTO appended to _listMASK. Any exception
    ''' during the copy is ignored, and in that case nothing is appended.
    ''' </summary>
    Private Sub rowToObject(ByVal l As DataRow)

        Try

            _listMASK.Add(New DTOs.MAKSDto With
                        {.TIPO = l("TIPO"), .TAMCELDA = l("TAMCELDA"), .BASE = l("BASE"), .NUMCELDAS = l("NUMCELDAS"),
                        .ESPACIO = l("ESPACIO"), .ALTURA = l("ALTURA"), .LONGITUD = l("LONGITUD"), .APT = l("APT"),
                        .LWA = l("LWA"), .VC = l("VC"), .VS = l("VS"), .VZU = l("VZU"),
                        .F63 = l("F63"), .F125 = l("F125"), .F250 = l("F250"), .F500 = l("F500"), .F1000 = l("F1000"), .F2000 = l("F2000"),
                        .F4000 = l("F4000"), .F8000 = l("F8000"), .DBA = l("DBA"), .PESO = l("PESO"), .PRECIO = l("PRECIO"),
                        .PG = l("PG"), .ORIGEN = l("ORIGEN"), .F63RI = l("F63RI"), .F125RI = l("F125RI"), .F250RI = l("F250RI"),
                        .F500RI = l("F500RI"), .F1000RI = l("F1000RI"), .F2000RI = l("F2000RI"), .F4000RI = l("F4000RI"), .F8000RI = l("F8000RI"),
                        .DbRI = l("DbRI"), .DbaRI = l("DbaRI"), .PoRI = l("PoRI"), .F63str = l("F63str"), .F125str = l("F125str"),
                        .F250str = l("F250str"), .F500str = l("F500str"), .F1000str = l("F1000str"), .F2000str = l("F2000str"), .F4000str = l("F4000str"),
                        .F8000str = l("F8000str"), .DBstr = l("DBSTR"), .DBAstr = l("DBASTR"), .F63RC1 = l("F63RC1"), .F125RC1 = l("F125RC1"),
                        .F250RC1 = l("F250RC1"), .F500RC1 = l("F500RC1"), .F1000RC1 = l("F1000RC1"), .F2000RC1 = l("F2000RC1"), .F4000RC1 = l("F4000RC1"),
                        .F8000RC1 = l("F8000RC1"), .DBrc1 = l("DBrc1"), .DBArc1 = l("DBArc1"), .F63PO = l("F63PO"), .F125PO = l("F125PO"),
                        .F250PO = l("F250PO"), .F500PO = l("F500PO"), .F1000PO = l("F1000PO"), .F2000PO = l("F2000PO"), .F4000PO = l("F4000PO"),
                        .F8000PO = l("F8000PO"), .DBpo = l("DBpo"), .DBApo = l("DBApo"), .F63POa = l("F63POa"), .F125POa = l("F125POa"),
                        .F250POa = l("F250POa"), .F500POa = l("F500POa"), .F1000POa = l("F1000POa"), .F2000POa = l("F2000POa"), .F4000POa = l("F4000POa"), .F8000POa = l("F8000POa"),
                        .MATERIAL = l("MATERIAL"), .PERFIL = l("PERFIL"), .CODIGO = l("CODIGO"), .TEXTO = l("TEXTO"),
                        .DC_TEXTO = l("DC_TEXTO"), .DLLVERSION = l("DLLVERSION")})
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Joins the row's fields with hyphens and pads the dimensions to four digits. Example for a
    ''' non-MAK row with TIPO T, base 500, height 1000, length 600, cell 100, 3 cells, material M
    ''' and profile P: T-0500-1000-0600-100-3-M-P. MAK codes leave out base, cell count and profile.
    ''' </summary>
    Private Function CreaCodigo(ByVal l As DataRow) As String
        Dim c As String = ""

        ' Any TIPO other than MAK takes the long form.
        If (l("TIPO") = "MAK") Then
            c = String.Format("{0}-{1}-{2}-{3}-{4}", l("TIPO"), l("ALTURA").ToString().Trim().PadLeft(4, "0"), l("LONGITUD").ToString().Trim().PadLeft(4, "0"), l("TAMCELDA"), l("MATERIAL"))

        Else
            c = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", l("TIPO"), l("BASE").ToString().Trim().PadLeft(4, "0"), l("ALTURA").ToString().Trim().PadLeft(4, "0"), l("LONGITUD").ToString().Trim().PadLeft(4, "0"), l("TAMCELDA"), l("NUMCELDAS"), l("MATERIAL"), l("PERFIL"))
        End If
        Return c

    End Function
    ''' <summary>
    ''' Builds a pipe-separated description from localized fragments, replacing the [B], [H], [L]
    ''' and [N] placeholders. buscaTexto returns Nothing for a missing or repeated key, and Replace
    ''' on Nothing throws. The texts for H and L, plus B and NUMCELDAS for non-MAK rows, must each
    ''' exist exactly once with opc "-". A missing TIPO, TAMCELDA, MATERIAL or PERFIL text just
    ''' formats as empty.
    ''' </summary>
    Private Function SacaTexto(ByVal l As DataRow) As String
        Dim s As String = ""

        If (l("TIPO") = "MAK") Then
            s = String.Format("{0} | {1} | {2} | {3} | {4} ", buscaTexto("TIPO", l("TIPO")), buscaTexto("H", "-").Replace("[H]", l("ALTURA")), buscaTexto("L", "-").Replace("[L]", l("LONGITUD")), buscaTexto("TAMCELDA", l("TAMCELDA")), buscaTexto("MATERIAL", l("MATERIAL")))
        Else

            s = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7}", buscaTexto("TIPO", l("TIPO")), buscaTexto("B", "-").Replace("[B]", l("BASE")), buscaTexto("H", "-").Replace("[H]", l("ALTURA")), buscaTexto("L", "-").Replace("[L]", l("LONGITUD")), buscaTexto("TAMCELDA", l("TAMCELDA")), buscaTexto("NUMCELDAS", "-").Replace("[N]", l("NUMCELDAS")), buscaTexto("MATERIAL", l("MATERIAL")), buscaTexto("PERFIL", l("PERFIL")))
        End If
        Return s
    End Function
    ''' <summary>
    ''' Spacing text with [S] replaced, plus the weight text with [P] for non-MAK rows. DC_ESPACIO
    ''' and, for non-MAK rows, DC_PESO must each exist exactly once, as with the fragments in
    ''' SacaTexto.
    ''' </summary>
    Private Function sacaTextoDC(ByVal l As DataRow) As String
        Dim s As String = ""

        If (l("TIPO") = "MAK") Then
            s = String.Format("{0}", buscaTexto("DC_ESPACIO", "-").Replace("[S]", l("ESPACIO")))

        Else

            s = String.Format("{0} | {1}", buscaTexto("DC_ESPACIO", "-").Replace("[S]", l("ESPACIO")),
                              buscaTexto("DC_PESO", "-").Replace("[P]", l("PESO")))
        End If
        Return s
    End Function

    ''' <summary>
    ''' Doubles any single quote so the value is matched literally inside the Select filter; for
    ''' example, var O'B is queried as 'O''B'. The texto column is returned only when exactly one
    ''' row matches, and Nothing otherwise.
    ''' </summary>
    Private Function buscaTexto(ByVal var As String, Optional ByVal opc As String = "-") As String

        Dim textos() As DataRow = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", If(var, "").Replace("'", "''"), If(opc, "").Replace("'", "''")))
        If textos.Length = 1 Then Return textos(0)("texto") Else Return Nothing


    End Function


#End Region


#End Region


End Class
