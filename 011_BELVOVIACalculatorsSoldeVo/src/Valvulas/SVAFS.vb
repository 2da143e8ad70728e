' Generates the catalogue rows for one valve type. The constructor loads the model and coefficient
' data sets through DatosValvulas and sets the VZU, APT and LWA limits. misModelos must run after
' the inherited selection fields (miTIPO, miNW, miSepara, miVzu, miLwa, miAPT, _xCodigo) are set.
' It adds four code columns to dtModelos and copies the matching model rows into dtPatron. Each
' pattern row then becomes a dtModelos row whose zero fields among VZU, LWA and APT are solved
' from the coefficients; rows that pass lineaValida are kept, counted and passed to RowToObject.
Imports BELVOVIA.Calculators.SoldeVo.Valvulas.Datos

Namespace Valvulas

    Public Class SVAFS
        Inherits BaseValvulas
        Implements ISVAFS

        Protected dtPatron As DataTable 'Lista que se utiliza como patrón para crear los Modelos

        Protected Coef As New DataSet

        Sub New()
            SLdata = New DatosValvulas("SVA")
            Valvulas = SLdata.sacaDatos("MOD")

            Coef = SLdata.sacaDatos("COE") 'Los coeficientes para calcular SVA

            iniLimites()

            miConteo = 0
        End Sub

        Public Overrides Sub misModelos()
            'PROBADO
            adaptaTable() 'Anadimos los TXT que usaremos
            ' adaptaTable must run first, because nuevalinea writes the xTipo, xNW, xPintura and
            ' xAccesorios columns it adds.
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()

            'LLena la tabla patrón para los SVAFS

            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("NW", GetType(Integer))

            dtPatron.AcceptChanges()
            dtPatron.Clear()

            ' Single quotes in the type are doubled so the Select filter stays well formed; an NW
            ' of zero means every size of that type is taken.
            Dim condicion = String.Format("TIPO = '{0}'{1}", Replace(miTIPO, "'", "''"), If(miNW <> 0, " AND NW = " & miNW, ""))

            For Each dr As DataRow In Valvulas.Tables(1).Select(condicion)
                dtPatron.ImportRow(dr)
            Next dr

        End Sub

        Sub llenaTIPOs()
            '  Mete los datos a la tabla Modelos

            For Each ln As DataRow In dtPatron.Rows
                unSV(ln)
            Next

        End Sub


        Private Sub unSV(linea As DataRow)
            ' NW and xNW are overwritten with the pattern row's size, replacing the placeholders
            ' set in nuevalinea.
            Dim la = nuevalinea(dtModelos)
            la("NW") = linea("NW")
            la("xNW") = linea("NW")
            Dim LinC = buscaCoe(la) 'Buscamos las constantes necesarias

            If Not LinC Is Nothing Then

                ' After the first pass, later passes change only fields that are still zero.
                For I = 1 To 4
                    calculos(la, LinC)
                Next

                ' Rows without exactly one coefficient row, or failing lineaValida, are dropped
                ' and not counted.
                If lineaValida(la) Then

                    'Terminamos de llenar la línea

                    la("CODIGO") = CreaCodigo(la)
                    la("TEXTO") = Descripcion(la("CODIGO"))
                    la("DC_TEXTO") = TextoDC(la)

                    dtModelos.Rows.Add(la)
                    miConteo += 1

                    RowToObject(la)

                End If
            End If
        End Sub

        Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

            'Añadimos una un DataRow a dtModelos
            Dim dr As DataRow = addLin(dtModelos)

            dr("TIPO") = miTIPO
            dr("NW") = 0 'Para saber que es UNA configuración

            dr("SEPARA") = miSepara

            dr("OPCIONES") = ""
            dr("AIRE") = "A"


            dr("VZU") = miVzu
            dr("LWA") = miLwa
            dr("APT") = miAPT

            dr("PRECIO") = 0
            dr("PG") = ""

            'se gestiona en la clase que los hereda

            Dim cods As String() = _xCodigo.Split("-")

            dr("xTipo") = cods(0)
            dr("xNW") = cods(1)
            dr("xPintura") = cods(2)
            dr("xAccesorios") = cods(3)

            Return dr

        End Function

        Private Sub calculos(ByRef la As DataRow, c As DataRow)

            Dim _Const As Double
            Dim _Teta As Double
            Dim _Sigma As Double

            ' Const and Teta are quartic polynomials in SEPARA, and Sigma is quadratic; with
            ' SEPARA = 2, Const = 16*A24 + 8*A23 + 4*A22 + 2*A21 + A20.
            _Const = c("A24") * la("SEPARA") ^ 4 + c("A23") * la("SEPARA") ^ 3 + c("A22") * la("SEPARA") ^ 2 + c("A21") * la("SEPARA") + c("A20")
            _Teta = c("B24") * la("SEPARA") ^ 4 + c("B23") * la("SEPARA") ^ 3 + c("B22") * la("SEPARA") ^ 2 + c("B21") * la("SEPARA") + c("B20")
            _Sigma = c("CW2") * la("SEPARA") ^ 2 + c("CW1") * la("SEPARA") + c("CW0")

            ' This inverts LWA = Const + Teta*ln(VZU), so VZU = exp((LWA - Const)/Teta).
            If la("VZU") = 0 And la("LWA") <> 0 Then 'Dado LWA salvo VZU
                la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - _Const) / _Teta), 0)
            End If


            ' This inverts APT = 1.2*(VZU/Sigma)^B; for example, Sigma = 1, B = 2 and APT = 120
            ' give VZU = 1*(100)^(1/2) = 10.
            If la("VZU") = 0 And la("APT") <> 0 Then 'Dada APT salvo VZU
                la("VZU") = calGen.miRedondeo(_Sigma * (la("APT") / 1.2) ^ (1 / c("B")), 0)
            End If


            ' LWA and APT are derived only from a non-zero VZU, which the two blocks above may
            ' just have filled.
            If la("LWA") = 0 And la("VZU") <> 0 Then 'Dado VZU salvo LWA
                la("LWA") = calGen.miRedondeo(_Const + _Teta * Math.Log(la("VZU")), 0)
            End If

            ' For example, VZU = 10, Sigma = 1 and B = 2 give APT = 1.2*100 = 120.
            If la("APT") = 0 And la("VZU") <> 0 Then 'Dado VZU salvo APT
                la("APT") = calGen.miRedondeo(1.2 * (la("VZU") / _Sigma) ^ (c("B")), 0)

            End If


        End Sub

        Private Function buscaCoe(linACT As DataRow) As DataRow
            '  Ajustar en función del tipo

            Dim sCond As String

            Select Case miTIPO

                Case Else
                    sCond = "TIPO ='" & Replace(miTIPO, "'", "''") & "' AND NW=" & linACT("NW")
            End Select

            Dim dr As DataRow()
            dr = Coef.Tables(1).Select(sCond)

            ' Zero matches or duplicate coefficient rows both return Nothing, so unSV skips the
            ' row.
            If dr.Length = 1 Then
                Return dr(0)
            Else
                Return Nothing
            End If

        End Function

        Sub iniLimites()
            Dim v(1) As Integer
            Dim p(1) As Integer
            Dim l(1) As Integer
            Dim dT(1) As Double

            'Numericos

            v(0) = 12 : v(1) = 238 'VZU
            p(0) = 0 : p(1) = 300 'APT
            l(0) = 0 : l(1) = 60

            VZULim = v
            AptLim = p
            LwaLim = l

        End Sub

        Private Sub adaptaTable()
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xPintura", GetType(String))
            dtModelos.Columns.Add("xAccesorios", GetType(String))

            dtModelos.AcceptChanges()
        End Sub

        Protected Function CreaCodigo(l As DataRow) As String
            ' The code is rebuilt by joining the same four parts that nuevalinea split from
            ' _xCodigo.
            Return String.Format("{0}-{1}-{2}-{3}", l("xTipo"), l("xNW"), l("xPintura"), l("xAccesorios"))
        End Function

        Protected Function TextoDC(l As DataRow) As String
            ' The "[S]" placeholder in the DC_SEPARA text is replaced with the row's SEPARA value.
            Return String.Format("{0}",
                                 oTxt("DC_SEPARA", "--").Replace("[S]", l("SEPARA")))

        End Function

        Public Overrides Function Descripcion(codigo As String) As String
            'Adecuada a los cambios del 6-oct-2022

            Dim partes = codigo.Split("-")

            ' The size part is inserted into the NW text at its "[NW]" placeholder.
            Return String.Format("{0} | {1} | {2} | {3}",
                                 oTxt("TIPO", partes(0)),
                                 oTxt("NW", "--").Replace("[NW]", CInt(partes(1))),
                                 oTxt("PINTURA", partes(2)),
                                 oTxt("ACCESORIOS", partes(3))
                                 )

        End Function


    End Class

End Namespace
