' Holds the input parameters and allowed ranges for a family of IMino calculators, checks
' candidate rows against those ranges, and keeps a table of models. The constructor builds the
' dtModelos schema. addLin produces a row with defaults that fit that schema. lineaValida
' normalises and range-checks a row using the *Lim arrays, so those arrays must be assigned before
' rows are validated. Setting Idioma loads localised texts for three derived types, and busTexto
' reads them, so Idioma must be set before any lookup. misModelos is an empty hook that derived
' classes override to fill dtModelos.
Option Explicit On
Imports BELVOVIA.Calculators.Extensions.LegacyVisualBasicExtensions


Namespace Mino
	Public Class clsBaseMino
		Implements IMino

		' MINODSA - VARIADORES DE MINOS / ALPHAS   -->> DEFINICION DE PROPIEDADES
		Protected calGen As New calculo.clsGeneral
		Protected SLtexto As New clsSacaTextosMinos
		Protected SLdata As datos.clsSacaDatosMinos
		Protected dtModelos As New DataTable
		Protected Minos As New DataSet
		''' <summary>
		''' Exposed read-only through Contador, Total and Mensaje; nothing in this class assigns
		''' these three fields, so derived classes set them.
		''' </summary>
		Protected miConteo As Integer
		Protected miTotal As Integer
		Protected miMensaje As String
		Protected miTIPO As String
		Protected miNW As Integer
		Protected miVena As String
		Protected miVzu As Integer
		Protected miLwa As Double
		Protected miAPT As Double
		Protected miX As Double
		Protected miY As Double
		Protected miVMAX As Double
		Protected miATH As Double
		Protected miATK As Double
		Protected miXKR As Double
		Protected miYH As Double
		Protected miI As Double
		Protected miTV As Double
		Private _textos As New DataTable
		''' <summary>
		''' Only these language codes are accepted by Idioma; any other value falls back to "EN".
		''' </summary>
		Protected lengList As New List(Of String)({"DE", "EN", "ES", "FR", "HU", "IT", "NL", "PL"})
		Private _lengua As String = "EN"
		Public WriteOnly Property Idioma As String Implements IMino.Idioma
			Set(value As String)
				' The runtime type name, which includes its namespace, is matched by substring to
				' choose the text set. If no name matches, _textos keeps whatever it held before.
				_lengua = If(lengList.Contains(value), value, "EN")
				If Me.GetType.ToString.Contains("clsMINODSA") Then
					_textos = SLtexto.sacaTextos("MINODSA", _lengua)
				ElseIf Me.GetType.ToString.Contains("clsMINODSX") Then
					_textos = SLtexto.sacaTextos("MINODSX", _lengua)
				ElseIf Me.GetType.ToString.Contains("clsMINOPAB") Then
					_textos = SLtexto.sacaTextos("MINOPAB", _lengua)
				End If
			End Set
		End Property
		' propiedades-----------------------------------------------------
		Public ReadOnly Property Mensaje() As String Implements IMino.Mensaje
			Get
				Return miMensaje
			End Get
		End Property
		Public ReadOnly Property Contador() As Integer Implements IMino.Contador
			Get
				Return miConteo
			End Get
		End Property
		Public ReadOnly Property Total() As Integer Implements IMino.Total
			Get
				Return miTotal
			End Get
		End Property
		Public WriteOnly Property TIPO As String Implements IMino.TIPO
			Set(value As String)
				miTIPO = value
			End Set
		End Property
		Public WriteOnly Property NW() As Integer Implements IMino.NW
			Set(ByVal Value As Integer)
				miNW = Value
			End Set
		End Property
		Public WriteOnly Property Vena() As String
			Set(ByVal Value As String)
				miVena = Value
			End Set
		End Property
		Public WriteOnly Property VZU() As Integer Implements IMino.VZU
			Set(ByVal Value As Integer)
				miVzu = Value
			End Set
		End Property
		Public WriteOnly Property LWA() As Double Implements IMino.LWA
			Set(ByVal Value As Double)
				miLwa = Value
			End Set
		End Property
		Public WriteOnly Property APT() As Double Implements IMino.APT
			Set(ByVal Value As Double)
				miAPT = Value
			End Set
		End Property
		' posición con respecto centro barrido en metros
		Public WriteOnly Property X() As Double Implements IMino.X
			Set(ByVal Value As Double)
				miX = Value
			End Set
		End Property
		' Posición con respecto canto superior burlete giratorio en metros
		Public WriteOnly Property Y() As Double Implements IMino.Y
			Set(ByVal Value As Double)
				miY = Value
			End Set
		End Property
		' Velocidad de funcionamiento en m/seg
		Public WriteOnly Property Vmax() As Double Implements IMino.Vmax
			Set(ByVal Value As Double)
				miVMAX = Value
			End Set
		End Property
		' Carrera libre en sentido horario en metros
		Public WriteOnly Property Ath() As Double Implements IMino.Ath
			Set(ByVal Value As Double)
				miATH = Value
			End Set
		End Property
		' Carrera libre en sentido antihorario en metros
		Public WriteOnly Property Atk() As Double Implements IMino.Atk
			Set(ByVal Value As Double)
				miATK = Value
			End Set
		End Property
		' Distancia entre ejes de giro en metros
		Public WriteOnly Property Xkr() As Double Implements IMino.Xkr
			Set(ByVal Value As Double)
				miXKR = Value
			End Set
		End Property
		Public WriteOnly Property Yh() As Double Implements IMino.Yh
			Set(ByVal Value As Double)
				miYH = Value
			End Set
		End Property
		Public WriteOnly Property I() As Double Implements IMino.I
			Set(ByVal Value As Double)
				miI = Value
			End Set
		End Property
		Public WriteOnly Property Tv() As Double Implements IMino.Tv
			Set(ByVal Value As Double)
				miTV = Value
			End Set
		End Property
		Public ReadOnly Property getModelos As DataTable Implements IMino.getModelos
			Get
				Return dtModelos
			End Get
		End Property


		''' <summary>
		''' Each limit array is read by lineaValida as an inclusive range, with index 0 as the
		''' minimum and index 1 as the maximum. The first three are Integer ranges to match the
		''' Integer columns VZU, LWA and APT.
		''' </summary>
		Public Property VZULim() As Integer() Implements IMino.VZULim
		Public Property LwaLim() As Integer() Implements IMino.LwaLim
		Public Property AptLim() As Integer() Implements IMino.AptLim

		Public Property XLim() As Double() Implements IMino.XLim
		Public Property YLim() As Double() Implements IMino.YLim
		Public Property VmaxLim() As Double() Implements IMino.VmaxLim
		Public Property AthLim() As Double() Implements IMino.AthLim
		Public Property AtkLim() As Double() Implements IMino.AtkLim
		Public Property XkrLim() As Double() Implements IMino.XkrLim
		Public Property YhLim() As Double() Implements IMino.YhLim
		Public Property ILim() As Double() Implements IMino.ILim
		Public Property TvLim() As Double() Implements IMino.TvLim

		''' <summary>
		''' Returns False when a value is not convertible, out of range, or when any exception is
		''' raised. On success the row is changed in place by clamping and by resetting the sentinel
		''' value, so callers get back a normalised row.
		''' </summary>
		Public Function lineaValida(ByVal linACT As DataRow) As Boolean Implements IMino.lineaValida
			Try
				If Not revisaLineaNumeros(linACT) Then
					Return False
				End If
				' APT values strictly between 0 and 5 are raised to 5 before the range check, so 3
				' becomes 5 and is then tested against AptLim. Zero and negative values are left
				' untouched.
				If linACT("APT") > 0 _
				  And linACT("APT") < 5 Then linACT("APT") = 5
				' Same clamping for LWA with a floor of 15: a value of 8 becomes 15, while 0 stays
				' 0.
				If linACT("LWA") > 0 _
				  And linACT("LWA") < 15 Then linACT("LWA") = 15
				'------VALORES TABULADOS-------------------------------------------------------------------
				If linACT("VZU") <> 0 AndAlso
					   (linACT("VZU") < Me.VZULim(0) Or linACT("VZU") > Me.VZULim(1)) Then
					Return False
				End If
				If linACT("LWA") <> 0 AndAlso
					   (linACT("LWA") < Me.LwaLim(0) Or linACT("LWA") > Me.LwaLim(1)) Then
					Return False
				End If
				If linACT("APT") <> 0 AndAlso
					   (linACT("APT") < Me.AptLim(0) Or linACT("APT") > Me.AptLim(1)) Then
					Return False
				End If
				'-------------VALORES CONTINUOS SIMPLES------------------------------------------------------
				If linACT("X") <> 0 AndAlso
					   (linACT("X") < Me.XLim(0) Or linACT("X") > Me.XLim(1)) Then
					Return False
				End If
				If linACT("Y") <> 0 AndAlso
					   (linACT("Y") < Me.YLim(0) Or linACT("Y") > Me.YLim(1)) Then
					Return False
				End If
				If linACT("VMAX") <> 0 AndAlso
					   (linACT("VMAX") < Me.VmaxLim(0) Or linACT("VMAX") > Me.VmaxLim(1)) Then
					Return False
				End If
				If linACT("ATK") <> 0 AndAlso
					   (linACT("ATK") < Me.AtkLim(0) Or linACT("ATK") > Me.AtkLim(1)) Then
					Return False
				End If
				If linACT("XKR") <> 0 AndAlso
					   (linACT("XKR") < Me.XkrLim(0) Or linACT("XKR") > Me.XkrLim(1)) Then
					Return False
				End If
				If linACT("ATH") <> 0 AndAlso
					   (linACT("ATH") < Me.AthLim(0) Or linACT("ATH") > Me.AthLim(1)) Then
					Return False
				End If
				If linACT("YH") <> 0 AndAlso
					   (linACT("YH") < Me.YhLim(0) Or linACT("YH") > Me.YhLim(1)) Then
					Return False
				End If
				If linACT("I") <> 0 AndAlso
					   (linACT("I") < Me.ILim(0) Or linACT("I") > Me.ILim(1)) Then
					Return False
				End If
				If linACT("TV") <> 0 AndAlso
					   (linACT("TV") < Me.TvLim(0) Or linACT("TV") > Me.TvLim(1)) Then
					Return False
				End If

				' The -1000000 sentinel is reset to 0 only after every range check has passed.
				' Because the sentinel is nonzero, a row carrying it reaches this point only if
				' the matching lower limit admits -1000000.
				If linACT("VZU") = -1000000 Then
					linACT("VZU") = 0
				End If
				If linACT("LWA") = -1000000 Then
					linACT("LWA") = 0
				End If
				If linACT("APT") = -1000000 Then
					linACT("APT") = 0
				End If
				If linACT("X") = -1000000 Then
					linACT("X") = 0
				End If
				If linACT("Y") = -1000000 Then
					linACT("Y") = 0
				End If
				If linACT("VMAX") = -1000000 Then
					linACT("VMAX") = 0
				End If
				If linACT("ATK") = -1000000 Then
					linACT("ATK") = 0
				End If
				If linACT("XKR") = -1000000 Then
					linACT("XKR") = 0
				End If
				If linACT("ATH") = -1000000 Then
					linACT("ATH") = 0
				End If
				If linACT("YH") = -1000000 Then
					linACT("YH") = 0
				End If
				If linACT("I") = -1000000 Then
					linACT("I") = 0
				End If
				If linACT("TV") = -1000000 Then
					linACT("TV") = 0
				End If


				Return True
			Catch ex As Exception
				Return False
			End Try
		End Function

		''' <summary>
		''' IsNumeric on the Integer returned by CInt is always true, so each test effectively
		''' passes whenever CInt succeeds. Text, DBNull, or a value too large for Integer makes CInt
		''' throw, and the Catch returns False. Fractions are rounded, so 2.5 still passes.
		''' </summary>
		Public Function revisaLineaNumeros(ByVal linACT As DataRow) As Boolean
			Try
				'-------------VALORES ENTEROS------------------------------------------------------
				If Not IsNumeric(CInt(linACT("VZU"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("APT"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("LWA"))) Then
					Return False
				End If
				'-------------VALORES CONTINUOS SIMPLES------------------------------------------------------
				If Not IsNumeric(CInt(linACT("X"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("Y"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("VMAX"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("ATH"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("ATK"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("XKR"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("YH"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("I"))) Then
					Return False
				End If
				If Not IsNumeric(CInt(linACT("TV"))) Then
					Return False
				End If
				Return True
			Catch ex As Exception
				Return False
			End Try
		End Function

		''' <summary>
		''' Column names and types here are what addLin, lineaValida and revisaLineaNumeros index by
		''' name, so renaming a column breaks them. The method is meant to run once, from the
		''' constructor, because adding the same column names again to the same table fails.
		''' </summary>
		Private Sub CreaTipos()

			dtModelos.TableName = "MINO"
			dtModelos.Columns.Add("TIPO", GetType(String))
			dtModelos.Columns.Add("NW", GetType(Integer))
			dtModelos.Columns.Add("VENA", GetType(String))
			dtModelos.Columns.Add("VZU", GetType(Integer))
			dtModelos.Columns.Add("LWA", GetType(Integer))
			dtModelos.Columns.Add("APT", GetType(Integer))
			dtModelos.Columns.Add("X", GetType(Double))
			dtModelos.Columns.Add("Y", GetType(Double))
			dtModelos.Columns.Add("VMAX", GetType(Double))
			dtModelos.Columns.Add("ATH", GetType(Double))
			dtModelos.Columns.Add("ATK", GetType(Double))
			dtModelos.Columns.Add("XKR", GetType(Double))
			dtModelos.Columns.Add("YH", GetType(Double))
			dtModelos.Columns.Add("I", GetType(Double))
			dtModelos.Columns.Add("TV", GetType(Double))
			dtModelos.Columns.Add("PRECIO", GetType(Double))
			dtModelos.Columns.Add("PG", GetType(String))
			dtModelos.Columns.Add("DLLVERSION", GetType(String))

			dtModelos.Columns.Add("CODIGO", GetType(String))
			dtModelos.Columns.Add("TEXTO", GetType(String))

			dtModelos.AcceptChanges()

		End Sub

		''' <summary>
		''' The ByRef parameter shadows the dtModelos field, so any table with this schema can be
		''' passed in. NewRow returns a detached row, which the caller must add to Rows itself.
		''' </summary>
		Protected Function addLin(ByRef dtModelos As DataTable) As DataRow Implements IMino.addLin

			Dim nwLIN As DataRow = dtModelos.NewRow()
			nwLIN("TIPO") = "" 'modelo
			' Numeric defaults are 0, which lineaValida treats as "not given" and skips in its
			' range checks.
			nwLIN("NW") = 0
			nwLIN("VENA") = ""
			nwLIN("VZU") = 0
			nwLIN("LWA") = 0
			nwLIN("APT") = 0
			nwLIN("X") = 0
			nwLIN("Y") = 0
			nwLIN("VMAX") = 0
			nwLIN("ATH") = 0
			nwLIN("ATK") = 0
			nwLIN("XKR") = 0
			nwLIN("YH") = 0
			nwLIN("I") = 0
			nwLIN("TV") = 0
			nwLIN("PRECIO") = 0
			nwLIN("PG") = ""
			' Records the version of the assembly that defines the runtime type, which for a
			' derived class may differ from this base class's assembly.
			nwLIN("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
			nwLIN("CODIGO") = ""
			nwLIN("TEXTO") = ""

			Return nwLIN

		End Function
		''' <summary>
		''' Delegates to clsCamposFuncionMinos built for the given tipo and returns its cuadros
		''' list. Any failure is rethrown to the caller.
		''' </summary>
		Public Function cuadroFN(tipo As String) As List(Of comun.DTOs.objCuadroFn) Implements IMino.cuadroFN
			Try
				Dim camposFN As New datos.clsCamposFuncionMinos(tipo)
				Return camposFN.cuadros
			Catch ex As Exception
				Throw ex
			End Try
		End Function

		''' <summary>
		''' Single quotes in var and opc are doubled so they remain literals inside the Select
		''' filter; for example, var "a'b" becomes 'a''b'. A text is returned only when exactly one
		''' row matches, and zero or several matches give Nothing. The default opc "--" selects the
		''' rows stored with that option value.
		''' </summary>
		Public Function busTexto(ByVal var As String, Optional opc As String = "--") As String Implements IMino.busTexto
			Dim fIL = _textos.Select($"var ='{Replace(var, "'", "''")}' AND opc='{Replace(opc, "'", "''")}'")
			If fIL.Length = 1 Then
				Return fIL(0).Item("texto")
			End If
			Return Nothing
		End Function

		''' <summary>
		''' Building the schema here means getModelos returns a table with all columns even before
		''' misModelos has added any rows.
		''' </summary>
		Public Sub New()
			CreaTipos()
		End Sub
		''' <summary>
		''' Empty in the base class; derived classes override it to fill dtModelos, typically
		''' through addLin.
		''' </summary>
		Public Overridable Sub misModelos() Implements IMino.misModelos


		End Sub


	End Class
End Namespace
