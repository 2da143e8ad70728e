' Builds the list of catalogue rows for the "LK" type in the inherited dtModelos table. The
' constructor loads the "MOD" and "COE" data sets and sets the value ranges; misModelos must then
' run once, adding the x columns, filtering the H/L pattern rows and turning each pattern row into
' a candidate row. For each candidate, the matching coefficient row drives calculoLK, which fills
' any zero field from the fields already known. Only rows that pass lineaValida get a code and
' texts, are added to dtModelos and are counted in miConteo.
Option Explicit On

Namespace REJILLAS
    Public Class LK
        Inherits BaseREJ
        Implements ILK
        ''' <summary>
        ''' Holds copies of the Rejillas.Tables(1) rows that pass the H/L filter. ImportRow keeps
        ''' only the TIPO, H and L columns defined here, because it copies values by matching column
        ''' name.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' The constructor replaces this empty DataSet with the "COE" data. buscaCoe reads its
        ''' second table, Tables(1).
        ''' </summary>
        Protected Coef As New DataSet

        Public Sub New()
            SLdata = New datos.DatosRejillas("LK")
            Rejillas = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            ' Sets the min/max pairs on the base class before any model is built.
            iniLimites()
            miConteo = 0
        End Sub
        ''' <summary>
        ''' The order matters. adaptaTable must add the x columns before nuevalinea writes them, and
        ''' creaPatron must fill dtPatron before llenaTIPOs reads it. A second call would add
        ''' columns that already exist, which DataTable rejects.
        ''' </summary>
        Public Overrides Sub misModelos()
            adaptaTable()
            creaPatron()
            llenaTIPOs()
        End Sub
        Private Sub creaPatron()
            dtPatron = New DataTable
            dtPatron.TableName = "PATRON"
            dtPatron.Columns.Add("TIPO", Type.GetType("System.String"))
            dtPatron.Columns.Add("H", Type.GetType("System.Int32"))
            dtPatron.Columns.Add("L", Type.GetType("System.Int32"))
            dtPatron.AcceptChanges()

            ' A zero miH or miL drops that condition, so zero means any size. For example, miH =
            ' 600 and miL = 0 gives "TIPO = 'LK'  AND H = 600 ", which keeps every length for that
            ' height.
            Dim Filtro As String _
                  = String.Format("TIPO = '{0}' {1} {2}", "LK" _
                                  , IIf(miH <> 0, " AND H = " & miH, "") _
                                  , IIf(miL <> 0, " AND L = " & miL, ""))
            For Each linea As DataRow In Rejillas.Tables(1).Select(Filtro)
                dtPatron.ImportRow(linea)
            Next

        End Sub
        Public Sub llenaTIPOs() Implements ILK.llenaTIPOs
            ' Each pattern row yields at most one model row. Rows with no coefficient match, or
            ' that fail validation, are dropped silently.
            For Each linea As DataRow In dtPatron.Rows
                unLK(linea)
            Next
        End Sub
        Private Sub unLK(linea As DataRow)
            ' The new row gets its defaults from the mi* fields. It is added to dtModelos only at
            ' the end, and only if it is valid.
            Dim nuevalin As DataRow = nuevalinea(dtModelos)
            nuevalin("TIPO") = miTIPO
            nuevalin("H") = linea("H")
            nuevalin("L") = linea("L")
            ' These lines replace the xAltura and xLongitud parts split from _xCodigo with this
            ' pattern's real H and L. That way the generated code carries the actual size.
            nuevalin("xAltura") = linea("H")
            nuevalin("xLongitud") = linea("L")
            Dim linCoe As DataRow = buscaCoe(nuevalin)
            ' If there is no coefficient row, or more than one, nothing can be computed, so the
            ' row is abandoned and miConteo stays unchanged.
            If linCoe Is Nothing Then Exit Sub
            For i As Integer = 1 To 4
                calculoLK(nuevalin, linCoe)
            Next
            If lineaValida(nuevalin) Then
                nuevalin("CODIGO") = CreaCodigo(nuevalin)
                ' Descripcion parses the code that was just built, so both use the same six-part
                ' layout.
                nuevalin("TEXTO") = Descripcion(nuevalin("CODIGO"))
                nuevalin("DC_TEXTO") = TextoDC(nuevalin)
                dtModelos.Rows.Add(nuevalin)
                miConteo += 1
                RowToObject(nuevalin)
            End If
        End Sub

        ''' <summary>
        ''' Zero in a numeric field marks it as unknown, for calculoLK to solve. An empty miAire
        ''' defaults to "Z", which later also decides whether TextoDC adds the techo text. The ByRef
        ''' parameter hides the field of the same name.
        ''' </summary>
        Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow Implements ILK.nuevalinea
            Dim linNew As DataRow = addLin(dtModelos)
            linNew("TIPO") = ""
            linNew("H") = 0
            linNew("L") = 0
            linNew("AIRE") = If(miAire = "", "Z", miAire)
            linNew("TECHO") = miTecho
            linNew("TEMPERATURA") = miTemperatura.ToString.ToUpper
            linNew("LAMAS") = miLama
            linNew("VK") = miVk
            linNew("VZU") = miVzu
            linNew("LWA") = miLwa
            linNew("APT") = miAPT
            linNew("X") = miX
            linNew("Y") = miY
            linNew("VMAX") = miVMAX
            linNew("ATOH") = miATOH
            linNew("ATOK") = miATOK
            linNew("XKR") = miXKR
            linNew("YH") = miYH
            linNew("I") = miI
            linNew("TV") = miTV
            linNew("AK_CODIGO") = If(String.IsNullOrEmpty(miAK), "", miAK)
            linNew("AK_TEXTO") = If(String.IsNullOrEmpty(miAKTexto), "", miAKTexto)
            linNew("PRECIO") = 0
            linNew("PG") = ""
            ' _xCodigo must contain at least six "-"-separated parts, otherwise the indexing below
            ' fails.
            Dim xSplit() As String = _xCodigo.Split("-")
            linNew("xTipo") = xSplit(0)
            linNew("xLamas") = xSplit(1)
            linNew("xLongitud") = xSplit(2)
            linNew("xAltura") = xSplit(3)
            linNew("xMontaje") = xSplit(4)
            linNew("xMarco") = xSplit(5)
            Return linNew
        End Function
        Public Sub calculoLK(ByRef la As DataRow, K As DataRow) Implements ILK.calculoLK
            ' K("AREA") must be positive for the logarithm. This correction is added to the LWA
            ' formula and subtracted again when VZU is solved from LWA.
            Dim Area As Double = K("f198") + (K("f199") * Math.Log(K("AREA")))
            Dim AREACOR As Double = 1
            Dim xvmax As Double = 1
            Dim xI As Double = 1
            Dim xTV As Double = 1
            Dim xXKR As Double = 1
            ' Only "44" and "84" change the factors; any other value keeps 1 for all of them. Each
            ' factor scales a result and is divided back out when solving in reverse. For example,
            ' with "84" a computed VMAX is multiplied by 0.5, and the VZU formula divides VMAX by
            ' 0.5 before inverting.
            Select Case la("LAMAS").ToString
                Case "44"
                    xvmax = 0.65
                    xTV = 0.65
                    xI = 1.3
                    AREACOR = 1.3
                    xXKR = 0.77
                Case "84"
                    xvmax = 0.5
                    xTV = 0.5
                    xI = 2.0
                    AREACOR = 2.0
                    xXKR = 0.6
            End Select

            ' LWA and APT are each derived from VZU and L. The two lines that follow invert the
            ' same relations, so whichever of VZU, LWA or APT is known fills the others. A zero
            ' guard keeps Log and the powers away from zero inputs.
            If (la("LWA") = 0 And la("VZU") <> 0) Then la("LWA") = calGen.miRedondeo(K("f104") + (K("f105") * Math.Log((la("L") / (K("f101") * (la("VZU") ^ K("f103")))) ^ (1 / K("f102")))) + Area, 0)
            If (la("APT") = 0 And la("VZU") <> 0) Then la("APT") = calGen.miRedondeo(K("f108") * ((la("L") / (K("f101") * (la("VZU") ^ K("f103")))) ^ (K("f109") / K("f102"))), 0)
            If (la("VZU") = 0 And la("LWA") <> 0) Then la("VZU") = calGen.miRedondeo((la("L") / ((Math.Exp((la("LWA") - K("f104") - Area) / K("f105")) ^ K("f102")) * K("f101"))) ^ (1 / K("f103")), 0)
            If (la("VZU") = 0 And la("APT") <> 0) Then la("VZU") = calGen.miRedondeo((la("L") / (((la("APT") / K("f108")) ^ (K("f102") / K("f109"))) * K("f101"))) ^ (1 / K("f103")), 0)

            If Not (la("AIRE") = "A") Then
                If ((la("VMAX") = 0 And la("VZU") <> 0 And la("X") <> 0)) Then la("VMAX") = calGen.miRedondeo(((la("L") / (K("f300") * Math.Exp(K("f301") * ((K("f302") * Math.Log(la("X"))) + K("f303") + (K("f304") * Math.Log(la("VZU"))))))) ^ (1 / K("f305"))) * xvmax, 2)
                If ((la("VZU") = 0 And la("VMAX") <> 0) And (la("X") <> 0)) Then la("VZU") = calGen.miRedondeo(Math.Exp(((Math.Log(la("L") / (K("f300") * ((la("VMAX") / xvmax) ^ K("f305")))) / K("f301")) - K("f303") - (K("f302") * Math.Log(la("X")))) / K("f304")), 0)
                If ((la("X") = 0 And la("VMAX") <> 0) And (la("VZU") <> 0)) Then la("X") = calGen.miRedondeo(Math.Exp(((Math.Log(la("L") / (K("f300") * ((la("VMAX") / xvmax) ^ K("f305")))) / K("f301")) - K("f303") - (K("f304") * Math.Log(la("VZU")))) / K("f302")), 2)
                ' When TEMPERATURA is "F", the ATOK relations are used. Any other value uses ATOH
                ' together with YH. The XKR relations exist only in the "F" branch, for TECHO
                ' values other than "NO".
                If la("TEMPERATURA") = "F" Then
                    'techo de losetas
                    If la("TECHO") = "NO" Then
                        ' Y enters divided by AREACOR. The line that solves for Y multiplies the
                        ' result back by AREACOR, so the corrections for "44" and "84" cancel out
                        ' on a round trip.
                        If (la("VZU") = 0 And la("X") <> 0 And la("Y") <> 0 And la("ATOK") <> 0) Then la("VZU") = calGen.miRedondeo((la("L") / (K("f400") * Math.Exp(K("f401") * ((K("f402") * ((K("f403") * Math.Log(la("Y") / AREACOR)) + K("f404") + (K("f405") * Math.Log(la("X"))))) + K("f406") + (K("f407") * Math.Log(la("ATOK"))))))) ^ (1 / K("f408")), 0)
                        If ((la("ATOK") = 0 And la("X") <> 0 And la("Y") <> 0 And la("VZU") <> 0)) Then la("ATOK") = calGen.miRedondeo(Math.Exp(((Math.Log(la("L") / (K("f400") * (la("VZU") ^ K("f408")))) / K("f401")) - (K("f402") * ((K("f403") * Math.Log(la("Y") / AREACOR)) + K("f404") + (K("f405") * Math.Log(la("X"))))) - K("f406")) / K("f407")), 0)
                        If ((la("Y") = 0 And la("X") <> 0 And la("ATOK") <> 0 And la("VZU") <> 0)) Then la("Y") = calGen.miRedondeo(Math.Exp(((((Math.Log(la("L") / (K("f400") * (la("VZU") ^ K("f408")))) / K("f401")) - K("f406") - (K("f407") * Math.Log(la("ATOK")))) / K("f402")) - K("f404") - (K("f405") * Math.Log(la("X")))) / K("f403")) * AREACOR, 2)
                        If ((la("X") = 0 And la("Y") <> 0 And la("ATOK") <> 0 And la("VZU") <> 0)) Then la("X") = calGen.miRedondeo(Math.Exp(((((Math.Log(la("L") / (K("f400") * (la("VZU") ^ K("f408")))) / K("f401")) - K("f406") - (K("f407") * Math.Log(la("ATOK")))) / K("f402")) - K("f404") - (K("f403") * Math.Log(la("Y") / AREACOR))) / K("f405")), 2)

                    Else
                        ' XKR is scaled by xXKR here. The next two lines divide it out before
                        ' taking the logarithm.
                        If ((la("XKR") = 0 And la("VZU") <> 0 And la("ATOK") <> 0)) Then la("XKR") = calGen.miRedondeo(Math.Exp(((Math.Log(la("L") / (K("f500") * (la("VZU") ^ K("f505")))) / K("f501")) - K("f503") - (K("f504") * Math.Log(la("ATOK")))) / K("f502")) * xXKR, 1)
                        If ((la("ATOK") = 0 And la("VZU") <> 0 And la("XKR") <> 0)) Then la("ATOK") = calGen.miRedondeo(Math.Exp(((Math.Log(la("L") / (K("f500") * (la("VZU") ^ K("f505")))) / K("f501")) - K("f503") - (K("f502") * Math.Log(la("XKR") / xXKR))) / K("f504")), 0)
                        If ((la("VZU") = 0 And la("XKR") <> 0 And la("ATOK") <> 0)) Then la("VZU") = calGen.miRedondeo((la("L") / (K("f500") * Math.Exp(K("f501") * ((K("f502") * Math.Log(la("XKR") / xXKR)) + K("f503") + (K("f504") * Math.Log(la("ATOK"))))))) ^ (1 / K("f505")), 0)
                    End If
                Else
                    'techo de losetas
                    If la("TECHO") = "NO" Then
                        If (la("VZU") = 0 And la("X") <> 0 And la("Y") <> 0 And la("ATOH") <> 0) Then la("VZU") = calGen.miRedondeo((la("L") / (K("f400") * Math.Exp(K("f401") * ((K("f402") * ((K("f403") * Math.Log(la("Y") / AREACOR)) + K("f404") + (K("f405") * Math.Log(la("X"))))) + K("f406") + (K("f407") * Math.Log(la("ATOH"))))))) ^ (1 / K("f408")), 0)
                        If ((la("ATOH") = 0 And la("X") <> 0 And la("Y") <> 0 And la("VZU") <> 0)) Then la("ATOH") = calGen.miRedondeo(Math.Exp(((Math.Log(la("L") / (K("f400") * (la("VZU") ^ K("f408")))) / K("f401")) - (K("f402") * ((K("f403") * Math.Log(la("Y") / AREACOR)) + K("f404") + (K("f405") * Math.Log(la("X"))))) - K("f406")) / K("f407")), 0)
                        If ((la("Y") = 0 And la("X") <> 0 And la("ATOH") <> 0 And la("VZU") <> 0)) Then la("Y") = calGen.miRedondeo(Math.Exp(((((Math.Log(la("L") / (K("f400") * (la("VZU") ^ K("f408")))) / K("f401")) - K("f406") - (K("f407") * Math.Log(la("ATOH")))) / K("f402")) - K("f404") - (K("f405") * Math.Log(la("X")))) / K("f403")) * AREACOR, 2)
                        If ((la("X") = 0 And la("Y") <> 0 And la("ATOH") <> 0 And la("VZU") <> 0)) Then la("X") = calGen.miRedondeo(Math.Exp(((((Math.Log(la("L") / (K("f400") * (la("VZU") ^ K("f408")))) / K("f401")) - K("f406") - (K("f407") * Math.Log(la("ATOH")))) / K("f402")) - K("f404") - (K("f403") * Math.Log(la("Y") / AREACOR))) / K("f405")), 2)
                        ' YH relates ATOH and VZU on its own, with no dependence on X or Y. So it
                        ' can fill ATOH or VZU even when the f400 relations above lacked inputs.
                        If ((la("YH") = 0 And la("ATOH") <> 0 And la("VZU") <> 0)) Then la("YH") = calGen.miRedondeo(Math.Exp(((Math.Log(la("L") / (K("f600") * (la("ATOH") ^ K("f605")))) / K("f601")) - K("f603") - (K("f604") * Math.Log(la("VZU")))) / K("f602")), 2)
                        If ((la("ATOH") = 0 And la("VZU") <> 0 And la("YH") <> 0)) Then la("ATOH") = calGen.miRedondeo((la("L") / (K("f600") * Math.Exp(K("f601") * ((K("f602") * Math.Log(la("YH"))) + K("f603") + (K("f604") * Math.Log(la("VZU"))))))) ^ (1 / K("f605")), 0)
                        If ((la("VZU") = 0 And la("YH") <> 0 And la("ATOH") <> 0)) Then la("VZU") = calGen.miRedondeo(Math.Exp(((Math.Log(la("L") / (K("f600") * (la("ATOH") ^ K("f605")))) / K("f601")) - K("f603") - (K("f602") * Math.Log(la("YH")))) / K("f604")), 0)
                    End If
                End If
                If (la("I") = 0 And la("X") <> 0) Then la("I") = calGen.miRedondeo(((la("L") / (K("f800") * (la("X") ^ K("f802")))) ^ (1 / K("f801"))) * xI, 1)
                If (la("X") = 0 And la("I") <> 0) Then la("X") = calGen.miRedondeo((la("L") / (K("f800") * ((la("I") / xI) ^ K("f801")))) ^ (1 / K("f802")), 2)
                If (la("TV") = 0 And la("X") <> 0) Then la("TV") = calGen.miRedondeo(((la("L") / (K("f700") * (la("X") ^ K("f702")))) ^ (1 / K("f701"))) * xTV, 2)
                If (la("X") = 0 And la("TV") <> 0) Then la("X") = calGen.miRedondeo((la("L") / (K("f700") * ((la("TV") / xTV) ^ K("f701")))) ^ (1 / K("f702")), 2)
            End If
        End Sub
        Public Function buscaCoe(linACT As DataRow) As DataRow Implements ILK.buscaCoe
            Dim xReturn As DataRow
            ' The single quotes in AIRE and TECHO are doubled so that the DataTable filter
            ' expression stays well formed. H and L are inserted as bare numbers.
            Dim SQL As String = "TIPO ='LK' AND H =" & linACT("H") & " AND L =" & linACT("L") & " AND AIRE='" & linACT("AIRE").ToString.Replace("'", "''") & "'" & " AND TECHO ='" & linACT("TECHO").ToString.Replace("'", "''") & "'"
            Dim linCoe() As DataRow = Coef.Tables(1).Select(SQL)
            ' Only a unique match counts. Zero matches or duplicate coefficient rows both return
            ' Nothing.
            If linCoe.Length = 1 Then
                xReturn = linCoe(0)
            Else
                xReturn = Nothing
            End If
            Return xReturn
        End Function

        Public Sub iniLimites() Implements ILK.iniLimites
            ' Each array holds a pair of values, lower first as written, for the named quantity on
            ' the base class.
            MyBase.VZULim = {50, 5000}
            MyBase.AptLim = {4, 200}
            MyBase.LwaLim = {25, 65}
            MyBase.XLim = {1, 20}
            MyBase.YLim = {0.5, 10}
            MyBase.VmaxLim = {0.2, 5}
            MyBase.AthLim = {4, 30}
            MyBase.AtkLim = {4, 30}
            MyBase.XkrLim = {1, 10}
            MyBase.YhLim = {0.5, 10}
            MyBase.ILim = {2.5, 30}
            MyBase.TvLim = {0.04, 0.7}
        End Sub
        Private Sub adaptaTable()
            ' These string columns hold the six parts of the product code. They are filled by
            ' nuevalinea and unLK and read by CreaCodigo.
            dtModelos.Columns.Add("xTipo", Type.GetType("System.String"))
            dtModelos.Columns.Add("xLamas", Type.GetType("System.String"))
            dtModelos.Columns.Add("xLongitud", Type.GetType("System.String"))
            dtModelos.Columns.Add("xAltura", Type.GetType("System.String"))
            dtModelos.Columns.Add("xMontaje", Type.GetType("System.String"))
            dtModelos.Columns.Add("xMarco", Type.GetType("System.String"))
            dtModelos.AcceptChanges()
        End Sub
        Protected Function CreaCodigo(l As DataRow) As String
            ' Length is zero-padded to four characters and height to three; longer values are not
            ' cut. For example, parts A, B, 825, 75, C, D give "A-B-0825-075-C-D".
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}", l("xTipo"), l("xLamas"), l("xLongitud").ToString.Trim.PadLeft(4, "0"), l("xAltura").ToString.Trim.PadLeft(3, "0"), l("xMontaje"), l("xMarco"))
        End Function

        Protected Function TextoDC(l As DataRow) As String
            ' The techo text is appended only for AIRE "Z"; otherwise the second placeholder is
            ' empty, leaving a trailing space.
            Return String.Format("{0} {1}", oTxt("DC_AIRE", l("AIRE")), If(l("AIRE") = "Z", "| " & oTxt("DC_TECHO", l("TECHO")), ""))
        End Function

        Public Overrides Function Descripcion(codigo As String) As String
            Dim xSPLIT() As String = codigo.Split("-")
            ' The code must have six "-"-separated parts. CInt strips the padding, so "0825"
            ' replaces [L] as 825 and "075" replaces [H] as 75. The other parts are looked up as
            ' keys for their texts.
            Return String.Format("{0} | {1} | {2} | {3} | {4} | {5}", oTxt("TIPO", xSPLIT(0)), oTxt("LAMAS", xSPLIT(1)), oTxt("LONGITUD", "--").Replace("[L]", CInt(xSPLIT(2))), oTxt("ALTURA", "--").Replace("[H]", CInt(xSPLIT(3))), oTxt("MONTAJE", xSPLIT(4)), oTxt("MARCO", xSPLIT(5)))
        End Function

    End Class
End Namespace
