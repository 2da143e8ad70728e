Imports System.Math
Imports ZenvaLio.datos
Namespace Reguladores
    ''' <summary>
    ''' All search state and all results live in instance fields, so one instance serves one search
    ''' at a time: a second Iniciame wipes the pattern table, result table, object list and counter
    ''' of the first. GetModelos and GetVra hand out these same objects rather than copies.
    ''' </summary>
    Public Class clsVRAOLD
        Implements IVRAOLD
        ''' <summary>
        ''' Shared calculator for the numeric steps this class does not do itself. VVarea results
        ''' fill the VZU and VK columns, DBA results fill the band totals, interpolar produces every
        ''' interpolated value, and atenuaFrArea results replace the square band levels. The fija
        ''' members receive each result row together with the value 15.
        ''' </summary>
        Protected CalGen As New calculo.clsGeneral
        ''' <summary>
        ''' Data source for the catalogue, the two spectrum data sets and the text table, all read
        ''' in the constructor; Idioma reads the text table again whenever the language changes.
        ''' </summary>
        Protected SLdata As New clsDatosVRA
        ''' <summary>
        ''' Candidates for the current search, filled by LlenaPatron and walked in order by
        ''' LlenaModelos. It carries only the catalogue columns needed to size a candidate: model,
        ''' shape, construction, B, H, D and AJUSTEAREA.
        ''' </summary>
        Private _dtPatron As DataTable
        ''' <summary>
        ''' Result table whose schema comes from CreaModelos. Only candidates that pass every check
        ''' in UnaVra or UnaVrAbis are added, so its row count matches _miConteo after a search.
        ''' </summary>
        Private _dtModelos As DataTable
        ''' <summary>
        ''' Texts for sacaTexto, found by busTexto through their var and opc columns; the whole
        ''' table is replaced when Idioma is set.
        ''' </summary>
        Private _textos As New DataTable
        ''' <summary>
        ''' Catalogue data set. Only Tables(1) is read, through rc_ columns such as rc_modelo,
        ''' rc_forma, rc_diametro, rc_B, rc_H and rc_ajustearea, by LlenaPatron and SacaVzusPPS.
        ''' </summary>
        Private _reguladores As New DataSet
        ''' <summary>
        ''' Spectrum data set feeding the str columns. Its Tables(1) is searched by modelo, forma,
        ''' diametro or Base and Altura, VZU or VK, and AP, and it supplies f63 to f8000 and LWA.
        ''' </summary>
        Private _ruidoflujo As New DataSet
        ''' <summary>
        ''' Spectrum data set feeding the ab columns, with the same layout and search keys as
        ''' _ruidoflujo but its own bracket helpers.
        ''' </summary>
        Private _ruidoradiado As New DataSet

        ''' <summary>
        ''' Number of rows added to _dtModelos since the last Iniciame; the builders raise it right
        ''' after each Rows.Add.
        ''' </summary>
        Private _miConteo As Integer
        Private _miTotal As Integer
        Private _miMensaje As String
        ''' <summary>
        ''' Set by Regulacion when a kept model's rTPmax falls below its motor's threshold, and
        ''' cleared by Iniciame, so after LlenaModelos it reports whether any model of that search
        ''' met the condition.
        ''' </summary>
        Private _miRegula As Boolean = False

        Private _miModelo As String = ""
        ''' <summary>
        ''' Selects the branch in LlenaPatron, UnaVra and UnaVrAbis, which handle "R", "Q" and
        ''' "PPs". Any other value filters only by model and shape, and no result row is built,
        ''' because the Select Case in both builders has no other branch.
        ''' </summary>
        Private _miForma As String = ""
        Private _miConstruccion As String = ""
        ''' <summary>
        ''' When it equals "JK", LlenaPatron drops catalogue rows with rc_H 318; the value is also
        ''' copied into the JK column of every result.
        ''' </summary>
        Private _miJk As String = ""
        ''' <summary>
        ''' "0" and "1" make Regulacion fill the r columns, with thresholds 20 and 30 for RegulaOut.
        ''' "2" puts P after the model in CreaCodigo and sacaTexto; any other value puts E.
        ''' </summary>
        Private _miMotor As String = ""
        Private _miMotorTexto As String = ""
        Private _miMontaje As String = ""
        ''' <summary>
        ''' Only the exact value "SI" counts. It writes DS into the row and lowers the ab band
        ''' levels, by AtenuaDs for shapes R and PPs or by a flat 6 per band for shape Q.
        ''' </summary>
        Private _miDs As String = ""
        ''' <summary>
        ''' Only the exact value "SI" counts. It writes ZSQ into the row and, for shape Q alone,
        ''' lowers the str band levels by AtenuaSilCuadra.
        ''' </summary>
        Private _miZsq As String = ""
        ''' <summary>
        ''' Copied into the Aire column; sacaTexto picks the IMPULSION text for "Z" and the RETORNO
        ''' text for anything else.
        ''' </summary>
        Private _miAire As String = ""
        ''' <summary>
        ''' Size filters for LlenaPatron, compared with rc_B, rc_H and rc_diametro; 0 means no
        ''' filter on that dimension. Base and Altura apply to shape Q, Diametro to shapes R and
        ''' PPs.
        ''' </summary>
        Private _miBase As Integer
        Private _miAltura As Integer
        Private _miDiametro As Integer
        ''' <summary>
        ''' Comparison modes for the matching size filter: 0 gives =, 1 gives &lt;= and 2 gives
        ''' &gt;=. Any other value adds no condition, even when the size itself is non-zero.
        ''' </summary>
        Private _miBaseX As Integer
        Private _miAlturaX As Integer
        Private _miDiametroX As Integer
        ''' <summary>
        ''' Requested VZU for a single point, or the upper VZU when a bis value is set. 0 means VZU
        ''' is derived from the area and the VK input instead.
        ''' </summary>
        Private _miVzu As Integer
        ''' <summary>
        ''' Lower VZU of a two-point search. Any non-zero value, like a non-zero _miVsBis, switches
        ''' LlenaModelos to UnaVrAbis.
        ''' </summary>
        Private _miVzuBis As Integer
        ''' <summary>
        ''' Requested VK for a single point, or the upper VK in a two-point search; 0 means VK is
        ''' derived from the area and the VZU input. For shape PPs with D 110, the value 1 also
        ''' triggers the area override.
        ''' </summary>
        Private _miVs As Double
        ''' <summary>
        ''' Lower VK of a two-point search; a non-zero value switches LlenaModelos to UnaVrAbis.
        ''' </summary>
        Private _miVsBis As Double
        ''' <summary>
        ''' Copied into the integer AP column of each result row. That AP value is the one every
        ''' spectrum lookup matches or interpolates against.
        ''' </summary>
        Private _miAp As Double
        ''' <summary>
        ''' Upper limit for the ab total; a candidate whose LWAab or LWAab_bis exceeds it is
        ''' dropped. Left at the default 0, any positive total fails the check.
        ''' </summary>
        Private _miLwaAb As Double
        ''' <summary>
        ''' Upper limit for the str total, applied to LWAst and LWAst_bis in the same way. The
        ''' default 0 rejects any candidate whose flow total is positive.
        ''' </summary>
        Private _miLwaSt As Double
        ''' <summary>
        ''' VK bounds: index 0 is the lower and index 1 the upper limit. Both are read for every
        ''' candidate, so LimitesVs must be set with at least two entries before LlenaModelos.
        ''' </summary>
        Private _limVs() As Integer
        ''' <summary>
        ''' Objects built from the kept result rows by RowToObject, in the same order as the rows;
        ''' cleared at the start of LlenaPatron.
        ''' </summary>
        Private _listVra As New List(Of objVRAOLD)
        ''' <summary>
        ''' Language code for the text table. sacaTextos is asked for this code first, and "EN" is
        ''' used when that returns no rows.
        ''' </summary>
        Private _lengua As String = "EN"


#Region "constructores"

        ''' <summary>
        ''' The data sets are loaded before any search can run, and the two schemas are created here
        ''' once. CreaPatron and CreaModelos add columns, and a second call on the same table would
        ''' fail with duplicate column names.
        ''' </summary>
        Public Sub New()
            _dtModelos = New DataTable
            _dtPatron = New DataTable
            _reguladores = SLdata.sacaModelos
            _ruidoflujo = SLdata.sacaRuidoFlujo
            _ruidoradiado = SLdata.sacaRuidoRadiado
            ' Falls back to "EN" when the current language has no text rows. _lengua starts as
            ' "EN", so here both branches ask for the same language. sacaTextos is called once for
            ' the test and again for the chosen table.
            _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            CreaPatron()
            CreaModelos()
        End Sub

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Texts are used when sacaTexto runs inside LlenaModelos, so the language has to be set
        ''' before that call. Rows already in _dtModelos keep the text they were built with.
        ''' </summary>
        Public WriteOnly Property Idioma As String Implements IVRAOLD.Idioma
            Set(value As String)
                _lengua = value
                ' Same fallback as in the constructor: a code with no text rows yields the "EN"
                ' table, while _lengua keeps the requested code.
                _textos = If(SLdata.sacaTextos(_lengua).Rows.Count = 0, SLdata.sacaTextos("EN"), SLdata.sacaTextos(_lengua))
            End Set
        End Property

        Public ReadOnly Property Mensaje As String Implements IVRAOLD.Mensaje
            Get
                Return _miMensaje
            End Get
        End Property

        ''' <summary>
        ''' Counts rows added to _dtModelos. It can exceed the number of objects in GetVra when
        ''' RowToObject fails for a row.
        ''' </summary>
        Public ReadOnly Property Contador As Integer Implements IVRAOLD.Contador
            Get
                Return _miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements IVRAOLD.Total
            Get
                Return _miTotal
            End Get
        End Property

#Region "entrada"

        ''' <summary>
        ''' Matched against rc_modelo in the catalogue and, through the MODELO column, against
        ''' modelo in both spectrum tables.
        ''' </summary>
        Public WriteOnly Property Modelo As String Implements IVRAOLD.Modelo
            Set(value As String)
                _miModelo = value
            End Set
        End Property
        Public WriteOnly Property Forma As String Implements IVRAOLD.Forma
            Set(value As String)
                _miForma = value
            End Set
        End Property
        ''' <summary>
        ''' Copied verbatim into MOTORTEXTO and into its own line of the text built by sacaTexto.
        ''' </summary>
        Public WriteOnly Property MotorTexto As String Implements IVRAOLD.MotorTexto
            Set(value As String)
                _miMotorTexto = value
            End Set
        End Property
        Public WriteOnly Property Motor As String Implements IVRAOLD.Motor
            Set(value As String)
                _miMotor = value
            End Set
        End Property
        Public WriteOnly Property Montaje As String Implements IVRAOLD.Montaje
            Set(value As String)
                _miMontaje = value
            End Set
        End Property
        Public WriteOnly Property Ds As String Implements IVRAOLD.Ds
            Set(value As String)
                _miDs = value
            End Set
        End Property
        Public WriteOnly Property Zsq As String Implements IVRAOLD.Zsq
            Set(value As String)
                _miZsq = value
            End Set
        End Property
        Public WriteOnly Property Aire As String Implements IVRAOLD.Aire
            Set(value As String)
                _miAire = value
            End Set
        End Property
        ''' <summary>
        ''' Filters rc_construccion for shapes R and Q but not PPs; an empty value matches only rows
        ''' whose construction is empty. CreaCodigo and sacaTexto test it against SMART and
        ''' STANDARD.
        ''' </summary>
        Public WriteOnly Property Construccion As String Implements IVRAOLD.Construccion
            Set(value As String)
                _miConstruccion = value
            End Set
        End Property
        Public WriteOnly Property Jk As String Implements IVRAOLD.Jk
            Set(value As String)
                _miJk = value
            End Set
        End Property
        Public WriteOnly Property BaseX As Integer Implements IVRAOLD.BaseX
            Set(value As Integer)
                _miBaseX = value
            End Set
        End Property
        Public WriteOnly Property AlturaX As Integer Implements IVRAOLD.AlturaX
            Set(value As Integer)
                _miAlturaX = value
            End Set
        End Property
        Public WriteOnly Property DiametroX As Integer Implements IVRAOLD.DiametroX
            Set(value As Integer)
                _miDiametroX = value
            End Set
        End Property
        Public WriteOnly Property Base As Integer Implements IVRAOLD.Base
            Set(value As Integer)
                _miBase = value
            End Set
        End Property
        Public WriteOnly Property Altura As Integer Implements IVRAOLD.Altura
            Set(value As Integer)
                _miAltura = value
            End Set
        End Property
        Public WriteOnly Property Diametro As Integer Implements IVRAOLD.Diametro
            Set(value As Integer)
                _miDiametro = value
            End Set
        End Property
        ''' <summary>
        ''' Must be set before LlenaModelos, which reads it for every candidate. For shape PPs the
        ''' raw value here, not the derived VZU, also feeds the D 110 area override.
        ''' </summary>
        Public WriteOnly Property Vzu As Integer Implements IVRAOLD.Vzu
            Set(value As Integer)
                _miVzu = value
            End Set
        End Property
        ''' <summary>
        ''' Setting this or VSbis to a non-zero value makes every candidate of the next LlenaModelos
        ''' a two-point row with VZU_bis and VK_bis filled.
        ''' </summary>
        Public WriteOnly Property VzUbis As Integer Implements IVRAOLD.VzUbis
            Set(value As Integer)
                _miVzuBis = value
            End Set
        End Property
        Public WriteOnly Property Vs As Double Implements IVRAOLD.Vs
            Set(value As Double)
                _miVs = value
            End Set
        End Property
        Public WriteOnly Property VSbis() As Double Implements IVRAOLD.VSbis
            Set(value As Double)
                _miVsBis = value
            End Set
        End Property
        ''' <summary>
        ''' The array reference is stored, so changes the caller later makes to the same array are
        ''' seen by the next LlenaModelos.
        ''' </summary>
        Public WriteOnly Property LimitesVs As Integer() Implements IVRAOLD.LimitesVs
            Set(value As Integer())
                _limVs = value
            End Set
        End Property
        Public WriteOnly Property Ap As Double Implements IVRAOLD.Ap
            Set(value As Double)
                _miAp = value
            End Set
        End Property
        Public WriteOnly Property LwaAb As Double Implements IVRAOLD.LwaAb
            Set(value As Double)
                _miLwaAb = value
            End Set
        End Property
        Public WriteOnly Property LwaSt As Double Implements IVRAOLD.LwaSt
            Set(value As Double)
                _miLwaSt = value
            End Set
        End Property
#End Region

#Region "Salida"
        ''' <summary>
        ''' Returns the same table instance for the life of the object. Iniciame clears its rows, so
        ''' a caller that keeps the reference sees the next search's results in it.
        ''' </summary>
        Public Function GetModelos() As DataTable Implements IVRAOLD.GetModelos
            Return _dtModelos
        End Function
        ''' <summary>
        ''' Returns the same list instance each time; LlenaPatron clears it at the start of the next
        ''' search.
        ''' </summary>
        Public ReadOnly Property GetVra() As List(Of objVRAOLD) Implements IVRAOLD.GetVra
            Get
                Return _listVra
            End Get
        End Property
        ''' <summary>
        ''' Reflects only the rows built since the last Iniciame; it stays False when no kept row
        ''' had motor "0" or "1".
        ''' </summary>
        Public ReadOnly Property RegulaOut() As Boolean Implements IVRAOLD.RegulaOut
            Get
                Return _miRegula
            End Get
        End Property
#End Region

#End Region

#Region "metodos"
        ''' <summary>
        ''' Must run after the input properties and before LlenaModelos. It adds pattern rows for
        ''' the current filters and resets _dtPatron, _dtModelos, the object list and the counter.
        ''' </summary>
        Public Sub Iniciame() Implements IVRAOLD.Iniciame
            ' Rows.Clear keeps the columns made by CreaPatron and CreaModelos, so the schemas
            ' survive between searches.
            _dtPatron.Rows.Clear()
            _dtModelos.Rows.Clear()
            ' Cleared here because Regulacion only ever sets the flag to True.
            _miRegula = False
            ' LlenaPatron reads the input fields as they stand now, so every input that filters
            ' the catalogue has to be set before this call.
            LlenaPatron()
            _miConteo = 0
        End Sub
        ''' <summary>
        ''' The column names here must match the names LlenaPatron writes. It runs once, from the
        ''' constructor.
        ''' </summary>
        Private Sub CreaPatron()
            With _dtPatron
                .TableName = "PATRON"
                With .Columns
                    .Add("MODELO", GetType(String))
                    .Add("FORMA", GetType(String))
                    .Add("CONSTRUCCION", GetType(String))
                    .Add("B", GetType(Integer))
                    .Add("H", GetType(Integer))
                    .Add("D", GetType(Integer))
                    ' AJUSTEAREA is used directly as AREA for shape PPs, instead of an area
                    ' computed from D.
                    .Add("AJUSTEAREA", GetType(Double))
                End With
                .AcceptChanges()
            End With
        End Sub
        ''' <summary>
        ''' Schema shared by Nuevalinea, both builders and RowToObject. Other code reads some of
        ''' these columns with different case (Aire, f63ab, jk). DataRow access by name falls back
        ''' to a case-insensitive match, so those reads reach the columns declared here.
        ''' </summary>
        Private Sub CreaModelos()
            With _dtModelos
                .TableName = "REGULADORES"
                With .Columns
                    .Add("MODELO", GetType(String))
                    .Add("FORMA", GetType(String))
                    .Add("CONSTRUCCION", GetType(String))
                    .Add("JK", GetType(String))
                    .Add("B", GetType(Integer))
                    .Add("H", GetType(Integer))
                    .Add("D", GetType(Integer))
                    .Add("AREA", GetType(Double))
                    .Add("VZU", GetType(Integer))
                    .Add("VZU_bis", GetType(Integer))
                    ' AP is an integer column, so a fractional Ap input is stored as a whole
                    ' number, and every lookup uses that stored value.
                    .Add("AP", GetType(Integer))
                    .Add("VK", GetType(Double))
                    .Add("VK_bis", GetType(Double))
                    .Add("VZUmin", GetType(Integer))
                    .Add("VZUmax", GetType(Integer))

                    ' The str group: eight band levels and their total, filled from _ruidoflujo.
                    ' All are integer columns, so interpolated and attenuated values are stored as
                    ' whole numbers.
                    .Add("F63str", GetType(Integer))
                    .Add("F125str", GetType(Integer))
                    .Add("F250str", GetType(Integer))
                    .Add("F500str", GetType(Integer))
                    .Add("F1000str", GetType(Integer))
                    .Add("F2000str", GetType(Integer))
                    .Add("F4000str", GetType(Integer))
                    .Add("F8000str", GetType(Integer))
                    .Add("LWAst", GetType(Integer))

                    ' Second-point copy of the str group, filled only by UnaVrAbis from the lookup
                    ' made with VZU_bis or VK_bis.
                    .Add("F63str_bis", GetType(Integer))
                    .Add("F125str_bis", GetType(Integer))
                    .Add("F250str_bis", GetType(Integer))
                    .Add("F500str_bis", GetType(Integer))
                    .Add("F1000str_bis", GetType(Integer))
                    .Add("F2000str_bis", GetType(Integer))
                    .Add("F4000str_bis", GetType(Integer))
                    .Add("F8000str_bis", GetType(Integer))
                    .Add("LWAst_bis", GetType(Integer))

                    ' The ab group, filled from _ruidoradiado and lowered by the DS attenuation
                    ' when that option is on.
                    .Add("F63ab", GetType(Integer))
                    .Add("F125ab", GetType(Integer))
                    .Add("F250ab", GetType(Integer))
                    .Add("F500ab", GetType(Integer))
                    .Add("F1000ab", GetType(Integer))
                    .Add("F2000ab", GetType(Integer))
                    .Add("F4000ab", GetType(Integer))
                    .Add("F8000ab", GetType(Integer))
                    .Add("LWAab", GetType(Integer))

                    ' Second-point copy of the ab group, filled only by UnaVrAbis.
                    .Add("F63ab_bis", GetType(Integer))
                    .Add("F125ab_bis", GetType(Integer))
                    .Add("F250ab_bis", GetType(Integer))
                    .Add("F500ab_bis", GetType(Integer))
                    .Add("F1000ab_bis", GetType(Integer))
                    .Add("F2000ab_bis", GetType(Integer))
                    .Add("F4000ab_bis", GetType(Integer))
                    .Add("F8000ab_bis", GetType(Integer))
                    .Add("LWAab_bis", GetType(Integer))

                    .Add("CODIGO", GetType(String))
                    .Add("TEXTO", GetType(String))
                    .Add("PRECIO", GetType(Double))
                    .Add("PG", GetType(String))
                    .Add("DLLVERSION", GetType(String))
                    .Add("AIRE", GetType(String))
                    .Add("ZSQ", GetType(String))
                    .Add("DS", GetType(String))
                    .Add("FDS", GetType(String))
                    .Add("MOTOR", GetType(String))
                    .Add("MOTORTEXTO", GetType(String))
                    ' Filled only by Regulacion, and only for motors "0" and "1"; for other motors
                    ' they keep the zeros from Nuevalinea.
                    .Add("rVZUnom", GetType(Integer))
                    .Add("rVZUmin", GetType(Integer))
                    .Add("rVZUmax", GetType(Integer))
                    .Add("rTPmin", GetType(Integer))
                    .Add("rTPmax", GetType(Integer))

                End With
                .AcceptChanges()
            End With
        End Sub
        ''' <summary>
        ''' Builds one DataTable filter from the current inputs and copies every matching catalogue
        ''' row into _dtPatron, so it must run before LlenaModelos for each search.
        ''' </summary>
        Private Sub LlenaPatron()
            Dim Seleccion As String
            ' The object list is emptied here rather than in LlenaModelos, so the previous
            ' search's objects stay readable until the next Iniciame.
            _listVra.Clear()
            ' Example: model VRA, shape R, construction STANDARD and Diametro 315 with DiametroX 1
            ' give "rc_modelo = 'VRA' AND rc_forma = 'R' AND rc_construccion ='STANDARD' AND
            ' rc_diametro <= 315".
            Seleccion = "rc_modelo = '" & Me._miModelo & "' AND rc_forma = '" & Me._miForma & "'"
            Select Case _miForma
                Case "PPs"
                    ' A zero diameter leaves the outer Select at once. The filter then keeps only
                    ' model and shape, and every PPs row of the model becomes a candidate.
                    If _miDiametro = 0 Then Exit Select
                    Select Case _miDiametroX
                        Case 0
                            Seleccion += " AND rc_diametro = " & _miDiametro
                        Case 1
                            Seleccion += " AND rc_diametro <= " & _miDiametro
                        Case 2
                            Seleccion += " AND rc_diametro >= " & _miDiametro
                    End Select
                ' Construction is added before the diameter test, so with Diametro 0 shape R still
                ' filters by construction.
                Case "R"
                    Seleccion += " AND rc_construccion ='" & _miConstruccion & "'"
                    If _miDiametro = 0 Then Exit Select
                    Select Case _miDiametroX
                        Case 0
                            Seleccion += " AND rc_diametro = " & _miDiametro
                        Case 1
                            Seleccion += " AND rc_diametro <= " & _miDiametro
                        Case 2
                            Seleccion += " AND rc_diametro >= " & _miDiametro
                    End Select
                Case "Q"
                    Seleccion += " AND rc_construccion ='" & _miConstruccion & "'"
                    ' Height and base are tested independently. Either can be 0 to leave that
                    ' dimension open, and each uses its own comparison mode.
                    If _miAltura <> 0 Then
                        Select Case _miAlturaX
                            Case 0
                                Seleccion += " AND rc_H = " & _miAltura
                            Case 1
                                Seleccion += " AND rc_H <= " & _miAltura
                            Case 2
                                Seleccion += " AND rc_H >= " & _miAltura
                        End Select
                    End If
                    If _miBase <> 0 Then
                        Select Case _miBaseX
                            Case 0
                                Seleccion += " AND rc_B =" & _miBase
                            Case 1
                                Seleccion += " AND rc_B <=" & _miBase
                            Case 2
                                Seleccion += " AND rc_B >=" & _miBase
                        End Select
                    End If
            End Select

            ' No sort order is passed, so candidates follow the order Select returns, and
            ' LlenaModelos keeps that order in the results.
            Dim filasencontradas As DataRow() = _reguladores.Tables(1).Select(Seleccion)
            For Each unaRow As DataRow In filasencontradas
                Dim linea As DataRow = _dtPatron.NewRow
                linea("MODELO") = unaRow("rc_modelo")
                linea("FORMA") = unaRow("rc_forma")
                linea("CONSTRUCCION") = unaRow("rc_construccion")
                linea("B") = unaRow("rc_B")
                linea("H") = unaRow("rc_H")
                linea("D") = unaRow("rc_diametro")
                linea("AJUSTEAREA") = unaRow("rc_ajustearea")
                ' With the Jk input set to "JK", catalogue rows with rc_H 318 are left out; every
                ' other matching row becomes a candidate.
                If Not (_miJk = "JK" AndAlso unaRow("rc_H") = 318) Then
                    _dtPatron.Rows.Add(linea)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Needs Iniciame first. This method clears neither _dtModelos, _listVra nor the counter,
        ''' so calling it twice in a row adds every kept model a second time.
        ''' </summary>
        Public Sub LlenaModelos() Implements IVRAOLD.LlenaModelos
            For Each unaRow As DataRow In _dtPatron.Rows

                ' Both tests are evaluated, and either non-zero bis input selects the two-point
                ' path. The bis inputs become the lower point and the plain inputs the upper one:
                ' Vzu 400 with VzUbis 150 gives minVzu 150 and maxVzu 400.
                If _miVzuBis <> 0 Or _miVsBis <> 0 Then
                    UnaVrAbis(unaRow, _miVzuBis, _miVzu, _miVsBis, _miVs)
                Else
                    UnaVra(unaRow, _miVzu, _miVs)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Single-point builder. It fills a detached row, derives VZU and VK from the area, and
        ''' rejects the candidate on the VZU range, the VK range and the LWA limits. It then copies
        ''' or computes the band levels, applies the floor of 15, fills the r columns, code and
        ''' text, and adds the row. Every rejection is an Exit Select, after which nothing else
        ''' runs, so the detached row is simply dropped.
        ''' </summary>
        Private Sub UnaVra(ByVal linea As DataRow, ByVal esteVzu As Integer, ByVal esteVs As Double)
            ' Nuevalinea fills every column, so the later comparisons and DBA calls do not meet
            ' DBNull in groups that a lookup leaves empty.
            Dim linaark As DataRow = Nuevalinea(_dtModelos)
            linaark("MODELO") = linea("MODELO")
            linaark("FORMA") = linea("FORMA")
            linaark("AP") = _miAp
            ' The ZSQ and DS marks are written for every shape, and both end up as suffixes of
            ' CODIGO.
            If _miZsq = "SI" Then
                linaark("ZSQ") = "ZSQ"
            Else : linaark("ZSQ") = ""
            End If
            If _miDs = "SI" Then
                linaark("DS") = "DS"
            Else : linaark("DS") = ""
            End If
            linaark("JK") = _miJk
            linaark("Aire") = _miAire
            linaark("CONSTRUCCION") = _miConstruccion
            linaark("MOTOR") = _miMotor
            linaark("MOTORTEXTO") = _miMotorTexto
            ' Branches on the input shape, which equals the pattern row's FORMA because
            ' LlenaPatron filtered on it.
            Select Case _miForma
                Case "R"
                    linaark("D") = linea("D")
                    ' Area in m² from the diameter reduced by 3: D 315 gives 312² × π / 4 ≈ 76454
                    ' mm², stored as 0.076. VVarea below receives the unrounded mm² value, not
                    ' AREA.
                    linaark("AREA") = Math.Round(((linaark("D") - 3) ^ 2 * Math.PI / 4) / 1000000, 3)
                    ' Whichever of the two inputs is 0 is derived from the other through VVarea;
                    ' mode 0 results are stored as VZU and mode 1 results as VK. When both inputs
                    ' are non-zero, both are used as given.
                    If esteVzu = 0 Then
                        linaark("VZU") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), esteVs, 0)
                    Else
                        linaark("VZU") = esteVzu
                    End If
                    If esteVs = 0 Then
                        linaark("VK") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), esteVzu, 1)
                    Else
                        linaark("VK") = esteVs
                    End If
                    ' The VK limits are turned into a VZU range for this candidate's area through
                    ' the same VVarea call as the VZU itself.
                    linaark("VZUmin") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), _limVs(0), 0)
                    linaark("VZUmax") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), _limVs(1), 0)
                    ' The candidate is dropped when its VZU lies outside that range or its VK
                    ' outside the limits themselves. Both tests use the values after derivation.
                    If linaark("VZU") < linaark("VZUmin") Or linaark("VZU") > linaark("VZUmax") Then Exit Select
                    If Not (linaark("VK") >= _limVs(0) AndAlso linaark("VK") <= _limVs(1)) Then Exit Select

                    ' Both spectra are looked up before either is used. A missing flow match drops
                    ' the candidate further down, while a missing radiated match leaves the ab
                    ' group at zero until the floor.
                    Dim rowsFlujo As DataRow = BuscaRedondoFlujo(linaark)
                    Dim rowsRad As DataRow = BuscaRedondoRadiado(linaark)
                    If rowsFlujo IsNot Nothing Then
                        ' Shapes R and PPs take the table's band values as they are, including the
                        ' table's own LWA total.
                        linaark("F63str") = rowsFlujo("f63")
                        linaark("F125str") = rowsFlujo("f125")
                        linaark("F250str") = rowsFlujo("f250")
                        linaark("F500str") = rowsFlujo("f500")
                        linaark("F1000str") = rowsFlujo("f1000")
                        linaark("F2000str") = rowsFlujo("f2000")
                        linaark("F4000str") = rowsFlujo("f4000")
                        linaark("F8000str") = rowsFlujo("f8000")
                        linaark("LWAst") = rowsFlujo("LWA")
                        linaark("LWAab") = 0
                        ' Checked before the floor of 15, so this compares the raw table total.
                        ' Failing here also skips the radiated part, since Exit Select ends the
                        ' builder.
                        If linaark("LWAst") > _miLwaSt Then Exit Select
                    End If

                    If rowsRad IsNot Nothing Then
                        linaark("F63ab") = rowsRad("f63")
                        linaark("F125ab") = rowsRad("f125")
                        linaark("F250ab") = rowsRad("f250")
                        linaark("F500ab") = rowsRad("f500")
                        linaark("F1000ab") = rowsRad("f1000")
                        linaark("F2000ab") = rowsRad("f2000")
                        linaark("F4000ab") = rowsRad("f4000")
                        linaark("F8000ab") = rowsRad("f8000")
                        linaark("LWAab") = rowsRad("LWA")
                        If _miDs = "SI" Then
                            ' The band total before attenuation is kept, so the change caused by
                            ' AtenuaDs can be applied to the table's own LWA below.
                            Dim suma As String = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                            ' Each band is lowered by the AtenuaDs entry for this diameter. For D
                            ' 200 the bands from 63 to 8000 drop by 0, 7, 4, 4, 9, 13, 15 and 0; a
                            ' diameter missing from the table drops nothing.
                            linaark("F63ab") = linaark("f63ab") - AtenuaDs(linaark("D"), 1)
                            linaark("F125ab") = linaark("f125ab") - AtenuaDs(linaark("D"), 2)
                            linaark("F250ab") = linaark("f250ab") - AtenuaDs(linaark("D"), 3)
                            linaark("F500ab") = linaark("f500ab") - AtenuaDs(linaark("D"), 4)
                            linaark("F1000ab") = linaark("f1000ab") - AtenuaDs(linaark("D"), 5)
                            linaark("F2000ab") = linaark("f2000ab") - AtenuaDs(linaark("D"), 6)
                            linaark("F4000ab") = linaark("f4000ab") - AtenuaDs(linaark("D"), 7)
                            linaark("F8000ab") = linaark("f8000ab") - AtenuaDs(linaark("D"), 8)
                            Dim suma2 As String = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                            ' The table LWA is lowered by the drop in the band total rather than
                            ' replaced by the new total. Example: DBA 60 before and 55 after, with
                            ' a table LWA of 58, gives 53.
                            linaark("LWAab") = rowsRad("LWA") - (suma - suma2)
                        End If
                        ' Same check as for the str total, here for the ab total after the DS
                        ' adjustment and before the floor.
                        If linaark("LWAab") > _miLwaAb Then Exit Select
                    End If
                    ' The band groups are handed to CalGen with 15, and each total is raised to at
                    ' least 15 here. The limit checks above ran on the values before this step.
                    CalGen.fijaSTR(linaark, 15)
                    linaark("LWAst") = If(linaark("LWAst") < 15, 15, linaark("LWAst"))
                    CalGen.fijaAB(linaark, 15)
                    linaark("LWAab") = If(linaark("LWAab") < 15, 15, linaark("LWAab"))

                    ' The flow match is required: without it no row is added, even when the
                    ' radiated match succeeded.
                    If rowsFlujo Is Nothing Then Exit Select

                    ' Regulacion, the code and the text are filled before Rows.Add and
                    ' RowToObject, because RowToObject copies CODIGO, TEXTO and the r columns into
                    ' the object.
                    Regulacion(linaark)
                    linaark("CODIGO") = CreaCodigo(linaark)
                    linaark("TEXTO") = sacaTexto(linaark)
                    _dtModelos.Rows.Add(linaark)
                    _miConteo += 1
                    Me.RowToObject(linaark)
                Case "Q"
                    linaark("B") = linea("B")
                    linaark("H") = linea("H")
                    ' Area in m² of a B by H rectangle: 300 by 200 gives 60000 mm², stored as
                    ' 0.06.
                    linaark("AREA") = Math.Round(((linaark("B") * linaark("H")) / 1000000), 3)
                    If esteVzu = 0 Then
                        ' VVarea gets the rectangle in mm² directly, on the same scale the round
                        ' branch passes.
                        linaark("VZU") = CalGen.VVarea(((linaark("B") * linaark("H"))), esteVs, 0)
                    Else
                        linaark("VZU") = esteVzu
                    End If
                    If esteVs = 0 Then
                        linaark("VK") = CalGen.VVarea(((linaark("B") * linaark("H"))), esteVzu, 1)
                    Else
                        linaark("VK") = esteVs
                    End If
                    linaark("VZUmin") = CalGen.VVarea(((linaark("B") * linaark("H"))), _limVs(0), 0)
                    linaark("VZUmax") = CalGen.VVarea(((linaark("B") * linaark("H"))), _limVs(1), 0)
                    If linaark("VZU") < linaark("VZUmin") Or linaark("VZU") > linaark("VZUmax") Then Exit Select
                    If Not (linaark("VK") >= _limVs(0) AndAlso linaark("VK") <= _limVs(1)) Then Exit Select

                    ' Square spectra are looked up by VK rather than VZU and at a fixed reference
                    ' size, then scaled to the candidate's B and H below.
                    Dim rowsFlujo As DataRow = BuscaCuadraFlujo(linaark)
                    Dim rowsRad As DataRow = BuscaCuadraRadiado(linaark)
                    If rowsFlujo IsNot Nothing Then
                        ' atenuaFrArea receives each reference band level together with B and H,
                        ' and its result replaces the table value.
                        linaark("F63str") = CalGen.atenuaFrArea(rowsFlujo("f63"), linaark("B"), linaark("H"))
                        linaark("F125str") = CalGen.atenuaFrArea(rowsFlujo("f125"), linaark("B"), linaark("H"))
                        linaark("F250str") = CalGen.atenuaFrArea(rowsFlujo("f250"), linaark("B"), linaark("H"))
                        linaark("F500str") = CalGen.atenuaFrArea(rowsFlujo("f500"), linaark("B"), linaark("H"))
                        linaark("F1000str") = CalGen.atenuaFrArea(rowsFlujo("f1000"), linaark("B"), linaark("H"))
                        linaark("F2000str") = CalGen.atenuaFrArea(rowsFlujo("f2000"), linaark("B"), linaark("H"))
                        linaark("F4000str") = CalGen.atenuaFrArea(rowsFlujo("f4000"), linaark("B"), linaark("H"))
                        linaark("F8000str") = CalGen.atenuaFrArea(rowsFlujo("f8000"), linaark("B"), linaark("H"))
                        ' The ZSQ reduction comes from AtenuaSilCuadra and depends on B alone. For
                        ' B 300 the bands drop by 0, 1, 3, 6, 13, 13, 8 and 5; a base missing from
                        ' the table drops nothing.
                        If _miZsq = "SI" Then
                            linaark("F63str") = linaark("F63str") - AtenuaSilCuadra(linaark("B"), 1)
                            linaark("F125str") = linaark("F125str") - AtenuaSilCuadra(linaark("B"), 2)
                            linaark("F250str") = linaark("F250str") - AtenuaSilCuadra(linaark("B"), 3)
                            linaark("F500str") = linaark("F500str") - AtenuaSilCuadra(linaark("B"), 4)
                            linaark("F1000str") = linaark("F1000str") - AtenuaSilCuadra(linaark("B"), 5)
                            linaark("F2000str") = linaark("F2000str") - AtenuaSilCuadra(linaark("B"), 6)
                            linaark("F4000str") = linaark("F4000str") - AtenuaSilCuadra(linaark("B"), 7)
                            linaark("F8000str") = linaark("F8000str") - AtenuaSilCuadra(linaark("B"), 8)
                        End If
                        ' Unlike shapes R and PPs, the total here is recomputed from the adjusted
                        ' bands with DBA rather than taken from the table.
                        linaark("LWAst") = CalGen.DBA(linaark("F63str"), linaark("F125str"), linaark("F250str"), linaark("F500str"), linaark("F1000str"), linaark("F2000str"), linaark("F4000str"), linaark("F8000str"))
                        linaark("LWAab") = 0
                        If linaark("LWAst") > _miLwaSt Then Exit Select
                    End If
                    If rowsRad IsNot Nothing Then
                        linaark("F63ab") = CalGen.atenuaFrArea(rowsRad("f63"), linaark("B"), linaark("H"))
                        linaark("F125ab") = CalGen.atenuaFrArea(rowsRad("f125"), linaark("B"), linaark("H"))
                        linaark("F250ab") = CalGen.atenuaFrArea(rowsRad("f250"), linaark("B"), linaark("H"))
                        linaark("F500ab") = CalGen.atenuaFrArea(rowsRad("f500"), linaark("B"), linaark("H"))
                        linaark("F1000ab") = CalGen.atenuaFrArea(rowsRad("f1000"), linaark("B"), linaark("H"))
                        linaark("F2000ab") = CalGen.atenuaFrArea(rowsRad("f2000"), linaark("B"), linaark("H"))
                        linaark("F4000ab") = CalGen.atenuaFrArea(rowsRad("f4000"), linaark("B"), linaark("H"))
                        linaark("F8000ab") = CalGen.atenuaFrArea(rowsRad("f8000"), linaark("B"), linaark("H"))
                        ' For shape Q the DS option takes a flat 6 off each ab band instead of
                        ' using the AtenuaDs table, and the total is then recomputed from the
                        ' bands.
                        If _miDs = "SI" Then
                            linaark("F63ab") = linaark("F63ab") - 6
                            linaark("F125ab") = linaark("F125ab") - 6
                            linaark("F250ab") = linaark("F250ab") - 6
                            linaark("F500ab") = linaark("F500ab") - 6
                            linaark("F1000ab") = linaark("F1000ab") - 6
                            linaark("F2000ab") = linaark("F2000ab") - 6
                            linaark("F4000ab") = linaark("F4000ab") - 6
                            linaark("F8000ab") = linaark("F8000ab") - 6
                        End If
                        linaark("LWAab") = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                        If linaark("LWAab") > _miLwaAb Then Exit Select
                    End If
                    CalGen.fijaSTR(linaark, 15)
                    linaark("LWAst") = If(linaark("LWAst") < 15, 15, linaark("LWAst"))
                    CalGen.fijaAB(linaark, 15)
                    linaark("LWAab") = If(linaark("LWAab") < 15, 15, linaark("LWAab"))
                    If rowsFlujo Is Nothing Then Exit Select
                    Regulacion(linaark)
                    linaark("CODIGO") = CreaCodigo(linaark)
                    linaark("TEXTO") = sacaTexto(linaark)
                    _dtModelos.Rows.Add(linaark)
                    _miConteo += 1
                    Me.RowToObject(linaark)

                ' PPs uses the catalogue's AJUSTEAREA as its area and the round spectrum lookups
                ' by diameter; otherwise it follows the R branch.
                Case "PPs"
                    linaark("D") = linea("D")
                    ' The area is used unrounded, unlike the 3-decimal rounding for R and Q.
                    linaark("AREA") = CType(linea("AJUSTEAREA"), Double)

                    ' Area override for D 110. And binds tighter than Or, so the test reads: Vzu
                    ' input between 1 and 60, or Vs input equal to 1. Vzu 60 sets AREA to 0.00848;
                    ' Vzu 61 with Vs 0 keeps AJUSTEAREA. The test reads the raw inputs, not the
                    ' derived VZU.
                    If linaark("D") = "110" And (_miVzu > 0 And _miVzu < 61 Or _miVs = 1) Then
                        linaark("AREA") = 0.00848
                    End If

                    If esteVzu = 0 Then
                        ' AREA is multiplied by 1,000,000 before VVarea, the scale the R and Q
                        ' branches pass: 0.00848 becomes 8480.
                        linaark("VZU") = CalGen.VVarea(linaark("AREA") * 1000000, esteVs, 0)
                    Else
                        linaark("VZU") = esteVzu
                    End If
                    If esteVs = 0 Then
                        linaark("VK") = CalGen.VVarea(linaark("AREA") * 1000000, esteVzu, 1)
                    Else
                        linaark("VK") = esteVs
                    End If
                    linaark("VZUmin") = CalGen.VVarea(linaark("AREA") * 1000000, _limVs(0), 0)
                    linaark("VZUmax") = CalGen.VVarea(linaark("AREA") * 1000000, _limVs(1), 0)
                    If linaark("VZU") < linaark("VZUmin") Or linaark("VZU") > linaark("VZUmax") Then Exit Select
                    If Not (linaark("VK") >= _limVs(0) AndAlso linaark("VK") <= _limVs(1)) Then Exit Select

                    ' Same round lookups as shape R, matching this candidate's D and VZU.
                    Dim rowsFlujo As DataRow = BuscaRedondoFlujo(linaark)
                    Dim rowsRad As DataRow = BuscaRedondoRadiado(linaark)
                    If rowsFlujo IsNot Nothing Then
                        linaark("F63str") = rowsFlujo("f63")
                        linaark("F125str") = rowsFlujo("f125")
                        linaark("F250str") = rowsFlujo("f250")
                        linaark("F500str") = rowsFlujo("f500")
                        linaark("F1000str") = rowsFlujo("f1000")
                        linaark("F2000str") = rowsFlujo("f2000")
                        linaark("F4000str") = rowsFlujo("f4000")
                        linaark("F8000str") = rowsFlujo("f8000")
                        linaark("LWAst") = rowsFlujo("LWA")
                        linaark("LWAab") = 0
                        If linaark("LWAst") > _miLwaSt Then Exit Select
                    End If
                    If rowsRad IsNot Nothing Then
                        linaark("F63ab") = rowsRad("f63")
                        linaark("F125ab") = rowsRad("f125")
                        linaark("F250ab") = rowsRad("f250")
                        linaark("F500ab") = rowsRad("f500")
                        linaark("F1000ab") = rowsRad("f1000")
                        linaark("F2000ab") = rowsRad("f2000")
                        linaark("F4000ab") = rowsRad("f4000")
                        linaark("F8000ab") = rowsRad("f8000")
                        linaark("LWAab") = rowsRad("LWA")
                        If _miDs = "SI" Then
                            Dim suma As String = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                            linaark("F63ab") = linaark("f63ab") - AtenuaDs(linaark("D"), 1)
                            linaark("F125ab") = linaark("f125ab") - AtenuaDs(linaark("D"), 2)
                            linaark("F250ab") = linaark("f250ab") - AtenuaDs(linaark("D"), 3)
                            linaark("F500ab") = linaark("f500ab") - AtenuaDs(linaark("D"), 4)
                            linaark("F1000ab") = linaark("f1000ab") - AtenuaDs(linaark("D"), 5)
                            linaark("F2000ab") = linaark("f2000ab") - AtenuaDs(linaark("D"), 6)
                            linaark("F4000ab") = linaark("f4000ab") - AtenuaDs(linaark("D"), 7)
                            linaark("F8000ab") = linaark("f8000ab") - AtenuaDs(linaark("D"), 8)
                            Dim suma2 As String = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                            linaark("LWAab") = rowsRad("LWA") - (suma - suma2)
                        End If
                        If linaark("LWAab") > _miLwaAb Then Exit Select
                    End If
                    CalGen.fijaSTR(linaark, 15)
                    linaark("LWAst") = If(linaark("LWAst") < 15, 15, linaark("LWAst"))
                    CalGen.fijaAB(linaark, 15)
                    linaark("LWAab") = If(linaark("LWAab") < 15, 15, linaark("LWAab"))
                    If rowsFlujo Is Nothing Then Exit Select

                    Regulacion(linaark)
                    linaark("CODIGO") = CreaCodigo(linaark)
                    linaark("TEXTO") = sacaTexto(linaark)
                    _dtModelos.Rows.Add(linaark)
                    _miConteo += 1
                    Me.RowToObject(linaark)
            End Select
        End Sub
        ''' <summary>
        ''' Two-point builder. minVzu and minVs describe the lower point, stored in VZU_bis and
        ''' VK_bis; maxVzu and maxVs describe the upper one, stored in VZU and VK. Each point gets
        ''' its own spectra. The candidate is kept only when all four lookups succeed and the totals
        ''' of both points stay within the limits.
        ''' </summary>
        Private Sub UnaVrAbis(ByVal linea As DataRow, ByVal minVzu As Integer, ByVal maxVzu As Integer, ByVal minVs As Double, ByVal maxVs As Double)
            Dim linaark As DataRow = Nuevalinea(_dtModelos)
            linaark("MODELO") = linea("MODELO")
            linaark("FORMA") = linea("FORMA")
            linaark("CONSTRUCCION") = _miConstruccion
            linaark("JK") = _miJk
            linaark("AP") = _miAp
            linaark("Aire") = _miAire
            If _miZsq = "SI" Then
                linaark("ZSQ") = "ZSQ"
            Else : linaark("ZSQ") = ""
            End If
            If _miDs = "SI" Then
                linaark("DS") = "DS"
            Else : linaark("DS") = ""
            End If

            linaark("MOTOR") = _miMotor
            linaark("MOTORTEXTO") = _miMotorTexto
            Select Case _miForma
                Case "R"
                    linaark("D") = linea("D")
                    linaark("AREA") = Math.Round(((linaark("D") - 3) ^ 2 * Math.PI / 4) / 1000000, 3)
                    ' Each of the four values falls back to VVarea when its input is 0, pairing a
                    ' VZU with the VK of the same point. Example: minVzu 0 with minVs 2 gives
                    ' VZU_bis from VK 2 and this area, and VK_bis is 2 as given.
                    If minVzu = 0 Then
                        linaark("VZU_bis") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), minVs, 0)
                    Else
                        linaark("VZU_bis") = minVzu
                    End If
                    If maxVzu = 0 Then
                        linaark("VZU") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), maxVs, 0)
                    Else
                        linaark("VZU") = maxVzu
                    End If
                    If minVs = 0 Then
                        linaark("VK_bis") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), minVzu, 1)
                    Else
                        linaark("VK_bis") = minVs
                    End If
                    If maxVs = 0 Then
                        linaark("VK") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), maxVzu, 1)
                    Else
                        linaark("VK") = maxVs
                    End If
                    linaark("VZUmin") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), _limVs(0), 0)
                    linaark("VZUmax") = CalGen.VVarea(((linaark("D") - 3) ^ 2 * Math.PI / 4), _limVs(1), 0)
                    ' Only the lower point is checked against VZUmin and only the upper point
                    ' against VZUmax. Likewise VK_bis is checked against the lower VK limit and VK
                    ' against the upper one.
                    If linaark("VZU_bis") < linaark("VZUmin") Or linaark("VZU") > linaark("VZUmax") Then Exit Select
                    If Not (linaark("VK_bis") >= _limVs(0) AndAlso linaark("VK") <= _limVs(1)) Then Exit Select

                    Dim rowsFlujo As DataRow = BuscaRedondoFlujo(linaark)
                    Dim rowsRad As DataRow = BuscaRedondoRadiado(linaark)
                    ' The bis flag makes the lookup use VZU_bis instead of VZU.
                    Dim rowsFlujoBis As DataRow = BuscaRedondoFlujo(linaark, True)
                    Dim rowsRadBis As DataRow = BuscaRedondoRadiado(linaark, True)
                    ' The str groups are filled only when both points matched. If one point is
                    ' missing, they stay at zero and the final check drops the candidate.
                    If rowsFlujo IsNot Nothing AndAlso rowsFlujoBis IsNot Nothing Then
                        linaark("F63str") = rowsFlujo("f63")
                        linaark("F125str") = rowsFlujo("f125")
                        linaark("F250str") = rowsFlujo("f250")
                        linaark("F500str") = rowsFlujo("f500")
                        linaark("F1000str") = rowsFlujo("f1000")
                        linaark("F2000str") = rowsFlujo("f2000")
                        linaark("F4000str") = rowsFlujo("f4000")
                        linaark("F8000str") = rowsFlujo("f8000")
                        linaark("LWAst") = rowsFlujo("LWA")
                        linaark("LWAab") = 0

                        linaark("F63str_bis") = rowsFlujoBis("f63")
                        linaark("F125str_bis") = rowsFlujoBis("f125")
                        linaark("F250str_bis") = rowsFlujoBis("f250")
                        linaark("F500str_bis") = rowsFlujoBis("f500")
                        linaark("F1000str_bis") = rowsFlujoBis("f1000")
                        linaark("F2000str_bis") = rowsFlujoBis("f2000")
                        linaark("F4000str_bis") = rowsFlujoBis("f4000")
                        linaark("F8000str_bis") = rowsFlujoBis("f8000")
                        linaark("LWAst_bis") = rowsFlujoBis("LWA")
                        linaark("LWAab_bis") = 0

                        ' A total above the limit at either point drops the candidate.
                        If linaark("LWAst") > _miLwaSt Or linaark("LWAst_bis") > _miLwaSt Then Exit Select
                    End If
                    If rowsRad IsNot Nothing AndAlso rowsRadBis IsNot Nothing Then
                        linaark("F63ab") = rowsRad("f63")
                        linaark("F125ab") = rowsRad("f125")
                        linaark("F250ab") = rowsRad("f250")
                        linaark("F500ab") = rowsRad("f500")
                        linaark("F1000ab") = rowsRad("f1000")
                        linaark("F2000ab") = rowsRad("f2000")
                        linaark("F4000ab") = rowsRad("f4000")
                        linaark("F8000ab") = rowsRad("f8000")
                        linaark("LWAab") = rowsRad("LWA")
                        If _miDs = "SI" Then
                            Dim suma As String = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                            linaark("F63ab") = linaark("f63ab") - AtenuaDs(linaark("D"), 1)
                            linaark("F125ab") = linaark("f125ab") - AtenuaDs(linaark("D"), 2)
                            linaark("F250ab") = linaark("f250ab") - AtenuaDs(linaark("D"), 3)
                            linaark("F500ab") = linaark("f500ab") - AtenuaDs(linaark("D"), 4)
                            linaark("F1000ab") = linaark("f1000ab") - AtenuaDs(linaark("D"), 5)
                            linaark("F2000ab") = linaark("f2000ab") - AtenuaDs(linaark("D"), 6)
                            linaark("F4000ab") = linaark("f4000ab") - AtenuaDs(linaark("D"), 7)
                            linaark("F8000ab") = linaark("f8000ab") - AtenuaDs(linaark("D"), 8)
                            Dim suma2 As String = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                            linaark("LWAab") = rowsRad("LWA") - (suma - suma2)
                        End If


                        ' The second point gets the same DS adjustment, based on its own table LWA
                        ' and its own band total.
                        linaark("F63ab_bis") = rowsRadBis("f63")
                        linaark("F125ab_bis") = rowsRadBis("f125")
                        linaark("F250ab_bis") = rowsRadBis("f250")
                        linaark("F500ab_bis") = rowsRadBis("f500")
                        linaark("F1000ab_bis") = rowsRadBis("f1000")
                        linaark("F2000ab_bis") = rowsRadBis("f2000")
                        linaark("F4000ab_bis") = rowsRadBis("f4000")
                        linaark("F8000ab_bis") = rowsRadBis("f8000")
                        linaark("LWAab_bis") = rowsRadBis("LWA")

                        If _miDs = "SI" Then
                            Dim suma As String = CalGen.DBA(linaark("F63ab_bis"), linaark("F125ab_bis"), linaark("F250ab_bis"), linaark("F500ab_bis"), linaark("F1000ab_bis"), linaark("F2000ab_bis"), linaark("F4000ab_bis"), linaark("F8000ab_bis"))
                            linaark("F63ab_bis") = linaark("f63ab_bis") - AtenuaDs(linaark("D"), 1)
                            linaark("F125ab_bis") = linaark("f125ab_bis") - AtenuaDs(linaark("D"), 2)
                            linaark("F250ab_bis") = linaark("f250ab_bis") - AtenuaDs(linaark("D"), 3)
                            linaark("F500ab_bis") = linaark("f500ab_bis") - AtenuaDs(linaark("D"), 4)
                            linaark("F1000ab_bis") = linaark("f1000ab_bis") - AtenuaDs(linaark("D"), 5)
                            linaark("F2000ab_bis") = linaark("f2000ab_bis") - AtenuaDs(linaark("D"), 6)
                            linaark("F4000ab_bis") = linaark("f4000ab_bis") - AtenuaDs(linaark("D"), 7)
                            linaark("F8000ab_bis") = linaark("f8000ab_bis") - AtenuaDs(linaark("D"), 8)
                            Dim suma2 As String = CalGen.DBA(linaark("F63ab_bis"), linaark("F125ab_bis"), linaark("F250ab_bis"), linaark("F500ab_bis"), linaark("F1000ab_bis"), linaark("F2000ab_bis"), linaark("F4000ab_bis"), linaark("F8000ab_bis"))
                            linaark("LWAab_bis") = rowsRadBis("LWA") - (suma - suma2)
                        End If
                        If linaark("LWAab") > _miLwaAb Or linaark("LWAab_bis") > _miLwaAb Then Exit Select
                    End If

                    ' fijarGen receives each of the four groups by name with 15, and each total is
                    ' then raised to at least 15 here, as in the single-point path.
                    CalGen.fijarGen(linaark, "STR", 15)
                    linaark("LWAst") = If(linaark("LWAst") < 15, 15, linaark("LWAst"))
                    CalGen.fijarGen(linaark, "STR_bis", 15)
                    linaark("LWAst_bis") = If(linaark("LWAst_bis") < 15, 15, linaark("LWAst_bis"))
                    CalGen.fijarGen(linaark, "AB", 15)
                    linaark("LWAab") = If(linaark("LWAab") < 15, 15, linaark("LWAab"))
                    CalGen.fijarGen(linaark, "AB_BIS", 15)
                    linaark("LWAab_bis") = If(linaark("LWAab_bis") < 15, 15, linaark("LWAab_bis"))

                    ' All four matches are required here, so unlike UnaVra a missing radiated
                    ' spectrum also drops the candidate. The And operators evaluate every one of
                    ' the four tests.
                    If Not (rowsFlujo IsNot Nothing And rowsRad IsNot Nothing _
                        And rowsRadBis IsNot Nothing And rowsFlujoBis IsNot Nothing) Then Exit Select

                    Regulacion(linaark)
                    linaark("CODIGO") = CreaCodigo(linaark)
                    linaark("TEXTO") = sacaTexto(linaark)
                    _dtModelos.Rows.Add(linaark)
                    _miConteo += 1
                    Me.RowToObject(linaark)

                ' Same structure as the R branch, with the rectangular area and VK-driven lookups;
                ' VK_bis drives the second-point lookups.
                Case "Q"
                    linaark("B") = linea("B")
                    linaark("H") = linea("H")
                    linaark("AREA") = Math.Round(((linaark("B") * linaark("H")) / 1000000), 3)
                    If minVzu = 0 Then
                        linaark("VZU_bis") = CalGen.VVarea((linaark("B") * linaark("H")), minVs, 0)
                    Else
                        linaark("VZU_bis") = minVzu
                    End If
                    If maxVzu = 0 Then
                        linaark("VZU") = CalGen.VVarea((linaark("B") * linaark("H")), maxVs, 0)
                    Else
                        linaark("VZU") = maxVzu
                    End If
                    If minVs = 0 Then
                        linaark("VK_bis") = CalGen.VVarea((linaark("B") * linaark("H")), minVzu, 1)
                    Else
                        linaark("VK_bis") = minVs
                    End If
                    If maxVs = 0 Then
                        linaark("VK") = CalGen.VVarea((linaark("B") * linaark("H")), maxVzu, 1)
                    Else
                        linaark("VK") = maxVs
                    End If
                    linaark("VZUmin") = CalGen.VVarea((linaark("B") * linaark("H")), _limVs(0), 0)
                    linaark("VZUmax") = CalGen.VVarea((linaark("B") * linaark("H")), _limVs(1), 0)
                    If linaark("VZU_bis") < linaark("VZUmin") Or linaark("VZU") > linaark("VZUmax") Then Exit Select
                    If Not (linaark("VK_bis") >= _limVs(0) AndAlso linaark("VK") <= _limVs(1)) Then Exit Select

                    Dim rowsFlujo As DataRow = BuscaCuadraFlujo(linaark)
                    Dim rowsFlujoBis As DataRow = BuscaCuadraFlujo(linaark, True)
                    Dim rowsRad As DataRow = BuscaCuadraRadiado(linaark)
                    Dim rowsRadBis As DataRow = BuscaCuadraRadiado(linaark, True)
                    If rowsFlujo IsNot Nothing AndAlso rowsFlujoBis IsNot Nothing Then
                        linaark("F63str") = CalGen.atenuaFrArea(rowsFlujo("f63"), linaark("B"), linaark("H"))
                        linaark("F125str") = CalGen.atenuaFrArea(rowsFlujo("f125"), linaark("B"), linaark("H"))
                        linaark("F250str") = CalGen.atenuaFrArea(rowsFlujo("f250"), linaark("B"), linaark("H"))
                        linaark("F500str") = CalGen.atenuaFrArea(rowsFlujo("f500"), linaark("B"), linaark("H"))
                        linaark("F1000str") = CalGen.atenuaFrArea(rowsFlujo("f1000"), linaark("B"), linaark("H"))
                        linaark("F2000str") = CalGen.atenuaFrArea(rowsFlujo("f2000"), linaark("B"), linaark("H"))
                        linaark("F4000str") = CalGen.atenuaFrArea(rowsFlujo("f4000"), linaark("B"), linaark("H"))
                        linaark("F8000str") = CalGen.atenuaFrArea(rowsFlujo("f8000"), linaark("B"), linaark("H"))
                        If _miZsq = "SI" Then
                            linaark("F63str") = linaark("F63str") - AtenuaSilCuadra(linaark("B"), 1)
                            linaark("F125str") = linaark("F125str") - AtenuaSilCuadra(linaark("B"), 2)
                            linaark("F250str") = linaark("F250str") - AtenuaSilCuadra(linaark("B"), 3)
                            linaark("F500str") = linaark("F500str") - AtenuaSilCuadra(linaark("B"), 4)
                            linaark("F1000str") = linaark("F1000str") - AtenuaSilCuadra(linaark("B"), 5)
                            linaark("F2000str") = linaark("F2000str") - AtenuaSilCuadra(linaark("B"), 6)
                            linaark("F4000str") = linaark("F4000str") - AtenuaSilCuadra(linaark("B"), 7)
                            linaark("F8000str") = linaark("F8000str") - AtenuaSilCuadra(linaark("B"), 8)
                        End If
                        linaark("LWAst") = CalGen.DBA(linaark("F63str"), linaark("F125str"), linaark("F250str"), linaark("F500str"), linaark("F1000str"), linaark("F2000str"), linaark("F4000str"), linaark("F8000str"))
                        linaark("LWAab") = 0
                        ' The second point's flow bands are scaled and ZSQ-reduced in the same way
                        ' as the first point's.
                        linaark("F63str_bis") = CalGen.atenuaFrArea(rowsFlujoBis("f63"), linaark("B"), linaark("H"))
                        linaark("F125str_bis") = CalGen.atenuaFrArea(rowsFlujoBis("f125"), linaark("B"), linaark("H"))
                        linaark("F250str_bis") = CalGen.atenuaFrArea(rowsFlujoBis("f250"), linaark("B"), linaark("H"))
                        linaark("F500str_bis") = CalGen.atenuaFrArea(rowsFlujoBis("f500"), linaark("B"), linaark("H"))
                        linaark("F1000str_bis") = CalGen.atenuaFrArea(rowsFlujoBis("f1000"), linaark("B"), linaark("H"))
                        linaark("F2000str_bis") = CalGen.atenuaFrArea(rowsFlujoBis("f2000"), linaark("B"), linaark("H"))
                        linaark("F4000str_bis") = CalGen.atenuaFrArea(rowsFlujoBis("f4000"), linaark("B"), linaark("H"))
                        linaark("F8000str_bis") = CalGen.atenuaFrArea(rowsFlujoBis("f8000"), linaark("B"), linaark("H"))
                        If _miZsq = "SI" Then
                            linaark("F63str_bis") = linaark("F63str_bis") - AtenuaSilCuadra(linaark("B"), 1)
                            linaark("F125str_bis") = linaark("F125str_bis") - AtenuaSilCuadra(linaark("B"), 2)
                            linaark("F250str_bis") = linaark("F250str_bis") - AtenuaSilCuadra(linaark("B"), 3)
                            linaark("F500str_bis") = linaark("F500str_bis") - AtenuaSilCuadra(linaark("B"), 4)
                            linaark("F1000str_bis") = linaark("F1000str_bis") - AtenuaSilCuadra(linaark("B"), 5)
                            linaark("F2000str_bis") = linaark("F2000str_bis") - AtenuaSilCuadra(linaark("B"), 6)
                            linaark("F4000str_bis") = linaark("F4000str_bis") - AtenuaSilCuadra(linaark("B"), 7)
                            linaark("F8000str_bis") = linaark("F8000str_bis") - AtenuaSilCuadra(linaark("B"), 8)
                        End If
                        linaark("LWAst_bis") = CalGen.DBA(linaark("F63str_bis"), linaark("F125str_bis"), linaark("F250str_bis"), linaark("F500str_bis"), linaark("F1000str_bis"), linaark("F2000str_bis"), linaark("F4000str_bis"), linaark("F8000str_bis"))
                        linaark("LWAab_bis") = 0

                        If linaark("LWAst") > _miLwaSt Or linaark("LWAst_bis") > _miLwaSt Then Exit Select
                    End If

                    If rowsRad IsNot Nothing AndAlso rowsRadBis IsNot Nothing Then
                        linaark("F63ab") = CalGen.atenuaFrArea(rowsRad("f63"), linaark("B"), linaark("H"))
                        linaark("F125ab") = CalGen.atenuaFrArea(rowsRad("f125"), linaark("B"), linaark("H"))
                        linaark("F250ab") = CalGen.atenuaFrArea(rowsRad("f250"), linaark("B"), linaark("H"))
                        linaark("F500ab") = CalGen.atenuaFrArea(rowsRad("f500"), linaark("B"), linaark("H"))
                        linaark("F1000ab") = CalGen.atenuaFrArea(rowsRad("f1000"), linaark("B"), linaark("H"))
                        linaark("F2000ab") = CalGen.atenuaFrArea(rowsRad("f2000"), linaark("B"), linaark("H"))
                        linaark("F4000ab") = CalGen.atenuaFrArea(rowsRad("f4000"), linaark("B"), linaark("H"))
                        linaark("F8000ab") = CalGen.atenuaFrArea(rowsRad("f8000"), linaark("B"), linaark("H"))
                        If _miDs = "SI" Then
                            linaark("F63ab") = linaark("F63ab") - 6
                            linaark("F125ab") = linaark("F125ab") - 6
                            linaark("F250ab") = linaark("F250ab") - 6
                            linaark("F500ab") = linaark("F500ab") - 6
                            linaark("F1000ab") = linaark("F1000ab") - 6
                            linaark("F2000ab") = linaark("F2000ab") - 6
                            linaark("F4000ab") = linaark("F4000ab") - 6
                            linaark("F8000ab") = linaark("F8000ab") - 6
                        End If
                        linaark("LWAab") = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                        ' The second point's radiated bands get the same scaling and the same flat
                        ' DS reduction.
                        linaark("F63ab_bis") = CalGen.atenuaFrArea(rowsRadBis("f63"), linaark("B"), linaark("H"))
                        linaark("F125ab_bis") = CalGen.atenuaFrArea(rowsRadBis("f125"), linaark("B"), linaark("H"))
                        linaark("F250ab_bis") = CalGen.atenuaFrArea(rowsRadBis("f250"), linaark("B"), linaark("H"))
                        linaark("F500ab_bis") = CalGen.atenuaFrArea(rowsRadBis("f500"), linaark("B"), linaark("H"))
                        linaark("F1000ab_bis") = CalGen.atenuaFrArea(rowsRadBis("f1000"), linaark("B"), linaark("H"))
                        linaark("F2000ab_bis") = CalGen.atenuaFrArea(rowsRadBis("f2000"), linaark("B"), linaark("H"))
                        linaark("F4000ab_bis") = CalGen.atenuaFrArea(rowsRadBis("f4000"), linaark("B"), linaark("H"))
                        linaark("F8000ab_bis") = CalGen.atenuaFrArea(rowsRadBis("f8000"), linaark("B"), linaark("H"))
                        If _miDs = "SI" Then
                            linaark("F63ab_bis") = linaark("F63ab_bis") - 6
                            linaark("F125ab_bis") = linaark("F125ab_bis") - 6
                            linaark("F250ab_bis") = linaark("F250ab_bis") - 6
                            linaark("F500ab_bis") = linaark("F500ab_bis") - 6
                            linaark("F1000ab_bis") = linaark("F1000ab_bis") - 6
                            linaark("F2000ab_bis") = linaark("F2000ab_bis") - 6
                            linaark("F4000ab_bis") = linaark("F4000ab_bis") - 6
                            linaark("F8000ab_bis") = linaark("F8000ab_bis") - 6
                        End If
                        linaark("LWAab_bis") = CalGen.DBA(linaark("F63ab_bis"), linaark("F125ab_bis"), linaark("F250ab_bis"), linaark("F500ab_bis"), linaark("F1000ab_bis"), linaark("F2000ab_bis"), linaark("F4000ab_bis"), linaark("F8000ab_bis"))

                        If linaark("LWAab") > _miLwaAb Or linaark("LWAab_bis") > _miLwaAb Then Exit Select
                    End If

                    CalGen.fijarGen(linaark, "STR", 15)
                    linaark("LWAst") = If(linaark("LWAst") < 15, 15, linaark("LWAst"))
                    CalGen.fijarGen(linaark, "STR_bis", 15)
                    linaark("LWAst_bis") = If(linaark("LWAst_bis") < 15, 15, linaark("LWAst_bis"))
                    CalGen.fijarGen(linaark, "AB", 15)
                    linaark("LWAab") = If(linaark("LWAab") < 15, 15, linaark("LWAab"))
                    CalGen.fijarGen(linaark, "AB_BIS", 15)
                    linaark("LWAab_bis") = If(linaark("LWAab_bis") < 15, 15, linaark("LWAab_bis"))
                    If Not (rowsFlujo IsNot Nothing And rowsRad IsNot Nothing And rowsRadBis IsNot Nothing And rowsFlujoBis IsNot Nothing) Then Exit Select
                    Regulacion(linaark)
                    linaark("CODIGO") = CreaCodigo(linaark)
                    linaark("TEXTO") = sacaTexto(linaark)
                    _dtModelos.Rows.Add(linaark)
                    _miConteo += 1
                    Me.RowToObject(linaark)

                ' Two-point branch for PPs, mirroring the R branch but with the catalogue area.
                Case "PPs"
                    linaark("D") = linea("D")
                    linaark("AREA") = CType(linea("AJUSTEAREA"), Double)
                    ' The override test reads the plain Vzu and Vs inputs, which here describe the
                    ' upper point; the lower-point inputs do not enter it.
                    If linaark("D") = "110" And (_miVzu > 0 And _miVzu < 61 Or _miVs = 1) Then
                        linaark("AREA") = 0.00848
                    End If

                    If minVzu = 0 Then
                        linaark("VZU_bis") = CalGen.VVarea(linaark("AREA") * 1000000, minVs, 0)
                    Else
                        linaark("VZU_bis") = minVzu
                    End If
                    If maxVzu = 0 Then
                        linaark("VZU") = CalGen.VVarea(linaark("AREA") * 1000000, maxVs, 0)
                    Else
                        linaark("VZU") = maxVzu
                    End If
                    If minVs = 0 Then
                        linaark("VK_bis") = CalGen.VVarea(linaark("AREA") * 1000000, minVzu, 1)
                    Else
                        linaark("VK_bis") = minVs
                    End If
                    If maxVs = 0 Then
                        linaark("VK") = CalGen.VVarea(linaark("AREA") * 1000000, maxVzu, 1)
                    Else
                        linaark("VK") = maxVs
                    End If
                    linaark("VZUmin") = CalGen.VVarea(linaark("AREA") * 1000000, _limVs(0), 0)
                    linaark("VZUmax") = CalGen.VVarea(linaark("AREA") * 1000000, _limVs(1), 0)
                    If linaark("VZU_bis") < linaark("VZUmin") Or linaark("VZU") > linaark("VZUmax") Then Exit Select
                    If Not (linaark("VK_bis") >= _limVs(0) AndAlso linaark("VK") <= _limVs(1)) Then Exit Select
                    Dim rowsFlujo As DataRow = BuscaRedondoFlujo(linaark)
                    Dim rowsRad As DataRow = BuscaRedondoRadiado(linaark)
                    Dim rowsFlujoBis As DataRow = BuscaRedondoFlujo(linaark, True)
                    Dim rowsRadBis As DataRow = BuscaRedondoRadiado(linaark, True)
                    If rowsFlujo IsNot Nothing AndAlso rowsFlujoBis IsNot Nothing Then
                        linaark("F63str") = rowsFlujo("f63")
                        linaark("F125str") = rowsFlujo("f125")
                        linaark("F250str") = rowsFlujo("f250")
                        linaark("F500str") = rowsFlujo("f500")
                        linaark("F1000str") = rowsFlujo("f1000")
                        linaark("F2000str") = rowsFlujo("f2000")
                        linaark("F4000str") = rowsFlujo("f4000")
                        linaark("F8000str") = rowsFlujo("f8000")
                        linaark("LWAst") = rowsFlujo("LWA")
                        linaark("LWAab") = 0

                        linaark("F63str_bis") = rowsFlujoBis("f63")
                        linaark("F125str_bis") = rowsFlujoBis("f125")
                        linaark("F250str_bis") = rowsFlujoBis("f250")
                        linaark("F500str_bis") = rowsFlujoBis("f500")
                        linaark("F1000str_bis") = rowsFlujoBis("f1000")
                        linaark("F2000str_bis") = rowsFlujoBis("f2000")
                        linaark("F4000str_bis") = rowsFlujoBis("f4000")
                        linaark("F8000str_bis") = rowsFlujoBis("f8000")
                        linaark("LWAst_bis") = rowsFlujoBis("LWA")
                        linaark("LWAab_bis") = 0

                        If linaark("LWAst") > _miLwaSt Or linaark("LWAst_bis") > _miLwaSt Then Exit Select
                    End If
                    If rowsRad IsNot Nothing AndAlso rowsRadBis IsNot Nothing Then
                        linaark("F63ab") = rowsRad("f63")
                        linaark("F125ab") = rowsRad("f125")
                        linaark("F250ab") = rowsRad("f250")
                        linaark("F500ab") = rowsRad("f500")
                        linaark("F1000ab") = rowsRad("f1000")
                        linaark("F2000ab") = rowsRad("f2000")
                        linaark("F4000ab") = rowsRad("f4000")
                        linaark("F8000ab") = rowsRad("f8000")
                        linaark("LWAab") = rowsRad("LWA")
                        If _miDs = "SI" Then
                            Dim suma As String = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                            linaark("F63ab") = linaark("f63ab") - AtenuaDs(linaark("D"), 1)
                            linaark("F125ab") = linaark("f125ab") - AtenuaDs(linaark("D"), 2)
                            linaark("F250ab") = linaark("f250ab") - AtenuaDs(linaark("D"), 3)
                            linaark("F500ab") = linaark("f500ab") - AtenuaDs(linaark("D"), 4)
                            linaark("F1000ab") = linaark("f1000ab") - AtenuaDs(linaark("D"), 5)
                            linaark("F2000ab") = linaark("f2000ab") - AtenuaDs(linaark("D"), 6)
                            linaark("F4000ab") = linaark("f4000ab") - AtenuaDs(linaark("D"), 7)
                            linaark("F8000ab") = linaark("f8000ab") - AtenuaDs(linaark("D"), 8)
                            Dim suma2 As String = CalGen.DBA(linaark("F63ab"), linaark("F125ab"), linaark("F250ab"), linaark("F500ab"), linaark("F1000ab"), linaark("F2000ab"), linaark("F4000ab"), linaark("F8000ab"))
                            linaark("LWAab") = rowsRad("LWA") - (suma - suma2)
                        End If


                        linaark("F63ab_bis") = rowsRadBis("f63")
                        linaark("F125ab_bis") = rowsRadBis("f125")
                        linaark("F250ab_bis") = rowsRadBis("f250")
                        linaark("F500ab_bis") = rowsRadBis("f500")
                        linaark("F1000ab_bis") = rowsRadBis("f1000")
                        linaark("F2000ab_bis") = rowsRadBis("f2000")
                        linaark("F4000ab_bis") = rowsRadBis("f4000")
                        linaark("F8000ab_bis") = rowsRadBis("f8000")
                        linaark("LWAab_bis") = rowsRadBis("LWA")
                        If _miDs = "SI" Then
                            Dim suma As String = CalGen.DBA(linaark("F63ab_bis"), linaark("F125ab_bis"), linaark("F250ab_bis"), linaark("F500ab_bis"), linaark("F1000ab_bis"), linaark("F2000ab_bis"), linaark("F4000ab_bis"), linaark("F8000ab_bis"))
                            linaark("F63ab_bis") = linaark("f63ab_bis") - AtenuaDs(linaark("D"), 1)
                            linaark("F125ab_bis") = linaark("f125ab_bis") - AtenuaDs(linaark("D"), 2)
                            linaark("F250ab_bis") = linaark("f250ab_bis") - AtenuaDs(linaark("D"), 3)
                            linaark("F500ab_bis") = linaark("f500ab_bis") - AtenuaDs(linaark("D"), 4)
                            linaark("F1000ab_bis") = linaark("f1000ab_bis") - AtenuaDs(linaark("D"), 5)
                            linaark("F2000ab_bis") = linaark("f2000ab_bis") - AtenuaDs(linaark("D"), 6)
                            linaark("F4000ab_bis") = linaark("f4000ab_bis") - AtenuaDs(linaark("D"), 7)
                            linaark("F8000ab_bis") = linaark("f8000ab_bis") - AtenuaDs(linaark("D"), 8)
                            Dim suma2 As String = CalGen.DBA(linaark("F63ab_bis"), linaark("F125ab_bis"), linaark("F250ab_bis"), linaark("F500ab_bis"), linaark("F1000ab_bis"), linaark("F2000ab_bis"), linaark("F4000ab_bis"), linaark("F8000ab_bis"))
                            linaark("LWAab_bis") = rowsRadBis("LWA") - (suma - suma2)
                        End If
                        If linaark("LWAab") > _miLwaAb Or linaark("LWAab_bis") > _miLwaAb Then Exit Select
                    End If
                    CalGen.fijarGen(linaark, "STR", 15)
                    linaark("LWAst") = If(linaark("LWAst") < 15, 15, linaark("LWAst"))
                    CalGen.fijarGen(linaark, "STR_bis", 15)
                    linaark("LWAst_bis") = If(linaark("LWAst_bis") < 15, 15, linaark("LWAst_bis"))
                    CalGen.fijarGen(linaark, "AB", 15)
                    linaark("LWAab") = If(linaark("LWAab") < 15, 15, linaark("LWAab"))
                    CalGen.fijarGen(linaark, "AB_BIS", 15)
                    linaark("LWAab_bis") = If(linaark("LWAab_bis") < 15, 15, linaark("LWAab_bis"))
                    If Not (rowsFlujo IsNot Nothing And rowsRad IsNot Nothing And rowsRadBis IsNot Nothing And rowsFlujoBis IsNot Nothing) Then Exit Select
                    Regulacion(linaark)
                    linaark("CODIGO") = CreaCodigo(linaark)
                    linaark("TEXTO") = sacaTexto(linaark)
                    _dtModelos.Rows.Add(linaark)
                    _miConteo += 1
                    Me.RowToObject(linaark)
            End Select
        End Sub
        ''' <summary>
        ''' Creates a detached row with every column set, so no column is DBNull even if a builder
        ''' leaves it untouched. The table only shapes the row; the row joins it only through
        ''' Rows.Add in a builder.
        ''' </summary>
        Private Function Nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim linaark As DataRow = dtModelos.NewRow()
            linaark("MODELO") = ""
            linaark("FORMA") = ""
            linaark("CONSTRUCCION") = ""
            linaark("JK") = ""
            linaark("D") = 0
            linaark("B") = 0
            linaark("H") = 0
            linaark("AREA") = 0
            linaark("VZU") = 0
            linaark("VZU_bis") = 0
            linaark("VZUmin") = 0
            linaark("VZUmax") = 0
            linaark("VK") = 0
            linaark("VK_bis") = 0
            linaark("AP") = 0
            linaark("F63str") = 0
            linaark("F125str") = 0
            linaark("F250str") = 0
            linaark("F500str") = 0
            linaark("F1000str") = 0
            linaark("F2000str") = 0
            linaark("F4000str") = 0
            linaark("F8000str") = 0
            linaark("LWAst") = 0
            linaark("F63str_bis") = 0
            linaark("F125str_bis") = 0
            linaark("F250str_bis") = 0
            linaark("F500str_bis") = 0
            linaark("F1000str_bis") = 0
            linaark("F2000str_bis") = 0
            linaark("F4000str_bis") = 0
            linaark("F8000str_bis") = 0
            linaark("LWAst_bis") = 0
            linaark("F63ab") = 0
            linaark("F125ab") = 0
            linaark("F250ab") = 0
            linaark("F500ab") = 0
            linaark("F1000ab") = 0
            linaark("F2000ab") = 0
            linaark("F4000ab") = 0
            linaark("F8000ab") = 0
            linaark("LWAab") = 0
            linaark("F63ab_bis") = 0
            linaark("F125ab_bis") = 0
            linaark("F250ab_bis") = 0
            linaark("F500ab_bis") = 0
            linaark("F1000ab_bis") = 0
            linaark("F2000ab_bis") = 0
            linaark("F4000ab_bis") = 0
            linaark("F8000ab_bis") = 0
            linaark("LWAab_bis") = 0
            linaark("Aire") = ""
            linaark("ZSQ") = ""
            linaark("DS") = ""
            linaark("FDS") = ""
            linaark("MOTOR") = ""
            linaark("MOTORTEXTO") = ""
            linaark("PRECIO") = 0
            linaark("PG") = ""
            linaark("CODIGO") = ""
            linaark("TEXTO") = ""
            linaark("rVZUnom") = 0
            linaark("rVZUmin") = 0
            linaark("rVZUmax") = 0
            linaark("rTPmin") = 0
            linaark("rTPmax") = 0
            ' Each row records the version of the assembly that contains this class.
            linaark("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString
            Return linaark
        End Function
        ''' <summary>
        ''' Returns the DS attenuation for a diameter and a band index. Column 0 of each row is the
        ''' diameter, and columns 1 to 8 follow the band order 63 to 8000 that the callers pass.
        ''' Only an exact diameter match counts, and any other diameter yields 0. An index above 8
        ''' lies outside every row and raises an exception.
        ''' </summary>
        Private Function AtenuaDs(ByVal diametro As Integer, ByVal fre As Integer) As Integer
            Dim dsDniE40()() As Integer = {
                    New Integer() {100, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {125, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {160, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {200, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {225, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {250, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {280, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {315, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {355, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {400, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {500, 0, 7, 4, 4, 9, 13, 15, 0},
                    New Integer() {630, 0, 7, 4, 4, 9, 13, 15, 0}}
            ' Linear scan; the first row whose diameter matches wins.
            For i As Integer = 0 To dsDniE40.GetUpperBound(0)
                If dsDniE40(i)(0) = diametro Then
                    AtenuaDs = dsDniE40(i)(fre)
                    Exit Function
                End If
            Next
            ' No row matched, so there is no attenuation: a D of 150, which is not listed, leaves
            ' the bands unchanged.
            AtenuaDs = 0
        End Function
        ''' <summary>
        ''' Same lookup pattern as AtenuaDs, keyed by the base B of shape Q. Example: B 250 with
        ''' band index 5 returns 26. B 260 is not listed and returns 0, even though it lies between
        ''' listed bases.
        ''' </summary>
        Private Function AtenuaSilCuadra(ByVal base As Integer, ByVal fre As Integer) As Integer
            Dim SilCuadra(,) As Integer = {
                    {140, 2, 6, 16, 26, 48, 48, 33, 26},
                    {150, 2, 6, 16, 26, 48, 48, 33, 26},
                    {160, 2, 5, 15, 24, 45, 45, 30, 24},
                    {180, 1, 4, 12, 20, 40, 41, 26, 18},
                    {200, 1, 3, 9, 18, 36, 37, 22, 13},
                    {201, 1, 3, 9, 18, 36, 37, 22, 13},
                    {225, 1, 2, 8, 19, 32, 26, 16, 11},
                    {250, 1, 2, 7, 16, 26, 24, 14, 8},
                    {252, 1, 2, 7, 16, 26, 24, 14, 8},
                    {300, 0, 1, 3, 6, 13, 13, 8, 5},
                    {318, 0, 1, 3, 6, 13, 13, 8, 5},
                    {350, 2, 5, 13, 23, 30, 28, 15, 9},
                    {357, 2, 5, 13, 23, 30, 28, 15, 9},
                    {400, 1, 4, 11, 19, 25, 20, 11, 7},
                    {449, 1, 4, 8, 10, 17, 17, 9, 6},
                    {500, 1, 4, 7, 8, 15, 15, 8, 5},
                    {503, 1, 4, 7, 8, 15, 15, 8, 5},
                    {565, 1, 3, 6, 6, 13, 13, 6, 5},
                    {630, 1, 2, 9, 22, 36, 30, 17, 12},
                    {634, 1, 2, 9, 22, 36, 30, 17, 12},
                    {700, 1, 2, 8, 18, 28, 24, 14, 10},
                    {711, 1, 2, 8, 18, 28, 24, 14, 10},
                    {797, 1, 4, 11, 19, 25, 20, 11, 7},
                    {800, 1, 4, 11, 19, 25, 20, 11, 7},
                    {894, 1, 4, 8, 10, 17, 17, 9, 6},
                    {900, 1, 4, 8, 10, 17, 17, 9, 6},
                    {1000, 1, 4, 7, 8, 15, 15, 8, 5},
                    {1003, 1, 4, 7, 8, 15, 15, 8, 5}
                            }
            For i As Integer = 0 To SilCuadra.GetUpperBound(0)
                If SilCuadra(i, 0) = base Then
                    AtenuaSilCuadra = SilCuadra(i, fre)
                    Exit Function
                End If
            Next
            AtenuaSilCuadra = 0
        End Function
        ''' <summary>
        ''' Finds the flow spectrum for a round candidate at its VZU (or VZU_bis) and AP. It returns
        ''' an exact row if there is one. Otherwise it finds the nearest tabulated VZU values below
        ''' and above, resolves each at this AP with BuscaRedondoFlujoLimites, and interpolates
        ''' between them. It returns Nothing when either bracket is missing, so no extrapolation
        ''' takes place.
        ''' </summary>
        Private Function BuscaRedondoFlujo(ByVal lineaAct As DataRow, Optional ByVal bis As Boolean = False) As DataRow
            Dim modelo As String = lineaAct("MODELO")
            Dim forma As String = lineaAct("FORMA")
            ' The diameter goes into the filter text as it is; the helpers later receive the same
            ' value as Integer.
            Dim diametro As String = lineaAct("D")
            Dim vzu As Integer = If(Not bis, lineaAct("VZU"), lineaAct("VZU_bis"))
            Dim AP As Integer = lineaAct("AP")
            Dim Seleccion As String
            ' Example filter: modelo ='VRA' AND forma ='R' AND diametro =315 AND VZU =500 AND AP
            ' =100.
            Seleccion = "modelo ='" + modelo + "' AND " +
                "forma ='" & forma & "' AND " +
                "diametro =" & diametro & " AND " +
                "VZU =" & vzu & " AND " +
                "AP =" & AP
            ' An exact match on all five keys returns the first such row as is.
            Dim filasencontradas As DataRow() = _ruidoflujo.Tables(1).Select(Seleccion)
            If filasencontradas.Length > 0 Then
                Return filasencontradas(0)
            Else
                ' VzuMin gives the largest tabulated VZU at or below the requested one for this
                ' model, shape and diameter, across all AP values. That VZU is then resolved at
                ' the requested AP, which can still fail if its AP values do not bracket this AP.
                Dim strFlujowVZUMin As DataRow = BuscaRedondoFlujoLimites(lineaAct, modelo, forma, diametro, VzuMin(modelo, forma, diametro, vzu), AP)
                If strFlujowVZUMin Is Nothing Then
                    Return Nothing
                End If
                ' Example: requested VZU 500 with tabulated 400 and 600 gives brackets at 400 and
                ' 600. For a VZU above every tabulated value, VzuMax returns 0, and a row at VZU 0
                ' would then be needed.
                Dim strFlujowVZUMax As DataRow = BuscaRedondoFlujoLimites(lineaAct, modelo, forma, diametro, VzuMax(modelo, forma, diametro, vzu), AP)
                If strFlujowVZUMax Is Nothing Then
                    Return Nothing
                End If
                ' Both brackets are the same point when the requested VZU is tabulated but only at
                ' other AP values. VzuMin and VzuMax then both return it, both sides come from the
                ' same AP interpolation, and that row is returned with nothing to interpolate.
                If (strFlujowVZUMin("VK") = strFlujowVZUMax("VK") And
                    strFlujowVZUMin("VZU") = strFlujowVZUMax("VZU")) = True Then
                    Return strFlujowVZUMin
                Else
                    ' Bands and LWA are interpolated on log VZU between the two bracket rows; the
                    ' resulting row has no VK or VZU column.
                    Return InterVzu(vzu, strFlujowVZUMin, strFlujowVZUMax)
                End If
            End If
        End Function

        ''' <summary>
        ''' Resolves one tabulated VZU at the requested AP: an exact row, or a log-AP interpolation
        ''' between the nearest AP below and the nearest AP above. An AP outside the tabulated range
        ''' yields Nothing.
        ''' </summary>
        Private Function BuscaRedondoFlujoLimites(ByVal lineaAct As DataRow, Modelo As String, Forma As String, diametro As Integer, Vzu As Integer, AP As Integer) As DataRow
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                "' AND " +
                "forma ='" & Forma & "' AND " +
                "diametro =" & diametro & " AND " +
                "VZU =" & Vzu & " AND " +
                "AP =" & AP
            ' All rows found here share the same AP, so the sort does not change which AP is used;
            ' the last row is taken.
            Dim strFlujo As DataRow() = _ruidoflujo.Tables(1).Select(Seleccion, "AP DESC")
            If strFlujo.Length > 0 Then
                Return strFlujo(strFlujo.Length - 1)
            Else
                ' Sorted descending, so the first row has the largest AP below the requested one.
                Dim strFlujoAPMin As DataRow() = _ruidoflujo.Tables _
                        (1).Select("modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "diametro =" & diametro & " AND " +
                        "VZU =" & Vzu & " AND " +
                        "AP <" & AP, "AP DESC")
                ' Sorted ascending, so the first row has the smallest AP above the requested one.
                Dim strFlujoAPMax As DataRow() = _ruidoflujo.Tables _
                        (1).Select("modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "diametro =" & diametro & " AND " +
                        "VZU =" & Vzu & " AND " +
                        "AP >" & AP, "AP ASC")
                ' Both sides are needed; Or evaluates both lengths, and an empty array on either
                ' side gives Nothing.
                If strFlujoAPMin.Length = 0 Or strFlujoAPMax.Length = 0 Then
                    Return Nothing
                Else
                    Return InterAp(lineaAct, strFlujoAPMin(0), strFlujoAPMax(0))
                End If
            End If
        End Function
        ''' <summary>
        ''' Lower VZU bracket from the flow table, taken over all AP values; 0 when no tabulated VZU
        ''' is at or below the requested one.
        ''' </summary>
        Private Function VzuMin(Modelo As String, Forma As String, diametro As Integer, Vzu As Integer) As Integer
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "diametro =" & diametro & " AND " +
                        "VZU <=" & Vzu
            Dim strFlujo As DataRow() = _ruidoflujo.Tables(1).Select(Seleccion, "VZU DESC")
            If strFlujo.Length > 0 Then
                Return strFlujo(0)("VZU")
            Else
                Return 0
            End If
        End Function
        ''' <summary>
        ''' Upper VZU bracket: the smallest tabulated VZU at or above the requested one, or 0 when
        ''' there is none.
        ''' </summary>
        Private Function VzuMax(Modelo As String, Forma As String, diametro As Integer, Vzu As Integer) As Integer
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "diametro =" & diametro & " AND " +
                        "VZU >=" & Vzu
            Dim strFlujo As DataRow() = _ruidoflujo.Tables(1).Select(Seleccion, "VZU ASC")
            If strFlujo.Length > 0 Then
                Return strFlujo(0)("VZU")
            Else
                Return 0
            End If
        End Function
        ''' <summary>
        ''' Radiated counterpart of BuscaRedondoFlujo, with the same search keys and fallbacks,
        ''' reading _ruidoradiado and its own bracket helpers VzuMinRa and VzuMaxRa.
        ''' </summary>
        Private Function BuscaRedondoRadiado(ByVal lineaAct As DataRow, Optional ByVal bis As Boolean = False) As DataRow
            Dim modelo As String = lineaAct("MODELO")
            Dim forma As String = lineaAct("FORMA")
            Dim diametro As String = lineaAct("D")
            Dim vzu As Integer = If(Not bis, lineaAct("VZU"), lineaAct("VZU_bis"))
            Dim AP As Integer = lineaAct("AP")
            Dim Seleccion As String
            Seleccion = "modelo ='" + modelo + "' AND " +
                "forma ='" & forma & "' AND " +
                "diametro =" & diametro & " AND " +
                "VZU =" & vzu & " AND " +
                "AP =" & AP
            Dim filasencontradas As DataRow() = _ruidoradiado.Tables(1).Select(Seleccion)
            If filasencontradas.Length > 0 Then
                Return filasencontradas(0)
            Else
                Dim strRadiadowVZUMin As DataRow = BuscaRedondoRadiadoLimites(lineaAct, modelo, forma, diametro, VzuMinRa(modelo, forma, diametro, vzu), AP)
                If strRadiadowVZUMin Is Nothing Then
                    Return Nothing
                End If
                Dim strRadiadowVZUMax As DataRow = BuscaRedondoRadiadoLimites(lineaAct, modelo, forma, diametro, VzuMaxRa(modelo, forma, diametro, vzu), AP)
                If strRadiadowVZUMax Is Nothing Then
                    Return Nothing
                End If
                ' Same equal-bracket shortcut as in the flow search.
                If (strRadiadowVZUMin("VK") = strRadiadowVZUMax("VK") And
                    strRadiadowVZUMin("VZU") = strRadiadowVZUMax("VZU")) = True Then
                    Return strRadiadowVZUMin
                Else
                    Return InterVzu(vzu, strRadiadowVZUMin, strRadiadowVZUMax)
                End If
            End If
        End Function
        ''' <summary>
        ''' Radiated counterpart of BuscaRedondoFlujoLimites, resolving one tabulated VZU at the
        ''' requested AP.
        ''' </summary>
        Private Function BuscaRedondoRadiadoLimites(ByVal lineaAct As DataRow, ByVal Modelo As String, ByVal Forma As String, ByVal diametro As Integer, ByVal Vzu As Integer, ByVal AP As Integer) As DataRow
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                "' AND " +
                "forma ='" & Forma & "' AND " +
                "diametro =" & diametro & " AND " +
                "VZU =" & Vzu & " AND " +
                "AP =" & AP
            Dim strRadiado As DataRow() = _ruidoradiado.Tables(1).Select(Seleccion, "AP DESC")
            If strRadiado.Length > 0 Then
                Return strRadiado(strRadiado.Length - 1)
            Else
                Dim strRadiadoAPMin As DataRow() = _ruidoradiado.Tables _
                        (1).Select("modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "diametro =" & diametro & " AND " +
                        "VZU =" & Vzu & " AND " +
                        "AP <" & AP, "AP DESC")
                Dim strRadiadoAPMax As DataRow() = _ruidoradiado.Tables _
                        (1).Select("modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "diametro =" & diametro & " AND " +
                        "VZU =" & Vzu & " AND " +
                        "AP >" & AP, "AP ASC")
                If strRadiadoAPMin.Length = 0 Or strRadiadoAPMax.Length = 0 Then
                    Return Nothing
                Else
                    Return InterAp(lineaAct, strRadiadoAPMin(0), strRadiadoAPMax(0))
                End If
            End If
        End Function
        ''' <summary>
        ''' Lower VZU bracket taken from the radiated table, so for the same candidate it can differ
        ''' from the flow search's bracket.
        ''' </summary>
        Private Function VzuMinRa(Modelo As String, Forma As String, diametro As Integer, Vzu As Integer) As Integer
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                                   "' AND " +
                                   "forma ='" & Forma & "' AND " +
                                   "diametro =" & diametro & " AND " +
                                   "VZU <=" & Vzu
            Dim strRadiado As DataRow() = _ruidoradiado.Tables(1).Select(Seleccion, "VZU DESC")
            If strRadiado.Length > 0 Then
                Return strRadiado(0)("VZU")
            Else
                Return 0
            End If
        End Function
        ''' <summary>
        ''' Upper VZU bracket from the radiated table, or 0 when none is found.
        ''' </summary>
        Private Function VzuMaxRa(Modelo As String, Forma As String, diametro As Integer, Vzu As Integer) As Integer
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "diametro =" & diametro & " AND " +
                        "VZU >=" & Vzu
            Dim strRadiado As DataRow() = _ruidoradiado.Tables(1).Select(Seleccion, "VZU ASC")

            If strRadiado.Length > 0 Then
                Return strRadiado(0)("VZU")
            Else
                Return 0
            End If
        End Function
        ''' <summary>
        ''' Reports the smallest and largest tabulated VZU in the flow table for a model and shape,
        ''' optionally limited by diameter. The array has three entries (0 to 2); only the first two
        ''' are filled, and the third stays 0.
        ''' </summary>
        Public Function SacaVzusR(ByVal modelo As String, ByVal forma As String, ByVal d As Integer, Optional ByVal cd As String = "") As Integer() Implements IVRAOLD.SacaVzusR
            Dim limitesVzus(2) As Integer
            Dim Seleccion As String
            ' cd is a comparison prefix completed with "=": "" gives =, "<" gives <=, ">" gives
            ' >=, and "=" stays =. Any other text gets = appended as well.
            If cd <> "=" Then cd = cd & "="
            Seleccion = "modelo ='" + modelo + "' AND " +
                        "forma ='" & forma & "'"
            ' d 0 means every diameter. Example: d 200 with cd "<" adds " AND DIAMETRO <=200".
            If d <> 0 Then Seleccion = Seleccion & " AND DIAMETRO " & cd & d
            ' Min and max are taken over all AP values. With no matching rows Compute returns
            ' DBNull and CInt raises an exception, so callers need a model and shape that exist in
            ' the flow table.
            limitesVzus(0) = CInt(_ruidoflujo.Tables(1).Compute("min(VZU)", Seleccion))
            limitesVzus(1) = CInt(_ruidoflujo.Tables(1).Compute("max(VZU)", Seleccion))
            Return limitesVzus
        End Function
        ''' <summary>
        ''' Converts a VK range into a VZU range for PPs entries of model VRA: the smallest
        ''' catalogue area goes with VsMin and the largest with VsMax. Returns two entries. d and cd
        ''' restrict the diameter as in SacaVzusR.
        ''' </summary>
        Public Function SacaVzusPPS(ByVal VsMin As Double, ByVal VsMax As Double, ByVal d As Integer, Optional ByVal cd As String = "") As Integer() Implements IVRAOLD.SacaVzusPPS
            Dim limitesVzus(1) As Integer
            Dim Seleccion As String
            Dim areaMin, areaMax As Double
            If cd <> "=" Then cd = cd & "="
            ' Example: d 110 with cd "" gives "rc_modelo ='VRA' AND rc_forma ='PPs'  AND
            ' rc_diametro =110"; d 0 leaves only model and shape.
            Seleccion = String.Format("rc_modelo ='VRA' AND rc_forma ='PPs' {0}", If(d <> 0, String.Format(" AND rc_diametro {0}{1}", cd, d), ""))
            areaMin = CDbl(_reguladores.Tables(1).Compute("min(rc_ajustearea)", Seleccion))
            areaMax = CDbl(_reguladores.Tables(1).Compute("max(rc_ajustearea)", Seleccion))
            ' The areas are multiplied by 1,000,000 before VVarea, as in the PPs branch of UnaVra.
            limitesVzus(0) = CalGen.VVarea(areaMin * 1000 * 1000, VsMin, 0)
            limitesVzus(1) = CalGen.VVarea(areaMax * 1000 * 1000, VsMax, 0)
            Return limitesVzus
        End Function
        ''' <summary>
        ''' Flow spectrum for a square candidate at its VK (or VK_bis) and AP, searched only among
        ''' the 1000 by 1000 rows. It falls back to the nearest tabulated VK below and above, each
        ''' resolved at this AP, and interpolates on log VK. It returns Nothing when a bracket is
        ''' missing.
        ''' </summary>
        Private Function BuscaCuadraFlujo(ByVal lineaAct As DataRow, Optional ByVal bis As Boolean = False) As DataRow
            Dim modelo As String = lineaAct("MODELO")
            Dim forma As String = lineaAct("FORMA")
            ' Fixed reference size; the actual B and H enter later through atenuaFrArea in the
            ' builders.
            Dim Base As String = 1000
            Dim Altura As String = 1000
            ' DataTable filter expressions need a point as the decimal separator, so VK is turned
            ' into text and any comma is replaced. The same string goes to the bracket lookups.
            ' The final Double.Parse reads that point-decimal text with the invariant culture.
            Dim vk As String = If(Not bis, Replace(CStr(lineaAct("VK")), ",", "."), Replace(CStr(lineaAct("VK_bis")), ",", "."))
            Dim AP As Integer = lineaAct("AP")
            Dim Seleccion As String
            ' Example filter: modelo ='VRA' AND forma ='Q' AND Base = 1000 AND Altura =1000 AND VK
            ' =3.5 AND AP =100.
            Seleccion = "modelo ='" + modelo +
                        "' AND " +
                        "forma ='" & forma & "' AND " +
                        "Base = " & Base & " AND " +
                        "Altura =" & Altura & " AND " +
                        "VK =" & vk & " AND " +
                        "AP =" & AP
            Dim filasencontradas As DataRow() = _ruidoflujo.Tables(1).Select(Seleccion)
            If filasencontradas.Length > 0 Then
                Return filasencontradas(0)
            Else
                ' VkMinQ returns the largest tabulated VK at or below the requested one as text,
                ' or "0" when there is none, in which case only a row at VK 0 could match.
                Dim vkFlujoMin As DataRow = BuscaCuadraFlujoLimites(lineaAct, modelo, forma, Base, Altura, VkMinQ(modelo, forma, Base, Altura, vk), AP)
                If vkFlujoMin Is Nothing Then Return Nothing
                Dim vkFlujoMax As DataRow = BuscaCuadraFlujoLimites(lineaAct, modelo, forma, Base, Altura, VkMaxQ(modelo, forma, Base, Altura, vk), AP)
                If vkFlujoMax Is Nothing Then Return Nothing
                ' Same equal-bracket shortcut as for round shapes, here for a VK that is tabulated
                ' only at other AP values.
                If (vkFlujoMin("VK") = vkFlujoMax("VK") And
                    vkFlujoMin("VZU") = vkFlujoMax("VZU")) = True Then
                    Return vkFlujoMin
                Else
                    Return InterVs(Double.Parse(vk, System.Globalization.CultureInfo.InvariantCulture), vkFlujoMin, vkFlujoMax)
                End If
            End If
        End Function
        ''' <summary>
        ''' Resolves one tabulated VK at the requested AP, as BuscaRedondoFlujoLimites does for VZU.
        ''' </summary>
        Private Function BuscaCuadraFlujoLimites(ByVal lineaAct As DataRow, ByVal Modelo As String, ByVal Forma As String, ByVal b As Integer, ByVal h As Integer, ByVal vk As String, ByVal AP As Integer) As DataRow
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                "' AND " +
                "forma ='" & Forma & "' AND " +
                "Base = " & b & " AND " +
                "Altura =" & h & " AND " +
                "VK =" & vk & " AND " +
                "AP =" & AP
            Dim strFlujo As DataRow() = _ruidoflujo.Tables(1).Select(Seleccion, "AP DESC")
            If strFlujo.Length > 0 Then
                Return strFlujo(strFlujo.Length - 1)
            Else
                Dim strFlujoAPMin As DataRow() = _ruidoflujo.Tables _
                        (1).Select("modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "Base = " & b & " AND " +
                        "Altura =" & h & " AND " +
                        "VK =" & vk & " AND " +
                        "AP <" & AP, "AP DESC")
                Dim strFlujoAPMax As DataRow() = _ruidoflujo.Tables _
                        (1).Select("modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "Base = " & b & " AND " +
                        "Altura =" & h & " AND " +
                        "VK =" & vk & " AND " +
                        "AP >" & AP, "AP ASC")
                If strFlujoAPMin.Length = 0 Or strFlujoAPMax.Length = 0 Then
                    Return Nothing
                Else
                    Return InterAp(lineaAct, strFlujoAPMin(0), strFlujoAPMax(0))
                End If
            End If
        End Function
        ''' <summary>
        ''' Returns the VK bracket as text because it is spliced straight into the next filter
        ''' string.
        ''' </summary>
        Private Function VkMinQ(ByVal Modelo As String, ByVal Forma As String, ByVal b As Integer, ByVal h As Integer, ByVal vk As String) As String
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "Base = " & b & " AND " +
                        "Altura =" & h & " AND " +
                        "VK <=" & vk
            Dim strFlujo As DataRow() = _ruidoflujo.Tables(1).Select(Seleccion, "VK DESC")
            If strFlujo.Length > 0 Then
                Return strFlujo(0)("VK").ToString
            Else
                Return "0"
            End If
        End Function

        ''' <summary>
        ''' Upper VK bracket as text: the smallest tabulated VK at or above the requested one, or
        ''' "0" when there is none.
        ''' </summary>
        Private Function VkMaxQ(ByVal Modelo As String, ByVal Forma As String, ByVal b As Integer, ByVal h As Integer, ByVal vk As String) As String
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "Base = " & b & " AND " +
                        "Altura =" & h & " AND " +
                        "VK >=" & vk
            Dim strFlujo As DataRow() = _ruidoflujo.Tables(1).Select(Seleccion, "VK ASC")
            If strFlujo.Length > 0 Then
                Return strFlujo(0)("VK").ToString
            Else
                Return "0"
            End If
        End Function
        ''' <summary>
        ''' Radiated counterpart of BuscaCuadraFlujo, reading _ruidoradiado with the same reference
        ''' size, the same fallbacks and the same log-VK interpolation.
        ''' </summary>
        Private Function BuscaCuadraRadiado(ByVal lineaAct As DataRow, Optional ByVal bis As Boolean = False) As DataRow
            Dim modelo As String = lineaAct("MODELO")
            Dim forma As String = lineaAct("FORMA")
            Dim Base As String = 1000
            Dim Altura As String = 1000
            Dim vk As String = If(Not bis, Replace(CStr(lineaAct("VK")), ",", "."), Replace(CStr(lineaAct("VK_bis")), ",", "."))
            Dim AP As Integer = lineaAct("AP")
            Dim Seleccion As String
            Seleccion = "modelo ='" + modelo +
                        "' AND " +
                        "forma ='" & forma & "' AND " +
                        "Base =" & Base & "AND " +
                        "Altura = " & Altura & " AND " +
                        "VK =" & vk & " AND " +
                        "AP =" & AP
            Dim filasencontradas As DataRow() = _ruidoradiado.Tables(1).Select(Seleccion)
            If filasencontradas.Length > 0 Then
                Return filasencontradas(0)
            Else
                Dim vkRadiadoMin As DataRow = BuscaCuadraRadiadoLimites(lineaAct, modelo, forma, Base, Altura, VkMinRaQ(modelo, forma, Base, Altura, vk), AP)
                If vkRadiadoMin Is Nothing Then Return Nothing
                Dim vkRadiadoMax As DataRow = BuscaCuadraRadiadoLimites(lineaAct, modelo, forma, Base, Altura, VkMaxRaQ(modelo, forma, Base, Altura, vk), AP)
                If vkRadiadoMax Is Nothing Then Return Nothing
                If (vkRadiadoMin("VK") = vkRadiadoMax("VK") And
                    vkRadiadoMin("VZU") = vkRadiadoMax("VZU")) = True Then
                    Return vkRadiadoMin
                Else
                    Return InterVs(Double.Parse(vk, System.Globalization.CultureInfo.InvariantCulture), vkRadiadoMin, vkRadiadoMax)
                End If
            End If
        End Function

        ''' <summary>
        ''' Radiated counterpart of BuscaCuadraFlujoLimites.
        ''' </summary>
        Private Function BuscaCuadraRadiadoLimites(ByVal lineaAct As DataRow, ByVal Modelo As String, ByVal Forma As String, ByVal b As Integer, ByVal h As Integer, ByVal vk As String, ByVal AP As Integer) As DataRow
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                "' AND " +
                "forma ='" & Forma & "' AND " +
                "Base =" & b & "AND " +
                "Altura = " & h & " AND " +
                "VK =" & vk & " AND " +
                "AP =" & AP
            Dim strRadiado As DataRow() = _ruidoradiado.Tables(1).Select(Seleccion, "AP DESC")
            If strRadiado.Length > 0 Then
                Return strRadiado(strRadiado.Length - 1)
            Else
                Dim strRadiadoAPMin As DataRow() = _ruidoradiado.Tables _
                        (1).Select("modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "Base =" & b & "AND " +
                        "Altura = " & h & " AND " +
                        "VK =" & vk & " AND " +
                        "AP <" & AP, "AP DESC")
                Dim strRadiadoAPMax As DataRow() = _ruidoradiado.Tables _
                        (1).Select("modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "Base =" & b & "AND " +
                        "Altura = " & h & " AND " +
                        "VK =" & vk & " AND " +
                        "AP >" & AP, "AP ASC")
                If strRadiadoAPMin.Length = 0 Or strRadiadoAPMax.Length = 0 Then
                    Return Nothing
                Else
                    Return InterAp(lineaAct, strRadiadoAPMin(0), strRadiadoAPMax(0))
                End If
            End If
        End Function
        ''' <summary>
        ''' Lower VK bracket from the radiated table, returned as text.
        ''' </summary>
        Private Function VkMinRaQ(ByVal Modelo As String, ByVal Forma As String, ByVal b As Integer, ByVal h As Integer, ByVal vk As String) As String
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "Base =" & b & "AND " +
                        "Altura = " & h & " AND " +
                        "VK <=" & vk
            Dim strRadiado As DataRow() = _ruidoradiado.Tables(1).Select(Seleccion, "VK DESC")
            If strRadiado.Length > 0 Then
                Return strRadiado(0)("VK").ToString
            Else
                Return "0"
            End If
        End Function
        ''' <summary>
        ''' Upper VK bracket from the radiated table, returned as text.
        ''' </summary>
        Private Function VkMaxRaQ(ByVal Modelo As String, ByVal Forma As String, ByVal b As Integer, ByVal h As Integer, ByVal vk As String) As String
            Dim Seleccion As String
            Seleccion = "modelo ='" + Modelo +
                        "' AND " +
                        "forma ='" & Forma & "' AND " +
                        "Base =" & b & "AND " +
                        "Altura = " & h & " AND " +
                        "VK >=" & vk
            Dim strRadiado As DataRow() = _ruidoradiado.Tables(1).Select(Seleccion, "VK ASC")
            If strRadiado.Length > 0 Then
                Return strRadiado(0)("VK").ToString
            Else
                Return "0"
            End If
        End Function
        ''' <summary>
        ''' Builds one spectrum for the requested AP from the rows just below and above it. Each
        ''' band and LWA is interpolated with log AP as the position. VK and VZU are copied from the
        ''' lower row, which lets the VZU and VK searches compare two resolved brackets.
        ''' </summary>
        Private Function InterAp(ByVal linAc As DataRow, ByVal linIn As DataRow, ByVal linSu As DataRow) As DataRow
            ' A fresh table per call holds the single result row; its column names match those the
            ' builders and the bracket comparisons read.
            Dim dt As DataTable = New DataTable()
            With dt
                .Columns.Add("VK", GetType(Double))
                .Columns.Add("VZU", GetType(Integer))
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
            dt.AcceptChanges()
            Dim linea As DataRow = dt.NewRow
            linea("VK") = CDbl(linIn("VK"))
            linea("VZU") = CDbl(linIn("VZU"))
            linea("Ap") = CDbl(linAc("AP"))
            ' The positions are natural logs: AP 150 between 100 and 200 passes ln 150 ≈ 5.01,
            ' with bounds ln 100 ≈ 4.61 and ln 200 ≈ 5.30. The band columns are integers, so each
            ' result is stored as a whole number.
            linea("f63") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("f63")), CDbl(linSu("f63")), 0)
            linea("f125") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("f125")), CDbl(linSu("f125")), 0)
            linea("f250") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("f250")), CDbl(linSu("f250")), 0)
            linea("f500") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("f500")), CDbl(linSu("f500")), 0)
            linea("f1000") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("f1000")), CDbl(linSu("f1000")), 0)
            linea("f2000") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("f2000")), CDbl(linSu("f2000")), 0)
            linea("f4000") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("f4000")), CDbl(linSu("f4000")), 0)
            linea("f8000") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("f8000")), CDbl(linSu("f8000")), 0)
            linea("LWA") = CalGen.interpolar(Log(CDbl(linAc("AP"))), Log(CDbl(linIn("AP"))), Log(CDbl(linSu("AP"))), CDbl(linIn("LWA")), CDbl(linSu("LWA")), 0)
            ' Adding the row attaches it to the local table, and the returned row is then read
            ' like any other table row.
            dt.Rows.Add(linea)

            Return linea
        End Function
        ''' <summary>
        ''' Interpolates a spectrum between two VZU brackets with log VZU as the position: VZU 500
        ''' between 400 and 600 passes ln 500 ≈ 6.21, with bounds ≈ 5.99 and ≈ 6.40. The result
        ''' carries only the bands and LWA.
        ''' </summary>
        Private Function InterVzu(ByVal miVZU As Integer, ByVal linIn As DataRow, ByVal linSu As DataRow) As DataRow
            Dim dt As DataTable = New DataTable()
            With dt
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
            dt.AcceptChanges()
            Dim linea As DataRow = dt.NewRow
            linea("f63") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("f63")), CDbl(linSu("f63")), 0)
            linea("f125") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("f125")), CDbl(linSu("f125")), 0)
            linea("f250") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("f250")), CDbl(linSu("f250")), 0)
            linea("f500") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("f500")), CDbl(linSu("f500")), 0)
            linea("f1000") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("f1000")), CDbl(linSu("f1000")), 0)
            linea("f2000") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("f2000")), CDbl(linSu("f2000")), 0)
            linea("f4000") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("f4000")), CDbl(linSu("f4000")), 0)
            linea("f8000") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("f8000")), CDbl(linSu("f8000")), 0)
            linea("LWA") = CalGen.interpolar(Log(CDbl(miVZU)), Log(CDbl(linIn("VZU"))), Log(CDbl(linSu("VZU"))), CDbl(linIn("LWA")), CDbl(linSu("LWA")), 0)
            dt.Rows.Add(linea)
            Return linea
        End Function
        ''' <summary>
        ''' Works like InterVzu but on log VK: VK 3.5 between 3 and 4 passes ln 3.5 ≈ 1.25, with
        ''' bounds ≈ 1.10 and ≈ 1.39.
        ''' </summary>
        Private Function InterVs(ByVal miVk As Double, ByVal linIn As DataRow, ByVal linSu As DataRow) As DataRow
            Dim dt As DataTable = New DataTable()
            With dt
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
            dt.AcceptChanges()
            Dim linea As DataRow = dt.NewRow
            linea("f63") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("f63")), CDbl(linSu("f63")), 0)
            linea("f125") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("f125")), CDbl(linSu("f125")), 0)
            linea("f250") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("f250")), CDbl(linSu("f250")), 0)
            linea("f500") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("f500")), CDbl(linSu("f500")), 0)
            linea("f1000") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("f1000")), CDbl(linSu("f1000")), 0)
            linea("f2000") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("f2000")), CDbl(linSu("f2000")), 0)
            linea("f4000") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("f4000")), CDbl(linSu("f4000")), 0)
            linea("f8000") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("f8000")), CDbl(linSu("f8000")), 0)
            linea("LWA") = CalGen.interpolar(Log(miVk), Log(CDbl(linIn("VK"))), Log(CDbl(linSu("VK"))), CDbl(linIn("LWA")), CDbl(linSu("LWA")), 0)
            dt.Rows.Add(linea)
            Return linea
        End Function
        ''' <summary>
        ''' For motors "0" and "1", fills the r columns and raises _miRegula when the upper working
        ''' point is a small percentage of the nominal VZU. Rows of other motors are left unchanged.
        ''' </summary>
        Private Sub Regulacion(ByVal l As DataRow)
            If _miMotor = "0" Or _miMotor = "1" Then
                ' Single-point rows use VZU as the minimum and VZUmax as the maximum, so rTPmax is
                ' TpRel(VZUmax, VZUmax), which is 100 for any non-zero VZUmax. Only rows with a
                ' VZU_bis can therefore fall below the thresholds.
                If l("VZU_bis") = 0 Then
                    l("rVZUmin") = l("VZU")
                    l("rVZUmax") = l("VZUmax")
                Else
                    l("rVZUmin") = l("VZU_bis")
                    l("rVZUmax") = l("VZU")
                End If
                ' The nominal VZU is the upper end of the VZU range that the VK limits allow for
                ' this candidate.
                l("rVZUnom") = l("VZUmax")
                ' Example: VZU_bis 150, VZU 180 and VZUmax 1000 give rTPmin 15 and rTPmax 18; with
                ' motor "0" that is below 20 and raises the flag.
                l("rTPmin") = TpRel(l("rVZUmin"), l("rVZUnom"))
                l("rTPmax") = TpRel(l("rVZUmax"), l("rVZUnom"))
                ' Once set, _miRegula stays True until the next Iniciame. One model below the
                ' threshold is enough to set it.
                If _miMotor = "0" AndAlso l("rTPmax") < 20 Then
                    _miRegula = True
                End If
                ' Motor "1" uses the higher threshold: rTPmax 25 raises the flag for motor "1" but
                ' not for motor "0".
                If _miMotor = "1" AndAlso l("rTPmax") < 30 Then
                    _miRegula = True
                End If
            End If
        End Sub
        ''' <summary>
        ''' Percentage of the nominal value, rounded to a whole number: 333 of 1000 gives 33.
        ''' Math.Round rounds halves to even, so 125 of 1000 (12.5) gives 12.
        ''' </summary>
        Private Function TpRel(ByVal Vzu As Integer, ByVal qnenn As Integer) As Integer
            Return Math.Round(Math.Round((((Vzu * 100) / qnenn)), 0))
        End Function
        ''' <summary>
        ''' Code string from shape, construction, model, motor and size. Examples: R STANDARD, model
        ''' VRA, motor "0", D 315 gives "VRA-E ø 315mm"; Q SMART 300 by 200 gives "VRA-E-Q-Smart®
        ''' BxH 300x200mm"; PPs D 110 gives "VRA-R-E-PPs-ø 110mm". A Q row whose construction is
        ''' neither STANDARD nor SMART gets only the suffixes.
        ''' </summary>
        Public Function CreaCodigo(ByVal l As DataRow) As String Implements IVRAOLD.CreaCodigo
            Dim Codigo As String = ""
            ' AndAlso binds tighter than Or, so this reads as: shape R with any construction but
            ' SMART, or shape Q with STANDARD construction.
            If l("FORMA").ToString.Trim = "R" AndAlso l("CONSTRUCCION") <> "SMART" Or l("FORMA").ToString.Trim = "Q" AndAlso l("CONSTRUCCION") = "STANDARD" Then
                ' Only motor "2" gives P; any other value, including an empty one, gives E.
                Codigo = Codigo & l("MODELO").ToString.Trim & "-" & If(l("MOTOR").ToString = "2", "P", "E")
                Codigo = Codigo & If(l("FORMA").ToString.Trim = "R", " ø " & l("D").ToString.Trim, " BxH " & l("B").ToString.Trim & "x" & l("H").ToString.Trim) & "mm"
            ElseIf l("FORMA").ToString.Trim = "Q" AndAlso l("CONSTRUCCION") = "SMART" Then
                Codigo = Codigo & "VRA-E-Q-Smart® BxH " & l("B").ToString.Trim & "x" & l("H").ToString.Trim & "mm"
            ElseIf l("FORMA").ToString.Trim = "R" AndAlso l("CONSTRUCCION") = "SMART" Then
                Codigo = Codigo & "VRA-Smart® ø " & l("D").ToString.Trim & "mm"
            ElseIf l("FORMA").ToString.Trim = "PPs" Then
                Codigo = Codigo & "VRA-R-E-PPs"
                Codigo = Codigo & "-ø " & l("D").ToString.Trim & "mm"
            End If
            ' The DS and ZSQ marks are appended in that order when non-empty, so the R example
            ' with both options becomes "VRA-E ø 315mm -DS -ZSQ".
            Codigo = Codigo & If(l("DS").ToString.Trim <> "", " -" & l("DS").ToString.Trim, "") &
                If(l("ZSQ").ToString.Trim <> "", " -" & l("ZSQ").ToString.Trim, "")
            Return Codigo
        End Function
        ''' <summary>
        ''' Builds a multi-line description: a first line with the FABRICA text and the code prefix
        ''' without size, then, per shape, the size, area, motor text, constant or variable flow,
        ''' air direction and options. Shapes other than R, PPs and Q get only the first line.
        ''' </summary>
        Public Function sacaTexto(ByVal l As DataRow) As String Implements IVRAOLD.sacaTexto
            Dim Texto As String = ""
            Dim Codigo As String = ""

            ' Same shape and construction test as in CreaCodigo.
            If l("FORMA").ToString.Trim = "R" AndAlso l("CONSTRUCCION") <> "SMART" Or l("FORMA").ToString.Trim = "Q" AndAlso l("CONSTRUCCION") = "STANDARD" Then
                Codigo = Codigo & l("MODELO").ToString.Trim & "-" & If(l("MOTOR").ToString = "2", "P", "E")
            ElseIf l("FORMA").ToString.Trim = "Q" AndAlso l("CONSTRUCCION") = "SMART" Then
                Codigo = Codigo & "VRA-E-Q-Smart®"
            ElseIf l("FORMA").ToString.Trim = "R" AndAlso l("CONSTRUCCION") = "SMART" Then
                Codigo = Codigo & "VRA-Smart®"
            ElseIf l("FORMA").ToString.Trim = "PPs" Then
                Codigo = Codigo & "VRA-R-E-PPs"
            End If
            ' busTexto returns Nothing when the text is missing. That concatenates as empty, so
            ' the line then starts with a space.
            Texto = Texto & String.Format("{0} {1}{2}", busTexto("FABRICA", "--"), Codigo, vbNewLine)
            Select Case l("FORMA")
                Case "R"
                    Texto = Texto & "NW= " & l("D").ToString & vbNewLine & busTexto("AREA", "--") & "= " & l("AREA").ToString & "m²" & vbNewLine
                    Texto = Texto & l("MOTORTEXTO").ToString & vbNewLine
                    ' VZU_bis 0 marks a single-point row and picks the CONSTANTE text; a row with
                    ' a second point picks VARIABLE.
                    Texto = Texto & busTexto("CAUDALREG", "--") & " " & busTexto(If(l("VZU_bis").ToString = 0, "CONSTANTE", "VARIABLE"), "--") & vbNewLine
                    Texto = Texto & busTexto(If(l("Aire") = "Z", "IMPULSION", "RETORNO"), "--") & vbNewLine
                    Texto = Texto & l("DS").ToString & vbNewLine
                Case "PPs"
                    Texto = Texto & "NW= " & l("D").ToString & vbNewLine
                    Texto = Texto & l("MOTORTEXTO").ToString & vbNewLine
                    Texto = Texto & busTexto("CAUDALREG", "--") & " " & busTexto(If(l("VZU_bis").ToString = 0, "CONSTANTE", "VARIABLE"), "--") & vbNewLine
                    Texto = Texto & busTexto(If(l("Aire") = "Z", "IMPULSION", "RETORNO"), "--") & vbNewLine
                    Texto = Texto & l("DS").ToString & vbNewLine

                Case "Q"
                    Texto = Texto & "BxH = " & l("B").ToString & "x" & l("H").ToString & " mm." & vbNewLine & busTexto("AREA", "--") & "= " & l("AREA").ToString & "m²" & vbNewLine
                    Texto = Texto & l("MOTORTEXTO").ToString & vbNewLine
                    Texto = Texto & busTexto("CAUDALREG", "--") & " " & busTexto(If(l("VZU_bis").ToString = 0, "CONSTANTE", "VARIABLE"), "--") & vbNewLine
                    Texto = Texto & busTexto(If(l("Aire") = "Z", "IMPULSION", "RETORNO"), "--") & vbNewLine
                    ' Only shape Q shows the ZSQ mark, on the same line as DS.
                    Texto = Texto & l("DS").ToString & " " & l("ZSQ").ToString & vbNewLine

            End Select
            Return Texto
        End Function
        ''' <summary>
        ''' Looks up one text by var and opc. Exactly one matching row is required; zero or several
        ''' matches give Nothing.
        ''' </summary>
        Private Function busTexto(ByVal var As String, Optional ByVal opc As String = "--") As String
            Dim filastexto As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            Return If(filastexto.Length = 1, filastexto(0)("texto"), Nothing)
        End Function

        ''' <summary>
        ''' Copies every column of a kept row into a new objVRAOLD and appends it to _listVra.
        ''' </summary>
        Private Sub RowToObject(ByVal l As DataRow)
            Try
                Dim vra As New objVRAOLD
                vra.MODELO = l("MODELO")
                vra.FORMA = l("FORMA")
                vra.CONSTRUCCION = l("CONSTRUCCION")
                vra.JK = If(IsDBNull(l("jk")), "", l("jk"))
                vra.D = If(IsDBNull(l("D")), 0, l("D"))
                vra.B = If(IsDBNull(l("B")), 0, l("B"))
                vra.H = If(IsDBNull(l("H")), 0, l("H"))
                vra.AREA = l("AREA")
                vra.VZU = l("VZU")
                vra.VZU_bis = l("VZU_bis")
                vra.AP = l("AP")
                vra.VK = l("VK")
                vra.VK_bis = l("VK_bis")
                vra.VZUmin = l("VZUmin")
                vra.VZUmax = l("VZUmax")

                vra.F63str = l("F63str")
                vra.F125str = l("F125str")
                vra.F250str = l("F250str")
                vra.F500str = l("F500str")
                vra.F1000str = l("F1000str")
                vra.F2000str = l("F2000str")
                vra.F4000str = l("F4000str")
                vra.F8000str = l("F8000str")
                vra.LWAst = l("LWAst")

                vra.F63str_bis = l("F63str_bis")
                vra.F125str_bis = l("F125str_bis")
                vra.F250str_bis = l("F250str_bis")
                vra.F500str_bis = l("F500str_bis")
                vra.F1000str_bis = l("F1000str_bis")
                vra.F2000str_bis = l("F2000str_bis")
                vra.F4000str_bis = l("F4000str_bis")
                vra.F8000str_bis = l("F8000str_bis")
                vra.LWAst_bis = l("LWAst_bis")

                vra.F63ab = l("F63ab")
                vra.F125ab = l("F125ab")
                vra.F250ab = l("F250ab")
                vra.F500ab = l("F500ab")
                vra.F1000ab = l("F1000ab")
                vra.F2000ab = l("F2000ab")
                vra.F4000ab = l("F4000ab")
                vra.F8000ab = l("F8000ab")
                vra.LWAab = l("LWAab")

                vra.F63ab_bis = l("F63ab_bis")
                vra.F125ab_bis = l("F125ab_bis")
                vra.F250ab_bis = l("F250ab_bis")
                vra.F500ab_bis = l("F500ab_bis")
                vra.F1000ab_bis = l("F1000ab_bis")
                vra.F2000ab_bis = l("F2000ab_bis")
                vra.F4000ab_bis = l("F4000ab_bis")
                vra.F8000ab_bis = l("F8000ab_bis")
                vra.LWAab_bis = l("LWAab_bis")

                vra.CODIGO = l("CODIGO")
                vra.TEXTO = l("TEXTO")
                vra.PRECIO = l("PRECIO")
                vra.PG = l("PG")
                vra.DLLVERSION = l("DLLVERSION")
                vra.AIRE = l("AIRE")
                vra.ZSQ = l("ZSQ")
                vra.DS = l("DS")
                vra.FDS = l("FDS")
                vra.MOTOR = l("MOTOR")
                vra.MOTORTEXTO = l("MOTORTEXTO")
                vra.rVZUnom = l("rVZUnom")
                vra.rVZUmin = l("rVZUmin")
                vra.rVZUmax = l("rVZUmax")
                vra.rTPmin = l("rTPmin")
                vra.rTPmax = l("rTPmax")

                ' Reached only when every copy above succeeded. An exception skips this object,
                ' while the row stays in _dtModelos and _miConteo has already counted it, so
                ' GetVra can be shorter than Contador.
                _listVra.Add(vra)
            Catch ex As Exception
                'se salta uno
            End Try

        End Sub
#End Region

    End Class
End Namespace
