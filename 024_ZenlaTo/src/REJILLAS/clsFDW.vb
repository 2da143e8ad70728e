' Builds the candidate FD and FW grille models for the current inputs. misModelos normalises the
' type, creaPatron picks that type's catalogue sizes (H, L), and llenaTIPOs passes each size to
' unFDW. unFDW fills the missing quantities from the size's coefficient row and keeps the row only
' if lineaValida accepts it. The constructor loads both datasets and sets the limits.
Imports ZenlaTo.datos
Imports MathNet.Numerics
Namespace REJILLAS
Public Class clsFDW
    Inherits clsBaseREJ

    Protected SLdata As clsSacaDatosRejillas
    Protected dtPatron As DataTable

    ''' <summary>
    ''' Its second table holds the f101 to f303 factors and exponents for each TIPO and H.
    ''' </summary>
    Protected Coef As New DataSet

    Public Sub New()

        SLdata = New clsSacaDatosRejillas("FDW")
        REJILLAS = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub
    ''' <summary>
    ''' Clearing dtModelos and miConteo first stops repeated calls from adding to the previous
    ''' result. creaPatron must run before llenaTIPOs, which reads dtPatron.
    ''' </summary>
    Sub misModelos()
        ' A project line hands back the type as renamed (FG-D-M); sizes and coefficients are
        ' read by the plain type.
        If miTIPO.StartsWith("FG-") Then miTIPO = If(miTIPO = "FG-D-M", "FD", "FW")
        dtModelos.Rows.Clear()
        miConteo = 0
        creaPatron()
        llenaTIPOs()

    End Sub
    ''' <summary>
    ''' A zero miH or miL leaves that dimension open, so when both are zero every size of the type
    ''' is kept.
    ''' </summary>
    Private Sub creaPatron()

        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("H", GetType(Integer))
        dtPatron.Columns.Add("L", GetType(Integer))
        dtPatron.AcceptChanges()

        Dim sFiltro As String = ""
        sFiltro += "TIPO = '" & miTIPO & "' "

        If miH <> 0 Then
            sFiltro += " AND H = " & miH
        End If
        If miL <> 0 Then
            sFiltro += " AND L = " & miL
        End If

        Dim dtrFiltradas As DataRow() = REJILLAS.Tables(1).Select(sFiltro)
        For Each dtrFiltrada As DataRow In dtrFiltradas
            dtPatron.ImportRow(dtrFiltrada)
        Next
    End Sub
    Sub llenaTIPOs()


        For Each linea As DataRow In dtPatron.Rows

            unFDW(linea)

        Next

    End Sub
    ''' <summary>
    ''' The new row stays detached and is dropped unless coefficients are found and lineaValida
    ''' passes.
    ''' </summary>
    Private Sub unFDW(ByVal linea As DataRow)

        Dim linact As DataRow = nuevalinea(dtModelos)

        linact("TIPO") = miTIPO
        linact("H") = linea("H")
        linact("L") = linea("L")

        Dim dtrcoe As DataRow
        dtrcoe = buscaCoe(linact)

        If dtrcoe IsNot Nothing Then


            ' Each calculoFDW line fills a field only while it is still zero, so later passes let
            ' late results feed earlier lines. With only VSTIRN given, pass one derives VZU and
            ' pass two derives LWA and APT.
            For i As Integer = 1 To 4

                calculoFDW(linact, dtrcoe)

            Next

            If lineaValida(linact) Then
                ' The rename comes after buscaCoe, because the lookup needs the plain FD or FW
                ' name.
                linact("TIPO") = If(linact("TIPO") = "FD", "FG-D-M", "FG-W-M")

                dtModelos.Rows.Add(linact)
                miConteo += 1
            End If

        End If



    End Sub

    ''' <summary>
    ''' An empty miAire becomes Z. The caller sets TIPO, H and L.
    ''' </summary>
    Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim dtr As DataRow

        dtr = dtModelos.NewRow
        dtr("TIPO") = ""
        dtr("H") = 0
        dtr("L") = 0
        dtr("AIRE") = If(miAire = "", "Z", miAire)
        dtr("VSTIRN") = miVSTIRN
        dtr("VZU") = miVzu
        dtr("LWA") = miLwa
        dtr("APT") = miAPT
        dtr("X") = miX
        dtr("Y") = miY
        dtr("VMAX") = miVMAX
        dtr("ATOH") = miATOH
        dtr("ATOK") = miATOK
        dtr("XKR") = miXKR
        dtr("YH") = miYH
        dtr("I") = miI
        dtr("TV") = miTV
        dtr("PRECIO") = 0
        dtr("PG") = ""

        Return dtr

    End Function
    ''' <summary>
    ''' Each pair of lines solves L = a·X^b·VZU^c for whichever side is zero. For instance, f201 =
    ''' 2, f202 = 1, f203 = 1, L = 600 and LWA = 30 give VZU = 600/(2·30) = 10. VZU is taken from
    ''' LWA before APT, and VSTIRN alone passes 1 to calGen.miRedondeo.
    ''' </summary>
    Sub calculoFDW(ByRef la As DataRow, ByVal c As DataRow)

        If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo((la("L") / (c("f201") * (la("LWA") ^ c("f202")))) ^ (1 / c("f203")), 0)
        If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo((la("L") / (c("f101") * (la("APT") ^ c("f102")))) ^ (1 / c("f103")), 0)
        If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo((la("L") / (c("f201") * (la("VZU") ^ c("f203")))) ^ (1 / c("f202")), 0)
        If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo((la("L") / (c("f101") * (la("VZU") ^ c("f103")))) ^ (1 / c("f102")), 0)

        If la("VZU") = 0 And la("VSTIRN") <> 0 Then la("VZU") = calGen.miRedondeo((la("L") / (c("f301") * (la("VSTIRN") ^ c("f302")))) ^ (1 / c("f303")), 0)
        If la("VSTIRN") = 0 And la("VZU") <> 0 Then la("VSTIRN") = calGen.miRedondeo((la("L") / (c("f301") * (la("VZU") ^ c("f303")))) ^ (1 / c("f302")), 1)

    End Sub
    ''' <summary>
    ''' This lookup matches TIPO and H only. No match, or more than one, returns Nothing, and unFDW
    ''' then skips the size.
    ''' </summary>
    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow

        Dim sFiltro As String = "TIPO = '" & linACT("TIPO") & "' AND H =" & linACT("H")
        Dim dtrcoe As DataRow() = Coef.Tables(1).Select(sFiltro)

        If dtrcoe.Length = 1 Then
            Return dtrcoe(0)

        Else
            Return Nothing
        End If


    End Function


    ''' <summary>
    ''' The other limit arrays are reallocated with two default-valued elements.
    ''' </summary>
    Sub iniLimites()

        'MODELO
        ' FDW(H, L, AIRE)
        ' Velocidad Salida(w): 40 -  4700
        ' Velocidad Dientes:   0.5 -  5
        ' Apertura Tolva:      0  -  274
        ' Altura tolva:        0  -  72 
        VZULim = {40, 4700}
        VSTIRNLim = {0.5, 5}
        AptLim = {0, 274}
        LwaLim = {0, 72}

        'Regeneramos
        ReDim XLim(1)
        ReDim YLim(1)
        ReDim VmaxLim(1)
        ReDim AthLim(1)
        ReDim AtkLim(1)
        ReDim XkrLim(1)
        ReDim YhLim(1)
        ReDim ILim(1)
        ReDim TvLim(1)
    End Sub

End Class
End Namespace
