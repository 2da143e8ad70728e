' Picks BKPEN catalogue sizes. For each size it works out flow, pressure and sound values from the
' single operating input the caller gave, then keeps the rows that pass the configured limits. The
' caller first sets sizes, comparison codes, operating inputs, limits and a hyphenated product
' code through write-only properties. Iniciame then loads coefficients and filters sizes into
' dtPatron, and misModelos computes the rows. Each row is built by unaBK, spread into eight band
' columns, given a code and a translated description, stored in dtModelos and mirrored as an
' objBKPEN in the list read through getBKPEN.
Imports SoldeVo.datos

Namespace Compuertas


    Public Class clsBKPEN
        Implements IBKPEN

        ''' <summary>
        ''' calGen supplies the rounding (miRedondeo) and the area-based VVarea conversion used by
        ''' unaBK and VzuLim.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        ''' <summary>
        ''' All model rows, coefficients and texts come from SLdata, through calls made in the
        ''' constructor, in Iniciame and in the Idioma setter.
        ''' </summary>
        Protected SLdata As New datos.clsDatosBK

        ''' <summary>
        ''' Per-model band offsets that FrLwa adds to the computed sound levels; the list is filled
        ''' once by the constructor.
        ''' </summary>
        Private listFrs As List(Of Frs)
        ''' <summary>
        ''' dtPatron holds the catalogue rows matched by the last llenaPatron call; dtModelos holds
        ''' the computed rows that passed lineaValida.
        ''' </summary>
        Private dtPatron, dtModelos As DataTable
        ''' <summary>
        ''' Loaded once in the constructor; llenaPatron reads only its table at index 1.
        ''' </summary>
        Private Compuertas As New DataSet
        ''' <summary>
        ''' Starts as an empty DataSet and is filled only by Iniciame; buscaCoeBK reads its table at
        ''' index 1, so Iniciame must run before misModelos.
        ''' </summary>
        Protected Coef As New DataSet


        Private listBKPEN As List(Of objBKPEN)
        Private miConteo, miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Becomes True when any computed row has VS above 10, even if lineaValida later drops that
        ''' row; llenaModelos resets it.
        ''' </summary>
        Private miVsOut As Boolean

        Private miModelo As String
        ''' <summary>
        ''' Operating inputs: unaBK uses VZU or VS when either is nonzero, otherwise Lwa, otherwise
        ''' AP, and derives the remaining values from it.
        ''' </summary>
        Private miBase, miAltura, miBaseX, miAlturaX, miVzu As Integer, miVs, miAP, miLwa As Double
        ''' <summary>
        ''' "SI" marks new rows as ASG, which also selects the ASG coefficient row and adds the DC
        ''' text.
        ''' </summary>
        Private miASG As String

        ''' <summary>
        ''' When True, lineaValida accepts any row that passes the numeric check and skips all lim
        ''' ranges.
        ''' </summary>
        Private todos As Boolean = False
        Private limVzu() As Double
        Private limVs() As Double
        Private limAP() As Double
        Private limLwa() As Double
        Private _textos As New DataTable


        ''' <summary>
        ''' Language codes; the first entry, "EN", is the starting language.
        ''' </summary>
        Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL"})

        Private _lengua As String = lengList.First
        ''' <summary>
        ''' Hyphenated product code split by nuevalinea; it needs at least 12 segments, and unaBK
        ''' overwrites the first four per row with model, B, H and L.
        ''' </summary>
        Protected _xCodigo As String


        ''' <summary>
        ''' Fixed ranges returned by VsLim, AptLim and LwaLim; _VsLim also bounds VzuLim, while
        ''' lineaValida uses only the lim arrays set by the caller.
        ''' </summary>
        Dim _VsLim() As Double = {0.5, 15}
        Dim _AptLim() As Integer = {0, 120}
        Dim _LwaLim() As Integer = {10, 75}


        Sub New()
            ' Offsets must exist before any row is computed, since FrLwa looks them up by model.
            listFrs = cargaFrs()

            dtModelos = New DataTable
            dtPatron = New DataTable
            listBKPEN = New List(Of objBKPEN)

            Compuertas = SLdata.sacaModelosBKPEN
            ' Falls back to the "EN" texts when the current language returns no rows; the chosen
            ' language is fetched from SLdata a second time.
            _textos = If(SLdata.sacaTextosBKPEN(_lengua).Rows.Count = 0, SLdata.sacaTextosBKPEN("EN"), SLdata.sacaTextosBKPEN(_lengua))

            creaPatron()
            creaModelos()
        End Sub

#Region "propiedades"

        Public WriteOnly Property Idioma As String Implements IBKPEN.Idioma
            Set(value As String)
                _lengua = value
                ' Texts reload at once, but rows already computed keep the TEXTO they were built
                ' with until misModelos runs again.
                _textos = If(SLdata.sacaTextosBKPEN(_lengua).Rows.Count = 0, SLdata.sacaTextosBKPEN("EN"), SLdata.sacaTextosBKPEN(_lengua))
            End Set
        End Property
        Public WriteOnly Property NuevoCodigo As String Implements IBKPEN.NuevoCodigo
            Set(value As String)
                ' Must be set before misModelos, because every new row splits this code.
                _xCodigo = value
            End Set
        End Property
        Public ReadOnly Property VsOut As Boolean Implements IBKPEN.VsOut
            Get
                Return miVsOut
            End Get
        End Property
        Public ReadOnly Property Mensaje As String Implements IBKPEN.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        Public ReadOnly Property Contador As Integer Implements IBKPEN.Contador
            Get
                Return miConteo
            End Get
        End Property
        Public ReadOnly Property Total As Integer Implements IBKPEN.Total
            Get
                Return miTotal
            End Get
        End Property


        Public WriteOnly Property Modelo As String Implements IBKPEN.Modelo
            Set(value As String)
                miModelo = value
            End Set
        End Property
        Public WriteOnly Property BaseX As Integer Implements IBKPEN.BaseX
            Set(value As Integer)
                miBaseX = value
            End Set
        End Property
        Public WriteOnly Property AlturaX As Integer Implements IBKPEN.AlturaX
            Set(value As Integer)
                miAlturaX = value
            End Set
        End Property
        Public WriteOnly Property Base As Integer Implements IBKPEN.Base
            Set(value As Integer)
                miBase = value
            End Set
        End Property
        Public WriteOnly Property Altura As Integer Implements IBKPEN.Altura
            Set(value As Integer)
                miAltura = value
            End Set
        End Property

        Public WriteOnly Property VZU As Integer Implements IBKPEN.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property

        Public WriteOnly Property VS As Double Implements IBKPEN.VS
            Set(value As Double)
                miVs = value
            End Set
        End Property

        Public WriteOnly Property AP As Double Implements IBKPEN.AP
            Set(value As Double)
                ' Stored as Double but handed to unaBK through CInt, so 12.5 becomes 12 (round
                ' half to even) and 0.4 becomes 0, which skips the AP branch.
                miAP = value
            End Set
        End Property

        Public WriteOnly Property Lwa As Double Implements IBKPEN.Lwa
            Set(value As Double)
                miLwa = value
            End Set
        End Property

        Public WriteOnly Property ASG As String Implements IBKPEN.ASG
            Set(value As String)
                miASG = value
            End Set
        End Property


        Public WriteOnly Property limitesVZU As Double() Implements IBKPEN.limitesVZU
            Set(value As Double())
                ' The array reference is kept, so later changes the caller makes to that array
                ' affect validation.
                limVzu = value
            End Set
        End Property
        Public WriteOnly Property limitesVS As Double() Implements IBKPEN.limitesVS
            Set(value As Double())
                limVs = value
            End Set
        End Property
        Public WriteOnly Property limitesAP As Double() Implements IBKPEN.limitesAP
            Set(value As Double())
                limAP = value
            End Set
        End Property

        Public WriteOnly Property limitesLWA As Double() Implements IBKPEN.limitesLWA
            Set(value As Double())
                limLwa = value
            End Set
        End Property

        Public WriteOnly Property todosReg As Boolean Implements IBKPEN.todosReg
            Set(value As Boolean)
                todos = value
            End Set
        End Property

        Public ReadOnly Property getBKPEN As List(Of objBKPEN) Implements IBKPEN.getBKPEN
            Get
                ' Returns the live list, which the next llenaModelos call clears.
                Return listBKPEN
            End Get
        End Property
        Public ReadOnly Property getModelos As DataTable Implements IBKPEN.getModelos
            Get
                ' Returns the live table, which the next llenaModelos call empties.
                Return dtModelos
            End Get
        End Property


#End Region

        ''' <summary>
        ''' Base, Altura and their comparison codes must be set before this call, because
        ''' llenaPatron reads them here.
        ''' </summary>
        Public Sub Iniciame() Implements IBKPEN.Iniciame
            ' Coefficients reload on each call and are read later by buscaCoeBK during misModelos.
            Coef = SLdata.sacaCoeBKPEN
            llenaPatron()
            miConteo = 0
        End Sub
        Public Sub misModelos() Implements IBKPEN.misModelos
            ' Relies on Iniciame having filled dtPatron and Coef and on NuevoCodigo having been
            ' set.
            llenaModelos()
        End Sub


        Private Sub creaPatron()
            dtPatron.TableName = "PATRON"
            ' Columns match the model fields that unaBK copies into each computed row.
            With dtPatron.Columns
                .Add("MODELO", GetType(String))
                .Add("NW", GetType(Integer))
                .Add("B", GetType(Integer))
                .Add("H", GetType(Integer))
                .Add("L", GetType(Integer))
                .Add("AREA", GetType(Double))
                .Add("PESO", GetType(Double))
            End With

            dtPatron.AcceptChanges()
        End Sub
        Private Sub creaModelos()
            dtModelos.TableName = "COMPUERTAS"
            ' One column per value unaBK fills. Each "str"/"ab" pair holds a sound level and that
            ' level plus KF3, and the x columns hold the 12 code segments in creaCodigo order.
            With dtModelos.Columns
                .Add("MODELO", GetType(String))
                .Add("B", GetType(Integer))
                .Add("H", GetType(Integer))
                .Add("L", GetType(Integer))
                .Add("AREA", GetType(Double))
                .Add("LIBRE", GetType(Double))
                .Add("PESO", GetType(Integer))

                .Add("ASG", GetType(String))

                .Add("AP", GetType(Integer))
                .Add("LWAstr", GetType(Integer))
                .Add("LWAab", GetType(Integer))

                .Add("VS", GetType(Double))
                .Add("VZU", GetType(Integer))

                .Add("F63str", GetType(Integer))
                .Add("F125str", GetType(Integer))
                .Add("F250str", GetType(Integer))
                .Add("F500str", GetType(Integer))
                .Add("F1000str", GetType(Integer))
                .Add("F2000str", GetType(Integer))
                .Add("F4000str", GetType(Integer))
                .Add("F8000str", GetType(Integer))

                .Add("F63ab", GetType(Integer))
                .Add("F125ab", GetType(Integer))
                .Add("F250ab", GetType(Integer))
                .Add("F500ab", GetType(Integer))
                .Add("F1000ab", GetType(Integer))
                .Add("F2000ab", GetType(Integer))
                .Add("F4000ab", GetType(Integer))
                .Add("F8000ab", GetType(Integer))

                .Add("DLLVERSION", GetType(String))

                .Add("PRECIO", GetType(Double))
                .Add("PG", GetType(String))
                .Add("CODIGO", GetType(String))
                .Add("TEXTO", GetType(String))
                .Add("DC_TEXTO", GetType(String))

                .Add("xTipo", GetType(String))
                .Add("xB", GetType(String))
                .Add("xH", GetType(String))
                .Add("xL", GetType(String))
                .Add("xMaterial", GetType(String))
                .Add("xBarniz", GetType(String))
                .Add("xClapeta", GetType(String))
                .Add("xTemperaturadisparo", GetType(String))
                .Add("xActuador", GetType(String))
                .Add("xAccesorio", GetType(String))
                .Add("xMarcoadicional", GetType(String))
                .Add("xModulocampo", GetType(String))

            End With
            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Builds the row filter. A size of zero adds no condition. For BaseX and AlturaX, 0 means
        ''' equal, 1 means up to and 2 means at least; any other code adds no condition. dtPatron is
        ''' cleared first, so every call holds only its own matches.
        ''' </summary>
        Private Sub llenaPatron()

            ' Example: miAltura 200 with miAlturaX 1 and miBase 300 with miBaseX 2 give "MODELO =
            ' 'BKPEN' AND H <= 200 AND B >=300".
            Dim sif As String = String.Format("MODELO = '{0}'", "BKPEN")

            If miAltura <> 0 Then
                Select Case miAlturaX
                    Case 0
                        sif &= " AND H = " & miAltura
                    Case 1
                        sif &= " AND H <= " & miAltura
                    Case 2
                        sif &= " AND H >= " & miAltura
                End Select
            End If
            If miBase <> 0 Then
                Select Case miBaseX
                    Case 0
                        sif &= " AND B =" & miBase
                    Case 1
                        sif &= " AND B <=" & miBase
                    Case 2
                        sif &= " AND B >=" & miBase
                End Select
            End If


            dtPatron.Rows.Clear()
            ' Copies each matching row of the model table at index 1 into dtPatron.
            For Each miLinea As DataRow In Compuertas.Tables(1).Select(sif)
                dtPatron.ImportRow(miLinea)
            Next

        End Sub
        ''' <summary>
        ''' listBKPEN, dtModelos and miConteo are cleared, so each run holds only its own rows.
        ''' </summary>
        Private Sub llenaModelos()
            listBKPEN.Clear()
            dtModelos.Rows.Clear()
            miConteo = 0
            ' Cleared here so the flag reflects only the rows computed in this run.
            miVsOut = False

            For Each miLin As DataRow In dtPatron.Rows
                ' The same operating inputs are applied to every pattern row; only the size and
                ' its coefficients change from row to row.
                unaBK(miLin, miVzu, miVs, CInt(miAP), miLwa)
            Next

        End Sub


        ''' <summary>
        ''' Builds a detached row with defaults in every column, so values no branch of unaBK sets
        ''' are 0 or empty instead of DBNull; the caller decides whether to add it.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim miNew As DataRow = dtModelos.NewRow

            miNew("MODELO") = ""
            miNew("B") = 0
            miNew("H") = 0
            miNew("L") = 0
            miNew("PESO") = 0
            ' Only "SI" becomes "ASG"; any other value, including Nothing, leaves the column
            ' empty.
            miNew("ASG") = If(miASG = "SI", "ASG", "")

            miNew("AREA") = 0
            miNew("LIBRE") = 0

            miNew("VZU") = 0
            miNew("VS") = 0
            miNew("AP") = 0
            miNew("LWAstr") = 0
            miNew("LWAab") = 0


            miNew("F63str") = 0
            miNew("F125str") = 0
            miNew("F250str") = 0
            miNew("F500str") = 0
            miNew("F1000str") = 0
            miNew("F2000str") = 0
            miNew("F4000str") = 0
            miNew("F8000str") = 0

            miNew("F63ab") = 0
            miNew("F125ab") = 0
            miNew("F250ab") = 0
            miNew("F500ab") = 0
            miNew("F1000ab") = 0
            miNew("F2000ab") = 0
            miNew("F4000ab") = 0
            miNew("F8000ab") = 0

            miNew("PRECIO") = 0
            miNew("CODIGO") = ""
            miNew("TEXTO") = ""
            miNew("DC_TEXTO") = ""
            ' Records this assembly's version on every row.
            miNew("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString()
            miNew("PG") = ""

            ' Indexes 0 to 11 are read, so a code with fewer than 12 segments raises
            ' IndexOutOfRangeException; extra segments are ignored.
            Dim xcodigo() As String = _xCodigo.Split("-"c)

            miNew("xTipo") = xcodigo(0)
            miNew("xB") = xcodigo(1)
            miNew("xH") = xcodigo(2)
            miNew("xL") = xcodigo(3)
            miNew("xMaterial") = xcodigo(4)
            miNew("xBarniz") = xcodigo(5)
            miNew("xClapeta") = xcodigo(6)
            miNew("xTemperaturadisparo") = xcodigo(7)
            miNew("xActuador") = xcodigo(8)
            miNew("xAccesorio") = xcodigo(9)
            miNew("xMarcoadicional") = xcodigo(10)
            miNew("xModulocampo") = xcodigo(11)


            Return miNew
        End Function

        Private Sub unaBK(linea As DataRow, esteVZU As Integer, esteVS As Double, esteAPT As Integer, esteLWA As Double)
            Dim dr As DataRow = nuevalinea(dtModelos)

            'cargamos los datos básicos: Modelo, B, H y L del patron
            dr.Item("MODELO") = linea.Item("MODELO")
            dr.Item("B") = linea.Item("B")
            dr.Item("H") = linea.Item("H")
            dr.Item("L") = linea.Item("L")
            dr.Item("PESO") = linea.Item("PESO")
            dr.Item("AREA") = linea.Item("AREA")
            ' LIBRE starts as a copy of AREA.
            dr.Item("LIBRE") = linea.Item("AREA")

            ' The first four code segments are replaced with this size so that CODIGO and TEXTO
            ' describe the actual row.
            dr.Item("xTipo") = linea.Item("MODELO")
            dr.Item("xB") = linea.Item("B")
            dr.Item("xH") = linea.Item("H")
            dr.Item("xL") = linea.Item("L")
            'obtenemos los coeficientes guardados para B, H y ASG
            Dim drCO As DataRow = buscaCoeBK(dr)

            ' The first nonzero input picks the branch. If all are zero, no branch runs: VZU, VS,
            ' AP and LWAab keep their zeros and LWAstr is raised to 10 below.
            If esteVZU <> 0 Or esteVS <> 0 Then 'si llega con VZU o VS
                If esteVZU = 0 Then
                    ' With only VS given, VZU comes from the face area B*H (300 by 200 gives
                    ' 60000) and VS in VVarea mode 0; if both are given, both are kept as they
                    ' are.
                    dr.Item("VZU") = calGen.VVarea(dr("B") * dr("H"), esteVS, 0)
                Else
                    dr.Item("VZU") = esteVZU
                End If
                '    calculamos la VS
                If esteVS = 0 Then
                    dr.Item("VS") = calGen.VVarea(dr("B") * dr("H"), esteVZU, 1)
                Else
                    dr.Item("VS") = esteVS
                End If

                ' LWAstr = round((f102·ln(VZU) + f101)·KF1), so VZU must be positive for a finite
                ' logarithm.
                dr("LWAstr") = calGen.miRedondeo((drCO("f102") * (Math.Log(dr("VZU"))) + drCO("f101")) * drCO("KF1"), 0)
                'pasamos a Leq
                dr("LWAab") = calGen.miRedondeo(dr("LWAstr") + drCO("KF3"), 0)
                'calculamos la ap
                dr("AP") = calGen.miRedondeo(drCO("KF4") * drCO("f105") * (dr("VZU") ^ drCO("f106")), 0)


            ElseIf esteLWA <> 0 Then 'si llega con lwa. Hemos de buscar VS y VZU
                'primero el lwa estrado
                dr.Item("LWAstr") = esteLWA
                ' Inverts the sound formula: VZU = exp((LWAstr/KF1 − f101)/f102), so feeding it
                ' back into the LWAstr formula returns the given level up to rounding.
                dr("VZU") = calGen.miRedondeo(Math.Exp(((dr("LWAstr") / drCO("KF1") - drCO("f101")) / drCO("f102"))), 0)
                '    calculamos la VS
                dr("VS") = calGen.VVarea(dr("B") * dr("H"), dr("VZU"), 1)
                'calculamos la ap
                dr("AP") = calGen.miRedondeo(drCO("KF4") * drCO("f105") * (dr("VZU") ^ drCO("f106")), 0)
                'pasamos a Leq
                dr("LWAab") = calGen.miRedondeo(dr("LWAstr") + drCO("KF3"), 0)


            ElseIf esteAPT <> 0 Then 'si llega con AP
                ' AP = KF4·f105·VZU^f106 is solved for VZU as exp(ln(AP/(KF4·f105))/f106), and VS
                ' then follows from the area as in the other branches.
                dr("AP") = esteAPT
                '   hacemos el despeje: VZU
                dr("VZU") = calGen.miRedondeo(Math.Exp(Math.Log(dr("AP") / (drCO("KF4") * drCO("f105"))) / drCO("f106")), 0)
                dr("VS") = calGen.VVarea(dr("B") * dr("H"), dr("VZU"), 1)

                '    calculamos el Lwa estrado
                dr("LWAstr") = calGen.miRedondeo((drCO("f102") * (Math.Log(dr("VZU"))) + drCO("f101")) * drCO("KF1"), 0)
                'pasamos a Leq
                dr("LWAab") = calGen.miRedondeo(dr("LWAstr") + drCO("KF3"), 0)

            End If


            ' Raises LWAstr to 10 before the bands are derived, so FrLwa starts from at least 10.
            If dr("LWAstr") < 10 Then dr("LWAstr") = 10
            ' Bands are derived here from LWAab as it stands; lineaValida raises LWAab to 10 only
            ' afterwards.
            FrLwa(dr)  'calculamos lwa por Frecuencia

            ' Set before validation, so rejected rows also raise the flag.
            If dr("VS") > 10 Then miVsOut = True
            ' Only rows that pass get a code and a text, are counted and are added to the table
            ' and the list.
            If lineaValida(dr) Then

                dr("CODIGO") = creaCodigo(dr)
                dr("TEXTO") = sacaTexto(dr)
                If (dr("ASG") = "ASG") Then dr("DC_TEXTO") = sacaTextoDC(dr)

                dtModelos.Rows.Add(dr)
                miConteo += 1
                ' Runs after the row is added; if it fails, the row stays in dtModelos and in
                ' miConteo.
                RowToObject(dr)
            End If

        End Sub

        Private Function lineaValida(linACT As DataRow) As Boolean

            Try
                If Not revisaLineaNumeros(linACT) Then Return False
                ' Raises values to 10 before the range checks, so a computed 7 is tested as 10.
                If linACT("LWAstr") < 10 Then linACT("LWAstr") = 10
                If linACT("LWAab") < 10 Then linACT("LWAab") = 10

                If todos Then
                    Return True
                Else
                    'miramos si ha batido algún límite establecido. Sólo los revisamos si no hay definidos todos
                    If linACT("VZU") <> 0 Then
                        ' A zero value skips its range check. LWAstr and LWAab are at least 10 by
                        ' now, so they are always checked.
                        If Not limites(linACT("VZU"), limVzu) Then Return False
                    End If
                    If linACT("VS") <> 0 Then
                        If Not limites(linACT("VS"), limVs) Then Return False
                    End If
                    If linACT("AP") <> 0 Then
                        If Not limites(linACT("AP"), limAP) Then Return False
                    End If
                    If linACT("LWAstr") <> 0 Then
                        If Not limites(linACT("LWAstr"), limLwa) Then Return False
                    End If
                    If linACT("LWAab") <> 0 Then
                        ' Both sound levels are tested against the same limLwa range.
                        If Not limites(linACT("LWAab"), limLwa) Then Return False
                    End If
                End If


                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' IsNumeric of an Integer is always True, so the result depends only on whether each CInt
        ''' throws (DBNull, non-numeric text or outside the Integer range); the Catch turns that
        ''' into False.
        ''' </summary>
        Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
            Try
                If Not IsNumeric(CInt(linACT("VZU"))) Then Return False
                If Not IsNumeric(CInt(linACT("VS"))) Then Return False
                If Not IsNumeric(CInt(linACT("AP"))) Then Return False
                If Not IsNumeric(CInt(linACT("LWAstr"))) Then Return False
                If Not IsNumeric(CInt(linACT("LWAab"))) Then Return False
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

#Region "Frecuencias y fs"

        Private Sub FrLwa(ByRef miLin As DataRow)
            ' If the model is not in listFrs, Find returns a default Frs with all offsets 0, and
            ' every band equals the level itself.
            Dim frs As Frs = showFrs(miLin("MODELO"))
            Dim f63 As Integer, f125 As Integer, f250 As Integer, f500 As Integer, f1000 As Integer, f2000 As Integer, f4000 As Integer, f8000 As Integer

            ' Example: LWAstr 41 with the F2000 offset −8.5 gives 32.5, which Math.Round rounds to
            ' the even 32; F63 gives 47.
            f63 = Math.Round(miLin("LWAstr") + frs.F63, 0)
            f125 = Math.Round(miLin("LWAstr") + frs.F125, 0)
            f250 = Math.Round(miLin("LWAstr") + frs.F250, 0)
            f500 = Math.Round(miLin("LWAstr") + frs.F500, 0)
            f1000 = Math.Round(miLin("LWAstr") + frs.F1000, 0)
            f2000 = Math.Round(miLin("LWAstr") + frs.F2000, 0)
            f4000 = Math.Round(miLin("LWAstr") + frs.F4000, 0)
            f8000 = Math.Round(miLin("LWAstr") + frs.F8000, 0)

            ' Each band is raised to at least 10; LWAstr 20 gives F8000 at 4, stored as 10.
            ' Lower-case column names still resolve, because DataRow lookup is case-insensitive
            ' when only one column matches.
            miLin("f63str") = IIf(f63 < 10, 10, f63)
            miLin("f125str") = IIf(f125 < 10, 10, f125)
            miLin("f250str") = IIf(f250 < 10, 10, f250)
            miLin("f500str") = IIf(f500 < 10, 10, f500)
            miLin("f1000str") = IIf(f1000 < 10, 10, f1000)
            miLin("f2000str") = IIf(f2000 < 10, 10, f2000)
            miLin("f4000str") = IIf(f4000 < 10, 10, f4000)
            miLin("f8000str") = IIf(f8000 < 10, 10, f8000)

            ' The same offsets and floor are applied to LWAab for the "ab" columns.
            f63 = Math.Round(miLin("LWAab") + frs.F63, 0)
            f125 = Math.Round(miLin("LWAab") + frs.F125, 0)
            f250 = Math.Round(miLin("LWAab") + frs.F250, 0)
            f500 = Math.Round(miLin("LWAab") + frs.F500, 0)
            f1000 = Math.Round(miLin("LWAab") + frs.F1000, 0)
            f2000 = Math.Round(miLin("LWAab") + frs.F2000, 0)
            f4000 = Math.Round(miLin("LWAab") + frs.F4000, 0)
            f8000 = Math.Round(miLin("LWAab") + frs.F8000, 0)

            miLin("f63ab") = IIf(f63 < 10, 10, f63)
            miLin("f125ab") = IIf(f125 < 10, 10, f125)
            miLin("f250ab") = IIf(f250 < 10, 10, f250)
            miLin("f500ab") = IIf(f500 < 10, 10, f500)
            miLin("f1000ab") = IIf(f1000 < 10, 10, f1000)
            miLin("f2000ab") = IIf(f2000 < 10, 10, f2000)
            miLin("f4000ab") = IIf(f4000 < 10, 10, f4000)
            miLin("f8000ab") = IIf(f8000 < 10, 10, f8000)

        End Sub

        Private Function cargaFrs() As List(Of Frs)
            ' Only the BKPEN model has offsets; any other model gets zero offsets in FrLwa.
            Return New List(Of Frs) From {
                New Frs With {.Modelo = "BKPEN", .F63 = 6, .F125 = 6, .F250 = -2, .F500 = -3, .F1000 = -5, .F2000 = -8.5, .F4000 = -13.3, .F8000 = -16}
            }
        End Function
        Private Function showFrs(model As String) As Frs
            Return listFrs.Find(Function(fr As Frs) fr.Modelo = model)
        End Function
        ''' <summary>
        ''' Holds one offset for each band pair (F..str and F..ab) written by FrLwa.
        ''' </summary>
        Private Structure Frs
            Public Modelo As String
            Public F63, F125, F250, F500, F1000, F2000, F4000, F8000 As Double
        End Structure
#End Region


        Public ReadOnly Property bases As String() Implements IBKPEN.bases
            Get
                ' Entry "0" stands for no size; VzuLim takes entry 1 (100) and the last entry
                ' (800) as the default minimum and maximum.
                Return {"0", "100", "150", "200", "250", "300", "400", "500", "600", "700", "800"}
            End Get
        End Property
        Public ReadOnly Property alturas As String() Implements IBKPEN.alturas
            Get
                ' VzuLim takes 100 and 250 from this list as the default minimum and maximum.
                Return New String() {"0", "100", "125", "150", "160", "175", "200", "225", "250"}
            End Get
        End Property
        ''' <summary>
        ''' Uses "&gt;", "&lt;" and "=" rather than llenaPatron's 0/1/2 codes; any other code, or
        ''' "=" with 0, keeps the full range. Example: base 300 "&lt;" with no altura gives areas
        ''' 100*100 and 300*250.
        ''' </summary>
        Public ReadOnly Property VzuLim(base As Integer, baseX As String, Optional altura As Integer = 0, Optional alturaX As String = "") As Integer()
            Get
                ' The string entries convert implicitly to Integer.
                Dim minB As Integer = bases(1), maxB As Integer = bases(bases.Length - 1)
                Select Case baseX
                    Case ">"
                        minB = base
                    Case "<"
                        maxB = base
                    Case "="
                        If base <> 0 Then
                            minB = base
                            maxB = base
                        End If
                End Select

                Dim minH As Integer = alturas(1), maxH As Integer = alturas(alturas.Length - 1)
                Select Case alturaX
                    Case ">"
                        minH = altura
                    Case "<"
                        maxH = altura
                    Case "="
                        If altura <> 0 Then
                            minH = altura
                            maxH = altura
                        End If
                End Select

                ' The lowest flow pairs the smallest area with the lowest VS, and the highest
                ' pairs the largest area with the highest VS.
                Dim VZUmin As Integer = calGen.VVarea(minB * minH, VsLim(0), 0)
                Dim VZUmax As Integer = calGen.VVarea(maxB * maxH, VsLim(1), 0)

                Return New Integer() {VZUmin, VZUmax}
            End Get
        End Property

        Public ReadOnly Property VsLim As Double() Implements IBKPEN.VsLim
            Get
                ' Returns the field array itself, so a caller that edits it changes later VzuLim
                ' results.
                Return Me._VsLim
            End Get
        End Property
        Public ReadOnly Property AptLim As Integer() Implements IBKPEN.AptLim
            Get
                Return Me._AptLim
            End Get
        End Property
        Public ReadOnly Property LwaLim As Integer() Implements IBKPEN.LwaLim
            Get
                Return Me._LwaLim
            End Get
        End Property

        ''' <summary>
        ''' Inclusive at both ends and reads only the first two entries: with {10, 75}, 75 passes
        ''' and 76 fails.
        ''' </summary>
        Private Function limites(valor As Double, valores As Double()) As Boolean
            If valor >= valores(0) And valor <= valores(1) Then Return True
            Return False
        End Function


        ''' <summary>
        ''' Built through a late-bound Object. Any missing member or conversion error is swallowed
        ''' and the object is not added, so getBKPEN can be shorter than getModelos.
        ''' </summary>
        Private Sub RowToObject(linea As DataRow)
            Try
                Dim objBK As Object = New objBKPEN()
                objBK.MODELO = linea("MODELO")
                objBK.CODIGO = linea("CODIGO")
                objBK.TEXTO = linea("TEXTO")
                objBK.B = linea("B")
                objBK.H = linea("H")
                objBK.L = linea("L")
                objBK.AREA = linea("AREA")
                objBK.LIBRE = linea("LIBRE")
                objBK.PESO = linea("PESO")
                objBK.ASG = linea("ASG")

                objBK.VS = linea("VS")
                objBK.VZU = linea("VZU")
                objBK.AP = linea("AP")
                objBK.LWAstr = linea("LWAstr")

                objBK.F63str = linea("F63str")
                objBK.F125str = linea("F125str")
                objBK.F250str = linea("F250str")
                objBK.F500str = linea("F500str")
                objBK.F1000str = linea("F1000str")
                objBK.F2000str = linea("F2000str")
                objBK.F4000str = linea("F4000str")
                objBK.F8000str = linea("F8000str")

                ' The LWAab and band values read as 0 when they are DBNull.
                objBK.LWAab = If(IsDBNull(linea("LWAab")), 0, linea("LWAab"))

                objBK.F63ab = If(IsDBNull(linea("F63ab")), 0, linea("F63ab"))
                objBK.F125ab = If(IsDBNull(linea("F125ab")), 0, linea("F125ab"))
                objBK.F250ab = If(IsDBNull(linea("F250ab")), 0, linea("F250ab"))
                objBK.F500ab = If(IsDBNull(linea("F500ab")), 0, linea("F500ab"))
                objBK.F1000ab = If(IsDBNull(linea("F1000ab")), 0, linea("F1000ab"))
                objBK.F2000ab = If(IsDBNull(linea("F2000ab")), 0, linea("F2000ab"))
                objBK.F4000ab = If(IsDBNull(linea("F4000ab")), 0, linea("F4000ab"))
                objBK.F8000ab = If(IsDBNull(linea("F8000ab")), 0, linea("F8000ab"))

                objBK.MATERIAL = linea("xMaterial")
                objBK.BARNIZ = linea("xBarniz")
                objBK.CLAPETA = linea("xClapeta")
                objBK.TEMPERATURADISPARO = linea("xTemperaturadisparo")
                objBK.ACTUADORES = linea("xActuador")
                objBK.ACCESORIOS = linea("xAccesorio")
                objBK.MARCOADICIONAL = linea("xMarcoadicional")
                objBK.MODULOCAMPO = linea("xModulocampo")
                objBK.DLLVERSION = linea("DLLVERSION")

                listBKPEN.Add(objBK)
            Catch ex As Exception

            End Try
        End Sub
        Private Function buscaCoeBK(ByRef linea As DataRow) As DataRow
            ' Maps the row's ASG back to "SI"/"NO"; B 300, H 200 without ASG gives "B = 300 And H
            ' = 200 And ASG ='NO'".
            Dim elSIf As String = String.Format("B = {0} And H = {1} And ASG ='{2}'", linea("B"), linea("H"), If(linea("ASG") = "ASG", "SI", "NO"))

            Dim elCoe() As DataRow = Coef.Tables(1).Select(elSIf)
            ' Returns Nothing unless exactly one coefficient row matches; unaBK reads the result
            ' directly.
            If elCoe.Length = 1 Then
                Return elCoe(0)
            End If
            Return Nothing
        End Function
        Private Function creaCodigo(linea As DataRow) As String
            ' Joins the 12 x columns with '-' in the same order nuevalinea splits, so the result
            ' can be passed back to descripcion.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", linea("xTipo"), linea("xB"), linea("xH"), linea("xL"), linea("xMaterial"), linea("xBarniz"), linea("xClapeta"), linea("xTemperaturadisparo"), linea("xActuador"), linea("xAccesorio"), linea("xMarcoadicional"), linea("xModulocampo"))
        End Function
        Private Function sacaTexto(linea As DataRow) As String
            ' Each segment is translated with busTexto(var, value); B, H and L use a single
            ' template (opc "-") whose [B], [H] or [L] placeholder is replaced with the size.
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}| {10} | {11}", busTexto("TIPO", linea("xTipo")), busTexto("B", "-").Replace("[B]", linea("xB")), busTexto("H", "-").Replace("[H]", linea("xH")), busTexto("L", "-").Replace("[L]", linea("xL")), busTexto("MATERIAL", linea("xMaterial")), busTexto("BARNIZ", linea("xBarniz")), busTexto("CLAPETA", linea("xClapeta")), busTexto("TEMPERATURADISPARO", linea("xTemperaturadisparo")), busTexto("ACTUADOR", linea("xActuador")), busTexto("ACCESORIO", linea("xAccesorio")), busTexto("MARCOADICIONAL", linea("xMarcoadicional")), busTexto("MODULOCAMPO", linea("xModulocampo")))
        End Function
        Private Function sacaTextoDC(linea As DataRow) As String
            ' The DC text is one fixed entry and does not depend on the row.
            Return String.Format("{0}", busTexto("DC_ASG", "-"))
        End Function
        Public Function descripcion(codigo As String) As String Implements IBKPEN.descripcion
            ' Builds the same description as sacaTexto, but from a code string; it needs at least
            ' 12 segments.
            Dim micod() As String = codigo.Split("-"c)

            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}", busTexto("TIPO", micod(0)), busTexto("B", "-").Replace("[B]", micod(1)), busTexto("H", "-").Replace("[H]", micod(2)), busTexto("L", "-").Replace("[L]", micod(3)), busTexto("MATERIAL", micod(4)), busTexto("BARNIZ", micod(5)), busTexto("CLAPETA", micod(6)), busTexto("TEMPERATURADISPARO", micod(7)), busTexto("ACTUADOR", micod(8)), busTexto("ACCESORIO", micod(9)), busTexto("MARCOADICIONAL", micod(10)), busTexto("MODULOCAMPO", micod(11)))
        End Function

        Private Function busTexto(var As String, Optional opc As String = "-") As String
            ' Single quotes in opc are doubled so the value stays inside the filter's string
            ' literal.
            Dim ElSIf As String = String.Format("var ='{0}' AND opc='{1}'", var, Replace(opc, "'", "''"))
            Dim elRsl() As DataRow = _textos.Select(ElSIf)
            ' Returns Nothing unless exactly one text row matches; a duplicated var/opc pair also
            ' yields Nothing.
            If elRsl.Length = 1 Then
                Return elRsl(0)("texto")
            End If
            Return Nothing
        End Function


    End Class
End Namespace
