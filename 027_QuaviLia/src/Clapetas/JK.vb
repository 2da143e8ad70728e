' Builds the JK rows of dtModelos. The constructor loads the JK data set, the limits and two angle
' coefficient tables. misModelos then adds the code columns, copies the catalogue sizes matching
' the requested B and H filters into dtPatron, and turns each size into one candidate row. For
' each row, the first pair of known values among ANGULO, VSTIRN, APT and LWA chooses how the
' others are solved: either in closed form from the a and b of an angle segment, or by bisection
' over RuidosService results. Rows that pass lineaValida get a padded code, a description rebuilt
' from that code and a DC text, are counted in miConteo and passed to RowToObject; the rest are
' dropped.
Imports QuaviLia.Clapetas.Ruidos.DTOs

Namespace Clapetas
Public Class JK
    Inherits BaseKLP
    Implements IJK

    ''' <summary>
    ''' Every calculation path reads kGradosConducto or kGradosLibre, so both lists must be loaded
    ''' here. miConteo restarts at zero and afterwards counts only the rows accepted in unJKP.
    ''' </summary>
    Public Sub New()
        SLdata = New QuaviLia.datos.DatosClapetas("JK")
        Clapetas = SLdata.sacaDatos("MOD")
        iniLimites()
        kGradosConducto = kGradosConductoCarga()
        kGradosLibre = kGradosLibreCarga()
        miConteo = 0
    End Sub

    ''' <summary>
    ''' Must run once per dtModelos. adaptaTable adds the x columns that nuevalinea writes, so it
    ''' has to come first, and a second call would fail because DataTable.Columns.Add rejects a
    ''' duplicate column name.
    ''' </summary>
    Public Overrides Sub misModelos()
        adaptaTable() 'Para el Despiece
        creaPatron()
        llenaTIPOs()
    End Sub


    Private Sub creaPatron()
        ' Crea la tabla de posibles modelos a fabricar con todos los parámetros posibles para luego ir probando 
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("B", GetType(Integer))
        dtPatron.Columns.Add("H", GetType(Integer))
        dtPatron.AcceptChanges()
        Dim filtro As String = "TIPO = 'JK'"

        ' miHx and miBx choose the comparison: 0 equals, 1 at most, 2 at least, and any other
        ' value adds nothing. A zero miH or miB leaves that dimension unfiltered. Example: miH =
        ' 400 with miHx = 1 gives TIPO = 'JK' AND H <= 400.
        If miH <> 0 Then
            Select Case miHx
                Case 0 : filtro &= " AND H = " & miH
                Case 1 : filtro &= " AND H <= " & miH
                Case 2 : filtro &= " AND H >= " & miH
            End Select
        End If
        If miB <> 0 Then
            Select Case miBx
                Case 0 : filtro &= " AND B = " & miB
                Case 1 : filtro &= " AND B <= " & miB
                Case 2 : filtro &= " AND B >= " & miB
            End Select
        End If

        ' Captura en patron las posibles dimensiones a fabricar con estas caracteristicas. El filtro lo rellena Usercontrol
        For Each drCl As DataRow In Clapetas.Tables(1).Select(filtro)
            ' Only the second table of the loaded data set is searched. With no match dtPatron
            ' stays empty and llenaTIPOs produces no rows.
            dtPatron.ImportRow(drCl)
        Next
    End Sub

    Public Sub llenaTIPOs()
        'Según todos los patrones los va rellenando en dtModelos
        For Each linea As DataRow In dtPatron.Rows
            unJKP(linea)
        Next
    End Sub

    ''' <summary>
    ''' Fills one candidate from a dtPatron size in a fixed order: defaults from nuevalinea, then
    ''' the real B and H written over the code width and height, then the solve for the OPCIONES
    ''' branch, then validation. Only valid rows enter dtModelos.
    ''' </summary>
    Private Sub unJKP(linea As DataRow)
        'Crea dtModelos
        Dim l = nuevalinea(dtModelos) 'Crea el modelo con todos los parámetros iniciales y coge de donde puede cualquier uxtra medida
        l("TIPO") = miTIPO
        l("H") = linea("H")
        l("B") = linea("B")
        l("xAnchura") = linea("B")
        l("xAltura") = linea("H")
        ' VSTIRN is derived from VZU before the solve, so a request given only by VZU can still
        ' reach the VSTIRN modes of CalculoPor.
        If l("VSTIRN") = 0 AndAlso Not l("VZU") = 0 Then
            l("VSTIRN") = calGen.VVarea(l("B") * l("H"), miVzu, 1)
        End If
        If l("OPCIONES") = "L" Then
            calculoJKLibre(l)
        Else
            calculoJKConducto(l)
        End If
        ' Back-fills VZU from the area and the final VSTIRN. If the solve left VSTIRN at -1 or 0,
        ' lineaValida rejects the row anyway.
        If l("VZU") = 0 Then
            l("VZU") = calGen.VVarea(l("B") * l("H"), l("VSTIRN"), 0)
        End If


        ' Code, description and DC text are built only for accepted rows. Descripcion reads back
        ' the code created just before it.
        If lineaValida(l) Then
            l("CODIGO") = CreaCodigo(l)
            l("TEXTO") = Descripcion(l("CODIGO"))
            l("DC_TEXTO") = TextoDC(l)

            dtModelos.Rows.Add(l)
            miConteo += 1
            RowToObject(l)
        End If
    End Sub

    ''' <summary>
    ''' Starts a row with the user inputs copied unchanged and AIRE defaulting to Z when empty. The
    ''' x code fields come from _xCodigo, which must hold at least 13 dash-separated parts or the
    ''' indexing throws.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim l As DataRow = addLin(dtModelos)
        l("TIPO") = miTIPO
        l("H") = 0
        l("B") = 0
        l("AIRE") = If(miAire = "", "Z", miAire)
        l("OPCIONES") = miOpciones
        l("ANGULO") = miAngulo
        l("VSTIRN") = miVSTIRN
        l("VLECK") = miVleck
        l("VZU") = miVzu
        l("LWA") = miLwa
        l("APT") = miAPT
        l("PRECIO") = 0
        l("PG") = ""
        Dim aCode = _xCodigo.Split("-")
        l("xTipo") = aCode(0)
        l("xEjecucion") = aCode(1)
        l("xAnchura") = aCode(2)
        l("xAltura") = aCode(3)
        l("xMaterial") = aCode(4)
        l("xEjecucióneje") = aCode(5)
        l("xLadoaccionamiento") = aCode(6)
        l("xServomotor") = aCode(7)
        l("xServomotorpos") = aCode(8)
        l("xCompuertapos") = aCode(9)
        l("xMarcomontaje") = aCode(10)
        l("xMarcoagujeros") = aCode(11)
        l("xInterruptor") = aCode(12)
        Return l
    End Function

    ''' <summary>
    ''' Picks the solve mode from the first pair, in this order, whose two values are both positive,
    ''' so any extra input gets overwritten. Example: ANGULO 30, VSTIRN 5 and APT 45 gives
    ''' GRADOS+VS, and APT is recomputed. With fewer than two positive values it returns an empty
    ''' string and no solve happens.
    ''' </summary>
    Public Function CalculoPor(l As DataRow) As String
        If l("ANGULO") > 0 And l("VSTIRN") > 0 Then
            Return "GRADOS+VS"
        ElseIf l("ANGULO") > 0 And l("APT") > 0 Then
            Return "GRADOS+APT"
        ElseIf l("ANGULO") > 0 And l("LWA") > 0 Then
            Return "GRADOS+LWA"
        ElseIf l("VSTIRN") > 0 And l("APT") > 0 Then
            Return "VS+APT"
        ElseIf l("VSTIRN") > 0 And l("LWA") > 0 Then
            Return "VS+LWA"
        ElseIf l("APT") > 0 And l("LWA") > 0 Then
            Return "APT+LWA"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Duct branch; all six modes of CalculoPor are handled. The spectrum columns are set only
    ''' where calLWA is called, which excludes GRADOS+LWA and VS+LWA.
    ''' </summary>
    Public Sub calculoJKConducto(ByRef l As DataRow)
        Dim comoCalculo As String = CalculoPor(l)
        Select Case comoCalculo

            Case "GRADOS+VS"
                ' The segment is the first whose Grados is at or above the rounded angle, so 30
                ' takes the 40 segment (a 0.2414, b 0.0842). Then APT = 0.6·a·V²·e^(b·angle): with
                ' V = 5 this gives 0.14484·25·12.50 ≈ 45.
                Dim grados As kAnguloDTO = KGradosConductoUno(l("ANGULO"))
                l("APT") = Math.Round(
                0.6 * grados.a * l("VSTIRN") ^ 2 * Math.Exp(grados.b * l("ANGULO")))
                ' -1 marks an impossible result. lineaValida treats APT at or below zero as
                ' invalid, so the row is dropped.
                If CInt(l("APT")) < 1 Then
                    l("APT") = -1
                    Exit Select
                Else
                    ' The area is B·H / 1,000,000, e.g. 400 × 400 gives 0.16. Only the first
                    ' LwaDTO of the list feeds the columns.
                    Dim ruidoLista As List(Of LwaDTO) = calLWA("JK", (l("B") * l("H")) / 1000000,
                                                         l("VSTIRN"), l("APT"))
                    l("F63str") = ruidoLista(0).F63
                    l("F125str") = ruidoLista(0).F125
                    l("F250str") = ruidoLista(0).F250
                    l("F500str") = ruidoLista(0).F500
                    l("F1000str") = ruidoLista(0).F1000
                    l("F2000str") = ruidoLista(0).F2000
                    l("F4000str") = ruidoLista(0).F4000
                    l("F8000str") = ruidoLista(0).F8000
                    l("LWA") = ruidoLista(0).Lwa
                End If

            Case "GRADOS+APT" 'Falta LWA
                Dim grados As kAnguloDTO = KGradosConductoUno(l("ANGULO"))
                ' Inverse of the GRADOS+VS formula, because 0.6 equals rho/2. Example: APT 45 at
                ' angle 30 gives √(90 / (1.2·0.2414·12.50)) ≈ 5.0.
                l("VSTIRN") = Math.Round(
                    Math.Sqrt((2 * l("APT")) / (rho * grados.a * Math.Exp(grados.b * l("ANGULO"))
                                                   )), 1)
                ' -1 flags a speed below the 0.1 lower limit, so validation drops the row.
                If CDbl(l("VSTIRN")) < 0.1 Then
                    l("VSTIRN") = -1
                    Exit Select
                Else
                    Dim ruidoLista As List(Of LwaDTO) = calLWA("JK", (l("B") * l("H")) / 1000000,
                                                         l("VSTIRN"), l("APT"))
                    l("F63str") = ruidoLista(0).F63
                    l("F125str") = ruidoLista(0).F125
                    l("F250str") = ruidoLista(0).F250
                    l("F500str") = ruidoLista(0).F500
                    l("F1000str") = ruidoLista(0).F1000
                    l("F2000str") = ruidoLista(0).F2000
                    l("F4000str") = ruidoLista(0).F4000
                    l("F8000str") = ruidoLista(0).F8000
                    l("LWA") = ruidoLista(0).Lwa
                End If

            Case "GRADOS+LWA"
                Dim grados As kAnguloDTO = KGradosConductoUno(l("ANGULO"))
                ' Bisection finds the VSTIRN whose APT, taken from this segment, yields the
                ' requested LWA. APT then follows from the same closed form.
                l("VSTIRN") = Math.Round(VstirnLwaGrados((l("B") * l("H")) / 1000000, CInt(l("LWA")),
                                        CInt(l("ANGULO")), grados), 1)
                l("APT") = Math.Round(
                0.6 * grados.a * l("VSTIRN") ^ 2 * Math.Exp(grados.b * l("ANGULO")))

            Case "VS+APT"
                ' The angle is solved across all segments by GradosVstirnApt rather than from one
                ' segment, because the segment is not known until the angle is.
                l("ANGULO") = Math.Round(CDec(GradosVstirnApt(l("VSTIRN"), l("APT"), kGradosConducto)))
                Dim ruidoLista As List(Of LwaDTO) = calLWA("JK", (l("B") * l("H")) / 1000000,
                                                l("VSTIRN"), l("APT"))
                l("F63str") = ruidoLista(0).F63
                l("F125str") = ruidoLista(0).F125
                l("F250str") = ruidoLista(0).F250
                l("F500str") = ruidoLista(0).F500
                l("F1000str") = ruidoLista(0).F1000
                l("F2000str") = ruidoLista(0).F2000
                l("F4000str") = ruidoLista(0).F4000
                l("F8000str") = ruidoLista(0).F8000
                l("LWA") = ruidoLista(0).Lwa

            Case "VS+LWA"
                ' Bisection over APT from 1 to 1001 for the given VSTIRN and target LWA; the angle
                ' then follows from VSTIRN and APT.
                l("APT") = Math.Round(AptVstirnLwa((l("B") * l("H")) / 1000000, CInt(l("LWA")),
                                        CDbl(l("VSTIRN")), 1, 1001, 0.1), 0)
                l("ANGULO") = Math.Round(CDec(GradosVstirnApt(l("VSTIRN"), l("APT"), kGradosConducto)))

            Case "APT+LWA"
                ' Bisection over VSTIRN for the given APT and target LWA. If the search fails it
                ' returns 0, and lineaValida then rejects the row.
                l("VSTIRN") = Math.Round(VstirnLwaApt((l("B") * l("H")) / 1000000, CInt(l("LWA")),
                                                    CInt(l("APT"))), 1)
                l("ANGULO") = Math.Round(CDec(GradosVstirnApt(l("VSTIRN"), l("APT"), kGradosConducto)))
        End Select
    End Sub

    ''' <summary>
    ''' Branch for OPCIONES = L. It uses the kGradosLibre table and handles only three modes; any
    ''' other pair leaves the inputs as they are.
    ''' </summary>
    Public Sub calculoJKLibre(ByRef l As DataRow)
        Dim comoCalculo As String = CalculoPor(l)
        Select Case comoCalculo
            Case "GRADOS+VS"
                Dim grados As kAnguloDTO = KGradosLibreUno(l("ANGULO"))
                l("APT") = Math.Round(
                0.6 * grados.a * l("VSTIRN") ^ 2 * Math.Exp(grados.b * l("ANGULO")))

            Case "GRADOS+APT"
                Dim grados As kAnguloDTO = KGradosLibreUno(l("ANGULO"))
                l("VSTIRN") = Math.Round(
                    Math.Sqrt((2 * l("APT")) / (rho * grados.a * Math.Exp(grados.b * l("ANGULO"))
                                                   )), 1)

            Case "VS+APT"
                l("ANGULO") = Math.Round(CDec(GradosVstirnApt(l("VSTIRN"), l("APT"), kGradosLibre)))
        End Select

        ' LWA and the spectrum are zeroed in every case, so a requested LWA is discarded.
        ' lineaValida does not require LWA for L rows, and zero passes the LWA range check.
        l("F63str") = 0
        l("F125str") = 0
        l("F250str") = 0
        l("F500str") = 0
        l("F1000str") = 0
        l("F2000str") = 0
        l("F4000str") = 0
        l("F8000str") = 0
        l("LWA") = 0


    End Sub

    ''' <summary>
    ''' The 0.6 in the APT formulas equals rho/2, which keeps the forward and inverse formulas
    ''' consistent.
    ''' </summary>
    Private Const rho As Double = 1.2

    ''' <summary>
    ''' Candidate sizes filled by creaPatron and read by llenaTIPOs.
    ''' </summary>
    Protected dtPatron As DataTable
    ''' <summary>
    ''' Tries the segments in list order, solving angle = ln(2·APT / (a·V²·rho)) / b, and keeps the
    ''' first result not above that segment's Grados. Example with V 5 and APT 45: segment 20 gives
    ''' about 31, which is too high; segment 40 gives about 30 and the loop stops. If no segment
    ''' fits, the last segment's result is returned; assigning it to Integer rounds it.
    ''' </summary>
    Public Function GradosVstirnApt(ByVal Vstirm As Double, ByVal Apt As Integer,
                                    kGrados As List(Of kAnguloDTO)) As Integer
        Dim gradosFinales As Integer = 0
        For Each grados In kGrados
            gradosFinales = Math.Log(2 * Apt / (grados.a * Vstirm ^ 2 * rho)) / grados.b
            If gradosFinales <= grados.Grados Then Exit For
        Next
        Return gradosFinales
    End Function

    Public Function VstirnLwaApt(ByVal s As Double, ByVal lwa As Integer, ByVal ap As Integer,
                                 Optional ByVal Vmin As Double = 0.1, Optional ByVal Vmax As Double = 20.1,
                                 Optional ByVal precision As Double = 0.01, Optional ByVal iter As Integer = 15) _
        As Double
        Dim returnV As Double = 0
        Dim lwa2 As Double
        Dim min As Double = Vmin
        Dim max As Double = Vmax

        ' Each pass halves [min, max]. Because computed LWA is assumed to rise with speed, a
        ' result below the target moves min up. With the defaults, mid comes within 0.01 of max on
        ' pass 11; if iter runs out first, 0 is returned.
        For i As Integer = 1 To iter
            Dim mid As Double = (min + max) / 2
            lwa2 = LWADouble("JK", s, mid, ap) - lwa
            ' The stop test runs after LWADouble, so the final pass still queries the service.
            If Math.Abs(mid - max) < precision Then
                returnV = mid
                Exit For
            End If
            If lwa2 < 0 Then
                min = mid
            Else
                max = mid
            End If
        Next


        Return returnV
    End Function

    Public Function VstirnLwaGrados(ByVal s As Double, ByVal lwa As Integer, ByVal grados As Integer,
                                    ByVal k As kAnguloDTO, Optional ByVal Vmin As Double = 0.1,
                                    Optional ByVal Vmax As Double = 20.1, Optional ByVal precision As Double = 0.01,
                                    Optional ByVal iter As Integer = 15) As Double
        Dim returnV As Double = 0
        Dim lwa2 As Double
        Dim min As Double = Vmin
        Dim max As Double = Vmax

        For i As Integer = 1 To iter
            Dim mid As Double = (min + max) / 2
            ' Each trial speed gets the APT implied by the fixed angle segment before its LWA is
            ' computed, which ties speed and APT together in the search.
            Dim ap As Double = 0.6 * k.a * mid ^ 2 * Math.Exp(k.b * grados)
            lwa2 = LWADouble("JK", s, mid, ap) - lwa
            ' Same bisection and stopping rule as VstirnLwaApt, returning 0 when iter runs out.
            If Math.Abs(mid - max) < precision Then
                returnV = mid
                Exit For
            End If
            If lwa2 < 0 Then
                min = mid
            Else
                max = mid
            End If
        Next


        Return returnV
    End Function

    Public Function AptVstirnLwa(ByVal s As Double, ByVal lwa As Integer, ByVal Vstirn As Double,
                                 Optional Aptmin As Double = 1, Optional Aptmax As Double = 1001,
                                 Optional precision As Double = 0.1, Optional iter As Integer = 15) _
        As Double
        Dim returnV As Double = 0 ' Valor que se devolvería si no se encuentra el resultado en las iteraciones
        Dim resultLwa As Double ' Almacena el valor del Lwa calculado en cada iteración
        Dim min As Double = Aptmin ' Valor mínimo inicial para la búsqueda
        Dim max As Double = Aptmax ' Valor máximo inicial para la búsqueda

        ' With the range 1 to 1001 and precision 0.1, the search stops on pass 14 (1000/2^14 <
        ' 0.1), inside the 15 passes allowed.
        For i As Integer = 1 To iter ' Realiza un número fijo de iteraciones para encontrar una aproximación
            Dim mid As Double = (min + max) / 2 ' Calcula el punto medio entre los valores mínimo y máximo
            resultLwa = LWADouble("JK", s, Vstirn, mid) - lwa ' Calcula la diferencia entre el Lwa calculado y el Lwa objetivo en el punto medio
            If Math.Abs(mid - max) < precision Then ' Si la diferencia entre el valor medio y el valor máximo es menor que la precisión deseada...
                returnV = mid ' Asigna el valor medio como resultado
                Exit For
            End If
            If resultLwa < 0 Then ' Si el Lwa calculado es menor que el objetivo, ajusta el valor mínimo
                min = mid ' Actualiza el mínimo con el valor medio
            Else ' De lo contrario, ajusta el valor máximo
                max = mid ' Actualiza el máximo con el valor medio
            End If
        Next

        Return returnV ' Devuelve el valor aproximado de apertura (APT) encontrado
    End Function


    ''' <summary>
    ''' Duct coefficient segments in ascending Grados. GradosVstirnApt and KGradosConductoUno depend
    ''' on that order.
    ''' </summary>
    Protected kGradosConducto As List(Of kAnguloDTO)

    ''' <summary>
    ''' Each entry covers angles up to its Grados, with a and b used in APT = 0.6·a·V²·e^(b·angle).
    ''' </summary>
    Public Function kGradosConductoCarga() As List(Of kAnguloDTO)
        Dim kgrados As List(Of kAnguloDTO) = (New List(Of kAnguloDTO) From {
            New kAnguloDTO With {.Grados = 20, .a = 0.3, .b = 0.0733},
            New kAnguloDTO With {.Grados = 40, .a = 0.2414, .b = 0.0842},
            New kAnguloDTO With {.Grados = 60, .a = 0.0238, .b = 0.1421},
            New kAnguloDTO With {.Grados = 80, .a = 0.0023, .b = 0.1812}
        }).ToList
        Return kgrados
    End Function

    Public Function KGradosConductoUno(grados As Double) As kAnguloDTO
        ' CInt rounds the angle first, so 20.4 uses the 20 segment and 20.6 the 40 segment. Angles
        ' above 80 give Nothing.
        Return kGradosConducto.FirstOrDefault(Function(grad) grad.Grados >= CInt(grados))
    End Function


    Protected kGradosLibre As List(Of kAnguloDTO)

    ''' <summary>
    ''' Same form for OPCIONES = L, with 10-degree segments from 20 to 80.
    ''' </summary>
    Public Function kGradosLibreCarga() As List(Of kAnguloDTO)
        Dim kgrados As List(Of kAnguloDTO) = (New List(Of kAnguloDTO) From {
            New kAnguloDTO With {.Grados = 20, .a = 1.2492, .b = 0.0272},
            New kAnguloDTO With {.Grados = 30, .a = 1.3118, .b = 0.0248},
            New kAnguloDTO With {.Grados = 40, .a = 0.055, .b = 0.1305},
            New kAnguloDTO With {.Grados = 50, .a = 0.6257, .b = 0.0697},
            New kAnguloDTO With {.Grados = 60, .a = 0.0798, .b = 0.1109},
            New kAnguloDTO With {.Grados = 70, .a = 0.0017, .b = 0.1746},
            New kAnguloDTO With {.Grados = 80, .a = 0.0091, .b = 0.151}
        }).ToList
        Return kgrados
    End Function

    Public Function KGradosLibreUno(grados As Double) As kAnguloDTO
        Return kGradosLibre.FirstOrDefault(Function(grad) grad.Grados >= CInt(grados))
    End Function

    ''' <summary>
    ''' Runs the noise service once for an area, speed and APT and returns its whole list. APT is
    ''' passed as an Integer.
    ''' </summary>
    Public Function calLWA(ByVal modelo As String, ByVal area As Double, ByVal v As Double,
                           ByVal Apt As Integer) As List(Of LwaDTO)
        Dim ruidos As New RuidosService With {
.Modelo = modelo,
.Area = area,
.Vs = v,
.Apt = Apt
}

        DirectCast(ruidos, IRuidosService).Lw()
        Return DirectCast(ruidos, IRuidosService).Lws
    End Function

    ''' <summary>
    ''' Same service call, used inside the bisections, returning only the Lwa of the entry whose Id
    ''' is ST. First throws if no such entry exists.
    ''' </summary>
    Public Function LWADouble(ByVal modelo As String, ByVal area As Double, ByVal v As Double,
                              ByVal Apt As Double) As Double
        Dim ruidos As New RuidosService With {
              .Modelo = modelo,
              .Area = area,
              .Vs = v,
              .Apt = Apt
              }

        DirectCast(ruidos, IRuidosService).Lw()
        Return DirectCast(ruidos, IRuidosService).Lws.First(Function(x) x.Id.Equals("ST")).Lwa
    End Function

    ''' <summary>
    ''' Bounds stored as {min, max} pairs and read by lineaValida: VZU 10–100000, VSTIRN 0.1–20,
    ''' VLECK 100–7000, APT 1–1000, LWA 1–90.
    ''' </summary>
    Public Sub iniLimites()
        Dim limites(1) As Integer
        limites(0) = 10
        limites(1) = 100000
        VZULim = limites

        Dim stirnlim(1) As Double
        stirnlim(0) = 0.1
        stirnlim(1) = 20
        VSTIRNLim = stirnlim

        Dim limites3(1) As Integer
        limites3(0) = 100
        limites3(1) = 7000
        VLECKLim = limites3

        Dim limitesApt(1) As Integer
        limitesApt(0) = 1
        limitesApt(1) = 1000
        AptLim = limitesApt

        Dim limitesLwa(1) As Integer
        limitesLwa(0) = 1
        limitesLwa(1) = 90
        LwaLim = limitesLwa

        Dim KGradlimi(1) As Double
    End Sub
    ''' <summary>
    ''' Any exception, including a failed conversion of a row value, means the row is rejected.
    ''' </summary>
    Protected Overrides Function lineaValida(ByVal l As DataRow) As Boolean
        Try
            If Not revisaLineaNumeros(l) Then Throw New Exception
            ' L rows need positive VSTIRN, VZU and APT and a non-negative angle. Other rows also
            ' need a positive LWA; L rows could not meet that, since calculoJKLibre sets LWA to
            ' zero.
            If l("OPCIONES") = "L" Then
                If l("ANGULO") < 0 Or l("VSTIRN") <= 0 Or l("VZU") <= 0 Or l("APT") <= 0 Then Throw _
                    New Exception
            Else
                If l("ANGULO") < 0 Or l("VSTIRN") <= 0 Or l("VZU") <= 0 Or l("APT") <= 0 _
                    Or l("LWA") <= 0 Then _
                    Throw New Exception
            End If

            ' Small positive values are raised to 5 and 15 before the range checks, and the row
            ' keeps the raised value even if a later check rejects it.
            If l("APT") > 0 And l("APT") < 5 Then l("APT") = 5
            If l("LWA") > 0 And l("LWA") < 15 Then l("LWA") = 15

            ' A zero value skips the lower bound, but the upper bound always applies; for example
            ' VSTIRN 25 exceeds 20 and the row is rejected.
            If (l("VSTIRN") <> 0 AndAlso l("VSTIRN") < VSTIRNLim(0)) Or l("VSTIRN") > VSTIRNLim(1) Then _
                Throw _
                New Exception
            If (l("VLECK") <> 0 AndAlso l("VLECK") < VLECKLim(0)) Or l("VLECK") > VLECKLim(1) Then Throw _
                New Exception
            If (l("VZU") <> 0 AndAlso l("VZU") < VZULim(0)) Or l("VZU") > VZULim(1) Then Throw New Exception
            If (l("APT") <> 0 AndAlso l("APT") < AptLim(0)) Or l("APT") > AptLim(1) Then Throw New Exception
            If (l("LWA") <> 0 AndAlso l("LWA") < LwaLim(0)) Or l("LWA") > LwaLim(1) Then Throw New Exception
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A new array is built on each read, with 0 as the first entry.
    ''' </summary>
    Public ReadOnly Property Bases As String() Implements IJK.Bases
        Get
            Bases = {"0", "201", "225", "252", "318", "357", "400", "449", "503", "565", "634", "711", "797",
"894", "1003", "1125", "1262", "1416", "1588", "1781", "1998"}
        End Get
    End Property

    Public ReadOnly Property Alturas As String() Implements IJK.Alturas
        Get
            ' Same values as Bases except 318.
            Alturas = {"0", "201", "225", "252", "357", "400", "449", "503", "565", "634", "711", "797",
"894", "1003", "1125", "1262", "1416", "1588", "1781", "1998"}
        End Get
    End Property

    ''' <summary>
    ''' Columns for the 13 code parts, written by nuevalinea and read by CreaCodigo.
    ''' </summary>
    Private Sub adaptaTable()
        dtModelos.Columns.Add("xTipo", Type.GetType("System.String"))
        dtModelos.Columns.Add("xEjecucion", Type.GetType("System.String"))
        dtModelos.Columns.Add("xAnchura", Type.GetType("System.String"))
        dtModelos.Columns.Add("xAltura", Type.GetType("System.String"))
        dtModelos.Columns.Add("xMaterial", Type.GetType("System.String"))
        dtModelos.Columns.Add("xEjecucióneje", Type.GetType("System.String"))
        dtModelos.Columns.Add("xLadoaccionamiento", Type.GetType("System.String"))
        dtModelos.Columns.Add("xServomotor", Type.GetType("System.String"))
        dtModelos.Columns.Add("xServomotorpos", Type.GetType("System.String"))
        dtModelos.Columns.Add("xCompuertapos", Type.GetType("System.String"))
        dtModelos.Columns.Add("xMarcomontaje", Type.GetType("System.String"))
        dtModelos.Columns.Add("xMarcoagujeros", Type.GetType("System.String"))
        dtModelos.Columns.Add("xInterruptor", Type.GetType("System.String"))
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Width and height are padded to four digits, e.g. B 400 gives 0400, so those fields keep a
    ''' fixed width. The other parts are used as stored.
    ''' </summary>
    Protected Function CreaCodigo(ByVal l As DataRow) As String
        Return String _
            .Format(
                "{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", l("xTipo"), l("xEjecucion"),
                l("xAnchura").ToString.Trim.PadLeft(4, "0"c), l("xAltura").ToString.Trim.PadLeft(4, "0"c),
                l("xMaterial"), l("xEjecucióneje"), l("xLadoaccionamiento"), l("xServomotor"),
                l("xServomotorpos"), l("xCompuertapos"), l("xMarcomontaje"), l("xMarcoagujeros"), l("xInterruptor"))
    End Function

    ''' <summary>
    ''' The angle line appears only when ANGULO is above zero, with [GRADOS] replaced by it. The
    ''' second text is looked up by OPCIONES.
    ''' </summary>
    Protected Function TextoDC(ByVal l As DataRow) As String
        Return String.Format("{0}{1}", If(CDbl(l("ANGULO")) > 0,
                                          oTxt("DC_GRADOS", "--").Replace("[GRADOS]", l("ANGULO")) & vbNewLine, ""),
                             oTxt("DC_CONEXION", l("OPCIONES")))
    End Function


    ''' <summary>
    ''' Splits a code from CreaCodigo back into its 13 parts and looks up a text for each. CInt
    ''' turns a padded 0400 back into 400 for the [B] and [H] placeholders.
    ''' </summary>
    Public Overrides Function Descripcion(codigo As String) As String
        Dim aCod() As String = codigo.Split("-")
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11} | {12}",
                             oTxt("TIPO", aCod(0)), oTxt("EJECUCION", aCod(1)),
                             oTxt("ANCHO", "--").Replace("[B]", CInt(aCod(2))),
                             oTxt("ALTURA", "--").Replace("[H]", CInt(aCod(3))), oTxt("MATERIAL", aCod(4)),
                             oTxt("EJECUCIONEJE", aCod(5)),
                             oTxt("LADOACCIONAMIENTO", aCod(6)), oTxt("SERVOMOTOR", aCod(7)),
                             oTxt("SERVOMOTORPOS", aCod(8)), oTxt("COMPUERTAPOS", aCod(9)),
                             oTxt("MARCOMONTAJE", aCod(10)),
                             oTxt("MARCOAGUJEROS", aCod(11)), oTxt("INTERRUPTOR", aCod(12)))
    End Function

End Class
End Namespace
