' Looks up piano noise spectra, attenuations and insertion losses in three XML tables that the
' constructor deserializes once into the protected fields. RuidosPianoST and RuidosPianoAB first
' try an exact noise row for model, air, noise type, pressure and velocity. Failing that, they
' interpolate between neighbouring grid rows on the logarithm of velocity and then of pressure.
' For the codes S or FD1 they then subtract a matching attenuation row band by band. Each lookup
' uses Single inside a Try, so a missing or ambiguous row, like any other exception, reaches the
' caller as Nothing rather than as an error.
Imports ZenvaLio.Reguladores.Core

Namespace Reguladores.RuidosPIANO.Services
Public Class PianoRuidosService
    Implements IPianoRuidosService

    ''' <summary>
    ''' Rows kept in file order; only buscaPerdidaInsercion reads them.
    ''' </summary>
    Protected _PerdidasInsercion As IEnumerable(Of PerdidaInsercionDTO)
    ''' <summary>
    ''' Noise rows as built by ChargeRuidos; the exact search, the corner search and the
    ''' interpolation bounds all read this one sequence.
    ''' </summary>
    Protected _Ruidos As IEnumerable(Of RuidoPianoDTO)
    ''' <summary>
    ''' Attenuation rows read only by buscaAtenuacion.
    ''' </summary>
    Protected _Atenuaciones As IEnumerable(Of AtenuacionPianoDTO)

    ''' <summary>
    ''' Initialized inline, so it exists before the constructor body calls the Charge methods, which
    ''' pass each file name to its loadXML.
    ''' </summary>
    Protected _XMLService As IXMLService = New XMLService
    ''' <summary>
    ''' Used only to rebuild LWA after an attenuation has been subtracted.
    ''' </summary>
    Protected cGen As New calculo.clsGeneral

    ''' <summary>
    ''' The Charge methods have no Try, so a file that fails to load or deserialize makes New itself
    ''' throw.
    ''' </summary>
    Public Sub New()
        ChargeRuidos("ZenvaLio.RuidosPIANO.xml")
        ChargeAtenuaciones("ZenvaLio.AtenuacionesPIANO.xml")
        ChargePerdidasInsercion("ZenvaLio.PerdidasInsercionPIANO.xml")
    End Sub

    Public Function RuidosPianoST(nw As Integer, aire As String, ejecucion As String, p As Integer, v As Double) As RuidoPianoDTO Implements IPianoRuidosService.RuidosPianoST
        Try
            ' The copy is what the subtraction below changes, so the shared row in _Ruidos, which
            ' every later call reads, stays untouched.
            Dim ruido As RuidoPianoDTO = copiaRuido(buscaRuidoExacto(nw, aire, "ST", p, v))
            If IsNothing(ruido) Then ruido = buscaRuidoInterpolado(nw, aire, "ST", p, v)
            ' Only execution code S gets an attenuation, looked up with that same code; with no
            ' matching row the noise is returned unattenuated.
            If Not IsNothing(ruido) And ejecucion = "S" Then 'debemos comprobar con atenuacion
                Dim atenuacion As AtenuacionPianoDTO = buscaAtenuacion(nw, aire, ejecucion)
                If Not IsNothing(atenuacion) Then
                    ruido.O63 = ruido.O63 - atenuacion.O63
                    ruido.O125 = ruido.O125 - atenuacion.O125
                    ruido.O250 = ruido.O250 - atenuacion.O250
                    ruido.O500 = ruido.O500 - atenuacion.O500
                    ruido.O1000 = ruido.O1000 - atenuacion.O1000
                    ruido.O2000 = ruido.O2000 - atenuacion.O2000
                    ruido.O4000 = ruido.O4000 - atenuacion.O4000
                    ruido.O8000 = ruido.O8000 - atenuacion.O8000
                    ' LWA is rebuilt from the eight reduced bands by cGen.DBA rather than reduced
                    ' directly.
                    ruido.LWA = cGen.DBA(ruido.O63, ruido.O125, ruido.O250, ruido.O500, ruido.O1000, ruido.O2000, ruido.O4000, ruido.O8000)
                End If
            End If
            Return ruido
        Catch ex As Exception
            ' Any exception here, including one from DBA, ends as Nothing, the same as a lookup
            ' that finds no row.
            Return Nothing
        End Try
    End Function

    Public Function RuidosPianoAB(nw As Integer, aire As String, aislamiento As String, p As Integer, v As Double) As RuidoPianoDTO Implements IPianoRuidosService.RuidosPianoAB
        Try
            ' Same flow as RuidosPianoST, over the rows whose noise type is AB.
            Dim ruido As RuidoPianoDTO = copiaRuido(buscaRuidoExacto(nw, aire, "AB", p, v))
            If IsNothing(ruido) Then ruido = buscaRuidoInterpolado(nw, aire, "AB", p, v)
            ' Only insulation code FD1 subtracts an attenuation, searched by that code in the same
            ' table as the S rows.
            If Not IsNothing(ruido) And aislamiento = "FD1" Then 'debemos comprobar con aislamiento
                Dim atenuacion As AtenuacionPianoDTO = buscaAtenuacion(nw, aire, aislamiento)
                If Not IsNothing(atenuacion) Then
                    ruido.O63 = ruido.O63 - atenuacion.O63
                    ruido.O125 = ruido.O125 - atenuacion.O125
                    ruido.O250 = ruido.O250 - atenuacion.O250
                    ruido.O500 = ruido.O500 - atenuacion.O500
                    ruido.O1000 = ruido.O1000 - atenuacion.O1000
                    ruido.O2000 = ruido.O2000 - atenuacion.O2000
                    ruido.O4000 = ruido.O4000 - atenuacion.O4000
                    ruido.O8000 = ruido.O8000 - atenuacion.O8000
                    ruido.LWA = cGen.DBA(ruido.O63, ruido.O125, ruido.O250, ruido.O500, ruido.O1000, ruido.O2000, ruido.O4000, ruido.O8000)
                End If
            End If
            Return ruido
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function PerdidaInsercion(nw As Integer, aire As String, ejecucion As String) As PerdidaInsercionDTO Implements IPianoRuidosService.PerdidaInsercion
        Try
            ' Exact match only, with no interpolation and no attenuation.
            Return buscaPerdidaInsercion(nw, aire, ejecucion)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub ChargeRuidos(RuidosXMLFile As String)
        ' The Using closes the reader even if Deserialize throws, and the exception still reaches
        ' the caller.
        Using s As System.IO.StreamReader = New System.IO.StreamReader(_XMLService.loadXML(RuidosXMLFile))
            Dim ser As System.Xml.Serialization.XmlSerializer
            ser = New System.Xml.Serialization.XmlSerializer(GetType(RuidosPianoDTO(Of RuidoPianoDTO)))
            Dim Ruidos As RuidosPianoDTO(Of RuidoPianoDTO)
            ' OrderBy is deferred, so _Ruidos holds a query over the deserialized list that is
            ' sorted again on each enumeration; the lookups use Where, Single, Min and Max, whose
            ' results don't depend on that order.
            Ruidos = ser.Deserialize(s)
            ' Only the noise rows are sorted.
            _Ruidos = Ruidos.RuidosPianoList.OrderBy(Function(r) r.NW).ThenBy(Function(r) r.AIRE).ThenBy(Function(r) r.RUIDO).ThenBy(Function(r) r.v).ThenBy(Function(r) r.p)
        End Using
    End Sub

    Public Sub ChargePerdidasInsercion(PerdidasInsercionXMLFile As String)
        Using s As System.IO.StreamReader = New System.IO.StreamReader(_XMLService.loadXML(PerdidasInsercionXMLFile))
            Dim ser As System.Xml.Serialization.XmlSerializer
            ser = New System.Xml.Serialization.XmlSerializer(GetType(PerdidasInsercionDTO(Of PerdidaInsercionDTO)))
            Dim PerdidasInsercion As PerdidasInsercionDTO(Of PerdidaInsercionDTO)
            PerdidasInsercion = ser.Deserialize(s)
            _PerdidasInsercion = PerdidasInsercion.PerdidasInsercionPianoList
        End Using
    End Sub

    Public Sub ChargeAtenuaciones(AtenuacionesXMLFile As String)
        Using s As System.IO.StreamReader = New System.IO.StreamReader(_XMLService.loadXML(AtenuacionesXMLFile))
            Dim ser As System.Xml.Serialization.XmlSerializer
            ser = New System.Xml.Serialization.XmlSerializer(GetType(AtenuacionesPianoDTO(Of AtenuacionPianoDTO)))
            Dim Aislamientos As AtenuacionesPianoDTO(Of AtenuacionPianoDTO)
            Aislamientos = ser.Deserialize(s)
            ' Stored unsorted; buscaAtenuacion needs no order.
            _Atenuaciones = Aislamientos.AtenuacionesPianoList
        End Using
    End Sub

    ''' <summary>
    ''' Single throws on zero or several matches and the Catch returns Nothing, which is what sends
    ''' both callers to interpolation. The velocity test is exact Double equality.
    ''' </summary>
    Public Function buscaRuidoExacto(nw As Integer, aire As String, ruido As String, p As Integer, v As Double) As RuidoPianoDTO
        Try
            Dim sel = _Ruidos.Where(Function(x) x.NW.Equals(nw) And
                                                     x.AIRE.Equals(aire) And
                                                     x.RUIDO.Equals(ruido) And
                                                     x.p.Equals(p) And
                                                     x.v.Equals(v)).Single
            Return sel
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Interpolates along velocity at each of the two bracketing pressures, then along pressure
    ''' between those two results. All four corner rows must exist: a missing one makes interpol
    ''' return Nothing, and that Nothing carries through to the result.
    ''' </summary>
    Public Function buscaRuidoInterpolado(nw As Integer, aire As String, ruido As String, p As Integer, v As Double) As RuidoPianoDTO
        Try
            ' These objects are placeholders; each is replaced by a row or an interpol result
            ' before it is used.
            Dim ruidoP1V1 As New RuidoPianoDTO
            Dim ruidoP1V2 As New RuidoPianoDTO
            Dim ruidoP2V1 As New RuidoPianoDTO
            ' pMin holds the smallest pressure at or above p among the rows of this model, air
            ' and noise type, and pMax the largest at or below it; vMin and vMax likewise for
            ' velocity. If no row qualifies, Min or Max throws and the method returns Nothing,
            ' so a pressure or velocity outside the table gives no result.
            Dim filas = _Ruidos.Where(Function(x) x.NW.Equals(nw) And
                                                  x.AIRE.Equals(aire) And
                                                  x.RUIDO.Equals(ruido))
            Dim pMin As Integer = filas.Where(Function(x) x.p >= p).Min(Function(x) x.p)
            Dim pMax As Integer = filas.Where(Function(x) x.p <= p).Max(Function(x) x.p)
            ' The velocity bounds come from rows at every pressure, not just at pMax and pMin, so
            ' the corner lookups below succeed only when both pressures have those same
            ' velocities.
            Dim vMin As Double = filas.Where(Function(x) x.v >= v).Min(Function(x) x.v)
            Dim vMax As Double = filas.Where(Function(x) x.v <= v).Max(Function(x) x.v)

            ' Lower-pressure corners: ruido1Vmin sits at the lower velocity vMax and ruido1Vmax at
            ' the upper vMin, matching interpol's min/rMin and max/rMax pairing.
            Dim ruido1Vmin As RuidoPianoDTO = buscaUnRuido(nw, aire, ruido, pMax, vMax)
            Dim ruido1Vmax As RuidoPianoDTO = buscaUnRuido(nw, aire, ruido, pMax, vMin)
            ' When v is itself a table velocity both bounds coincide and the row is used as is, so
            ' interpol never gets two equal points.
            If vMax = vMin Then ruidoP1V2 = ruido1Vmin Else ruidoP1V2 = interpol(nw, aire, ruido, pMax, v, vMax, vMin, ruido1Vmin, ruido1Vmax, v)
            ' Same two corners at the upper pressure pMin.
            Dim ruido2Vmin As RuidoPianoDTO = buscaUnRuido(nw, aire, ruido, pMin, vMax)
            Dim ruido2Vmax As RuidoPianoDTO = buscaUnRuido(nw, aire, ruido, pMin, vMin)
            If vMax = vMin Then ruidoP2V1 = ruido2Vmin Else ruidoP2V1 = interpol(nw, aire, ruido, pMin, v, vMax, vMin, ruido2Vmin, ruido2Vmax, v)
            ' Second pass along pressure: ruidoP1V2 lies at the lower pressure pMax and ruidoP2V1
            ' at the upper pMin. The interpolated result is stamped with the requested p and v.
            If pMax = pMin Then ruidoP1V1 = ruidoP1V2 Else ruidoP1V1 = interpol(nw, aire, ruido, p, v, pMax, pMin, ruidoP1V2, ruidoP2V1, p)

            Return ruidoP1V1

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies every field so callers can change the result without touching the stored row.
    ''' </summary>
    Private Function copiaRuido(r As RuidoPianoDTO) As RuidoPianoDTO
        If IsNothing(r) Then Return Nothing
        Return New RuidoPianoDTO With {.NW = r.NW, .AIRE = r.AIRE, .RUIDO = r.RUIDO, .p = r.p, .v = r.v,
                                       .LWA = r.LWA, .O63 = r.O63, .O125 = r.O125, .O250 = r.O250,
                                       .O500 = r.O500, .O1000 = r.O1000, .O2000 = r.O2000,
                                       .O4000 = r.O4000, .O8000 = r.O8000}
    End Function

    ''' <summary>
    ''' Same match as buscaRuidoExacto, used for the interpolation corners, where a Nothing for a
    ''' missing corner is passed on to interpol.
    ''' </summary>
    Public Function buscaUnRuido(nw As Integer, aire As String, ruido As String, p As Integer, v As Double) As RuidoPianoDTO
        Try
            Dim sel = _Ruidos.Where(Function(x) x.NW.Equals(nw) And
                                                     x.AIRE.Equals(aire) And
                                                     x.RUIDO.Equals(ruido) And
                                                     x.p.Equals(p) And
                                                     x.v.Equals(v)).Single
            Return sel
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each band and LWA is interpolated linearly against the natural log of the coordinate. For
    ''' example, with min 1, max 4, O63 values 60 and 70 and valor 2, ln 2 lies halfway between ln 1
    ''' and ln 4, giving 65. The p and v arguments are only stamped on the result; valor is the
    ''' coordinate used, and it and both bounds must be positive for the logarithms to be finite.
    ''' </summary>
    Public Function interpol(nw As Integer, aire As String, ruido As String, p As Integer, v As Double, min As Double, max As Double, rMin As RuidoPianoDTO, rMax As RuidoPianoDTO, valor As Double) As RuidoPianoDTO
        'esta funcion interpola entre 2 ruidos
        Try

            Dim r As New RuidoPianoDTO
            With r
                .NW = nw
                .AIRE = aire
                .RUIDO = ruido
                .p = p
                .v = v
                ' LWA is interpolated like the bands, not recomputed from them.
                .LWA = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.LWA, rMax.LWA}).Interpolate(Math.Log(valor))
                .O63 = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.O63, rMax.O63}).Interpolate(Math.Log(valor))
                .O125 = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.O125, rMax.O125}).Interpolate(Math.Log(valor))
                .O250 = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.O250, rMax.O250}).Interpolate(Math.Log(valor))
                .O500 = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.O500, rMax.O500}).Interpolate(Math.Log(valor))
                .O1000 = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.O1000, rMax.O1000}).Interpolate(Math.Log(valor))
                .O2000 = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.O2000, rMax.O2000}).Interpolate(Math.Log(valor))
                .O4000 = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.O4000, rMax.O4000}).Interpolate(Math.Log(valor))
                .O8000 = MathNet.Numerics.Interpolate.Linear(New Collections.Generic.List(Of Double) From {Math.Log(min), Math.Log(max)}, New Collections.Generic.List(Of Double) From {rMin.O8000, rMax.O8000}).Interpolate(Math.Log(valor))
            End With
            Return r
        Catch ex As Exception
            ' A Nothing rMin or rMax fails on its first use and comes back from here as Nothing.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Matches the ATENUACION column against the code the caller passes, S or FD1 in this class. No
    ''' match, or several, gives Nothing, and the callers then skip the subtraction.
    ''' </summary>
    Public Function buscaAtenuacion(nw As Integer, aire As String, atenuacion As String) As AtenuacionPianoDTO
        Try
            Dim sel = _Atenuaciones.Where(Function(x) x.NW.Equals(nw) And
                                                     x.AIRE.Equals(aire) And
                                                     x.ATENUACION.Equals(atenuacion)).Single
            Return sel
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function buscaPerdidaInsercion(nw As Integer, aire As String, ejecucion As String) As PerdidaInsercionDTO
        'busca una SOLA perdida de insercion exacta, sin interpolar!
        Try
            ' The String.Equals tests are ordinal, so air and execution codes must match the XML
            ' exactly, case included. No match, or several, gives Nothing.
            Dim perd = _PerdidasInsercion.Where(Function(x) x.NW.Equals(nw) And
                                                             x.AIRE.Equals(aire) And
                                                             x.EJECUCION.Equals(ejecucion)).Single
            Return perd
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
End Namespace
