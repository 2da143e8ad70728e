' Picks and prepares DISA model variants from loaded catalogue data. The constructor loads the
' models, texts, coefficient and velocity data from clsDatosDISA and builds two empty tables,
' PATRON and DISA. Callers set the write-only input properties and then call Iniciame, which turns
' those inputs into a filter and copies the matching catalogue rows into PATRON. They then call
' misModelos, which passes each PATRON row to unaDISA. Results are read back through getModelos
' and getDISA. The tables and the list are kept between runs and cleared at the start of each
' step, not recreated.
Imports Belvovia.Luft.Infrastructure.classes
Imports SelroLix.calculo
Imports SelroLix.datos
Namespace disa
	Partial Public Class clsDISA
		Implements IDISA

		Protected ReadOnly menosL() As Integer = {190, 235, 190}
		Protected ReadOnly AireD As Double = 1.2
		Protected ReadOnly AguaD As Double = 1
		Protected ReadOnly AireCE As Double = 1
		Protected ReadOnly AguaCE As Double = 4.2
		Protected calGen As New clsGeneral
		''' <summary>
		''' A field initializer creates this before the constructor body runs, so the constructor
		''' and the Idioma setter can call into it straight away.
		''' </summary>
		Protected SLdata As clsDatosDISA = New clsDatosDISA

		'LAS PRINCIPALES TABLAS CON DATOS
		Private dtPatron As DataTable
		''' <summary>
		''' The result table. creaModelos sets its columns once, and misModelos only clears it, so
		''' the object returned by getModelos stays the same across runs.
		''' </summary>
		Private dtModelos As DataTable
		''' <summary>
		''' The constructor replaces this with sacaModelos. llenaPatron filters its second table
		''' (index 1).
		''' </summary>
		Private disa As New DataSet 'todos los modelos
		Private textos As New DataTable 'sus textos

		'COEFICIENTES PARA CALCULOS
		Private Coef300 As New DataSet
		Private Coef601 As New DataSet
		Private CoefH As New DataSet
		Private CoefB As New DataSet
		Private Coef360 As New DataSet
		Private CoefW As New DataSet
		'COEFICIENTES PARA VELOCIDADES
		Private Velo300 As New DataSet
		Private Velo601 As New DataSet
		Private VeloH As New DataSet
		Private VeloB As New DataSet
		Private Velo360 As New DataSet
		Private VeloW As New DataSet

		Private miConteo As Integer
		Private miTotal As Integer
		Private miMensaje As String
		Private miModelo As String
		Private miUso As String
		Private miToberas As String
		Private miNW As String
		Private miTubos As Integer
		Private miRanuras As Integer
		Private miLongitud As Integer
		Private miConexiones As Integer
		Private miDiametro As Integer
		Private miLongitudX As Integer
		Private miDiametroX As Integer
		Private miPsTemp As Double
		Private miPs As Double
		Private miV As Double
		Private miT1_F As Double
		Private miT2_F As Double
		Private miATW_F As Double
		Private miTr_F As Double
		Private miTw_F As Double
		Private miVw_F As Double
		Private miT1_C As Double
		Private miT2_C As Double
		Private miATW_C As Double
		Private miTr_C As Double
		Private miTw_C As Double
		Private miVw_C As Double
		Private miX As Double
		Private miY As Double
		Private miLpa As Double
		Private miLsu As Double
		Private miCalcPs As Boolean
		Private miLamas As String
		Private miDifusor As String
		Private miConAirePos As String
		Private miConAire As String
		Private miConAgua As String
		Private miRemate As String
		Private miCarcasa As String
		Private misOpciones As String
		Private miBandeja As String

		''' <summary>
		''' Cleared by misModelos and returned as the same list object by getDISA, so a caller
		''' holding it sees it emptied on the next run.
		''' </summary>
		Private _listDisa As New List(Of objDisa)
		''' <summary>
		''' The constructor uses this default language code for its first text load. Setting Idioma
		''' overwrites the code and reloads the texts.
		''' </summary>
		Private _lengua As String = "EN"
		Private VelBoca As Boolean = False

		Public ReadOnly Property Mensaje As String Implements IDISA.Mensaje
			Get
				Return miMensaje
			End Get
		End Property
		Public ReadOnly Property Contador As Integer Implements IDISA.Contador
			Get
				Return miConteo
			End Get
		End Property
		Public ReadOnly Property Total As Integer Implements IDISA.Total
			Get
				Return miTotal
			End Get
		End Property

		Public WriteOnly Property Idioma As String Implements IDISA.Idioma
			Set(ByVal value As String)
				_lengua = value
				' The reload happens inside the setter, so the texts change as soon as Idioma is
				' assigned, replacing the table the constructor loaded.
				textos = SLdata.sacaTextos(_lengua)
			End Set
		End Property
		Public WriteOnly Property CalcPs As Boolean Implements IDISA.CalcPs
			Set(ByVal value As Boolean)
				miCalcPs = value
			End Set
		End Property
		Public WriteOnly Property Modelo As String Implements IDISA.Modelo
			Set(ByVal value As String)
				miModelo = value
			End Set
		End Property
		Public WriteOnly Property Uso As String Implements IDISA.Uso
			Set(ByVal value As String)
				miUso = value
			End Set
		End Property
		Public WriteOnly Property Tubos As Integer Implements IDISA.Tubos
			Set(ByVal value As Integer)
				miTubos = value
			End Set
		End Property
		Public WriteOnly Property Ranuras As Integer Implements IDISA.Ranuras
			Set(ByVal value As Integer)
				miRanuras = value
			End Set
		End Property
		Public WriteOnly Property Toberas As String Implements IDISA.Toberas
			Set(ByVal value As String)
				miToberas = value
			End Set
		End Property
		Public WriteOnly Property Longitud As Integer Implements IDISA.Longitud
			Set(ByVal value As Integer)
				miLongitud = value
			End Set
		End Property
		Public WriteOnly Property NW As String Implements IDISA.NW
			Set(ByVal value As String)
				miNW = value
			End Set
		End Property
		Public WriteOnly Property Conexiones As Integer Implements IDISA.Conexiones
			Set(ByVal value As Integer)
				miConexiones = value
			End Set
		End Property
		Public WriteOnly Property Diametro As Integer Implements IDISA.Diametro
			Set(ByVal value As Integer)
				miDiametro = value
			End Set
		End Property
		Public WriteOnly Property LongitudX As Integer Implements IDISA.LongitudX
			Set(ByVal value As Integer)
				miLongitudX = value
			End Set
		End Property
		Public WriteOnly Property DiametroX As Integer Implements IDISA.DiametroX
			Set(ByVal value As Integer)
				miDiametroX = value
			End Set
		End Property
		Public WriteOnly Property Ps As Double Implements IDISA.Ps
			Set(ByVal value As Double)
				miPs = value
			End Set
		End Property
		Public WriteOnly Property V As Double Implements IDISA.V
			Set(ByVal value As Double)
				miV = value
			End Set
		End Property
		Public WriteOnly Property T1_F As Double Implements IDISA.T1_F
			Set(ByVal value As Double)
				miT1_F = value
			End Set
		End Property
		Public WriteOnly Property T2_F As Double Implements IDISA.T2_F
			Set(ByVal value As Double)
				miT2_F = value
			End Set
		End Property
		Public WriteOnly Property ATW_F As Double Implements IDISA.ATW_F
			Set(ByVal value As Double)
				miATW_F = value
			End Set
		End Property
		Public WriteOnly Property TR_F As Double Implements IDISA.TR_F
			Set(ByVal value As Double)
				miTr_F = value
			End Set
		End Property
		Public WriteOnly Property TW_F As Double Implements IDISA.TW_F
			Set(ByVal value As Double)
				miTw_F = value
			End Set
		End Property
		Public WriteOnly Property VW_F As Double Implements IDISA.VW_F
			Set(ByVal value As Double)
				miVw_F = value
			End Set
		End Property
		Public WriteOnly Property T1_C As Double Implements IDISA.T1_C
			Set(ByVal value As Double)
				miT1_C = value
			End Set
		End Property
		Public WriteOnly Property T2_C As Double Implements IDISA.T2_C
			Set(ByVal value As Double)
				miT2_C = value
			End Set
		End Property
		Public WriteOnly Property ATW_C As Double Implements IDISA.ATW_C
			Set(ByVal value As Double)
				miATW_C = value
			End Set
		End Property
		Public WriteOnly Property TR_C As Double Implements IDISA.TR_C
			Set(ByVal value As Double)
				miTr_C = value
			End Set
		End Property
		Public WriteOnly Property TW_C As Double Implements IDISA.TW_C
			Set(ByVal value As Double)
				miTw_C = value
			End Set
		End Property
		Public WriteOnly Property VW_C As Double Implements IDISA.VW_C
			Set(ByVal value As Double)
				miVw_C = value
			End Set
		End Property
		Public WriteOnly Property X As Double Implements IDISA.X
			Set(ByVal value As Double)
				miX = value
			End Set
		End Property
		Public WriteOnly Property Y As Double Implements IDISA.Y
			Set(ByVal value As Double)
				miY = value
			End Set
		End Property
		Public WriteOnly Property Lpa As Double Implements IDISA.Lpa
			Set(ByVal value As Double)
				miLpa = value
			End Set
		End Property
		Public WriteOnly Property Lsu As Double Implements IDISA.Lsu
			Set(ByVal value As Double)
				miLsu = value
			End Set
		End Property
		Public WriteOnly Property Lamas As String Implements IDISA.Lamas
			Set(ByVal value As String)
				miLamas = value
			End Set
		End Property
		Public WriteOnly Property Difusor As String Implements IDISA.Difusor
			Set(ByVal value As String)
				miDifusor = value
			End Set
		End Property
		Public WriteOnly Property ConAirePos As String Implements IDISA.ConAirePos
			Set(ByVal value As String)
				miConAirePos = value
			End Set
		End Property
		Public WriteOnly Property ConAire As String Implements IDISA.ConAire
			Set(ByVal value As String)
				miConAire = value
			End Set
		End Property
		Public WriteOnly Property ConAgua As String Implements IDISA.ConAgua
			Set(ByVal value As String)
				miConAgua = value
			End Set
		End Property
		Public WriteOnly Property Remate As String Implements IDISA.Remate
			Set(ByVal value As String)
				miRemate = value
			End Set
		End Property
		Public WriteOnly Property Carcasa As String Implements IDISA.Carcasa
			Set(ByVal value As String)
				miCarcasa = value
			End Set
		End Property
		Public WriteOnly Property Bandeja As String Implements IDISA.Bandeja
			Set(ByVal value As String)
				miBandeja = value
			End Set
		End Property
		Public WriteOnly Property Opciones As String Implements IDISA.Opciones
			Set(ByVal value As String)
				misOpciones = value
			End Set
		End Property

		''' <summary>
		''' Returns the live table, not a copy, so its rows change whenever misModelos runs again.
		''' </summary>
		Public ReadOnly Property getModelos As DataTable Implements IDISA.getModelos
			Get
				Return dtModelos
			End Get
		End Property
		Public ReadOnly Property getDISA As List(Of objDisa) Implements IDISA.getDISA
			Get
				Return _listDisa
			End Get
		End Property
		Public ReadOnly Property VelocidadBocas As Boolean Implements IDISA.VelocidadBocas
			Get
				Return VelBoca
			End Get
		End Property

		''' <summary>
		''' Rebuilds the candidate rows from the current inputs. Clear must come first because
		''' llenaPatron only appends rows; without it, matches from an earlier selection would stay.
		''' Set the inputs before calling this, and call misModelos afterwards to turn the
		''' candidates into results.
		''' </summary>
		Public Sub Iniciame() Implements IDISA.Iniciame
			dtPatron.Clear()
			llenaPatron()
			miConteo = 0
		End Sub
		''' <summary>
		''' Runs all data loads first and builds the table schemas last. Schemas are created only
		''' here, so later steps can call Clear without redefining columns.
		''' </summary>
		Public Sub New()
			dtModelos = New DataTable()
			dtPatron = New DataTable()
			disa = SLdata.sacaModelos
			textos = SLdata.sacaTextos(_lengua)

			' Each coefficient and velocity set comes from its own loader, one per model family,
			' and stays in memory for the life of the object.
			Coef300 = SLdata.sacaCoe300()
			Coef601 = SLdata.sacaCoe601()
			CoefH = SLdata.sacaCoeH()
			CoefB = SLdata.sacaCoeB()
			Coef360 = SLdata.sacaCoe360()
			CoefW = SLdata.sacaCoeW()

			Velo300 = SLdata.sacaVel300()
			Velo601 = SLdata.sacaVel601()
			VeloH = SLdata.sacaVelH()
			VeloB = SLdata.sacaVelB()
			Velo360 = SLdata.sacaVel360()
			VeloW = SLdata.sacaVelW()

			creaPatron()
			creaModelos()
		End Sub
		''' <summary>
		''' Empties the list and the result table and resets the counter, then rebuilds results from
		''' whatever PATRON holds. It depends on Iniciame having filled PATRON first.
		''' </summary>
		Public Sub misModelos() Implements IDISA.misModelos
			_listDisa.Clear()
			dtModelos.Clear()
			miConteo = 0
			llenaModelos()
		End Sub
		''' <summary>
		''' Defines the seven fields that identify a variant. Rows copied in by llenaPatron are
		''' stored under these column names.
		''' </summary>
		Private Sub creaPatron()
			dtPatron.TableName = "PATRON"
			With dtPatron.Columns
				.Add("Modelo", GetType(System.String))
				.Add("RANURAS", GetType(Integer))
				.Add("TOBERAS", GetType(String))
				.Add("LONGITUD", GetType(Integer))
				.Add("NW", GetType(String))
				.Add("CONEXIONES", GetType(Integer))
				.Add("DIAMETRO", GetType(Integer))
			End With
			dtPatron.AcceptChanges()
		End Sub
		''' <summary>
		''' Defines the result schema that callers read through getModelos. The _f and _c column
		''' groups match the _F and _C input properties.
		''' </summary>
		Private Sub creaModelos()
			dtModelos.TableName = "DISA"
			With dtModelos.Columns
				.Add("Modelo", GetType(System.String))
				.Add("USO", GetType(System.String))
				.Add("TUBOS", GetType(Int32))
				.Add("RANURAS", GetType(Int32))
				.Add("TOBERAS", GetType(String))
				.Add("LONGITUD", GetType(Int32))
				.Add("LG", GetType(Int32))
				.Add("NW", GetType(String))
				.Add("CONEXIONES", GetType(Int32))
				.Add("DIAMETRO", GetType(Int32))
				.Add("Ps", GetType(Double))
				.Add("Vls", GetType(Double))
				.Add("Vmh", GetType(Double))
				.Add("VeBo", GetType(Double))
				.Add("Lwa", GetType(Double))

				.Add("T1_f", GetType(Double))
				.Add("T2_f", GetType(Double))
				.Add("Tw_f", GetType(Double))
				.Add("Vw_f", GetType(Double))
				.Add("PotenciaTotal_f", GetType(Double))
				.Add("PotenciaAire_f", GetType(Double))
				.Add("PotenciaAgua_F", GetType(Double))
				.Add("SaltoTermicoAgua_f", GetType(Double))
				.Add("PerdidaCargaAgua_f", GetType(Double))

				.Add("T1_c", GetType(Double))
				.Add("T2_c", GetType(Double))
				.Add("Tw_c", GetType(Double))
				.Add("Vw_c", GetType(Double))
				.Add("PotenciaTotal_c", GetType(Double))
				.Add("PotenciaAire_c", GetType(Double))
				.Add("PotenciaAgua_C", GetType(Double))
				.Add("SaltoTermicoAgua_c", GetType(Double))
				.Add("PerdidaCargaAgua_c", GetType(Double))

				.Add("X", GetType(Double))
				.Add("Y", GetType(Double))
				.Add("Lpa", GetType(Double))
				.Add("Lsu", GetType(Double))
				.Add("VmaxTe", GetType(Double))
				.Add("VmaxPa", GetType(Double))
				.Add("VmaxSu", GetType(Double))

				.Add("TV", GetType(Double))
				.Add("I", GetType(Double))
				.Add("Xkr", GetType(Double))
				.Add("Xw", GetType(Double))
				.Add("LAMAS", GetType(String))
				.Add("DIFUSOR", GetType(String))
				.Add("CONAIREPOS", GetType(String))
				.Add("CONAIRE", GetType(String))
				.Add("CONAGUA", GetType(String))
				.Add("REMATE", GetType(String))
				.Add("CARCASA", GetType(String))
				.Add("BANDEJACONDENSADOS", GetType(String))
				.Add("OPCIONES", GetType(String))
				.Add("TEXTO", GetType(String))
				.Add("DLLVERSION", GetType(String))
				.Add("PRECIO", GetType(Double))
				.Add("PG", GetType(String))
			End With
			dtModelos.AcceptChanges()
		End Sub
		Private Sub llenaPatron()
			Try
				Dim miGH As String = ""
				' Reduces an -H or -HT model name to its base family name, used in the catalogue
				' filter. Any other model name leaves miGH as it was initialised.
				Select Case miModelo
					Case "DISA-300-H", "DISA-300-HT"
						miGH = "DISA-300"
					Case "DISA-601-H", "DISA-601-HT"
						miGH = "DISA-601"
					Case "DISA-W-H", "DISA-W-HT"
						miGH = "DISA-W"
					Case "DISA-H-H", "DISA-H-HT"
						miGH = "DISA-H"
					Case "DISA-B-H", "DISA-B-HT"
						miGH = "DISA-B"
					Case "DISA-360-H", "DISA-360-HT"
						miGH = "DISA-360"
				End Select

				' The filter always compares model and slot count. Example: model DISA-601-HT,
				' Ranuras 2, Toberas "*", Longitud 1200 with LongitudX 1, Conexiones 2 and
				' Diametro 0 gives "Modelo = 'DISA-601' AND RANURAS=2 AND longitud <= 1200 AND
				' conexiones = 2".
				Dim misEspa As String = "Modelo = '" & miGH & "' AND RANURAS=" & miRanuras
				' "*" works as a wildcard: with it, any TOBERAS value matches.
				If Not miToberas = "*" Then misEspa = misEspa & " AND TOBERAS ='" & miToberas & "' "

				'DOMINAN LAS CONEXIONES
				If miGH = "DISA-360" Then
					' For the DISA-360 family, NW takes the place of length, and an NW of "0"
					' means no NW condition is added.
					If Not miNW = "0" Then misEspa = misEspa & " AND NW ='" & miNW & "' "
				Else
					' A Longitud of 0 adds no length condition. LongitudX chooses the comparison
					' (0 equal, 1 at most, 2 at least), and any other value adds nothing.
					If Not miLongitud = 0 Then
						Select Case miLongitudX
							Case 0 : misEspa = misEspa & " AND longitud = " & miLongitud
							Case 1 : misEspa = misEspa & " AND longitud <= " & miLongitud
							Case 2 : misEspa = misEspa & " AND longitud >= " & miLongitud
						End Select
					End If
				End If
				' The connection count is always compared exactly, so every run must set
				' Conexiones.
				misEspa = misEspa & " AND conexiones = " & miConexiones
				' Diameter follows the same pattern as length: 0 skips the condition, and
				' DiametroX 0, 1 or 2 means equal, at most or at least.
				If Not miDiametro = 0 Then
					Select Case miDiametroX
						Case 0 : misEspa = misEspa & " AND diametro = " & miDiametro
						Case 1 : misEspa = misEspa & " AND diametro <= " & miDiametro
						Case 2 : misEspa = misEspa & " AND diametro >= " & miDiametro
					End Select
				End If
				' Each matching catalogue row is imported into PATRON. The DataTable.Select
				' expression language evaluates the filter.
				For Each row As DataRow In disa.Tables(1).Select(misEspa)
					dtPatron.ImportRow(row)
				Next
			Catch ex As Exception
				Throw ex
			End Try
		End Sub
		Private Sub llenaModelos()
			' Handles the rows in PATRON order, so results are built in the order the filter
			' returned them.
			For Each row As DataRow In dtPatron.Rows
				unaDISA(row)
			Next
		End Sub
	End Class
End Namespace
