Option Explicit On

Imports System.Reflection
Imports MathNet.Numerics
Imports BELVOVIA.Calculators.Extensions

Namespace disa
    Partial Public Class clsDISA
        Implements IDISA

        ''' <summary>
        ''' Processes one catalogue line. The row is built detached and is only added to dtModelos
        ''' at the end if it validates, so a rejected line leaves the table untouched but may still
        ''' have changed the shared mi* fields.
        ''' </summary>
        Private Sub unaDISA(linea As DataRow)
            Dim coefA As Double
            Dim coefB As Double
            Dim linCoe As DataRow
            Dim nToberas As Integer
            Dim newToberas As Integer
            Dim factorKs As Double
            Dim factorCd As Double
            Dim miRow As DataRow

            ' Starts from a row whose listed columns are already 0 or "", so columns not set below
            ' (NW, OPCIONES, results) have usable defaults.
            miRow = nuevalinea(dtModelos)
            miRow.Item("Modelo") = miModelo
            ' CDbl(miUso) must be numeric. 0 maps to "R" and 1 to "C", and every other value,
            ' including 2, maps to "A".
            miRow.Item("USO") = If(CDbl(miUso) = 0, "R", If(CDbl(miUso) = 1, "C", "A"))
            miRow.Item("TUBOS") = miTubos
            miRow.Item("RANURAS") = linea.Item("RANURAS")
            miRow.Item("TOBERAS") = linea.Item("TOBERAS")
            miRow.Item("LONGITUD") = linea.Item("LONGITUD")
            ' LG defaults to LONGITUD and is adjusted per family below. Models not listed keep it
            ' unchanged.
            miRow.Item("LG") = linea.Item("LONGITUD")

            Select Case miRow.Item("Modelo").ToString
                Case "DISA-300-H", "DISA-300-HT"
                    miRow.Item("LG") = linea.Item("LONGITUD") - 8
                Case "DISA-601-H", "DISA-601-HT"
                    miRow.Item("LG") = linea.Item("LONGITUD") - 8
                Case "DISA-H-H", "DISA-H-HT"
                    miRow.Item("LG") = linea.Item("LONGITUD")
                Case "DISA-B-H", "DISA-B-HT"
                    ' OPCIONES was filled from misOpciones by nuevalinea. For example, LONGITUD
                    ' 1000 on DISA-B-H with OPCIONES "V" gives LG 1150, otherwise 1000.
                    miRow.Item("LG") = linea.Item("LONGITUD") + If(miRow.Item("OPCIONES") = "V", 150, 0)
                Case "DISA-360-H", "DISA-360-HT"
                    miRow.Item("LG") = linea.Item("LONGITUD")
                Case "DISA-W-H", "DISA-W-HT"
                    miRow.Item("LG") = linea.Item("LONGITUD") - 8
            End Select

            ' Only DISA-360 models carry NW from the line. Other models keep the "" default.
            If miRow.Item("Modelo").ToString.StartsWith("DISA-360") Then
                miRow.Item("NW") = linea.Item("NW")
            End If

            miRow.Item("CONEXIONES") = miConexiones
            miRow.Item("DIAMETRO") = linea.Item("DIAMETRO")
            miRow.Item("T1_f") = miT1_F
            miRow.Item("T2_f") = miT2_F
            miRow.Item("Tw_f") = miTw_F
            miRow.Item("Vw_f") = miVw_F
            miRow.Item("SaltoTermicoAgua_f") = miATW_F
            miRow.Item("T1_c") = miT1_C
            miRow.Item("T2_c") = miT2_C
            miRow.Item("Tw_c") = miTw_C
            miRow.Item("Vw_c") = miVw_C
            miRow.Item("SaltoTermicoAgua_C") = miATW_C
            miRow.Item("X") = miX
            miRow.Item("Y") = miY
            miRow.Item("Lpa") = miLpa
            miRow.Item("Lsu") = miLsu

            ' Or evaluates both tests. Any model name containing "300" or "W" gets 0.03 and all
            ' others get 0.029.
            factorCd = If(miRow.Item("Modelo").ToString.Contains("300") Or miRow.Item("Modelo").ToString.Contains("W"), 0.03, 0.029)
            ' TOBERAS letters A to E select a factor. Any other value, including the "" default,
            ' falls through to 0.126.
            factorKs = If(miRow.Item("TOBERAS").ToString = "A", 0.0077,
                       If(miRow.Item("TOBERAS").ToString = "B", 0.0132,
                       If(miRow.Item("TOBERAS").ToString = "C", 0.0243,
                       If(miRow.Item("TOBERAS").ToString = "D", 0.0365,
                       If(miRow.Item("TOBERAS").ToString = "E", 0.0617, 0.126)))))

            linCoe = Nothing

            ' The model must be one of the listed names, because linCoe is read unconditionally
            ' right after this block. Each family uses its own lookup, and 601, H, B and 360 take
            ' the "FRIO" set here.
            Select Case miRow.Item("Modelo").ToString
                Case "DISA-300-H", "DISA-300-HT"
                    linCoe = buscaCoe300(miRow)
                Case "DISA-601-H", "DISA-601-HT"
                    linCoe = buscaCoe601(miRow, "FRIO")
                Case "DISA-H-H", "DISA-H-HT"
                    linCoe = buscaCoeH(miRow, "FRIO")
                Case "DISA-B-H", "DISA-B-HT"
                    linCoe = buscaCoeB(miRow, "FRIO")
                Case "DISA-360-H", "DISA-360-HT"
                    linCoe = buscaCoe360(miRow, "FRIO")
                Case "DISA-W-H", "DISA-W-HT"
                    linCoe = buscaCoeW(miRow)
            End Select

            nToberas = linCoe.Item("nToberas")
            newToberas = linCoe.Item("newToberas")

            ' coefA scales with nToberas and coefB with newToberas. For example, TOBERAS "B" with
            ' 10 and 10 gives coefA 0.29 and coefB 0.132.
            coefA = factorCd * nToberas
            coefB = factorKs * newToberas

            ' Without miCalcPs the pressure input is discarded, so only the miV branch below can
            ' apply.
            If Not miCalcPs Then
                miPs = 0
                miPsTemp = 0
            End If

            ' Pressure given and flow not: Vls = coefB·√Ps. For example, 0.132·√100 gives 1.32. If
            ' both miPs and miV are nonzero, or both are zero, neither branch runs and Ps/Vls stay
            ' at 0.
            If miPs <> 0 AndAlso miV = 0 Then
                miRow.Item("Vls") = coefB * Math.Sqrt(miPs)
                miRow.Item("Ps") = miPs
            End If

            ' Flow given and pressure not: Ps = (V/coefB)². For example, (1.32/0.132)² gives 100.
            ' miPs is overwritten, so later code and later calls see the derived value.
            If miV <> 0 AndAlso miPs = 0 Then
                miRow.Item("Ps") = (miV / coefB) ^ 2
                miPs = miRow.Item("Ps")
                miRow.Item("Vls") = miV
            End If

            ' Uses the ratio of the two coefficients. With coefA 0.29, coefB 0.132 and Ps 100,
            ' (0.455)²·100 gives about 20.7.
            miPsTemp = (coefB / coefA) ^ 2 * miPs

            ' Vmh is Vls times 3.6, so 1.32 gives 4.752. VeBo is evaluated only after both flow
            ' columns are set.
            miRow.Item("Vmh") = miRow.Item("Vls") * 3.6
            miRow.Item("VeBo") = VelocidadAire(miRow)

            ' Dispatch by use: 0 runs the 2-pipe cold routine and 1 runs the heating routine with
            ' VW_CLim. Use 2 with 4 tubes runs separate cold and heat routines, and with any other
            ' tube count it runs the 2-pipe cold routine and then heating on the same water flow.
            ' Other use values skip the thermal routines, but velocity and Lwa still run.
            Select Case miRow.Item("Modelo").ToString
                Case "DISA-300-H", "DISA-300-HT"
                    If CDbl(miUso) = 0 Then
                        ' The coefficient row is looked up again for every call rather than
                        ' reusing linCoe.
                        Frio2Tubos300(miRow, buscaCoe300(miRow))
                    ElseIf CDbl(miUso) = 1 Then
                        CalorFrio300(miRow, buscaCoe300(miRow), VW_CLim)
                    ElseIf CDbl(miUso) = 2 Then
                        If miTubos = 4 Then
                            Frio300(miRow, buscaCoe300(miRow))
                            Calor300(miRow, buscaCoe300(miRow))
                        Else
                            Frio2Tubos300(miRow, buscaCoe300(miRow))
                            ' In the shared-pipe case the heating water temperature difference is
                            ' forced to 0 and the cold water flow Vw_F is reused. The heating
                            ' routine then gets the VW_FLim range instead of VW_CLim.
                            miATW_C = 0
                            miRow.Item("SaltoTermicoAgua_C") = miATW_C
                            miVw_C = miRow.Item("Vw_F")
                            CalorFrio300(miRow, buscaCoe300(miRow), VW_FLim)
                        End If
                    End If
                    Velocidad300(miRow, buscaVel300(miRow))
                    ' CInt rounds Ps to the nearest integer (half to even) before the sound
                    ' calculation.
                    miRow.Item("Lwa") = Lwa300(CInt(miRow.Item("Ps")), buscaCoe300(miRow))
                Case "DISA-601-H", "DISA-601-HT"
                    If CDbl(miUso) = 0 Then
                        Frio2Tubos601(miRow, buscaCoe601(miRow, "FRIO"))
                    ElseIf CDbl(miUso) = 1 Then
                        CalorFrio601(miRow, buscaCoe601(miRow, "FRIO"), VW_CLim)
                    ElseIf CDbl(miUso) = 2 Then
                        If miTubos = 4 Then
                            Frio601(miRow, buscaCoe601(miRow, "FRIO"))
                            ' Unlike H, B and 360, which use the "FRIOCALOR-F"/"FRIOCALOR-C" sets
                            ' in 4-tube mode, 601 uses the plain "FRIO" and "CALOR" sets.
                            Calor601(miRow, buscaCoe601(miRow, "CALOR"))
                        Else
                            Frio2Tubos601(miRow, buscaCoe601(miRow, "FRIO"))
                            miATW_C = 0
                            miRow.Item("SaltoTermicoAgua_C") = miATW_C
                            miVw_C = miRow.Item("Vw_F")
                            CalorFrio601(miRow, buscaCoe601(miRow, "FRIO"), VW_FLim)
                        End If
                    End If
                    Velocidad601(miRow)
                    miRow.Item("Lwa") = LwaH360601(CInt(miRow.Item("Ps")), buscaCoe601(miRow, "FRIO"))
                Case "DISA-H-H", "DISA-H-HT"
                    If CDbl(miUso) = 0 Then
                        Frio2TubosH(miRow, buscaCoeH(miRow, "FRIO"))
                    ElseIf CDbl(miUso) = 1 Then
                        Calor2TubosH(miRow, buscaCoeH(miRow, "FRIO"), VW_CLim)
                    ElseIf CDbl(miUso) = 2 Then
                        If miTubos = 4 Then
                            ' Four-tube H units read separate cold and heat coefficient sets from
                            ' buscaCoeH.
                            FrioH(miRow, buscaCoeH(miRow, "FRIOCALOR-F"))
                            CalorH(miRow, buscaCoeH(miRow, "FRIOCALOR-C"))
                        Else
                            Frio2TubosH(miRow, buscaCoeH(miRow, "FRIO"))
                            miATW_C = 0
                            miRow.Item("SaltoTermicoAgua_C") = miATW_C
                            miVw_C = miRow.Item("Vw_F")
                            Calor2TubosH(miRow, buscaCoeH(miRow, "FRIO"), VW_FLim)
                        End If
                    End If
                    VelocidadH(miRow)
                    miRow.Item("Lwa") = LwaH360601(CInt(miRow.Item("Ps")), buscaCoeH(miRow, "FRIO"))
                Case "DISA-B-H", "DISA-B-HT"
                    If CDbl(miUso) = 0 Then
                        Frio2TubosB(miRow, buscaCoeB(miRow, "FRIO"))
                    ElseIf CDbl(miUso) = 1 Then
                        Calor2TubosB(miRow, buscaCoeB(miRow, "FRIO"), VW_CLim)
                    ElseIf CDbl(miUso) = 2 Then
                        If miTubos = 4 Then
                            FrioB(miRow, buscaCoeB(miRow, "FRIOCALOR-F"))
                            CalorB(miRow, buscaCoeB(miRow, "FRIOCALOR-C"))
                        Else
                            Frio2TubosB(miRow, buscaCoeB(miRow, "FRIO"))
                            miATW_C = 0
                            miRow.Item("SaltoTermicoAgua_C") = miATW_C
                            miVw_C = miRow.Item("Vw_F")
                            Calor2TubosB(miRow, buscaCoeB(miRow, "FRIO"), VW_FLim)
                        End If
                    End If
                    VelocidadB(miRow)
                    miRow.Item("Lwa") = LwaB(CInt(miRow.Item("Ps")), buscaCoeB(miRow, "FRIO"))
                Case "DISA-360-H", "DISA-360-HT"
                    If CDbl(miUso) = 0 Then
                        Frio2Tubos360(miRow, buscaCoe360(miRow, "FRIO"))
                    ElseIf CDbl(miUso) = 1 Then
                        Calor2Tubos360(miRow, buscaCoe360(miRow, "FRIO"), VW_CLim)
                    ElseIf CDbl(miUso) = 2 Then
                        If miTubos = 4 Then
                            Frio360(miRow, buscaCoe360(miRow, "FRIOCALOR-F"))
                            Calor360(miRow, buscaCoe360(miRow, "FRIOCALOR-C"))
                        Else
                            Frio2Tubos360(miRow, buscaCoe360(miRow, "FRIO"))
                            miATW_C = 0
                            miRow.Item("SaltoTermicoAgua_C") = miATW_C
                            miVw_C = miRow.Item("Vw_F")
                            Calor2Tubos360(miRow, buscaCoe360(miRow, "FRIO"), VW_FLim)
                        End If
                    End If
                    Velocidad360(miRow)
                    miRow.Item("Lwa") = LwaH360601(CInt(miRow.Item("Ps")), buscaCoe360(miRow, "FRIO"))
                Case "DISA-W-H", "DISA-W-HT"
                    If CDbl(miUso) = 0 Then
                        ' W models reuse the 300 thermal routines with W coefficients from
                        ' buscaCoeW.
                        Frio2Tubos300(miRow, buscaCoeW(miRow))
                    ElseIf CDbl(miUso) = 1 Then
                        CalorFrio300(miRow, buscaCoeW(miRow), VW_CLim)
                    ElseIf CDbl(miUso) = 2 Then
                        If miTubos = 4 Then
                            Frio300(miRow, buscaCoeW(miRow))
                            Calor300(miRow, buscaCoeW(miRow))
                        Else
                            Frio2Tubos300(miRow, buscaCoeW(miRow))
                            miATW_C = 0
                            miRow.Item("SaltoTermicoAgua_C") = miATW_C
                            miVw_C = miRow.Item("Vw_F")
                            ' This branch also writes the reused flow into the row's Vw_c column.
                            miRow.Item("Vw_c") = miVw_C
                            CalorFrio300(miRow, buscaCoeW(miRow), VW_FLim)
                        End If
                    End If
                    VelocidadW(miRow)
                    ' W models compute Lwa from the integer-rounded Vmh instead of Ps.
                    miRow.Item("Lwa") = LwaW(CInt(miRow.Item("Vmh")), buscaCoeW(miRow))
            End Select

            ' Rounding happens after all routines have run, so they worked with unrounded values.
            ' Math.Round defaults to half-to-even, so Ps 100.5 becomes 100.
            miRow.Item("Vls") = Math.Round(miRow.Item("Vls"), 1)
            miRow.Item("Vmh") = Math.Round(miRow.Item("Vmh"), 1)
            miRow.Item("Ps") = Math.Round(miRow.Item("Ps"), 0)
            miRow.Item("VeBo") = Math.Round(miRow.Item("Vebo"), 1)

            ' Only accepted rows get TEXTO, are added to dtModelos, counted in miConteo and passed
            ' to RowToObject.
            If lineaValida(miRow) Then
                miRow.Item("TEXTO") = sacaTexto(miRow)
                dtModelos.Rows.Add(miRow)
                miConteo += 1
                RowToObject(miRow)

                ' VelBoca latches to True once any accepted row has a rounded VeBo above 2.5.
                ' Nothing here resets it.
                If Not VelBoca AndAlso miRow.Item("vebo") > 2.5 Then
                    VelBoca = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' The parameter shadows the dtModelos field. NewRow gives a row with the table's schema
        ''' that is not yet in the table, and it is filled with neutral defaults so later arithmetic
        ''' and ToString calls avoid DBNull.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim drow As DataRow
            drow = dtModelos.NewRow
            drow.Item("Modelo") = ""
            drow.Item("USO") = ""
            drow.Item("TUBOS") = 0
            drow.Item("RANURAS") = 0
            drow.Item("TOBERAS") = ""
            drow.Item("LONGITUD") = 0
            drow.Item("LG") = 0
            drow.Item("NW") = ""
            drow.Item("CONEXIONES") = 0
            drow.Item("DIAMETRO") = 0
            drow.Item("Ps") = 0
            drow.Item("Vls") = 0
            drow.Item("Vmh") = 0
            drow.Item("VeBo") = 0
            drow.Item("Lwa") = 0
            drow.Item("T1_f") = 0
            drow.Item("T2_f") = 0
            drow.Item("Tw_f") = 0
            drow.Item("Vw_f") = 0
            drow.Item("PotenciaTotal_c") = 0
            drow.Item("PotenciaAire_c") = 0
            drow.Item("PotenciaAgua_C") = 0
            drow.Item("SaltoTermicoAgua_c") = 0
            drow.Item("PerdidaCargaAgua_c") = 0
            drow.Item("T1_c") = 0
            drow.Item("T2_c") = 0
            drow.Item("Tw_c") = 0
            drow.Item("Vw_c") = 0
            drow.Item("PotenciaTotal_f") = 0
            drow.Item("PotenciaAire_f") = 0
            drow.Item("PotenciaAgua_F") = 0
            drow.Item("SaltoTermicoAgua_f") = 0
            drow.Item("PerdidaCargaAgua_f") = 0
            drow.Item("X") = 0
            drow.Item("Y") = 0
            drow.Item("Lpa") = 0
            drow.Item("Lsu") = 0
            drow.Item("VmaxTe") = 0
            drow.Item("VmaxPa") = 0
            drow.Item("VmaxSu") = 0
            drow.Item("TV") = 0
            drow.Item("I") = 0
            drow.Item("Xkr") = 0
            drow.Item("Xw") = 0
            ' Option fields that are Nothing are stored as "", so string comparisons such as
            ' OPCIONES = "V" do not meet DBNull.
            drow.Item("LAMAS") = If(IsNothing(miLamas), "", miLamas)
            drow.Item("DIFUSOR") = If(IsNothing(miDifusor), "", miDifusor)
            drow.Item("CONAIREPOS") = If(IsNothing(miConAirePos), "", miConAirePos)
            drow.Item("CONAIRE") = If(IsNothing(miConAire), "", miConAire)
            drow.Item("CONAGUA") = If(IsNothing(miConAgua), "", miConAgua)
            drow.Item("REMATE") = If(IsNothing(miRemate), "", miRemate)
            drow.Item("CARCASA") = If(IsNothing(miCarcasa), "", miCarcasa)
            drow.Item("OPCIONES") = If(IsNothing(misOpciones), "", misOpciones)
            drow.Item("BANDEJACONDENSADOS") = If(IsNothing(miBandeja), "", miBandeja)
            drow.Item("TEXTO") = ""
            ' Records the version of the assembly containing this class in each result row.
            drow.Item("DLLVERSION") = Me.GetType().Assembly.GetName().Version.ToString
            drow.Item("PRECIO") = 0
            drow.Item("PG") = ""

            ' Returns the row through assignment to the function name.
            nuevalinea = drow
        End Function

#Region "limites"
        ''' <summary>
        ''' Each limit property returns a new two-element {minimum, maximum} array on every read, so
        ''' a caller changing its copy does not affect later reads. PsLim and the VW_ limits are
        ''' Integer arrays and the rest are Double.
        ''' </summary>
        Public ReadOnly Property PsLim As Integer() Implements IDISA.PsLim
            Get
                Return {10, 400}
            End Get
        End Property
        Public ReadOnly Property VLim As Double() Implements IDISA.VLim
            Get
                Return {9.0, 700.0}
            End Get
        End Property
        Public ReadOnly Property T1_FLim As Double() Implements IDISA.T1_FLim
            Get
                Return {12.0, 24.0}
            End Get
        End Property
        Public ReadOnly Property T2_FLim As Double() Implements IDISA.T2_FLim
            Get
                Return {19.0, 27.0}
            End Get
        End Property
        Public ReadOnly Property ATW_FLim As Double() Implements IDISA.ATW_FLim
            Get
                Return {0.2, 12.0}
            End Get
        End Property
        ''' <summary>
        ''' The lower water temperature bound depends on the model. Any name containing "W" gets 7.0
        ''' and all others get 13.0, with 25.0 as the upper bound either way.
        ''' </summary>
        Public ReadOnly Property TW_FLim(Modelo As String) As Double() Implements IDISA.TW_FLim
            Get
                If Modelo.Contains("W") Then
                    Return {7.0, 25.0}
                Else
                    Return {13.0, 25.0}
                End If
            End Get
        End Property
        ''' <summary>
        ''' Passed to the heating routines by unaDISA when use 2 runs on a non-4-tube unit.
        ''' </summary>
        Public ReadOnly Property VW_FLim As Integer() Implements IDISA.VW_FLim
            Get
                Return {50, 400}
            End Get
        End Property

        Public ReadOnly Property T1_CLim As Double() Implements IDISA.T1_CLim
            Get
                Return {12.0, 24.0}
            End Get
        End Property
        Public ReadOnly Property T2_CLim As Double() Implements IDISA.T2_CLim
            Get
                Return {19.0, 27.0}
            End Get
        End Property
        Public ReadOnly Property ATW_CLim As Double() Implements IDISA.ATW_CLim
            Get
                Return {0.1, 20.0}
            End Get
        End Property
        Public ReadOnly Property TW_CLim As Double() Implements IDISA.TW_CLim
            Get
                Return {25.0, 80.0}
            End Get
        End Property
        ''' <summary>
        ''' Passed to the heating routines by unaDISA for use 1.
        ''' </summary>
        Public ReadOnly Property VW_CLim As Integer() Implements IDISA.VW_CLim
            Get
                Return {1, 240}
            End Get
        End Property

        Public ReadOnly Property X_Lim As Double() Implements IDISA.X_Lim
            Get
                Return {0.5, 7.0}
            End Get
        End Property
        Public ReadOnly Property Y_Lim As Double() Implements IDISA.Y_Lim
            Get
                Return {0.5, 7.0}
            End Get
        End Property
        Public ReadOnly Property Lpa_Lim As Double() Implements IDISA.Lpa_Lim
            Get
                Return {1.0, 10.0}
            End Get
        End Property
        Public ReadOnly Property Lsu_Lim As Double() Implements IDISA.Lsu_Lim
            Get
                Return {5.0, 25.0}
            End Get
        End Property

        Public ReadOnly Property HR_Lim As Double() Implements IDISA.HR_Lim
            Get
                Return {25.0, 75.0}
            End Get
        End Property

#End Region

    End Class
End Namespace
