' Builds catalogue rows for a ceiling diffuser unit. For each height and length combination it
' creates a row, solves the missing airflow, sound-power and pressure values from coefficient
' tables, derives octave-band noise, then composes product codes and text descriptions. The
' constructor loads three embedded XML tables into fields that Coe, Rjust, Rinf, Rsup and
' TransLoss later query. misModelos drives a run: creaPatron fills _Patron, llenaTIPOs calls
' unAudix per pattern, and unAudix runs calculo four times before validating and appending to
' listAudix. A zero in a numeric field of a row marks it as still to be solved, which lets each
' calculo pass fill gaps from values found earlier.
Imports System.Xml
Imports System.Xml.Serialization
Imports TorraTec.Audix.DTOs
Imports System.IO

Namespace Audix.Services
''' <summary>
''' Results accumulate in listAudix and miConteo, both reset at the start of every misModelos call;
''' request inputs such as DIFUSOR, Aire, Compuerta and the target levels are read from the
''' instance, so they must be set before misModelos runs.
''' </summary>
Public Class Audix
    Inherits BaseAudix
    Implements iAudix

    ''' <summary>
    ''' Rebuilt by creaPatron on every run and walked by llenaTIPOs.
    ''' </summary>
    Protected _Patron As New List(Of AudixPatronDTO) 'patrón H, L
    ''' <summary>
    ''' Loading happens here because calculo and calculoST query the tables on every row; a missing
    ''' embedded resource makes construction fail rather than leave empty tables.
    ''' </summary>
    Sub New()
        ChargeCoes("TorraTec.AudixCoes.xml") 'COEficientes
        ChargeRuidos("TorraTec.AudixRuidos.xml") 'datos rectangulares y semicilíndricos caudal-ruido
        ChargeTLs("TorraTec.AudixTLs.xml") 'datos aislamiento acústico TL (L, B, frecuencias)
        'generar tipos audix
        iniLimites()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' creaPatron must rebuild _Patron before llenaTIPOs walks it, and clearing listAudix and
    ''' miConteo first keeps rows from an earlier run out of the result.
    ''' </summary>
    Public Overrides Sub misModelos()
        listAudix.Clear()
        miConteo = 0
        creaPatron()
        llenaTIPOs()
    End Sub

#Region "generar Audix"

    ''' <summary>
    ''' H and L act as filters: zero means every catalogue size, any other value restricts to that
    ''' one size. Example: H = 0 and L = 808 gives two patterns, 250x808 and 300x808; H = 0 and L =
    ''' 0 gives 2 x 6 = 12.
    ''' </summary>
    Private Sub creaPatron()
        Dim HH As Integer()
        Dim LL As Integer()

        Select Case H
            Case 0
                HH = New Integer() {250, 300}
            Case Else
                HH = New Integer() {H}
        End Select
        Select Case L
            Case 0
                LL = New Integer() {408, 508, 608, 808, 1008, 1208}
            Case Else
                LL = New Integer() {L}
        End Select
        _Patron.Clear()
        For Each valH In HH
            For Each valL In LL
                ' _Patron is emptied above, so a second call to misModelos holds only the
                ' current sizes.
                _Patron.Add(New AudixPatronDTO With {.H = valH, .L = valL})
            Next
        Next
    End Sub


    ''' <summary>
    ''' Each pattern yields at most one row, since unAudix adds a row only when it passes
    ''' lineaValida.
    ''' </summary>
    Public Sub llenaTIPOs()
        For Each patron As AudixPatronDTO In _Patron
            Call unAudix(patron)
        Next
    End Sub


    ''' <summary>
    ''' Each size starts from a fresh row holding the request values and zeros elsewhere, so results
    ''' of one size never leak into the next.
    ''' </summary>
    Private Sub unAudix(lPatron As AudixPatronDTO)

        Dim nAudix As AudixDTO = nuevalinea()

        nAudix.H = lPatron.H : nAudix.L = lPatron.L
        ' Several passes are needed because calculo fills blanks in a fixed order; in the
        ' mixed-air case a flow derived from a pressure target is only set at the end of a pass,
        ' so its sound level and octave bands are filled on the next pass. Each step writes only a
        ' field that is still zero, so later passes repeat the same values on a finished row.
        For i = 1 To 4 '>>> itera hasta converger (maximo 3 iteraciones, yo hago 4 por si acaso...)
            Call Me.calculo(nAudix)
        Next

        ' Rows rejected by lineaValida are dropped and not counted; only accepted rows receive
        ' codes and descriptions.
        If lineaValida(nAudix) Then
            ' The grid code is tested as a substring of the listed text, so "ADSC-2", "ADSXW-2"
            ' and "ADSX-4" match; when Vstutzen exceeds 5 for such a row the instance-wide VBocas
            ' flag is raised, and this code only ever sets it to True.
            If "ADSC-2,ADSXW-2,ADSX-4".Contains(nAudix.CODIGO_GRID) AndAlso nAudix.Vstutzen > 5 Then VBocas = True

            nAudix.CODIGO = CreaCodigoAudix(nAudix)
            ' The description is parsed back from the code just built, so both share the same
            ' segment order.
            nAudix.TEXTO = DescripcionAudix(nAudix.CODIGO)
            nAudix.DC_TEXTO = TextoDC(nAudix)

            ' Diffuser numbers map to the same families as difusorModelo; for any other number the
            ' diffuser code and text keep the empty strings set by nuevalinea.
            Select Case nAudix.DIFUSOR
                Case "55", "61" : nAudix.CODIGO_DIFUSOR = CreaCodigoADSA(nAudix) : nAudix.TEXTO_DIFUSOR = DescripcionADSA(nAudix.CODIGO_DIFUSOR)
                Case "62", "63" : nAudix.CODIGO_DIFUSOR = CreaCodigoADSC(nAudix) : nAudix.TEXTO_DIFUSOR = DescripcionADSC(nAudix.CODIGO_DIFUSOR)
                Case "64", "65", "66", "67" : nAudix.CODIGO_DIFUSOR = CreaCodigoADSX(nAudix) : nAudix.TEXTO_DIFUSOR = DescripcionADSX(nAudix.CODIGO_DIFUSOR)
                Case "68", "69" : nAudix.CODIGO_DIFUSOR = CreaCodigoADSXW(nAudix) : nAudix.TEXTO_DIFUSOR = DescripcionADSXW(nAudix.CODIGO_DIFUSOR)
                Case Else
            End Select
            listAudix.Add(nAudix)
            miConteo += 1
        End If
    End Sub


    ''' <summary>
    ''' Copies the current request from the instance and zeros every computed field, because calculo
    ''' treats zero as still unknown. Example: DIFUSOR "63" gives VIAS "2" and CODIGO_GRID "ADSC-2".
    ''' DLLVERSION records the assembly version that produced the row.
    ''' </summary>
    Public Function nuevalinea() As AudixDTO
        Return New AudixDTO With {
            .TIPO = "AUDIX",
            .DIFUSOR = DIFUSOR, .VIAS = difusorVias(DIFUSOR), .CODIGO_GRID = difusorModelo(DIFUSOR) & "-" & difusorVias(DIFUSOR),
            .AIRE = Aire, .COMPUERTA = Compuerta,
            .L = 0, .H = 0,
            .VZU = VZU, .VAB = VAB,
            .APTZU = APTZU, .APTAB = APTAB,
            .RW = 0,
            .LWA = LWA, .LWAZU = LWAZU, .LWAAB = LWAAB,
            .F63AT = 0, .F125AT = 0, .F250AT = 0, .F500AT = 0, .F1000AT = 0, .F2000AT = 0, .F4000AT = 0, .F8000AT = 0,
            .F63STR = 0, .F125STR = 0, .F250STR = 0, .F500STR = 0, .F1000STR = 0, .F2000STR = 0, .F4000STR = 0, .F8000STR = 0, .LWASTR = 0,
            .F63STRZU = 0, .F125STRZU = 0, .F250STRZU = 0, .F500STRZU = 0, .F1000STRZU = 0, .F2000STRZU = 0, .F4000STRZU = 0, .F8000STRZU = 0, .LWASTRZU = 0,
            .F63STRAB = 0, .F125STRAB = 0, .F250STRAB = 0, .F500STRAB = 0, .F1000STRAB = 0, .F2000STRAB = 0, .F4000STRAB = 0, .F8000STRAB = 0, .LWASTRAB = 0,
            .PRECIO = 0,
            .PG = 0,
            .DLLVERSION = Me.GetType.Assembly.GetName.Version.ToString,
            .CODIGO = "", .TEXTO = "",
            .CODIGO_DIFUSOR = "", .TEXTO_DIFUSOR = "",
            .DC_TEXTO = ""}
    End Function

    ''' <summary>
    ''' Fills the missing values of one row in place. Aire "Z0" solves only the ZU side, "A0" only
    ''' the AB side, and any other value solves both, each taken as half the length. Flow and level
    ''' are linked by LWA = B1 + A1 * ln(V / BV) + kLWA, flow and pressure by APT = 1.2 * (V / BV /
    ''' CW) ^ B2; each step applies one direction only where its target is zero. Afterwards RW is
    ''' set from H and, for the listed grids, the per-outlet flow Vstutzen.
    ''' </summary>
    Public Sub calculo(ByRef lAudix As AudixDTO)
        Dim DC As AudixCoeDTO
        Dim BV As Double
        Dim kLWA As Double

        Select Case Aire
            Case "Z0"
                ' BV scales the flow to the 508 mm reference length and kLWA is the matching level
                ' correction. Example: L = 1008 gives BV of about 1.984 and kLWA of about 2.98 dB;
                ' L = 508 gives BV = 1 and kLWA = 0. If no coefficient row matches this diffuser,
                ' side and Compuerta, DC is Nothing and the first step that reads it throws.
                DC = Me.Coe(lAudix.DIFUSOR, "Z", lAudix.COMPUERTA) : BV = lAudix.L / 508.0 : kLWA = 10.0 * Math.Log10(lAudix.L / 508.0)
                '1 CALCULO A CAUDAL
                If lAudix.VZU = 0 And lAudix.LWAZU <> 0 Then ' ZU
                    ' Inverts the sound formula, V = exp((LWAZU - kLWA - B1) / A1) * BV, rounded
                    ' to a whole number, so a requested level becomes a flow.
                    lAudix.VZU = calGen.miRedondeo(Math.Exp((lAudix.LWAZU - kLWA - DC.B1) / DC.A1) * BV, 0)
                End If
                '2 CALCULO A PRESION DINAMICA
                If lAudix.VZU = 0 And lAudix.APTZU <> 0 Then ' ZU
                    ' Flow from a pressure target, V = CW * (APTZU / 1.2) ^ (1 / B2) * BV; runs
                    ' only when the level step above gave no flow.
                    lAudix.VZU = calGen.miRedondeo((DC.CW * (lAudix.APTZU / 1.2) ^ (1 / DC.B2)) * BV, 0)
                End If
                '3 RUIDO
                If lAudix.LWAZU = 0 And lAudix.VZU <> 0 Then ' ZU
                    ' Forward direction of the sound formula; Math.Log is the natural logarithm,
                    ' not base 10.
                    lAudix.LWAZU = calGen.miRedondeo(DC.B1 + DC.A1 * Math.Log(lAudix.VZU / BV) + kLWA, 0)
                End If
                '5 PRESION DINAMICA
                If lAudix.APTZU = 0 And lAudix.VZU <> 0 Then ' ZU
                    ' Inverse of the pressure step above, giving the pressure for a known flow.
                    lAudix.APTZU = calGen.miRedondeo(((lAudix.VZU / BV / DC.CW) ^ DC.B2) * 1.2, 0)
                End If
                ' Keeps the row's overall level equal to the single side being solved.
                If lAudix.LWAZU <> 0 Then lAudix.LWA = lAudix.LWAZU
                'RUIDO SECUNDARIO
                If lAudix.LWAZU > 0 AndAlso lAudix.F63STRZU + lAudix.F125STRZU + lAudix.F250STRZU + lAudix.F500STRZU + lAudix.F1000STRZU + lAudix.F2000STRZU + lAudix.F4000STRZU + lAudix.F8000STRZU = 0 Then
                    Dim RJ As AudixRuidoDTO
                    ' The flow is passed per 508 mm of length (VZU / BV), matching the scaling in
                    ' the formulas above. Example: VZU = 200 at L = 1008 looks up about 100.8.
                    RJ = calculoST(lAudix.DIFUSOR, lAudix.VIAS, "Z", lAudix.COMPUERTA, lAudix.VZU / BV, lAudix.LWAZU, kLWA)
                    'resultados
                    lAudix.F63STRZU = 0
                    ' ceroFR turns negative band levels into zero; the 63 Hz band is set to zero
                    ' here whatever calculoST returns.
                    lAudix.F125STRZU = ceroFR(Math.Round(RJ.F125r))
                    lAudix.F250STRZU = ceroFR(Math.Round(RJ.F250r))
                    lAudix.F500STRZU = ceroFR(Math.Round(RJ.F500r))
                    lAudix.F1000STRZU = ceroFR(Math.Round(RJ.F1000r))
                    lAudix.F2000STRZU = ceroFR(Math.Round(RJ.F2000r))
                    lAudix.F4000STRZU = ceroFR(Math.Round(RJ.F4000r))
                    lAudix.F8000STRZU = ceroFR(Math.Round(RJ.F8000r))
                    lAudix.LWASTRZU = lAudix.LWAZU
                End If

            Case "A0"
                ' Same sequence as the Z0 case, using the AB coefficients and fields.
                DC = Me.Coe(lAudix.DIFUSOR, "A", lAudix.COMPUERTA) : BV = lAudix.L / 508.0 : kLWA = 10.0 * Math.Log10(lAudix.L / 508.0)
                '1 CALCULO A CAUDAL
                If lAudix.VAB = 0 And lAudix.LWAAB <> 0 Then ' AB
                    lAudix.VAB = calGen.miRedondeo((Math.Exp((lAudix.LWAAB - kLWA - DC.B1) / DC.A1)) * BV, 0)
                End If
                '2 CALCULO A PRESION DINAMICA
                If lAudix.VAB = 0 And lAudix.APTAB <> 0 Then ' AB
                    lAudix.VAB = calGen.miRedondeo((DC.CW * (lAudix.APTAB / 1.2) ^ (1 / DC.B2)) * BV, 0)
                End If
                '3 RUIDO
                If lAudix.LWAAB = 0 And lAudix.VAB <> 0 Then ' AB
                    lAudix.LWAAB = calGen.miRedondeo(DC.B1 + DC.A1 * Math.Log(lAudix.VAB / BV) + kLWA, 0)
                End If
                '5 PRESION DINAMICA
                If lAudix.APTAB = 0 And lAudix.VAB <> 0 Then ' AB
                    lAudix.APTAB = calGen.miRedondeo(((lAudix.VAB / BV / DC.CW) ^ DC.B2) * 1.2, 0)
                End If
                If lAudix.LWAAB <> 0 Then lAudix.LWA = lAudix.LWAAB
                'RUIDO SECUNDARIO
                If lAudix.LWAAB > 0 AndAlso lAudix.F63STRAB + lAudix.F125STRAB + lAudix.F250STRAB + lAudix.F500STRAB + lAudix.F1000STRAB + lAudix.F2000STRAB + lAudix.F4000STRAB + lAudix.F8000STRAB = 0 Then
                    Dim RJ As AudixRuidoDTO
                    RJ = calculoST(lAudix.DIFUSOR, lAudix.VIAS, "A", lAudix.COMPUERTA, lAudix.VAB / BV, lAudix.LWAAB, kLWA)
                    'resultados
                    lAudix.F63STRAB = 0
                    lAudix.F125STRAB = ceroFR(Math.Round(RJ.F125r))
                    lAudix.F250STRAB = ceroFR(Math.Round(RJ.F250r))
                    lAudix.F500STRAB = ceroFR(Math.Round(RJ.F500r))
                    lAudix.F1000STRAB = ceroFR(Math.Round(RJ.F1000r))
                    lAudix.F2000STRAB = ceroFR(Math.Round(RJ.F2000r))
                    lAudix.F4000STRAB = ceroFR(Math.Round(RJ.F4000r))
                    lAudix.F8000STRAB = ceroFR(Math.Round(RJ.F8000r))
                    lAudix.LWASTRAB = lAudix.LWAAB
                End If

            Case Else
                ' Both coefficient rows are fetched up front because this case solves ZU and AB in
                ' the same pass.
                Dim DCZU As AudixCoeDTO = Me.Coe(lAudix.DIFUSOR, "Z", lAudix.COMPUERTA)
                Dim DCAB As AudixCoeDTO = Me.Coe(lAudix.DIFUSOR, "A", lAudix.COMPUERTA)
                ' Each side is treated as half the unit, so scaling uses L / 2. Example: L = 1008
                ' gives kL = 504, BV2 of about 0.992 and kLWA2 of about -0.034 dB.
                Dim kL As Double = lAudix.L / 2.0 : Dim BV2 As Double = kL / 508.0 : Dim kLWA2 As Double = 10.0 * Math.Log10(kL / 508.0)
                '0. CALCULO A V, LWA
                If lAudix.VZU = 0 And lAudix.VAB = 0 And lAudix.APTZU = 0 And lAudix.APTAB = 0 And lAudix.LWA <> 0 Then ' AUT
                    lAudix.VAB = CalculoVconLWAenZA(DIFUSOR, lAudix.VIAS, Compuerta, lAudix.LWA, BV2, kLWA2)
                    lAudix.VZU = lAudix.VAB
                End If
                '1 CALCULO A CAUDAL
                If lAudix.LWA = 0 And lAudix.VZU <> 0 Then lAudix.LWAZU = calGen.miRedondeo(DCZU.B1 + DCZU.A1 * Math.Log(lAudix.VZU / BV2) + kLWA2, 0)
                ' With no combined target, together with the line above each side's level comes
                ' from its flow, and once both exist they are merged into LWA by calGen.pb10.
                If lAudix.LWA = 0 And lAudix.VAB <> 0 Then lAudix.LWAAB = calGen.miRedondeo(DCAB.B1 + DCAB.A1 * Math.Log(lAudix.VAB / BV2) + kLWA2, 0)
                If lAudix.LWA = 0 And lAudix.LWAZU <> 0 And lAudix.LWAAB <> 0 Then lAudix.LWA = calGen.pb10(lAudix.LWAZU, lAudix.LWAAB, 0)
                '2 CALCULO A PRESION DINAMICA
                If lAudix.LWAZU = 0 And lAudix.VZU <> 0 Then lAudix.LWAZU = calGen.miRedondeo(DCZU.B1 + DCZU.A1 * Math.Log(lAudix.VZU / BV2) + kLWA2, 0)
                ' Covers rows where LWA was given but a side's level is still zero; the step 1
                ' lines skip these because they require LWA = 0.
                If lAudix.LWAAB = 0 And lAudix.VAB <> 0 Then lAudix.LWAAB = calGen.miRedondeo(DCAB.B1 + DCAB.A1 * Math.Log(lAudix.VAB / BV2) + kLWA2, 0)
                '3 RUIDO
                If lAudix.APTZU = 0 And lAudix.VZU <> 0 Then lAudix.APTZU = calGen.miRedondeo(((lAudix.VZU / BV2 / DCZU.CW) ^ DCZU.B2) * 1.2, 0)
                ' Pressures follow from flows, as in the single-side cases.
                If lAudix.APTAB = 0 And lAudix.VAB <> 0 Then lAudix.APTAB = calGen.miRedondeo(((lAudix.VAB / BV2 / DCAB.CW) ^ DCAB.B2) * 1.2, 0)
                '5 PRESION DINAMICA
                If lAudix.VZU = 0 And lAudix.APTZU <> 0 Then lAudix.VZU = calGen.miRedondeo((DCZU.CW * (lAudix.APTZU / 1.2) ^ (1 / DCZU.B2)) * BV2, 0)
                ' Flows from pressure targets are set last in the pass, so their levels and octave
                ' bands only appear on the next calculo pass.
                If lAudix.VAB = 0 And lAudix.APTAB <> 0 Then lAudix.VAB = calGen.miRedondeo((DCAB.CW * (lAudix.APTAB / 1.2) ^ (1 / DCAB.B2)) * BV2, 0)
                'RUIDO SECUNDARIO
                If lAudix.LWAAB > 0 AndAlso lAudix.F63STRAB + lAudix.F125STRAB + lAudix.F250STRAB + lAudix.F500STRAB + lAudix.F1000STRAB + lAudix.F2000STRAB + lAudix.F4000STRAB + lAudix.F8000STRAB = 0 Then 'AB
                    Dim RJ As AudixRuidoDTO
                    RJ = calculoST(lAudix.DIFUSOR, lAudix.VIAS, "A", lAudix.COMPUERTA, lAudix.VAB / BV2, lAudix.LWAAB, kLWA2)
                    'resultados
                    lAudix.F63STRAB = 0
                    lAudix.F125STRAB = ceroFR(Math.Round(RJ.F125r))
                    lAudix.F250STRAB = ceroFR(Math.Round(RJ.F250r))
                    lAudix.F500STRAB = ceroFR(Math.Round(RJ.F500r))
                    lAudix.F1000STRAB = ceroFR(Math.Round(RJ.F1000r))
                    lAudix.F2000STRAB = ceroFR(Math.Round(RJ.F2000r))
                    lAudix.F4000STRAB = ceroFR(Math.Round(RJ.F4000r))
                    lAudix.F8000STRAB = ceroFR(Math.Round(RJ.F8000r))
                    lAudix.LWASTRAB = lAudix.LWAAB
                End If
                ' Each side gets its own band set so the two can be merged band by band below.
                If lAudix.LWAZU > 0 AndAlso lAudix.F63STRZU + lAudix.F125STRZU + lAudix.F250STRZU + lAudix.F500STRZU + lAudix.F1000STRZU + lAudix.F2000STRZU + lAudix.F4000STRZU + lAudix.F8000STRZU = 0 Then 'ZU
                    Dim RJ As AudixRuidoDTO
                    RJ = calculoST(lAudix.DIFUSOR, lAudix.VIAS, "Z", lAudix.COMPUERTA, lAudix.VZU / BV2, lAudix.LWAZU, kLWA2)
                    'resultados
                    lAudix.F63STRZU = 0
                    lAudix.F125STRZU = ceroFR(Math.Round(RJ.F125r))
                    lAudix.F250STRZU = ceroFR(Math.Round(RJ.F250r))
                    lAudix.F500STRZU = ceroFR(Math.Round(RJ.F500r))
                    lAudix.F1000STRZU = ceroFR(Math.Round(RJ.F1000r))
                    lAudix.F2000STRZU = ceroFR(Math.Round(RJ.F2000r))
                    lAudix.F4000STRZU = ceroFR(Math.Round(RJ.F4000r))
                    lAudix.F8000STRZU = ceroFR(Math.Round(RJ.F8000r))
                    lAudix.LWASTRZU = lAudix.LWAZU
                End If
                ' Combined bands merge the two sides per band through calGen.pb10 with one
                ' decimal, then ceroFR rounds to whole numbers and turns negatives into zero.
                lAudix.F63STR = 0
                lAudix.F125STR = ceroFR(calGen.pb10(lAudix.F125STRZU, lAudix.F125STRAB, 1))
                lAudix.F250STR = ceroFR(calGen.pb10(lAudix.F250STRZU, lAudix.F250STRAB, 1))
                lAudix.F500STR = ceroFR(calGen.pb10(lAudix.F500STRZU, lAudix.F500STRAB, 1))
                lAudix.F1000STR = ceroFR(calGen.pb10(lAudix.F1000STRZU, lAudix.F1000STRAB, 1))
                lAudix.F2000STR = ceroFR(calGen.pb10(lAudix.F2000STRZU, lAudix.F2000STRAB, 1))
                lAudix.F4000STR = ceroFR(calGen.pb10(lAudix.F4000STRZU, lAudix.F4000STRAB, 1))
                lAudix.F8000STR = ceroFR(calGen.pb10(lAudix.F8000STRZU, lAudix.F8000STRAB, 1))
                lAudix.LWASTR = lAudix.LWA
        End Select
        'INDICE RW
        lAudix.RW = Math.Round(calGen.interpolar(lAudix.H, 250, 300, 36, 38, 0), 0)
        ' Same substring test as in unAudix, and it runs only when at least one side has a flow.
        If "ADSC-2,ADSXW-2,ADSX-4".Contains(lAudix.CODIGO_GRID) AndAlso (lAudix.VZU > 0 Or lAudix.VAB > 0) Then
            ' Vstutzen is the larger side flow divided by a fixed factor, rounded to two decimals.
            ' Example: VZU = 100 and VAB = 80 at L = 808 gives 100 / 27.1547, about 3.68.
            If lAudix.L < 1008 Then
                Dim kVzu = lAudix.VZU / 27.15467026056874
                Dim kVab = lAudix.VAB / 27.15467026056874
                lAudix.Vstutzen = calGen.miRedondeo(If(kVzu >= kVab, kVzu, kVab), 2)
            Else 'ahora hay 2 boquillas por difusor, en L >=1008, calculo caudal máx. por boquilla
                ' At L = 1008 and above the same value is halved, so a flow of 100 gives about
                ' 1.84.
                Dim kVzu = (lAudix.VZU / 27.15467026056874) / 2
                Dim kVab = (lAudix.VAB / 27.15467026056874) / 2
                lAudix.Vstutzen = calGen.miRedondeo(If(kVzu >= kVab, kVzu, kVab), 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each limit is a two-element array, smaller value first: VZULim and VABLim span 25 to 250,
    ''' LwaLim 1 to 55, and both pressure limits 10 to 150.
    ''' </summary>
    Private Sub iniLimites()
        VZULim = {25, 250}
        VABLim = {25, 250}
        LwaLim = {1, 55}
        AptZuLim = {10, 150}
        AptABLim = {10, 150}
    End Sub
#End Region

#Region "Crear Códigos y textos Audix"
    ''' <summary>
    ''' Takes the template in _xCodigo, which must split on '-' into at least 13 parts, and replaces
    ''' parts 4 and 5 with H padded to three digits and L padded to four. Example: H = 250, L = 808
    ''' gives "250" and "0808"; the other eleven parts are copied unchanged.
    ''' </summary>
    Protected Function CreaCodigoAudix(lAudix As AudixDTO) As String
        Dim ky As String() = _xCodigo.Split("-")
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", ky(0), ky(1), ky(2), ky(3), lAudix.H.ToString.PadLeft(3, "0"), lAudix.L.ToString.PadLeft(4, "0"), ky(6), ky(7), ky(8), ky(9), ky(10), ky(11), ky(12)) 'Mat(a),eje,tipo de salida,DK,H,L,tipo desague, modelo,comp,kVS
    End Function
    ''' <summary>
    ''' Ten-part code where only vias, AIRE and the padded L vary; the other parts are fixed
    ''' literals. Example: diffuser "55" with L = 508 gives a code starting "ADSA-D0-", with "0508"
    ''' as the fourth part.
    ''' </summary>
    Protected Function CreaCodigoADSA(lAudix As AudixDTO) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", "ADSA", difusorVias(lAudix.DIFUSOR), lAudix.AIRE, lAudix.L.ToString.PadLeft(4, "0"), "1", "N", "SB", "9010", "DW", "MB")
    End Function
    ''' <summary>
    ''' Same layout idea for the ADSC, ADSX and ADSXW families, but L sits in the ninth part; the
    ''' fixed segments must keep the order their Descripcion functions parse.
    ''' </summary>
    Protected Function CreaCodigoADSC(lAudix As AudixDTO) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", "ADSC", difusorVias(lAudix.DIFUSOR), lAudix.AIRE, "R0", "ELOX", "L9005", "V", "N", lAudix.L.ToString.PadLeft(4, "0"), "MB")
    End Function
    Protected Function CreaCodigoADSX(lAudix As AudixDTO) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", "ADSX", difusorVias(lAudix.DIFUSOR), lAudix.AIRE, "P0", "ELOX", "L9005", "V", "N", lAudix.L.ToString.PadLeft(4, "0"), "MB")
    End Function
    Protected Function CreaCodigoADSXW(lAudix As AudixDTO) As String
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", "ADSXW", difusorVias(lAudix.DIFUSOR), lAudix.AIRE, "P0", "ELOX", "L9005", "S", "N", lAudix.L.ToString.PadLeft(4, "0"), "MB")
    End Function
    ''' <summary>
    ''' Only the Compuerta text, looked up under the "DC_COMPUERTA" key.
    ''' </summary>
    Protected Function TextoDC(lAudix As AudixDTO) As String
        Return String.Format("{0}", oTxtAudix("DC_COMPUERTA", lAudix.COMPUERTA))
    End Function
    ''' <summary>
    ''' Splits the thirteen-part code and turns each part into text through oTxtAudix, under a fixed
    ''' key per position. Height and length are converted to Integer before filling [H] and [L], so
    ''' "0808" shows as 808, and a non-numeric part there throws. Part 10 is either the literal
    ''' "KVS", looked up directly, or a number placed into the [KVS] placeholder.
    ''' </summary>
    Public Overrides Function DescripcionAudix(codigo As String) As String
        Dim kys As String() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11} | {12}",
                             oTxtAudix("TIPO", kys(0)), oTxtAudix("AISLAMIENTOCLASE", kys(1)), oTxtAudix("DIFUSOR", kys(2)),
                             oTxtAudix("AIRE", kys(3)), oTxtAudix("ALTURA", "--").Replace("[H]", CType(kys(4), Integer)), oTxtAudix("LARGO", "--").Replace("[L]", CType(kys(5), Integer)),
                             oTxtAudix("FIJACION", kys(6)), oTxtAudix("MATERIAL", kys(7)), oTxtAudix("COMPUERTA", kys(8)),
                             oTxtAudix("JUNTA", kys(9)), If(kys(10) = "KVS", oTxtAudix("EXTENSION", kys(10)), oTxtAudix("EXTENSION", "--").Replace("[KVS]", CType(kys(10), Integer))), oTxtAudix("MONTAJE", kys(11)), oTxtAudix("TAPA", kys(12)))
    End Function
    ''' <summary>
    ''' Reverses CreaCodigoADSA: ten parts, the fourth (L) converted to Integer for the [L]
    ''' placeholder, the rest looked up as they stand.
    ''' </summary>
    Public Overrides Function DescripcionADSA(codigo As String) As String
        Dim kys As String() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}",
                             oTxtADSA("TIPO", kys(0)), oTxtADSA("EJECUCION", kys(1)),
                             oTxtADSA("AIRE", kys(2)), oTxtADSA("LONGITUD", "--").Replace("[L]", CType(kys(3), Integer)),
                             oTxtADSA("ALTURA", kys(4)), oTxtADSA("LINEA", kys(5)), oTxtADSA("MATERIAL", kys(6)), oTxtADSA("PINTURA", kys(7)),
                             oTxtADSA("COLORBOQUILLA", kys(8)), oTxtADSA("FIJACION", kys(9)))
    End Function
    ''' <summary>
    ''' Reverses the ADSC code with the length in the ninth part, as CreaCodigoADSC builds it; the
    ''' ADSX and ADSXW versions below follow the same layout with their own lookup.
    ''' </summary>
    Public Overrides Function DescripcionADSC(codigo As String) As String
        Dim kys As String() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} ",
                             oTxtADSC("TIPO", kys(0)), oTxtADSC("EJECUCION", kys(1)),
                             oTxtADSC("AIRE", kys(2)), oTxtADSC("MARCOPERFIL", kys(3)),
                             oTxtADSC("MARCOSUPERFICIE", kys(4)), oTxtADSC("LAMACOLOR", kys(5)), oTxtADSC("LAMAPOS", kys(6)), oTxtADSC("LINEA", kys(7)),
                             oTxtADSC("LARGO", "--").Replace("[L]", CType(kys(8), Integer)), oTxtADSC("FIJACION", kys(9))
                             )
    End Function
    Public Overrides Function DescripcionADSX(codigo As String) As String
        Dim kys As String() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} ",
                             oTxtADSX("TIPO", kys(0)), oTxtADSX("EJECUCION", kys(1)),
                             oTxtADSX("AIRE", kys(2)), oTxtADSX("MARCOPERFIL", kys(3)),
                             oTxtADSX("MARCOSUPERFICIE", kys(4)), oTxtADSX("LAMACOLOR", kys(5)), oTxtADSX("LAMAPOS", kys(6)), oTxtADSX("LINEA", kys(7)),
                             oTxtADSX("LARGO", "--").Replace("[L]", CType(kys(8), Integer)), oTxtADSX("FIJACION", kys(9))
                             )
    End Function
    Public Overrides Function DescripcionADSXW(codigo As String) As String
        Dim kys As String() = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} ",
                             oTxtADSXW("TIPO", kys(0)), oTxtADSXW("EJECUCION", kys(1)),
                             oTxtADSXW("AIRE", kys(2)), oTxtADSXW("MARCOPERFIL", kys(3)),
                             oTxtADSXW("MARCOSUPERFICIE", kys(4)), oTxtADSXW("LAMACOLOR", kys(5)), oTxtADSXW("LAMAPOS", kys(6)), oTxtADSXW("LINEA", kys(7)),
                             oTxtADSXW("LARGO", "--").Replace("[L]", CType(kys(8), Integer)), oTxtADSXW("FIJACION", kys(9))
                             )
    End Function
#End Region

#Region "COEficientes"
    ''' <summary>
    ''' Coefficient rows, loaded once in the constructor and searched by Coe.
    ''' </summary>
    Protected _Coes As IEnumerable(Of AudixCoeDTO)
    ''' <summary>
    ''' Carga coeficientes desde fichero XML
    ''' </summary>
    ''' <param name="CoesXMLFile">Nombre del  fichero XML</param>
    Sub ChargeCoes(ByVal CoesXMLFile As String)
        ' The resource name must match an embedded resource exactly; if none matches,
        ' GetManifestResourceStream returns Nothing and the StreamReader constructor throws.
        Using reader As New StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(CoesXMLFile))
            Dim Serializer As XmlSerializer = New XmlSerializer(GetType(AudixCoesDTO(Of AudixCoeDTO)))
            _Coes = CType(Serializer.Deserialize(reader), AudixCoesDTO(Of AudixCoeDTO)).AudixCoesList
        End Using
    End Sub
    ''' <summary>
    ''' Extrae
    ''' </summary>
    Public Function Coe(ByVal difusor As String, ByVal aire As String, ByVal dk As String) As AudixCoeDTO
        ' First row matching diffuser, side ("Z" or "A") and Compuerta, or Nothing when none
        ' match; calculo reads fields of the result directly, so a missing row fails there.
        Return _Coes.FirstOrDefault(Function(x) x.NDIFUSOR.Equals(difusor) And x.AIRE.Equals(aire) And x.DK.Equals(dk))
    End Function
#End Region

#Region "TL, coeficientes para extraer datos aislamiento acústico preestablecidos en tabla a partir de H, l"
    ''' <summary>
    ''' Transmission-loss rows keyed by H and L.
    ''' </summary>
    Protected _TLs As IEnumerable(Of AudixTLDTO)
    ''' <summary>
    ''' Carga aislamiento acústico (TL, TRANSMISSION LOSS) desde fichero XML
    ''' </summary>
    ''' <param name="TLsXMLFile">Nombre del  fichero XML</param>
    Sub ChargeTLs(ByVal TLsXMLFile As String)
        Using reader As New StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(TLsXMLFile))
            Dim Serializer As XmlSerializer = New XmlSerializer(GetType(AudixTLsDTO(Of AudixTLDTO)))
            _TLs = CType(Serializer.Deserialize(reader), AudixTLsDTO(Of AudixTLDTO)).AudixTLsList
        End Using
    End Sub
    ''' <summary>
    ''' Extrae
    ''' </summary>
    Public Function TransLoss(ByVal h As Integer, ByVal l As Integer) As AudixTLDTO
        ' Exact match on both height and length; any other size returns Nothing.
        Return _TLs.FirstOrDefault(Function(x) x.H.Equals(h) And x.L.Equals(l))
    End Function
    ''' <summary>
    ''' Calcula TL vs l para alturas de 300 y 250 mm
    ''' </summary>
    ''' <param name="l">tamaño l a calcular TL</param>
    Function CalculoTL(ByVal l As Integer, ByVal h As Integer) As AudixTLDTO
        ' Two-step estimate: along length between the 508 and 1008 rows at height 250, then the
        ' same at height 300, then along height between those results. All four rows must exist,
        ' otherwise reading TL1 or TL2 throws.
        Dim TL1, TL2 As AudixTLDTO
        Dim TL3 As AudixTLDTO
        TL1 = TransLoss(250, 508)
        TL2 = TransLoss(250, 1008)
        TL3 = New AudixTLDTO With {.L = l, .H = 250, .F63 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F63, TL2.F63, 0), .F125 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F125, TL2.F125, 0), .F250 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F250, TL2.F250, 0), .F500 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F500, TL2.F500, 0), .F1000 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F1000, TL2.F1000, 0), .F2000 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F2000, TL2.F2000, 0), .F4000 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F4000, TL2.F4000, 0), .F8000 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F8000, TL2.F8000, 0)}

        TL1 = TransLoss(300, 508)
        TL2 = TransLoss(300, 1008)
        Dim TL4 As New AudixTLDTO With {.L = l, .H = 300, .F63 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F63, TL2.F63, 0), .F125 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F125, TL2.F125, 0), .F250 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F250, TL2.F250, 0), .F500 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F500, TL2.F500, 0), .F1000 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F1000, TL2.F1000, 0), .F2000 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F2000, TL2.F2000, 0), .F4000 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F4000, TL2.F4000, 0), .F8000 = calGen.interpolar(l, TL1.L, TL2.L, TL1.F8000, TL2.F8000, 0)}

        ' Second step: each band is taken between the H 250 and H 300 estimates for the requested
        ' h.
        Return New AudixTLDTO With {.L = l, .H = h, .F63 = calGen.interpolar(h, TL3.H, TL4.H, TL3.F63, TL4.F63, 0), .F125 = calGen.interpolar(h, TL3.H, TL4.H, TL3.F125, TL4.F125, 0), .F250 = calGen.interpolar(h, TL3.H, TL4.H, TL3.F250, TL4.F250, 0), .F500 = calGen.interpolar(h, TL3.H, TL4.H, TL3.F500, TL4.F500, 0), .F1000 = calGen.interpolar(h, TL3.H, TL4.H, TL3.F1000, TL4.F1000, 0), .F2000 = calGen.interpolar(h, TL3.H, TL4.H, TL3.F2000, TL4.F2000, 0), .F4000 = calGen.interpolar(h, TL3.H, TL4.H, TL3.F4000, TL4.F4000, 0), .F8000 = calGen.interpolar(h, TL3.H, TL4.H, TL3.F8000, TL4.F8000, 0)}
    End Function

#End Region

#Region "RUIDOs, datos caudal-ruido de la tabla"
    ''' <summary>
    ''' Flow-noise rows per diffuser, vias, side and Compuerta, each holding a flow V, a total LWAr
    ''' and octave levels.
    ''' </summary>
    Protected _Ruidos As IEnumerable(Of AudixRuidoDTO)
    ''' <summary>
    ''' Carga datos ruido desde fichero XML
    ''' </summary>
    ''' <param name="RuidosXMLFile">Nombre del  fichero XML de datos ruido (caudal-ruido, difusor-vias-aire-dk)</param>
    Sub ChargeRuidos(ByVal RuidosXMLFile As String)
        Using reader As New StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(RuidosXMLFile))
            Dim Serializer As XmlSerializer = New XmlSerializer(GetType(AudixRuidosDTO(Of AudixRuidoDTO)))
            _Ruidos = CType(Serializer.Deserialize(reader), AudixRuidosDTO(Of AudixRuidoDTO)).AudixRuidosList
        End Using
    End Sub
    ''' <summary>
    ''' Extrae linea tabla igual o inferior a V
    ''' </summary>
    Public Function Rjust(ByVal ndifusor As String, ByVal vias As String, ByVal aire As String, ByVal dk As String, ByVal v As Double) As AudixRuidoDTO
        ' Uses exact Double equality on V, so only a flow identical to a tabulated value matches.
        Return _Ruidos.FirstOrDefault(Function(x) x.NDIFUSOR.Equals(ndifusor) And x.VIAS.Equals(vias) And x.AIRE.Equals(aire) And x.DK.Equals(dk) And x.V.Equals(v))
    End Function
    ''' <summary>
    ''' Extrae linea tabla igual superior a V (puede ser la misma si V es un valor exacto de la tabla)
    ''' </summary>
    Public Function Rsup(ByVal ndifusor As String, ByVal vias As String, ByVal aire As String, ByVal dk As String, ByVal v As Double) As AudixRuidoDTO
        ' Nearest row at or above v: filters the combination, sorts ascending by V and takes the
        ' first; Nothing when v lies above every row.
        Return (From x As AudixRuidoDTO In _Ruidos
                Where x.NDIFUSOR.Equals(ndifusor) And x.VIAS.Equals(vias) And x.AIRE.Equals(aire) And x.DK.Equals(dk) And x.V >= v
                Order By x.V).FirstOrDefault
    End Function
    ''' <summary>
    ''' extrae linea de la tabla inferior a V (puede ser la misma si V es un valor exacto de la tabla)
    ''' </summary>
    Public Function Rinf(ByVal ndifusor As String, ByVal vias As String, ByVal aire As String, ByVal dk As String, ByVal v As Double) As AudixRuidoDTO
        ' Nearest row at or below v, found by descending sort; Nothing when v lies below every
        ' row.
        Return (From x As AudixRuidoDTO In _Ruidos
                Where x.NDIFUSOR.Equals(ndifusor) And x.VIAS.Equals(vias) And x.AIRE.Equals(aire) And x.DK.Equals(dk) And x.V <= v
                Order By x.V Descending).FirstOrDefault
    End Function
    ''' <summary>
    ''' Calculo de ruido en banda de octava de un difusor AUDIX-ST. kLWA en dB[A]
    ''' </summary>
    ''' <param name="ndifusor">Número del difusor (ver tabla, campo NDIFUSOR) </param>
    ''' <param name="vias">Número de vías del difusor (ver tabla, campo VIAS) </param>
    ''' <param name="aire">Dentro o fuera del diagrama de aire de difusor (ZU/AB)</param>
    ''' <param name="v">Caudal en m3/h</param>
    ''' <returns>dato en matriz(7)</returns>
    ''' <remarks>ver excel AUDIX, modelos exactos V</remarks>
    ''' <history>En este algoritmo, se han probado varios métodos de interpolación y extrapolación a partir de puntos.
    ''' Se ha utilizado un método que primero localiza el caudal en la tabla de modelos exactos.
    ''' Si en la tabla no en encontrado, busca la fila(queda en dudas interpolar entre dos valores
    ''' anterior y superior o) anterior de la tabla. A continuación, se calcula el dltLWA req en la fila anterior en dBA, se hace la 
    ''' diferencia con dltLWA req buscado y este incremento se suma al valor en la tabla de LWAr de la fila anterior para obtener la 
    ''' octava buscada. 
    ''' Si no existe fila anterior (el caudal es demasiado pequeño, por debajo del mínimo tabulado), se toma el dltLWA req de menor 
    ''' caudal y se hace la misma diferencia y suma sobre la fila superior 
    ''' </history>
    Public Function calculoST(ByVal ndifusor As String, ByVal vias As String, ByVal aire As String, ByVal dk As String, ByVal v As Double, ByVal Lwa As Integer, ByVal kLWA As Double) As AudixRuidoDTO
        ' The case is chosen by which lookups succeed. Example: with rows at 80 and 120, v = 100
        ' interpolates between them, v = 60 keeps the spectrum shape of the 80 row, and v = 150
        ' keeps that of the 120 row.
        Dim RJ As AudixRuidoDTO
        Dim RIf As AudixRuidoDTO
        Dim Rs As AudixRuidoDTO
        RJ = Rjust(ndifusor, vias, aire, dk, v)
        ' An exact table flow adds kLWA to each stored band and rounds; in this case F63r is
        ' returned as zero.
        If Not IsNothing(RJ) Then
            'modelo exacto a V, no se hace ninguna interpolación
            Return New AudixRuidoDTO With {.NDIFUSOR = ndifusor, .VIAS = vias, .AIRE = aire, .DK = dk, .V = v,
                                       .F63r = 0, .F125r = Math.Round(RJ.F125r + kLWA), .F250r = Math.Round(RJ.F250r + kLWA), .F500r = Math.Round(RJ.F500r + kLWA), .F1000r = Math.Round(RJ.F1000r + kLWA), .F2000r = Math.Round(RJ.F2000r + kLWA), .F4000r = Math.Round(RJ.F4000r + kLWA), .F8000r = Math.Round(RJ.F8000r + kLWA)}
        Else
            ' Bounds are looked up only after the exact match failed, so the interpolation below
            ' never gets a zero-width interval.
            RIf = Rinf(ndifusor, vias, aire, dk, v)
            Rs = Rsup(ndifusor, vias, aire, dk, v)
            ' Interpolates between the bounding rows, each band shifted by kLWA. If one bound is
            ' missing, the next branches keep the nearest row's spectrum shape instead: each band
            ' is Lwa minus that row's gap between LWAr and the band, and the two kLWA terms
            ' cancel. Example: Lwa = 40, LWAr = 45 and a stored band of 38 give 33. With no row at
            ' all for the combination, both bounds are Nothing and reading Rs throws.
            If Not IsNothing(RIf) And Not IsNothing(Rs) Then
                'INTERPOLAR ENTRE [ ]
                Return New AudixRuidoDTO With {.NDIFUSOR = ndifusor, .VIAS = vias, .AIRE = aire, .DK = dk, .V = v,
                                       .F63r = calGen.interpolar(v, RIf.V, Rs.V, RIf.F63r, Rs.F63r, 0) + kLWA,
                                       .F125r = calGen.interpolar(v, RIf.V, Rs.V, RIf.F125r, Rs.F125r, 0) + kLWA,
                                       .F250r = calGen.interpolar(v, RIf.V, Rs.V, RIf.F250r, Rs.F250r, 0) + kLWA,
                                       .F500r = calGen.interpolar(v, RIf.V, Rs.V, RIf.F500r, Rs.F500r, 0) + kLWA,
                                       .F1000r = calGen.interpolar(v, RIf.V, Rs.V, RIf.F1000r, Rs.F1000r, 0) + kLWA,
                                       .F2000r = calGen.interpolar(v, RIf.V, Rs.V, RIf.F2000r, Rs.F2000r, 0) + kLWA,
                                       .F4000r = calGen.interpolar(v, RIf.V, Rs.V, RIf.F4000r, Rs.F4000r, 0) + kLWA,
                                       .F8000r = calGen.interpolar(v, RIf.V, Rs.V, RIf.F8000r, Rs.F8000r, 0) + kLWA}
            ElseIf IsNothing(RIf) Then
                'ES INFERIOR, EXTRAPOLAR desde Rs
                Return New AudixRuidoDTO With {.NDIFUSOR = ndifusor, .VIAS = vias, .AIRE = aire, .DK = dk, .V = v,
                                       .F63r = Lwa - kLWA - (Rs.LWAr - Rs.F63r) + kLWA,
                                       .F125r = Lwa - kLWA - (Rs.LWAr - Rs.F125r) + kLWA,
                                       .F250r = Lwa - kLWA - (Rs.LWAr - Rs.F250r) + kLWA,
                                       .F500r = Lwa - kLWA - (Rs.LWAr - Rs.F500r) + kLWA,
                                       .F1000r = Lwa - kLWA - (Rs.LWAr - Rs.F1000r) + kLWA,
                                       .F2000r = Lwa - kLWA - (Rs.LWAr - Rs.F2000r) + kLWA,
                                       .F4000r = Lwa - kLWA - (Rs.LWAr - Rs.F4000r) + kLWA,
                                       .F8000r = Lwa - kLWA - (Rs.LWAr - Rs.F8000r) + kLWA}
            Else
                ' Flow above every tabulated row: the shape comes from the highest row, RIf.
                Return New AudixRuidoDTO With {.NDIFUSOR = ndifusor, .VIAS = vias, .AIRE = aire, .DK = dk, .V = v,
                                       .F63r = Lwa - kLWA - (RIf.LWAr - RIf.F63r) + kLWA,
                                       .F125r = Lwa - kLWA - (RIf.LWAr - RIf.F125r) + kLWA,
                                       .F250r = Lwa - kLWA - (RIf.LWAr - RIf.F250r) + kLWA,
                                       .F500r = Lwa - kLWA - (RIf.LWAr - RIf.F500r) + kLWA,
                                       .F1000r = Lwa - kLWA - (RIf.LWAr - RIf.F1000r) + kLWA,
                                       .F2000r = Lwa - kLWA - (RIf.LWAr - RIf.F2000r) + kLWA,
                                       .F4000r = Lwa - kLWA - (RIf.LWAr - RIf.F4000r) + kLWA,
                                       .F8000r = Lwa - kLWA - (RIf.LWAr - RIf.F8000r) + kLWA}
            End If
        End If

    End Function

    ''' <summary>
    ''' Calcula el caudal para un LWA solo para ZA, passing two functions as a delegate, Func(Of double,double)
    ''' Es para hacerlo con LWADouble
    ''' </summary>
    ''' <param name="Lwa">LWA solicitado para pasar a V</param>
    ''' <param name="kV">k de corrección por V, ver hoja Ruido excel</param>
    ''' <param name="kLWA">kLWA de corrección por V, ver hoja Ruido excel</param>
    Public Function CalculoVconLWAenZA(ByVal ndifusor As String, ByVal vias As String, ByVal dk As String, ByVal Lwa As Integer, ByVal kV As Double, ByVal kLWA As Double) As Integer
        ' Bisection over flows from 1 to 251 for the flow whose combined level from LWADouble
        ' equals Lwa; the lower bound moves up while the computed level is below the target,
        ' otherwise the upper bound moves down.
        Dim vMinimo, vMaximo As Double
        Dim LWADoub As Double
        Dim vMedio As Double
        CalculoVconLWAenZA = 0

        ' The delegate fixes every argument but the flow, so the loop varies only v.
        Dim myDelegate As Func(Of Double, Double) = Function(x) LWADouble(ndifusor, vias, dk, x, kV, kLWA)
        vMinimo = 1
        vMaximo = 251
        For i = 1 To 15 Step 1
            vMedio = (vMinimo + vMaximo) / 2 ' punto medio
            LWADoub = myDelegate(vMedio) - Lwa
            ' The gap between midpoint and upper bound is 250 / 2^i on iteration i, so it first
            ' drops below 0.1 on iteration 12 (about 0.061) and the rounded midpoint is returned.
            ' If every tested flow gives a level above the target the result approaches 1; if
            ' every one is below, it approaches 251.
            If (Math.Abs(vMedio - vMaximo) < 0.1) Then
                Return Math.Round(vMedio)
            ElseIf (LWADoub < 0) Then
                vMinimo = vMedio
            Else
                vMaximo = vMedio
            End If
        Next
    End Function

    Public Function LWADouble(ByVal ndifusor As String, ByVal vias As String, ByVal dk As String, ByVal v As Double, ByVal kV As Double, ByVal kLWA As Double) As Double
        ' Coefficients come from the instance's DIFUSOR and Compuerta, and the Z and A levels are
        ' summed on an energy basis, 10 * log10(10^(a/10) + 10^(b/10)). Example: both sides at 40
        ' dB give about 43.01, rounded to 43.
        Dim DC As AudixCoeDTO = Me.Coe(DIFUSOR, "Z", Compuerta), DG As AudixCoeDTO = Me.Coe(DIFUSOR, "A", Compuerta)
        Return calGen.miRedondeo(10.0 * Math.Log10(10 ^ ((DC.B1 + DC.A1 * Math.Log(v / kV) + kLWA) / 10.0) + 10 ^ ((DG.B1 + DG.A1 * Math.Log(v / kV) + kLWA) / 10.0)), 0)
    End Function

    Public Function ceroFR(ByVal fr As Double) As Integer
        ' Negative values become zero; Math.Round uses banker's rounding by default, so 2.5 gives
        ' 2 and 3.5 gives 4.
        Return Math.Round(If(fr > 0, fr, 0))
    End Function

    Function difusorVias(ByVal difusor As String) As String
        ' Maps a diffuser number to its vias code; "55" and "61" give letter codes, the rest a
        ' count. Any other number returns Nothing.
        Select Case difusor
            Case "55" : Return "D0"
            Case "61" : Return "VD"
            Case "62" : Return "1"
            Case "63" : Return "2"
            Case "64" : Return "1"
            Case "65" : Return "2"
            Case "66" : Return "3"
            Case "67" : Return "4"
            Case "68" : Return "1"
            Case "69" : Return "2"
            Case Else
                Return Nothing
        End Select
    End Function
    Function difusorModelo(ByVal difusor As String) As String
        ' Family for each diffuser number, joined with difusorVias into CODIGO_GRID; unknown
        ' numbers return Nothing.
        Select Case difusor
            Case "55", "61" : Return "ADSA"
            Case "62", "63" : Return "ADSC"
            Case "64", "65", "66", "67" : Return "ADSX"
            Case "68", "69" : Return "ADSXW"
            Case Else
                Return Nothing
        End Select
    End Function

#End Region

End Class
End Namespace
