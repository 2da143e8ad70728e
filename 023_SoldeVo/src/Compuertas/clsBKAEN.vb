' Sizes BKAEN dampers for a requested airflow condition. It filters a catalogue of base, height
' and length combinations, then works out face velocity, pressure drop and sound power for each
' one, and keeps only the rows that fall within the configured limits. Callers first set the size
' filters and call Iniciame, which loads the coefficients and fills the catalogue subset. They
' then set one driving value (VZU or VS, else Lwa, else AP), the ASG flag, the limit arrays and a
' twelve-part code, and call misModelos. Each catalogue row is calculated either from an exact
' coefficient row or by interpolating between coefficient rows at the neighbouring hundreds of
' base and height; octave bands, a code and a localized text are then added. Accepted rows go both
' to the COMPUERTAS table and to a list of objBKAEN objects, read back through getModelos and
' getBKAEN.
Namespace Compuertas

    ''' <summary>
    ''' Inputs arrive through write-only properties and results leave through read-only ones, and
    ''' all of them share the private fields below, so a property set between Iniciame and
    ''' misModelos changes the next result.
    ''' </summary>
    Public Class clsBKAEN
        Implements IBKAEN


        ''' <summary>
        ''' Supplies VVarea, interpolar and miRedondeo, which every derived velocity, pressure and
        ''' level in this class passes through.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        ''' <summary>
        ''' Source of the catalogue (sacaModelosBKAEN), the coefficient rows (sacaCoeBKAEN) and the
        ''' localized texts (sacaTextosBKAEN).
        ''' </summary>
        Protected SLdata As New datos.clsDatosBK

        'Frecuencies Struct 
        Private Structure Frs
            ''' <summary>
            ''' Key compared with a result row's MODELO column by showFrs.
            ''' </summary>
            Dim Modelo As String
            ''' <summary>
            ''' Each F field is a dB offset that FrLwa adds to an overall sound level to give that
            ''' octave band.
            ''' </summary>
            Dim F63 As Double
            Dim F125 As Double
            Dim F250 As Double
            Dim F500 As Double
            Dim F1000 As Double
            Dim F2000 As Double
            Dim F4000 As Double
            Dim F8000 As Double
        End Structure


        ''' <summary>
        ''' Filled once by cargaFrs in the constructor and only read afterwards.
        ''' </summary>
        Private listFrs As List(Of Frs)


        'Table to show results
        Private dtPatron As DataTable
        ''' <summary>
        ''' Output table with one row per accepted size; its columns are defined in creaModelos.
        ''' </summary>
        Private dtModelos As DataTable

        'Data from the database
        Private Compuertas As New DataSet '(Compuertas in idioma)
        ''' <summary>
        ''' Loaded by Iniciame rather than the constructor; until then dtPatron is empty too, so
        ''' misModelos has nothing to calculate. Only Tables(1) is queried, by buscaCoeBK and
        ''' sacaNormalBKAEN.
        ''' </summary>
        Protected Coef As New DataSet 'Coeficientes colgante (Tablas3 y 4)

        ''' <summary>
        ''' Mirrors the accepted dtModelos rows as objects built by RowToObject, in the same order.
        ''' </summary>
        Private listBKAEN As List(Of objBKAEN)

        '==============================================
        Private miConteo As Integer
        Private miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Set when any calculated row, accepted or not, has VS above 10; cleared at the start of
        ''' llenaModelos.
        ''' </summary>
        Private miVsOut As Boolean

        'Parametros leidos 
        Private miModelo As String
        ''' <summary>
        ''' Always added to the catalogue query as L = value, so it has to match a catalogue length
        ''' such as those listed in Longitudes.
        ''' </summary>
        Private miLongitud As Integer
        ''' <summary>
        ''' A zero base or height skips that dimension's condition in llenaPatron.
        ''' </summary>
        Private miBase As Integer
        Private miAltura As Integer

        'Logicas bases y alturas
        Private miBaseX As Integer
        Private miAlturaX As Integer

        'Datos calculados
        Private miVzu As Integer
        Private miVs As Double
        Private miAP As Double
        Private miLwa As Double
        ''' <summary>
        ''' "SI" selects the ASG coefficient rows and marks result rows with ASG; any other value
        ''' selects the NO rows.
        ''' </summary>
        Private miASG As String

        ''' <summary>
        ''' When True, lineaValida skips every limit check and keeps each row that passes the
        ''' numeric check.
        ''' </summary>
        Dim todos As Boolean = False
        '==============================================
        'limites configuratorios
        Dim limVzu() As Double
        Dim limVs() As Double
        Dim limAP() As Double
        Dim limLwa() As Double

        Public WriteOnly Property Idioma As String Implements IBKAEN.Idioma
            Set(value As String)
                ' Replaces the texts used by busTexto; a language with no text rows falls back to
                ' EN.
                _lengua = value
                _textos = If(SLdata.sacaTextosBKAEN(_lengua).Rows.Count = 0,
                              SLdata.sacaTextosBKAEN("EN"),
                              SLdata.sacaTextosBKAEN(_lengua))
            End Set
        End Property

        ''' <summary>
        ''' Lookup table with var, opc and texto columns, filtered by busTexto.
        ''' </summary>
        Dim _textos As New DataTable
        Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL"})
        ''' <summary>
        ''' Starts as EN, the first entry of lengList.
        ''' </summary>
        Dim _lengua As String = lengList.First
        '==============================================
        Public WriteOnly Property NuevoCodigo As String Implements IBKAEN.NuevoCodigo
            Set(value As String)
                ' Must be set before misModelos, because nuevalinea splits it on dashes and reads
                ' twelve parts from it.
                _xCodigo = value
            End Set
        End Property
        Protected _xCodigo As String
        '==============================================
        Public ReadOnly Property VsOut As Boolean Implements IBKAEN.VsOut
            Get
                Return miVsOut
            End Get
        End Property
        Public ReadOnly Property Mensaje As String Implements IBKAEN.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        Public ReadOnly Property Contador As Integer Implements IBKAEN.Contador
            Get
                Return miConteo
            End Get
        End Property
        Public ReadOnly Property Total As Integer Implements IBKAEN.Total
            Get
                Return miTotal
            End Get
        End Property
        Public WriteOnly Property Modelo As String Implements IBKAEN.Modelo
            Set(value As String)
                miModelo = value
            End Set
        End Property
        Public WriteOnly Property BaseX As Integer Implements IBKAEN.BaseX
            Set(value As Integer)
                miBaseX = value
            End Set
        End Property
        Public WriteOnly Property AlturaX As Integer Implements IBKAEN.AlturaX
            Set(value As Integer)
                miAlturaX = value
            End Set
        End Property
        Public WriteOnly Property Longitud As Integer Implements IBKAEN.Longitud
            Set(value As Integer)
                miLongitud = value
            End Set
        End Property
        Public WriteOnly Property Base As Integer Implements IBKAEN.Base
            Set(value As Integer)
                miBase = value
            End Set
        End Property
        Public WriteOnly Property Altura As Integer Implements IBKAEN.Altura
            Set(value As Integer)
                miAltura = value
            End Set
        End Property
        Public WriteOnly Property VZU As Integer Implements IBKAEN.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property
        Public WriteOnly Property VS As Double Implements IBKAEN.VS
            Set(value As Double)
                miVs = value
            End Set
        End Property
        Public WriteOnly Property AP As Double Implements IBKAEN.AP
            Set(value As Double)
                miAP = value
            End Set
        End Property
        Public WriteOnly Property Lwa As Double Implements IBKAEN.Lwa
            Set(value As Double)
                miLwa = value
            End Set
        End Property
        Public WriteOnly Property ASG As String Implements IBKAEN.ASG
            Set(value As String)
                miASG = value
            End Set
        End Property

        Public WriteOnly Property limitesVZU As Double() Implements IBKAEN.limitesVZU
            Set(value As Double())
                limVzu = value
            End Set
        End Property
        Public WriteOnly Property limitesVS As Double() Implements IBKAEN.limitesVS
            Set(value As Double())
                limVs = value
            End Set
        End Property
        Public WriteOnly Property limitesAP As Double() Implements IBKAEN.limitesAP
            Set(value As Double())
                limAP = value
            End Set
        End Property
        Public WriteOnly Property limitesLWA As Double() Implements IBKAEN.limitesLWA
            Set(value As Double())
                limLwa = value
            End Set
        End Property
        Public WriteOnly Property todosReg As Boolean Implements IBKAEN.todosReg
            Set(value As Boolean)
                todos = value
            End Set
        End Property
        '==============================================
        Public ReadOnly Property getBKAEN As List(Of objBKAEN) Implements IBKAEN.getBKAEN
            Get
                ' Returns the same list instance that llenaModelos clears, so a caller holding it
                ' sees it emptied on the next misModelos.
                Return Me.listBKAEN
            End Get
        End Property
        '==============================================
        Public ReadOnly Property getModelos As DataTable Implements IBKAEN.getModelos
            Get
                ' Same table instance that llenaModelos clears and refills.
                Return Me.dtModelos
            End Get
        End Property

        ''' <summary>
        ''' Builds empty tables and loads the catalogue and texts; the coefficients wait for
        ''' Iniciame.
        ''' </summary>
        Public Sub New()
            listFrs = cargaFrs()
            Me.dtModelos = New DataTable
            Me.dtPatron = New DataTable
            Me.listBKAEN = New List(Of objBKAEN)


            Me.Compuertas = SLdata.sacaModelosBKAEN()

            ' Uses English texts when the starting language has no rows.
            _textos = If(SLdata.sacaTextosBKAEN(_lengua).Rows.Count = 0,
                          SLdata.sacaTextosBKAEN("EN"),
                          SLdata.sacaTextosBKAEN(_lengua))

            ' Columns must exist before llenaPatron imports rows, because ImportRow copies only
            ' the columns the target table already has, here MODELO, NW, B, H, L, AREA and PESO.
            creaPatron()
            creaModelos()
        End Sub


        ''' <summary>
        ''' Call after setting the size filters and before misModelos: it loads the coefficients,
        ''' then refreshes dtPatron.
        ''' </summary>
        Public Sub Iniciame() Implements IBKAEN.Iniciame

            Me.Coef = SLdata.sacaCoeBKAEN()

            llenaPatron()
            miConteo = 0
        End Sub
        ''' <summary>
        ''' Runs the calculation over dtPatron with the driving values, ASG flag, limits and code
        ''' set so far.
        ''' </summary>
        Public Sub misModelos() Implements IBKAEN.misModelos
            llenaModelos()
        End Sub

        '================= PRIVATE SUBS;
        Private Sub creaPatron()
            ' Only these catalogue columns reach the calculation; unaBK copies them into each
            ' result row.
            dtPatron.TableName = "PATRON"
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
            ' The x-prefixed columns hold the twelve code segments; the str and ab F columns hold
            ' the octave bands derived from LWAstr and LWAab.
            dtModelos.TableName = "COMPUERTAS"
            With dtModelos.Columns
                .Add("MODELO", GetType(String))
                .Add("B", GetType(Integer))
                .Add("H", GetType(Integer))
                .Add("L", GetType(Integer))
                .Add("AREA", GetType(Double)) 'Area Nominal
                .Add("LIBRE", GetType(Double))  'Area Libre
                .Add("PESO", GetType(Integer))
                .Add("ASG", GetType(String))

                .Add("AP", GetType(Integer))

                .Add("LWAstr", GetType(Integer)) 'Lwa a velocidad calculada; de la tabla4
                .Add("LWAab", GetType(Integer)) 'Lwa grupo; de la tabla3
                .Add("VS", GetType(Double)) 'de la tabla 2
                .Add("VZU", GetType(Integer)) 'de la tabla 1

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

                ' Filled with this assembly's version by nuevalinea.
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

        Private Sub llenaPatron()
            ' Example: Altura 300 with AlturaX 1, Base 0 and Longitud 500 builds "MODELO = 'BKAEN'
            ' AND H <= 300 AND L =500".
            Dim cQuery As String = String.Format("MODELO = '{0}'", "BKAEN")
            If miAltura <> 0 Then

                Select Case miAlturaX
                    Case 0
                        cQuery += " AND H = " & miAltura
                    Case 1
                        cQuery += " AND H <= " & miAltura
                    Case 2
                        cQuery += " AND H >= " & miAltura
                End Select
            End If
            If miBase <> 0 Then

                Select Case miBaseX
                    Case 0
                        cQuery += " AND B =" & miBase
                    Case 1
                        cQuery += " AND B <=" & miBase
                    Case 2
                        cQuery += " AND B >=" & miBase
                End Select
            End If

            cQuery += String.Format(" AND L ={0}", miLongitud)

            ' Clearing first lets Iniciame be called repeatedly without accumulating rows; the
            ' source is the catalogue's second table.
            dtPatron.Rows.Clear()
            For Each fila As DataRow In (Compuertas.Tables(1)).Select(cQuery)
                dtPatron.ImportRow(fila)
            Next

        End Sub
        ''' <summary>
        ''' listBKAEN, dtModelos and miConteo are cleared here, so repeated calls start afresh.
        ''' </summary>
        Private Sub llenaModelos()
            listBKAEN.Clear()
            dtModelos.Rows.Clear()
            miConteo = 0
            miVsOut = False

            ' The shared fields are passed as the driving values, so unaBK's parameters equal the
            ' fields its interpolation branch reads, except that miAP is rounded to Integer on the
            ' way in.
            For Each elemento As DataRow In dtPatron.Rows
                unaBK(elemento, miVzu, miVs, miAP, miLwa)
            Next
        End Sub

        ''' <summary>
        ''' Starts every numeric column at zero, so a row with no driving value still carries
        ''' numbers. The ASG column set here from miASG later decides the coefficient query in
        ''' buscaCoeBK.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim myRow As DataRow = dtModelos.NewRow
            myRow("MODELO") = "" : myRow("B") = 0 : myRow("H") = 0 : myRow("L") = 0
            myRow("PESO") = 0 : myRow("ASG") = If(miASG = "SI", "ASG", "")
            myRow("AREA") = 0 : myRow("LIBRE") = 0 : myRow("VZU") = 0 : myRow("VS") = 0
            myRow("AP") = 0
            myRow("LWAstr") = 0 : myRow("LWAab") = 0
            myRow("F63str") = 0 : myRow("F125str") = 0 : myRow("F250str") = 0 : myRow("F500str") = 0
            myRow("F1000str") = 0 : myRow("F2000str") = 0 : myRow("F4000str") = 0 : myRow("F8000str") = 0
            myRow("F63ab") = 0 : myRow("F125ab") = 0 : myRow("F250ab") = 0 : myRow("F500ab") = 0
            myRow("F1000ab") = 0 : myRow("F2000ab") = 0 : myRow("F4000ab") = 0 : myRow("F8000ab") = 0
            myRow("PRECIO") = 0
            myRow("CODIGO") = "" : myRow("TEXTO") = ""
            myRow("DC_TEXTO") = ""
            ' Version of the assembly containing this class, copied onto every result row.
            myRow("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
            myRow("PG") = ""
            Dim str() As String
            ' Requires _xCodigo to have at least twelve dash-separated parts, otherwise the
            ' indexing below throws. unaBK then overwrites the first four parts with the catalogue
            ' size.
            str = _xCodigo.Split("-"c)
            myRow("xTipo") = str(0)
            myRow("xB") = str(1)
            myRow("xH") = str(2)
            myRow("xL") = str(3)
            myRow("xMaterial") = str(4)
            myRow("xBarniz") = str(5)
            myRow("xClapeta") = str(6)
            myRow("xTemperaturadisparo") = str(7)
            myRow("xActuador") = str(8)
            myRow("xAccesorio") = str(9)
            myRow("xMarcoadicional") = str(10)
            myRow("xModulocampo") = str(11)

            Return myRow
        End Function

        ''' <summary>
        ''' Builds one result row from a catalogue row and adds it to dtModelos and listBKAEN when
        ''' lineaValida accepts it. An exact coefficient row is used through closed formulas;
        ''' otherwise values are interpolated from neighbouring sizes.
        ''' </summary>
        Private Sub unaBK(ByVal linea As DataRow, ByVal esteVZU As Integer, ByVal esteVS As Double, ByVal esteAPT As Integer, ByVal esteLWA As Double)
            Dim nLinea As DataRow = nuevalinea(dtModelos)
            Dim pBase As Integer : Dim aBase As Integer
            Dim pAltura As Integer : Dim aAltura As Integer

            nLinea("MODELO") = linea("MODELO")
            nLinea("B") = linea("B")
            nLinea("H") = linea("H")
            nLinea("L") = linea("L")
            nLinea("PESO") = linea("PESO")
            nLinea("AREA") = linea("AREA")
            ' Free area is taken as equal to the nominal area.
            nLinea("LIBRE") = linea("AREA")
            ' Replacing the first four code segments makes the generated code carry this row's
            ' type and size.
            nLinea("xTipo") = linea("MODELO")
            nLinea("xB") = linea("B")
            nLinea("xH") = linea("H")
            nLinea("xL") = linea("L")

            ' Matches only when exactly one coefficient row has this B, H and ASG flag.
            Dim MiLin As DataRow = buscaCoeBK(nLinea)
            'interpolar ancho/lwa y luego alto/lwa

            If Not IsNothing(MiLin) Then 'Tengo codigo Square -lineal- entonces solo interpolo LWA

                ' Priority is VZU or VS, then LWA, then AP; if all are zero, VZU, VS, AP and
                ' LWAstr keep their zero defaults.
                If esteVZU <> 0 Or esteVS <> 0 Then
                    ' With only VS given, VZU comes from VVarea over the area B*H. When both are
                    ' given, each is used as given.
                    If esteVZU = 0 Then : nLinea("VZU") = calGen.VVarea(nLinea("B") * nLinea("H"), esteVS) : Else : nLinea("VZU") = esteVZU : End If
                    If esteVS = 0 Then : nLinea("VS") = calGen.VVarea(nLinea("B") * nLinea("H"), esteVZU, 1) : Else : nLinea("VS") = esteVS : End If
                    ' AP and LWAstr both derive from the same VZU, so they stay consistent with
                    ' each other.
                    nLinea("AP") = APTvzuBKAEN(nLinea("VZU"), MiLin("COE5"), MiLin("COE6"), MiLin("COE8"))
                    nLinea("LWAstr") = LWAvzuBKAEN(nLinea("VZU"), MiLin("COE1"), MiLin("COE2"), MiLin("COE7"))
                ElseIf esteLWA <> 0 Then
                    nLinea("LWAstr") = esteLWA
                    ' The Integer return rounds VZU, so the VS and AP derived from it come from
                    ' the rounded value.
                    nLinea("VZU") = VZUlwaBKAEN(nLinea("LWAstr"), MiLin("COE1"), MiLin("COE2"), MiLin("COE7"))
                    nLinea("VS") = calGen.VVarea(nLinea("B") * nLinea("H"), nLinea("VZU"), 1)
                    nLinea("AP") = APTvzuBKAEN(nLinea("VZU"), MiLin("COE5"), MiLin("COE6"), MiLin("COE8"))
                ElseIf esteAPT <> 0 Then
                    nLinea("AP") = esteAPT
                    nLinea("VZU") = VZUaptBKAEN(nLinea("AP"), MiLin("COE5"), MiLin("COE6"), MiLin("COE8"))
                    nLinea("VS") = calGen.VVarea(nLinea("B") * nLinea("H"), nLinea("VZU"), 1)
                    nLinea("LWAstr") = LWAvzuBKAEN(nLinea("VZU"), MiLin("COE1"), MiLin("COE2"), MiLin("COE7"))
                End If
                ' LWAab is LWAstr plus the COE9 offset, rounded by miRedondeo, and is taken before
                ' LWAstr is raised to 10 below.
                nLinea("LWAab") = calGen.miRedondeo(nLinea("LWAstr") + MiLin("COE9"), 0)
                ' The 10 dB floor is applied before FrLwa, so the str bands start from at least
                ' 10.
                If nLinea("LWAstr") < 10 Then nLinea("LWAstr") = 10
                FrLwa(nLinea)
            Else 'Tengo que interpolar la base y la altura

                ' Stays Nothing when both dimensions are on the hundred grid but no single exact
                ' row was found; the row then keeps its zero values.
                Dim valores() As Double = Nothing

                Dim vBase As Integer = nLinea("B") : Dim vAltura As Integer = nLinea("H")
                ' Example: B 450 gives aBase 400 and pBase 500, while B 400 leaves both at 0,
                ' meaning the base is already on the grid.
                If vBase Mod 100 <> 0 Then
                    aBase = Int(vBase / 100) * 100
                    pBase = (Int(vBase / 100) + 1) * 100

                End If

                If vAltura Mod 100 <> 0 Then
                    aAltura = Int(vAltura / 100) * 100
                    pAltura = (Int(vAltura / 100) + 1) * 100

                End If

                ' Base on the grid: interpolate only over height, between the rows at aAltura and
                ' pAltura.
                If (aBase = 0 And pBase = 0) Then 'barni square Alto (fijo) 200 =< H =< 800  y ancho por rata 200 =< ancho =< 1500
                    If aAltura <> 0 Or pAltura <> 0 Then
                        Dim linInf As DataRow = sacaNormalBKAEN(nLinea("B"), aAltura)
                        Dim linSup As DataRow = sacaNormalBKAEN(nLinea("B"), pAltura)
                        valores = interBKAEN(linInf, linSup, 1, nLinea("H"))
                    End If
                ElseIf (aAltura = 0 And pAltura = 0) Then 'barni square Ancho (fijo) 200 =< ancho =< 1500  y alto por rata 200 =< H =< 800 
                    ' Height on the grid: interpolate over base (tipo 0), between aBase and pBase
                    ' at the exact height.
                    Dim linInf As DataRow = sacaNormalBKAEN(aBase, nLinea("H"))
                    Dim linSup As DataRow = sacaNormalBKAEN(pBase, nLinea("H"))

                    valores = interBKAEN(linInf, linSup, 0, nLinea("B"))
                Else 'Polinómico 4x4
                    ' Both dimensions off the grid: interpolate over height at aBase and again at
                    ' pBase, then interpolate those two results over base.
                    Dim linInf_up As DataRow = sacaNormalBKAEN(aBase, aAltura)
                    Dim linSup_up As DataRow = sacaNormalBKAEN(aBase, pAltura)
                    Dim val_up() As Double = interBKAEN(linInf_up, linSup_up, 1, nLinea("H"))

                    Dim linInf_down As DataRow = sacaNormalBKAEN(pBase, aAltura)
                    Dim linSup_down As DataRow = sacaNormalBKAEN(pBase, pAltura)
                    Dim val_down() As Double = interBKAEN(linInf_down, linSup_down, 1, nLinea("H"))
                    ' Five slots in interBKAEN's return order: VZU, VS, AP, LWAstr, LWAab.
                    ReDim valores(4) '0VZU/ 1VS /2AP /3RA /4LWA
                    valores(0) = calGen.interpolar(nLinea("B"), aBase, pBase, val_up(0), val_down(0))
                    ' VS alone is interpolated with the extra argument 1 and rounded to one
                    ' decimal, as interBKAEN does.
                    valores(1) = Math.Round(calGen.interpolar(nLinea("B"), aBase, pBase, val_up(1), val_down(1), 1), 1)
                    valores(2) = calGen.interpolar(nLinea("B"), aBase, pBase, val_up(2), val_down(2))
                    valores(3) = calGen.interpolar(nLinea("B"), aBase, pBase, val_up(3), val_down(3))
                    valores(4) = calGen.interpolar(nLinea("B"), aBase, pBase, val_up(4), val_down(4))
                End If
                ' The requested quantity is kept as given and the others come from the
                ' interpolated vector; VS is recomputed from VZU rather than read from valores(1).
                If Not IsNothing(valores) Then
                    'Si me pide vzu-lwa/vzu-vs/lwa-vs
                    If miVzu <> 0 Or miVs <> 0 Then
                        'Si me pide lwa-vs
                        If miVzu = 0 Then : nLinea("VZU") = calGen.VVarea(nLinea("B") * nLinea("H"), miVs) : Else : nLinea("VZU") = miVzu : End If
                        If miVs = 0 Then : nLinea("VS") = calGen.VVarea(nLinea("B") * nLinea("H"), miVzu, 1) : Else : nLinea("VS") = miVs : End If
                        nLinea("AP") = valores(2)
                        nLinea("LWAstr") = valores(3)
                        nLinea("LWAab") = valores(4)
                    ElseIf miLwa <> 0 Then
                        nLinea("LWAstr") = miLwa
                        nLinea("VZU") = valores(0)
                        nLinea("VS") = calGen.VVarea(nLinea("B") * nLinea("H"), nLinea("VZU"), 1)
                        nLinea("AP") = valores(2)
                        nLinea("LWAab") = valores(4)
                    ElseIf miAP <> 0 Then
                        nLinea("AP") = miAP
                        nLinea("VZU") = valores(0)
                        nLinea("VS") = calGen.VVarea(nLinea("B") * nLinea("H"), nLinea("VZU"), 1)
                        nLinea("LWAstr") = valores(3)
                        nLinea("LWAab") = valores(4)
                    End If
                    ' Unlike the exact branch, LWAab here comes from the vector and is not
                    ' recomputed after this clamp.
                    If nLinea("LWAstr") < 10 Then nLinea("LWAstr") = 10
                    FrLwa(nLinea)
                End If
            End If


            ' Raised before validation, so a row rejected by the limits still sets VsOut.
            If nLinea("VS") > 10 Then miVsOut = True
            ' CODIGO and TEXTO are built only for accepted rows, and miConteo counts exactly the
            ' rows added to dtModelos.
            If lineaValida(nLinea) Then
                nLinea("CODIGO") = creaCodigo(nLinea)
                nLinea("TEXTO") = sacaTexto(nLinea)
                ' The ASG marker written by nuevalinea triggers the extra DC text.
                If nLinea("ASG") = "ASG" Then
                    nLinea("DC_TEXTO") = sacaTextoDC(nLinea)
                End If
                dtModelos.Rows.Add(nLinea)
                miConteo += 1
                ' RowToObject catches its own errors, so a failed object does not stop the loop.
                RowToObject(nLinea)
            End If

        End Sub

        Private Function lineaValida(ByVal linACT As DataRow) As Boolean
            Try
                If Not revisaLineaNumeros(linACT) Then Return False
                ' The clamp happens before the LWA check, so a lower LWA limit above 10 can still
                ' reject a clamped row.
                If linACT.Item("LWAstr") < 10 Then linACT.Item("LWAstr") = 10
                If linACT.Item("LWAab") < 10 Then linACT.Item("LWAab") = 10
                If Not todos Then
                    'VZU
                    If linACT.Item("VZU") <> 0 Then
                        ' A zero value skips its check, so values left at the nuevalinea defaults
                        ' never cause rejection.
                        If Not limites(linACT("VZU"), limVzu) Then Return False
                    End If

                    'VS
                    If linACT.Item("VS") <> 0 Then
                        If Not limites(linACT("VS"), limVs) Then Return False
                    End If

                    'AP
                    If linACT.Item("AP") <> 0 Then
                        If Not limites(linACT("AP"), limAP) Then Return False
                    End If

                    'LWAstr
                    If linACT.Item("LWAstr") <> 0 Then
                        If Not limites(linACT("LWAstr"), limLwa) Then Return False
                    End If
                    'LWAab
                    If linACT.Item("LWAab") <> 0 Then
                        If Not limites(linACT("LWAab"), limLwa) Then Return False
                    End If

                End If
                Return True
            Catch ex As Exception
                ' Any exception, including one from a limit array that was never set, rejects the
                ' row.
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The result rests on CInt: DBNull or non-numeric content throws and gives False, and once
        ''' CInt succeeds IsNumeric is always True.
        ''' </summary>
        Public Function revisaLineaNumeros(ByVal linACT As DataRow) As Boolean
            Try
                If Not IsNumeric(CInt(linACT.Item("VZU"))) Then
                    Return False
                End If
                If Not IsNumeric(CInt(linACT.Item("VS"))) Then
                    Return False
                End If
                If Not IsNumeric(CInt(linACT.Item("AP"))) Then
                    Return False
                End If
                If Not IsNumeric(CInt(linACT.Item("LWAstr"))) Then
                    Return False
                End If
                If Not IsNumeric(CInt(linACT.Item("LWAab"))) Then
                    Return False
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        '================= Private Interpolations
        Private Function LWAvzuBKAEN(ByVal Vzu As Double, ByVal Coe1 As Double, ByVal Coe2 As Double, ByVal Coe7 As Double) As Integer
            ' LWA = (COE2*ln(VZU) + COE1)*COE7, rounded on return to Integer. Example: COE1 5,
            ' COE2 10, COE7 1 and VZU 100 give 10*4.605+5 = 51.05, returned as 51.
            Return ((Coe2 * Math.Log(Vzu)) + Coe1) * Coe7
        End Function

        Private Function VZUlwaBKAEN(ByVal Lwa As Double, ByVal Coe1 As Double, ByVal Coe2 As Double, ByVal Coe7 As Double) As Integer
            ' Inverse of LWAvzuBKAEN: VZU = exp((LWA/COE7 - COE1)/COE2). With the numbers above,
            ' LWA 51 gives exp(4.6) = 99.48, returned as 99 rather than 100 because the forward
            ' value was already rounded.
            Return (Math.Exp(((Lwa / Coe7) - Coe1) / Coe2))
        End Function

        Private Function APTvzuBKAEN(ByVal Vzu As Double, ByVal Coe5 As Double, ByVal Coe6 As Double, ByVal Coe8 As Double) As Integer
            ' AP = COE5*VZU^COE6*COE8. Example: COE5 0.5, COE6 2, COE8 1 and VZU 20 give 0.5*400 =
            ' 200.
            Return (Coe5 * Vzu ^ Coe6) * Coe8
        End Function

        Private Function VZUaptBKAEN(ByVal Apt As Double, ByVal Coe5 As Double, ByVal Coe6 As Double, ByVal Coe8 As Double) As Integer
            ' Inverse of APTvzuBKAEN: with the same coefficients, AP 200 gives (200/0.5)^(1/2) =
            ' 20.
            Return (Apt / (Coe5 * Coe8)) ^ (1 / Coe6)
        End Function

        ''' <summary>
        ''' Computes VZU, VS, AP and LWAstr at the lower and upper coefficient rows from the driving
        ''' value, then interpolates each at valor across B (tipo 0) or H (any other tipo). Returns
        ''' {VZU, VS, AP, LWAstr, LWAab}.
        ''' </summary>
        Private Function interBKAEN(ByRef linInf As DataRow, linSup As DataRow, ByVal tipo As Integer, ByVal valor As Integer) As Double()
            Dim vzuInf As Integer : Dim vzuSup As Integer
            Dim vsInf As Double : Dim vsSup As Double
            Dim apInf As Integer : Dim apSup As Integer
            Dim lwaInf_str As Integer : Dim lwaSup_str As Integer

            ' The sound offset is the mean of both rows' COE9, truncated by Int: COE9 values of 3
            ' and 4 give 3.5, then 3.
            Dim lwaRed As Integer = Int(((linInf("COE9") + linSup("COE9")) / 2))

            ' Same priority as unaBK: VZU or VS, then LWA, then AP; with none set, every value
            ' stays 0.
            If miVzu <> 0 Or miVs <> 0 Then
                If miVzu = 0 Then
                    ' When only VS is given, VZU depends on each row's own area, so the two bounds
                    ' differ.
                    vzuInf = calGen.VVarea(linInf.Item("B") * linInf.Item("H"), miVs)
                Else : vzuInf = miVzu
                End If

                If miVs = 0 Then
                    vsInf = calGen.VVarea(linInf.Item("B") * linInf.Item("H"), miVzu, 1)
                Else : vsInf = miVs
                End If
                apInf = APTvzuBKAEN(vzuInf, linInf("coe5"), linInf("coe6"), linInf("coe8"))
                lwaInf_str = LWAvzuBKAEN(vzuInf, linInf("coe1"), linInf("coe2"), linInf("coe7"))
            ElseIf miLwa <> 0 Then
                If (apInf = 0 And vzuInf = 0 And vsInf = 0) Then
                    lwaInf_str = miLwa
                    vzuInf = VZUlwaBKAEN(lwaInf_str, linInf("coe1"), linInf("coe2"), linInf("coe7"))
                    vsInf = calGen.VVarea(linInf("B") * linInf("H"), vzuInf, 1)
                    apInf = APTvzuBKAEN(vzuInf, linInf("coe5"), linInf("coe6"), linInf("coe8"))
                End If
            ElseIf miAP <> 0 Then
                If (lwaInf_str = 0 And vzuInf = 0 And vsInf = 0) Then
                    ' AP is rounded to Integer before the inverse formula is applied.
                    apInf = CInt(miAP)
                    vzuInf = VZUaptBKAEN(apInf, linInf("coe5"), linInf("coe6"), linInf("coe8"))
                    vsInf = calGen.VVarea(linInf("B") * linInf("H"), vzuInf, 1)
                    lwaInf_str = LWAvzuBKAEN(vzuInf, linInf("coe1"), linInf("coe2"), linInf("coe7"))
                End If
            End If

            ' Repeats the lower-row steps for the upper row.
            If miVzu <> 0 Or miVs <> 0 Then
                If miVzu = 0 Then
                    vzuSup = calGen.VVarea(linSup.Item("B") * linSup.Item("H"), miVs)
                Else
                    vzuSup = miVzu
                End If
                If miVs = 0 Then
                    vsSup = calGen.VVarea(linSup.Item("B") * linSup.Item("H"), miVzu, 1)
                Else : vsSup = miVs
                End If
                apSup = APTvzuBKAEN(vzuSup, linSup("coe5"), linSup("coe6"), linSup("coe8"))
                lwaSup_str = LWAvzuBKAEN(vzuSup, linSup("coe1"), linSup("coe2"), linSup("coe7"))
            ElseIf miLwa <> 0 Then
                If apSup = 0 And vzuSup = 0 And vsSup = 0 Then
                    lwaSup_str = miLwa
                    vzuSup = VZUlwaBKAEN(lwaSup_str, linSup("coe1"), linSup("coe2"), linSup("coe7"))
                    vsSup = calGen.VVarea(linSup("B") * linSup("H"), vzuSup, 1)
                    apSup = APTvzuBKAEN(vzuSup, linSup("coe5"), linSup("coe6"), linSup("coe8"))
                End If

            ElseIf miAP <> 0 Then
                If (lwaSup_str = 0 And vzuSup = 0 And vsSup = 0) Then
                    apSup = CInt(miAP)
                    vzuSup = VZUaptBKAEN(apSup, linSup("coe5"), linSup("coe6"), linSup("coe8"))
                    vsSup = calGen.VVarea(linSup("B") * linSup("H"), vzuSup, 1)
                    lwaSup_str = LWAvzuBKAEN(vzuSup, linSup("coe1"), linSup("coe2"), linSup("coe7"))
                End If
            End If

            Dim inf As Integer : Dim sup As Integer : Dim valorPed As Integer

            valorPed = valor
            ' Example: tipo 1 with rows at H 300 and 400 and valor 350 uses inf 300 and sup 400.
            If tipo = 0 Then : inf = linInf("B") : sup = linSup("B") : Else : inf = linInf("H") : sup = linSup("H") : End If

            'Hay que interpolar para 3 posiciones del vector el vzu, el vs y la franja se interpola por cada frence y se calcula al final la similar a la suma desde 63 hasta 8000
            Dim VZUv As Integer = calGen.interpolar(valorPed, inf, sup, vzuInf, vzuSup)
            Dim VSv As Double = Math.Round(calGen.interpolar(valorPed, inf, sup, vsInf, vsSup, 1), 1)
            Dim APv As Integer = calGen.interpolar(valorPed, inf, sup, apInf, apSup)
            Dim LWA_strV As Integer = calGen.interpolar(valorPed, inf, sup, lwaInf_str, lwaSup_str)
            ' LWAab is the interpolated LWAstr plus the truncated COE9 mean, rounded through
            ' Decimal.
            Dim LWA_abV As Integer = Convert.ToInt32(Math.Round(CDec(LWA_strV + lwaRed), 0))

            Return {VZUv, VSv, APv, LWA_strV, LWA_abV}
        End Function

        ''' <summary>
        ''' Returns the first coefficient row for the exact B, H and the SI/NO flag from miASG, or
        ''' Nothing; unlike buscaCoeBK, it accepts several matches.
        ''' </summary>
        Private Function sacaNormalBKAEN(ByVal b As Integer, ByVal h As Integer) As DataRow
            Dim MiLin As DataRow

            Dim cQuery As String = String.Format("B ={0} AND H ={1} AND ASG ='{2}'", b, h, If(miASG = "SI", "SI", "NO"))
            Dim listLin() As DataRow = (Coef.Tables(1)).Select(cQuery)

            If listLin.Length > 0 Then
                MiLin = listLin(0)
            Else
                MiLin = Nothing
            End If

            Return MiLin
        End Function

        '================= Private Frs
        Private Sub FrLwa(ByRef miLin As DataRow)
            ' For a MODELO with no Frs entry, Find returns a default Frs whose offsets are all 0,
            ' so every band equals the overall level.
            Dim miFrs As Frs = showFrs(miLin("MODELO"))
            ' Example: LWAstr 40 gives F63 44, F125 38.5 rounded to even 38, and F8000 13.6
            ' rounded to 14, since Math.Round rounds halves to even.
            Dim f63 As Integer = Math.Round(miLin("LWAstr") + miFrs.F63, 0)
            Dim f125 As Integer = Math.Round(miLin("LWAstr") + miFrs.F125, 0)
            Dim f250 As Integer = Math.Round(miLin("LWAstr") + miFrs.F250, 0)
            Dim f500 As Integer = Math.Round(miLin("LWAstr") + miFrs.F500, 0)
            Dim f1000 As Integer = Math.Round(miLin("LWAstr") + miFrs.F1000, 0)
            Dim f2000 As Integer = Math.Round(miLin("LWAstr") + miFrs.F2000, 0)
            Dim f4000 As Integer = Math.Round(miLin("LWAstr") + miFrs.F4000, 0)
            Dim f8000 As Integer = Math.Round(miLin("LWAstr") + miFrs.F8000, 0)

            ' Bands below 10 dB are raised to 10; the lowercase column names work because DataRow
            ' column lookup ignores case.
            miLin("f63str") = IIf(f63 < 10, 10, f63)
            miLin("f125str") = IIf(f125 < 10, 10, f125)
            miLin("f250str") = IIf(f250 < 10, 10, f250)
            miLin("f500str") = IIf(f500 < 10, 10, f500)
            miLin("f1000str") = IIf(f1000 < 10, 10, f1000)
            miLin("f2000str") = IIf(f2000 < 10, 10, f2000)
            miLin("f4000str") = IIf(f4000 < 10, 10, f4000)
            miLin("f8000str") = IIf(f8000 < 10, 10, f8000)

            ' The same offsets are applied to LWAab for the ab bands.
            f63 = Math.Round(miLin("LWAab") + miFrs.F63, 0)
            f125 = Math.Round(miLin("LWAab") + miFrs.F125, 0)
            f250 = Math.Round(miLin("LWAab") + miFrs.F250, 0)
            f500 = Math.Round(miLin("LWAab") + miFrs.F500, 0)
            f1000 = Math.Round(miLin("LWAab") + miFrs.F1000, 0)
            f2000 = Math.Round(miLin("LWAab") + miFrs.F2000, 0)
            f4000 = Math.Round(miLin("LWAab") + miFrs.F4000, 0)
            f8000 = Math.Round(miLin("LWAab") + miFrs.F8000, 0)

            miLin("f63ab") = IIf(f63 < 10, 10, f63)
            miLin("f125ab") = IIf(f125 < 10, 10, f125)
            miLin("f250ab") = IIf(f250 < 10, 10, f250)
            miLin("f500ab") = IIf(f500 < 10, 10, f500)
            miLin("f1000ab") = IIf(f1000 < 10, 10, f1000)
            miLin("f2000ab") = IIf(f2000 < 10, 10, f2000)
            miLin("f4000ab") = IIf(f4000 < 10, 10, f4000)
            miLin("f8000ab") = IIf(f8000 < 10, 10, f8000)

        End Sub
        'Ordenar los dBs de menor a mayor 
        Private Function cargaFrs() As List(Of Frs)
            Try
                Dim llist As New List(Of Frs)
                ' Only the BKAEN entry exists; its offsets run from +4 dB at 63 Hz down to -26.4
                ' dB at 8000 Hz, relative to the overall level.
                llist.Add(New Frs With {.Modelo = "BKAEN", .F63 = 4, .F125 = -1.5, .F250 = -2.2, .F500 = -2.2, .F1000 = -4.1, .F2000 = -8.5, .F4000 = -18.2, .F8000 = -26.4})
                cargaFrs = llist
            Catch ex As Exception
            End Try
        End Function
        Private Function showFrs(ByVal model As String) As Frs
            ' Searches the list by model name; see FrLwa for what happens when nothing matches.
            Return listFrs.Find(Function(fr) fr.Modelo = model)
        End Function

        ''' <summary>
        ''' OBTIENE LAS BASES Y ALTURAS DE LAS COMPUERTA para on los valores de VZU
        ''' </summary>
        Public ReadOnly Property Bases() As String() Implements IBKAEN.Bases
            Get
                ' The "0" entry matches llenaPatron, where Base 0 adds no B condition; VzuLim
                ' skips it by starting at index 1.
                Return New String() {"0", "200", "225", "250", "275", "300", "325", "350", "375", "400", "450", "500", "550", "600", "650", "700", "750", "800", "900", "1000", "1100", "1200", "1300", "1400", "1500"}
            End Get
        End Property
        Public ReadOnly Property Alturas() As String() Implements IBKAEN.Alturas
            Get
                Return New String() {"0", "200", "225", "250", "275", "300", "325", "350", "375", "400", "450", "500", "550", "600", "650", "700", "750", "800"}
            End Get
        End Property
        Public ReadOnly Property Longitudes() As String() Implements IBKAEN.Longitudes
            Get
                ' Values for Longitud; llenaPatron always filters L on the chosen one.
                Return New String() {"500", "375"}
            End Get
        End Property

        ''' <summary>
        ''' Gives the VZU range reachable within the VS limits: the smallest filtered area paired
        ''' with the lower VS limit, and the largest with the upper one. Example: base 400 with "="
        ''' and no height filter gives areas 400*200 = 80000 and 400*800 = 320000.
        ''' </summary>
        Public ReadOnly Property VzuLim(ByVal base As Integer, ByVal baseX As String, Optional altura As Integer = 0, Optional alturaX As String = "") As Integer()
            Get
                ' The string entries convert implicitly to Integer. ">" raises the lower bound,
                ' "<" lowers the upper one, and "=" with a non-zero value fixes both; any other
                ' string keeps the full range.
                Dim basArr As Integer() = {Bases(1), Bases(Bases.Length - 1)}
                Select Case baseX
                    Case ">" : basArr(0) = base
                    Case "<" : basArr(1) = base
                    Case "="
                        If base <> 0 Then
                            basArr(0) = base : basArr(1) = base
                        End If
                End Select

                Dim altArr As Integer() = {Alturas(1), Alturas(Alturas.Length - 1)}
                Select Case alturaX
                    Case ">" : altArr(0) = altura
                    Case "<" : altArr(1) = altura
                    Case "="
                        If altura <> 0 Then
                            altArr(0) = altura : altArr(1) = altura
                        End If
                End Select
                'importante con el limite VS que condiciona el vzu maximo alcanzable
                Return {CInt(calGen.VVarea((basArr(0) * altArr(0)), VsLim(0))), CInt(calGen.VVarea((basArr(1) * altArr(1)), VsLim(1)))}
            End Get
        End Property
        Public ReadOnly Property VsLim As Double() Implements IBKAEN.VsLim
            Get
                Return _VsLim
            End Get
        End Property
        Public ReadOnly Property AptLim As Integer() Implements IBKAEN.AptLim
            Get
                Return _AptLim
            End Get
        End Property
        Public ReadOnly Property LwaLim As Integer() Implements IBKAEN.LwaLim
            Get
                Return _LwaLim
            End Get
        End Property
        ''' <summary>
        ''' Default ranges exposed to callers; lineaValida checks against the arrays set through the
        ''' limites properties instead.
        ''' </summary>
        Dim _VsLim() As Double = {0.5, 15}
        Dim _AptLim As Integer() = {0, 750}
        Dim _LwaLim As Integer() = {10, 70}
        ''' <summary>
        ''' Inclusive on both ends; valores needs at least two elements, with the lower bound at
        ''' index 0.
        ''' </summary>
        Private Function limites(ByVal valor As Double, ByVal valores As Double()) As Boolean
            Dim limi As Double() = valores
            If valor >= limi(0) And valor <= limi(1) Then
                Return True
            Else
                Return False
            End If
        End Function

        Private Sub RowToObject(l As DataRow) 'CREAR un OBJETO PARA EXPORTAR A TRAVES DE COM objSgValBKAEN 

            Try
                ' Declared as Object, so the property assignments bind at run time. If any of them
                ' fails, the Catch drops the object while the row stays in dtModelos, so the list
                ' can be shorter than the table.
                Dim trans As Object = New objBKAEN
                trans.MODELO = l("MODELO")
                trans.CODIGO = l("CODIGO")
                trans.TEXTO = l("TEXTO")
                trans.B = l("B")
                trans.H = l("H")
                trans.L = l("L")
                trans.AREA = l("AREA")
                trans.LIBRE = l("LIBRE")
                trans.PESO = l("PESO")
                trans.ASG = l("ASG")
                trans.VS = l("VS")
                trans.VZU = l("VZU")
                trans.AP = l("AP")
                trans.LWAstr = l("LWAstr")
                trans.F63str = l("F63str")
                trans.F125str = l("F125str")
                trans.F250str = l("F250str")
                trans.F500str = l("F500str")
                trans.F1000str = l("F1000str")
                trans.F2000str = l("F2000str")
                trans.F4000str = l("F4000str")
                trans.F8000str = l("F8000str")
                ' DBNull in any ab column becomes 0 on the object.
                trans.LWAab = If(IsDBNull(l("LWAab")), 0, l("LWAab"))
                trans.F63ab = If(IsDBNull(l("F63ab")), 0, l("F63ab"))
                trans.F125ab = If(IsDBNull(l("F125ab")), 0, l("F125ab"))
                trans.F250ab = If(IsDBNull(l("F250ab")), 0, l("F250ab"))
                trans.F500ab = If(IsDBNull(l("F500ab")), 0, l("F500ab"))
                trans.F1000ab = If(IsDBNull(l("F1000ab")), 0, l("F1000ab"))
                trans.F2000ab = If(IsDBNull(l("F2000ab")), 0, l("F2000ab"))
                trans.F4000ab = If(IsDBNull(l("F4000ab")), 0, l("F4000ab"))
                trans.F8000ab = If(IsDBNull(l("F8000ab")), 0, l("F8000ab"))
                trans.MATERIAL = l("xMaterial")
                trans.BARNIZ = l("xBarniz")
                trans.CLAPETA = l("xClapeta")
                trans.TEMPERATURADISPARO = l("xTemperaturadisparo")
                trans.ACTUADORES = l("xActuador")
                trans.ACCESORIOS = l("xAccesorio")
                trans.MARCOADICIONAL = l("xMarcoadicional")
                trans.MODULOCAMPO = l("xModulocampo")
                trans.DLLVERSION = l("DLLVERSION")

                listBKAEN.Add(trans)

            Catch ex As Exception
            End Try
        End Sub


        Private Function buscaCoeBK(ByRef l As DataRow) As DataRow
            Dim MiLin As DataRow
            ' The row's "ASG" marker is translated back to the table's SI/NO values. Exactly one
            ' match is required, so duplicate rows send the size to the interpolation branch.
            Dim cQuery As String = String.Format("B = {0} And H = {1} And ASG ='{2}'", l("B"), l("H"), If(l("ASG") = "ASG", "SI", "NO"))
            Dim listLin() As DataRow = (Coef.Tables(1)).Select(cQuery)

            If listLin.Length = 1 Then
                MiLin = listLin(0)
            Else
                MiLin = Nothing
            End If

            Return MiLin
        End Function

        Private Function creaCodigo(ByVal l As DataRow) As String
            ' Rebuilds the twelve-part code with the catalogue size. The base is left-padded to
            ' four digits, so 450 becomes 0450, while height and length are not padded.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                                   l("xTipo"),
                                   l("xB").ToString.Trim.PadLeft(4, "0"c), 'Max anchura sera 4 digitos
                                   l("xH"),
                                   l("xL"),
                                   l("xMaterial"),
                                   l("xBarniz"),
                                   l("xClapeta"),
                                   l("xTemperaturadisparo"),
                                   l("xActuador"),
                                   l("xAccesorio"),
                                   l("xMarcoadicional"),
                                   l("xModulocampo"))
        End Function
        Private Function sacaTexto(ByVal l As DataRow) As String
            ' Each part is the text for its code segment. B, H and L use a template row with opc
            ' "-", whose [B], [H] or [L] placeholder is replaced by the value. Other missing texts
            ' come back as Nothing and format as empty.
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}| {10} | {11}",
            busTexto("TIPO", l("xTipo")),
            busTexto("B", "-").Replace("[B]", l("xB")),
            busTexto("H", "-").Replace("[H]", l("xH")),
            busTexto("L", "-").Replace("[L]", l("xL")),
            busTexto("MATERIAL", l("xMaterial")),
            busTexto("BARNIZ", l("xBarniz")),
            busTexto("CLAPETA", l("xClapeta")),
            busTexto("TEMPERATURADISPARO", l("xTemperaturadisparo")),
            busTexto("ACTUADOR", l("xActuador")),
            busTexto("ACCESORIO", l("xAccesorio")),
            busTexto("MARCOADICIONAL", l("xMarcoadicional")),
            busTexto("MODULOCAMPO", l("xModulocampo")))
        End Function
        Private Function sacaTextoDC(ByVal l As DataRow) As String
            ' Single fixed text keyed DC_ASG, requested only for ASG rows.
            Return String.Format("{0}", busTexto("DC_ASG", "-"))
        End Function

        ''' <summary>
        ''' Same text layout as sacaTexto but built from a code string, which needs at least twelve
        ''' dash-separated parts.
        ''' </summary>
        Public Function descripcion(ByVal codigo As String) As String Implements IBKAEN.descripcion
            Dim str As String() = codigo.Split("-"c)
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
          busTexto("TIPO", str(0)),
          busTexto("B", "-").Replace("[B]", str(1)),
          busTexto("H", "-").Replace("[H]", str(2)),
          busTexto("L", "-").Replace("[L]", str(3)),
          busTexto("MATERIAL", str(4)),
          busTexto("BARNIZ", str(5)),
          busTexto("CLAPETA", str(6)),
          busTexto("TEMPERATURADISPARO", str(7)),
          busTexto("ACTUADOR", str(8)),
          busTexto("ACCESORIO", str(9)),
          busTexto("MARCOADICIONAL", str(10)),
          busTexto("MODULOCAMPO", str(11)))
        End Function

        Private Function busTexto(ByVal var As String, Optional ByVal opc As String = "-") As String
            ' Filters the current language's texts by var and opc; returns texto only when exactly
            ' one row matches, otherwise Nothing.
            Dim listLingua() As DataRow = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If listLingua.Length = 1 Then
                Return listLingua(0)("texto")
            Else
                Return Nothing
            End If
        End Function

    End Class
End Namespace
