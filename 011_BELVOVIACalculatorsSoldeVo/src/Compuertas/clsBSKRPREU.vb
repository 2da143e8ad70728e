Imports BELVOVIA.Calculators.SoldeVo.calculo
Imports BELVOVIA.Calculators.SoldeVo.datos
Imports BELVOVIA.Calculators.Extensions

Namespace Compuertas
    Public Class clsBSKRPREU
        Implements IBSKRPREU
        '----------------------------------------------------------------------------------------------------------------------------------------------
        Protected calGen As New calculo.clsGeneral
        ''' <summary>
        ''' Supplies the models, coefficients and texts tables that the constructor, Iniciame and
        ''' Idioma read.
        ''' </summary>
        Protected SLdata As New datos.clsDatosBK
        '
        Private listFrs As List(Of Frs)
        ''' <summary>
        ''' Holds the model rows that match the current NW, L, EJECUTA and ACTUADOR filter. Iniciame
        ''' refills it each time and misModelos reads it.
        ''' </summary>
        Private dtPatron As DataTable
        ''' <summary>
        ''' Holds the result rows with the column layout from creaModelos. nuevalinea prepares each
        ''' row, and unaBK adds it only after lineaValida accepts it.
        ''' </summary>
        Private dtModelos As DataTable
        ''' <summary>
        ''' Loaded once in the constructor. Only its Tables(1) is read, as the source that
        ''' llenaPatron filters.
        ''' </summary>
        Private Compuertas As New DataSet
        ''' <summary>
        ''' Replaced with the loaded coefficient set in Iniciame. buscaCoeBK reads its Tables(1), so
        ''' misModelos depends on Iniciame having run first.
        ''' </summary>
        Protected Coef As New DataSet
        ''' <summary>
        ''' Gets one object per row added to dtModelos, in the same order, built by RowToObject.
        ''' </summary>
        Private listBSKRPREU As List(Of objBSKRPREU)
        '
        Private miConteo As Integer
        Private miTotal As Integer
        Private miMensaje As String
        ''' <summary>
        ''' Set by unaBK when any computed row has VS above 10, even a row that lineaValida later
        ''' rejects. It is cleared at the start of each misModelos.
        ''' </summary>
        Private miVsOut As Boolean
        '
        Private miModelo As String
        Private miLongitud As Integer
        Private miDiametro As Integer
        Private miDiametroX As Integer
        '
        Private miVzu As Integer
        Private miVs As Double
        Private miAP As Double
        Private miLwa As Double
        '
        Private miEJECUTA As String
        Private miACTUADOR As String
        Private miASG As String
        '
        Private todos As Boolean = False
        '
        Private limVzu() As Double
        Private limVs() As Double
        Private limAP() As Double
        Private limLwa() As Double

        '
#Region "PARAMETROS"

        Private _textos As New DataTable
        ''' <summary>
        ''' _lengua starts at the first entry, "EN", until Idioma is set.
        ''' </summary>
        Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL"})
        Private _lengua As String = lengList.First
        ''' <summary>
        ''' Dash-separated code that nuevalinea splits into twelve parts for the x columns. It must
        ''' be set, with at least twelve parts, before misModelos.
        ''' </summary>
        Protected _xCodigo As String
        ''' <summary>
        ''' The {lower, upper} VS pair that VzuLim passes to VVarea for the lower and upper VZU
        ''' bounds.
        ''' </summary>
        Private _VsLim As Double() = {2, 15}
        Private _AptLim As Integer() = {0, 200}
        Private _LwaLim As Integer() = {10, 75}
#Region "Idioma"
        ''' <summary>
        ''' Permite cambiar el idioma de los campos
        ''' </summary>
        ''' <remarks>Lista de idiomas disponible -> lengList{}</remarks>
#End Region
        Public WriteOnly Property Idioma As String Implements IBSKRPREU.Idioma
            Set(ByVal value As String)
                _lengua = value
                ' Falls back to the "EN" texts when the chosen language returns no rows. The query
                ' runs once for the count test and again to take the chosen table.
                _textos = If(SLdata.sacaTextosBSKRPREU(_lengua).Rows.Count = 0, SLdata.sacaTextosBSKRPREU("EN"), SLdata.sacaTextosBSKRPREU(_lengua))
            End Set
        End Property
        WriteOnly Property NuevoCodigo() As String Implements IBSKRPREU.NuevoCodigo
            Set(ByVal Codigo As String)
                _xCodigo = Codigo
            End Set
        End Property
        ReadOnly Property VsOut() As Boolean Implements IBSKRPREU.VsOut
            Get
                Return miVsOut
            End Get
        End Property
        ReadOnly Property Mensaje() As String Implements IBSKRPREU.Mensaje
            Get
                Return miMensaje
            End Get
        End Property
        ReadOnly Property Contador() As Integer Implements IBSKRPREU.Contador
            Get
                Return miConteo
            End Get
        End Property
        ReadOnly Property Total() As Integer Implements IBSKRPREU.Total
            Get
                Return miTotal
            End Get
        End Property
        WriteOnly Property Modelo() As String Implements IBSKRPREU.Modelo
            Set(ByVal Modelo As String)
                miModelo = Modelo
            End Set
        End Property
        WriteOnly Property DiametroX() As Integer Implements IBSKRPREU.DiametroX
            Set(ByVal valor As Integer)
                miDiametroX = valor
            End Set
        End Property
        WriteOnly Property Diametro() As Integer Implements IBSKRPREU.Diametro
            Set(ByVal valor As Integer)
                miDiametro = valor
            End Set
        End Property
        WriteOnly Property Longitud() As Integer Implements IBSKRPREU.Longitud
            Set(ByVal Longitud As Integer)
                miLongitud = Longitud
            End Set
        End Property
        WriteOnly Property VZU() As Integer Implements IBSKRPREU.VZU
            Set(ByVal value As Integer)
                miVzu = value
            End Set
        End Property
        WriteOnly Property VS() As Double Implements IBSKRPREU.VS
            Set(ByVal value As Double)
                miVs = value
            End Set
        End Property
        WriteOnly Property AP() As Double Implements IBSKRPREU.AP
            Set(ByVal value As Double)
                miAP = value
            End Set
        End Property
        WriteOnly Property Lwa() As Double Implements IBSKRPREU.Lwa
            Set(ByVal value As Double)
                miLwa = value
            End Set
        End Property
        WriteOnly Property ASG() As String Implements IBSKRPREU.ASG
            Set(ByVal ASG As String)
                miASG = ASG
            End Set
        End Property
        WriteOnly Property EJECUTA() As String Implements IBSKRPREU.EJECUTA
            Set(ByVal EJECUTA As String)
                miEJECUTA = EJECUTA
            End Set
        End Property
        WriteOnly Property ACTUADOR() As String Implements IBSKRPREU.ACTUADOR
            Set(ByVal ACTUADOR As String)
                miACTUADOR = ACTUADOR
            End Set
        End Property

        WriteOnly Property limitesVZU As Double() Implements IBSKRPREU.limitesVZU
            Set(ByVal values As Double())
                limVzu = values
            End Set
        End Property
        WriteOnly Property limitesVS As Double() Implements IBSKRPREU.limitesVS
            Set(ByVal values As Double())
                limVs = values
            End Set
        End Property
        WriteOnly Property limitesAP As Double() Implements IBSKRPREU.limitesAP
            Set(ByVal values As Double())
                limAP = values
            End Set
        End Property
        WriteOnly Property limitesLWA As Double() Implements IBSKRPREU.limitesLWA
            Set(ByVal values As Double())
                limLwa = values
            End Set
        End Property
        Public WriteOnly Property todosReg As Boolean Implements IBSKRPREU.todosReg
            Set(ByVal value As Boolean)
                todos = value
            End Set
        End Property

        ReadOnly Property getBSKRPREU As List(Of objBSKRPREU) Implements IBSKRPREU.getBSKRPREU
            Get
                Return listBSKRPREU
            End Get
        End Property
        ReadOnly Property getModelos As DataTable Implements IBSKRPREU.getModelos
            Get
                Return dtModelos
            End Get
        End Property
#End Region

#Region "Propiedades"

        Public ReadOnly Property Diametros As String() Implements IBSKRPREU.Diametros
            Get
                'We add the zero value to allow empty search only if a filtering criteria is added
                Return New String() {"0", "100", "125", "140", "160", "180", "200", "224", "250", "280", "315", "355", "400", "450", "500"}
            End Get
        End Property
        ReadOnly Property Longitudes(modelo As String) As String() Implements IBSKRPREU.Longitudes
            Get
                ' A substring test, so any model string containing "BSKRPREU-S" gets the first
                ' pair of lengths.
                If modelo.Contains("BSKRPREU-S") Then
                    Return New String() {"580", "455"}
                Else
                    Return New String() {"500", "375"}
                End If
            End Get
        End Property
        ReadOnly Property VzuLim(D As Integer, Dx As String) As Integer() Implements IBSKRPREU.VzuLim
            Get
                ' Index 1 skips the "0" entry. The strings convert implicitly to Integer, so the
                ' full range runs from 100 to 500.
                Dim minD As Integer = Diametros(1)
                Dim maxD As Integer = Diametros(Diametros.Length - 1)
                ' ">" raises only the lower diameter and "<" lowers only the upper one. Any other
                ' Dx keeps the full 100–500 range.
                Select Case Dx
                    Case ">"
                        minD = D
                    Case "<"
                        maxD = D
                    Case "="
                        ' With "=" and D zero, both ends stay at 100 and 500, matching the zero
                        ' "any size" option in Diametros.
                        If D <> 0 Then minD = D : maxD = D
                End Select
                ' Each bound uses the circle area for the diameter minus 2. For D = 200 with "=",
                ' both areas are π·198²/4 ≈ 30790.75, passed to VVarea with VS 2 for the lower
                ' bound and VS 15 for the upper one, and each result is converted with CInt.
                Return {CInt(calGen.VVarea(Math.PI * (minD - 2) ^ 2 / 4, VsLim(0), 0)), CInt(calGen.VVarea(Math.PI * (maxD - 2) ^ 2 / 4, VsLim(1), 0))}
            End Get
        End Property
        ReadOnly Property VsLim As Double() Implements IBSKRPREU.VsLim
            Get
                Return _VsLim
            End Get
        End Property
        ReadOnly Property AptLim As Integer() Implements IBSKRPREU.AptLim
            Get
                Return _AptLim
            End Get
        End Property
        ReadOnly Property LwaLim As Integer() Implements IBSKRPREU.LwaLim
            Get
                Return _LwaLim
            End Get
        End Property
#End Region


#Region "Estructuras"
        ''' <summary>
        ''' Per-octave-band offsets that FrLwa adds to LWAstr and LWAab to get the band levels.
        ''' </summary>
        Private Structure Frs
            Public Modelo As String
            Public F63 As Double
            Public F125 As Double
            Public F250 As Double
            Public F500 As Double
            Public F1000 As Double
            Public F2000 As Double
            Public F4000 As Double
            Public F8000 As Double
        End Structure
#End Region
        Public Sub New()
            MyBase.New()
            'Carga de datos
            listFrs = cargaFrs()
            ' Both tables must exist before creaPatron and creaModelos add their columns below.
            dtModelos = New DataTable
            dtPatron = New DataTable
            'creamos el listados final
            listBSKRPREU = New List(Of objBSKRPREU)
            'Leemos la BBDD de modelos
            Compuertas = SLdata.sacaModelosBSKRPREU
            '
            '------------------------------------------------------------------------------------------------
            'sacamos textos
            _textos = If(SLdata.sacaTextosBSKRPREU(_lengua).Rows.Count = 0, SLdata.sacaTextosBSKRPREU("EN"), SLdata.sacaTextosBSKRPREU(_lengua))
            creaPatron()
            creaModelos()
        End Sub

        ''' <summary>
        ''' Reads miDiametro, miDiametroX, miLongitud, miEJECUTA and miACTUADOR through llenaPatron,
        ''' so those setters must be called first. Calling it again reloads the coefficients and
        ''' refilters.
        ''' </summary>
        Public Sub Iniciame() Implements IBSKRPREU.Iniciame
            '
            'Leemos la BBDD de coeficientes
            Coef = SLdata.sacaCoeBSKRPREU
            '
            llenaPatron()

            '
            miConteo = 0
            '
        End Sub
        ''' <summary>
        ''' Recomputes the result table from the current dtPatron and the current input values and
        ''' limits, replacing any earlier results.
        ''' </summary>
        Public Sub misModelos() Implements IBSKRPREU.misModelos
            llenaModelos()
        End Sub
#Region "Metodos"
        ''' <summary>
        ''' dtPatron gets only these seven columns, so ImportRow in llenaPatron drops any other
        ''' columns of the source rows.
        ''' </summary>
        Private Sub creaPatron()
            Dim miColumnas As DataColumnCollection
            Dim miColumna As DataColumn
            '
            dtPatron.TableName = "PATRON"
            miColumnas = dtPatron.Columns
            miColumna = miColumnas.Add("MODELO", GetType(String))
            miColumna = miColumnas.Add("NW", GetType(Integer))
            miColumna = miColumnas.Add("L", GetType(Integer))
            miColumna = miColumnas.Add("EJECUTA", GetType(String))
            miColumna = miColumnas.Add("ACTUADOR", GetType(String))
            miColumna = miColumnas.Add("AREA", GetType(Double))
            miColumna = miColumnas.Add("PESO", GetType(Double))
            dtPatron.AcceptChanges()
        End Sub
        ''' <summary>
        ''' The x columns hold the twelve code parts in order. creaCodigo joins them back and
        ''' sacaTexto turns each into a text.
        ''' </summary>
        Private Sub creaModelos()
            Dim miColumnas As DataColumnCollection
            Dim miColumna As DataColumn
            '
            dtModelos.TableName = "COMPUERTAS"
            miColumnas = dtModelos.Columns
            miColumna = miColumnas.Add("MODELO", GetType(String))
            miColumna = miColumnas.Add("NW", GetType(Integer))
            miColumna = miColumnas.Add("L", GetType(Integer))
            miColumna = miColumnas.Add("AREA", GetType(Double))
            miColumna = miColumnas.Add("LIBRE", GetType(Double))
            miColumna = miColumnas.Add("PESO", GetType(Integer))
            miColumna = miColumnas.Add("ASG", GetType(String))
            miColumna = miColumnas.Add("EJECUTA", GetType(String))
            miColumna = miColumnas.Add("ACTUADOR", GetType(String))
            miColumna = miColumnas.Add("AP", GetType(Integer))
            miColumna = miColumnas.Add("LWAstr", GetType(Integer))
            miColumna = miColumnas.Add("LWAab", GetType(Integer))
            miColumna = miColumnas.Add("VS", GetType(Double))
            miColumna = miColumnas.Add("VZU", GetType(Integer))
            miColumna = miColumnas.Add("F63str", GetType(Integer))
            miColumna = miColumnas.Add("F125str", GetType(Integer))
            miColumna = miColumnas.Add("F250str", GetType(Integer))
            miColumna = miColumnas.Add("F500str", GetType(Integer))
            miColumna = miColumnas.Add("F1000str", GetType(Integer))
            miColumna = miColumnas.Add("F2000str", GetType(Integer))
            miColumna = miColumnas.Add("F4000str", GetType(Integer))
            miColumna = miColumnas.Add("F8000str", GetType(Integer))
            miColumna = miColumnas.Add("F63ab", GetType(Integer))
            miColumna = miColumnas.Add("F125ab", GetType(Integer))
            miColumna = miColumnas.Add("F250ab", GetType(Integer))
            miColumna = miColumnas.Add("F500ab", GetType(Integer))
            miColumna = miColumnas.Add("F1000ab", GetType(Integer))
            miColumna = miColumnas.Add("F2000ab", GetType(Integer))
            miColumna = miColumnas.Add("F4000ab", GetType(Integer))
            miColumna = miColumnas.Add("F8000ab", GetType(Integer))
            miColumna = miColumnas.Add("DLLVERSION", GetType(String))
            miColumna = miColumnas.Add("PRECIO", GetType(Double))
            miColumna = miColumnas.Add("PG", GetType(String))
            miColumna = miColumnas.Add("CODIGO", GetType(String))
            miColumna = miColumnas.Add("TEXTO", GetType(String))
            miColumna = miColumnas.Add("DC_TEXTO", GetType(String))
            miColumna = miColumnas.Add("xTipo", GetType(String))
            miColumna = miColumnas.Add("xEjecucion", GetType(String))
            miColumna = miColumnas.Add("xNW", GetType(String))
            miColumna = miColumnas.Add("xL", GetType(String))
            miColumna = miColumnas.Add("xMaterial", GetType(String))
            miColumna = miColumnas.Add("xBarniz", GetType(String))
            miColumna = miColumnas.Add("xClapeta", GetType(String))
            miColumna = miColumnas.Add("xTemperaturadisparo", GetType(String))
            miColumna = miColumnas.Add("xActuador", GetType(String))
            miColumna = miColumnas.Add("xAccesorio", GetType(String))
            miColumna = miColumnas.Add("xMarcoadicional", GetType(String))
            miColumna = miColumnas.Add("xModulocampo", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

#Region "Modelos"
        Private Sub llenaPatron()
            ' The model name is fixed in the filter, so dtPatron only ever holds rows with that
            ' MODELO. This also matches the only entry in listFrs.
            Dim miFiltro = String.Format("MODELO = '{0}'", "BSKRPREU")
            ' A diameter of zero adds no NW condition. miDiametroX selects 0 for "=", 1 for "<="
            ' and 2 for ">=", and any other value also adds no NW condition.
            If miDiametro <> Nothing Then
                Select Case miDiametroX
                    Case 0
                        miFiltro += " AND NW = " & miDiametro
                    Case 1
                        miFiltro += " AND NW <= " & miDiametro
                    Case 2
                        miFiltro += " AND NW >= " & miDiametro
                End Select
            End If
            ' For example, NW 250 with miDiametroX 1 and L 500 gives "MODELO = 'BSKRPREU' AND NW
            ' <= 250 AND L = 500 AND EJECUTA = '…' AND ACTUADOR = '…'".
            miFiltro += String.Format(" AND L = {0} AND EJECUTA = '{1}' AND ACTUADOR = '{2}'", miLongitud, miEJECUTA, miACTUADOR)
            Dim patron = Compuertas.Tables(1).Select(miFiltro)
            ' Cleared before importing, so rows from an earlier Iniciame do not pile up.
            dtPatron.Rows.Clear()
            '
            For Each miRow As DataRow In patron
                ' ImportRow keeps only the columns that dtPatron defines. dtPatron is cleared
                ' first, so each call keeps only its own matches.
                dtPatron.ImportRow(miRow)
            Next
        End Sub
        ''' <summary>
        ''' The result list, dtModelos and miConteo are cleared here, so repeated calls start
        ''' from an empty table and a zero count.
        ''' </summary>
        Private Sub llenaModelos()
            'borramos los datos de entrada previos
            listBSKRPREU.Clear()
            ' Clearing the table, count and flag together keeps dtModelos, listBSKRPREU, miConteo
            ' and miVsOut in step for this run.
            dtModelos.Rows.Clear()
            miConteo = 0
            miVsOut = False
            ' Every patron row gets the same four inputs. Rows that fail lineaValida are simply
            ' not added.
            For Each miLin As DataRow In dtPatron.Rows
                unaBK(miLin, miVzu, miVs, miAP, miLwa)
            Next
        End Sub
        '
#End Region

        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            '
            Dim miNewRow As DataRow = dtModelos.NewRow
            ' Every column gets a non-null default, so a branch in unaBK that does not run leaves
            ' zeros rather than DBNull.
            miNewRow("MODELO") = ""
            miNewRow("NW") = 0
            miNewRow("L") = 0
            miNewRow("PESO") = 0
            miNewRow("ACTUADOR") = miACTUADOR
            miNewRow("EJECUTA") = miEJECUTA
            ' The input "SI" becomes "ASG" here. buscaCoeBK maps it back to "SI" or "NO" to look
            ' up coefficients.
            miNewRow("ASG") = If(miASG = "SI", "ASG", "")
            miNewRow("AREA") = 0
            miNewRow("LIBRE") = 0
            miNewRow("VZU") = 0
            miNewRow("VS") = 0
            miNewRow("AP") = 0
            miNewRow("LWAstr") = 0
            miNewRow("LWAab") = 0
            miNewRow("F63str") = 0
            miNewRow("F125str") = 0
            miNewRow("F250str") = 0
            miNewRow("F500str") = 0
            miNewRow("F1000str") = 0
            miNewRow("F2000str") = 0
            miNewRow("F4000str") = 0
            miNewRow("F8000str") = 0
            miNewRow("F63ab") = 0
            miNewRow("F125ab") = 0
            miNewRow("F250ab") = 0
            miNewRow("F500ab") = 0
            miNewRow("F1000ab") = 0
            miNewRow("F2000ab") = 0
            miNewRow("F4000ab") = 0
            miNewRow("F8000ab") = 0
            miNewRow("PRECIO") = 0
            miNewRow("CODIGO") = ""
            miNewRow("TEXTO") = ""
            miNewRow("DC_TEXTO") = ""
            ' Records the version of the assembly holding this class in each result row.
            miNewRow("DLLVERSION") = Me.GetType().Assembly.GetName.Version.ToString()
            miNewRow("PG") = ""
            ' Indexes 0 to 11 are read, so a code with fewer than twelve dash-separated parts
            ' throws here.
            Dim partes = _xCodigo.Split("-")
            miNewRow("xTipo") = partes(0)
            miNewRow("xEjecucion") = partes(1)
            miNewRow("xNw") = partes(2)
            miNewRow("xL") = partes(3)
            miNewRow("xMaterial") = partes(4)
            miNewRow("xBarniz") = partes(5)
            miNewRow("xClapeta") = partes(6)
            miNewRow("xTemperaturadisparo") = partes(7)
            miNewRow("xActuador") = partes(8)
            miNewRow("xAccesorio") = partes(9)
            miNewRow("xMarcoadicional") = partes(10)
            miNewRow("xModulocampo") = partes(11)
            '
            Return miNewRow
        End Function

#Region "clasifica"
        ''' <summary>
        ''' Builds one result row from a pattern row. When VZU or VS is given it drives the
        ''' calculation; otherwise Lwa does; otherwise AP does. It then derives the band levels,
        ''' validates the row and, if accepted, stores it in both outputs.
        ''' </summary>
        Private Sub unaBK(ByVal linea As DataRow, ByVal esteVZU As Integer, ByVal esteVS As Double, ByVal esteAPT As Integer, ByVal esteLWA As Double)
            Dim miCalculo As Double
            Dim miLinAct As DataRow = nuevalinea(dtModelos)
            miLinAct("MODELO") = linea("MODELO")
            miLinAct("NW") = linea("NW")
            miLinAct("L") = linea("L")
            miLinAct("PESO") = linea("PESO")
            miLinAct("AREA") = linea("AREA")
            ' LIBRE is filled from AREA, the same value as the row above.
            miLinAct("LIBRE") = linea("AREA")
            ' Overwrites the type, NW and L parts taken from _xCodigo with the pattern row's own
            ' values. The generated code therefore matches the row.
            miLinAct("xTipo") = linea("MODELO")
            miLinAct("xNW") = linea("NW")
            miLinAct("xL") = linea("L")
            ' The formula lines below index this row, so exactly one coefficient row must exist
            ' for this NW and ASG value.
            Dim miLineaCoe As DataRow = buscaCoeBK(miLinAct)
            'VZU y vs,ap y lwa vacios
            If esteVZU <> Nothing Or esteVS <> Nothing Then
                ' When only VS is given, VZU comes from the reduced-diameter area and VS through
                ' VVarea with flag 0. When both are given, both are kept without a cross-check.
                If esteVZU = Nothing Then
                    'CALCULAMOS VZU
                    miLinAct("VZU") = calGen.VVarea((Math.PI * (CInt(miLinAct("NW")) - 2) ^ 2) / 4, esteVS, 0)
                Else
                    miLinAct("VZU") = esteVZU
                End If
                ' When only VZU is given, VS comes from the same area and VZU through VVarea with
                ' flag 1, the reverse of the call above.
                If esteVS = Nothing Then
                    'CALCULAMOS vs
                    miLinAct("VS") = calGen.VVarea((Math.PI * (CInt(miLinAct("NW")) - 2) ^ 2) / 4, esteVZU, 1)
                Else
                    miLinAct("VS") = esteVS
                End If



                ' LWAstr = f102·ln(VZU) + f101 and LWAab = f202·ln(VZU) + f201, rounded. AP =
                ' f105·VZU^f106, rounded. A VZU of zero is not reached here because this branch
                ' needs VZU or VS nonzero.
                miCalculo = miLineaCoe("f102") * Math.Log(miLinAct("VZU")) + miLineaCoe("f101")
                miLinAct("LWAstr") = calGen.miRedondeo(miCalculo, 0)
                miCalculo = miLineaCoe("f202") * Math.Log(miLinAct("VZU")) + miLineaCoe("f201")
                miLinAct("LWAab") = calGen.miRedondeo(miCalculo, 0)
                miCalculo = miLineaCoe("f105") * miLinAct("VZU") ^ miLineaCoe("f106")
                miLinAct("AP") = calGen.miRedondeo(miCalculo, 0)
            ElseIf esteLWA <> Nothing Then
                'VZU Y VS VACIOS LOS CALCULAMOS EN BASE A LA LWA
                miLinAct("LWAstr") = esteLWA
                'CALCULAMOS VZU
                miLinAct("VZU") = calGen.miRedondeo(Math.Exp((miLinAct("LWAstr") - miLineaCoe("f101")) / miLineaCoe("f102")), 0)
                'CALCULAMOS vs
                miLinAct("VS") = calGen.VVarea((Math.PI * (CInt(miLinAct("NW")) - 2) ^ 2) / 4, miLinAct("VZU"), 1)
                ' The VZU set above inverts the LWAstr formula, VZU = exp((LWAstr − f101)/f102),
                ' rounded. VS, AP and LWAab then follow from that VZU, as in the first branch.
                miCalculo = miLineaCoe("f105") * miLinAct("VZU") ^ miLineaCoe("f106")
                miLinAct("AP") = calGen.miRedondeo(miCalculo, 0)
                '
                miCalculo = miLineaCoe("f202") * Math.Log(miLinAct("VZU")) + miLineaCoe("f201")
                miLinAct("LWAab") = calGen.miRedondeo(miCalculo, 0)
            ElseIf esteAPT <> Nothing Then
                'VZU Y VS VACIOS LOS CALCULAMOS EN BASE A L'AP
                miLinAct("AP") = esteAPT
                'CALCULAMOS VZU
                miLinAct("VZU") = calGen.miRedondeo(Math.Exp((Math.Log(miLinAct("AP") / miLineaCoe("f105"))) / miLineaCoe("f106")), 0)
                'CALCULAMOS vs
                miLinAct("VS") = calGen.VVarea((Math.PI * (CInt(miLinAct("NW")) - 2) ^ 2) / 4, miLinAct("VZU"), 1)
                ' The VZU set above inverts AP = f105·VZU^f106. For example, with f105 = 0.5, f106
                ' = 2 and AP 50: ln(100)/2 ≈ 2.303, and exp gives VZU 10. The sound levels then
                ' follow from that VZU.
                miCalculo = miLineaCoe("f102") * Math.Log(miLinAct("VZU")) + miLineaCoe("f101")
                miLinAct("LWAstr") = calGen.miRedondeo(miCalculo, 0)
                miCalculo = miLineaCoe("f202") * Math.Log(miLinAct("VZU")) + miLineaCoe("f201")
                miLinAct("LWAab") = calGen.miRedondeo(miCalculo, 0)
            End If
            '
            If miLinAct("LWAstr") < 10 Then miLinAct("LWAstr") = 10
            ' LWAstr was floored at 10 just above, so the str bands start from at least 10. When
            ' none of the four inputs was given, no branch ran and the row still holds the zeros
            ' from nuevalinea.
            FrLwa(miLinAct)
            '
            If miLinAct("VS") > 10 Then
                ' This is a flag for the caller only and does not reject the row.
                miVsOut = True
            End If
            '
            If lineaValida(miLinAct) Then
                '
                miLinAct("CODIGO") = creaCodigo(miLinAct)
                ' The texts use the x columns just filled in and the _textos table of the current
                ' language.
                miLinAct("TEXTO") = sacaTexto(miLinAct)
                miLinAct("DC_TEXTO") = sacaTextoDC(miLinAct)

                ' The row is added to the table before RowToObject, so miConteo counts table rows
                ' even if the object conversion throws.
                dtModelos.Rows.Add(miLinAct)
                miConteo += 1
                ' A conversion error in RowToObject is passed on to the caller.
                RowToObject(miLinAct)
            End If

        End Sub
        ''' <summary>
        ''' verifica si los valores de la linea son vslidos
        ''' </summary>
        Private Function lineaValida(ByVal linACT As DataRow) As Boolean
            ' Any exception, such as a missing limit array, makes the row invalid instead of
            ' propagating.
            Try
                'los camppos numericos no pueden estar vacios
                If Not revisaLineaNumeros(linACT) Then Return False
                'revisar las lwa si son menores de 10
                If linACT("LWAstr") < 10 Then linACT("LWAstr") = 10
                ' The DataRow is a reference, so these floors change the stored row. FrLwa has
                ' already computed the ab bands from the value before flooring.
                If linACT("LWAab") < 10 Then linACT("LWAab") = 10
                'Revisar que esta dentro de lims / 'chequeando que los campos no estan vacios
                If Not todos Then
                    'si CAUDAL no está vacio y el valor está dentro de los límites seleccionados
                    If linACT("VZU") <> 0 AndAlso Not limites(linACT("VZU"), limVzu) Then Return False
                    ' A column left at zero skips its limit check, so a row with no computed
                    ' values can still pass.
                    If linACT("VS") <> 0 AndAlso Not limites(linACT("VS"), limVs) Then Return False
                    If linACT("AP") <> 0 AndAlso Not limites(linACT("AP"), limAP) Then Return False
                    If linACT("LWAstr") <> 0 AndAlso Not limites(linACT("LWAstr"), limLwa) Then Return False
                    If linACT("LWAab") <> 0 AndAlso Not limites(linACT("LWAab"), limLwa) Then Return False
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' revisa que los importes sean numericos
        ''' </summary>
        Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
            Try
                ' CInt throws on DBNull or text that does not convert, and the Catch turns that
                ' into False.
                If Not CInt(linACT("VZU")).IsNumeric Then Return False
                If Not CInt(linACT("VS")).IsNumeric Then Return False
                If Not CInt(linACT("AP")).IsNumeric Then Return False
                If Not CInt(linACT("LWAstr")).IsNumeric Then Return False
                If Not CInt(linACT("LWAab")).IsNumeric Then Return False
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        '
#End Region

        ''' <summary>
        ''' Each band level is LWAstr or LWAab plus the model's band offset, rounded to a whole
        ''' number and floored at 10, for the str set and then the ab set.
        ''' </summary>
        Private Sub FrLwa(ByRef miLin As DataRow)
            '
            'VARIACION DE LOS FRs
            'SUMAMOS EL SALTO DE FRs A La LwA
            '
            Dim frsTipo As Frs = showFrs(miLin("MODELO"))
            '
            '
            Dim f63 As Integer = Math.Round(miLin("LWAstr") + frsTipo.F63, 0)
            ' Math.Round on a Double rounds halves to even. For example, LWAstr 40 gives F63 49.3
            ' → 49, F250 41.1 → 41, F1000 33.5 → 34 and F8000 25.
            Dim f125 As Integer = Math.Round(miLin("LWAstr") + frsTipo.F125, 0)
            Dim f250 As Integer = Math.Round(miLin("LWAstr") + frsTipo.F250, 0)
            Dim f500 As Integer = Math.Round(miLin("LWAstr") + frsTipo.F500, 0)
            Dim f1000 As Integer = Math.Round(miLin("LWAstr") + frsTipo.F1000, 0)
            Dim f2000 As Integer = Math.Round(miLin("LWAstr") + frsTipo.F2000, 0)
            Dim f4000 As Integer = Math.Round(miLin("LWAstr") + frsTipo.F4000, 0)
            Dim f8000 As Integer = Math.Round(miLin("LWAstr") + frsTipo.F8000, 0)
            ' The lower-case names here find the F…str and F…ab columns because DataRow column
            ' lookup falls back to case-insensitive matching.
            miLin("f63str") = If(f63 < 10, 10, f63)
            miLin("f125str") = If(f125 < 10, 10, f125)
            miLin("f250str") = If(f250 < 10, 10, f250)
            miLin("f500str") = If(f500 < 10, 10, f500)
            miLin("f1000str") = If(f1000 < 10, 10, f1000)
            miLin("f2000str") = If(f2000 < 10, 10, f2000)
            miLin("f4000str") = If(f4000 < 10, 10, f4000)
            miLin("f8000str") = If(f8000 < 10, 10, f8000)
            '
            f63 = Math.Round(miLin("LWAab") + frsTipo.F63, 0)
            ' For LWAab 20, F8000 becomes 20 − 15 = 5, which the floor below raises to 10.
            f125 = Math.Round(miLin("LWAab") + frsTipo.F125, 0)
            f250 = Math.Round(miLin("LWAab") + frsTipo.F250, 0)
            f500 = Math.Round(miLin("LWAab") + frsTipo.F500, 0)
            f1000 = Math.Round(miLin("LWAab") + frsTipo.F1000, 0)
            f2000 = Math.Round(miLin("LWAab") + frsTipo.F2000, 0)
            f4000 = Math.Round(miLin("LWAab") + frsTipo.F4000, 0)
            f8000 = Math.Round(miLin("LWAab") + frsTipo.F8000, 0)
            miLin("f63ab") = If(f63 < 10, 10, f63)
            miLin("f125ab") = If(f125 < 10, 10, f125)
            miLin("f250ab") = If(f250 < 10, 10, f250)
            miLin("f500ab") = If(f500 < 10, 10, f500)
            miLin("f1000ab") = If(f1000 < 10, 10, f1000)
            miLin("f2000ab") = If(f2000 < 10, 10, f2000)
            miLin("f4000ab") = If(f4000 < 10, 10, f4000)
            miLin("f8000ab") = If(f8000 < 10, 10, f8000)

        End Sub
        Private Function cargaFrs() As List(Of Frs)
            ' Only one entry exists, matching the model name that llenaPatron puts in its filter.
            Return New List(Of Frs) From {New Frs With {.Modelo = "BSKRPREU", .F63 = 9.3, .F125 = 7.4, .F250 = 1.1, .F500 = -3.1, .F1000 = -6.5, .F2000 = -10, .F4000 = -13, .F8000 = -15}}
        End Function
        Private Function showFrs(model As String) As Frs
            ' Frs is a structure, so with no match Find returns a zero-offset Frs, and every band
            ' then equals the base level.
            Dim fr = listFrs.Find(Function(f As Frs) f.Modelo = model)
            Return fr
        End Function
        Private Function limites(ByVal valor As Double, valores As Double()) As Boolean
            ' Both ends are inclusive, so for {10, 75} the values 10 and 75 both pass.
            If valor >= valores(0) And valor <= valores(1) Then Return True Else Return False
        End Function

        ''' <summary>
        ''' Copies the row into a new objBSKRPREU and appends it to listBSKRPREU. A failed
        ''' conversion is rethrown to the caller.
        ''' </summary>
        Private Sub RowToObject(ByVal drwTob As DataRow)

            Try
                Dim miObjeto As New objBSKRPREU
                miObjeto.MODELO = drwTob("MODELO")
                miObjeto.CODIGO = drwTob("CODIGO")
                miObjeto.TEXTO = drwTob("TEXTO")
                miObjeto.NW = drwTob("NW")
                miObjeto.L = drwTob("L")
                miObjeto.EJECUTA = drwTob("EJECUTA")
                miObjeto.ACTUADOR = drwTob("ACTUADOR")
                miObjeto.AREA = drwTob("AREA")
                miObjeto.LIBRE = drwTob("LIBRE")
                miObjeto.PESO = drwTob("PESO")
                miObjeto.ASG = drwTob("ASG")
                miObjeto.VS = drwTob("VS")
                miObjeto.VZU = drwTob("VZU")
                miObjeto.AP = drwTob("AP")
                miObjeto.LWAstr = drwTob("LWAstr")
                miObjeto.F63str = drwTob("F63str")
                miObjeto.F125str = drwTob("F125str")
                miObjeto.F250str = drwTob("F250str")
                miObjeto.F500str = drwTob("F500str")
                miObjeto.F1000str = drwTob("F1000str")
                miObjeto.F2000str = drwTob("F2000str")
                miObjeto.F4000str = drwTob("F4000str")
                miObjeto.F8000str = drwTob("F8000str")
                miObjeto.LWAab = drwTob("LWAab")
                miObjeto.F63ab = drwTob("F63ab")
                miObjeto.F125ab = drwTob("F125ab")
                miObjeto.F250ab = drwTob("F250ab")
                miObjeto.F500ab = drwTob("F500ab")
                miObjeto.F1000ab = drwTob("F1000ab")
                miObjeto.F2000ab = drwTob("F2000ab")
                miObjeto.F4000ab = drwTob("F4000ab")
                miObjeto.F8000ab = drwTob("F8000ab")
                miObjeto.TIPO = drwTob("xTipo")
                miObjeto.EJECUCION = drwTob("xEjecucion")
                miObjeto.MATERIAL = drwTob("xMaterial")
                miObjeto.BARNIZ = drwTob("xBarniz")
                miObjeto.CLAPETA = drwTob("xClapeta")
                miObjeto.TEMPERATURADISPARO = drwTob("xTemperaturadisparo")
                miObjeto.ACTUADORES = drwTob("xActuador")
                miObjeto.ACCESORIOS = drwTob("xAccesorio")
                miObjeto.MARCOADICIONAL = drwTob("xMarcoadicional")
                miObjeto.MODULOCAMPO = drwTob("xModulocampo")
                miObjeto.DLLVERSION = drwTob("DLLVERSION")
                listBSKRPREU.Add(miObjeto)
            Catch ex As Exception
                Throw
            End Try
        End Sub
        Private Function buscaCoeBK(ByRef linea As DataRow) As DataRow
            ' The result row stores "ASG" or an empty string, while the coefficient table uses
            ' "SI" or "NO".
            Dim f2 = If(linea("ASG") = "ASG", "SI", "NO")
            Dim consulta As String = String.Format("NW = {0} And ASG ='{1}'", linea("NW"), f2)
            Dim CoeBK = Coef.Tables(1).Select(consulta)
            ' Zero or several matching rows give Nothing.
            If CoeBK.Length = 1 Then
                Return CoeBK(0)
            Else
                Return Nothing
            End If
        End Function

#Region "Descripcion"
        Private Function creaCodigo(ByVal linea As DataRow) As String
            Dim salida As String
            ' Joins the twelve x columns with dashes, the same layout that nuevalinea and
            ' descripcion split.
            salida = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", linea("xTipo"), linea("xEjecucion"), linea("xNw"), linea("xL"), linea("xMaterial"), linea("xBarniz"), linea("xClapeta"), linea("xTemperaturadisparo"), linea("xActuador"), linea("xAccesorio"), linea("xMarcoadicional"), linea("xModulocampo"))
            Return salida
        End Function
        Private Function sacaTexto(ByVal linea As DataRow) As String
            Dim salida As String
            ' Each part is looked up as a text for its field. NW and L instead use the field's "-"
            ' template with the [NW] or [L] placeholder replaced by the value.
            salida = String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9}| {10} | {11}", busTexto("TIPO", linea("xTipo")), busTexto("EJECUCION", linea("xEjecucion")), busTexto("NW", "-").Replace("[NW]", linea("xNW")), busTexto("L", "-").Replace("[L]", linea("xL")), busTexto("MATERIAL", linea("xMaterial")), busTexto("BARNIZ", linea("xBarniz")), busTexto("CLAPETA", linea("xClapeta")), busTexto("TEMPERATURADISPARO", linea("xTemperaturadisparo")), busTexto("ACTUADOR", linea("xActuador")), busTexto("ACCESORIO", linea("xAccesorio")), busTexto("MARCOADICIONAL", linea("xMarcoadicional")), busTexto("MODULOCAMPO", linea("xModulocampo")))
            Return salida
        End Function
        Private Function sacaTextoDC(ByVal linea As DataRow) As String
            Dim salida As String = ""
            ' The weight template's [P] placeholder takes PESO, and the ASG text is added only for
            ' rows marked "ASG".
            salida = busTexto("DC_PESO", "-").Replace("[P]", linea("PESO"))
            If linea("ASG") = "ASG" Then salida += " | " & String.Format("{0}", busTexto("DC_ASG", "-"))
            Return salida
        End Function
        Public Function descripcion(ByVal codigo As String) As String Implements IBSKRPREU.descripcion
            ' Expects the same twelve-part dash layout that creaCodigo produces, and throws on
            ' fewer parts.
            Dim partes = codigo.Split("-")
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11}", busTexto("TIPO", partes(0)), busTexto("EJECUCION", partes(1)), busTexto("NW", "-").Replace("[NW]", partes(2)), busTexto("L", "-").Replace("[L]", partes(3)), busTexto("MATERIAL", partes(4)), busTexto("BARNIZ", partes(5)), busTexto("CLAPETA", partes(6)), busTexto("TEMPERATURADISPARO", partes(7)), busTexto("ACTUADOR", partes(8)), busTexto("ACCESORIO", partes(9)), busTexto("MARCOADICIONAL", partes(10)), busTexto("MODULOCAMPO", partes(11)))
        End Function
        '
        Private Function busTexto(ByVal var As String, Optional ByVal opc As String = "-") As String
            ' Needs exactly one row for the var/opc pair in the current language's texts;
            ' otherwise returns Nothing.
            Dim _find = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", var, opc))
            If _find.Length = 1 Then
                Return _find(0)("texto")
            Else
                Return Nothing
            End If
        End Function
#End Region
#End Region

    End Class

End Namespace
