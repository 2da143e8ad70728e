' Builds a table and a list of BKPEN models that meet the caller's size filters and one chosen
' operating value, deriving the other values from per-size coefficient rows. The caller sets
' inputs through the write-only properties, calls Iniciame to load the coefficients and copy the
' matching pattern rows into dtPatron, then calls misModelos. misModelos turns each pattern row
' into a dtModelos row through unaBK, which computes VZU, VS, AP and both LWA values, spreads LWA
' over the band columns, and keeps the row only if lineaValida accepts it. Each kept row is also
' copied into an objBKPEN in listBKPEN. Description texts come from _textos, which Idioma picks by
' language code with "EN" as fallback.
Imports BELVOVIA.Calculators.SoldeVo.calculo
Imports BELVOVIA.Calculators.SoldeVo.datos
Imports BELVOVIA.Calculators.Extensions

Namespace Compuertas
    Public Class clsBKPEN
        Implements IBKPEN

        ''' <summary>
        ''' Supplies VVarea and miRedondeo, which every derived VZU, VS, AP and LWA value passes
        ''' through.
        ''' </summary>
        Protected calGen As New clsGeneral
        ''' <summary>
        ''' Data source for the model set, the coefficient set and the text tables, all read by
        ''' table index or filter.
        ''' </summary>
        Protected SLdata As New clsDatosBK
        ''' <summary>
        ''' Per-model band offsets, filled once by cargaFrs in the constructor and searched by
        ''' showFrs.
        ''' </summary>
        Private listFrs As List(Of Frs)
        ''' <summary>
        ''' dtPatron holds the pattern rows that pass the size filter in llenaPatron; dtModelos
        ''' holds the computed result rows exposed by getModelos.
        ''' </summary>
        Private dtPatron, dtModelos As DataTable
        ''' <summary>
        ''' Loaded in the constructor; only its second table (index 1) is filtered by llenaPatron.
        ''' </summary>
        Private Compuertas As New DataSet
        ''' <summary>
        ''' Starts as an empty DataSet and is replaced in Iniciame, so buscaCoeBK can only find its
        ''' Tables(1) after Iniciame has run.
        ''' </summary>
        Protected Coef As New DataSet
        ''' <summary>
        ''' Mirrors the kept rows of dtModelos as objects; cleared at the start of each llenaModelos
        ''' run.
        ''' </summary>
        Private listBKPEN As List(Of objBKPEN)
        ''' <summary>
        ''' miConteo counts rows added to dtModelos in the current run.
        ''' </summary>
        Private miConteo, miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Set when any computed row has VS above 10, whether or not that row is kept.
        ''' </summary>
        Private miVsOut As Boolean
        Private miModelo As String
        ''' <summary>
        ''' miBaseX and miAlturaX are comparison codes read by llenaPatron: 0 for equal, 1 for at
        ''' most, 2 for at least; a zero miBase or miAltura turns that filter off.
        ''' </summary>
        Private miBase, miAltura, miBaseX, miAlturaX, miVzu As Integer
        Private miVs, miAP, miLwa As Double
        Private miASG As String
        ''' <summary>
        ''' When True, lineaValida skips every range check and keeps all rows with readable numbers.
        ''' </summary>
        Private todos As Boolean = False
        ''' <summary>
        ''' Each array is read as {minimum, maximum}, both inclusive, by limites.
        ''' </summary>
        Private limVzu(), limVs(), limAP(), limLwa() As Double

        ''' <summary>
        ''' Setting a language reloads _textos at once; rows already built keep the text they were
        ''' given, only later sacaTexto and descripcion calls use the new one.
        ''' </summary>
        Public WriteOnly Property Idioma As String Implements IBKPEN.Idioma
            Set(value As String)
                _lengua = value
                ' A language code with no text rows falls back to the "EN" table, so _textos is
                ' never left pointing at an empty result unless "EN" is empty too.
                _textos = If(SLdata.sacaTextosBKPEN(_lengua).Rows.Count = 0, SLdata.sacaTextosBKPEN("EN"), SLdata.sacaTextosBKPEN(_lengua))
            End Set
        End Property

        ''' <summary>
        ''' Must be set before misModelos: nuevalinea splits this value on "-" and reads twelve
        ''' parts, so a shorter code throws IndexOutOfRangeException and Nothing throws
        ''' NullReferenceException.
        ''' </summary>
        Public WriteOnly Property NuevoCodigo As String Implements IBKPEN.NuevoCodigo
            Set(value As String)
                _xCodigo = value

            End Set
        End Property

        Private _textos As New DataTable
        ''' <summary>
        ''' Declared before _lengua on purpose: field initialisers run in order, and _lengua reads
        ''' lengList.First, so swapping the two lines would leave lengList Nothing at that point.
        ''' </summary>
        Protected lengList As New List(Of String)(New String() {"EN", "DE", "ES", "FR", "HU", "IT", "NL"})
        ''' <summary>
        ''' Defaults to "EN", the first entry of lengList.
        ''' </summary>
        Private _lengua As String = lengList.First
        Protected _xCodigo As String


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

        ''' <summary>
        ''' Returns the live list, so a later misModelos run clears and refills the same instance
        ''' the caller holds.
        ''' </summary>
        Public ReadOnly Property getBKPEN As List(Of objBKPEN) Implements IBKPEN.getBKPEN
            Get
                Return listBKPEN
            End Get
        End Property

        Public ReadOnly Property getModelos As DataTable Implements IBKPEN.getModelos
            Get
                Return dtModelos
            End Get
        End Property

        ''' <summary>
        ''' Field initialisers have already run, so SLdata and _lengua are ready here; the two
        ''' tables get their schemas before any data is filled in.
        ''' </summary>
        Public Sub New()
            listFrs = cargaFrs()
            dtModelos = New DataTable
            dtPatron = New DataTable
            listBKPEN = New List(Of objBKPEN)
            Me.Compuertas = SLdata.sacaModelosBKPEN
            ' Same fallback rule as the Idioma setter, applied to the default language.
            _textos = If(SLdata.sacaTextosBKPEN(_lengua).Rows.Count = 0, SLdata.sacaTextosBKPEN("EN"), SLdata.sacaTextosBKPEN(_lengua))

            creaPatron()
            creaModelos()

        End Sub

        ''' <summary>
        ''' Call after setting Base, BaseX, Altura and AlturaX and before misModelos; it loads the
        ''' coefficients that buscaCoeBK needs and refreshes dtPatron for the current filter.
        ''' </summary>
        Public Sub Iniciame() Implements IBKPEN.Iniciame
            Coef = SLdata.sacaCoeBKPEN
            llenaPatron()
            miConteo = 0

        End Sub

        ''' <summary>
        ''' Rebuilds the result table and list from the current dtPatron and input values; Iniciame
        ''' must have run first or no coefficient table is present.
        ''' </summary>
        Public Sub misModelos() Implements IBKPEN.misModelos
            llenaModelos()
        End Sub

        ''' <summary>
        ''' Schema for the filtered pattern rows; ImportRow in llenaPatron fills these columns from
        ''' the source rows by name.
        ''' </summary>
        Private Sub creaPatron()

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

        ''' <summary>
        ''' Result schema: size data, derived values, sixteen band columns (str and ab series),
        ''' pricing and text fields, then twelve x-columns holding the segments of the product code.
        ''' </summary>
        Private Sub creaModelos()

            dtModelos.TableName = "COMPUERTAS"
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
                'Lo siguiente son los campos del código'
                '1-B-H-L-M-B0-M0-Temp-A-AC-MA-M'
                .Add("xTipo", GetType(String)) '(1)
                ' The x-columns hold the code segments in the order creaCodigo joins them.
                .Add("xB", GetType(String)) '(B)
                .Add("xH", GetType(String)) '(H)
                .Add("xL", GetType(String)) '(L)
                .Add("xMaterial", GetType(String)) '(M)
                .Add("xBarniz", GetType(String)) '(B0)
                .Add("xClapeta", GetType(String)) '(M0)
                .Add("xTemperaturadisparo", GetType(String)) '(Temp)
                .Add("xActuador", GetType(String)) '(A)
                .Add("xAccesorio", GetType(String)) '(AC)
                .Add("xMarcoadicional", GetType(String)) '(MA)
                .Add("xModulocampo", GetType(String)) '(M)
            End With

            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Builds a DataTable filter expression from the size inputs and copies the matching source
        ''' rows into dtPatron.
        ''' </summary>
        Private Sub llenaPatron()

            'Agrego los filtros devueltos del esquema
            Dim sBusca As String = String.Format("MODELO = '{0}'", "BKPEN")
            ' Example: miAltura 200 with miAlturaX 1 gives "MODELO = 'BKPEN' AND H <= 200"; a
            ' miAlturaX outside 0 to 2 adds no condition.
            Select Case miAltura
                Case <> 0
                    Select Case miAlturaX
                        Case 0 '=
                            sBusca += " AND H = " & miAltura
                        Case 1 '<=
                            sBusca += " AND H <= " & miAltura
                        Case 2 '>=
                            sBusca += " AND H >= " & miAltura
                    End Select
            End Select

            ' The width filter follows the same rules as the height filter and is appended after
            ' it.
            Select Case miBase
                Case <> 0
                    Select Case miBaseX
                        Case 0 '=
                            sBusca += " AND B =" & miBase
                        Case 1 '<=
                            sBusca += " AND B <=" & miBase
                        Case 2 '>= 
                            sBusca += " AND B >=" & miBase

                    End Select
            End Select

            ' Clearing first keeps rows from an earlier Iniciame call out of the new pattern set.
            dtPatron.Clear()
            For Each linea As DataRow In Me.Compuertas.Tables(1).Select(sBusca)
                dtPatron.ImportRow(linea)
            Next
        End Sub

        ''' <summary>
        ''' Resets the counter, the VS flag, the list and the table, then evaluates each pattern row
        ''' with the same user inputs.
        ''' </summary>
        Private Sub llenaModelos()
            ' Llena los modelos según los parámetros seleccionados
            listBKPEN.Clear()
            dtModelos.Clear()
            miConteo = 0
            miVsOut = False

            For Each linea As DataRow In dtPatron.Rows
                ' miAP is a Double but esteAPT is an Integer, so the AP input is converted to
                ' Integer on this call.
                unaBK(linea, miVzu, miVs, miAP, miLwa)
            Next

        End Sub

        ''' <summary>
        ''' Creates a detached row with zeroed numbers and empty strings so later steps can read any
        ''' column without meeting DBNull.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim filaModelos As DataRow = dtModelos.NewRow
            filaModelos.Item("MODELO") = ""
            filaModelos.Item("B") = 0
            filaModelos.Item("H") = 0
            filaModelos.Item("L") = 0
            filaModelos.Item("PESO") = 0
            ' miASG "SI" marks the row "ASG"; any other value, including Nothing, leaves it empty,
            ' which buscaCoeBK maps to coefficient rows with ASG "NO".
            filaModelos.Item("ASG") = If(miASG = "SI", "ASG", "")
            filaModelos.Item("AREA") = 0
            filaModelos.Item("LIBRE") = 0
            filaModelos.Item("VZU") = 0
            filaModelos.Item("VS") = 0
            filaModelos.Item("AP") = 0
            filaModelos.Item("LWAstr") = 0
            filaModelos.Item("LWAab") = 0
            filaModelos.Item("F63str") = 0
            filaModelos.Item("F125str") = 0
            filaModelos.Item("F250str") = 0
            filaModelos.Item("F500str") = 0
            filaModelos.Item("F1000str") = 0
            filaModelos.Item("F2000str") = 0
            filaModelos.Item("F4000str") = 0
            filaModelos.Item("F8000str") = 0
            filaModelos.Item("F63ab") = 0
            filaModelos.Item("F125ab") = 0
            filaModelos.Item("F250ab") = 0
            filaModelos.Item("F500ab") = 0
            filaModelos.Item("F1000ab") = 0
            filaModelos.Item("F2000ab") = 0
            filaModelos.Item("F4000ab") = 0
            filaModelos.Item("F8000ab") = 0
            filaModelos.Item("PRECIO") = 0
            filaModelos.Item("CODIGO") = ""
            filaModelos.Item("TEXTO") = ""
            filaModelos.Item("DC_TEXTO") = ""
            ' Stamps the row with the version of the assembly holding this class.
            filaModelos.Item("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
            filaModelos.Item("PG") = ""
            ' Parts beyond the twelfth are ignored; the first four parts are overwritten later in
            ' unaBK by the pattern row's own model and sizes.
            Dim atributos() As String = _xCodigo.Split("-"c)
            filaModelos.Item("xTipo") = atributos(0)
            filaModelos.Item("xB") = atributos(1)
            filaModelos.Item("xH") = atributos(2)
            filaModelos.Item("xL") = atributos(3)
            filaModelos.Item("xMaterial") = atributos(4)
            filaModelos.Item("xBarniz") = atributos(5)
            filaModelos.Item("xClapeta") = atributos(6)
            filaModelos.Item("xTemperaturadisparo") = atributos(7)
            filaModelos.Item("xActuador") = atributos(8)
            filaModelos.Item("xAccesorio") = atributos(9)
            filaModelos.Item("xMarcoadicional") = atributos(10)
            filaModelos.Item("xModulocampo") = atributos(11)
            Return filaModelos
        End Function


        ''' <summary>
        ''' Computes one candidate row from a pattern row. Inputs are tried in a fixed priority: VZU
        ''' or VS, then LWA, then AP; the first non-zero one drives the others, and if all are zero
        ''' the derived values stay at their zero defaults.
        ''' </summary>
        Private Sub unaBK(linea As DataRow, esteVZU As Integer, esteVS As Double, esteAPT As Integer, esteLWA As Double)

            ' The new row stays detached until it passes lineaValida, so early returns leave
            ' dtModelos untouched.
            Dim valorEnModelos As DataRow = nuevalinea(dtModelos)

            valorEnModelos.Item("MODELO") = linea.Item("MODELO")
            valorEnModelos.Item("B") = linea.Item("B")
            valorEnModelos.Item("H") = linea.Item("H")
            valorEnModelos.Item("L") = linea.Item("L")
            valorEnModelos.Item("PESO") = linea.Item("PESO")
            valorEnModelos.Item("AREA") = linea.Item("AREA")
            ' LIBRE starts equal to AREA; nothing later in this class changes it.
            valorEnModelos.Item("LIBRE") = linea.Item("AREA")
            ' Code segments 1 to 4 come from the pattern row, so each model gets its own size in
            ' CODIGO while the remaining segments come from _xCodigo.
            valorEnModelos.Item("xTipo") = linea.Item("MODELO")
            valorEnModelos.Item("xB") = linea.Item("B")
            valorEnModelos.Item("xH") = linea.Item("H")
            valorEnModelos.Item("xL") = linea.Item("L")

            ' A size and ASG combination with no coefficient row, or with more than one, is
            ' skipped without raising an error.
            Dim coeGalgina As DataRow = buscaCoeBK(valorEnModelos)
            If coeGalgina Is Nothing Then
                Return
            End If

            ' If both VZU and VS are given, both are kept as entered; otherwise the missing one is
            ' derived from the other and the area B*H through VVarea, whose last argument selects
            ' the direction.
            If esteVZU <> 0 Or esteVS <> 0 Then
                ' El usuario inserta el VZU y el VS'
                If esteVZU = 0 Then
                    'El usuario no ha puesto el VZU, hay que calcularlo'
                    valorEnModelos.Item("VZU") = calGen.VVarea(valorEnModelos.Item("B") * valorEnModelos.Item("H"), esteVS, 0)
                Else
                    'El usuario si ha puesto el VZU'
                    valorEnModelos.Item("VZU") = esteVZU
                End If
                ' Here esteVZU is the entered value, so this branch only runs when VZU was given
                ' and VS was not.
                If esteVS = 0 Then
                    'El usuario no ha puesto el VS, hay que calcularlo'
                    valorEnModelos.Item("VS") = calGen.VVarea(valorEnModelos.Item("B") * valorEnModelos.Item("H"), esteVZU, 1)
                Else
                    'El usuario si ha puesto el VS'
                    valorEnModelos.Item("VS") = esteVS
                End If
                'En cualquier caso, ya tengo los VZU y VS
                'Caso 1:
                'Dado VZU o VS, hay que calcular el LWA y el AP'
                valorEnModelos.Item("LWAstr") = calGen.miRedondeo((coeGalgina("f102") * Math.Log(valorEnModelos.Item("VZU")) + coeGalgina("f101")) * coeGalgina("KF1"), 0)
                ' LWAab is always LWAstr plus the constant KF3 from the coefficient row.
                valorEnModelos.Item("LWAab") = calGen.miRedondeo(valorEnModelos.Item("LWAstr") + coeGalgina("KF3"), 0)
                ' AP = KF4*f105*VZU^f106, rounded by miRedondeo to 0 places; case 3 below inverts
                ' this same formula.
                valorEnModelos.Item("AP") = calGen.miRedondeo(coeGalgina("KF4") * coeGalgina("f105") * valorEnModelos.Item("VZU") ^ coeGalgina("f106"), 0)
            Else
                ' Reached only when both VZU and VS are zero.
                If esteLWA <> 0 Then
                    'El usuario inserta el LWA'
                    'Caso 2:
                    'Dado LWA, hay que calcular el VZU, el VS y el AP'
                    valorEnModelos.Item("LWAstr") = esteLWA
                    ' Inverts the case 1 formula LWAstr = (f102*ln(VZU)+f101)*KF1. Example with
                    ' f102 10, f101 5, KF1 1: LWA 51.05 gives (51.05-5)/10 = 4.605 and exp(4.605)
                    ' is about 100, matching the forward value for VZU 100.
                    valorEnModelos.Item("VZU") = calGen.miRedondeo(Math.Exp(((valorEnModelos.Item("LWAstr") / coeGalgina("KF1") - coeGalgina("f101")) / coeGalgina("f102"))), 0)
                    ' VS follows from the rounded VZU, not from the unrounded exponential.
                    valorEnModelos.Item("VS") = calGen.VVarea(valorEnModelos.Item("B") * valorEnModelos.Item("H"), valorEnModelos.Item("VZU"), 1)
                    valorEnModelos.Item("AP") = calGen.miRedondeo(coeGalgina("KF4") * coeGalgina("f105") * valorEnModelos.Item("VZU") ^ coeGalgina("f106"), 0)
                    ' LWAab is derived after VZU and AP here, from the LWA entered, not from a
                    ' recomputed value.
                    valorEnModelos.Item("LWAab") = calGen.miRedondeo(valorEnModelos.Item("LWAstr") + coeGalgina("KF3"), 0)

                Else
                    ' Reached only when VZU, VS and LWA are all zero.
                    If esteAPT <> 0 Then
                        'El usuario inserta el AP'
                        'Caso 3:
                        'Dato AP, hay que calcular el VZU, el VS y el LWA'
                        valorEnModelos.Item("AP") = esteAPT
                        ' Solves AP = KF4*f105*VZU^f106 for VZU as exp(ln(AP/(KF4*f105))/f106);
                        ' LWAstr is then recomputed forward from the rounded VZU.
                        valorEnModelos.Item("VZU") = calGen.miRedondeo(Math.Exp((Math.Log((valorEnModelos.Item("AP") / (coeGalgina("KF4") * coeGalgina("f105")))) / coeGalgina("f106"))), 0)
                        valorEnModelos.Item("VS") = calGen.VVarea(valorEnModelos.Item("B") * valorEnModelos.Item("H"), valorEnModelos.Item("VZU"), 1)
                        valorEnModelos.Item("LWAstr") = calGen.miRedondeo((coeGalgina("f102") * Math.Log(valorEnModelos.Item("VZU")) + coeGalgina("f101")) * coeGalgina("KF1"), 0)
                        valorEnModelos.Item("LWAab") = calGen.miRedondeo(valorEnModelos.Item("LWAstr") + coeGalgina("KF3"), 0)
                    End If
                End If
            End If

            'Revisión del LWAstr para que sea el mínimo posible'
            If valorEnModelos.Item("LWAstr") < 10 Then
                ' Raising LWAstr to 10 before FrLwa means the band values are built from at least
                ' 10; LWAab is only raised later, in lineaValida.
                valorEnModelos.Item("LWAstr") = 10
            End If

            ' Fills the sixteen band columns from the current LWAstr and LWAab.
            FrLwa(valorEnModelos)

            ' Checked before validation, so the flag can be raised by a row that lineaValida then
            ' rejects.
            If valorEnModelos.Item("VS") > 10 Then
                miVsOut = True
            End If
            ' Only accepted rows get their code and texts and are added to the table, counted and
            ' copied to the list.
            If lineaValida(valorEnModelos) = True Then
                valorEnModelos.Item("CODIGO") = creaCodigo(valorEnModelos)
                valorEnModelos.Item("TEXTO") = sacaTexto(valorEnModelos)
                ' The extra text is added only for rows marked "ASG".
                If valorEnModelos.Item("ASG") = "ASG" Then
                    valorEnModelos.Item("DC_TEXTO") = sacaTextoDC(valorEnModelos)
                End If

                dtModelos.Rows.Add(valorEnModelos)
                miConteo += 1
                RowToObject(valorEnModelos)
            End If

        End Sub

        Private Function lineaValida(linACT As DataRow) As Boolean
            ' VAlida los modelos a añadir en la tabla
            Try
                If revisaLineaNumeros(linACT) Then
                    If linACT.Item("LWAstr") < 10 Then
                        linACT.Item("LWAstr") = 10
                    End If
                    ' LWAab reaches this point still 0 when no input was given, so it is raised to
                    ' 10 here, after the band values were already computed from it.
                    If linACT.Item("LWAab") < 10 Then
                        linACT.Item("LWAab") = 10
                    End If

                    If Not todos Then
                        ' A zero value is taken as "not computed" and is not checked against its
                        ' limits.
                        If linACT.Item("VZU") <> 0 Then
                            If Not limites(linACT.Item("VZU"), limVzu) Then
                                Return False
                            End If
                        End If
                        If linACT.Item("VS") <> 0 Then
                            If Not limites(linACT.Item("VS"), limVs) Then
                                Return False
                            End If
                        End If

                        If linACT.Item("AP") <> 0 Then
                            If Not limites(linACT.Item("AP"), limAP) Then
                                Return False
                            End If
                        End If

                        If linACT.Item("LWAstr") <> 0 Then
                            If Not limites(linACT.Item("LWAstr"), limLwa) Then
                                Return False
                            End If
                        End If

                        ' LWAab is checked against the same limLwa range as LWAstr.
                        If linACT.Item("LWAab") <> 0 Then
                            If Not limites(linACT.Item("LWAab"), limLwa) Then
                                Return False


                            End If
                        End If
                    End If
                    Return True

                Else
                    Return False
                End If

            Catch ex As Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' CInt throws on DBNull, non-numeric text or values outside Integer range, which the Catch
        ''' turns into False; IsNumeric is the project extension from
        ''' BELVOVIA.Calculators.Extensions.
        ''' </summary>
        Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
            Try
                If Not CInt(linACT.Item("VZU")).IsNumeric Then
                    Return False
                End If
                If Not CInt(linACT.Item("VS")).IsNumeric Then
                    Return False
                End If
                If Not CInt(linACT.Item("AP")).IsNumeric Then
                    Return False
                End If
                If Not CInt(linACT.Item("LWAstr")).IsNumeric Then
                    Return False
                End If
                If Not CInt(linACT.Item("LWAab")).IsNumeric Then
                    Return False
                End If

                Return True

            Catch ex As Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Adds the model's per-band offsets to LWAstr and then to LWAab, rounds each sum to an
        ''' Integer and raises any result below 10 to 10. Example: LWAstr 40 with F2000 -8.5 gives
        ''' 31.5, which Math.Round rounds to the even 32.
        ''' </summary>
        Private Sub FrLwa(ByRef miLin As DataRow)

            ' List.Find on a structure returns a default Frs with all offsets 0 when no model
            ' matches, so every band then equals the LWA value itself.
            Dim frTemp As Frs = showFrs(miLin("MODELO"))

            Dim redF63 As Integer = Math.Round(miLin("LWAstr") + frTemp.F63, 0)
            Dim redF125 As Integer = Math.Round(miLin("LWAstr") + frTemp.F125, 0)
            Dim redF250 As Integer = Math.Round(miLin("LWAstr") + frTemp.F250, 0)
            Dim redF500 As Integer = Math.Round(miLin("LWAstr") + frTemp.F500, 0)
            Dim redF1000 As Integer = Math.Round(miLin("LWAstr") + frTemp.F1000, 0)
            Dim redF2000 As Integer = Math.Round(miLin("LWAstr") + frTemp.F2000, 0)
            Dim redF4000 As Integer = Math.Round(miLin("LWAstr") + frTemp.F4000, 0)
            Dim redF8000 As Integer = Math.Round(miLin("LWAstr") + frTemp.F8000, 0)

            ' Lower-case names such as "f63str" still reach the "F63str" columns, because DataRow
            ' column lookup falls back to a case-insensitive match.
            miLin("f63str") = If(redF63 < 10, 10, redF63)
            miLin("f125str") = If(redF125 < 10, 10, redF125)
            miLin("f250str") = If(redF250 < 10, 10, redF250)
            miLin("f500str") = If(redF500 < 10, 10, redF500)
            miLin("f1000str") = If(redF1000 < 10, 10, redF1000)
            miLin("f2000str") = If(redF2000 < 10, 10, redF2000)
            miLin("f4000str") = If(redF4000 < 10, 10, redF4000)
            miLin("f8000str") = If(redF8000 < 10, 10, redF8000)

            ' Same offsets again, applied to LWAab for the ab columns.
            redF63 = Math.Round(miLin("LWAab") + frTemp.F63, 0)
            redF125 = Math.Round(miLin("LWAab") + frTemp.F125, 0)
            redF250 = Math.Round(miLin("LWAab") + frTemp.F250, 0)
            redF500 = Math.Round(miLin("LWAab") + frTemp.F500, 0)
            redF1000 = Math.Round(miLin("LWAab") + frTemp.F1000, 0)
            redF2000 = Math.Round(miLin("LWAab") + frTemp.F2000, 0)
            redF4000 = Math.Round(miLin("LWAab") + frTemp.F4000, 0)
            redF8000 = Math.Round(miLin("LWAab") + frTemp.F8000, 0)

            miLin("f63ab") = If(redF63 < 10, 10, redF63)
            miLin("f125ab") = If(redF125 < 10, 10, redF125)
            miLin("f250ab") = If(redF250 < 10, 10, redF250)
            miLin("f500ab") = If(redF500 < 10, 10, redF500)
            miLin("f1000ab") = If(redF1000 < 10, 10, redF1000)
            miLin("f2000ab") = If(redF2000 < 10, 10, redF2000)
            miLin("f4000ab") = If(redF4000 < 10, 10, redF4000)
            miLin("f8000ab") = If(redF8000 < 10, 10, redF8000)
        End Sub

        ''' <summary>
        ''' Holds a single entry, for "BKPEN", the only model llenaPatron selects.
        ''' </summary>
        Private Function cargaFrs() As List(Of Frs)
            Return New List(Of Frs)(New Frs() _
                                    {New Frs With {.Modelo = "BKPEN",
                                      .F63 = 6,
                                      .F125 = 6,
                                      .F250 = -2,
                                      .F500 = -3,
                                      .F1000 = -5,
                                      .F2000 = -8.5,
                                      .F4000 = -13.3,
                                      .F8000 = -16}})
        End Function

        ''' <summary>
        ''' One set of band offsets per model; showFrs matches on Modelo exactly.
        ''' </summary>
        Private Structure Frs
            Dim Modelo As String
            Dim F63, F125, F250, F500, F1000, F2000, F4000, F8000 As Double
        End Structure

        Private Function showFrs(model As String) As Frs
            'Devuelve la estructura que está en el modelo'
            Return listFrs.Find(Function(fr) fr.Modelo = model)
        End Function

        ''' <summary>
        ''' Entry 0, "0", stands for "no filter"; VzuLim reads entry 1 and the last entry as the
        ''' default smallest and largest widths.
        ''' </summary>
        Public ReadOnly Property bases As String() Implements IBKPEN.bases
            Get
                Return New String() {"0", "100", "150", "200", "250", "300", "400", "500", "600", "700", "800"}
            End Get
        End Property

        ''' <summary>
        ''' Same layout as bases: "0" means no filter, entries 1 and last give the default height
        ''' range.
        ''' </summary>
        Public ReadOnly Property alturas As String() Implements IBKPEN.alturas
            Get
                Return New String() {"0", "100", "125", "150", "160", "175", "200", "225", "250"}
            End Get
        End Property

        ''' <summary>
        ''' Returns {min, max} VZU for a size filter by applying VVarea to the smallest and largest
        ''' allowed area with the VsLim bounds. Unlike llenaPatron, this uses the symbols "&gt;",
        ''' "&lt;" and "=" instead of 0, 1 and 2.
        ''' </summary>
        Public ReadOnly Property VzuLim(base As Integer, baseX As String, Optional altura As Integer = 0, Optional alturaX As String = "") As Integer() Implements IBKPEN.VzuLim
            Get
                ' The String entries are converted to Integer here, so the defaults are {100,
                ' 800}; ">" with base 300 gives {300, 800}, "<" with 300 gives {100, 300}.
                Dim validaBase As Integer() = New Integer(1) {bases(1), bases(bases.Length - 1)}
                Select Case baseX
                    Case ">"
                        validaBase(0) = base
                    Case "<"
                        validaBase(1) = base
                    Case "="
                        ' "=" with base 0 keeps the full default range, the same as no symbol.
                        If base <> 0 Then
                            validaBase(0) = base
                            validaBase(1) = base
                        End If
                End Select

                Dim validaAltura As Integer() = New Integer(1) {alturas(1), alturas(alturas.Length - 1)}
                Select Case alturaX
                    Case ">"
                        validaAltura(0) = altura
                    Case "<"
                        validaAltura(1) = altura
                    Case "="
                        If altura <> 0 Then
                            validaAltura(0) = altura
                            validaAltura(1) = altura
                        End If
                End Select

                ' The lower bound pairs the smallest area with VsLim(0) and the upper bound the
                ' largest area with VsLim(1).
                Return New Integer() _
                    {calGen.VVarea(validaBase(0) * validaAltura(0), VsLim(0), 0),
                     calGen.VVarea(validaBase(1) * validaAltura(1), VsLim(1), 0)}

            End Get
        End Property

        Public ReadOnly Property VsLim As Double() Implements IBKPEN.VsLim
            Get
                ' The same array instance is returned on every call, so element changes made by a
                ' caller persist for later calls and for VzuLim.
                Return _VsLim
            End Get
        End Property
        ''' <summary>
        ''' VS bounds {min, max} used by VzuLim.
        ''' </summary>
        Private _VsLim As Double() = New Double() {0.5, 15}

        Public ReadOnly Property AptLim As Integer() Implements IBKPEN.AptLim
            Get
                Return _AptLim
            End Get
        End Property
        ''' <summary>
        ''' AP bounds {min, max}, exposed for callers only; lineaValida uses limAP instead.
        ''' </summary>
        Private _AptLim As Integer() = New Integer() {0, 120}

        Public ReadOnly Property LwaLim As Integer() Implements IBKPEN.LwaLim
            Get
                Return _LwaLim
            End Get
        End Property

        ''' <summary>
        ''' LWA bounds {min, max}; the minimum matches the floor of 10 applied to every LWA and band
        ''' value.
        ''' </summary>
        Private _LwaLim As Integer() = New Integer() {10, 75}

        ''' <summary>
        ''' Both ends are inclusive; valores must hold at least two elements, otherwise the index
        ''' exception is caught in lineaValida and the row is rejected.
        ''' </summary>
        Private Function limites(valor As Double, valores() As Double) As Boolean
            '  VErifica si el valor está en los límites del array de valores
            If valor >= valores(0) And valor <= valores(1) Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Copies a kept row into an objBKPEN; DBNull in the ab columns becomes 0. Any exception
        ''' leaves the object out while the row stays in dtModelos and in miConteo, so getBKPEN can
        ''' hold fewer items than Contador.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)
            Try
                'Devuelve un nuevo objeto BKPEN desde una linea'
                Dim nBKPEN As New objBKPEN With
                    {.MODELO = l("MODELO"),
                    .CODIGO = l("CODIGO"),
                    .TEXTO = l("TEXTO"),
                    .B = l("B"),
                    .H = l("H"),
                    .L = l("L"),
                    .AREA = l("AREA"),
                    .LIBRE = l("LIBRE"),
                    .PESO = l("PESO"),
                    .ASG = l("ASG"),
                    .VS = l("VS"),
                    .VZU = l("VZU"),
                    .AP = l("AP"),
                    .LWAstr = l("LWAstr"),
                    .F63str = l("F63str"),
                    .F125str = l("F125str"),
                    .F250str = l("F250str"),
                    .F500str = l("F500str"),
                    .F1000str = l("F1000str"),
                    .F2000str = l("F2000str"),
                    .F4000str = l("F4000str"),
                    .F8000str = l("F8000str"),
                    .LWAab = If(l("LWAab") Is DBNull.Value, 0, l("LWAab")),
                    .F63ab = If(l("F63ab") Is DBNull.Value, 0, l("F63ab")),
                    .F125ab = If(l("F125ab") Is DBNull.Value, 0, l("F125ab")),
                    .F250ab = If(l("F250ab") Is DBNull.Value, 0, l("F250ab")),
                    .F500ab = If(l("F500ab") Is DBNull.Value, 0, l("F500ab")),
                    .F1000ab = If(l("F1000ab") Is DBNull.Value, 0, l("F1000ab")),
                    .F2000ab = If(l("F2000ab") Is DBNull.Value, 0, l("F2000ab")),
                    .F4000ab = If(l("F4000ab") Is DBNull.Value, 0, l("F4000ab")),
                    .F8000ab = If(l("F8000ab") Is DBNull.Value, 0, l("F8000ab")),
                    .MATERIAL = l("xMaterial"),
                    .BARNIZ = l("xBarniz"),
                    .CLAPETA = l("xClapeta"),
                    .TEMPERATURADISPARO = l("xTemperaturadisparo"),
                    .ACTUADORES = l("xActuador"),
                    .ACCESORIOS = l("xAccesorio"),
                    .MARCOADICIONAL = l("xMarcoadicional"),
                    .MODULOCAMPO = l("xModulocampo"),
                    .DLLVERSION = l("DLLVERSION")
                    }
                ' Appended in the same order as rows are added to dtModelos.
                listBKPEN.Add(nBKPEN)

            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Example: B 300, H 200 and an empty ASG build "B = 300 And H = 200 And ASG ='NO'"; only a
        ''' single match counts as found.
        ''' </summary>
        Private Function buscaCoeBK(ByRef l As DataRow) As DataRow
            Dim buscando As String = String.Format("B = {0} And H = {1} And ASG ='{2}'", l("B"), l("H"), If(l("ASG") = "ASG", "SI", "NO"))
            Dim res As DataRow()
            ' Depends on Iniciame having filled Coef; before that Coef has no Tables(1).
            res = Coef.Tables(1).Select(buscando)
            If res.Length = 1 Then
                Return res(0)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Joins the twelve x-columns with "-" in the same order nuevalinea reads them, so a code
        ''' produced here can be split again by descripcion.
        ''' </summary>
        Private Function creaCodigo(l As DataRow) As String
            '1-B-H-L-M-B0-M0-Temp-A-AC-MA-M'
            Dim valor As String = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                           l("xTipo"),
                           l("xB"),
                           l("xH"),
                           l("xL"),
                           l("xMaterial"),
                           l("xBarniz"),
                           l("xClapeta"),
                           l("xTemperaturadisparo"),
                           l("xActuador"),
                           l("xAccesorio"),
                           l("xMarcoadicional"),
                           l("xModulocampo")
                           )
            Return valor
        End Function

        ''' <summary>
        ''' Each segment is looked up in _textos by field name and code value; B, H and L instead
        ''' use the template under option "-" with its "[B]", "[H]" or "[L]" placeholder replaced by
        ''' the size.
        ''' </summary>
        Private Function sacaTexto(l As DataRow) As String
            '1-B-H-L-M-B0-M0-Temp-A-AC-MA-M'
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
                           busTexto("MODULOCAMPO", l("xModulocampo"))
                           )
        End Function

        ''' <summary>
        ''' Returns the single text stored under "DC_ASG" with option "-", or an empty string when
        ''' it is missing.
        ''' </summary>
        Private Function sacaTextoDC(l As DataRow) As String

            Return String.Format("{0}",
                         busTexto("DC_ASG", "-")
                         )
        End Function

        ''' <summary>
        ''' Builds the same description as sacaTexto from a caller's code string, which must split
        ''' on "-" into at least twelve parts.
        ''' </summary>
        Public Function descripcion(codigo As String) As String Implements IBKPEN.descripcion
            '1-B-H-L-M-B0-M0-Temp-A-AC-MA-M'
            Dim codiDesglosado As String() = codigo.Split("-"c)
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}",
                           busTexto("TIPO", codiDesglosado(0)),
                           busTexto("B", "-").Replace("[B]", codiDesglosado(1)),
                           busTexto("H", "-").Replace("[H]", codiDesglosado(2)),
                           busTexto("L", "-").Replace("[L]", codiDesglosado(3)),
                           busTexto("MATERIAL", codiDesglosado(4)),
                           busTexto("BARNIZ", codiDesglosado(5)),
                           busTexto("CLAPETA", codiDesglosado(6)),
                           busTexto("TEMPERATURADISPARO", codiDesglosado(7)),
                           busTexto("ACTUADOR", codiDesglosado(8)),
                           busTexto("ACCESORIO", codiDesglosado(9)),
                           busTexto("MARCOADICIONAL", codiDesglosado(10)),
                           busTexto("MODULOCAMPO", codiDesglosado(11))
                           )

        End Function

        ''' <summary>
        ''' Returns the "texto" column of the one _textos row whose var and opc match; zero or
        ''' several matches give Nothing.
        ''' </summary>
        Private Function busTexto(var As String, Optional opc As String = "-") As String
            Dim sRes As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If sRes.Length = 1 Then
                Return sRes(0)("texto")
            Else
                Return Nothing
            End If
        End Function

    End Class

End Namespace
