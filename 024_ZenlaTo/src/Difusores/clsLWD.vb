' Builds the list of LWD diffuser models that match the user's inputs. The constructor loads model
' and coefficient data and sets the allowed ranges. misModelos then adds the code columns, filters
' pattern rows by type and optional height and length, and sends each row through unLWD. unLWD
' fills a row from the inputs and finds its single coefficient row. It solves the linked airflow,
' sound, throw and velocity values, and keeps the row only if lineaValida accepts it, adding band
' levels, code and texts. adaptaTable must run before any row is built because nuevalinea writes
' the added x-columns.
Imports System.Data

Namespace Difusores
    Public Class clsLWD
        Inherits clsBaseDif
        Implements ILWD

        ''' <summary>
        ''' Holds only the pattern rows chosen by creaPatron's filter; it is rebuilt on every
        ''' misModelos call and read by llenaTIPOs.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Replaced in the constructor by the "COE" data; buscaCoe searches its second table (index
        ''' 1).
        ''' </summary>
        Protected Coef As New DataSet
        ''' <summary>
        ''' FrLwa fills only the eight band offsets; the 63 Hz offset is always zero.
        ''' </summary>
        Private Structure Frs
            Public Modelo As String
            Public Aire As String
            Public F63 As Double
            Public F125 As Double
            Public F250 As Double
            Public F500 As Double
            Public F1000 As Double
            Public F2000 As Double
            Public F4000 As Double
            Public F8000 As Double
        End Structure
        Private listFrs As List(Of Frs)

        ''' <summary>
        ''' SLdata must exist before the two sacaDatos calls, and iniLimites sets the ranges used
        ''' later when rows are checked.
        ''' </summary>
        Public Sub New()
            MyBase.New
            SLdata = New Global.ZenlaTo.Difusores.datos.clsSacaDatosDifusores("LWD")
            Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' The order matters: the x-columns must exist before unLWD writes them, and dtPatron must
        ''' be built before llenaTIPOs walks it.
        ''' </summary>
        Public Overrides Sub misModelos()
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub

        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", GetType(String))
            dtPatron.Columns.Add("L", GetType(Integer))
            dtPatron.Columns.Add("H", GetType(Integer))
            dtPatron.AcceptChanges()
            Dim w As String
            ' A zero height or length means no filter on it. For example miH = 300 and miL = 0
            ' gives "TIPO = 'LWD'  AND H = '300' ", so every length of that height is kept.
            w = String.Format("TIPO = '{0}' {1} {2}",
                              "LWD",
                              If(miH <> 0, " AND H = '" & miH & "'", ""),
                              If(miL <> 0, " AND L = '" & miL & "'", ""))
            ' ImportRow copies only the values whose columns exist in dtPatron, so only TIPO, L
            ' and H remain.
            For Each ki As DataRow In Difusores.Tables(1).Select(w)
                dtPatron.ImportRow(ki)
            Next
        End Sub

        Private Sub llenaTIPOs()
            For Each k As DataRow In dtPatron.Rows
                unLWD(k)
            Next
        End Sub

        Private Sub unLWD(linea As DataRow)
            ' Starts from the user's inputs and the default code segments, then replaces type and
            ' size with the pattern row's values.
            Dim L As DataRow = nuevalinea(dtModelos)
            L("TIPO") = linea("TIPO")
            L("H") = linea("H")
            L("xAltura") = linea("H")
            L("L") = linea("L")
            ' The length is padded to five digits, so 600 becomes "00600"; Descripcion turns it
            ' back into 600 with CInt.
            L("xLongitud") = linea("L").ToString.PadLeft(5, "0"c)
            Dim k As DataRow = buscaCoe(L)
            ' Without exactly one coefficient row the model is dropped and miConteo does not
            ' change.
            If k Is Nothing Then Exit Sub
            ' Each pass fills only values that are still zero, using values known at that point,
            ' so a value found late in one pass feeds the earlier formulas in the next. For
            ' example, with only VMAX and X given, pass one finds VZU and TV, and pass two then
            ' finds LWA and APT from VZU.
            For i As Integer = 1 To 4
                calculoLWD(L, k)
            Next
            If lineaValida(L) Then
                FrLwa(L, k)
                L("CODIGO") = CreaCodigo(L)
                L("TEXTO") = Descripcion(L("CODIGO"))
                L("DC_TEXTO") = SacaTextoDC(L)
                dtModelos.Rows.Add(L)
                miConteo += 1
                RowToObject(L)
            End If
        End Sub

        ''' <summary>
        ''' The parameter hides the field of the same name. _xCodigo must hold at least eleven
        ''' dash-separated parts, or the sK indexing throws IndexOutOfRangeException.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim L As DataRow = addLin(dtModelos)
            L("TIPO") = ""
            L("L") = 0
            L("H") = 0
            L("TECHO") = miTecho
            L("LAMAS") = miVena
            L("COMPUERTA") = miCompuerta
            L("SAK") = miSak
            L("AIRE") = "Z"
            L("VZU") = miVzu
            L("LWA") = miLwa
            L("APT") = miAPT
            L("X") = miX
            L("Y") = miY
            L("VMAX") = miVMAX
            L("ATOH") = miATOH
            L("ATOK") = miATOK
            L("XKR") = miXKR
            L("YH") = miYH
            L("I") = miI
            L("TV") = miTV
            L("AK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
            L("AK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
            L("PRECIO") = 0
            L("PG") = ""
            Dim sK() As String = _xCodigo.Split("-"c)
            L("xTipo") = sK(0)
            L("xEjecucion") = sK(1)
            L("xPlaca") = sK(2)
            L("xLongitud") = sK(3)
            L("xAltura") = sK(4)
            L("xEjecucionTipo") = sK(5)
            L("xMaterial") = sK(6)
            L("xBarnizPlaca") = sK(7)
            L("xBarnizMarco") = sK(8)
            L("xColorToberas") = sK(9)
            L("xMontaje") = sK(10)
            Return L
        End Function

        ''' <summary>
        ''' Every formula writes its target only when that target is zero and its inputs are
        ''' non-zero, so values the user typed are never overwritten. Sound level follows LWA = CL +
        ''' MLQ·ln(VZU), and exp((LWA−CL)/MLQ) is its inverse. Airflow follows VZU = CW·√APT. For
        ''' example, CW = 10 and APT = 100 give VZU = 100, and (100/10)² gives back APT = 100.
        ''' </summary>
        Private Sub calculoLWD(ByRef la As DataRow, k As DataRow)
            If la("VZU") = 0 And la("LWA") <> 0 Then
                la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - k("CL")) / k("MLQ")), 0)
            End If
            If la("VZU") = 0 And la("APT") <> 0 Then
                la("VZU") = calGen.miRedondeo((k("CW") * la("APT") ^ 0.5), 0)
            End If
            If la("LWA") = 0 And la("VZU") <> 0 Then
                la("LWA") = calGen.miRedondeo(k("CL") + k("MLQ") * Math.Log(la("VZU")), 0)
            End If
            If la("APT") = 0 And la("VZU") <> 0 Then
                la("APT") = calGen.miRedondeo((la("VZU") / k("CW")) ^ 2, 0)
            End If

            ' The "R" louvre setting uses KV as it stands; any other setting scales it by the corV
            ' correction.
            Dim _KV As Double = If(la("LAMAS") = "R", k("KV"), k("KV") * k("corV"))
            ' Maximum velocity is KV·VZU^NVQ·X^NVX. The next two blocks solve the same equation
            ' for VZU or X when the other two values are known.
            If la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0 Then
                la("VMAX") = calGen.miRedondeo(_KV * la("VZU") ^ k("NVQ") * la("X") ^ k("NVX"), 2)
            End If
            If la("VZU") = 0 And Not la("VMAX") = 0 And Not la("X") = 0 Then
                la("VZU") = calGen.miRedondeo((la("VMAX") / (_KV * la("X") ^ k("NVX"))) ^ (1 / k("NVQ")), 0)
            End If
            If la("X") = 0 And la("VZU") <> 0 And Not la("VMAX") = 0 Then
                la("X") = calGen.miRedondeo(((la("VMAX") / (_KV * la("VZU") ^ k("NVQ"))) ^ (1 / k("NVX"))), 1)
            End If

            ' The ceiling throw XKR = KK·VZU^NKQ·ATOK^NKT is solved only when TECHO is "SI". KK is
            ' corrected by corK in the same way as KV.
            If la("TECHO") = "SI" Then
                Dim _KK As Double = If(la("LAMAS") = "R", k("KK"), k("KK") * k("corK"))
                If la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0 Then
                    la("XKR") = calGen.miRedondeo((_KK * la("VZU") ^ k("NKQ") * la("ATOK") ^ k("NKT")), 1)
                End If
                If la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0 Then
                    la("VZU") = calGen.miRedondeo(((la("XKR") / (_KK * la("ATOK") ^ k("NKT"))) ^ (1 / k("NKQ"))), 0)
                End If
                If la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0 Then
                    la("ATOK") = calGen.miRedondeo(((la("XKR") / (_KK * la("VZU") ^ k("NKQ"))) ^ (1 / k("NKT"))), 1)
                End If
            End If

            If la("TV") = 0 And Not la("X") = 0 Then
                la("TV") = calGen.miRedondeo(k("KT") * la("X") ^ k("NTX"), 3)
            End If
            If la("X") = 0 And Not la("TV") = 0 Then
                la("X") = calGen.miRedondeo((la("TV") / k("KT")) ^ (1 / k("NTX")), 1)
            End If

            If la("I") = 0 And Not la("TV") = 0 Then
                la("I") = calGen.miRedondeo(1 / la("TV"), 2)
            End If
            If la("TV") = 0 And Not la("I") = 0 Then
                la("TV") = calGen.miRedondeo(1 / la("I"), 2)
            End If

        End Sub

        ''' <summary>
        ''' SAK is matched against the BOCA column. No match, or more than one match, returns
        ''' Nothing, so ambiguous coefficient data drops the model.
        ''' </summary>
        Private Function buscaCoe(linACT As DataRow) As DataRow
            Dim filtro As String = String.Format("L ='{0}' AND H ='{1}' AND TECHO='{2}' AND BOCA ='{3}' AND COMPUERTA ='{4}'",
                                                    linACT("L"),
                                                    linACT("H"),
                                                    linACT("TECHO"),
                                                    linACT("SAK"),
                                                    linACT("COMPUERTA"))

            Dim dr() As DataRow = Coef.Tables(1).Select(filtro)
            If dr.Length = 1 Then
                Return dr(0)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Each array is a {minimum, maximum} pair handed to the base-class limit fields.
        ''' </summary>
        Private Sub iniLimites()
            Dim VZU = {55, 1170}
            Dim APT = {0, 250}
            Dim LWA = {0, 65}
            Dim X = {1.0, 15}
            Dim Y = {0.0, 0.0}
            Dim Vmax = {0.1, 3.0}
            Dim ATH = {0.0, 0.0}
            Dim ATK = {4.0, 10.0}
            Dim XKR = {1.0, 15}
            Dim YH = {0.0, 0.0}
            Dim I = {1.0, 12}
            Dim Tv = {0.01, 0.8}

            VZULim = VZU
            AptLim = APT
            LwaLim = LWA
            XLim = X
            YLim = Y
            VmaxLim = Vmax
            AthLim = ATH
            AtkLim = ATK
            XkrLim = XKR
            YhLim = YH
            ILim = I
            TvLim = Tv
        End Sub

        ''' <summary>
        ''' The column names are fixed, so a second call on the same dtModelos would throw
        ''' DuplicateNameException.
        ''' </summary>
        Private Sub adaptaTable()
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xEjecucion", GetType(String))
            dtModelos.Columns.Add("xPlaca", GetType(String))
            dtModelos.Columns.Add("xLongitud", GetType(String))
            dtModelos.Columns.Add("xAltura", GetType(String))
            dtModelos.Columns.Add("xEjecucionTipo", GetType(String))
            dtModelos.Columns.Add("xMaterial", GetType(String))
            dtModelos.Columns.Add("xBarnizPlaca", GetType(String))
            dtModelos.Columns.Add("xBarnizMarco", GetType(String))
            dtModelos.Columns.Add("xColorToberas", GetType(String))
            dtModelos.Columns.Add("xMontaje", GetType(String))
            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Joins the eleven segments in the same order in which nuevalinea splits _xCodigo and
        ''' Descripcion reads them back.
        ''' </summary>
        Protected Overrides Function CreaCodigo(l As DataRow) As String
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}",
                                 l("xTipo"),
                                 l("xEjecucion"),
                                 l("xPlaca"),
                                 l("xLongitud"),
                                 l("xAltura"),
                                 l("xEjecucionTipo"),
                                 l("xMaterial"),
                                 l("xBarnizPlaca"),
                                 l("xBarnizMarco"),
                                 l("xColorToberas"),
                                 l("xMontaje"))
        End Function

        ''' <summary>
        ''' Every segment except length is looked up by its code. Length uses the "--" template and
        ''' replaces [L] with the numeric value, dropping the padding.
        ''' </summary>
        Public Overrides Function Descripcion(codigo As String) As String Implements ILWD.Descripcion
            Dim c() As String = codigo.Split("-"c)
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10}",
                                 busTexto("TIPO", c(0)),
                                 busTexto("EJECUCION", c(1)),
                                 busTexto("PLACA", c(2)),
                                 busTexto("LONGITUD", "--").Replace("[L]", CStr(CInt(c(3)))),
                                 busTexto("ALTURA", c(4)),
                                 busTexto("EJECUCIONTIPO", c(5)),
                                 busTexto("MATERIAL", c(6)),
                                 busTexto("BARNIZPLACA", c(7)),
                                 busTexto("BARNIZMARCO", c(8)),
                                 busTexto("COLORTOBERAS", c(9)),
                                 busTexto("MONTAJE", c(10)))
        End Function

        ''' <summary>
        ''' Shadows hides any base member of this name, and Overridable lets derived classes replace
        ''' it in turn.
        ''' </summary>
        Protected Overridable Shadows Function SacaTextoDC(l As DataRow) As String
            Return String.Format("{0} | {1} | {2}",
                                 busTexto("DC_VENA", l("LAMAS")),
                                 busTexto("DC_COMPUERTA", l("COMPUERTA")),
                                 busTexto("DC_TECHO", l("TECHO")))

        End Function

        ''' <summary>
        ''' Each octave band level is the overall LWA plus that band's offset, rounded to a whole
        ''' number and never below 15. For example, LWA 40 with KL1000 = −8 gives 32. With KL8000 =
        ''' −30 it gives 10, which is raised to 15.
        ''' </summary>
        Protected Friend Sub FrLwa(ByRef L As DataRow, k As DataRow)
            Dim FR As New Frs With {.F63 = 0,
                                    .F125 = k("KL125"),
                                    .F250 = k("KL250"),
                                    .F500 = k("KL500"),
                                    .F1000 = k("KL1000"),
                                    .F2000 = k("KL2000"),
                                    .F4000 = k("KL4000"),
                                    .F8000 = k("KL8000")}
            ' Math.Round without a mode rounds halves to the even number, so 32.5 becomes 32.
            Dim f63 As Integer = CInt(Math.Round(L("LWA") + FR.F63, 0))
            Dim f125 As Integer = CInt(Math.Round(L("LWA") + FR.F125, 0))
            Dim f250 As Integer = CInt(Math.Round(L("LWA") + FR.F250, 0))
            Dim f500 As Integer = CInt(Math.Round(L("LWA") + FR.F500, 0))
            Dim f1000 As Integer = CInt(Math.Round(L("LWA") + FR.F1000, 0))
            Dim f2000 As Integer = CInt(Math.Round(L("LWA") + FR.F2000, 0))
            Dim f4000 As Integer = CInt(Math.Round(L("LWA") + FR.F4000, 0))
            Dim f8000 As Integer = CInt(Math.Round(L("LWA") + FR.F8000, 0))
            L("f63str") = If(f63 < 15, 15, f63)
            L("f125str") = If(f125 < 15, 15, f125)
            L("f250str") = If(f250 < 15, 15, f250)
            L("f500str") = If(f500 < 15, 15, f500)
            L("f1000str") = If(f1000 < 15, 15, f1000)
            L("f2000str") = If(f2000 < 15, 15, f2000)
            L("f4000str") = If(f4000 < 15, 15, f4000)
            L("f8000str") = If(f8000 < 15, 15, f8000)
        End Sub

    End Class
End Namespace
