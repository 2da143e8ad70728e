' Generates STV model rows. The constructor loads the model and coefficient data sets. misModelos
' adds the code-part columns to dtModelos, selects the catalogue rows for miTIPO (and miNW when it
' is nonzero), and turns each selected row into a model row. For each row, the coefficients are
' looked up by TIPO, NW, AIRE and separation, or interpolated between neighbouring separations
' when there is no single exact match. Those coefficients then derive whichever of VZU, LWA and
' APT were left at zero from the ones given. Rows that pass lineaValida get a seven-part code, its
' description and a separation text, and are then added and counted.
Imports BELVOVIA.Calculators.Extensions.ExtensionsDT
Imports ZenlaTo.Difusores.datos

Namespace Difusores
    Public Class clsSTV
        Inherits clsBaseDif
        Implements ISTV


        ''' <summary>
        ''' Holds only the TIPO/NW pairs chosen by creaPatron, and llenaTIPOs builds one model row
        ''' per entry.
        ''' </summary>
        Protected dtPatron As DataTable
        ''' <summary>
        ''' Only Tables(1) of this set is queried, filtered by TIPO, NW, AIRE and the separation
        ''' column S.
        ''' </summary>
        Protected Coef As New DataSet
        Public Sub New()
            ' SLdata must exist before the two sacaDatos calls that fill Difusores and Coef.
            SLdata = New clsSacaDatosDifusores("STV")
            Me.Difusores = SLdata.sacaDatos("MOD")
            Coef = SLdata.sacaDatos("COE")
            iniLimites()
            miConteo = 0
        End Sub

        ''' <summary>
        ''' Order matters: the x columns must exist before nuevalinea writes them, and dtPatron must
        ''' be built before llenaTIPOs reads it. Each call adds the same columns to dtModelos again,
        ''' so a second call on the same table fails on duplicate column names.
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
            dtPatron.Columns.Add("NW", GetType(Integer))
            dtPatron.AcceptChanges()
            ' With miTIPO "A" and miNW 0 the filter is "TIPO = 'A' " and matches every NW, while
            ' miNW 5 appends " AND NW = 5".
            Dim donde As String =
                    String.Format("TIPO = '{0}' {1}", miTIPO,
                                  If(miNW <> 0, " AND NW = " & miNW, ""))
            Dim coleccion As DataRow() = Me.Difusores.Tables(1).Select(donde)
            For Each unaLin As DataRow In coleccion
                ' ImportRow copies values only for columns dtPatron defines, so only TIPO and NW
                ' are kept.
                dtPatron.ImportRow(unaLin)
            Next
        End Sub
        Private Sub llenaTIPOs()
            For Each unaLin As DataRow In dtPatron.Rows
                unSTV(unaLin)
            Next
        End Sub

        Private Sub unSTV(ByVal linea As DataRow)
            Try
                Dim la As DataRow = nuevalinea(dtModelos)
                la("TIPO") = linea("TIPO")
                la("NW") = linea("NW")
                ' Overwrites the size part taken from _xCodigo in nuevalinea, so the built code
                ' carries this row's own NW.
                la("xNW") = linea("NW") 'Para el producto
                ' coge las Tks
                Dim lc As DataRow = buscaCoe(la)
                ' Without coefficients the row never reaches lineaValida, so it is neither added
                ' nor counted.
                If lc Is Nothing Then Return
                ' Each pass fills only fields that are still zero, so once all three are set,
                ' further passes change nothing.
                For i As Integer = 1 To 4
                    calculoSTV(la, lc)
                Next
                If lineaValida(la) = True Then
                    la("TIPO") = la("TIPO")
                    ' CODIGO is set first because TEXTO is derived from it.
                    la("CODIGO") = creaCodigo(la)
                    la("TEXTO") = Descripcion(la("CODIGO"))
                    la("DC_TEXTO") = SacaTextoDC(la)
                    dtModelos.Rows.Add(la)
                    miConteo += 1
                    ' cualificando
                    RowToObject(la)
                End If

            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Seeds a row from the current input fields and splits _xCodigo on '-' into six parts. The
        ''' split must yield at least six parts or the indexing throws. xBarniz is not set here and
        ''' is left unset.
        ''' </summary>
        Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
            Dim la As DataRow = addLin(dtModelos)
            la("TIPO") = ""
            la("NW") = 0
            la("AIRE") = miAire
            la("SEPARA") = miSepara
            la("VZU") = miVzu
            la("LWA") = miLwa
            la("APT") = miAPT
            la("SK_CODIGO") = If(String.IsNullOrEmpty(miSK), "", miSK)
            la("SK_TEXTO") = If(String.IsNullOrEmpty(miSKTexto), "", miSKTexto)
            la("PRECIO") = 0
            la("PG") = ""
            Dim miTexto As String() = _xCodigo.Split("-"c)
            la("xTipo") = miTexto(0)
            la("xAire") = miTexto(1)
            la("xNW") = miTexto(2)
            la("xMaterial") = miTexto(3)
            la("xMontaje") = miTexto(4)
            la("xAccesorios") = miTexto(5)
            Return la
        End Function
        
        
        ''' <summary>
        ''' Fills zero fields from nonzero ones, always routing through VZU. LWA and APT yield VZU,
        ''' and VZU yields the other two, each rounded with calGen.miRedondeo. For example, with VZU
        ''' 100, A1 10 and B1 10, LWA is 10 + 10·ln 100 ≈ 56.05 before rounding.
        ''' </summary>
        Private Sub calculoSTV(ByRef la As DataRow, ByVal c As DataRow)
            ' Inverts the LWA formula below, and the next line inverts the APT formula, so either
            ' given value gives back VZU.
            If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo(Math.Exp((la("LWA") - c("A1")) / c("B1")), 0)
            If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo(c("CW") * (la("APT") / 1.2) ^ (1 / c("B2")), 0)
            If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo(c("A1") + c("B1") * Math.Log(la("VZU")), 0)
            If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo(1.2 * (la("VZU") / c("CW")) ^ (c("B2")), 0)
        End Sub
        Private Sub iniLimites()
            ' Two zero elements; all eight unbounded limits below reference this same array
            ' instance.
            Dim sinLimite(1) As Double
            VZULim = {10, 800}
            AptLim = {5, 1000}
            LwaLim = {20, 60}
            XLim = sinLimite
            YLim = sinLimite
            VmaxLim = sinLimite
            AthLim = sinLimite
            AtkLim = sinLimite
            XkrLim = sinLimite
            YhLim = sinLimite
            ILim = sinLimite
            TvLim = sinLimite
        End Sub

        Private Function buscaCoe(ByRef la As DataRow) As DataRow
            Dim donde As String = "TIPO ='" & miTIPO & "' AND NW=" & la("NW") &
                                  " AND AIRE ='" & miAire & "' AND S=" & miSepara.ToString.Replace(",", ".")
            Dim coleccion As DataRow() = Coef.Tables(1).Select(donde)
            If coleccion.Length = 1 Then
                buscaCoe = coleccion(0)
            Else
                ' Reached when there is no exact S match and also when there are duplicate exact
                ' matches, since CoeMin and CoeMax use strict comparisons.
                Dim dtC As DataTable = Coef.Tables(1).Clone : Dim laC As DataRow
                Dim laMin As DataRow = CoeMin(la) : Dim laMax As DataRow = CoeMax(la)
                If laMin IsNot Nothing And laMax IsNot Nothing Then
                    ' coge los bueso Stv para el tipo/aire
                    Dim coleccionTipo As DataRow() = Coef.Tables(1).
                    Select("TIPO ='" & miTIPO & "' AND NW=" & la("NW") &
                    " AND AIRE ='" & miAire & "'").Clone()
                    ' The first row for this TIPO/NW/AIRE supplies the remaining columns, and only
                    ' S and the four coefficients are replaced below.
                    dtC.ImportRow(coleccionTipo(0)) : laC = dtC.Rows(0)
                    laC("S") = miSepara
                    laC("A1") = calGen.interpolar(laC("S"), laMin("S"), laMax("S"), laMin("A1"), laMax("A1"), 4)
                    laC("B1") = calGen.interpolar(laC("S"), laMin("S"), laMax("S"), laMin("B1"), laMax("B1"), 4)
                    laC("B2") = calGen.interpolar(laC("S"), laMin("S"), laMax("S"), laMin("B2"), laMax("B2"), 4)
                    laC("CW") = calGen.interpolar(laC("S"), laMin("S"), laMax("S"), laMin("CW"), laMax("CW"), 4)
                    buscaCoe = laC
                Else
                    ' A separation below the lowest or above the highest S in the table leaves no
                    ' bracket, so no coefficients are returned.
                    buscaCoe = Nothing
                End If

            End If
            Return buscaCoe
        End Function
        ''' <summary>
        ''' Rows with S below miSepara are sorted ascending, and the last one is the nearest lower
        ''' separation.
        ''' </summary>
        Private Function CoeMin(ByRef la As DataRow) As DataRow
            Dim donde As String = "TIPO ='" & miTIPO & "' AND NW=" & la("NW") &
            "AND AIRE ='" & miAire & "' AND S<" & miSepara.ToString.Replace(",", ".")
            Dim dondeOR As String = "S"
            Dim coleccion As DataRow() = Coef.Tables(1).Select(donde, dondeOR)
            If coleccion.Length > 0 Then
                CoeMin = coleccion(coleccion.Length - 1)
            Else
                CoeMin = Nothing
            End If
            Return CoeMin
        End Function
        ''' <summary>
        ''' Rows with S above miSepara are sorted ascending, and the first one is the nearest higher
        ''' separation.
        ''' </summary>
        Private Function CoeMax(ByRef la As DataRow) As DataRow
            Dim donde As String = "TIPO ='" & miTIPO & "' AND NW=" & la("NW") &
            "AND AIRE ='" & miAire & "' AND S>" & miSepara.ToString.Replace(",", ".")
            Dim dondeOR As String = "S"
            Dim coleccion As DataRow() = Coef.Tables(1).Select(donde, dondeOR)
            If coleccion.Length > 0 Then
                CoeMax = coleccion(0)
            Else
                CoeMax = Nothing
            End If
            Return CoeMax
        End Function

        Private Sub adaptaTable()
            dtModelos.Columns.Add("xTipo", GetType(String))
            dtModelos.Columns.Add("xAire", GetType(String))
            dtModelos.Columns.Add("xNW", GetType(String))
            dtModelos.Columns.Add("xMaterial", GetType(String))
            dtModelos.Columns.Add("xBarniz", GetType(String))
            dtModelos.Columns.Add("xMontaje", GetType(String))
            dtModelos.Columns.Add("xAccesorios", GetType(String))
            dtModelos.AcceptChanges()
        End Sub
        Protected Overridable Shadows Function creaCodigo(ByVal l As DataRow) As String
            ' Seven dash-separated parts; an unset xBarniz formats as an empty string, which gives
            ' two adjacent dashes.
            Dim ElCodigo As String = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}", l("xTipo"), l("xAire"), l("xNW"), l("xMaterial"), l("xBarniz"), l("xMontaje"), l("xAccesorios"))
            Return ElCodigo
        End Function
        Public Overrides Function Descripcion(codigo As String) As String Implements ISTV.Descripcion
            ' Needs at least seven parts, as produced by creaCodigo; fewer makes the indexing
            ' throw.
            Dim miTexto As String() = codigo.Split("-"c)
            Return _
            String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6}", busTexto("TIPO", miTexto(0)),
                          busTexto("AIRE", miTexto(1)), busTexto("NW", miTexto(2)), busTexto("MATERIAL", miTexto(3)),
                          busTexto("BARNIZ", miTexto(4)), busTexto("MONTAJE", miTexto(5)),
                          busTexto("ACCESORIOS", miTexto(6)))
        End Function

        Protected Overrides Function SacaTextoDC(ByVal l As DataRow) As String
            ' The template stored under key "--" has its "[S]" placeholder replaced by the row's
            ' SEPARA value.
            Dim SacaDC_TextoSeparacion As String = busTexto("DC_SEPARA", "--").Replace("[S]", CStr(l("SEPARA")))
            Return String.Format("{0}", SacaDC_TextoSeparacion)
        End Function

    End Class
End Namespace
