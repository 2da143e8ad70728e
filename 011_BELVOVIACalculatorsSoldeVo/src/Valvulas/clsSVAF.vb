' Builds the result rows for one SVAF valve type. The constructor loads the model data and sets
' the default limits. misModelos then loads the coefficients, selects the matching model rows, and
' for each row fills in whichever of VZU, LWA and APT were left at zero, using coefficient fits in
' SEPARA. Rows that pass lineaValida are kept. The inputs come from inherited fields such as
' miTIPO, miNW, miSepara and miVzu, which are read inside misModelos and so must be set before it
' runs. The results build up in dtModelos, with miConteo counting the kept rows.
Imports Microsoft.VisualBasic.Strings
Imports System.Math
Imports System.Data
Imports BELVOVIA.Calculators.SoldeVo.gen

Namespace Valvulas
Public Class clsSVAF
    Inherits clsBaseValvulas

#Region "PROPIEDADES"

    Protected dtPatron As DataTable
    Protected Coef As New DataSet

#End Region

#Region "CREA SELECT, DATATABLE MODELOS POSIBLES"

    Public Sub New()
        SLdata = New clsSacaDatosValvulas("SVAF")
        Me.Valvulas = SLdata.sacaDatos("MOD")
        iniLimites()
        miConteo = 0
    End Sub

    Public Sub misModelos()
        ' Coefficients are reloaded on every call. Clearing dtModelos and miConteo keeps repeated
        ' calls from adding to earlier results.
        Coef = SLdata.sacaDatos("COE")
        dtModelos.Rows.Clear()
        miConteo = 0
        ' creaPatron must run first, because llenaTIPOs iterates the dtPatron it builds.
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        ' The pattern table has only TIPO and NW, so ImportRow keeps just those two columns from
        ' each matched row.
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("NW", GetType(Integer))
        dtPatron.AcceptChanges()
        dtPatron.Clear()
        ' An miNW of 0 selects every NW of the type. For example, miTIPO SVA-FS with miNW 125
        ' gives the filter "TIPO = 'SVA-FS' AND NW = 125".
        Dim sCmp As String = String.Format("TIPO = '{0}'{1}", miTIPO, If(miNW <> 0, " AND NW = " & miNW, ""))
        For Each lin As DataRow In Me.Valvulas.Tables(1).Select(sCmp)
            dtPatron.ImportRow(lin)
        Next
    End Sub

    Public Sub llenaTIPOs()
        For Each lin As DataRow In dtPatron.Rows
            unSV(lin)
        Next
    End Sub

#End Region

#Region "LLENA TODOS LOS REGISTROS DE UNA MISMA VALVULA"

    Private Sub unSV(linea As DataRow)
        Dim linACT As DataRow = nuevalinea(dtModelos)
        linACT("NW") = linea("NW")
        ' A model with no coefficient row is skipped silently.
        Dim coe As DataRow = buscaCoe(linACT)
        If coe IsNot Nothing Then
            ' SVA-FF rows whose SEPARA lies outside the range for their NW are dropped before any
            ' calculation.
            If linACT("TIPO") = "SVA-FF" And Not separaME(linACT) Then Exit Sub
            ' Each pass fills only fields still at zero, so a value, once set, is never
            ' overwritten. If a computed value rounds to 0, the next pass tries it again from the
            ' same inputs.
            For j As Integer = 1 To 4
                calculos(linACT, coe)
            Next
            If lineaValida(linACT) Then
                If linACT("TIPO") = "SVA-FF" Then
                    linACT("LP10A") = linACT("LWA") - 4
                End If
                ' Rows that fail lineaValida are never added, so they simply fall away.
                dtModelos.Rows.Add(linACT)
                miConteo += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new row is not yet attached to the table. It is prefilled from the inherited input
    ''' fields, and its NW of 0 is a placeholder that unSV overwrites.
    ''' </summary>
    Public Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim linNueva As DataRow = dtModelos.NewRow
        linNueva("TIPO") = miTIPO
        linNueva("NW") = 0
        'padre
        linNueva("SEPARA") = miSepara
        linNueva("OPCIONES") = miOpc
        'primeros
        linNueva("VZU") = miVzu
        linNueva("LWA") = miLwa
        linNueva("APT") = miAPT
        'Ruidos
        linNueva("X") = miX
        linNueva("Y") = miY
        'Otros datos
        linNueva("VMAX") = miVMAX
        linNueva("ATOH") = miATOH
        linNueva("ATOK") = miATOK
        linNueva("XKR") = miXKR
        linNueva("YH") = miYH
        linNueva("I") = miI
        linNueva("TV") = miTV
        linNueva("PRECIO") = 0
        linNueva("PG") = ""
        Return linNueva
    End Function

    ''' <summary>
    ''' Aqn and Bqn are quartic polynomials in SEPARA, and Cqn is a quadratic. VZU is derived from
    ''' LWA before APT is tried, so when both are given, LWA decides VZU. For SVA-FS the formula is
    ''' LWA = Aqn + Bqn·ln(VZU). With Aqn 20, Bqn 10 and VZU 100, that gives 20 + 46.05, rounded to
    ''' 66. Every other type divides VZU by 3.6 before use and adds 4 to LWA. So VZU 360 becomes 100
    ''' inside the log, giving 70 with the same coefficients. The `&lt;&gt; 0` checks keep zero out
    ''' of Log.
    ''' </summary>
    Private Sub calculos(ByRef la As DataRow, c As DataRow)
        Dim Aqn As Double = c("A24") * la("SEPARA") ^ 4 + c("A23") * la("SEPARA") ^ 3 + c("A22") * la("SEPARA") ^ 2 + c("A21") * la("SEPARA") + c("A20")
        Dim Bqn As Double = c("B24") * la("SEPARA") ^ 4 + c("B23") * la("SEPARA") ^ 3 + c("B22") * la("SEPARA") ^ 2 + c("B21") * la("SEPARA") + c("B20")
        Dim Cqn As Double = c("CW2") * la("SEPARA") ^ 2 + c("CW1") * la("SEPARA") + c("CW0")

        If la("TIPO") = "SVA-FS" Then
            If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo(Exp((la("LWA") - Aqn) / Bqn), 0)
            If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo(Cqn * (la("APT") / 1.2) ^ (1 / c("B")), 0)
            If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo(Aqn + Bqn * Log(la("VZU")), 0)
            If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo(1.2 * (la("VZU") / Cqn) ^ c("B"), 0)
        Else
            If la("VZU") = 0 And la("LWA") <> 0 Then la("VZU") = calGen.miRedondeo(Exp((la("LWA") - 4 - Aqn) / Bqn) * 3.6, 0)
            If la("VZU") = 0 And la("APT") <> 0 Then la("VZU") = calGen.miRedondeo(Cqn * (la("APT") / 1.2) ^ (1 / c("B")) * 3.6, 0)
            If la("LWA") = 0 And la("VZU") <> 0 Then la("LWA") = calGen.miRedondeo(Aqn + Bqn * Log(la("VZU") / 3.6) + 4, 0)
            If la("APT") = 0 And la("VZU") <> 0 Then la("APT") = calGen.miRedondeo(1.2 * (la("VZU") / 3.6 / Cqn) ^ c("B"), 0)
        End If
    End Sub

#End Region

#Region "BUSCA COEFICIENTES, SI NO LOS HAY SE SALTA EL REGISTRO"

    Private Function buscaCoe(linACT As DataRow) As DataRow
        ' Exactly one matching coefficient row is required. Zero or several matches return
        ' Nothing, and the row is skipped.
        Dim sCompara As String = "TIPO ='" & miTIPO & "' AND NW=" & linACT("NW")
        Dim dr As DataRow() = Coef.Tables(1).Select(sCompara)
        If dr.Length = 1 Then
            Return dr(0)
        End If
        Return Nothing
    End Function

#End Region

#Region "INICIALIZAR LIMITES"

    Public Sub iniLimites()
        ' Default ranges: 10 to 300 for VZU, 0 to 300 for APT and 0 to 65 for LWA. The remaining
        ' nine limits get a two-element array of zeros.
        Dim limVzu() As Integer = {10, 300}
        Dim limApt() As Integer = {0, 300}
        Dim limLwa() As Integer = {0, 65}
        Dim lims(1) As Double
        Me.VZULim = limVzu
        Me.AptLim = limApt
        Me.LwaLim = limLwa
        Me.XLim = lims
        Me.YLim = lims
        Me.VmaxLim = lims
        Me.AthLim = lims
        Me.AtkLim = lims
        Me.XkrLim = lims
        Me.YhLim = lims
        Me.ILim = lims
        Me.TvLim = lims
    End Sub

#End Region

#Region "SEPARA ME"
    Public Function separaME(lin As DataRow) As Boolean
        ' Only NW 100, 125, 160 and 200 have ranges, so an SVA-FF row of any other size is always
        ' dropped. For example, NW 160 with SEPARA 12 passes (-10 to 15), while NW 200 with SEPARA
        ' -5 fails (-3 to 20).
        Select Case lin("NW")
            Case "100" : Return IsBetween(lin("SEPARA"), -15, 10)
            Case "125" : Return IsBetween(lin("SEPARA"), -10, 10)
            Case "160" : Return IsBetween(lin("SEPARA"), -10, 15)
            Case "200" : Return IsBetween(lin("SEPARA"), -3, 20)
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Both bounds are inclusive. Because the parameters are Integer, a fractional SEPARA is
    ''' rounded before the test, so 10.4 passes an upper bound of 10.
    ''' </summary>
    Public Function IsBetween(Value As Integer, LowerValue As Integer, UpperValue As Integer) As Boolean
        If Value >= LowerValue And Value <= UpperValue Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

End Class
End Namespace
