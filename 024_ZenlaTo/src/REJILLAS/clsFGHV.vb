' Builds the candidate FGH and FGV grille models. misModelos normalises the type, creaPatron takes
' the FGHV sizes from the model dataset, and llenaTIPOs passes each size to unFDW. unFDW fills the
' missing quantities from the coefficient row and keeps the row only if lineaValida accepts it.
' FGH and FGV share the same catalogue and coefficient rows; the type only sets the output name.
Imports ZenlaTo.datos
Imports MathNet.Numerics
Namespace REJILLAS
Public Class clsFGHV
    Inherits clsBaseREJ

    Protected SLdata As clsSacaDatosRejillas
    Protected dtPatron As DataTable

    Protected Coef As New DataSet

    Public Sub New()

        SLdata = New clsSacaDatosRejillas("FGHV")
        REJILLAS = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
        miConteo = 0
    End Sub
    ''' <summary>
    ''' Clearing dtModelos and miConteo stops repeated calls from accumulating rows. creaPatron must
    ''' run before llenaTIPOs reads dtPatron.
    ''' </summary>
    Sub misModelos()
        ' A project line hands back the type as renamed (FG-D-L); sizes and coefficients are
        ' read by the plain type.
        If miTIPO.StartsWith("FG-") Then miTIPO = If(miTIPO = "FG-D-L", "FGH", "FGV")
        dtModelos.Rows.Clear()
        miConteo = 0
        creaPatron()
        llenaTIPOs()

    End Sub
    ''' <summary>
    ''' The filter's type is fixed to FGHV, so FGH and FGV get the same sizes. A zero miH or miL
    ''' leaves that dimension open.
    ''' </summary>
    Private Sub creaPatron()

        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("H", GetType(Integer))
        dtPatron.Columns.Add("L", GetType(Integer))
        dtPatron.AcceptChanges()

        Dim sFiltro As String = ""
        sFiltro += "TIPO = 'FGHV' "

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
    ''' linact carries FGH or FGV only so the rename below can choose the output name. The
    ''' coefficient lookup ignores it.
    ''' </summary>
    Private Sub unFDW(ByVal linea As DataRow)

        Dim linact As DataRow = nuevalinea(dtModelos)

        linact("TIPO") = miTIPO
        linact("H") = linea("H")
        linact("L") = linea("L")

        Dim dtrcoe As DataRow
        dtrcoe = buscaCoe(linact)

        If dtrcoe IsNot Nothing Then


            ' Each calculoFDW line fills only zero fields, so repeating lets late results feed
            ' earlier lines. With only VSTIRN given, pass one derives VZU, and pass two derives
            ' APT and then LWA from that APT.
            For i As Integer = 1 To 4

                calculoFDW(linact, dtrcoe)

            Next

            If lineaValida(linact) Then

                ' Any type other than FGH, including FGV, is named FG-W-L.
                linact("TIPO") = If(linact("TIPO") = "FGH", "FG-D-L", "FG-W-L")


                dtModelos.Rows.Add(linact)
                miConteo += 1
            End If

        End If



    End Sub

    ''' <summary>
    ''' An empty miAire becomes Z. The caller sets TIPO, H and L, and adds the row only when it is
    ''' valid.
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
    ''' LWA follows LWA = F101 + F102·ln(APT) + F999, and L follows L =
    ''' F107·(F105·APT^F106)^F108·VZU^F109; each line solves one of these for a zero field. For
    ''' instance, F101 = 20, F102 = 10, F999 = 0 and APT = 100 give LWA ≈ 20 + 46.05 ≈ 66. APT is
    ''' taken from LWA before VZU.
    ''' </summary>
    Sub calculoFDW(ByRef la As DataRow, ByVal c As DataRow)

        If la("APT") = 0 And la("LWA") <> 0 Then la("APT") = calGen.miRedondeo(Math.Exp((la("LWA") - c("F999") - c("F101")) / c("F102")), 0)

        If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo((((la("L") / (c("F107") * (la("VZU") ^ c("F109")))) ^ (1 / c("F108"))) / c("F105")) ^ (1 / c("F106")), 0)

        If la("LWA") = 0 And la("APT") <> 0 Then la("LWA") = calGen.miRedondeo((c("F101") + (c("F102") * Math.Log(la("APT")))) + c("F999"), 0)

        If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo((la("L") / (c("F107") * ((c("F105") * (la("APT") ^ c("F106"))) ^ c("F108")))) ^ (1 / c("F109")), 0)

        ' Here VSTIRN takes the place of F105·APT^F106. The lowercase names still reach the F
        ' columns because DataTable column lookup ignores case when only one column matches.
        If la("VZU") = 0 And la("VSTIRN") <> 0 Then la("VZU") = calGen.miRedondeo((la("L") / (c("f107") * (la("VSTIRN") ^ c("f108")))) ^ (1 / c("f109")), 0)
        If la("VSTIRN") = 0 And la("VZU") <> 0 Then la("VSTIRN") = calGen.miRedondeo((la("L") / (c("f107") * (la("VZU") ^ c("f109")))) ^ (1 / c("f108")), 1)


    End Sub
    ''' <summary>
    ''' Unlike the FD and FW lookup, this one matches both H and L with the type fixed. Anything but
    ''' a single match returns Nothing.
    ''' </summary>
    Public Function buscaCoe(ByVal linACT As DataRow) As DataRow

        Dim sFiltro As String = "TIPO = 'FGHV' AND H =" & linACT("H") & " AND L =" & linACT("L")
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
        ' FGHV(H, L, AIRE)
        ' Velocidad Salida(w): 60 -  1250
        ' Velocidad Dientes:   0.5 -  2
        ' Apertura Tolva:      15  -  150
        ' Altura tolva:        0  -  65 
        VZULim = {60, 1250}
        VSTIRNLim = {0.5, 2}
        AptLim = {15, 150}
        LwaLim = {0, 65}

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
