' Generates a list of WGA grille models that match the selected type, height and length, and fills
' in their air and sound figures from coefficient tables. The constructor loads the model and
' coefficient datasets. misModelos then widens dtModelos with the code-segment columns, filters
' the model table into dtPatron, and turns each match into a finished row. For every row,
' calculoWGA runs calculo four times, interpolating between the two whole VK values when VK is
' fractional. calculo fills each zero quantity that can be derived from the quantities already
' known.
Imports GalvaVia.SLrutinas
Namespace REJILLAS
	Public Class WGA
		Inherits GalvaVia.REJILLAS.BaseREJ
		Implements IWGA

		''' <summary>
		''' Holds only the TIPO, H and L columns of the model rows that pass the filter; it is
		''' rebuilt on every creaPatron call.
		''' </summary>
		Protected dtPatron As DataTable
		''' <summary>
		''' Replaced in the constructor by the "COE" data. buscaCoe reads its second table (index
		''' 1).
		''' </summary>
		Protected Coef As New DataSet

		''' <summary>
		''' The datasets must be loaded here, before misModelos runs, because creaPatron and
		''' buscaCoe read them.
		''' </summary>
		Public Sub New()
			SLdata = New GalvaVia.datos.DatosRejillas("WGA")
			Rejillas = SLdata.sacaDatos("MOD")
			Coef = SLdata.sacaDatos("COE")
			iniLimites()
			miConteo = 0
		End Sub

		Public Overrides Sub misModelos()
			' WGA-R heights are stored 10 higher in the model table. For example, a requested
			' height of 115 is searched as 125, and unWGA subtracts 10 again after the
			' calculation. The H used in the coefficient lookup therefore stays at the stored
			' value.
			If miTIPO.ToString.StartsWith("WGA-R") AndAlso miH > 0 Then miH += 10
			' The order matters: the x* columns must exist before nuevalinea writes to them, and
			' dtPatron must exist before llenaTIPOs reads it.
			adaptaTable()
			creaPatron()
			llenaTIPOs()
		End Sub

		Private Sub creaPatron()
			dtPatron = New DataTable
			dtPatron.TableName = "PATRON"
			dtPatron.Columns.Add("TIPO", GetType(String))
			dtPatron.Columns.Add("H", GetType(Integer))
			dtPatron.Columns.Add("L", GetType(Integer))
			dtPatron.AcceptChanges()

			Dim SQL As String = ""
			SQL &= "TIPO = '" & miTIPO.ToString & "'"
			' A zero height or length adds no condition, so every height or length is accepted.
			' miHx and miLx pick equal (0), at most (1) or at least (2); any other value also adds
			' no condition.
			If miH <> 0 Then
				Select Case miHx
					Case 0 : SQL &= " AND H = " & miH
					Case 1 : SQL &= " AND H <= " & miH
					Case 2 : SQL &= " AND H >= " & miH
				End Select
			End If

			If miL <> 0 Then
				Select Case miLx
					Case 0 : SQL &= " AND L = " & miL
					Case 1 : SQL &= " AND L <= " & miL
					Case 2 : SQL &= " AND L >= " & miL
				End Select
			End If

			' ImportRow copies only the columns that dtPatron defines, so only TIPO, H and L
			' survive from each matching model row.
			For Each export As DataRow In Rejillas.Tables(1).Select(SQL)
				dtPatron.ImportRow(export)
			Next

		End Sub

		Public Sub llenaTIPOs()

			For Each lineaBase As DataRow In dtPatron.Rows
				unWGA(lineaBase)
			Next

		End Sub

		Private Sub unWGA(ByVal linea As DataRow)

			' The new row starts from the user's inputs and the parts of _xCodigo, then takes H
			' and L from the pattern row. The length segment is zero-padded to five digits, so 525
			' becomes "00525".
			Dim lin As DataRow = nuevalinea(dtModelos)
			lin("TIPO") = miTIPO
			lin("H") = linea("H")
			lin("L") = linea("L")
			lin("xLongitud") = linea("L").ToString.Trim.PadLeft(5, "0")
			lin("xAltura") = linea("H")

			' calculo fills a field only when it is zero and its inputs are non-zero. A value
			' derived late in one pass, such as X from I, can only feed the earlier formulas on
			' the next pass. Four passes let such chains settle.
			For n As Integer = 1 To 4
				calculoWGA(lin)
			Next

			If miTIPO.ToString.StartsWith("WGA-R") Then
				lin("H") -= 10
			End If

			' Only rows that pass lineaValida get a code and texts, are added to dtModelos and are
			' counted. Rows that fail are never added.
			If lineaValida(lin) Then
				lin("xAltura") = lin("H")
				lin("CODIGO") = CreaCodigo(lin)
				lin("TEXTO") = Descripcion(lin("CODIGO"))
				lin("DC_TEXTO") = TextoDC(lin)
				dtModelos.Rows.Add(lin)
				miConteo += 1
				RowToObject(lin)
			End If


		End Sub

		''' <summary>
		''' The dtModelos parameter shadows the inherited field of the same name. _xCodigo must
		''' split on "-" into at least 13 parts, or the indexing below throws.
		''' </summary>
		Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
			Dim export As DataRow = addLin(dtModelos)
			export("TIPO") = ""
			export("H") = 0
			export("L") = 0
			' An empty air value is stored as "Z".
			export("AIRE") = If(miAire = "", "Z", miAire)
			export("TECHO") = miTecho
			export("COMPUERTA") = miCompuerta
			export("MONTAJE") = miVena
			export("TEMPERATURA") = miTemperatura.ToString.ToUpper
			export("VK") = miVk
			export("VZU") = miVzu
			export("LWA") = miLwa
			export("APT") = miAPT
			export("X") = miX
			export("Y") = miY
			export("VMAX") = miVMAX
			export("ATOH") = miATOH
			export("ATOK") = miATOK
			export("XKR") = miXKR
			export("YH") = miYH
			export("I") = miI
			export("TV") = miTV

			export("PRECIO") = 0
			export("PG") = ""

			Dim ss As String() = _xCodigo.Split("-")
			export("xTipo") = ss(0)
			export("xEjecucion") = ss(1)
			export("xConfiguracion") = ss(2)
			export("xLongitud") = ss(3)
			export("xAltura") = ss(4)
			export("xLinea") = ss(5)
			export("xMaterial") = ss(6)
			export("xBarniz") = ss(7)
			export("xToberasColor") = ss(8)
			export("xFijacion") = ss(9)
			export("xCompuerta") = ss(10)
			export("xProteccion") = ss(11)
			export("xServoMotor") = ss(12)

			Return export
		End Function

		Public Sub calculoWGA(ByRef la As DataRow)

			' A whole VK is calculated directly. A fractional VK is calculated at the whole values
			' on each side and then interpolated. For example, 7.5 uses results for 7 and 8. The
			' last argument of interpolar gives the number of decimals, matching the rounding that
			' calculo uses for each field.
			If Int(la("VK")) = la("VK") Then
				Dim reso As DataRow = calculo(la, la("VK"))
				la("VZU") = reso("VZU")
				la("LWA") = reso("LWA")
				la("APT") = reso("APT")
				la("X") = reso("X")
				la("Y") = reso("Y")
				la("VMAX") = reso("VMAX")
				la("ATOH") = reso("ATOH")
				la("ATOK") = reso("ATOK")
				la("XKR") = reso("XKR")
				la("YH") = reso("YH")
				la("I") = reso("I")
				la("TV") = reso("TV")
			Else
				Dim kInf As Integer = Math.Floor(la("VK"))
				Dim kSup As Integer = Math.Ceiling(la("VK"))
				Dim resoInf As DataRow = calculo(la, kInf)
				Dim resoSup As DataRow = calculo(la, kSup)

				la("VZU") = calGen.interpolar(miVk, kInf, kSup, resoInf("VZU"), resoSup("VZU"), 0)
				la("LWA") = calGen.interpolar(miVk, kInf, kSup, resoInf("LWA"), resoSup("LWA"), 0)
				la("APT") = calGen.interpolar(miVk, kInf, kSup, resoInf("APT"), resoSup("APT"), 0)
				la("X") = calGen.interpolar(miVk, kInf, kSup, resoInf("X"), resoSup("X"), 2)
				la("Y") = calGen.interpolar(miVk, kInf, kSup, resoInf("Y"), resoSup("Y"), 2)
				la("VMAX") = calGen.interpolar(miVk, kInf, kSup, resoInf("VMAX"), resoSup("VMAX"), 2)
				la("ATOH") = calGen.interpolar(miVk, kInf, kSup, resoInf("ATOH"), resoSup("ATOH"), 0)
				la("ATOK") = calGen.interpolar(miVk, kInf, kSup, resoInf("ATOK"), resoSup("ATOK"), 0)
				la("XKR") = calGen.interpolar(miVk, kInf, kSup, resoInf("XKR"), resoSup("XKR"), 2)
				la("YH") = calGen.interpolar(miVk, kInf, kSup, resoInf("YH"), resoSup("YH"), 1)
				la("I") = calGen.interpolar(miVk, kInf, kSup, resoInf("I"), resoSup("I"), 1)
				la("TV") = calGen.interpolar(miVk, kInf, kSup, resoInf("TV"), resoSup("TV"), 2)
			End If

		End Sub

		Public Function calculo(ByVal laLin As DataRow, ByVal Vk As Integer) As DataRow
			Try
				' The clone gives the working row the same schema in a separate table, so the
				' caller's row and dtModelos are left untouched while VK is replaced by the whole
				' value.
				Dim dt As DataTable = laLin.Table.Clone
				Dim lin As DataRow = dt.NewRow

				lin("TIPO") = laLin("TIPO")
				lin("H") = laLin("H")
				lin("L") = laLin("L")
				lin("TECHO") = laLin("TECHO")

				lin("VK") = Vk
				lin("COMPUERTA") = laLin("COMPUERTA")
				lin("MONTAJE") = laLin("MONTAJE")
				lin("TEMPERATURA") = laLin("TEMPERATURA")
				lin("VZU") = laLin("VZU")
				lin("LWA") = laLin("LWA")
				lin("APT") = laLin("APT")
				lin("X") = laLin("X")
				lin("Y") = laLin("Y")
				lin("VMAX") = laLin("VMAX")
				lin("ATOH") = laLin("ATOH")
				lin("ATOK") = laLin("ATOK")
				lin("XKR") = laLin("XKR")
				lin("YH") = laLin("YH")
				lin("I") = laLin("I")
				lin("TV") = laLin("TV")

				dt.Rows.Add(lin)
				' If buscaCoe finds no single matching coefficient row it returns Nothing, and the
				' next line then throws; the Catch block rethrows that exception unchanged.
				Dim coe As DataRow = buscaCoe(lin)
				' f200 is a size offset, f555 + f556 * ln(AREA), that is added to every
				' sound-level formula below.
				Dim f200 As Double = coe("f555") + coe("f556") * Math.Log(coe("AREA"))

				' Mounting "R" links VZU, LWA and APT through logarithms and exponentials that can
				' be inverted directly. The other mountings use polynomials in q = F101 *
				' VZU^F102.
				If lin("MONTAJE") = "R" Then
					If lin("VZU") = 0 And lin("LWA") <> 0 Then lin("VZU") = calGen.miRedondeo((Math.Exp((((lin("LWA") - f200) - coe("F201")) / coe("F202"))) / coe("F101")) ^ (1 / coe("F102")), 0)
					If lin("APT") = 0 And lin("LWA") <> 0 Then lin("APT") = calGen.miRedondeo(Math.Exp((((lin("LWA") - f200) - coe("F203")) / coe("F204"))), 0)
					If lin("LWA") = 0 And lin("VZU") <> 0 Then lin("LWA") = calGen.miRedondeo(coe("F201") + coe("F202") * Math.Log(coe("F101") * (lin("VZU") ^ coe("F102"))) + f200, 0)
					If lin("LWA") = 0 And lin("APT") <> 0 Then lin("LWA") = calGen.miRedondeo(coe("F203") + coe("F204") * Math.Log(lin("APT")) + f200, 0)
				Else
					' The sound level is a fifth-degree polynomial in q plus f200.
					If lin("LWA") = 0 And lin("VZU") <> 0 Then lin("LWA") = calGen.miRedondeo(coe("F300") + coe("F301") * (coe("F101") * (lin("VZU") ^ coe("F102"))) + coe("F302") * ((coe("F101") * (lin("VZU") ^ coe("F102"))) ^ 2) + coe("F303") * ((coe("F101") * (lin("VZU") ^ coe("F102"))) ^ 3) + coe("F304") * ((coe("F101") * (lin("VZU") ^ coe("F102"))) ^ 4) + coe("F305") * ((coe("F101") * (lin("VZU") ^ coe("F102"))) ^ 5) + f200, 0)
					' Below VK 6 the pressure loss follows a power law in q; from VK 6 up it
					' follows a quadratic.
					If lin("VK") < 6 Then
						If lin("APT") = 0 And lin("VZU") <> 0 Then lin("APT") = calGen.miRedondeo(coe("F320") * (coe("F101") * (lin("VZU") ^ coe("F102"))) ^ coe("F321") * coe("F444"), 0)
					Else
						If lin("APT") = 0 And lin("VZU") <> 0 Then lin("APT") = calGen.miRedondeo((coe("F330") + coe("F331") * (coe("F101") * (lin("VZU") ^ coe("F102"))) + coe("F332") * ((coe("F101") * (lin("VZU") ^ coe("F102"))) ^ 2)) * coe("F444"), 0)
					End If

					' The polynomials have no closed-form inverse, so VZU is found by the linear
					' searches in VzuLwa and VzuApt.
					If lin("VZU") = 0 And lin("LWA") <> 0 Then lin("VZU") = calGen.miRedondeo(VzuLwa(coe, lin("LWA"), f200), 0)
					If lin("VZU") = 0 And lin("APT") <> 0 Then lin("VZU") = calGen.miRedondeo(VzuApt(coe, lin("APT"), lin("Vk")), 0)
				End If
				' VMAX = M101 * VZU^M102 * X^M103. The next two lines solve the same relation for
				' VZU or for X when the other two values are known.
				If lin("VMAX") = 0 And lin("VZU") <> 0 And lin("X") <> 0 Then lin("VMAX") = calGen.miRedondeo(coe("M101") * (lin("VZU") ^ coe("M102")) * (lin("X") ^ coe("M103")), 2)
				If lin("VZU") = 0 And lin("VMAX") <> 0 And lin("X") <> 0 Then lin("VZU") = calGen.miRedondeo(((lin("VMAX") / (coe("M101") * (lin("X") ^ coe("M103")))) ^ (1 / coe("M102"))), 0)
				If lin("X") = 0 And lin("VMAX") <> 0 And lin("VZU") <> 0 Then lin("X") = calGen.miRedondeo(((lin("VMAX") / (coe("M101") * (lin("VZU") ^ coe("M102")))) ^ (1 / coe("M103"))), 2)

				'HAsta aqui es compartido !!!
				If lin("TEMPERATURA") = "F" Then
					If lin("TECHO") = "NO" Then
						' Without a ceiling, the four quantities satisfy one log-linear relation
						' through S101 to S106. Each line solves it for the one unknown when the
						' other three are non-zero.
						If lin("VZU") = 0 And lin("X") <> 0 And lin("Y") <> 0 And lin("ATOK") <> 0 Then lin("VZU") = calGen.miRedondeo(Math.Exp((coe("S102") + coe("S103") * Math.Log(lin("ATOK")) + coe("S104") * Math.Log(lin("Y")) + coe("S105") + coe("S106") * Math.Log(lin.Item("x"))) / -coe("S101")), 0)
						If lin("ATOK") = 0 And lin("X") <> 0 And lin("Y") <> 0 And lin("VZU") <> 0 Then lin("ATOK") = calGen.miRedondeo(Math.Exp((coe("S101") * Math.Log(lin("VZU")) + coe("S102") + coe("S104") * Math.Log(lin("Y")) + coe("S105") + coe("S106") * Math.Log(lin("X"))) / -coe("S103")), 0)
						If lin("Y") = 0 And lin("X") <> 0 And lin("ATOK") <> 0 And lin("VZU") <> 0 Then lin("Y") = calGen.miRedondeo(Math.Exp((coe("S101") * Math.Log(lin("VZU")) + coe("S102") + coe("S103") * Math.Log(lin("ATOK")) + coe("S105") + coe("S106") * Math.Log(lin("X"))) / -coe("S104")), 2)
						If lin("X") = 0 And lin("Y") <> 0 And lin("ATOK") <> 0 And lin("VZU") <> 0 Then lin("X") = calGen.miRedondeo(Math.Exp((coe("S101") * Math.Log(lin("VZU")) + coe("S102") + coe("S103") * Math.Log(lin("ATOK")) + coe("S104") * Math.Log(lin("Y")) + coe("S105")) / -coe("S106")), 2)
					Else
						' With a ceiling, XKR follows a power law in VZU and ATOK.
						If lin("XKR") = 0 And lin("VZU") <> 0 And lin("ATOK") <> 0 Then lin("XKR") = calGen.miRedondeo(coe("K101") * (lin("VZU") ^ coe("K102")) * (lin("ATOK") ^ coe("K103")), 1)
						If lin("ATOK") = 0 And lin("VZU") <> 0 And lin("XKR") <> 0 Then lin("ATOK") = calGen.miRedondeo((lin("XKR") / (coe("K101") * (lin("VZU") ^ coe("K102")))) ^ (1 / coe("K103")), 0)
						If lin("VZU") = 0 And lin("XKR") <> 0 And lin("ATOK") <> 0 Then lin("VZU") = calGen.miRedondeo((lin("XKR") / (coe("K101") * (lin("ATOK") ^ coe("K103")))) ^ (1 / coe("K102")), 0)

					End If
				Else
					' For the other temperature values, YH follows a power law in VZU and ATOH.
					If lin("YH") = 0 And lin("ATOH") <> 0 And lin("VZU") <> 0 Then lin("YH") = calGen.miRedondeo(coe("Y101") * (lin("VZU") ^ coe("Y102")) * (lin("ATOH") ^ coe("Y103")), 1)
					If lin("ATOH") = 0 And lin("VZU") <> 0 And lin("YH") <> 0 Then lin("ATOH") = calGen.miRedondeo((lin("YH") / (coe("Y101") * (lin("VZU") ^ coe("Y102")))) ^ (1 / coe("Y103")), 0)
					If lin("VZU") = 0 And lin("YH") <> 0 And lin("ATOH") <> 0 Then lin("VZU") = calGen.miRedondeo((lin("YH") / (coe("Y101") * (lin("ATOH") ^ coe("Y103")))) ^ (1 / coe("Y102")), 0)
				End If
				If lin("I") = 0 And lin("X") <> 0 Then lin("I") = calGen.miRedondeo(coe("I101") * lin("X") + coe("I102"), 1)
				If lin("X") = 0 And lin("I") <> 0 Then lin("X") = calGen.miRedondeo((lin("I") - coe("I102")) / coe("I101"), 2)
				If lin("TV") = 0 And lin("X") <> 0 Then lin("TV") = calGen.miRedondeo(coe("T101") * (lin("X") ^ coe("T102")), 2)
				If lin("X") = 0 And lin("TV") <> 0 Then lin("X") = calGen.miRedondeo((lin("TV") / coe("T101")) ^ (1 / coe("T102")), 2)

				Return lin
			Catch ex As Exception
				Throw
			End Try
		End Function

		''' <summary>
		''' Scans VZU from 50 to 3000 and returns the value just below the first one whose rounded
		''' predicted LWA exceeds the target. For example, if 300 predicts 35 and 301 predicts 36, a
		''' target of 35 returns 300. A result below 50, such as when 50 already exceeds the target,
		''' becomes 0. If no VZU in the range exceeds the target, reso keeps its starting 0.
		''' </summary>
		Public Function VzuLwa(ByVal k As DataRow, ByVal LWA As Double, ByVal KF As Double) As Integer
			Dim reso As Integer = 0
			For VZU As Integer = 50 To 3000
				If CInt(Math.Round(k("F300") + k("F301") * (k("F101") * (VZU ^ k("F102"))) + k("F302") * ((k("F101") * (VZU ^ k("F102"))) ^ 2) + k("F303") * ((k("F101") * (VZU ^ k("F102"))) ^ 3) + k("F304") * ((k("F101") * (VZU ^ k("F102"))) ^ 4) + k("F305") * ((k("F101") * (VZU ^ k("F102"))) ^ 5) + KF, 0)) > LWA Then
					reso = VZU - 1
					Exit For
				End If
			Next
			Return IIf(reso < 50, 0, reso)
		End Function

		''' <summary>
		''' Works the same way as VzuLwa, but against the pressure loss, using the same VK-dependent
		''' formula as calculo.
		''' </summary>
		Public Function VzuApt(ByVal k As DataRow, ByVal APT As Double, ByVal VK As Integer) As Integer
			Dim reso As Integer = 0
			Dim valor As Integer = 0
			For VZU As Integer = 50 To 3000
				If VK < 6 Then
					valor = Math.Round(k("F320") * (k("F101") * (VZU ^ k("F102"))) ^ k("F321") * k("F444"), 0)
				Else
					valor = Math.Round((k("F330") + k("F331") * (k("F101") * (VZU ^ k("F102"))) + k("F332") * ((k("F101") * (VZU ^ k("F102"))) ^ 2)) * k("F444"), 0)

				End If
				If valor > APT Then
					reso = VZU - 1
					Exit For
				End If
			Next
			Return IIf(reso < 50, 0, reso)
		End Function

		''' <summary>
		''' The coefficient row is matched on height, length, damper, outlet (taken from MONTAJE),
		''' whole VK and ceiling. Zero matches or several matches both return Nothing.
		''' </summary>
		Public Function buscaCoe(ByVal linACT As DataRow) As DataRow
			Dim SQL As String = String.Format("TIPO = 'WGA' AND {0} AND {1} AND {2} AND {3} AND {4} AND {5}",
																	" H =" & linACT("H"),
																	" L =" & linACT("L"),
																	" COMPUERTA=" & CInt(linACT("COMPUERTA")),
																	" SALIDA ='" & linACT("MONTAJE") & "'",
																	" VK=" & linACT("VK"),
																	" TECHO ='" & linACT("TECHO") & "'")
			Dim recs() As DataRow = Coef.Tables(1).Select(SQL)
			If recs.Length = 1 Then Return recs(0) Else Return Nothing
		End Function


		''' <summary>
		''' Each array holds a lower bound and an upper bound for one quantity.
		''' </summary>
		Public Sub iniLimites()
			VkLim = {1, 12}
			VZULim = {50, 3000}
			AptLim = {0, 250}
			LwaLim = {0, 60}
			XLim = {2, 30}
			YLim = {0.5, 30}
			VmaxLim = {0.1, 1.5}
			AthLim = {4, 30}
			AtkLim = {4, 30}
			XkrLim = {3, 20}
			YhLim = {1, 15}
			ILim = {5, 200}
			TvLim = {0.01, 0.4}
		End Sub

		''' <summary>
		''' Columns.Add throws if a column with the same name already exists, so these 13 columns
		''' can be added only once to a given dtModelos schema. They match the 13 parts of _xCodigo
		''' and of the code built by CreaCodigo.
		''' </summary>
		Private Sub adaptaTable()
			dtModelos.Columns.Add("xTipo", GetType(String))
			dtModelos.Columns.Add("xEjecucion", GetType(String))
			dtModelos.Columns.Add("xConfiguracion", GetType(String))
			dtModelos.Columns.Add("xLongitud", GetType(String))
			dtModelos.Columns.Add("xAltura", GetType(String))
			dtModelos.Columns.Add("xLinea", GetType(String))
			dtModelos.Columns.Add("xMaterial", GetType(String))
			dtModelos.Columns.Add("xBarniz", GetType(String))
			dtModelos.Columns.Add("xToberasColor", GetType(String))
			dtModelos.Columns.Add("xFijacion", GetType(String))
			dtModelos.Columns.Add("xCompuerta", GetType(String))
			dtModelos.Columns.Add("xProteccion", GetType(String))
			dtModelos.Columns.Add("xServoMotor", GetType(String))
			dtModelos.AcceptChanges()

		End Sub

		Protected Function CreaCodigo(ByVal l As DataRow) As String
			' The length is padded to five digits and the height to three, so H 115 and L 525 give
			' the segments "00525" and "115".
			Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", l("xTipo"), l("xEjecucion"), l("xConfiguracion"), l("xLongitud").ToString.Trim.PadLeft(5, "0"), l("xAltura").ToString.Trim.PadLeft(3, "0"), l("xLinea"), l("xMaterial"), l("xBarniz"), l("xToberasColor"), l("xFijacion"), l("xCompuerta"), l("xProteccion"), l("xServoMotor"))
		End Function

		Protected Function TextoDC(ByVal l As DataRow) As String
			' The damper text, with [DRS] replaced by the damper value, is included only when the
			' damper is non-zero. It is followed by two spaces and the ceiling text.
			Return String.Format("{0}  {1}", If(CInt(l("COMPUERTA")) <> 0, oTxt("DC_COMPUERTA", "--").Replace("[DRS]", l("COMPUERTA")), ""), oTxt("DC_TECHO", l("TECHO")))
		End Function


		Public Overrides Function Descripcion(ByVal codigo As String) As String
			Dim ss As String() = codigo.Split("-")
			' Each code segment is looked up through oTxt. The length and height are converted
			' with CInt so the padding disappears, and "00525" is shown as 525.
			Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11} | {12}", oTxt("TIPO", ss(0)), oTxt("EJECUCION", ss(1)), oTxt("CONFIGURACION", ss(2)), oTxt("LONGITUD", "--").Replace("[L]", CInt(ss(3))), oTxt("ALTURA", "--").Replace("[A]", CInt(ss(4))), oTxt("LINEA", ss(5)), oTxt("MATERIAL", ss(6)), oTxt("BARNIZ", ss(7)), oTxt("TOBERASCOLOR", ss(8)), oTxt("FIJACION", ss(9)), oTxt("COMPUERTA", ss(10)), oTxt("PROTECCION", ss(11)), oTxt("SERVOMOTOR", ss(12)))
		End Function


		Public ReadOnly Property Largos(ByVal tipo As String) As List(Of String) Implements IWGA.Largos
			Get
				Select Case tipo
					' The leading "0" is the value for which creaPatron adds no length condition.
					' Only the F0 and V0 variants offer 1225.
					Case "WGA-Q-F0", "WGA-Q-V0", "WGA-R-F0", "WGA-R-V0" : Return New List(Of String) From {"0", "325", "425", "525", "625", "825", "1025", "1225"}
					Case Else : Return New List(Of String) From {"0", "325", "425", "525", "625", "825", "1025"}
				End Select
			End Get
		End Property

		Public ReadOnly Property Altos(ByVal tipo As String) As List(Of String) Implements IWGA.Altos
			Get
				Select Case tipo
					' The WGA-R heights are 10 below the WGA-Q ones, matching the +10 and −10
					' shift that misModelos and unWGA apply to WGA-R types.
					Case "WGA-R-F0", "WGA-R-V0", "WGA-R-VG", "WGA-R-VE", "WGA-R-VT" : Return New List(Of String) From {"0", "115", "215"}
					Case "WGA-Q-VG", "WGA-Q-VE", "WGA-Q-VT" : Return New List(Of String) From {"0", "125", "225"}
					Case Else : Return New List(Of String) From {"0", "125", "225", "325"}
				End Select
			End Get
		End Property


	End Class

End Namespace
