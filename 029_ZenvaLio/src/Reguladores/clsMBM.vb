' Picks and sizes regulators of one model. llenaPatron takes the diameters to check from the
' second table of the model data set. unaMB then looks each diameter up in the flow-noise and
' radiated-noise tables, at the requested VZU or VK and at the requested AP, interpolating between
' neighbouring tabulated points where there is no exact row. A diameter is kept only if its noise
' and VK stay within the limits set by the caller. Kept diameters go to dtModelos and to the
' objMBM list. The caller sets the write-only properties, then calls Iniciame and llenaModelos,
' then reads getModelos, GetMBM and Contador.
Imports ZenvaLio.calculo
Imports ZenvaLio.datos

Namespace Reguladores
    Public Class clsMBM
        Implements Reguladores.IMBM

        ''' <summary>
        ''' Field initializers run before the constructor body, so SLdata can already be used inside
        ''' New.
        ''' </summary>
        Protected calGen As New ZenvaLio.calculo.clsGeneral
        Protected SLdata As New ZenvaLio.datos.clsDatosMB
        ''' <summary>
        ''' Candidate model and diameter pairs: llenaPatron fills this table and llenaModelos reads
        ''' it, one row per diameter to evaluate.
        ''' </summary>
        Dim dtPatron As DataTable
        ''' <summary>
        ''' Result table that llenaModelos fills. Its schema is built once in creaModelos, and
        ''' Iniciame empties its rows.
        ''' </summary>
        Dim dtModelos As DataTable
        ''' <summary>
        ''' The empty DataSets created here are replaced in New by the ones SLdata returns. Every
        ''' lookup below reads only Tables(1) of each set.
        ''' </summary>
        Dim reguladores As New DataSet
        Dim ruidoflujo As New DataSet
        Dim ruidoradiado As New DataSet


        ''' <summary>
        ''' Number of rows unaMB has accepted since the last Iniciame, exposed through Contador.
        ''' </summary>
        Dim miConteo As Integer
        Dim miTotal As Integer
        Dim miMensaje As String
        Dim miModelo As String
        Dim miMotor As String = ""
        Dim miDS As String
        Dim miZsq As String
        Dim miAire As String
        Dim miDiametro As Integer
        Dim miDiametroX As Integer
        ''' <summary>
        ''' A nonzero VZU makes unaMB search by VZU; when it is 0, the search uses miVk instead.
        ''' </summary>
        Dim miVzu As Integer
        Dim miVk As Double
        Dim miAP As Double
        Dim miLwaAB As Double
        Dim miLwaST As Double
        ''' <summary>
        ''' Inclusive VK range: index 0 is the lower bound and index 1 the upper bound. It must hold
        ''' at least two entries before llenaModelos runs.
        ''' </summary>
        Dim limVk() As Integer
        ''' <summary>
        ''' Text table, reloaded whenever Idioma changes; busTexto reads it.
        ''' </summary>
        Dim _textos As New DataTable

        ''' <summary>
        ''' Language used until Idioma is set. New loads the texts for this value.
        ''' </summary>
        Private _lengua As String = "EN"

        ''' <summary>
        ''' Object form of each accepted row, filled by RowToObject in the same order as dtModelos.
        ''' </summary>
        Dim _listMBM As New List(Of objMBM)


#Region "Propiedades"
        WriteOnly Property Idioma As String Implements IMBM.Idioma
            Set(value As String)
                _lengua = value
                ' Falls back to the "EN" texts when the chosen language returns no rows, so
                ' _textos is never left as an empty set of texts for an unknown language code.
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property

        ReadOnly Property Mensaje() As String Implements IMBM.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        ReadOnly Property Contador() As Integer Implements IMBM.Contador
            Get
                Return miConteo
            End Get
        End Property

        ReadOnly Property Total() As Integer Implements IMBM.Total
            Get
                Return miTotal
            End Get
        End Property

        WriteOnly Property Modelo() As String Implements IMBM.Modelo
            Set(ByVal value As String)
                miModelo = value
            End Set
        End Property

        WriteOnly Property Motor As String Implements IMBM.Motor
            Set(value As String)
                miMotor = value
            End Set
        End Property

        WriteOnly Property DS() As String Implements IMBM.DS
            Set(ByVal value As String)
                miDS = value
            End Set
        End Property

        WriteOnly Property ZSQ() As String Implements IMBM.ZSQ
            Set(ByVal value As String)
                miZsq = value
            End Set
        End Property

        WriteOnly Property Aire() As String Implements IMBM.Aire
            Set(ByVal value As String)
                miAire = value
            End Set
        End Property

        WriteOnly Property DiametroX() As Integer Implements IMBM.DiametroX
            Set(ByVal value As Integer)
                miDiametroX = value
            End Set
        End Property

        WriteOnly Property Diametro() As Integer Implements IMBM.Diametro
            Set(ByVal value As Integer)
                miDiametro = value
            End Set
        End Property

        WriteOnly Property VZU() As Integer Implements IMBM.VZU
            Set(ByVal value As Integer)
                miVzu = value
            End Set
        End Property

        WriteOnly Property VK() As Double Implements IMBM.VK
            Set(ByVal value As Double)
                miVk = value
            End Set
        End Property

        WriteOnly Property limitesVk As Integer() Implements IMBM.limitesVk
            Set(value As Integer())
                limVk = value
            End Set
        End Property

        WriteOnly Property AP() As Double Implements IMBM.AP
            Set(ByVal value As Double)
                miAP = value
            End Set
        End Property

        WriteOnly Property LwaAB() As Double Implements IMBM.LwaAB
            Set(ByVal value As Double)
                miLwaAB = value
            End Set
        End Property

        WriteOnly Property LwaST() As Double Implements IMBM.LwaST
            Set(ByVal value As Double)
                miLwaST = value
            End Set
        End Property

        Function getModelos() As DataTable Implements IMBM.getModelos
            ' Returns the field itself, so the rows a caller holds are cleared by the next
            ' Iniciame.
            Return dtModelos
        End Function

        ReadOnly Property GetMBM As List(Of objMBM) Implements IMBM.GetMBM
            Get
                ' Like getModelos, this exposes the live list, which Iniciame clears.
                Return _listMBM
            End Get
        End Property

#End Region

        Sub New()
            dtModelos = New DataTable
            dtPatron = New DataTable
            ' The three data sets load once per instance. Later Iniciame calls only re-filter them
            ' and never reload.
            reguladores = SLdata.sacaModelos
            ruidoflujo = SLdata.sacaRuidoFlujo
            ruidoradiado = SLdata.sacaRuidoRadiado
            ' Same language fallback as the Idioma setter, applied to the default language.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            ' Both schemas have to exist before Iniciame or llenaModelos add rows to them.
            creaPatron()
            creaModelos()
        End Sub

#Region "Públicos"
        ''' <summary>
        ''' dtPatron, dtModelos, GetMBM and the counter start afresh, so a second Iniciame holds
        ''' only its own diameters.
        ''' </summary>
        Sub Iniciame() Implements IMBM.Iniciame
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listMBM.Clear()
            ' llenaPatron reads miModelo, miDiametro and miDiametroX, so those properties must be
            ' set before Iniciame is called.
            llenaPatron()
            miConteo = 0
        End Sub

        Sub llenaModelos() Implements IMBM.llenaModelos
            ' Each candidate diameter is evaluated on its own with the same VZU and VK. Calling
            ' this twice without an Iniciame in between adds every accepted row and count a second
            ' time.
            For Each row As DataRow In dtPatron.Rows
                unaMB(row, miVzu, miVk)
            Next
        End Sub
#End Region

#Region "Generales"
        ''' <summary>
        ''' Holds only the two columns that unaMB copies into each result row.
        ''' </summary>
        Private Sub creaPatron()
            With dtPatron
                .TableName = "PATRON"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("D", GetType(Integer))
                .AcceptChanges()
            End With
        End Sub

        ''' <summary>
        ''' The column order and names here must match what nuevalinea presets and what RowToObject
        ''' reads back.
        ''' </summary>
        Private Sub creaModelos()
            dtModelos.TableName = "REGULADORES"
            With dtModelos.Columns
                .Add("MODELO", GetType(String))
                .Add("D", GetType(Integer))
                .Add("AREA", GetType(Double))
                .Add("AP", GetType(Double))
                .Add("VK", GetType(Double))
                .Add("Vs", GetType(Double))
                .Add("VZU", GetType(Double))
                .Add("VZUmin", GetType(Double))
                .Add("VZUmax", GetType(Double))
                .Add("LWAst", GetType(Double))
                .Add("LWAab", GetType(Double))

                .Add("F63str", GetType(Double))
                .Add("F125str", GetType(Double))
                .Add("F250str", GetType(Double))
                .Add("F500str", GetType(Double))
                .Add("F1000str", GetType(Double))
                .Add("F2000str", GetType(Double))
                .Add("F4000str", GetType(Double))
                .Add("F8000str", GetType(Double))

                .Add("F63ab", GetType(Double))
                .Add("F125ab", GetType(Double))
                .Add("F250ab", GetType(Double))
                .Add("F500ab", GetType(Double))
                .Add("F1000ab", GetType(Double))
                .Add("F2000ab", GetType(Double))
                .Add("F4000ab", GetType(Double))
                .Add("F8000ab", GetType(Double))

                .Add("AIRE", GetType(String))
                .Add("ZSQ", GetType(String))
                .Add("DS", GetType(String))
                .Add("FDS", GetType(String))
                .Add("PRECIO", GetType(Double))
                .Add("PG", GetType(String))
                .Add("MOTOR", GetType(String))
                .Add("CODIGO", GetType(String))
                .Add("TEXTO", GetType(String))
                .Add("DLLVERSION", GetType(String))
            End With
            ' AcceptChanges on a table with no rows only commits the schema; each row is added
            ' later by unaMB.
            dtModelos.AcceptChanges()

        End Sub

        Private Sub llenaPatron()
            ' Example: with model "A", Diametro 200 and DiametroX 1, the filter becomes "rc_modelo
            ' = 'A' AND rc_diametro <= 200".
            Dim patron As String = "rc_modelo = '" & miModelo & "'"
            ' A Diametro of 0 keeps every diameter of the model.
            If miDiametro <> 0 Then
                ' DiametroX picks the comparison: 0 for an equal diameter, 1 for diameters at or
                ' below the value, 2 for those at or above it. Any other value adds no diameter
                ' condition.
                Select Case miDiametroX
                    Case 0
                        patron &= " AND rc_diametro = " & miDiametro
                    Case 1
                        patron &= " AND rc_diametro <= " & miDiametro
                    Case 2
                        patron &= " AND rc_diametro >= " & miDiametro
                End Select
            End If

            ' Rows come back in the order DataTable.Select returns them. That order is the order
            ' in which llenaModelos evaluates diameters and fills dtModelos.
            For Each row As DataRow In reguladores.Tables(1).Select(patron)
                Dim fila As DataRow = dtPatron.NewRow
                fila("MODELO") = row("rc_modelo")
                fila("D") = row("rc_diametro")
                dtPatron.Rows.Add(fila)
            Next
        End Sub

        ''' <summary>
        ''' Fills one result row. When esteVZU is nonzero, it takes VK and flow noise from the table
        ''' at that VZU; otherwise it takes VZU and noise at VK esteVk. A missing flow row, flow
        ''' noise over miLwaST, radiated noise over miLwaAB or a VK outside limVk each end the
        ''' method without adding the row. Such a diameter is not counted and does not appear in
        ''' either output.
        ''' </summary>
        Private Sub unaMB(linea As DataRow, esteVZU As Integer, esteVk As Double)


            ' The row is created detached, with defaults, so returning early leaves nothing in
            ' dtModelos.
            Dim linAC As DataRow = nuevalinea(dtModelos)
            linAC("MODELO") = linea("MODELO")
            linAC("AP") = miAP
            linAC("D") = linea("D")
            ' Area in m² from the diameter less 3, rounded to three decimals. Example: D 160 gives
            ' pi * 157² / 4 = 19359.3 mm², so AREA is 0.019.
            linAC("AREA") = System.Math.Round((((Math.PI * ((CInt(linAC("D")) - 3) ^ 2)) / 4) / 1000000), 3)
            linAC("AIRE") = miAire

            If esteVZU <> 0 Then
                linAC("VZU") = esteVZU
                ' AREA is multiplied back to mm² after rounding, so for D 160 VVarea receives
                ' 19000, not 19359.3.
                linAC("Vs") = calGen.VVarea(linAC("AREA") * 1000000, esteVZU, 1)
                Dim lineaRedondoFlujoVZU As DataRow = buscaRedondoFlujoVZU(linAC)
                ' Both lookups use the row as filled so far: model, diameter, the VZU just set and
                ' AP.
                Dim lineaRedondoRadiadoVZU As DataRow = buscaRedondoRadiadoVZU(linAC)

                If lineaRedondoFlujoVZU IsNot Nothing Then
                    linAC("VK") = lineaRedondoFlujoVZU("VK")
                    linAC("LWAst") = lineaRedondoFlujoVZU("LWA")
                    ' LWAab still holds the 0 set by nuevalinea at this point, so here only the
                    ' flow noise can reject the row.
                    If linAC("LWAst") > miLwaST Or linAC("LWAab") > miLwaAB Then Exit Sub
                    ' With no radiated row found, LWAab stays 0, and the row passes the
                    ' radiated-noise check.
                    If lineaRedondoRadiadoVZU IsNot Nothing Then
                        linAC("LWAab") = lineaRedondoRadiadoVZU("LWA")
                        If linAC("LWAab") > miLwaAB Then Exit Sub
                    End If

                    ' In this branch VK comes from the flow table, possibly interpolated by
                    ' InterVZU. The VK limits are therefore tested against a derived value.
                    If CDbl(linAC("VK")) < limVk(0) Or CDbl(linAC("VK")) > limVk(1) Then Exit Sub

                    ' The order of the next steps matters: CODIGO and TEXTO read MODELO and D, and
                    ' RowToObject copies the row only after every column is final.
                    buscaVZUlimR(linAC)
                    linAC("CODIGO") = creaCodigo(linAC)
                    linAC("TEXTO") = sacaTexto(linAC)
                    dtModelos.Rows.Add(linAC)
                    RowToObject(linAC)
                    miConteo += 1
                End If
            Else
                ' Without a VZU, the requested VK becomes the lookup key, and VZU is derived from
                ' the flow table.
                linAC("VK") = esteVk
                Dim lineaRedondoFlujoVK As DataRow = buscaRedondoFlujoVK(linAC)
                Dim lineaRedondoRadiadoVK As DataRow = buscaRedondoRadiadoVK(linAC)

                If lineaRedondoFlujoVK IsNot Nothing Then
                    linAC("VZU") = lineaRedondoFlujoVK("VZU")
                    ' Unlike the other branch, VZU here can be interpolated by InterVK, which
                    ' stores VZU in an Integer column, before the air volume is computed.
                    linAC("Vs") = calGen.VVarea(linAC("AREA") * 1000000, linAC("VZU"), 1)
                    linAC("LWAst") = lineaRedondoFlujoVK("LWA")
                    If linAC("LWAst") > miLwaST Or linAC("LWAab") > miLwaAB Then Exit Sub
                    If lineaRedondoRadiadoVK IsNot Nothing Then
                        linAC("LWAab") = lineaRedondoRadiadoVK("LWA")
                        If linAC("LWAab") > miLwaAB Then Exit Sub
                    End If

                    ' The VK tested here is the caller's own VK, so this check decides the row by
                    ' the requested value alone.
                    If CDbl(linAC("VK")) < limVk(0) Or CDbl(linAC("VK")) > limVk(1) Then Exit Sub

                    buscaVZUlimR(linAC)
                    linAC("CODIGO") = creaCodigo(linAC)
                    linAC("TEXTO") = sacaTexto(linAC)
                    dtModelos.Rows.Add(linAC)
                    RowToObject(linAC)
                    miConteo += 1
                End If
            End If
        End Sub

        ''' <summary>
        ''' Gives every column a value so that the comparisons in unaMB and the conversions in
        ''' RowToObject never meet DBNull on columns this class leaves unset. The parameter hides
        ''' the field of the same name.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

            Dim linAC As DataRow = dtModelos.NewRow
            linAC("MODELO") = ""
            linAC("D") = 0
            linAC("AREA") = 0
            linAC("VZU") = 0
            linAC("VK") = 0
            linAC("VZUmin") = 0
            linAC("VZUmax") = 0

            linAC("AP") = 0
            linAC("LWAst") = 0
            linAC("LWAab") = 0

            linAC("F63str") = 0
            linAC("F125str") = 0
            linAC("F250str") = 0
            linAC("F500str") = 0
            linAC("F1000str") = 0
            linAC("F2000str") = 0
            linAC("F4000str") = 0
            linAC("F8000str") = 0
            linAC("F63ab") = 0
            linAC("F125ab") = 0
            linAC("F250ab") = 0
            linAC("F500ab") = 0
            linAC("F1000ab") = 0
            linAC("F2000ab") = 0
            linAC("F4000ab") = 0
            linAC("F8000ab") = 0

            linAC("Aire") = ""
            linAC("ZSQ") = ""
            linAC("DS") = ""
            linAC("FDS") = ""
            linAC("MOTOR") = ""
            linAC("PRECIO") = 0
            linAC("PG") = ""

            linAC("CODIGO") = ""
            linAC("TEXTO") = ""

            ' Each row records the version of the assembly that holds this class.
            linAC("DLLVERSION") = Me.GetType().Assembly.GetName().Version().ToString()
            Return linAC
        End Function

        ''' <summary>
        ''' Returns the second value paired with base in the four-entry table; for example, base 400
        ''' gives 27. A base that is not in the table gives 0, the default of ordenZSQ.
        ''' </summary>
        Private Function atenuaZSQ(base As Integer) As Integer
            Dim atenuacion(3, 1) As Integer
            Dim ordenZSQ As Integer
            atenuacion(0, 0) = 300
            atenuacion(0, 1) = 19
            atenuacion(1, 0) = 400
            atenuacion(1, 1) = 27
            atenuacion(2, 0) = 500
            atenuacion(2, 1) = 19
            atenuacion(3, 0) = 600
            atenuacion(3, 1) = 43

            ' GetUpperBound(0) is 3, so the loop checks all four pairs and stops at the first
            ' match.
            For n As Integer = 0 To atenuacion.GetUpperBound(0)
                If atenuacion(n, 0) = base Then
                    ordenZSQ = atenuacion(n, 1)
                    Exit For
                End If
            Next

            Return ordenZSQ

        End Function


#End Region

#Region "búsqueda ruido flujo"

        ''' <summary>
        ''' Stores the smallest and largest VZU tabulated for this model and diameter across every
        ''' AP. These bounds do not depend on the requested AP.
        ''' </summary>
        Private Sub buscaVZUlimR(ByRef lineaACT As DataRow)
            Dim cModelo As String = lineaACT("MODELO")
            Dim cDiametro As Integer = lineaACT("D")
            Dim cPatron As String = "modelo ='" & cModelo & "' AND Diametro =" & cDiametro

            lineaACT("VZUmin") = ruidoflujo.Tables(1).Compute("min(VZU)", cPatron)
            lineaACT("VZUmax") = ruidoflujo.Tables(1).Compute("max(VZU)", cPatron)
        End Sub

        ''' <summary>
        ''' The lookup goes in three steps. It first tries an exact row for model, diameter, VZU and
        ''' AP. Next it finds the nearest tabulated VZU at or below and at or above the request,
        ''' each read at the requested AP. It then interpolates VK and LWA between those two. If
        ''' either neighbour cannot be found, the result is Nothing, so there is no extrapolation.
        ''' </summary>
        Private Function buscaRedondoFlujoVZU(lineaACT As DataRow) As DataRow

            Dim cModelo As String = lineaACT("MODELO")
            Dim cDiametro As String = lineaACT("D")

            Dim cVzu As Integer = lineaACT("VZU")
            ' The implicit conversion to Integer rounds AP, so 150.6 is filtered as 151, while
            ' InterAP later interpolates with the unrounded AP from the row.
            Dim cAP As Integer = lineaACT("AP")

            Dim cPatron As String = "modelo ='" & cModelo & "' AND diametro =" & cDiametro & " AND VZU =" & cVzu & " AND AP =" & cAP
            Dim lineaIN As DataRow()
            lineaIN = ruidoflujo.Tables(1).Select(cPatron)

            If lineaIN.Length > 0 Then
                Return lineaIN(0)
            End If

            ' Example: a request for VZU 250 with rows at 200 and 300 takes 200 here and 300 from
            ' VzuMaxR.
            Dim minVzu As Integer = VzuMinR(cModelo, cDiametro, cVzu)
            Dim resultin As DataRow = buscaRedondoFlujoLimitesVZU(lineaACT, cModelo, cDiametro, minVzu, cAP)
            If resultin Is Nothing Then Return Nothing

            ' si hay un resultado hay que buscar el siguiente
            Dim maxVzu As Integer = VzuMaxR(cModelo, cDiametro, cVzu)
            Dim resultsu As DataRow = buscaRedondoFlujoLimitesVZU(lineaACT, cModelo, cDiametro, maxVzu, cAP)
            If resultsu Is Nothing Then Return Nothing

            ' When the request sits exactly on a tabulated VZU, both neighbours are the same
            ' point, and the lower row is returned without calling InterVZU.
            If (resultin("VK") = resultsu("VK") And resultin("VZU") = resultsu("VZU")) = True Then Return resultin
            Return InterVZU(lineaACT, resultin, resultsu)

        End Function

        ''' <summary>
        ''' Returns the row at this exact VZU and AP, or else a row that InterAP builds from the
        ''' nearest AP below and above. It gives Nothing when the requested AP lies outside the
        ''' tabulated APs for that VZU.
        ''' </summary>
        Private Function buscaRedondoFlujoLimitesVZU(lineaACT As DataRow, Modelo As String, diametro As Integer, Vzu As Integer, AP As Integer) As DataRow

            Dim dtPatron As String
            dtPatron = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VZU =" & Vzu & " AND AP =" & AP

            Dim lineaIN As DataRow()

            lineaIN = ruidoflujo.Tables(1).Select(dtPatron, "AP DESC")
            ' Every row this filter matches has the same AP, so the sort order does not change
            ' which kind of row is returned.
            If lineaIN.Length > 0 Then Return lineaIN(lineaIN.Length() - 1)


            Dim dtPatronT As String
            Dim lineaFlujoT As DataRow()

            dtPatronT = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VZU =" & Vzu & " AND AP <" & AP
            ' Sorting by AP DESC puts the largest AP below the request first, and the ASC sort
            ' below puts the smallest AP above it first.
            lineaFlujoT = ruidoflujo.Tables(1).Select(dtPatronT, "AP DESC")

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VZU =" & Vzu & " AND AP >" & AP
            lineaFlujoB = ruidoflujo.Tables(1).Select(dtPatronB, "AP ASC")

            If lineaFlujoT.Length = 0 Or lineaFlujoB.Length = 0 Then Return Nothing

            Return InterAP(lineaACT, lineaFlujoT(0), lineaFlujoB(0))

        End Function

        ''' <summary>
        ''' Returns the largest tabulated VZU at or below Vzu for this model and diameter, or 0 when
        ''' none exists.
        ''' </summary>
        Private Function VzuMinR(Modelo As String, diametro As Integer, Vzu As Integer) As Integer

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VZU <=" & Vzu
            lineaFlujoB = ruidoflujo.Tables(1).Select(dtPatronB, "VZU DESC")

            If lineaFlujoB.Length > 0 Then
                Return lineaFlujoB(0)("VZU")
            Else
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Mirror of VzuMinR: the smallest tabulated VZU at or above Vzu, or 0 when none exists.
        ''' </summary>
        Private Function VzuMaxR(Modelo As String, diametro As Integer, Vzu As Integer) As Integer

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VZU >=" & Vzu
            lineaFlujoB = ruidoflujo.Tables(1).Select(dtPatronB, "VZU ASC")
            If lineaFlujoB.Length > 0 Then
                Return lineaFlujoB(0)("VZU")
            Else
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Same three steps as buscaRedondoFlujoVZU, run on the radiated-noise table, with the
        ''' additional condition that DS equals miDS in every filter.
        ''' </summary>
        Private Function buscaRedondoRadiadoVZU(lineaACT As DataRow) As DataRow

            Dim cModelo As String = lineaACT("MODELO")
            Dim cDiametro As String = lineaACT("D")

            Dim cVzu As Integer = lineaACT("VZU")
            Dim cAP As Integer = lineaACT("AP")

            ' miDS is read when the filter is built, so DS must be set before llenaModelos.
            Dim cPatron As String = "modelo ='" & cModelo & "' AND diametro =" & cDiametro & " AND DS ='" & miDS & "' AND VZU =" & cVzu & " AND AP =" & cAP
            Dim lineaIN As DataRow()
            lineaIN = ruidoradiado.Tables(1).Select(cPatron)
            If lineaIN.Length > 0 Then Return lineaIN(0)

            Dim minVzu As Integer = VzuMinRaR(cModelo, cDiametro, cVzu)
            Dim resultin As DataRow = buscaRedondoRadiadoLimitesVZU(lineaACT, cModelo, cDiametro, minVzu, cAP)
            If resultin Is Nothing Then Return Nothing

            Dim maxVzu As Integer = VzuMaxRaR(cModelo, cDiametro, cVzu)
            Dim resultSU As DataRow = buscaRedondoRadiadoLimitesVZU(lineaACT, cModelo, cDiametro, maxVzu, cAP)
            If resultSU Is Nothing Then Return Nothing

            ' Two neighbours at the same VZU and VK are one point, so the lower row is returned
            ' unchanged.
            If (resultin("VK") = resultSU("VK") And resultin("VZU") = resultSU("VZU")) = True Then Return resultin
            Return InterVZU(lineaACT, resultin, resultSU)
        End Function

        ''' <summary>
        ''' Radiated counterpart of buscaRedondoFlujoLimitesVZU; the DS filter is the only
        ''' difference.
        ''' </summary>
        Private Function buscaRedondoRadiadoLimitesVZU(lineaACT As DataRow, Modelo As String, diametro As Integer, Vzu As Integer, AP As Integer) As DataRow
            Dim dtPatron As String
            dtPatron = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VZU =" & Vzu & " AND AP =" & AP

            Dim lineaIN As DataRow()
            lineaIN = ruidoradiado.Tables(1).Select(dtPatron, "AP DESC")
            If lineaIN.Length > 0 Then Return lineaIN(lineaIN.Length - 1)

            Dim dtPatronT As String
            Dim lineaFlujoT As DataRow()

            dtPatronT = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VZU =" & Vzu & " AND AP <" & AP
            lineaFlujoT = ruidoradiado.Tables(1).Select(dtPatronT, "AP DESC")

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VZU =" & Vzu & " AND AP >" & AP
            lineaFlujoB = ruidoradiado.Tables(1).Select(dtPatronB, "AP ASC")

            If lineaFlujoT.Length = 0 Or lineaFlujoB.Length = 0 Then Return Nothing

            Return InterAP(lineaACT, lineaFlujoT(0), lineaFlujoB(0))

        End Function

        ''' <summary>
        ''' Like VzuMinR, but it only considers rows whose DS equals miDS, so the neighbouring VZU
        ''' can differ from the one in the flow table.
        ''' </summary>
        Private Function VzuMinRaR(Modelo As String, diametro As Integer, Vzu As Integer) As Integer

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VZU <=" & Vzu
            lineaFlujoB = ruidoradiado.Tables(1).Select(dtPatronB, "VZU DESC")

            If lineaFlujoB.Length > 0 Then
                Return lineaFlujoB(0)("VZU")
            Else
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Like VzuMaxR, restricted to rows with DS equal to miDS.
        ''' </summary>
        Private Function VzuMaxRaR(Modelo As String, diametro As Integer, Vzu As Integer) As Integer

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VZU >=" & Vzu
            lineaFlujoB = ruidoradiado.Tables(1).Select(dtPatronB, "VZU ASC")

            If lineaFlujoB.Length > 0 Then
                Return lineaFlujoB(0)("VZU")
            Else
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Gives the VZU range in the flow table for a model and an optional diameter condition, in
        ''' elements 0 and 1. Element 2 of the three-element array is left at 0.
        ''' </summary>
        Function sacaVZUsR(modelo As String, D As Integer, Optional cD As String = "") As Integer() Implements IMBM.sacaVZUsR
            Dim resultado(2) As Integer
            ' An operator without "=" gets one appended: "<" becomes "<=", ">" becomes ">=", and
            ' an empty cD becomes "=".
            If Not cD.Contains("=") Then
                cD &= "="
            End If

            Dim cPatron As String = String.Format("modelo ='{0}'", modelo)
            ' que no es = a "-seleccione-"
            If D <> 0 Then
                ' Example: model "A", D 200 and cD "<" give "modelo ='A' AND DIAMETRO <=200".
                cPatron &= String.Format(" AND DIAMETRO {0}{1}", cD, D)
            End If

            resultado(0) = ruidoflujo.Tables(1).Compute("min(VZU)", cPatron)
            resultado(1) = ruidoflujo.Tables(1).Compute("max(VZU)", cPatron)

            Return resultado
        End Function

        ''' <summary>
        ''' Same three steps as buscaRedondoFlujoVZU, with VK as the key. The neighbours come from
        ''' VKMin and VKMax, and InterVK derives VZU and LWA between them.
        ''' </summary>
        Private Function buscaRedondoFlujoVK(lineaACT As DataRow) As DataRow

            Dim cModelo As String = lineaACT("MODELO")
            Dim cDiametro As String = lineaACT("D")

            ' VK keeps its decimals, written with a point as the filters need, so a requested VK of
            ' 2.5 finds no row and InterVK interpolates between tabulated VK 2 and 4.
            Dim cVk As String = Replace(CStr(lineaACT("VK")), ",", ".")
            Dim cAP As Integer = lineaACT("AP")

            Dim cPatron As String = "modelo ='" & cModelo & "' AND diametro =" & cDiametro & " AND VK =" & cVk & " AND AP =" & cAP

            Dim lineaIN As DataRow()
            lineaIN = ruidoflujo.Tables(1).Select(cPatron)

            If lineaIN.Length > 0 Then
                Return lineaIN(0)
            End If

            ' VKMin and VKMax return Integer, so a fractional tabulated VK is rounded before it is
            ' used as the neighbour key.
            Dim minVK As Integer = VKMin(cModelo, cDiametro, cVk)
            Dim resultin As DataRow = buscaRedondoFlujoLimitesVK(lineaACT, cModelo, cDiametro, minVK, cAP)
            If resultin Is Nothing Then Return Nothing

            ' si hay un resultado hay que buscar el siguiente
            Dim maxVk As Integer = VKMax(cModelo, cDiametro, cVk)
            Dim resultsu As DataRow = buscaRedondoFlujoLimitesVK(lineaACT, cModelo, cDiametro, maxVk, cAP)
            If resultsu Is Nothing Then Return Nothing

            ' When both neighbours share the same VK, the lower row is returned without
            ' interpolation.
            If (resultin("VK") = resultsu("VK") And resultin("VK") = resultsu("VK")) = True Then Return resultin
            Return InterVK(lineaACT, resultin, resultsu)

        End Function

        ''' <summary>
        ''' Returns the row at this exact VK and AP, or else one that InterAP interpolates between
        ''' the nearest APs below and above. It gives Nothing when the AP lies outside the tabulated
        ''' range.
        ''' </summary>
        Private Function buscaRedondoFlujoLimitesVK(lineaACT As DataRow, Modelo As String, diametro As Integer, VK As Integer, AP As Integer) As DataRow

            Dim dtPatron As String
            dtPatron = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VK =" & VK & " AND AP =" & AP

            Dim lineaIN As DataRow()

            lineaIN = ruidoflujo.Tables(1).Select(dtPatron, "AP DESC")
            If lineaIN.Length > 0 Then Return lineaIN(lineaIN.Length() - 1)

            Dim dtPatronT As String
            Dim lineaFlujoT As DataRow()

            dtPatronT = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VK =" & VK & " AND AP <" & AP
            lineaFlujoT = ruidoflujo.Tables(1).Select(dtPatronT, "AP DESC")

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VK =" & VK & " AND AP >" & AP
            lineaFlujoB = ruidoflujo.Tables(1).Select(dtPatronB, "AP ASC")

            If lineaFlujoT.Length = 0 Or lineaFlujoB.Length = 0 Then Return Nothing

            Return InterAP(lineaACT, lineaFlujoT(0), lineaFlujoB(0))

        End Function

        ''' <summary>
        ''' VK arrives as text written with a point, so it can go straight into the filter. The
        ''' result is the largest tabulated VK at or below it, or 0 when none exists.
        ''' </summary>
        Private Function VKMin(Modelo As String, diametro As Integer, VK As String) As Integer

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VK <=" & VK
            lineaFlujoB = ruidoflujo.Tables(1).Select(dtPatronB, "VK DESC")

            If lineaFlujoB.Length > 0 Then
                Return lineaFlujoB(0)("VK")
            Else
                Return 0
            End If

        End Function

        ''' <summary>
        ''' The smallest tabulated VK at or above the request, or 0 when none exists.
        ''' </summary>
        Private Function VKMax(Modelo As String, diametro As Integer, VK As String) As Integer

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND VK >=" & VK
            lineaFlujoB = ruidoflujo.Tables(1).Select(dtPatronB, "VK ASC")
            If lineaFlujoB.Length > 0 Then
                Return lineaFlujoB(0)("VK")
            Else
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Radiated counterpart of buscaRedondoFlujoVK: the same steps, with every filter also
        ''' requiring DS equal to miDS.
        ''' </summary>
        Private Function buscaRedondoRadiadoVK(lineaACT As DataRow) As DataRow

            Dim cModelo As String = lineaACT("MODELO")
            Dim cDiametro As String = lineaACT("D")

            ' The comma is replaced with a point so the filter can parse VK whatever the current
            ' culture writes as decimal separator.
            Dim cVk As String = Replace(CStr(lineaACT("VK")), ",", ".")
            Dim cAP As Integer = lineaACT("AP")

            Dim cPatron As String = "modelo ='" & cModelo & "' AND diametro =" & cDiametro & " AND DS ='" & miDS & "' AND VK =" & cVk & " AND AP =" & cAP

            Dim lineaIN As DataRow()
            lineaIN = ruidoradiado.Tables(1).Select(cPatron)
            If lineaIN.Length > 0 Then Return lineaIN(0)

            Dim minVK As Integer = VKMinRa(cModelo, cDiametro, cVk)
            Dim resultin As DataRow = buscaRedondoRadiadoLimitesVK(lineaACT, cModelo, cDiametro, minVK, cAP)
            If resultin Is Nothing Then Return Nothing

            Dim maxVk As Integer = VKMaxRa(cModelo, cDiametro, cVk)
            Dim resultSU As DataRow = buscaRedondoRadiadoLimitesVK(lineaACT, cModelo, cDiametro, maxVk, cAP)
            If resultSU Is Nothing Then Return Nothing

            ' Neighbours with the same VK are one point, so the lower row is returned unchanged.
            If (resultin("VK") = resultSU("VK") And resultin("VK") = resultSU("VK")) = True Then Return resultin
            Return InterVK(lineaACT, resultin, resultSU)

        End Function

        ''' <summary>
        ''' Like buscaRedondoFlujoLimitesVK, on the radiated table filtered by miDS.
        ''' </summary>
        Private Function buscaRedondoRadiadoLimitesVK(lineaACT As DataRow, Modelo As String, diametro As Integer, VK As Integer, AP As Integer) As DataRow

            Dim dtPatron As String
            dtPatron = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VK =" & VK & " AND AP =" & AP

            Dim lineaIN As DataRow()
            lineaIN = ruidoradiado.Tables(1).Select(dtPatron, "AP DESC")
            If lineaIN.Length > 0 Then Return lineaIN(lineaIN.Length - 1)

            Dim dtPatronT As String
            Dim lineaFlujoT As DataRow()

            dtPatronT = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VK =" & VK & " AND AP <" & AP
            lineaFlujoT = ruidoradiado.Tables(1).Select(dtPatronT, "AP DESC")

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VK =" & VK & " AND AP >" & AP
            lineaFlujoB = ruidoradiado.Tables(1).Select(dtPatronB, "AP ASC")

            If lineaFlujoT.Length = 0 Or lineaFlujoB.Length = 0 Then Return Nothing

            Return InterAP(lineaACT, lineaFlujoT(0), lineaFlujoB(0))

        End Function

        ''' <summary>
        ''' Largest VK at or below the request among rows with DS equal to miDS, or 0 when none
        ''' exists.
        ''' </summary>
        Private Function VKMinRa(Modelo As String, diametro As Integer, VK As String) As Integer

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VK <=" & VK
            lineaFlujoB = ruidoradiado.Tables(1).Select(dtPatronB, "VK DESC")

            If lineaFlujoB.Length > 0 Then
                Return lineaFlujoB(0)("VK")
            Else
                Return 0
            End If

        End Function

        ''' <summary>
        ''' Smallest VK at or above the request among rows with DS equal to miDS, or 0 when none
        ''' exists.
        ''' </summary>
        Private Function VKMaxRa(Modelo As String, diametro As Integer, VK As String) As Integer

            Dim dtPatronB As String
            Dim lineaFlujoB As DataRow()

            dtPatronB = "modelo ='" & Modelo & "' AND diametro =" & diametro & " AND DS ='" & miDS & "' AND VK >=" & VK
            lineaFlujoB = ruidoradiado.Tables(1).Select(dtPatronB, "VK ASC")

            If lineaFlujoB.Length > 0 Then
                Return lineaFlujoB(0)("VK")
            Else
                Return 0
            End If

        End Function

#End Region

#Region "cálculos"
        ''' <summary>
        ''' Builds a result row at the requested AP. VK and VZU are copied from the lower neighbour,
        ''' and LWA is interpolated on AP. Example: AP 150 between rows at AP 100 with LWA 40 and AP
        ''' 200 with LWA 50 passes 150, 100, 200, 40 and 50 to calGen.interpolar.
        ''' </summary>
        Private Function InterAP(linAC As DataRow, linIN As DataRow, linSU As DataRow) As DataRow

            ' A fresh table holds the single returned row, so callers can read it by column name
            ' like a row from the noise tables.
            Dim dtInter As New DataTable
            With dtInter
                .Columns.Add("VK", GetType(Double))
                .Columns.Add("VZU", GetType(Integer))
                .Columns.Add("Ap", GetType(Integer))
                ' LWA is an Integer column, so the interpolated noise is stored as a whole number.
                .Columns.Add("LWA", GetType(Integer))
            End With
            dtInter.AcceptChanges()
            Dim linFinal As DataRow = dtInter.NewRow
            linFinal("VK") = CDbl(linIN("VK"))
            linFinal("VZU") = CDbl(linIN("VZU"))
            linFinal("Ap") = CDbl(linAC("AP"))
            linFinal("LWA") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("LWA"), linSU("LWA"), 0)
            dtInter.Rows.Add(linFinal)
            Return linFinal
        End Function

        ''' <summary>
        ''' The returned row has only VK and LWA, the two columns the VZU branch of unaMB reads.
        ''' Both are interpolated on VZU between the two neighbours: VK with last argument 1 and LWA
        ''' with 0.
        ''' </summary>
        Private Function InterVZU(linAC As DataRow, linIN As DataRow, linSU As DataRow) As DataRow
            Dim dtInter As New DataTable
            With dtInter
                .Columns.Add("VK", GetType(Double))
                .Columns.Add("LWA", GetType(Integer))
            End With
            dtInter.AcceptChanges()
            Dim linFinal As DataRow = dtInter.NewRow
            linFinal("VK") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("VK"), linSU("VK"), 1)
            linFinal("LWA") = calGen.interpolar(linAC("VZU"), linIN("VZU"), linSU("VZU"), linIN("LWA"), linSU("LWA"), 0)
            dtInter.Rows.Add(linFinal)
            Return linFinal
        End Function

        ''' <summary>
        ''' The returned row has only VZU and LWA, the two columns the VK branch of unaMB reads.
        ''' Both are interpolated on VK, and both columns are Integer.
        ''' </summary>
        Private Function InterVK(linAC As DataRow, linIN As DataRow, linSU As DataRow) As DataRow
            Dim dtInter As New DataTable
            With dtInter
                .Columns.Add("VZU", GetType(Integer))
                .Columns.Add("LWA", GetType(Integer))
            End With
            dtInter.AcceptChanges()
            Dim linFinal As DataRow = dtInter.NewRow
            linFinal("VZU") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("VZU"), linSU("VZU"), 0)
            linFinal("LWA") = calGen.interpolar(linAC("VK"), linIN("VK"), linSU("VK"), linIN("LWA"), linSU("LWA"), 0)

            dtInter.Rows.Add(linFinal)
            Return linFinal
        End Function

#End Region

#Region "Textos"

        Function creaCodigo(l As DataRow) As String Implements IMBM.creaCodigo
            ' Example: model "A " with D 160 gives "A-160".
            Return $"{l.Item("MODELO").ToString.Trim}-{l.Item("D").ToString.Trim}"
        End Function

        Function sacaTexto(l As DataRow) As String Implements IMBM.sacaTexto
            ' Model on the first line and "NW = " plus the diameter on the second, for example
            ' "A", newline, "NW = 160".
            Return $"{l.Item("MODELO").ToString.Trim}{vbNewLine}NW = {l.Item("D").ToString.Trim}"
        End Function

        ''' <summary>
        ''' Returns the text only when exactly one row matches var and opc. No match, or two or more
        ''' matches, gives Nothing.
        ''' </summary>
        Private Function busTexto(var As String, Optional opc As String = "--") As String
            Dim fila As DataRow()

            fila = _textos.Select($"var ='{var}' AND opc='{opc}'")
            If fila.Length = 1 Then
                Return fila(0)("texto")
            Else
                Return Nothing
            End If
        End Function
#End Region
        ''' <summary>
        ''' Copies every column of an accepted row into a new objMBM and appends it to _listMBM.
        ''' Column lookups ignore case, so "VS" reads the "Vs" column. Any exception during the copy
        ''' is caught and the object is skipped. The row then stays in dtModelos and in miConteo but
        ''' not in GetMBM.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)

            Try
                Dim o As New objMBM
                o.MODELO = l.Item("MODELO")
                ' Only D is checked for DBNull; every other column relies on the defaults that
                ' nuevalinea sets.
                o.D = If(IsDBNull(l.Item("D")), 0, l.Item("D"))
                o.AREA = l.Item("AREA")
                o.VZU = l.Item("VZU")
                o.VZUmin = l.Item("VZUmin")
                o.VZUmax = l.Item("VZUmax")
                o.AP = l.Item("AP")
                o.VS = l.Item("VS")
                o.VK = l.Item("VK")
                o.F63str = l.Item("F63str")
                o.F125str = l.Item("F125str")
                o.F250str = l.Item("F250str")
                o.F500str = l.Item("F500str")
                o.F1000str = l.Item("F1000str")
                o.F2000str = l.Item("F2000str")
                o.F4000str = l.Item("F4000str")
                o.F8000str = l.Item("F8000str")
                o.LWAst = l.Item("LWAst")
                o.F63ab = l.Item("F63ab")
                o.F125ab = l.Item("F125ab")
                o.F250ab = l.Item("F250ab")
                o.F500ab = l.Item("F500ab")
                o.F1000ab = l.Item("F1000ab")
                o.F2000ab = l.Item("F2000ab")
                o.F4000ab = l.Item("F4000ab")
                o.F8000ab = l.Item("F8000ab")
                o.LWAab = l.Item("LWAab")
                o.CODIGO = l.Item("CODIGO")
                o.TEXTO = l.Item("TEXTO")
                o.PRECIO = l.Item("PRECIO")
                o.PG = l.Item("PG")
                o.DLLVERSION = l.Item("DLLVERSION")
                o.AIRE = l.Item("AIRE")
                o.ZSQ = l.Item("ZSQ")
                o.FDS = l.Item("FDS")
                o.MOTOR = l.Item("MOTOR")

                ' The object is added only after every field has been copied, so a failure
                ' part-way never leaves a half-filled entry in the list.
                _listMBM.Add(o)

            Catch ex As Exception

            End Try

        End Sub

    End Class


End Namespace
