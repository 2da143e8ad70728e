' Builds a list of VQEX regulator variants, each with sound levels, from the model tables that
' clsDatosVQEX supplies. The caller sets the option properties, calls Iniciame to copy the
' matching sizes into the PATRON table, then calls llenaModelos, which turns each PATRON row into
' one REGULADORES row. It uses UnaVQEX, or UnaVQEXbis when a second Vzu or Vs value is set. Each
' candidate row gets Vzu limits from its area, level lists from RuidosService, optional ZSQ
' reductions, pressure levels, a regulation range, a code and a text. A row is kept only when its
' Vzu lies inside the limits, and kept rows go both into the table from getModelos and, as objVQEX
' copies, into the GetVQEX list.
Imports MathNet.Numerics.Statistics
Imports BELVOVIA.Calculators.Extensions
Imports ZenvaLio.calculo
Imports ZenvaLio.datos
Imports ZenvaLio.Reguladores.calculos
Imports ZenvaLio.Reguladores.kLP.Services
Namespace Reguladores
    ''' <summary>
    ''' All settings and results live in instance fields, so one instance serves one run at a time,
    ''' and the results of a run stay in dtModelos and _listVQEX until the next Iniciame clears
    ''' them.
    ''' </summary>
    Public Class ClsVQEX
        Implements IVQEX


        ''' <summary>
        ''' Helper whose VVarea computes every VZU, VK and limit value in the rows, and whose fija
        ''' calls run on each finished row just before regulacion.
        ''' </summary>
        Protected calGen As New calculo.clsGeneral
        ''' <summary>
        ''' Source of the model DataSet and of the language texts; it is read in the constructor and
        ''' again each time Idioma is set.
        ''' </summary>
        Protected SLdata As New datos.clsDatosVQEX
        ''' <summary>
        ''' Supplies kLPst, which is subtracted from LWAst to give LPst for each row and, in the bis
        ''' path, for LPst_bis as well.
        ''' </summary>
        Protected _klp As IkLPService


        'DataTables de generación
        Private dtPatron As DataTable
        ''' <summary>
        ''' Result table REGULADORES: creaModelos builds its columns once in the constructor, and
        ''' only Iniciame removes its rows.
        ''' </summary>
        Private dtModelos As DataTable
        ''' <summary>
        ''' Texts for the current language, queried by busTexto on the columns var and opc, with the
        ''' text taken from column texto.
        ''' </summary>
        Private _textos As New DataTable
        'DataSets
        Private reguladores As New DataSet
        Private ruido As New DataSet
        Private pNominal As New DataSet
        Private miConteo As Integer
        Private miTotal As Integer
        Private miMensaje As String
        Private _miRegula As Boolean = True
        Private miModelo As String
        Private miMotor As String = ""
        Private miMotorTexto As String = ""
        Private miModo As String
        Private miEjecucion As String
        Private miCompuerta As String
        Private miMaterial As String
        Private miDS As String
        Private miZsq As String
        Private miBase As Integer
        Private miAltura As Integer
        Private miBaseX As Integer
        Private miAlturaX As Integer
        Private miVzu As Integer
        Private miVzuBis As Integer
        Private miVs As Double
        Private miVsBis As Double
        Private miAP As Double
        Private miLwaAB As Double
        Private miLwaST As Double
        ''' <summary>
        ''' Lower (index 0) and upper (index 1) Vs bounds that VVarea turns into VZUmin and VZUmax
        ''' for each area; an array set through limitesVS needs at least two elements, or the row
        ''' builders throw IndexOutOfRangeException.
        ''' </summary>
        Private limVs As Integer() = {2, 13}


        'listados VQEX
        Private _listVQEX As List(Of objVQEX)

        ''' <summary>
        ''' Accepted language codes; the first one, "DE", is both the default and the fallback for
        ''' any code not in the list.
        ''' </summary>
        Protected lengList As New List(Of String)({"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"})
        Private _lengua As String = lengList.First

        ''' <summary>
        ''' The data tables are loaded before the two schemas are created, so after construction
        ''' both PATRON and REGULADORES have their columns but no rows until Iniciame and
        ''' llenaModelos run.
        ''' </summary>
        Public Sub New()
            _klp = New kLPService
            _listVQEX = New List(Of objVQEX)
            dtModelos = New DataTable
            dtPatron = New DataTable

            reguladores = SLdata.sacaModelos()
            ruido = SLdata.sacaRuido()
            ' When the chosen language has no text rows, the English texts are loaded instead, so
            ' busTexto still finds entries.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            Call creaPatron()
            Call creaModelos()

        End Sub

        Public WriteOnly Property Idioma As String Implements IVQEX.Idioma
            Set(value As String)
                ' An unknown code such as "PT" becomes "DE"; if that language has no rows, English
                ' is used, and only texts built after the change see the new language.
                _lengua = If(lengList.Contains(value), value, lengList.First)
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property

        Protected psMin As Boolean = False
        Public ReadOnly Property PresionMinima As Boolean Implements IVQEX.PresionMinima
            Get
                Return psMin
            End Get
        End Property

        Public ReadOnly Property Mensaje As String Implements IVQEX.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        'devuelve el numero de artículos creados
        Public ReadOnly Property Contador As Integer Implements IVQEX.Contador
            Get
                Return miConteo
            End Get
        End Property
        Public ReadOnly Property Total As Integer Implements IVQEX.Total
            Get
                Return miTotal
            End Get
        End Property


        ''' <summary>
        ''' These setters only store values: Modelo, Base, Altura, BaseX and AlturaX take effect at
        ''' the next Iniciame, while the others are read by Nuevalinea and the row builders during
        ''' llenaModelos.
        ''' </summary>
        Public WriteOnly Property Modelo As String Implements IVQEX.Modelo
            Set(value As String)
                miModelo = value
            End Set
        End Property
        Public WriteOnly Property Motor As String Implements IVQEX.Motor
            Set(value As String)
                miMotor = value
            End Set
        End Property
        Public WriteOnly Property MotorTexto As String Implements IVQEX.MotorTexto
            Set(value As String)
                miMotorTexto = value
            End Set
        End Property
        Public WriteOnly Property ZSQ As String Implements IVQEX.ZSQ
            Set(value As String)
                miZsq = value
            End Set
        End Property

        Public WriteOnly Property DS As String Implements IVQEX.DS
            Set(value As String)
                miDS = value
            End Set
        End Property
        Public WriteOnly Property Material As String Implements IVQEX.Material
            Set(value As String)
                miMaterial = value
            End Set
        End Property

        Public WriteOnly Property Modo As String Implements IVQEX.Modo
            Set(value As String)
                miModo = value
            End Set
        End Property
        Public WriteOnly Property Ejecucion As String Implements IVQEX.Ejecucion
            Set(value As String)
                miEjecucion = value
            End Set
        End Property
        Public WriteOnly Property Compuerta As String Implements IVQEX.Compuerta
            Set(value As String)
                miCompuerta = value
            End Set
        End Property
        ''' <summary>
        ''' In llenaPatron 0 gives "=", 1 gives "&lt;=" and any other value gives "&gt;=" in the B
        ''' filter; AlturaX works the same way for H.
        ''' </summary>
        Public WriteOnly Property BaseX As Integer Implements IVQEX.BaseX
            Set(value As Integer)
                miBaseX = value
            End Set
        End Property
        Public WriteOnly Property AlturaX As Integer Implements IVQEX.AlturaX
            Set(value As Integer)
                miAlturaX = value
            End Set
        End Property
        Public WriteOnly Property Base As Integer Implements IVQEX.Base
            Set(value As Integer)
                miBase = value
            End Set
        End Property
        Public WriteOnly Property Altura As Integer Implements IVQEX.Altura
            Set(value As Integer)
                miAltura = value
            End Set
        End Property
        ''' <summary>
        ''' A zero VZU means it is derived from VS, and a zero VS means VK is derived from VZU, both
        ''' through VVarea and the row area.
        ''' </summary>
        Public WriteOnly Property VZU As Integer Implements IVQEX.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property
        ''' <summary>
        ''' A nonzero VZUbis or VSbis switches llenaModelos to UnaVQEXbis, where VZUbis and VSbis
        ''' give the lower working point and VZU and VS the upper one.
        ''' </summary>
        Public WriteOnly Property VZUbis As Integer Implements IVQEX.VZUbis
            Set(value As Integer)
                miVzuBis = value
            End Set
        End Property
        Public WriteOnly Property VS As Double Implements IVQEX.VS
            Set(value As Double)
                miVs = value
            End Set
        End Property
        Public WriteOnly Property VSbis As Double Implements IVQEX.VSbis
            Set(value As Double)
                miVsBis = value
            End Set
        End Property
        Public WriteOnly Property limitesVS As Integer() Implements IVQEX.limitesVS
            Set(value As Integer())
                limVs = value
            End Set
        End Property
        ''' <summary>
        ''' Written into the AP column of every row and passed from there to calLWA, so it affects
        ''' every level list.
        ''' </summary>
        Public WriteOnly Property AP As Double Implements IVQEX.AP
            Set(value As Double)
                miAP = value
            End Set
        End Property
        Public WriteOnly Property LwaAB As Double Implements IVQEX.LwaAB
            Set(value As Double)
                miLwaAB = value
            End Set
        End Property
        Public WriteOnly Property LwaST As Double Implements IVQEX.LwaST
            Set(value As Double)
                miLwaST = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the table object itself, so a caller sees rows added later and loses them when
        ''' Iniciame clears the table.
        ''' </summary>
        Public Function getModelos() As DataTable Implements IVQEX.getModelos
            Return dtModelos
        End Function

        ''' <summary>
        ''' The live list is returned; Iniciame empties this same list, so callers that need the
        ''' entries after the next run should copy them first.
        ''' </summary>
        Public ReadOnly Property GetVQEX As List(Of objVQEX) Implements IVQEX.GetVQEX
            Get
                Return _listVQEX
            End Get
        End Property


        ''' <summary>
        ''' Modelo, Base, Altura, BaseX and AlturaX must be set before this call, because the size
        ''' filter is built from them. PATRON, the result table, the result list and the counter
        ''' start afresh here.
        ''' </summary>
        Public Sub Iniciame() Implements IVQEX.Iniciame
            ' Only rows are cleared, so the schemas from the constructor stay; clearing PATRON
            ' before llenaPatron keeps sizes from an earlier filter out of the new run.
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listVQEX.Clear()
            Call llenaPatron()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' PATRON columns; ImportRow in llenaPatron fills them from the model table by column name.
        ''' </summary>
        Private Sub creaPatron()
            dtPatron.TableName = "PATRON"
            With dtPatron.Columns
                .Add("MODELO", GetType(String))
                .Add("B", GetType(Integer))
                .Add("H", GetType(Integer))
                .Add("AREA", GetType(Double))
                .Add("KF", GetType(Integer))
            End With
            dtPatron.AcceptChanges()
        End Sub
        ''' <summary>
        ''' Builds a DataTable filter from the model and size settings and copies every matching
        ''' size row into PATRON.
        ''' </summary>
        Private Sub llenaPatron()

            ' With miBase 400 and miBaseX 1 the filter becomes "modelo = '<model>' AND B <= 400 ",
            ' and a height clause is appended the same way.
            Dim mistr = "modelo = '" & miModelo & "'"
            ' A zero base or height adds no clause, so all widths or heights of the model are
            ' kept.
            If miBase <> 0 Then
                mistr &= String.Format(" AND B {0} {1} ", If(miBaseX = 0, "=", If(miBaseX = 1, "<=", ">=")), miBase)
            End If
            If miAltura <> 0 Then
                mistr &= String.Format(" AND H {0} {1} ", If(miAlturaX = 0, "=", If(miAlturaX = 1, "<=", ">=")), miAltura)
            End If

            ' The second table of the model DataSet holds the sizes; if nothing matches, PATRON
            ' stays empty and llenaModelos adds no rows.
            For Each lin As DataRow In reguladores.Tables(1).Select(mistr)
                dtPatron.ImportRow(lin)
            Next

        End Sub

        ''' <summary>
        ''' Makes one attempt per PATRON row; dtModelos is not cleared here, so a second call
        ''' without Iniciame appends the same sizes again.
        ''' </summary>
        Public Sub llenaModelos() Implements IVQEX.llenaModelos

            For Each lpatron As DataRow In dtPatron.Rows

                ' Argument order matters: the bis values go in as the lower pair and the plain VZU
                ' and VS values as the upper pair.
                If miVzuBis <> 0 Or miVsBis <> 0 Then
                    Call UnaVQEXbis(lpatron, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    Call UnaVQEX(lpatron, miVzu, miVs)
                End If
            Next


        End Sub
        ''' <summary>
        ''' Builds one result row for a single working point: it derives VZU or VK, checks VZU
        ''' against the limits, fills the level columns, then adds the regulation range, code and
        ''' text before storing the row.
        ''' </summary>
        Private Sub UnaVQEX(lPat As DataRow, esteVzu As Integer, esteVs As Double)
            ' The new row stays detached until Rows.Add at the end, so a size outside the limits
            ' leaves nothing in the table, the list or the counter.
            Dim linea As DataRow = Nuevalinea(dtModelos)
            linea.Item("MODELO") = lPat.Item("MODELO")
            linea.Item("B") = lPat.Item("B")
            linea.Item("H") = lPat.Item("H")
            linea.Item("AREA") = lPat.Item("AREA")
            linea.Item("AP") = miAP
            If esteVzu = 0 Then
                linea.Item("VZU") = calGen.VVarea(linea.Item("AREA") * 1000000, esteVs, 0)
            Else
                linea.Item("VZU") = esteVzu
            End If
            If esteVs = 0 Then
                linea.Item("VK") = calGen.VVarea(linea.Item("AREA") * 1000000, esteVzu, 1)
            Else
                linea.Item("VK") = esteVs
            End If

            ' The limits use the unrounded area from PATRON, while calLWA and the stored AREA use
            ' the value rounded just below.
            linea.Item("VZUmin") = calGen.VVarea(linea.Item("AREA") * 1000000, limVs(0), 0)
            linea.Item("VZUmax") = calGen.VVarea(linea.Item("AREA") * 1000000, limVs(1), 0)

            ' For example, 0.12345 is stored as 0.123; it is rounded only after VZU, VK and the
            ' limits have been computed.
            linea.Item("AREA") = Math.Round(CDbl(lPat.Item("AREA")), 3)

            ' The bounds are inclusive: with VZUmin 200 and VZUmax 1300, a VZU of 200 or 1300 is
            ' kept, while 150 drops the row.
            If Not (linea.Item("VZU") < linea.Item("VZUmin") Or linea.Item("VZU") > linea.Item("VZUmax")) Then
                ' Index 0 of the returned list fills the str columns; index 1 or 2 fills the ab
                ' columns, depending on DS.
                Dim objlwa = calLWA("VRAQ", linea.Item("AREA"), linea.Item("VK"), linea.Item("AP"))

                ' Only the eight str bands are reduced, by the table entry for the exact width B
                ' (for B 400 the 1000 band loses 28); the summed Lwa is left as returned, and an
                ' unknown width subtracts 0.
                If miZsq = "ZSQ" Then
                    objlwa(0).F63 -= atenuaZSQ(linea.Item("B"), 1)
                    objlwa(0).F125 -= atenuaZSQ(linea.Item("B"), 2)
                    objlwa(0).F250 -= atenuaZSQ(linea.Item("B"), 3)
                    objlwa(0).F500 -= atenuaZSQ(linea.Item("B"), 4)
                    objlwa(0).F1000 -= atenuaZSQ(linea.Item("B"), 5)
                    objlwa(0).F2000 -= atenuaZSQ(linea.Item("B"), 6)
                    objlwa(0).F4000 -= atenuaZSQ(linea.Item("B"), 7)
                    objlwa(0).F8000 -= atenuaZSQ(linea.Item("B"), 8)

                End If

                linea.Item("F63str") = objlwa(0).F63
                linea.Item("F125str") = objlwa(0).F125
                linea.Item("F250str") = objlwa(0).F250
                linea.Item("F500str") = objlwa(0).F500
                linea.Item("F1000str") = objlwa(0).F1000
                linea.Item("F2000str") = objlwa(0).F2000
                linea.Item("F4000str") = objlwa(0).F4000
                linea.Item("F8000str") = objlwa(0).F8000
                linea.Item("LWAst") = objlwa(0).Lwa

                ' Any DS value containing "DS4" selects list index 2, any other selects index 1;
                ' DS must be set before llenaModelos, since Contains is called on it.
                If miDS.Contains("DS4") Then
                    linea.Item("F63ab") = objlwa(2).F63
                    linea.Item("F125ab") = objlwa(2).F125
                    linea.Item("F250ab") = objlwa(2).F250
                    linea.Item("F500ab") = objlwa(2).F500
                    linea.Item("F1000ab") = objlwa(2).F1000
                    linea.Item("F2000ab") = objlwa(2).F2000
                    linea.Item("F4000ab") = objlwa(2).F4000
                    linea.Item("F8000ab") = objlwa(2).F8000
                    linea.Item("LWAab") = objlwa(2).Lwa
                Else
                    linea.Item("F63ab") = objlwa(1).F63
                    linea.Item("F125ab") = objlwa(1).F125
                    linea.Item("F250ab") = objlwa(1).F250
                    linea.Item("F500ab") = objlwa(1).F500
                    linea.Item("F1000ab") = objlwa(1).F1000
                    linea.Item("F2000ab") = objlwa(1).F2000
                    linea.Item("F4000ab") = objlwa(1).F4000
                    linea.Item("F8000ab") = objlwa(1).F8000
                    linea.Item("LWAab") = objlwa(1).Lwa

                End If
                ' u is 2·B·H/(B+H): for B 400 and H 200 it is 266.67, which CInt rounds to 267; VK
                ' is rounded the same way, so 4.5 gives 4 and 5.5 gives 6.
                Dim u As Integer = CInt(2 * CDbl(linea.Item("B")) * CDbl(linea.Item("H")) / (CDbl(linea.Item("B")) + CDbl(linea.Item("H"))))
                linea.Item("LPst") = linea.Item("LWAst") - _klp.kLPst(u, CInt(CDbl(linea.Item("VK"))))
                ' The ab pressure level is always the power level less a fixed 8, while the str
                ' level depends on u and VK through kLPst.
                linea.Item("LPab") = linea.Item("LWAab") - 8


                ' Pressure levels are floored at 15: an LPab of 12 (from an LWAab of 20) is stored
                ' as 15.
                linea.Item("LPst") = If(linea.Item("LPst") < 15, 15, linea.Item("LPst"))
                linea.Item("LPab") = If(linea.Item("LPab") < 15, 15, linea.Item("LPab"))

                'verifica si se ha regulado el Vzu y el Vs
                calGen.fijaSTR(linea, 15)
                ' The floor is applied after the calGen call, so LWAst is at least 15 whatever
                ' that call leaves in the row.
                linea.Item("LWAst") = If(linea.Item("LWAst") < 15, 15, linea.Item("LWAst"))
                calGen.fijaAB(linea, 15)
                linea.Item("LWAab") = If(linea.Item("LWAab") < 15, 15, linea.Item("LWAab"))

                ' toca regulación y validar la final
                Call regulacion(linea)

                ' The code and text are built after regulacion because both read rVZUmin and
                ' rVZUmax.
                linea.Item("CODIGO") = creaCodigo(linea)
                linea.Item("TEXTO") = sacaTexto(linea)

                ' The list entry is built before the row is attached to the table. If the
                ' conversion fails, the error is passed on and the row is not added.
                RowToObject(linea)
                dtModelos.Rows.Add(linea)
                miConteo += 1
            End If


        End Sub
        ''' <summary>
        ''' Builds one row for two working points: the lower pair goes to VZU_bis and VK_bis and the
        ''' upper pair to VZU and VK, each with its own level columns, pressure levels and floors at
        ''' 15.
        ''' </summary>
        Private Sub UnaVQEXbis(lPat As DataRow, minVzu As Integer, maxVzu As Integer, minVs As Double, maxVs As Double)
            Dim linea As DataRow = Nuevalinea(dtModelos)
            linea.Item("MODELO") = lPat.Item("MODELO")
            linea.Item("B") = lPat.Item("B")
            linea.Item("H") = lPat.Item("H")
            linea.Item("AREA") = lPat.Item("AREA")
            linea.Item("AP") = miAP
            ' As in the single-point case, a zero flow value is derived from its Vs value and a
            ' zero Vs value from its flow value, each pair on its own.
            If minVzu = 0 Then
                linea.Item("VZU_bis") = calGen.VVarea(linea.Item("AREA") * 1000000, minVs, 0)
            Else
                linea.Item("VZU_bis") = minVzu
            End If
            If maxVzu = 0 Then
                linea.Item("VZU") = calGen.VVarea(linea.Item("AREA") * 1000000, maxVs, 0)
            Else
                linea.Item("VZU") = maxVzu
            End If

            If minVs = 0 Then
                linea.Item("VK_bis") = calGen.VVarea(linea.Item("AREA") * 1000000, minVzu, 1)
            Else
                linea.Item("VK_bis") = minVs
            End If
            If maxVs = 0 Then
                linea.Item("VK") = calGen.VVarea(linea.Item("AREA") * 1000000, maxVzu, 1)
            Else
                linea.Item("VK") = maxVs
            End If


            linea.Item("VZUmin") = calGen.VVarea(linea.Item("AREA") * 1000000, limVs(0), 0)
            linea.Item("VZUmax") = calGen.VVarea(linea.Item("AREA") * 1000000, limVs(1), 0)

            linea.Item("AREA") = Math.Round(CDbl(lPat.Item("AREA")), 3)

            ' Only the ends are checked: VZU_bis must be at least VZUmin and VZU at most VZUmax,
            ' with both bounds inclusive.
            If Not (linea.Item("VZU_bis") < linea.Item("VZUmin") Or linea.Item("VZU") > linea.Item("VZUmax")) Then
                'calcula los vajores para vs  =maxVs y minVzu
                Dim objlwa = calLWA("VRAQ", linea.Item("AREA"), linea.Item("VK"), linea.Item("AP"))

                If miZsq = "ZSQ" Then
                    objlwa(0).F63 -= atenuaZSQ(linea.Item("B"), 1)
                    objlwa(0).F125 -= atenuaZSQ(linea.Item("B"), 2)
                    objlwa(0).F250 -= atenuaZSQ(linea.Item("B"), 3)
                    objlwa(0).F500 -= atenuaZSQ(linea.Item("B"), 4)
                    objlwa(0).F1000 -= atenuaZSQ(linea.Item("B"), 5)
                    objlwa(0).F2000 -= atenuaZSQ(linea.Item("B"), 6)
                    objlwa(0).F4000 -= atenuaZSQ(linea.Item("B"), 7)
                    objlwa(0).F8000 -= atenuaZSQ(linea.Item("B"), 8)

                End If

                linea.Item("F63str") = objlwa(0).F63
                linea.Item("F125str") = objlwa(0).F125
                linea.Item("F250str") = objlwa(0).F250
                linea.Item("F500str") = objlwa(0).F500
                linea.Item("F1000str") = objlwa(0).F1000
                linea.Item("F2000str") = objlwa(0).F2000
                linea.Item("F4000str") = objlwa(0).F4000
                linea.Item("F8000str") = objlwa(0).F8000
                linea.Item("LWAst") = objlwa(0).Lwa

                If miDS.Contains("DS4") Then
                    linea.Item("F63ab") = objlwa(2).F63
                    linea.Item("F125ab") = objlwa(2).F125
                    linea.Item("F250ab") = objlwa(2).F250
                    linea.Item("F500ab") = objlwa(2).F500
                    linea.Item("F1000ab") = objlwa(2).F1000
                    linea.Item("F2000ab") = objlwa(2).F2000
                    linea.Item("F4000ab") = objlwa(2).F4000
                    linea.Item("F8000ab") = objlwa(2).F8000
                    linea.Item("LWAab") = objlwa(2).Lwa
                Else
                    linea.Item("F63ab") = objlwa(1).F63
                    linea.Item("F125ab") = objlwa(1).F125
                    linea.Item("F250ab") = objlwa(1).F250
                    linea.Item("F500ab") = objlwa(1).F500
                    linea.Item("F1000ab") = objlwa(1).F1000
                    linea.Item("F2000ab") = objlwa(1).F2000
                    linea.Item("F4000ab") = objlwa(1).F4000
                    linea.Item("F8000ab") = objlwa(1).F8000
                    linea.Item("LWAab") = objlwa(1).Lwa

                End If

                'calcula los valores para el vs minimo y Vzu maximo
                Dim objlwa2 = calLWA("VRAQ", linea.Item("AREA"), linea.Item("VK_bis"), linea.Item("AP"))

                ' The second list uses VK_bis and fills the _bis columns, with the same ZSQ
                ' reductions and the same DS index choice as the first list.
                If miZsq = "ZSQ" Then
                    objlwa2(0).F63 -= atenuaZSQ(linea.Item("B"), 1)
                    objlwa2(0).F125 -= atenuaZSQ(linea.Item("B"), 2)
                    objlwa2(0).F250 -= atenuaZSQ(linea.Item("B"), 3)
                    objlwa2(0).F500 -= atenuaZSQ(linea.Item("B"), 4)
                    objlwa2(0).F1000 -= atenuaZSQ(linea.Item("B"), 5)
                    objlwa2(0).F2000 -= atenuaZSQ(linea.Item("B"), 6)
                    objlwa2(0).F4000 -= atenuaZSQ(linea.Item("B"), 7)
                    objlwa2(0).F8000 -= atenuaZSQ(linea.Item("B"), 8)

                End If
                linea.Item("F63str_bis") = objlwa2(0).F63
                linea.Item("F125str_bis") = objlwa2(0).F125
                linea.Item("F250str_bis") = objlwa2(0).F250
                linea.Item("F500str_bis") = objlwa2(0).F500
                linea.Item("F1000str_bis") = objlwa2(0).F1000
                linea.Item("F2000str_bis") = objlwa2(0).F2000
                linea.Item("F4000str_bis") = objlwa2(0).F4000
                linea.Item("F8000str_bis") = objlwa2(0).F8000
                linea.Item("LWAst_bis") = objlwa2(0).Lwa

                If miDS.Contains("DS4") Then
                    linea.Item("F63ab_bis") = objlwa2(2).F63
                    linea.Item("F125ab_bis") = objlwa2(2).F125
                    linea.Item("F250ab_bis") = objlwa2(2).F250
                    linea.Item("F500ab_bis") = objlwa2(2).F500
                    linea.Item("F1000ab_bis") = objlwa2(2).F1000
                    linea.Item("F2000ab_bis") = objlwa2(2).F2000
                    linea.Item("F4000ab_bis") = objlwa2(2).F4000
                    linea.Item("F8000ab_bis") = objlwa2(2).F8000
                    linea.Item("LWAab_bis") = objlwa2(2).Lwa
                Else
                    linea.Item("F63ab_bis") = objlwa2(1).F63
                    linea.Item("F125ab_bis") = objlwa2(1).F125
                    linea.Item("F250ab_bis") = objlwa2(1).F250
                    linea.Item("F500ab_bis") = objlwa2(1).F500
                    linea.Item("F1000ab_bis") = objlwa2(1).F1000
                    linea.Item("F2000ab_bis") = objlwa2(1).F2000
                    linea.Item("F4000ab_bis") = objlwa2(1).F4000
                    linea.Item("F8000ab_bis") = objlwa2(1).F8000
                    linea.Item("LWAab_bis") = objlwa2(1).Lwa

                End If

                Dim u As Integer = CInt(2 * CDbl(linea.Item("B")) * CDbl(linea.Item("H")) / (CDbl(linea.Item("B")) + CDbl(linea.Item("H"))))
                ' Both working points share one u, since it depends only on B and H, but each uses
                ' its own rounded VK in kLPst.
                linea.Item("LPst") = linea.Item("LWAst") - _klp.kLPst(u, CInt(CDbl(linea.Item("VK"))))
                linea.Item("LPab") = linea.Item("LWAab") - 8
                linea.Item("LPst_bis") = linea.Item("LWAst_bis") - _klp.kLPst(u, CInt(CDbl(linea.Item("VK_bis"))))
                linea.Item("LPab_bis") = linea.Item("LWAab_bis") - 8

                linea.Item("LPst") = If(linea.Item("LPst") < 15, 15, linea.Item("LPst"))
                linea.Item("LPab") = If(linea.Item("LPab") < 15, 15, linea.Item("LPab"))
                linea.Item("LPst_bis") = If(linea.Item("LPst_bis") < 15, 15, linea.Item("LPst_bis"))
                linea.Item("LPab_bis") = If(linea.Item("LPab_bis") < 15, 15, linea.Item("LPab_bis"))


                'verifica si se ha regulado el Vzu y el Vs
                calGen.fijarGen(linea, "STR", 15)
                linea.Item("LWAst") = If(linea.Item("LWAst") < 15, 15, linea.Item("LWAst"))
                calGen.fijarGen(linea, "STR_bis", 15)
                linea.Item("LWAst_bis") = If(linea.Item("LWAst_bis") < 15, 15, linea.Item("LWAst_bis"))


                calGen.fijarGen(linea, "AB", 15)
                linea.Item("LWAab") = If(linea.Item("LWAab") < 15, 15, linea.Item("LWAab"))
                calGen.fijarGen(linea, "AB_BIS", 15)
                linea.Item("LWAab_bis") = If(linea.Item("LWAab_bis") < 15, 15, linea.Item("LWAab_bis"))

                ' toca regulación y validar la final
                Call regulacion(linea)

                linea.Item("CODIGO") = creaCodigo(linea)
                linea.Item("TEXTO") = sacaTexto(linea)

                RowToObject(linea)
                dtModelos.Rows.Add(linea)
                miConteo += 1
            End If

        End Sub

        ''' <summary>
        ''' Creates a fresh RuidosService for each call, sets model, area, Vs and Apt, runs Lw and
        ''' returns Lws; the row builders use indexes 0, 1 and 2 of that list, and Apt is an
        ''' Integer, so the AP value is converted on the way in.
        ''' </summary>
        Public Function calLWA(modelo As String, area As Double, v As Double, Apt As Integer) As List(Of Ruidos.DTOs.LwaDTO)
            Dim serv As New RuidosService
            serv.Modelo = modelo
            serv.Area = area
            serv.Vs = v
            serv.Apt = Apt
            DirectCast(serv, IRuidosService).Lw()
            Return DirectCast(serv, IRuidosService).Lws
        End Function
        Private Function aDS(fre As Integer) As Integer
            Dim miAr As Integer() = New Integer(7) {}
            Return miAr(fre)
        End Function
        ''' <summary>
        ''' Finds the row whose first entry equals the width exactly and returns its column fre,
        ''' where 1 to 8 are the bands 63 to 8000; an unmatched width returns 0, and fre above 8
        ''' throws IndexOutOfRangeException.
        ''' </summary>
        Private Function atenuaZSQ(base As Integer, fre As Integer) As Integer
            'con fre lee las los coeficientes de la tabla
            Dim r As Integer
            Dim MisAr As Integer(,) = New Integer(,) {
                                                    {201, 1, 3, 9, 18, 36, 37, 22, 13},
                                                    {225, 1, 2, 8, 19, 32, 26, 16, 11},
                                                    {252, 1, 2, 7, 16, 26, 24, 14, 8},
                                                    {318, 1, 4, 7, 8, 15, 15, 8, 5},
                                                    {357, 1, 2, 9, 22, 36, 30, 17, 12},
                                                    {400, 1, 2, 8, 18, 28, 24, 14, 10},
                                                    {449, 1, 4, 11, 19, 25, 20, 11, 7},
                                                    {503, 1, 4, 8, 10, 17, 17, 9, 6},
                                                    {565, 1, 4, 7, 8, 15, 15, 8, 5},
                                                    {634, 1, 2, 9, 22, 36, 30, 17, 12},
                                                    {711, 1, 2, 8, 18, 28, 24, 14, 10},
                                                    {797, 1, 4, 11, 19, 25, 20, 11, 7},
                                                    {894, 1, 4, 8, 10, 17, 17, 9, 6},
                                                    {1003, 1, 4, 7, 8, 15, 15, 8, 5}
                                                    }

            For i As Integer = 0 To MisAr.GetUpperBound(0)
                If MisAr(i, 0) = base Then
                    r = MisAr(i, fre)
                    Exit For
                End If
            Next

            Return r
        End Function
        Private Function InterAp(Apt As Double, linIn As DataRow, linSu As DataRow) As DataRow
            Dim dtx = New DataTable
            With dtx
                .Columns.Add("VK", GetType(Double))
                .Columns.Add("Ap", GetType(Integer))
                .Columns.Add("f63", GetType(Integer))
                .Columns.Add("f125", GetType(Integer))
                .Columns.Add("f250", GetType(Integer))
                .Columns.Add("f500", GetType(Integer))
                .Columns.Add("f1000", GetType(Integer))
                .Columns.Add("f2000", GetType(Integer))
                .Columns.Add("f4000", GetType(Integer))
                .Columns.Add("f8000", GetType(Integer))
                .Columns.Add("LWA", GetType(Integer))
            End With
            dtx.AcceptChanges()

            Dim linOut As DataRow = dtx.NewRow
            linOut.Item("VK") = CDbl(linIn.Item("VK"))
            linOut.Item("Ap") = Apt

            linOut.Item("f63") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("f63")), CDbl(linSu.Item("f63")), 0)
            linOut.Item("f125") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("f125")), CDbl(linSu.Item("f125")), 0)
            linOut.Item("f250") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("f250")), CDbl(linSu.Item("f250")), 0)
            linOut.Item("f500") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("f500")), CDbl(linSu.Item("f500")), 0)
            linOut.Item("f1000") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("f1000")), CDbl(linSu.Item("f1000")), 0)
            linOut.Item("f2000") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("f2000")), CDbl(linSu.Item("f2000")), 0)
            linOut.Item("f4000") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("f4000")), CDbl(linSu.Item("f4000")), 0)
            linOut.Item("f8000") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("f8000")), CDbl(linSu.Item("f8000")), 0)
            linOut.Item("LWA") = calGen.interpolar(Math.Log(Apt), Math.Log(CDbl(linIn.Item("APT"))), Math.Log(CDbl(linSu.Item("APT"))), CDbl(linIn.Item("LWA")), CDbl(linSu.Item("LWA")), 0)

            dtx.Rows.Add(linOut)

            Return linOut

        End Function
        Private Function InterVs(miVk As Double, linIn As DataRow, linSu As DataRow) As DataRow

            Dim dtx = New DataTable
            With dtx
                .Columns.Add("f63", GetType(Integer))
                .Columns.Add("f125", GetType(Integer))
                .Columns.Add("f250", GetType(Integer))
                .Columns.Add("f500", GetType(Integer))
                .Columns.Add("f1000", GetType(Integer))
                .Columns.Add("f2000", GetType(Integer))
                .Columns.Add("f4000", GetType(Integer))
                .Columns.Add("f8000", GetType(Integer))
                .Columns.Add("LWA", GetType(Integer))
            End With
            dtx.AcceptChanges()

            Dim linOut As DataRow = dtx.NewRow


            linOut.Item("f63") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("f63")), CDbl(linSu.Item("f63")), 0)
            linOut.Item("f125") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("f125")), CDbl(linSu.Item("f125")), 0)
            linOut.Item("f250") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("f250")), CDbl(linSu.Item("f250")), 0)
            linOut.Item("f500") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("f500")), CDbl(linSu.Item("f500")), 0)
            linOut.Item("f1000") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("f1000")), CDbl(linSu.Item("f1000")), 0)
            linOut.Item("f2000") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("f2000")), CDbl(linSu.Item("f2000")), 0)
            linOut.Item("f4000") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("f4000")), CDbl(linSu.Item("f4000")), 0)
            linOut.Item("f8000") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("f8000")), CDbl(linSu.Item("f8000")), 0)
            linOut.Item("LWA") = calGen.interpolar(Math.Log(miVk), Math.Log(CDbl(linIn.Item("VK"))), Math.Log(CDbl(linSu.Item("VK"))), CDbl(linIn.Item("LWA")), CDbl(linSu.Item("LWA")), 0)

            dtx.Rows.Add(linOut)
            Return linOut

        End Function
        ''' <summary>
        ''' Returns the Vzu range over all sizes of a model that pass the optional size filter: the
        ''' smallest area with VsMin and the largest area with VsMax.
        ''' </summary>
        Public Function SacaVzuVQEX(Modelo As String, VsMin As Double, VsMax As Double, b As Integer, h As Integer, Optional bx As String = "", Optional hx As String = "") As Integer() Implements IVQEX.SacaVzuVQEX
            Try
                Dim salida As Integer() = New Integer(1) {}
                ' The operators are completed with "=": "<" becomes "<=", ">" becomes ">=", and an
                ' empty string becomes "=".
                If bx <> "=" Then bx &= "="
                If hx <> "=" Then hx &= "="

                ' With b 400 and bx "<" the size part reads " AND B <=400"; a zero b or h adds no
                ' clause.
                Dim mistr = String.Format("MODELO ='{0}' {1} {2}", Modelo, If(b <> 0, String.Format(" AND B {0}{1}", bx, b), ""), If(h <> 0, String.Format(" AND H {0}{1}", hx, h), ""))

                ' If no row matches, Compute returns DBNull and the conversion to Double throws;
                ' the Catch then returns Nothing, so callers must check for Nothing.
                Dim areamin As Double = reguladores.Tables(1).Compute("min(AREA)", mistr)
                Dim areamax As Double = reguladores.Tables(1).Compute("max(AREA)", mistr)

                salida(0) = calGen.VVarea(areamin * 1000000, VsMin, 0)
                salida(1) = calGen.VVarea(areamax * 1000000, VsMax, 0)

                Return salida
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Sets the regulation range and its percentages of the nominal value for a finished row.
        ''' </summary>
        Private Sub regulacion(l As DataRow)
            ' A zero VZU_bis, which Nuevalinea sets for every single-point row, means the range
            ' runs from VZU up to VZUmax; otherwise it runs from VZU_bis to VZU.
            If l.Item("VZU_bis") = 0 Then
                l.Item("rVZUmin") = l.Item("VZU")
                l.Item("rVZUmax") = l.Item("VZUmax")
            Else

                l.Item("rVZUmin") = l.Item("VZU_bis")
                l.Item("rVZUmax") = l.Item("VZU")

            End If
            ' VZUmax serves as the nominal value, so with VZUmax 1800 and a range of 450 to 1800
            ' the percentages are 25 and 100.
            l.Item("rVZUnom") = l.Item("VZUmax")
            l.Item("rTPmin") = tpRel(l.Item("rVZUmin"), l.Item("rVZUnom"))
            l.Item("rTPmax") = tpRel(l.Item("rVZUmax"), l.Item("rVZUnom"))

        End Sub
        ''' <summary>
        ''' Rounds Vzu·100/Qnenn to a whole percent; a zero Qnenn makes the quotient infinite and
        ''' CInt throws OverflowException.
        ''' </summary>
        Private Function tpRel(Vzu As Integer, Qnenn As Integer) As Integer
            Return CInt(Math.Round(Vzu * 100 / Qnenn, 0))
        End Function
        ''' <summary>
        ''' Joins eleven row fields with "-", padding B and H to four digits and the range ends to
        ''' five: B 400 gives "0400" and 450 gives "00450"; longer values are kept whole, not cut.
        ''' </summary>
        Public Function creaCodigo(l As DataRow) As String Implements IVQEX.creaCodigo
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", l.Item("MODELO"), l.Item("EJECUCION"), l.Item("B").ToString.Trim.PadLeft(4, "0"c), l.Item("H").ToString.Trim.PadLeft(4, "0"c), l.Item("MATERIAL"), l.Item("MOTOR"), l.Item("MODO"), l.Item("rVZUmin").ToString.Trim.PadLeft(5, "0"c), l.Item("rVZUmax").ToString.Trim.PadLeft(5, "0"c), l.Item("DS"), l.Item("COMPUERTA"))
        End Function

        ''' <summary>
        ''' Joins ten text segments with " | " in a fixed order, looking each up by a var key and by
        ''' the row value as option, or "--" for fixed entries.
        ''' </summary>
        Public Function sacaTexto(l As DataRow) As String Implements IVQEX.sacaTexto
            Dim miTexto = ""

            miTexto &= String.Format("{0}{1}", busTexto("VQEX", "--"), " | ")
            miTexto &= String.Format("{0}{1}", busTexto("MODELO", l.Item("EJECUCION")), " | ")
            ' The B, H and REGULACION texts must exist, since Replace is called on the looked-up
            ' text and Nothing there throws NullReferenceException; other missing entries just
            ' leave an empty segment.
            miTexto &= String.Format("{0}{1}", busTexto("B", "--").Replace("[B]", l.Item("B")), " | ")
            miTexto &= String.Format("{0}{1}", busTexto("H", "--").Replace("[H]", l.Item("H")), " | ")
            miTexto &= String.Format("{0}{1}", busTexto("MATERIAL", l.Item("MATERIAL")), " | ")
            miTexto &= String.Format("{0}{1}", busTexto("ACTUADOR", l.Item("MOTOR")), " | ")
            miTexto &= String.Format("{0}{1}", busTexto("MODO", l.Item("MODO")), " | ")
            ' The [V] placeholder gets the range as, for example, "450 - 1800".
            miTexto &= String.Format("{0}{1}", busTexto("REGULACION", "--").Replace("[V]", String.Format("{0} - {1}", l.Item("rVZUmin"), l.Item("rVZUmax"))), " | ")
            miTexto &= String.Format("{0}{1}", busTexto("DS", l.Item("DS")), " | ")
            miTexto &= String.Format("{0}", busTexto("COMPUERTA", l.Item("COMPUERTA")))

            Return miTexto

        End Function

        ''' <summary>
        ''' Returns the text only when exactly one row matches both var and opc; no match or
        ''' duplicate rows give Nothing.
        ''' </summary>
        Private Function busTexto(var As String, Optional opc As String = "--") As String
            Dim rws = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If rws.Length = 1 Then
                Return rws(0).Item("texto")
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Column names here must match those used by Nuevalinea, the row builders and RowToObject,
        ''' since every access is by name; the schema is built once, from the constructor.
        ''' </summary>
        Private Sub creaModelos()
            With dtModelos
                .TableName = "REGULADORES"
                .Columns.Add("MODELO", GetType(String))
                .Columns.Add("B", GetType(Integer))
                .Columns.Add("H", GetType(Integer))
                .Columns.Add("AREA", GetType(Double))
                .Columns.Add("VZU", GetType(Integer))
                .Columns.Add("VZU_bis", GetType(Integer))
                .Columns.Add("AP", GetType(Integer))
                .Columns.Add("VK", GetType(Double))
                .Columns.Add("VK_bis", GetType(Double))
                .Columns.Add("VZUmin", GetType(Integer))
                .Columns.Add("VZUmax", GetType(Integer))
                .Columns.Add("F63str", GetType(Integer))
                .Columns.Add("F125str", GetType(Integer))
                .Columns.Add("F250str", GetType(Integer))
                .Columns.Add("F500str", GetType(Integer))
                .Columns.Add("F1000str", GetType(Integer))
                .Columns.Add("F2000str", GetType(Integer))
                .Columns.Add("F4000str", GetType(Integer))
                .Columns.Add("F8000str", GetType(Integer))
                .Columns.Add("LWAst", GetType(Integer))
                .Columns.Add("F63str_bis", GetType(Integer))
                .Columns.Add("F125str_bis", GetType(Integer))
                .Columns.Add("F250str_bis", GetType(Integer))
                .Columns.Add("F500str_bis", GetType(Integer))
                .Columns.Add("F1000str_bis", GetType(Integer))
                .Columns.Add("F2000str_bis", GetType(Integer))
                .Columns.Add("F4000str_bis", GetType(Integer))
                .Columns.Add("F8000str_bis", GetType(Integer))
                .Columns.Add("LWAst_bis", GetType(Integer))
                .Columns.Add("F63ab", GetType(Integer))
                .Columns.Add("F125ab", GetType(Integer))
                .Columns.Add("F250ab", GetType(Integer))
                .Columns.Add("F500ab", GetType(Integer))
                .Columns.Add("F1000ab", GetType(Integer))
                .Columns.Add("F2000ab", GetType(Integer))
                .Columns.Add("F4000ab", GetType(Integer))
                .Columns.Add("F8000ab", GetType(Integer))
                .Columns.Add("LWAab", GetType(Integer))
                .Columns.Add("F63ab_bis", GetType(Integer))
                .Columns.Add("F125ab_bis", GetType(Integer))
                .Columns.Add("F250ab_bis", GetType(Integer))
                .Columns.Add("F500ab_bis", GetType(Integer))
                .Columns.Add("F1000ab_bis", GetType(Integer))
                .Columns.Add("F2000ab_bis", GetType(Integer))
                .Columns.Add("F4000ab_bis", GetType(Integer))
                .Columns.Add("F8000ab_bis", GetType(Integer))
                .Columns.Add("LWAab_bis", GetType(Integer))
                .Columns.Add("LPst", GetType(Integer))
                .Columns.Add("LPst_bis", GetType(Integer))
                .Columns.Add("LPab", GetType(Integer))
                .Columns.Add("LPab_bis", GetType(Integer))
                .Columns.Add("CODIGO", GetType(String))
                .Columns.Add("TEXTO", GetType(String))
                .Columns.Add("PRECIO", GetType(Double))
                .Columns.Add("PG", GetType(String))
                .Columns.Add("DLLVERSION", GetType(String))
                .Columns.Add("MATERIAL", GetType(String))
                .Columns.Add("DS", GetType(String))
                .Columns.Add("MODO", GetType(String))
                .Columns.Add("EJECUCION", GetType(String))
                .Columns.Add("COMPUERTA", GetType(String))
                .Columns.Add("ZSQ", GetType(String))
                .Columns.Add("MOTOR", GetType(String))
                .Columns.Add("MOTORTEXTO", GetType(String))
                .Columns.Add("rVZUnom", GetType(Integer))
                .Columns.Add("rVZUmin", GetType(Integer))
                .Columns.Add("rVZUmax", GetType(Integer))
                .Columns.Add("rTPmin", GetType(Integer))
                .Columns.Add("rTPmax", GetType(Integer))
                .AcceptChanges()
            End With
        End Sub

        ''' <summary>
        ''' Creates a detached row with 0 in every numeric column, so the comparisons, subtractions
        ''' and the VZU_bis test in regulacion never meet DBNull. The current option values are
        ''' copied into it, so later property changes do not alter rows already made.
        ''' </summary>
        Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim dr = dtModelos.NewRow

            dr.Item("MODELO") = ""
            dr.Item("B") = 0
            dr.Item("H") = 0
            dr.Item("AREA") = 0

            dr.Item("VZU") = 0
            dr.Item("VZU_bis") = 0

            dr.Item("VZUmin") = 0
            dr.Item("VZUmax") = 0
            dr.Item("VK") = 0
            dr.Item("VK_bis") = 0
            dr.Item("AP") = 0
            dr.Item("F63str") = 0
            dr.Item("F125str") = 0
            dr.Item("F250str") = 0
            dr.Item("F500str") = 0
            dr.Item("F1000str") = 0
            dr.Item("F2000str") = 0
            dr.Item("F4000str") = 0
            dr.Item("F8000str") = 0
            dr.Item("LWAst") = 0
            dr.Item("F63str_bis") = 0
            dr.Item("F125str_bis") = 0
            dr.Item("F250str_bis") = 0
            dr.Item("F500str_bis") = 0
            dr.Item("F1000str_bis") = 0
            dr.Item("F2000str_bis") = 0
            dr.Item("F4000str_bis") = 0
            dr.Item("F8000str_bis") = 0
            dr.Item("LWAst_bis") = 0
            dr.Item("F63ab") = 0
            dr.Item("F125ab") = 0
            dr.Item("F250ab") = 0
            dr.Item("F500ab") = 0
            dr.Item("F1000ab") = 0
            dr.Item("F2000ab") = 0
            dr.Item("F4000ab") = 0
            dr.Item("F8000ab") = 0
            dr.Item("LWAab") = 0
            dr.Item("F63ab_bis") = 0
            dr.Item("F125ab_bis") = 0
            dr.Item("F250ab_bis") = 0
            dr.Item("F500ab_bis") = 0
            dr.Item("F1000ab_bis") = 0
            dr.Item("F2000ab_bis") = 0
            dr.Item("F4000ab_bis") = 0
            dr.Item("F8000ab_bis") = 0
            dr.Item("LWAab_bis") = 0
            dr.Item("LPst") = 0
            dr.Item("LPst_bis") = 0
            dr.Item("LPab") = 0
            dr.Item("LPab_bis") = 0
            dr.Item("PRECIO") = 0
            dr.Item("PG") = ""
            dr.Item("CODIGO") = ""
            dr.Item("TEXTO") = ""
            dr.Item("MATERIAL") = miMaterial
            dr.Item("DS") = miDS
            dr.Item("MODO") = miModo
            dr.Item("EJECUCION") = miEjecucion
            dr.Item("COMPUERTA") = miCompuerta
            dr.Item("ZSQ") = miZsq
            dr.Item("MOTOR") = miMotor
            dr.Item("MOTORTEXTO") = miMotorTexto
            dr.Item("rVZUnom") = 0
            dr.Item("rVZUmin") = 0
            dr.Item("rVZUmax") = 0
            dr.Item("rTPmin") = 0
            dr.Item("rTPmax") = 0
            ' Records the version of the assembly that holds this class in each row.
            dr.Item("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString

            Return dr
        End Function

        ''' <summary>
        ''' Copies the finished row into a new objVQEX for GetVQEX. Any exception is passed on
        ''' before the caller adds the row, so the list and the table stay the same length.
        ''' </summary>
        Private Sub RowToObject(l As DataRow)
            Try
                Dim objTmp As New objVQEX
                objTmp.MODELO = l("MODELO")

                ' B, H and ZSQ are checked for DBNull; the other columns are always set by
                ' Nuevalinea before the row reaches this point.
                objTmp.B = If(IsDBNull(l("B")), 0, l("B"))

                objTmp.H = If(IsDBNull(l("H")), 0, l("H"))
                objTmp.AREA = l.Item("AREA")
                objTmp.VZU = l.Item("VZU")
                objTmp.VZU_bis = l.Item("VZU_bis")
                objTmp.AP = l.Item("AP")
                objTmp.VK = l.Item("VK")
                objTmp.VK_bis = l.Item("VK_bis")
                objTmp.VZUmin = l.Item("VZUmin")
                objTmp.VZUmax = l.Item("VZUmax")
                objTmp.F63str = l.Item("F63str")
                objTmp.F125str = l.Item("F125str")
                objTmp.F250str = l.Item("F250str")
                objTmp.F500str = l.Item("F500str")
                objTmp.F1000str = l.Item("F1000str")
                objTmp.F2000str = l.Item("F2000str")
                objTmp.F4000str = l.Item("F4000str")
                objTmp.F8000str = l.Item("F8000str")
                objTmp.LWAst = l.Item("LWAst")

                objTmp.F63str_bis = l.Item("F63str_bis")
                objTmp.F125str_bis = l.Item("F125str_bis")
                objTmp.F250str_bis = l.Item("F250str_bis")
                objTmp.F500str_bis = l.Item("F500str_bis")
                objTmp.F1000str_bis = l.Item("F1000str_bis")
                objTmp.F2000str_bis = l.Item("F2000str_bis")
                objTmp.F4000str_bis = l.Item("F4000str_bis")
                objTmp.F8000str_bis = l.Item("F8000str_bis")
                objTmp.LWAst_bis = l.Item("LWAst_bis")
                objTmp.F63ab = l.Item("F63ab")
                objTmp.F125ab = l.Item("F125ab")
                objTmp.F250ab = l.Item("F250ab")
                objTmp.F500ab = l.Item("F500ab")
                objTmp.F1000ab = l.Item("F1000ab")
                objTmp.F2000ab = l.Item("F2000ab")
                objTmp.F4000ab = l.Item("F4000ab")
                objTmp.F8000ab = l.Item("F8000ab")
                objTmp.LWAab = l.Item("LWAab")
                objTmp.F63ab_bis = l.Item("F63ab_bis")
                objTmp.F125ab_bis = l.Item("F125ab_bis")
                objTmp.F250ab_bis = l.Item("F250ab_bis")
                objTmp.F500ab_bis = l.Item("F500ab_bis")
                objTmp.F1000ab_bis = l.Item("F1000ab_bis")
                objTmp.F2000ab_bis = l.Item("F2000ab_bis")
                objTmp.F4000ab_bis = l.Item("F4000ab_bis")
                objTmp.F8000ab_bis = l.Item("F8000ab_bis")
                objTmp.LWAab_bis = l.Item("LWAab_bis")
                objTmp.LPst = l.Item("LPst")
                objTmp.LPab = l.Item("LPab")
                objTmp.LPst_bis = l.Item("LPst_bis")
                objTmp.LPab_bis = l.Item("LPab_bis")
                objTmp.CODIGO = l.Item("CODIGO")
                objTmp.TEXTO = l.Item("TEXTO")
                objTmp.PRECIO = l.Item("PRECIO")
                objTmp.PG = l.Item("PG")
                objTmp.DLLVERSION = l.Item("DLLVERSION")
                objTmp.EJECUCION = l.Item("EJECUCION")
                objTmp.MATERIAL = l.Item("MATERIAL")
                objTmp.DS = l.Item("DS")
                objTmp.MODO = l.Item("MODO")
                objTmp.COMPUERTA = l.Item("COMPUERTA")
                objTmp.MOTOR = l.Item("MOTOR")
                objTmp.MOTORTEXTO = l.Item("MOTORTEXTO")
                objTmp.rVZUnom = l.Item("rVZUnom")
                objTmp.rVZUmin = l.Item("rVZUmin")
                objTmp.rVZUmax = l.Item("rVZUmax")
                objTmp.rTPmin = l.Item("rTPmin")
                objTmp.rTPmax = l.Item("rTPmax")
                objTmp.ZSQ = If(IsDBNull(l("ZSQ")), "", l("ZSQ"))
                _listVQEX.Add(objTmp)
            Catch ex As Exception
                Throw

            End Try


        End Sub

    End Class

End Namespace
