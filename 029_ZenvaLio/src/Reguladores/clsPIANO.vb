' Picks, for a requested model and an optional NW filter, the candidate units that can run at the
' requested operating point, then rates each one against noise limits. Callers set the write-only
' inputs, call Iniciame to copy the matching candidates from reguladores into dtPatron, and then
' call llenaModelos. llenaModelos turns each candidate into a row of dtModelos and, for accepted
' rows, an objPIANO in _listPIANO. For each candidate the code derives VZU and VK from the area
' and checks them against limVs. It then looks up or interpolates eight band values (f63 to f8000)
' in the ruidoflujo and ruidoradiado tables and drops the unit if either calGen.DBA total is above
' its limit. Accepted rows also get regulation percentages, a code string and a descriptive text
' built from the language table.
Option Strict Off
Imports BELVOVIA.Commons
Imports ZenvaLio.datos
Imports ZenvaLio.Reguladores.kLP.Services


Namespace Reguladores

    Public Class clsPIANO
        Implements IPIANO
        ''' <summary>
        ''' calGen does every numeric step this class delegates: VVarea conversions, band fixing,
        ''' DBA totals and interpolation.
        ''' </summary>
        Protected calGen As New ZenvaLio.calculo.clsGeneral
        ''' <summary>
        ''' SLdata is read only in the constructor and the Idioma setter, so the three datasets are
        ''' loaded once per instance and never reloaded.
        ''' </summary>
        Protected SLdata As New datos.clsDatosPIANO
        ''' <summary>
        ''' _klp supplies the value subtracted from LWAst (and LWAst_bis) to give LPst (and
        ''' LPst_bis).
        ''' </summary>
        Protected  _klp As IkLPService
        ''' <summary>
        ''' dtPatron holds the candidates found by llenaPatron, and dtModelos holds accepted
        ''' results. Both keep their columns for the life of the object, and Iniciame clears only
        ''' their rows.
        ''' </summary>
        Dim dtPatron As DataTable
        Dim dtModelos As DataTable
        Dim _textos As New DataTable

        ''' <summary>
        ''' Only Tables(1) of each dataset is read. reguladores is filtered on rc_-prefixed columns,
        ''' while ruidoflujo and ruidoradiado are filtered on modelo, Aire, NW, VZU and AP;
        ''' ruidoradiado is also filtered on FDS.
        ''' </summary>
        Dim reguladores As New DataSet
        Dim ruidoflujo As New DataSet
        Dim ruidoradiado As New DataSet

		''' <summary>
		''' miConteo counts rows added to dtModelos since the last Iniciame, which is also the
		''' number of objects appended to _listPIANO, because both are added together.
		''' </summary>
		Dim miConteo As Integer
        Dim miTotal As Integer
        Dim miMensaje As String
        Dim miModelo As String
        Dim miAire As String
        Dim miFDS As String
        Dim miMotor As String = ""
        Dim miMotorTexto As String = ""
        Dim miMontaje As String
        Dim miDS As String
        ''' <summary>
        ''' miNW = 0 means no NW filter. Otherwise miNWX picks the comparison: 0 exact, 1 at most, 2
        ''' at least. Any other miNWX value also leaves NW unfiltered.
        ''' </summary>
        Dim miNW As Integer
        Dim miNWX As Integer
        ''' <summary>
        ''' When miVzuBis or miVsBis is nonzero, llenaModelos uses the two-point path, with the bis
        ''' values as the lower end and miVzu/miVs as the upper end.
        ''' </summary>
        Dim miVzu As Integer
        Dim miVzuBis As Integer
        Dim miVs As Double
        Dim miVsBis As Double
        ''' <summary>
        ''' miAP is copied into each result's AP column and takes part in every noise-table lookup.
        ''' miLwaAB and miLwaST are the upper limits on the two totals and stay 0 until set.
        ''' </summary>
        Dim miAP As Double
        Dim miLwaAB As Double
        Dim miLwaST As Double
        ''' <summary>
        ''' Index 0 is the lower bound and index 1 the upper bound on VK; unaPIANO also turns both
        ''' through VVarea into VZUmin and VZUmax. Only these two indices are read.
        ''' </summary>
        Dim limVs As Integer() = New Integer() {2, 12}
        Dim _listPIANO As List(Of objPIANO)
        ''' <summary>
        ''' _lengua selects the text rows used by sacaTexto; "EN" is also the fallback when the
        ''' chosen language has no rows.
        ''' </summary>
        Private _lengua As String = "EN"
        ''' <summary>
        ''' The datasets and texts are loaded first and the two schemas are built last. creaPatron
        ''' and creaModelos add columns, so calling either a second time on the same table would
        ''' throw a DuplicateNameException.
        ''' </summary>
        Public Sub New()
            _klp = New kLP.Services.kLPService
            _listPIANO = New List(Of objPIANO)
            dtModelos = New DataTable
            dtPatron = New DataTable
            reguladores = SLdata.sacaModelos
            ruidoflujo = SLdata.sacaRuidoFlujo
            ruidoradiado = SLdata.sacaRuidoRadiado
            ' With no text rows for _lengua, English texts are used instead; in that case
            ' sacaTextos is called twice here.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))


            creaPatron()
            creaModelos()
        End Sub
        ''' <summary>
        ''' Reloads _textos with the same English fallback. For example, setting a language that has
        ''' no rows gives English texts. Only texts built by later sacaTexto calls change; TEXTO
        ''' values already stored in dtModelos stay as they were.
        ''' </summary>
        Public WriteOnly Property Idioma As String Implements IPIANO.Idioma
            Set(value As String)
                _lengua = value
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property

        Public ReadOnly Property Mensaje() As String Implements IPIANO.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        Public ReadOnly Property Contador() As Integer Implements IPIANO.Contador
            Get
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total() As Integer Implements IPIANO.Total
            Get
                Return miTotal
            End Get
        End Property

        Public WriteOnly Property Modelo() As String Implements IPIANO.Modelo
            Set(ByVal Value As String)
                miModelo = Value
            End Set
        End Property

        Public WriteOnly Property Aire As String Implements IPIANO.Aire
            Set(ByVal Value As String)
                miAire = Value
            End Set
        End Property
        Public WriteOnly Property Motor As String Implements IPIANO.Motor
            Set(ByVal Value As String)
                miMotor = Value
            End Set
        End Property
        Public WriteOnly Property MotorTexto As String Implements IPIANO.MotorTexto
            Set(ByVal Value As String)
                Me.miMotorTexto = Value
            End Set
        End Property
        Public WriteOnly Property FDS As String Implements IPIANO.FDS
            Set(ByVal Value As String)
                miFDS = Value
            End Set
        End Property

        Public WriteOnly Property NWX() As Integer Implements IPIANO.NWX
            Set(ByVal Value As Integer)
                miNWX = Value
            End Set
        End Property

        Public WriteOnly Property NW() As Integer Implements IPIANO.NW
            Set(ByVal Value As Integer)
                miNW = Value
            End Set
        End Property

        Public WriteOnly Property VZU() As Integer Implements IPIANO.VZU
            Set(ByVal Value As Integer)
                miVzu = Value
            End Set
        End Property

        Public WriteOnly Property VZUbis() As Integer Implements IPIANO.VZUbis
            Set(ByVal Value As Integer)
                miVzuBis = Value
            End Set
        End Property


        Public WriteOnly Property VS() As Double Implements IPIANO.VS
            Set(ByVal Value As Double)
                miVs = Value
            End Set
        End Property
        Public WriteOnly Property VSbis() As Double Implements IPIANO.VSbis
            Set(ByVal Value As Double)
                miVsBis = Value
            End Set
        End Property
        ''' <summary>
        ''' Only the array reference is stored, so later changes to the caller's array also change
        ''' the limits. The array needs at least two elements, because unaPIANO and unaPIANObis read
        ''' indices 0 and 1; a shorter array throws IndexOutOfRangeException during llenaModelos.
        ''' </summary>
        Public WriteOnly Property limitesVS As Integer() Implements IPIANO.limitesVS
            Set(value As Integer())
                limVs = value
            End Set
        End Property

        Public WriteOnly Property AP() As Double Implements IPIANO.AP
            Set(ByVal Value As Double)
                miAP = Value
            End Set
        End Property

        Public WriteOnly Property LwaAB() As Double Implements IPIANO.LwaAB
            Set(ByVal Value As Double)
                miLwaAB = Value
            End Set
        End Property

        Public WriteOnly Property LwaST() As Double Implements IPIANO.LwaST
            Set(ByVal Value As Double)
                miLwaST = Value
            End Set
        End Property


        ''' <summary>
        ''' Returns the live table, not a copy, so the next Iniciame empties the rows a caller may
        ''' still be holding; GetPIANO does the same with the list.
        ''' </summary>
        Public Function getModelos() As DataTable Implements IPIANO.getModelos
            Return dtModelos
        End Function
        Public ReadOnly Property GetPIANO As List(Of objPIANO) Implements IPIANO.GetPIANO
            Get
                Return _listPIANO
            End Get
        End Property
        ''' <summary>
        ''' Modelo, NW and NWX must be set first, because the candidate filter is built from them.
        ''' dtPatron, dtModelos, _listPIANO and the counter start afresh here.
        ''' </summary>
        Public Sub Iniciame() Implements IPIANO.Iniciame
            dtPatron.Rows.Clear()
            dtModelos.Rows.Clear()
            _listPIANO.Clear()
            llenaPatron()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' The columns mirror the rc_ columns that llenaPatron copies; the table starts with no
        ''' rows.
        ''' </summary>
        Private Sub creaPatron()
            Dim Pat_table As DataTable = Me.dtPatron
            Pat_table.TableName = "PATRON"

            Pat_table.Columns.Add("MODELO", GetType(String))
            Pat_table.Columns.Add("NW", GetType(Integer))
            Pat_table.Columns.Add("AREA", GetType(Double))
            Pat_table.Columns.Add("B", GetType(Integer))
            Pat_table.Columns.Add("H", GetType(Integer))

            Pat_table.AcceptChanges()
        End Sub
        ''' <summary>
        ''' Every column here is read or written by name in nuevalinea, unaPIANO, unaPIANObis,
        ''' regulacion and RowToObject. A new column needs a default in nuevalinea, or it stays
        ''' DBNull, and a copy in RowToObject if it must reach objPIANO.
        ''' </summary>
        Private Sub creaModelos()
            Dim Mod_table As DataTable = Me.dtModelos
            Mod_table.TableName = "REGULADORES"

            Mod_table.Columns.Add("MODELO", GetType(String))
            Mod_table.Columns.Add("AIRE", GetType(String))
            Mod_table.Columns.Add("NW", GetType(Integer))
            Mod_table.Columns.Add("AREA", GetType(Double))
            Mod_table.Columns.Add("B", GetType(Integer))
            Mod_table.Columns.Add("H", GetType(Integer))
            Mod_table.Columns.Add("VZU", GetType(Integer))
            Mod_table.Columns.Add("VZU_bis", GetType(Integer))
            Mod_table.Columns.Add("AP", GetType(Integer))
            Mod_table.Columns.Add("VK", GetType(Double))
            Mod_table.Columns.Add("VK_bis", GetType(Double))
            Mod_table.Columns.Add("VZUmin", GetType(Integer))
            Mod_table.Columns.Add("VZUmax", GetType(Integer))

            Mod_table.Columns.Add("F63str", GetType(Integer))
            Mod_table.Columns.Add("F125str", GetType(Integer))
            Mod_table.Columns.Add("F250str", GetType(Integer))
            Mod_table.Columns.Add("F500str", GetType(Integer))
            Mod_table.Columns.Add("F1000str", GetType(Integer))
            Mod_table.Columns.Add("F2000str", GetType(Integer))
            Mod_table.Columns.Add("F4000str", GetType(Integer))
            Mod_table.Columns.Add("F8000str", GetType(Integer))
            Mod_table.Columns.Add("LWAst", GetType(Integer))
            Mod_table.Columns.Add("F63str_bis", GetType(Integer))
            Mod_table.Columns.Add("F125str_bis", GetType(Integer))
            Mod_table.Columns.Add("F250str_bis", GetType(Integer))
            Mod_table.Columns.Add("F500str_bis", GetType(Integer))
            Mod_table.Columns.Add("F1000str_bis", GetType(Integer))
            Mod_table.Columns.Add("F2000str_bis", GetType(Integer))
            Mod_table.Columns.Add("F4000str_bis", GetType(Integer))
            Mod_table.Columns.Add("F8000str_bis", GetType(Integer))
            Mod_table.Columns.Add("LWAst_bis", GetType(Integer))
            Mod_table.Columns.Add("F63ab", GetType(Integer))
            Mod_table.Columns.Add("F125ab", GetType(Integer))
            Mod_table.Columns.Add("F250ab", GetType(Integer))
            Mod_table.Columns.Add("F500ab", GetType(Integer))
            Mod_table.Columns.Add("F1000ab", GetType(Integer))
            Mod_table.Columns.Add("F2000ab", GetType(Integer))
            Mod_table.Columns.Add("F4000ab", GetType(Integer))
            Mod_table.Columns.Add("F8000ab", GetType(Integer))
            Mod_table.Columns.Add("LWAab", GetType(Integer))
            Mod_table.Columns.Add("F63ab_bis", GetType(Integer))
            Mod_table.Columns.Add("F125ab_bis", GetType(Integer))
            Mod_table.Columns.Add("F250ab_bis", GetType(Integer))
            Mod_table.Columns.Add("F500ab_bis", GetType(Integer))
            Mod_table.Columns.Add("F1000ab_bis", GetType(Integer))
            Mod_table.Columns.Add("F2000ab_bis", GetType(Integer))
            Mod_table.Columns.Add("F4000ab_bis", GetType(Integer))
            Mod_table.Columns.Add("F8000ab_bis", GetType(Integer))
            Mod_table.Columns.Add("LWAab_bis", GetType(Integer))

            Mod_table.Columns.Add("LPst", GetType(Integer))
            Mod_table.Columns.Add("LPst_bis", GetType(Integer))
            Mod_table.Columns.Add("LPab", GetType(Integer))
            Mod_table.Columns.Add("LPab_bis", GetType(Integer))

            Mod_table.Columns.Add("CODIGO", GetType(String))
            Mod_table.Columns.Add("TEXTO", GetType(String))
            Mod_table.Columns.Add("PRECIO", GetType(Double))
            Mod_table.Columns.Add("PG", GetType(String))
            Mod_table.Columns.Add("DLLVERSION", GetType(String))
            Mod_table.Columns.Add("FDS", GetType(String))
            Mod_table.Columns.Add("MOTOR", GetType(String))
            Mod_table.Columns.Add("MOTORTEXTO", GetType(String))


            Mod_table.Columns.Add("rVZUnom", GetType(Integer))
            Mod_table.Columns.Add("rVZUmin", GetType(Integer))
            Mod_table.Columns.Add("rVZUmax", GetType(Integer))
            Mod_table.Columns.Add("rTPmin", GetType(Integer))
            Mod_table.Columns.Add("rTPmax", GetType(Integer))

            Mod_table.AcceptChanges()
        End Sub
        ''' <summary>
        ''' Builds a DataTable.Select expression from the inputs. For example, miModelo "X", miNW
        ''' 250 and miNWX 1 give "rc_modelo = 'X' AND rc_NW &lt;= 250". With miNW 0 only the model
        ''' is matched.
        ''' </summary>
        Private Sub llenaPatron()        'deja en el datatable todos los candidatos
            Dim sFilter As String = "rc_modelo = '" & miModelo & "'"

            If miNW <> 0 Then  'hay NW
                Select Case miNWX
                    Case 0  'NW exacto
                        sFilter = sFilter & " AND rc_NW = " & miNW
                    Case 1  'NW menor
                        sFilter = sFilter & " AND rc_NW <= " & miNW
                    Case 2  'NW mayor
                        sFilter = sFilter & " AND rc_NW >= " & miNW
                End Select
            End If

            ' Rows are copied in the order Select returns them, since no sort is given, and AREA
            ' is rounded to 5 decimals on the way in. An empty result leaves dtPatron empty, so
            ' llenaModelos then adds nothing.
            For Each l As DataRow In reguladores.Tables(1).Select(sFilter)
                Dim linea As DataRow = Me.dtPatron.NewRow
                linea("MODELO") = l("rc_modelo")

                linea("NW") = l("rc_NW")
                linea("AREA") = Math.Round(l("rc_AREA"), 5)
                linea("B") = l("rc_B")
                linea("H") = l("rc_H")
                Me.dtPatron.Rows.Add(linea)
            Next
        End Sub
        ''' <summary>
        ''' Adds to dtModelos without clearing it, so calling this twice without Iniciame in between
        ''' adds every accepted candidate a second time. The single-point or two-point choice is
        ''' made once per run from the fields.
        ''' </summary>
        Public Sub llenaModelos() Implements IPIANO.llenaModelos


            For Each l As DataRow In dtPatron.Rows
                ' Example: VZUbis 300 and VZU 600 call unaPIANObis(row, 300, 600, 0, 0), so 300
                ' becomes the lower VZU and 600 the upper one.
                If miVzuBis <> 0 Or miVsBis <> 0 Then
                    unaPIANObis(l, miVzuBis, miVzu, miVsBis, miVs)
                Else
                    unaPIANO(l, miVzu, miVs)
                End If


            Next

        End Sub

        ''' <summary>
        ''' Builds one result row for a candidate at a single operating point. It drops the
        ''' candidate when VZU or VK is out of range, when either noise lookup finds nothing, or
        ''' when a total is over its limit. Only a row that passes every check is coded, described,
        ''' mirrored into _listPIANO and counted.
        ''' </summary>
        Private Sub unaPIANO(ByVal linea As DataRow, ByVal esteVZU As Integer, ByVal esteVS As Double)

            ' nuevalinea gives every column a value first, so the comparisons and the copy in
            ' RowToObject never meet DBNull.
            Dim linea_nueva As DataRow = nuevalinea(Me.dtModelos)

            linea_nueva("MODELO") = linea("MODELO")

            linea_nueva("NW") = linea("NW")
            linea_nueva("AREA") = linea("AREA")
            linea_nueva("B") = linea("B")
            linea_nueva("H") = linea("H")
            ' Only the exact input "SI" marks the row as FDS; any other value, including an unset
            ' one, gives an empty FDS.
            If miFDS = "SI" Then
                linea_nueva("FDS") = "FDS"
            Else
                linea_nueva("FDS") = ""
            End If

            linea_nueva("AIRE") = miAire
            linea_nueva("MOTOR") = miMotor
            linea_nueva("MOTORTEXTO") = miMotorTexto
            linea_nueva("AP") = miAP

            ' Only one of VZU and VS has to be given. The missing one is computed from AREA
            ' multiplied by 1,000,000, with 0 passed as the last VVarea argument for VZU and 1 for
            ' VK.
            If esteVZU = 0 Then      'no se ha pasado VZU
                linea_nueva("VZU") = calGen.VVarea((linea_nueva("AREA")) * 1000000, esteVS, 0)
            Else
                linea_nueva("VZU") = esteVZU
            End If
            If esteVS = 0 Then      'no se ha pasado caudal
                linea_nueva("VK") = calGen.VVarea((linea_nueva("AREA")) * 1000000, esteVZU, 1)
            Else
                linea_nueva("VK") = esteVS
            End If
            ' VZUmin and VZUmax come from the two limVs bounds using the 5-decimal area. Only
            ' afterwards is AREA rounded to 3 decimals for output, so moving the rounding earlier
            ' would change the limits.
            linea_nueva("VZUmin") = calGen.VVarea((linea_nueva("AREA")) * 1000000, limVs(0), 0)
            linea_nueva("VZUmax") = calGen.VVarea((linea_nueva("AREA")) * 1000000, limVs(1), 0)
            linea_nueva("AREA") = Math.Round(CDbl(linea("AREA")), 3)


            'comprobar que VZU esta en los limites y VK por debajo de lo pedido

            If (linea_nueva("VZU") < linea_nueva("VZUmin") Or linea_nueva("VZU") > linea_nueva("VZUmax")) OrElse Not (linea_nueva("VK") >= limVs(0) And linea_nueva("VK") <= limVs(1)) Then
                'si alguno no cumple la condicion no está dentro de rango
                '"MODELO IDONEO NO EXISTE"
                Exit Sub
            End If

            ' Reached only when VZU lies within [VZUmin, VZUmax] and VK within [limVs(0),
            ' limVs(1)]. With the default {2, 12}, a VK of 13 drops the candidate before any
            ' lookup.
            Dim miLineaF As DataRow = buscaRedondoFlujo(linea_nueva, False)
            Dim miLineaR As DataRow = buscaRedondoRadiado(linea_nueva, False)
            If miLineaF IsNot Nothing Then
                ' Example: B 400 and H 200 give 2*400*200/600 = 266.67, which becomes 267 when
                ' stored in the Integer. That value is passed to kLPst together with VK rounded to
                ' an Integer.
                Dim AREAE As Integer = (2 * CDbl(linea_nueva("B")) * CDbl(linea_nueva("H"))) / (CDbl(linea_nueva("B")) + CDbl(linea_nueva("H")))
                linea_nueva("F63str") = miLineaF("f63")
                linea_nueva("F125str") = miLineaF("f125")
                linea_nueva("F250str") = miLineaF("f250")
                linea_nueva("F500str") = miLineaF("f500")
                linea_nueva("F1000str") = miLineaF("f1000")
                linea_nueva("F2000str") = miLineaF("f2000")
                linea_nueva("F4000str") = miLineaF("f4000")
                linea_nueva("F8000str") = miLineaF("f8000")
                ' fijaSTR receives the row after the eight flow bands are copied and before DBA
                ' totals them, so whatever it changes in those columns is included in LWAst.
                calGen.fijaSTR(linea_nueva, 15)
                linea_nueva("LWAst") = Math.Round(CDec(calGen.DBA(linea_nueva("F63str"), linea_nueva("F125str"), linea_nueva("F250str"), linea_nueva("F500str"), linea_nueva("F1000str"), linea_nueva("F2000str"), linea_nueva("F4000str"), linea_nueva("F8000str"))), 2)
                linea_nueva("LPst") = linea_nueva("LWAst") - _klp.kLPst(AREAE, CInt(CDbl(linea_nueva("VK"))))

                ' With miLwaST still at its default of 0, any positive LWAst drops the candidate,
                ' so LwaST has to be set before llenaModelos.
                If linea_nueva("LWAst") > miLwaST Then
                    Exit Sub
                End If

            End If
            ' The radiated lookup also matches the FDS input, so the same candidate can pass with
            ' one FDS setting and be dropped with another.
            If miLineaR IsNot Nothing Then

                linea_nueva("F63ab") = miLineaR("f63")
                linea_nueva("F125ab") = miLineaR("f125")
                linea_nueva("F250ab") = miLineaR("f250")
                linea_nueva("F500ab") = miLineaR("f500")
                linea_nueva("F1000ab") = miLineaR("f1000")
                linea_nueva("F2000ab") = miLineaR("f2000")
                linea_nueva("F4000ab") = miLineaR("f4000")
                linea_nueva("F8000ab") = miLineaR("f8000")

                ' fijaAB receives the row and 15 before the radiated total is computed, mirroring
                ' the fijaSTR step for the flow bands.
                calGen.fijaAB(linea_nueva, 15)
                linea_nueva("LWAab") = Math.Round(CDec(calGen.DBA(linea_nueva("F63ab"), linea_nueva("F125ab"), linea_nueva("F250ab"), linea_nueva("F500ab"), linea_nueva("F1000ab"), linea_nueva("F2000ab"), linea_nueva("F4000ab"), linea_nueva("F8000ab"))), 2)
                ' LPab is LWAab minus a fixed 8, unlike LPst, which subtracts a value from _klp.
                linea_nueva("LPab") = linea_nueva("LWAab") - 8

                If linea_nueva("LWAab") > miLwaAB Then
                    Exit Sub
                End If
            End If

            ' A candidate is accepted only when both lookups returned a row; if either returned
            ' Nothing, it is left out without changing miConteo. regulacion runs first so that the
            ' r columns hold their values before RowToObject copies them.
            If miLineaF IsNot Nothing AndAlso miLineaR IsNot Nothing Then
                regulacion(linea_nueva)
                linea_nueva("CODIGO") = creaCodigo(linea_nueva)
                linea_nueva("TEXTO") = sacaTexto(linea_nueva)

                RowToObject(linea_nueva)
                dtModelos.Rows.Add(linea_nueva)
                miConteo += 1
            End If

        End Sub
        ''' <summary>
        ''' Two-point version of unaPIANO. minVZU and minVS fill the _bis columns, and maxVZU and
        ''' maxVS fill the plain VZU and VK columns. Each derived value uses the other quantity from
        ''' the same end; for example, VK_bis comes from minVZU when minVS is 0.
        ''' </summary>
        Private Sub unaPIANObis(ByVal linea As DataRow, ByVal minVZU As Integer, ByVal maxVZU As Integer, ByVal minVS As Double, ByVal maxVS As Double)


            Dim linea_nueva As DataRow = nuevalinea(Me.dtModelos)

            linea_nueva("MODELO") = linea("MODELO")

            linea_nueva("NW") = linea("NW")
            linea_nueva("AREA") = linea("AREA")
            linea_nueva("B") = linea("B")
            linea_nueva("H") = linea("H")
            ' AP is set before the lookups because both noise searches filter on the row's AP.
            linea_nueva("AP") = miAP
            If miFDS = "SI" Then
                linea_nueva("FDS") = "FDS"
            Else
                linea_nueva("FDS") = ""
            End If

            linea_nueva("AIRE") = miAire
            linea_nueva("MOTOR") = miMotor
            linea_nueva("MOTORTEXTO") = miMotorTexto

            If minVZU = 0 Then      'no se ha pasado VZU min
                linea_nueva("VZU_bis") = calGen.VVarea((linea_nueva("AREA")) * 1000000, minVS, 0)
            Else
                linea_nueva("VZU_bis") = minVZU
            End If

            If maxVZU = 0 Then      'no se ha pasado VZU
                linea_nueva("VZU") = calGen.VVarea((linea_nueva("AREA")) * 1000000, maxVS, 0)
            Else
                linea_nueva("VZU") = maxVZU
            End If


            If minVS = 0 Then      'no se ha pasado caudal min
                linea_nueva("VK_bis") = calGen.VVarea((linea_nueva("AREA")) * 1000000, minVZU, 1)
            Else
                linea_nueva("VK_bis") = minVS
            End If

            If maxVS = 0 Then      'no se ha pasado caudal max
                linea_nueva("VK") = calGen.VVarea((linea_nueva("AREA")) * 1000000, maxVZU, 1)
            Else
                linea_nueva("VK") = maxVS
            End If

            ' As in unaPIANO, the limits use the unrounded area and AREA is rounded afterwards.
            linea_nueva("VZUmin") = calGen.VVarea((linea_nueva("AREA")) * 1000000, limVs(0), 0)
            linea_nueva("VZUmax") = calGen.VVarea((linea_nueva("AREA")) * 1000000, limVs(1), 0)
            linea_nueva("AREA") = Math.Round(CDbl(linea("AREA")), 3)


            'comprobar que VZU esta en los limites y VK por debajo de lo pedido

            If (linea_nueva("VZU_bis") < linea_nueva("VZUmin") Or linea_nueva("VZU") > linea_nueva("VZUmax")) OrElse Not (linea_nueva("VK_bis") >= limVs(0) And linea_nueva("VK") <= limVs(1)) Then
                'si alguno no cumple la condicion no está dentro de rango
                '"MODELO IDONEO NO EXISTE"
                Exit Sub
            End If

            ' Reached only when VZU_bis is not below VZUmin, VZU is not above VZUmax, VK_bis is at
            ' least limVs(0) and VK is at most limVs(1); the two ends are not compared with each
            ' other.
            Dim miLineaF As DataRow = buscaRedondoFlujo(linea_nueva, False)
            Dim miLineaR As DataRow = buscaRedondoRadiado(linea_nueva, False)

            ' The bis lookups differ only in using VZU_bis; AP, model, Aire, NW and FDS are the
            ' same as for the upper end.
            Dim miLineaFbis As DataRow = buscaRedondoFlujo(linea_nueva, True)
            Dim miLineaRbis As DataRow = buscaRedondoRadiado(linea_nueva, True)

            ' Both ends must have a flow row, or the flow columns stay 0 and the final check drops
            ' the candidate.
            If miLineaF IsNot Nothing AndAlso miLineaFbis IsNot Nothing Then

                Dim AREAE As Integer = (2 * CDbl(linea_nueva("B")) * CDbl(linea_nueva("H"))) / (CDbl(linea_nueva("B")) + CDbl(linea_nueva("H")))
                linea_nueva("F63str") = miLineaF("f63")
                linea_nueva("F125str") = miLineaF("f125")
                linea_nueva("F250str") = miLineaF("f250")
                linea_nueva("F500str") = miLineaF("f500")
                linea_nueva("F1000str") = miLineaF("f1000")
                linea_nueva("F2000str") = miLineaF("f2000")
                linea_nueva("F4000str") = miLineaF("f4000")
                linea_nueva("F8000str") = miLineaF("f8000")
                calGen.fijaSTR(linea_nueva, 15)
                linea_nueva("LWAst") = Math.Round(CDec(calGen.DBA(linea_nueva("F63str"), linea_nueva("F125str"), linea_nueva("F250str"), linea_nueva("F500str"), linea_nueva("F1000str"), linea_nueva("F2000str"), linea_nueva("F4000str"), linea_nueva("F8000str"))), 2)
                ' The same AREAE serves both ends; only the VK passed to kLPst changes, VK here
                ' and VK_bis below.
                linea_nueva("LPst") = linea_nueva("LWAst") - _klp.kLPst(AREAE, CInt(CDbl(linea_nueva("VK"))))

                linea_nueva("F63str_bis") = miLineaFbis("f63")
                linea_nueva("F125str_bis") = miLineaFbis("f125")
                linea_nueva("F250str_bis") = miLineaFbis("f250")
                linea_nueva("F500str_bis") = miLineaFbis("f500")
                linea_nueva("F1000str_bis") = miLineaFbis("f1000")
                linea_nueva("F2000str_bis") = miLineaFbis("f2000")
                linea_nueva("F4000str_bis") = miLineaFbis("f4000")
                linea_nueva("F8000str_bis") = miLineaFbis("f8000")
                ' The lower-end bands go through fijarGen with the tag "STR_BIS", where the upper
                ' end used fijaSTR.
                calGen.fijarGen(linea_nueva, "STR_BIS", 15)
                linea_nueva("LWAst_bis") = Math.Round(CDec(calGen.DBA(linea_nueva("F63str_bis"), linea_nueva("F125str_bis"), linea_nueva("F250str_bis"), linea_nueva("F500str_bis"), linea_nueva("F1000str_bis"), linea_nueva("F2000str_bis"), linea_nueva("F4000str_bis"), linea_nueva("F8000str_bis"))), 2)
                linea_nueva("LPst_bis") = linea_nueva("LWAst_bis") - _klp.kLPst(AREAE, CInt(CDbl(linea_nueva("VK_bis"))))


                ' The candidate is dropped if either end's flow total is above miLwaST.
                If linea_nueva("LWAst") > miLwaST Or linea_nueva("LWAst_bis") > miLwaST Then
                    Exit Sub
                End If

            End If
            If miLineaR IsNot Nothing AndAlso miLineaRbis IsNot Nothing Then

                linea_nueva("F63ab") = miLineaR("f63")
                linea_nueva("F125ab") = miLineaR("f125")
                linea_nueva("F250ab") = miLineaR("f250")
                linea_nueva("F500ab") = miLineaR("f500")
                linea_nueva("F1000ab") = miLineaR("f1000")
                linea_nueva("F2000ab") = miLineaR("f2000")
                linea_nueva("F4000ab") = miLineaR("f4000")
                linea_nueva("F8000ab") = miLineaR("f8000")

                calGen.fijaAB(linea_nueva, 15)
                linea_nueva("LWAab") = Math.Round(CDec(calGen.DBA(linea_nueva("F63ab"), linea_nueva("F125ab"), linea_nueva("F250ab"), linea_nueva("F500ab"), linea_nueva("F1000ab"), linea_nueva("F2000ab"), linea_nueva("F4000ab"), linea_nueva("F8000ab"))), 2)
                linea_nueva("LPab") = linea_nueva("LWAab") - 8

                linea_nueva("F63ab_bis") = miLineaRbis("f63")
                linea_nueva("F125ab_bis") = miLineaRbis("f125")
                linea_nueva("F250ab_bis") = miLineaRbis("f250")
                linea_nueva("F500ab_bis") = miLineaRbis("f500")
                linea_nueva("F1000ab_bis") = miLineaRbis("f1000")
                linea_nueva("F2000ab_bis") = miLineaRbis("f2000")
                linea_nueva("F4000ab_bis") = miLineaRbis("f4000")
                linea_nueva("F8000ab_bis") = miLineaRbis("f8000")
                ' The lower-end radiated bands go through fijarGen with the tag "AB_BIS", in the
                ' position fijaAB takes for the upper end.
                calGen.fijarGen(linea_nueva, "AB_BIS", 15)
                linea_nueva("LWAab_bis") = Math.Round(CDec(calGen.DBA(linea_nueva("F63ab_bis"), linea_nueva("F125ab_bis"), linea_nueva("F250ab_bis"), linea_nueva("F500ab_bis"), linea_nueva("F1000ab_bis"), linea_nueva("F2000ab_bis"), linea_nueva("F4000ab_bis"), linea_nueva("F8000ab_bis"))), 2)
                linea_nueva("LPab_bis") = linea_nueva("LWAab_bis") - 8


                ' The candidate is dropped if either end's radiated total is above miLwaAB.
                If linea_nueva("LWAab") > miLwaAB Or linea_nueva("LWAab_bis") > miLwaAB Then
                    Exit Sub
                End If

            End If

            ' All four lookups must have succeeded. regulacion sees a nonzero VZU_bis here, unless
            ' the lower VZU came out as 0, and so treats the flow as variable.
            If miLineaF IsNot Nothing And miLineaR IsNot Nothing And miLineaRbis IsNot Nothing And miLineaFbis IsNot Nothing Then
                regulacion(linea_nueva)
                linea_nueva("CODIGO") = creaCodigo(linea_nueva)
                linea_nueva("TEXTO") = sacaTexto(linea_nueva)

                RowToObject(linea_nueva)
                dtModelos.Rows.Add(linea_nueva)
                miConteo += 1
            End If

        End Sub
        ''' <summary>
        ''' Returns a detached row of the given table with every column filled, so later reads by
        ''' name never hit DBNull. Name lookups fall back to a case-insensitive match, so "Aire"
        ''' reaches the AIRE column.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim L As DataRow = dtModelos.NewRow
            L("MODELO") = ""
            L("Aire") = ""
            L("NW") = 0
            L("AREA") = 0
            L("VZU") = 0
            L("VZU_bis") = 0
            L("VK") = 0
            L("VK_bis") = 0
            L("AP") = 0
            L("VZUmin") = 0
            L("VZUmax") = 0
            L("F63str") = 0
            L("F125str") = 0
            L("F250str") = 0
            L("F500str") = 0
            L("F1000str") = 0
            L("F2000str") = 0
            L("F4000str") = 0
            L("F8000str") = 0
            L("LWAst") = 0
            L("F63str_bis") = 0
            L("F125str_bis") = 0
            L("F250str_bis") = 0
            L("F500str_bis") = 0
            L("F1000str_bis") = 0
            L("F2000str_bis") = 0
            L("F4000str_bis") = 0
            L("F8000str_bis") = 0
            L("LWAst_bis") = 0
            L("F63ab") = 0
            L("F125ab") = 0
            L("F250ab") = 0
            L("F500ab") = 0
            L("F1000ab") = 0
            L("F2000ab") = 0
            L("F4000ab") = 0
            L("F8000ab") = 0
            L("LWAab") = 0
            L("F63ab_bis") = 0
            L("F125ab_bis") = 0
            L("F250ab_bis") = 0
            L("F500ab_bis") = 0
            L("F1000ab_bis") = 0
            L("F2000ab_bis") = 0
            L("F4000ab_bis") = 0
            L("F8000ab_bis") = 0
            L("LWAab_bis") = 0

            L("LPst") = 0
            L("LPst_bis") = 0
            L("LPab") = 0
            L("LPab_bis") = 0

            L("CODIGO") = ""
            L("TEXTO") = ""
            L("FDS") = ""
            L("Aire") = ""
            L("MOTOR") = ""
            L("MOTORTEXTO") = ""

            L("PRECIO") = 0
            L("PG") = ""
            L("rVZUnom") = 0
            L("rVZUmin") = 0
            L("rVZUmax") = 0
            L("rTPmin") = 0
            L("rTPmax") = 0

            ' DLLVERSION records the version of the assembly that contains this class, read from
            ' its metadata.
            L("DLLVERSION") = Me.GetType().Assembly.GetName.Version.ToString

            Return L
        End Function
        ''' <summary>
        ''' Returns the flow band row for the row's model, Aire, NW, VZU (or VZU_bis when bis is
        ''' True) and AP. It tries an exact match first. If there is none, it brackets the requested
        ''' VZU between table VZU values, resolves each at the requested AP and interpolates between
        ''' them. It returns Nothing when either side cannot be found.
        ''' </summary>
        Private Function buscaRedondoFlujo(ByVal lineaACT As DataRow, Optional ByVal bis As Boolean = False) As DataRow

            Dim miModelo As String = lineaACT("MODELO")
            Dim MiAire As String = lineaACT("Aire")
            Dim miNW As String = lineaACT("NW")
            Dim miVZU As Integer = If(Not bis, lineaACT("VZU"), lineaACT("VZU_bis"))
            Dim miAP As Integer = lineaACT("AP")

            ' An exact match on all five values returns the first matching row with no
            ' interpolation.
            Dim sFilter As String = "modelo ='" & miModelo & "' AND Aire ='" & MiAire & "' AND NW =" & miNW & " AND VZU =" & miVZU & " AND AP =" & miAP
            Dim l As DataRow() = ruidoflujo.Tables(1).Select(sFilter)


            If l.Length > 0 Then     'hay redondos con esas caracteristicas

                Return l(0)

            End If

            'no hay redondos con la presion pedida
            'fijar VZU

            'buponer redondo por debajo
            Dim miRedondoInterB As DataRow = buscaRedondoFlujoLimites(lineaACT, miModelo, MiAire, miNW, VzuMin(miModelo, MiAire, miNW, miVZU), miAP)

            ' The lower neighbour is VzuMin's result, the largest table VZU not above the request
            ' (0 when there is none), resolved at the requested AP. Without it there is nothing to
            ' interpolate from.
            If miRedondoInterB Is Nothing Then
                'no existe redondo por debajo
                Return Nothing
            End If

            'buponer redondo por encima

            Dim miRedondoInterA As DataRow = buscaRedondoFlujoLimites(lineaACT, miModelo, MiAire, miNW, VzuMax(miModelo, MiAire, miNW, miVZU), miAP)
            ' The upper neighbour uses VzuMax's result, the smallest table VZU not below the
            ' request; both neighbours must exist.
            If miRedondoInterA Is Nothing Then
                'no existe redondo por encima
                Return Nothing
            End If

            'fijar VZU

            If (miRedondoInterB("VK") = miRedondoInterA("VK") And miRedondoInterB("VZU") = miRedondoInterA("VZU")) = True Then 'son iguales
                ' If the requested VZU exists in the table but the AP does not, both searches land
                ' on that VZU and return the same VK and VZU. The lower row is then returned as it
                ' is.
                Return miRedondoInterB
            End If
            ' Otherwise the bands are interpolated between the two neighbours at the requested
            ' VZU. The returned row has only the f63 to f8000 columns, which is all that callers
            ' copy.
            Return InterVzu(miVZU, miRedondoInterB, miRedondoInterA)

        End Function
        ''' <summary>
        ''' Finds the band row for one VZU at the requested AP. It returns an exact AP match if
        ''' there is one, or otherwise a row interpolated from the nearest AP below and the nearest
        ''' AP above.
        ''' </summary>
        Private Function buscaRedondoFlujoLimites(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal Aire As String, ByVal NW As Integer, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow
            Dim sFilter As String = "modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND NW =" & NW & " AND VZU =" & Vzu & " AND AP =" & AP
            Dim l As DataRow() = ruidoflujo.Tables(1).Select(sFilter, "AP DESC")
            Dim miLineAP As DataRow

            If l.Length > 0 Then 'hay lineas con el caudal equivalente a la presion buscada
                ' The filter asks for AP to be equal, so every returned row has the same AP, and
                ' taking the last of the sorted list just picks one of them.
                miLineAP = l(l.Length - 1)
                Return miLineAP
            End If

            'no hay redondos con el AP
            'buscar redondo por abajo
            Dim miRedondo_Inter_menor As DataRow() = ruidoflujo.Tables(1).Select("modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND NW =" & NW & " AND VZU =" & Vzu & " AND AP <" & AP, "AP DESC")
            ' The nearest AP below is the first row of the AP DESC sort of smaller values, and the
            ' nearest AP above is the first row of the AP ASC sort of larger values. For example,
            ' with table APs 100, 200 and 300 and a request of 250, it uses 200 and 300.
            Dim miRedondo_Inter_mayor As DataRow() = ruidoflujo.Tables(1).Select("modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND NW =" & NW & " AND VZU =" & Vzu & " AND AP >" & AP, "AP ASC")

            ' Both sides are required, so an AP outside the table's range for this VZU gives
            ' Nothing; nothing is extrapolated.
            If miRedondo_Inter_menor.Length = 0 Or miRedondo_Inter_mayor.Length = 0 Then
                'no existe redondo por abajo
                Return Nothing
            End If

            'interpolar
            Return InterAP(lineaACT, miRedondo_Inter_menor(0), miRedondo_Inter_mayor(0))

        End Function
        ''' <summary>
        ''' Returns the largest VZU in ruidoflujo not above the request for this model, Aire and NW,
        ''' or 0 when there is none. Example: table VZUs 200, 400 and 600 with a request of 450 give
        ''' 400.
        ''' </summary>
        Private Function VzuMin(ByVal Modelo As String, ByVal Aire As String, ByVal NW As Integer, ByVal Vzu As Integer) As Integer
            Dim sFilter As String = "modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND NW =" & NW & " AND VZU <=" & Vzu
            Dim l As DataRow() = ruidoflujo.Tables(1).Select(sFilter, "VZU DESC")

            If l.Length > 0 Then     'existe
                Return l(0)("VZU")
            End If

            Return 0
        End Function
        ''' <summary>
        ''' Returns the smallest VZU not below the request, or 0 when there is none. With table VZUs
        ''' 200, 400 and 600 and a request of 450, the result is 600.
        ''' </summary>
        Private Function VzuMax(ByVal Modelo As String, ByVal Aire As String, ByVal NW As Integer, ByVal Vzu As Integer) As Integer
            Dim sFilter As String = "modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND NW =" & NW & " AND VZU >=" & Vzu
            Dim l As DataRow() = ruidoflujo.Tables(1).Select(sFilter, "VZU ASC")

            If l.Length > 0 Then     'existe
                Return l(0)("VZU")
            End If

            Return 0
        End Function
        ''' <summary>
        ''' Same search as buscaRedondoFlujo but on ruidoradiado, with FDS added to every filter.
        ''' </summary>
        Private Function buscaRedondoRadiado(ByVal lineaACT As DataRow, Optional ByVal bis As Boolean = False) As DataRow

            Dim miModelo As String = lineaACT("MODELO")
            Dim MiAire As String = lineaACT("Aire")
            ' FDS comes from the raw input field, not from the row, because the row's FDS column
            ' holds "FDS" or "" rather than the value that was set.
            Dim miFDS As String = Me.miFDS
            Dim miNW As String = lineaACT("NW")
            Dim miVZU As Integer = If(Not bis, lineaACT("VZU"), lineaACT("VZU_bis"))
            Dim miAP As Integer = lineaACT("AP")

            Dim sFilter As String = "modelo ='" & miModelo & "' AND Aire ='" & MiAire & "' AND FDS ='" & miFDS & "' AND NW =" & miNW & " AND VZU =" & miVZU & " AND AP =" & miAP
            Dim l As DataRow() = ruidoradiado.Tables(1).Select(sFilter)


            If l.Length > 0 Then     'hay redondos con esas caracteristicas

                Return l(0)

            End If

            'no hay redondos con la presion pedida
            'fijar VZU

            'buponer redondo por debajo
            Dim miRedondoInterB As DataRow = buscaRedondoRadiadoLimites(lineaACT, miModelo, MiAire, miFDS, miNW, VzuMinRa(miModelo, MiAire, miFDS, miNW, miVZU), miAP)

            ' As in the flow search, no lower neighbour means no result.
            If miRedondoInterB Is Nothing Then
                'no existe redondo por debajo
                Return Nothing
            End If

            'buponer redondo por encima

            Dim miRedondoInterA As DataRow = buscaRedondoRadiadoLimites(lineaACT, miModelo, MiAire, miFDS, miNW, VzuMaxRa(miModelo, MiAire, miFDS, miNW, miVZU), miAP)
            ' No upper neighbour also means no result.
            If miRedondoInterA Is Nothing Then
                'no existe redondo por encima
                Return Nothing
            End If

            'fijar VZU

            If (miRedondoInterB("VK") = miRedondoInterA("VK") And miRedondoInterB("VZU") = miRedondoInterA("VZU")) = True Then 'son iguales
                ' Both neighbours are the same row because the VZU matched but the AP did not; no
                ' VZU interpolation is needed.
                Return miRedondoInterB
            End If
            ' The result has only band columns, as in the flow search.
            Return InterVzu(miVZU, miRedondoInterB, miRedondoInterA)

        End Function
        ''' <summary>
        ''' Radiated counterpart of buscaRedondoFlujoLimites: it returns an exact AP row, or
        ''' interpolates between the nearest APs below and above, and gives Nothing if either side
        ''' is missing.
        ''' </summary>
        Private Function buscaRedondoRadiadoLimites(ByVal lineaACT As DataRow, ByVal Modelo As String, ByVal Aire As String, ByVal FDS As String, ByVal NW As Integer, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow
            Dim sFilter As String = "modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND FDS ='" & FDS & "' AND NW =" & NW & " AND VZU =" & Vzu & " AND AP =" & AP
            Dim l As DataRow() = ruidoradiado.Tables(1).Select(sFilter, "AP DESC")
            Dim miLineAP As DataRow

            If l.Length > 0 Then 'hay lineas con el caudal equivalente a la presion buscada
                miLineAP = l(l.Length - 1)
                Return miLineAP
            End If

            'no hay redondos con el AP
            'buponer redondo por abajo
            Dim miRedondo_Inter_menor As DataRow() = ruidoradiado.Tables(1).Select("modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND FDS ='" & FDS & "' AND NW =" & NW & " AND VZU =" & Vzu & " AND AP <" & AP, "AP DESC")
            Dim miRedondo_Inter_mayor As DataRow() = ruidoradiado.Tables(1).Select("modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND FDS ='" & FDS & "' AND NW =" & NW & " AND VZU =" & Vzu & " AND AP >" & AP, "AP ASC")

            ' The range rule is the same as for flow: the requested AP must lie strictly between
            ' two table APs.
            If miRedondo_Inter_menor.Length = 0 Or miRedondo_Inter_mayor.Length = 0 Then
                'no existe redondo por abajo
                Return Nothing
            End If

            'interpolar
            Return InterAP(lineaACT, miRedondo_Inter_menor(0), miRedondo_Inter_mayor(0))

        End Function
        ''' <summary>
        ''' Largest radiated-table VZU not above the request for this model, Aire, FDS and NW; 0
        ''' when there is none.
        ''' </summary>
        Private Function VzuMinRa(ByVal Modelo As String, ByVal Aire As String, ByVal FDS As String, ByVal NW As Integer, ByVal Vzu As Integer) As Integer
            Dim sFilter As String = "modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND FDS ='" & FDS & "' AND NW =" & NW & " AND VZU <=" & Vzu
            Dim l As DataRow() = ruidoradiado.Tables(1).Select(sFilter, "VZU DESC")

            If l.Length > 0 Then     'existe
                Return l(0)("VZU")
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Smallest radiated-table VZU not below the request; 0 when there is none.
        ''' </summary>
        Private Function VzuMaxRa(ByVal Modelo As String, ByVal Aire As String, ByVal FDS As String, ByVal NW As Integer, ByVal Vzu As Integer) As Integer
            Dim sFilter As String = "modelo ='" & Modelo & "' AND Aire ='" & Aire & "' AND FDS ='" & FDS & "' AND NW =" & NW & " AND VZU >=" & Vzu
            Dim l As DataRow() = ruidoradiado.Tables(1).Select(sFilter, "VZU ASC")

            If l.Length > 0 Then     'existe
                Return l(0)("VZU")
            End If

            Return 0
        End Function
        ''' <summary>
        ''' Returns the smallest and largest VZU in ruidoflujo for a model, optionally filtered on
        ''' NW. cD is the comparison operator; an empty cD gives "=". For example, cD "&lt;" becomes
        ''' "&lt;=".
        ''' </summary>
        Public Function sacaVZUsR(ByVal modelo As String, ByVal D As Integer, Optional ByVal cD As String = "") As Integer() Implements IPIANO.sacaVZUsR
            ' VZUs(2) declares three elements; only indices 0 and 1 are filled, so index 2 stays
            ' 0.
            Dim VZUs(2) As Integer
            If cD <> "=" Then
                cD = cD & "="
            End If

            Dim sFilter As String = "modelo ='" & modelo & "' "

            ' D = 0 drops the NW filter. Example: modelo "X", D 250 and cD "<" give "modelo ='X'
            ' AND NW <=250".
            If D <> 0 Then
                sFilter = sFilter & " AND NW " & cD & D
            End If

            ' Compute returns DBNull when no row matches, and converting that to Integer here
            ' throws an InvalidCastException.
            VZUs(0) = ruidoflujo.Tables(1).Compute("min(VZU)", sFilter)
            VZUs(1) = ruidoflujo.Tables(1).Compute("max(VZU)", sFilter)

            Return VZUs

        End Function

        ''' <summary>
        ''' Builds a band row at the AP of linAC from two rows that bracket it in AP. The row is
        ''' attached to a throwaway table so it can have typed columns.
        ''' </summary>
        Private Function InterAP(ByVal linAC As DataRow, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow

            Dim INTER_TABLE As New DataTable
            INTER_TABLE.Columns.Add("VK", GetType(Double))
            INTER_TABLE.Columns.Add("VZU", GetType(Integer))
            INTER_TABLE.Columns.Add("Ap", GetType(Integer))
            INTER_TABLE.Columns.Add("f63", GetType(Integer))
            INTER_TABLE.Columns.Add("f125", GetType(Integer))
            INTER_TABLE.Columns.Add("f250", GetType(Integer))
            INTER_TABLE.Columns.Add("f500", GetType(Integer))
            INTER_TABLE.Columns.Add("f1000", GetType(Integer))
            INTER_TABLE.Columns.Add("f2000", GetType(Integer))
            INTER_TABLE.Columns.Add("f4000", GetType(Integer))
            INTER_TABLE.Columns.Add("f8000", GetType(Integer))

            INTER_TABLE.AcceptChanges()
            Dim linInter As DataRow = INTER_TABLE.NewRow
            ' VK and VZU are taken unchanged from the lower row and AP is set to the requested
            ' one. So when buscaRedondoFlujo compares two such rows by VK and VZU, it is comparing
            ' the values of their lower source rows.
            linInter("VK") = CDbl(linIN("VK"))
            linInter("VZU") = CDbl(linIN("VZU"))
            linInter("Ap") = CDbl(linAC("AP"))

            ' calGen.interpolar receives the target AP, the lower and upper AP, the lower and
            ' upper band values, and 0. The same call is repeated for each of the eight bands.
            linInter("f63") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f63"), linSU("f63"), 0)
            linInter("f125") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f125"), linSU("f125"), 0)
            linInter("f250") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f250"), linSU("f250"), 0)
            linInter("f500") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f500"), linSU("f500"), 0)
            linInter("f1000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f1000"), linSU("f1000"), 0)
            linInter("f2000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f2000"), linSU("f2000"), 0)
            linInter("f4000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f4000"), linSU("f4000"), 0)
            linInter("f8000") = calGen.interpolar(linAC("AP"), linIN("AP"), linSU("AP"), linIN("f8000"), linSU("f8000"), 0)

            INTER_TABLE.Rows.Add(linInter)
            Return linInter

        End Function

        ''' <summary>
        ''' Builds a band row at miVZU from two rows that bracket it in VZU. The result has only the
        ''' eight band columns, so no VK, VZU or AP can be read from it.
        ''' </summary>
        Private Function InterVzu(ByVal miVZU As Integer, ByVal linIn As DataRow, ByVal linSu As DataRow) As DataRow
            Dim INTER_TABLE As New DataTable
            INTER_TABLE.Columns.Add("f63", GetType(Integer))
            INTER_TABLE.Columns.Add("f125", GetType(Integer))
            INTER_TABLE.Columns.Add("f250", GetType(Integer))
            INTER_TABLE.Columns.Add("f500", GetType(Integer))
            INTER_TABLE.Columns.Add("f1000", GetType(Integer))
            INTER_TABLE.Columns.Add("f2000", GetType(Integer))
            INTER_TABLE.Columns.Add("f4000", GetType(Integer))
            INTER_TABLE.Columns.Add("f8000", GetType(Integer))


            INTER_TABLE.AcceptChanges()
            Dim linInter As DataRow = INTER_TABLE.NewRow

            ' The arguments follow the same order as in InterAP, with VZU in place of AP as the
            ' position being interpolated.
            linInter("f63") = calGen.interpolar(miVZU, linIn("VZU"), linSu("VZU"), linIn("f63"), linSu("f63"), 0)
            linInter("f125") = calGen.interpolar(miVZU, linIn("VZU"), linSu("VZU"), linIn("f125"), linSu("f125"), 0)
            linInter("f250") = calGen.interpolar(miVZU, linIn("VZU"), linSu("VZU"), linIn("f250"), linSu("f250"), 0)
            linInter("f500") = calGen.interpolar(miVZU, linIn("VZU"), linSu("VZU"), linIn("f500"), linSu("f500"), 0)
            linInter("f1000") = calGen.interpolar(miVZU, linIn("VZU"), linSu("VZU"), linIn("f1000"), linSu("f1000"), 0)
            linInter("f2000") = calGen.interpolar(miVZU, linIn("VZU"), linSu("VZU"), linIn("f2000"), linSu("f2000"), 0)
            linInter("f4000") = calGen.interpolar(miVZU, linIn("VZU"), linSu("VZU"), linIn("f4000"), linSu("f4000"), 0)
            linInter("f8000") = calGen.interpolar(miVZU, linIn("VZU"), linSu("VZU"), linIn("f8000"), linSu("f8000"), 0)

            INTER_TABLE.Rows.Add(linInter)
            Return linInter


        End Function

        ''' <summary>
        ''' Fills the r columns only when the MOTOR input is "41"; for any other input they keep the
        ''' 0 set by nuevalinea. With constant flow (VZU_bis = 0) the range runs from VZU to VZUmax.
        ''' With variable flow it runs from VZU_bis to VZU. In both cases VZUmax is the nominal
        ''' value.
        ''' </summary>
        Private Sub regulacion(l As DataRow)
            If miMotor = "41" Then
                If l("VZU_bis") = 0 Then
                    l("rVZUmin") = l("VZU")
                    l("rVZUmax") = l("VZUmax")
                Else
                    l("rVZUmin") = l("VZU_bis")
                    l("rVZUmax") = l("VZU")
                End If
                l("rVZUnom") = l("VZUmax")
                ' Example: VZU_bis 400, VZU 600 and VZUmax 800 give rTPmin 50 and rTPmax 75.
                l("rTPmin") = tpRel(l("rVZUmin"), l("rVZUnom"))
                l("rTPmax") = tpRel(l("rVZUmax"), l("rVZUnom"))
            End If
        End Sub
        ''' <summary>
        ''' Gives Vzu as a whole percentage of Qnenn; Math.Round uses banker's rounding, so 37.5
        ''' becomes 38 and 36.5 becomes 36. A Qnenn of 0 makes the quotient infinite, or NaN when
        ''' Vzu is also 0, and returning that as an Integer throws an OverflowException.
        ''' </summary>
        Public Function tpRel(ByVal Vzu As Integer, ByVal Qnenn As Integer) As Integer Implements IPIANO.tpRel
            Return Math.Round(Vzu * 100 / Qnenn, 0)
        End Function

        ''' <summary>
        ''' Joins the trimmed model and NW, and adds " -" and the FDS value only when FDS is not
        ''' empty. Example: MODELO "X ", NW 200 and FDS "FDS" give "X 200 -FDS".
        ''' </summary>
        Public Function creaCodigo(ByVal l As DataRow) As String Implements IPIANO.creaCodigo

            Return l("MODELO").ToString.Trim & " " & l("NW").ToString.Trim & If(l("FDS").ToString.Trim <> "", " -" & l("FDS").ToString.Trim, "")

        End Function
        ''' <summary>
        ''' Builds seven lines separated by CRLF from _textos entries and row values. A text key
        ''' that busTexto cannot resolve adds nothing, so that line starts with whatever follows it,
        ''' such as the "= " after AREA.
        ''' </summary>
        Public Function sacaTexto(ByVal l As DataRow) As String Implements IPIANO.sacaTexto
            Dim miTexto As String = ""
            miTexto = miTexto & String.Format("{0} {1}{2}", busTexto("FABRICA", "--"), l("MODELO").ToString.Trim, vbCrLf)
            miTexto = miTexto & "NW= " & l("NW").ToString & vbCrLf
            miTexto = miTexto & busTexto("AREA", "--") & "= " & l("AREA").ToString & "m²" & vbCrLf

            miTexto = miTexto & l("MOTORTEXTO").ToString & vbCrLf

            ' The string form of VZU_bis is compared with 0, so a VZU_bis of 0 selects the
            ' CONSTANTE text and any other value selects VARIABLE.
            miTexto = miTexto & busTexto("CAUDALREG", "--") & " " & busTexto(If(l("VZU_bis").ToString = 0, "CONSTANTE", "VARIABLE"), "--") & vbCrLf

            ' Only an Aire value of exactly "Z" selects IMPULSION; every other value, including an
            ' empty one, selects RETORNO.
            miTexto = miTexto & busTexto(If(l("Aire") = "Z", "IMPULSION", "RETORNO"), "--") & vbCrLf
            miTexto = miTexto & l("FDS").ToString & vbCrLf


            Return miTexto

        End Function
        ''' <summary>
        ''' Looks up a text by var and opc together. It returns the text only when exactly one row
        ''' matches, and Nothing when none or several match.
        ''' </summary>
        Private Function busTexto(ByVal var As String, Optional ByVal opc As String = "--") As String
            Dim linea As DataRow() = Me._textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If linea.Length = 1 Then
                Return linea(0)("texto")
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Any exception while copying is passed on before the caller adds the row to dtModelos
        ''' and counts it, so the list and the table keep the same length.
        ''' </summary>
        Private Sub RowToObject(ByVal l As DataRow)
            Try
                Dim miPIANO As New objPIANO
                miPIANO.MODELO = l("MODELO")
                miPIANO.NW = If(IsDBNull(l("NW")) = True, 0, l("NW"))
                miPIANO.AREA = l("AREA")
                miPIANO.VZU = l("VZU")
                miPIANO.VZU_bis = l("VZU_bis")
                miPIANO.AP = l("AP")
                miPIANO.VK = l("VK")
                miPIANO.VK_bis = l("VK_bis")
                miPIANO.VZUmin = l("VZUmin")
                miPIANO.VZUmax = l("VZUmax")

                miPIANO.F63str = l("F63str")
                miPIANO.F125str = l("F125str")
                miPIANO.F250str = l("F250str")
                miPIANO.F500str = l("F500str")
                miPIANO.F1000str = l("F1000str")
                miPIANO.F2000str = l("F2000str")
                miPIANO.F4000str = l("F4000str")
                miPIANO.F8000str = l("F8000str")
                miPIANO.LWAst = l("LWAst")

                miPIANO.F63str_bis = l("F63str_bis")
                miPIANO.F125str_bis = l("F125str_bis")
                miPIANO.F250str_bis = l("F250str_bis")
                miPIANO.F500str_bis = l("F500str_bis")
                miPIANO.F1000str_bis = l("F1000str_bis")
                miPIANO.F2000str_bis = l("F2000str_bis")
                miPIANO.F4000str_bis = l("F4000str_bis")
                miPIANO.F8000str_bis = l("F8000str_bis")
                miPIANO.LWAst_bis = l("LWAst_bis")

                miPIANO.F63ab = l("F63ab")
                miPIANO.F125ab = l("F125ab")
                miPIANO.F250ab = l("F250ab")
                miPIANO.F500ab = l("F500ab")
                miPIANO.F1000ab = l("F1000ab")
                miPIANO.F2000ab = l("F2000ab")
                miPIANO.F4000ab = l("F4000ab")
                miPIANO.F8000ab = l("F8000ab")
                miPIANO.LWAab = l("LWAab")

                miPIANO.F63ab_bis = l("F63ab_bis")
                miPIANO.F125ab_bis = l("F125ab_bis")
                miPIANO.F250ab_bis = l("F250ab_bis")
                miPIANO.F500ab_bis = l("F500ab_bis")
                miPIANO.F1000ab_bis = l("F1000ab_bis")
                miPIANO.F2000ab_bis = l("F2000ab_bis")
                miPIANO.F4000ab_bis = l("F4000ab_bis")
                miPIANO.F8000ab_bis = l("F8000ab_bis")
                miPIANO.LWAab_bis = l("LWAab_bis")

                miPIANO.LPst = l("LPst")
                miPIANO.LPab = l("LPab")
                miPIANO.LPst_bis = l("LPst_bis")
                miPIANO.LPab_bis = l("LPab_bis")

                miPIANO.CODIGO = l("CODIGO")
                miPIANO.TEXTO = l("TEXTO")
                miPIANO.PRECIO = l("PRECIO")
                miPIANO.PG = l("PG")
                miPIANO.DLLVERSION = l("DLLVERSION")
                miPIANO.AIRE = l("AIRE")
                miPIANO.FDS = l("FDS")

                miPIANO.MOTOR = l("MOTOR")
                miPIANO.MOTORTEXTO = l("MOTORTEXTO")

                miPIANO.rVZUnom = l("rVZUnom")
                miPIANO.rVZUmin = l("rVZUmin")
                miPIANO.rVZUmax = l("rVZUmax")
                miPIANO.rTPmin = l("rTPmin")
                miPIANO.rTPmax = l("rTPmax")

                ' The object is added only after every field has been copied, so a failed
                ' conversion partway through leaves _listPIANO unchanged.
                _listPIANO.Add(miPIANO)
            Catch ex As Exception
                Throw

            End Try
        End Sub
    End Class
End Namespace
